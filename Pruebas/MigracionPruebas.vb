Imports Xunit

Public Class MigracionPruebas

    ''' <summary>
    ''' The 7.9 layout: the payment request has UltimoTramo and no split address columns, and the
    ''' balance has five plain year columns.
    ''' </summary>
    Private Const Version79 As String = _
        "ALTER TABLE PATCD_SOLICITUDES_PAGO RENAME COLUMN LG_ULTIMO_PAGO TO UltimoTramo;" & _
        "ALTER TABLE PATCD_SOLICITUDES_PAGO DROP COLUMN TX_TVIA;" & _
        "ALTER TABLE PATCD_SOLICITUDES_PAGO DROP COLUMN TX_NVIAC_NOT;" & _
        "ALTER TABLE PATCR_BALANCES_CUENTA ADD COLUMN NU_AGNO_4 DOUBLE;" & _
        "ALTER TABLE PATCR_BALANCES_CUENTA ADD COLUMN NU_AGNO_5 DOUBLE;" & _
        "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, CD_TIPO_SOLICITUD, TX_NOMBRE_SOLICITANTE) VALUES (1, 2, 'Bodegas');" & _
        "INSERT INTO PATCD_SOLICITUDES_PAGO (ID_SOLICITUD_PAGO, ID_SOLICITUD, Expediente, UltimoTramo) VALUES (1, 1, 'EXP-1', 1);" & _
        "INSERT INTO PATCD_TITULARES (ID_SOLICITUD, CD_TITULAR, TX_NOMBRE_TITULAR, NU_VOTOS) VALUES (1, 1, 'Ana', 3);" & _
        "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD (ID_SOLICITUD, CD_DOCUMENTO, FH_PRESENTACION) VALUES (1, 5, '2026-01-02 00:00:00');" & _
        "INSERT INTO PATCD_INFO_TECNICA (ID_SOLICITUD, LB_DESC_TECNICA) VALUES (1, 'Prensa');"

    Private Shared Function Anadidas(Of T As DataSet)(ByVal ds As T) As T
        For Each tabla As DataTable In ds.Tables
            For Each fila As DataRow In tabla.Rows
                fila.SetAdded()
            Next
        Next
        Return ds
    End Function

    <Fact>
    Public Sub MigraLaSolicitudDeUnaVersionAnterior()
        Dim antigua As String = CrearBaseDatos(Version79)
        Dim actual As String = CrearBaseDatos()
        Dim origen As New DAL.Migracion(antigua, "7.9")
        Dim destino As New DAL.Migracion(actual, "")
        Dim pasos As New List(Of Func(Of Boolean)) From {
            Function() destino.GuardarSolicitudes(Anadidas(origen.ObtenerSolicitudes(1))),
            Function() destino.GuardarDatosDeclarativas(Anadidas(origen.ObtenerDatosDeclarativas())),
            Function() destino.GuardarParametros(Anadidas(origen.ObtenerParametros())),
            Function() destino.GuardarInfoGeneral(Anadidas(origen.ObtenerInfoGeneral())),
            Function() destino.GuardarArticulo14(Anadidas(origen.ObtenerArticulo14())),
            Function() destino.GuardarTitulares(Anadidas(origen.ObtenerTitulares())),
            Function() destino.GuardarDistAnual(Anadidas(origen.ObtenerDistAnual())),
            Function() destino.GuardarInfoEconomica(Anadidas(origen.ObtenerInfoEconomica("79"))),
            Function() destino.GuardarEmpleo(Anadidas(origen.ObtenerEmpleo("7.9"))),
            Function() destino.GuardarBalance(Anadidas(origen.ObtenerBalance("7.9"))),
            Function() destino.GuardarInfoComercial(Anadidas(origen.ObtenerInfoComercial())),
            Function() destino.GuardarModeloIC(Anadidas(origen.ObtenerModeloIC())),
            Function() destino.GuardarModeloIC03(Anadidas(origen.ObtenerModeloIC03())),
            Function() destino.GuardarInfoTecnica(Anadidas(origen.ObtenerInfoTecnica("7.9"))),
            Function() destino.GuardarConstrucciones(Anadidas(origen.ObtenerConstrucciones())),
            Function() destino.GuardarResumenInversiones(Anadidas(origen.ObtenerResumenInversiones())),
            Function() destino.GuardarSubvenciones(Anadidas(origen.ObtenerSubvenciones())),
            Function() destino.GuardarDocAsociada(Anadidas(origen.ObtenerDocAsociada(1)), 1),
            Function() destino.GuardarInfoRLT(Anadidas(origen.ObtenerInfoRLT())),
            Function() destino.GuardarSolInicioInv(Anadidas(origen.ObtenerSolInicioInv())),
            Function() destino.GuardarSolicitudesPago(Anadidas(origen.ObtenerSolicitudesPago("7.9", 1))),
            Function() destino.GuardarDatosDeclarativasPago(Anadidas(origen.ObtenerDatosDeclarativasPago())),
            Function() destino.GuardarSubvencionesPago(Anadidas(origen.ObtenerSubvencionesPago())),
            Function() destino.GuardarDatosFinanciacion(Anadidas(origen.ObtenerDatosFinanciacion())),
            Function() destino.GuardarDiferenciaPrevisto(Anadidas(origen.ObtenerDiferenciaPrevisto())),
            Function() destino.GuardarComparativaCantidad(Anadidas(origen.ObtenerComparativaCantidad())),
            Function() destino.GuardarArticulo23(Anadidas(origen.ObtenerArticulo23())),
            Function() destino.GuardarInversionesGastos(Anadidas(origen.ObtenerInversionesGastos())),
            Function() destino.GuardarRelInversion(Anadidas(origen.ObtenerRelInversion())),
            Function() destino.GuardarDatosCriteriosValoracion(Anadidas(origen.ObtenerDatosCriteriosValoracion())),
            Function() destino.GuardarListasJustificante(Anadidas(origen.ObtenerListasJustificante()))}
        For Each paso As Func(Of Boolean) In pasos
            Assert.True(paso(), String.Join(" ", Mensajes))
        Next
        Dim s As New DAL.Solicitudes()
        Assert.Equal("Bodegas", s.ObtenerSolicitudes(2, 1).Tables(0).Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Assert.Equal(3, s.ObtenerTitulares(1).Tables(0).Rows(0)("NU_VOTOS"))
        Assert.Equal("Prensa", s.ObtenerInfoTecnica(1, 0).Tables(0).Rows(0)("LB_DESC_TECNICA"))
        Assert.Equal(5, s.ObtenerDocAsociada(1).Tables(0).Rows(0)("CD_DOCUMENTO"))
        Dim pago As DataRow = New DAL.SolicitudesPago().ObtenerSolicitudesPago(1).Tables(0).Rows(0)
        Assert.Equal("EXP-1", pago("Expediente"))
        Assert.Equal(1S, pago("LG_ULTIMO_PAGO"))
    End Sub

    <Fact>
    Public Sub LaVersionEligeLasColumnasQueSeLeen()
        Dim ruta As String = CrearBaseDatos( _
            "ALTER TABLE PATCD_SOLICITUDES DROP COLUMN TX_KMT_NOT;" & _
            "ALTER TABLE PATCR_DOCUMENTOS_SOLICITUD DROP COLUMN LG_DOC_ADJUNTO;" & _
            "ALTER TABLE PATCD_TITULARES DROP COLUMN NU_VOTOS;" & _
            "ALTER TABLE PATCD_INFO_TECNICA DROP COLUMN FH_PRESUPUESTO;" & _
            "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, TX_NOMBRE_SOLICITANTE) VALUES (1, 'Bodegas');" & _
            "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD (ID_SOLICITUD, CD_DOCUMENTO, FH_PRESENTACION) VALUES (1, 5, '2026-01-02 00:00:00'), (1, 6, NULL);" & _
            "INSERT INTO PATCD_TITULARES (ID_SOLICITUD, TX_NOMBRE_TITULAR) VALUES (1, 'Ana');" & _
            "INSERT INTO PATCD_INFO_TECNICA (ID_SOLICITUD, LB_DESC_TECNICA) VALUES (1, 'Prensa');")
        Assert.Equal("", New DAL.Migracion(ruta, "8.5.3").ObtenerSolicitudes(1).Tables(0).Rows(0)("TX_KMT_NOT"))
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "8.6").ObtenerSolicitudes(1))
        Dim documentos As DataRowCollection = New DAL.Migracion(ruta, "6.9").ObtenerDocAsociada(1).Tables(0).Rows
        Assert.Equal(New Integer() {1, 0}, documentos.Cast(Of DataRow).Select(Function(r) CInt(r("LG_DOC_ADJUNTO"))).ToArray())
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "7.7").ObtenerDocAsociada(1))
        Assert.False(New DAL.Migracion(ruta, "5.9").ObtenerTitulares().Tables(0).Columns.Contains("NU_VOTOS"))
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "6.0").ObtenerTitulares())
        Dim tecnica As DataRow = New DAL.Migracion(ruta, "").ObtenerInfoTecnica("-1").Tables(0).Rows(0)
        Assert.Equal(Today, CDate(tecnica("FH_PRESUPUESTO")).Date)
        Assert.Equal("Prensa", tecnica("LB_DESC_TECNICA"))
    End Sub

End Class

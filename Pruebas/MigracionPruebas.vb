Imports Xunit

Public Class MigracionPruebas

    ''' <summary>
    ''' Sets up one application of type 2 with a row in each related table. These inserts run
    ''' against the current schema before Disposicion drops or renames columns, so the same rows
    ''' serve every version.
    ''' </summary>
    Private Const Datos As String = _
        "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, CD_TIPO_SOLICITUD, TX_NOMBRE_SOLICITANTE) VALUES (1, 2, 'Bodegas');" & _
        "INSERT INTO PATCD_SOLICITUDES_PAGO (ID_SOLICITUD_PAGO, ID_SOLICITUD, Expediente, LG_ULTIMO_PAGO) VALUES (1, 1, 'EXP-1', 1);" & _
        "INSERT INTO PATCD_TITULARES (ID_SOLICITUD, CD_TITULAR, TX_NOMBRE_TITULAR, NU_VOTOS) VALUES (1, 1, 'Ana', 3);" & _
        "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD (ID_SOLICITUD, CD_DOCUMENTO, FH_PRESENTACION) VALUES (1, 5, '2026-01-02 00:00:00');" & _
        "INSERT INTO PATCD_INFO_TECNICA (ID_SOLICITUD, LB_DESC_TECNICA) VALUES (1, 'Prensa');" & _
        "INSERT INTO PATCD_ALEGACIONES (ID_SOLICITUD, TX_PROYECTO) VALUES (1, 'Nave');"

    Private Shared Function Quitar(ByVal tabla As String, ByVal columnas As String) As String
        ' Splits on single spaces and makes one DROP COLUMN per name. For example, Quitar("T", "A
        ' B") gives "ALTER TABLE T DROP COLUMN A;ALTER TABLE T DROP COLUMN B;".
        Return String.Concat(columnas.Split(" "c).Select(Function(c) "ALTER TABLE " & tabla & " DROP COLUMN " & c & ";"))
    End Function

    ''' <summary>
    ''' The current schema turned into the layout that Migracion's SQL reads for the version: "86"
    ''' lacks the closing dates and ID_EXPEDIENTE; "75" also lacks the document issuer columns, the
    ''' newer application and payment request columns, LG_MINIMIS and the A/D balance years, and
    ''' has UltimoTramo and five plain years; "52" has three, no bank columns, no NU_VOTOS and no
    ''' LG_DOC_ADJUNTO.
    ''' </summary>
    Private Shared Function Disposicion(ByVal version As String) As String
        ' Every version loses the two closing-date columns. Later steps append to the same SQL, so
        ' each older layout includes all the changes of the newer ones.
        Dim sql As String = Quitar("PATCD_INFO_ECONOMICA", "FH_CIERRE_EJERCICIO_312 FH_CIERRE_EJERCICIO_315")
        If version = "86" Then Return sql & Quitar("PATCD_ALEGACIONES", "ID_EXPEDIENTE")
        ' These address columns are removed from both the application table and the payment
        ' request table.
        Const direccion As String = "TX_TVIA TX_NVIAC TX_NUMER TX_BLOQ TX_ESCA TX_PLAN TX_PUER TX_MOVIL TX_TVIA_NOT TX_NVIAC_NOT TX_NUMER_NOT TX_BLOQ_NOT TX_ESCA_NOT TX_PLAN_NOT TX_PUER_NOT TX_MOVIL_NOT TX_KMT TX_CNUMER TX_KMT_NOT TX_CNUMER_NOT"
        sql &= Quitar("PATCR_DOCUMENTOS_SOLICITUD", "TX_EMISOR TX_ORGANO TX_PROCEDIMIENTO LG_JUNTA") & _
            Quitar("PATCD_SOLICITUDES", "TX_LOCALIDAD TX_LOCALIDAD_INV TX_LOCALIDAD_REP LG_NOTIFICA_ELEC TX_NOMBRE_ELEC TX_CIFNIF_ELEC TX_EMAIL_ELEC TX_MOVIL_ELEC NU_VOLUMEN_ANUAL NU_BALANCE NU_EMPLEADOS NU_SOCIOS NU_TOTAL_INVERSION TX_MATERIAS TX_PRODUCTOS CD_PAIS_IBAN CD_DC_IBAN " & direccion) & _
            Quitar("PATCD_SOLICITUDES_PAGO", "LG_ECOLOGICO TX_LOCALIDAD TX_LOCALIDAD_REP IE_JUSTIFICADA " & direccion) & _
            "ALTER TABLE PATCD_SOLICITUDES_PAGO RENAME COLUMN LG_ULTIMO_PAGO TO UltimoTramo;" & _
            Quitar("PATCR_BALANCES_CUENTA", "NU_AGNO_1A NU_AGNO_1D NU_AGNO_2A NU_AGNO_2D NU_AGNO_3A NU_AGNO_3D NU_AGNO_4D NU_AGNO_5D") & _
            Quitar("PATCD_SUBVENCIONES_RELACIONADA", "LG_MINIMIS")
        ' Only "75" gets NU_AGNO_4 and NU_AGNO_5 back as plain columns. "52" skips them and goes
        ' on to further drops.
        If version = "75" Then Return sql & "ALTER TABLE PATCR_BALANCES_CUENTA ADD COLUMN NU_AGNO_4 DOUBLE;ALTER TABLE PATCR_BALANCES_CUENTA ADD COLUMN NU_AGNO_5 DOUBLE;"
        Return sql & Quitar("PATCD_SOLICITUDES", "CD_MUNICIPIO_BANCO CD_PROVINCIA_BANCO FH_PRESENTACION_DOC NU_POSTAL_BANCO TX_DOMICILIO_BANCO TX_LETRAS_DOC TX_PROCEDIMIENTO_DOC") & _
            Quitar("PATCD_TITULARES", "NU_VOTOS") & Quitar("PATCR_DOCUMENTOS_SOLICITUD", "LG_DOC_ADJUNTO")
    End Function

    Private Shared Function Anadidas(Of T As DataSet)(ByVal ds As T) As T
        ' Rows filled from the old file are Unchanged. SetAdded, which accepts only Unchanged
        ' rows, turns each one into an insert for the destination save.
        For Each tabla As DataTable In ds.Tables
            For Each fila As DataRow In tabla.Rows
                fila.SetAdded()
            Next
        Next
        Return ds
    End Function

    <Theory>
    <InlineData("86")>
    <InlineData("75")>
    <InlineData("52")>
    Public Sub MigraLaSolicitudDeUnaVersionAnterior(ByVal version As String)
        ' CrearBaseDatos points Conexion at the file it made last. After the second call, the
        ' shared path is therefore the current-layout file that DAL.Solicitudes reads at the end,
        ' while each Migracion object is given its own path.
        Dim antigua As String = CrearBaseDatos(Datos & Disposicion(version))
        Dim actual As String = CrearBaseDatos()
        Dim origen As New DAL.Migracion(antigua, version)
        ' The destination uses version "", the same value the current-layout read uses in
        ' LaVersionEligeLasColumnasQueSeLeen.
        Dim destino As New DAL.Migracion(actual, "")
        ' Each step reads one section from the old file, marks its rows Added and saves them into
        ' the new one. Five of the readers also receive the version.
        Dim pasos As New List(Of Func(Of Boolean)) From {
            Function() destino.GuardarSolicitudes(Anadidas(origen.ObtenerSolicitudes(1))),
            Function() destino.GuardarDatosDeclarativas(Anadidas(origen.ObtenerDatosDeclarativas())),
            Function() destino.GuardarParametros(Anadidas(origen.ObtenerParametros())),
            Function() destino.GuardarInfoGeneral(Anadidas(origen.ObtenerInfoGeneral())),
            Function() destino.GuardarArticulo14(Anadidas(origen.ObtenerArticulo14())),
            Function() destino.GuardarTitulares(Anadidas(origen.ObtenerTitulares())),
            Function() destino.GuardarDistAnual(Anadidas(origen.ObtenerDistAnual())),
            Function() destino.GuardarInfoEconomica(Anadidas(origen.ObtenerInfoEconomica(version))),
            Function() destino.GuardarEmpleo(Anadidas(origen.ObtenerEmpleo(version))),
            Function() destino.GuardarBalance(Anadidas(origen.ObtenerBalance(version))),
            Function() destino.GuardarInfoComercial(Anadidas(origen.ObtenerInfoComercial())),
            Function() destino.GuardarModeloIC(Anadidas(origen.ObtenerModeloIC())),
            Function() destino.GuardarModeloIC03(Anadidas(origen.ObtenerModeloIC03())),
            Function() destino.GuardarInfoTecnica(Anadidas(origen.ObtenerInfoTecnica(version))),
            Function() destino.GuardarConstrucciones(Anadidas(origen.ObtenerConstrucciones())),
            Function() destino.GuardarResumenInversiones(Anadidas(origen.ObtenerResumenInversiones())),
            Function() destino.GuardarSubvenciones(Anadidas(origen.ObtenerSubvenciones())),
            Function() destino.GuardarDocAsociada(Anadidas(origen.ObtenerDocAsociada(1)), 1),
            Function() destino.GuardarInfoRLT(Anadidas(origen.ObtenerInfoRLT())),
            Function() destino.GuardarSolInicioInv(Anadidas(origen.ObtenerSolInicioInv())),
            Function() destino.GuardarSolicitudesPago(Anadidas(origen.ObtenerSolicitudesPago(version, 1))),
            Function() destino.GuardarDatosDeclarativasPago(Anadidas(origen.ObtenerDatosDeclarativasPago())),
            Function() destino.GuardarSubvencionesPago(Anadidas(origen.ObtenerSubvencionesPago())),
            Function() destino.GuardarDatosFinanciacion(Anadidas(origen.ObtenerDatosFinanciacion())),
            Function() destino.GuardarDiferenciaPrevisto(Anadidas(origen.ObtenerDiferenciaPrevisto())),
            Function() destino.GuardarComparativaCantidad(Anadidas(origen.ObtenerComparativaCantidad())),
            Function() destino.GuardarArticulo23(Anadidas(origen.ObtenerArticulo23())),
            Function() destino.GuardarInversionesGastos(Anadidas(origen.ObtenerInversionesGastos())),
            Function() destino.GuardarRelInversion(Anadidas(origen.ObtenerRelInversion())),
            Function() destino.GuardarDatosCriteriosValoracion(Anadidas(origen.ObtenerDatosCriteriosValoracion())),
            Function() destino.GuardarListasJustificante(Anadidas(origen.ObtenerListasJustificante())),
            Function() destino.GuardarAlegaciones(Anadidas(origen.ObtenerAlegaciones()))}
        For Each paso As Func(Of Boolean) In pasos
            ' The steps run one by one, so a failing step stops the test and its failure text
            ' carries the recorded error messages.
            Assert.True(paso(), String.Join(" ", Mensajes))
        Next
        Dim s As New DAL.Solicitudes()
        ' The migrated file is read back through the ordinary DAL classes; type 2 and id 1 come
        ' from Datos.
        Assert.Equal("Bodegas", s.ObtenerSolicitudes(2, 1).Tables(0).Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Assert.Equal("Ana", s.ObtenerTitulares(1).Tables(0).Rows(0)("TX_NOMBRE_TITULAR"))
        Assert.Equal("Prensa", s.ObtenerInfoTecnica(1, 0).Tables(0).Rows(0)("LB_DESC_TECNICA"))
        Assert.Equal(5, s.ObtenerDocAsociada(1).Tables(0).Rows(0)("CD_DOCUMENTO"))
        Dim pago As DataRow = New DAL.SolicitudesPago().ObtenerSolicitudesPago(1).Tables(0).Rows(0)
        Assert.Equal("EXP-1", pago("Expediente"))
        ' LG_ULTIMO_PAGO comes back as Short 1 for every version, including "75" and "52", where
        ' the source column is named UltimoTramo.
        Assert.Equal(1S, pago("LG_ULTIMO_PAGO"))
    End Sub

    <Fact>
    Public Sub LaVersionEligeLasColumnasQueSeLeen()
        ' This is one file in the current layout minus four columns. Each version string decides
        ' which columns a read asks for, so the read either supplies the missing column or fails.
        Dim ruta As String = CrearBaseDatos( _
            "ALTER TABLE PATCD_SOLICITUDES DROP COLUMN TX_KMT_NOT;" & _
            "ALTER TABLE PATCR_DOCUMENTOS_SOLICITUD DROP COLUMN LG_DOC_ADJUNTO;" & _
            "ALTER TABLE PATCD_TITULARES DROP COLUMN NU_VOTOS;" & _
            "ALTER TABLE PATCD_INFO_TECNICA DROP COLUMN FH_PRESUPUESTO;" & _
            "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, TX_NOMBRE_SOLICITANTE) VALUES (1, 'Bodegas');" & _
            "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD (ID_SOLICITUD, CD_DOCUMENTO, FH_PRESENTACION) VALUES (1, 5, '2026-01-02 00:00:00'), (1, 6, NULL);" & _
            "INSERT INTO PATCD_TITULARES (ID_SOLICITUD, TX_NOMBRE_TITULAR) VALUES (1, 'Ana');" & _
            "INSERT INTO PATCD_INFO_TECNICA (ID_SOLICITUD, LB_DESC_TECNICA) VALUES (1, 'Prensa');")
        ' "85" does not read TX_KMT_NOT and supplies an empty string instead, while "86" and "92"
        ' ask for the column and throw.
        Assert.Equal("", New DAL.Migracion(ruta, "85").ObtenerSolicitudes(1).Tables(0).Rows(0)("TX_KMT_NOT"))
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "86").ObtenerSolicitudes(1))
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "92").ObtenerSolicitudes(1))
        Dim documentos As DataRowCollection = New DAL.Migracion(ruta, "69").ObtenerDocAsociada(1).Tables(0).Rows
        ' LG_DOC_ADJUNTO is supplied for "69": 1 for document 5, which has a presentation date,
        ' and 0 for document 6, whose date is NULL.
        Assert.Equal(New Integer() {1, 0}, documentos.Cast(Of DataRow).Select(Function(r) CInt(r("LG_DOC_ADJUNTO"))).ToArray())
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "77").ObtenerDocAsociada(1))
        ' "59" leaves NU_VOTOS out of the table altogether, whereas "60" asks for it and throws.
        Assert.False(New DAL.Migracion(ruta, "59").ObtenerTitulares().Tables(0).Columns.Contains("NU_VOTOS"))
        Assert.ThrowsAny(Of Exception)(Function() New DAL.Migracion(ruta, "60").ObtenerTitulares())
        Dim tecnica As DataRow = New DAL.Migracion(ruta, "").ObtenerInfoTecnica("-1").Tables(0).Rows(0)
        ' FH_PRESUPUESTO was dropped, yet this read fills it with today's date alongside the
        ' stored description.
        Assert.Equal(Today, CDate(tecnica("FH_PRESUPUESTO")).Date)
        Assert.Equal("Prensa", tecnica("LB_DESC_TECNICA"))
    End Sub

End Class

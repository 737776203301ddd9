Imports Xunit

Public Class SolicitudesPagoPruebas

    <Fact>
    Public Sub GuardaYLeeLaSolicitudDePago()
        ' The parameters row gives ObtenerEmisor the "E1" value checked at the end.
        CrearBaseDatos("INSERT INTO PATC_PARAMETROS (CIF, EMISOR) VALUES ('B0000000', 'E1');")
        Dim sp As New DAL.SolicitudesPago()
        ' The next id is 1 on an empty table, and 4 once the seed-3 row with id 3 is stored, one
        ' above the stored id.
        Assert.Equal(1, sp.ObtieneSiguienteId())
        ComprobarGuardarYLeer(Function() sp.ObtenerSolicitudesPago(3), AddressOf sp.GuardarSolicitudesPago)
        Assert.Equal(4, sp.ObtieneSiguienteId())
        ' "V3" is RellenarFila's string for seed 3, and the row is found by id 3 with 0 as the
        ' first argument.
        Assert.Equal("V3", sp.ObtenerSolicitudPago(0, 3).Tables(0).Rows(0)("Expediente"))
        Assert.Equal("E1", sp.ObtenerEmisor().Tables(0).Rows(0)("EMISOR"))
    End Sub

    <Fact>
    Public Sub LaTransaccionDeshechaNoGuardaLaSolicitudDePago()
        CrearBaseDatos()
        Dim sp As New DAL.SolicitudesPago()
        ' The row is saved inside an open transaction, which is then closed with False. The row
        ' must not survive, so the later read finds the table empty.
        sp.AbrirTransaccion()
        Dim ds As BOL.dsSolicitudPago = sp.ObtenerSolicitudesPago()
        AnadirFila(ds.Tables(0), "ID_SOLICITUD_PAGO", 1, "ID_SOLICITUD", 1)
        Assert.True(sp.GuardarSolicitudesPago(ds))
        sp.CerrarTransaccion(False)
        Assert.Empty(sp.ObtenerSolicitudesPago().Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub GuardaYLeeLasSeccionesDeLaSolicitudDePago()
        CrearBaseDatos()
        Dim sp As New DAL.SolicitudesPago()
        ' Every section is keyed by payment request 3, the value RellenarFila puts in each numeric
        ' column, so the keyed read finds the seeded row.
        ComprobarGuardarYLeer(Function() sp.ObtenerDatosDeclarativas(3), Function(ds) sp.GuardarDatosDeclarativas(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerSubvencionesPago(3), Function(ds) sp.GuardarSubvencionesPago(ds, 3))
        ' The second subsidies query sees the one row just saved.
        Assert.Single(sp.ObtenerSubvencionesPago2(3).Tables(0).Rows)
        ComprobarGuardarYLeer(Function() sp.ObtenerFinanciacionGasto(3), Function(ds) sp.GuardarFinanciacionGasto(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerDiferenciaPrevisto(3), Function(ds) sp.GuardarDiferenciaPrevisto(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerComparativaCantidad(3), Function(ds) sp.GuardarComparativaCantidad(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerArticulo23(3), Function(ds) sp.GuardarArticulo23(ds, 3))
        ' Justification ids go from 1 on an empty table to 4 after the seed-3 row is saved, as
        ' with payment request ids.
        Assert.Equal(1, sp.ObtieneSiguienteIdJustif())
        ComprobarGuardarYLeer(Function() sp.ObtenerListasJustificante(3), Function(ds) sp.GuardarListasJustificante(ds, 3))
        Assert.Equal(4, sp.ObtieneSiguienteIdJustif())
        ' Deleting by payment request 3 leaves no subsidy rows for it.
        sp.BorrarSubvenciones(3)
        Assert.Empty(sp.ObtenerSubvencionesPago(3).Tables(0).Rows)
    End Sub

End Class

Public Class SolicitudesPagoDocumentosPruebas

    ''' <summary>
    ''' Sets up one payment request (id 1) with its application, place names, parameters, payment
    ''' form, a declaration, financing, one justification, its article 23 offers, a quantity
    ''' comparison and two work headings.
    ''' </summary>
    Private Const Datos As String = _
        "INSERT INTO PATCD_SOLICITUDES_PAGO (ID_SOLICITUD_PAGO, ID_SOLICITUD, CD_PROVINCIA, CD_MUNICIPIO, CD_PROVINCIA_REP, CD_MUNICIPIO_REP, Expediente, NU_PAGO, LG_ULTIMO_PAGO, CD_TIPO_SOLICITUD_AYUDA, TX_CIFNIF_REP, TX_NOMBRE_REP) " & _
        "VALUES (1, 1, 22, 1, 22, 1, 'ABCDEF12X3456X789', 2, 1, 2, 'B0000000', 'Ana');" & _
        "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, CD_BANCO, CD_SUCURSAL, CD_DIGITO_CONTROL, CD_CUENTA_CORRIENTE) VALUES (1, '2100', '0001', '12', '0123456789');" & _
        "INSERT INTO DIPA_PROVINCIAS (C_PROVINCIA, D_PROVINCIA) VALUES (22, 'Huesca');" & _
        "INSERT INTO DIPA_MUNICIPIOS (C_PROVINCIA, C_MUNICIPIO, D_MUNICIPIO) VALUES (22, 1, 'Ainsa');" & _
        "INSERT INTO PATC_PARAMETROS (CIF, EMISOR) VALUES ('Q0000000', 'E1');" & _
        "INSERT INTO PATC_VALORES_DOMINIO (N_DOM, D_VALOR, D_DESC) VALUES ('FORMA_PAGO', '1', 'Transferencia');" & _
        "INSERT INTO PATCD_DECLARATIVAS (ID_DECLARATIVA, DS_DECLARATIVA) VALUES (1, 'Declaro');" & _
        "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD_PAGO (ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA) VALUES (1, 1, 1);" & _
        "INSERT INTO PATCD_FINANCIACION_GASTO (ID_SOLICITUD_PAGO, NU_FONDOS_PROPIOS) VALUES (1, 700);" & _
        "INSERT INTO PATCD_LISTAS_JUSTIFICANTE (ID_SOLICITUD_PAGO, ID_JUSTIFICANTE, NU_JUSTIFICANTE, CD_TIPO_PAGO, NU_IMPORTE_CONIVA) VALUES (1, 5, 1, 1, 121);" & _
        "INSERT INTO PATCD_ARTICULO_23_3 (ID_SOLICITUD_PAGO, ID_JUSTIFICANTE, NU_OFERTA_SELECCION, TX_OFERENTE2) VALUES (1, 5, 2, 'Talleres');" & _
        "INSERT INTO PATCD_COMPARATIVA_CANTIDAD (ID_SOLICITUD_PAGO, CD_EPIGRAFE, NU_PETICION) VALUES (1, '11', 3);" & _
        "INSERT INTO PATCD_EPIGRAFES_TRABAJO (CD_EPIGRAFE, DS_EPIGRAFE) VALUES ('1', 'Obra civil'), ('11', 'Naves');"

    <Fact>
    Public Sub DaLosDatosDeLosDocumentosDePago()
        CrearBaseDatos(Datos)
        Dim sp As New DAL.SolicitudesPago()
        ' The document queries add names by code, so province 22 and municipality 1 resolve to
        ' "Huesca" and "Ainsa".
        Assert.Equal("Ainsa", sp.ObtenerSolicitudPagoWord(1).Tables(0).Rows(0)("D_MUNICIPIO_REP"))
        Assert.Equal("Huesca", sp.ObtenerSolicitudPagod5Word(1).Tables(0).Rows(0)("D_PROVINCIA"))
        Assert.Equal("Ana", sp.ObtenerSolicitudPagod6Word(1).Tables(0).Rows(0)("TX_NOMBRE_REP"))
        Assert.Equal("B0000000", sp.ObtenerSolicitudPagod7Word(1).Tables(0).Rows(0)("TX_CIFNIF_REP"))
        Assert.Equal("ABCDEF12X3456X789", sp.ObtenerSolicitudPagod10Word(1).Tables(0).Rows(0)("Expediente"))
        Assert.Equal("Ainsa", sp.ObtenerSolicitudPagod18Word(1).Tables(0).Rows(0)("D_MUNICIPIO"))
        Assert.Equal("Declaro", sp.ObtenerDeclarativasPagoReport(1).Tables(0).Rows(0)("DS_DECLARATIVA"))
    End Sub

    <Fact>
    Public Sub GeneraLaSolicitudDePagoYSuExportacionGAIA()
        CrearBaseDatos(Datos)
        Dim sp As New DAL.SolicitudesPago()
        Dim generada As DataSet = sp.ObtenerGeneracionSolicitudPago(1)
        Assert.Equal("ABCDEF12X3456X789", generada.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("Expediente"))
        ' With complete data, the export shows no error box.
        Dim gaia As DataSet = sp.ObtenerGeneracionSPCalidadGAIA(1)
        Assert.Empty(Mensajes)
        Assert.Equal("E1", gaia.Tables("CABECERA").Rows(0)("Emisor"))
        Dim anexo As DataRow = gaia.Tables("ANEXO B1").Rows(0)
        Assert.Equal("1234560789", anexo("Expediente Consejeria"))
        ' This is bank, branch, check digits and account joined together: "2100" & "0001" & "12" &
        ' "0123456789".
        Assert.Equal("21000001120123456789", anexo("Codigo Cuenta Cliente"))
        ' LG_ULTIMO_PAGO 1 appears as "S".
        Assert.Equal("S", anexo("Ultimo tramo (S/N)"))
        Dim pago As DataRow = gaia.Tables("PAGOS").Rows(0)
        ' Payment form 1 is described through its FORMA_PAGO domain row. The provider is
        ' TX_OFERENTE2 of the article 23 row for justification 5, whose selected offer is 2.
        Assert.Equal("Transferencia", pago("Desc forma de Pago"))
        Assert.Equal("Talleres", pago("Proveedor"))
        ' Comparison heading '11' comes out under heading '1', so its description is "Obra civil"
        ' and not "Naves".
        Assert.Equal("Obra civil", gaia.Tables("COMPARATIVA").Rows(0)("Descripcion de Grupo"))
        ' An unknown payment request gives a DataSet with no tables and one error box.
        Assert.Empty(sp.ObtenerGeneracionSPCalidadGAIA(2).Tables)
        Assert.Single(Mensajes)
        ' A second justification with payment type 9, which has no FORMA_PAGO value, also empties
        ' the export. CrearBaseDatos cleared Mensajes, so Single counts only this box.
        CrearBaseDatos(Datos & "INSERT INTO PATCD_LISTAS_JUSTIFICANTE (ID_SOLICITUD_PAGO, ID_JUSTIFICANTE, NU_JUSTIFICANTE, CD_TIPO_PAGO) VALUES (1, 6, 2, 9);")
        Assert.Empty(New DAL.SolicitudesPago().ObtenerGeneracionSPCalidadGAIA(1).Tables)
        Assert.Single(Mensajes)
        ' With no payment request row, generation with 18 as the second argument returns both
        ' justifications with concept 165 turned into 262.
        CrearBaseDatos("INSERT INTO PATCD_LISTAS_JUSTIFICANTE (ID_SOLICITUD_PAGO, ID_JUSTIFICANTE, ID_CONCEPTO) VALUES (1, 1, 165), (1, 2, 165);")
        Dim decreto18 As DataTable = New DAL.SolicitudesPago().ObtenerGeneracionSolicitudPago(1, 18).Tables("PATCD_LISTAS_JUSTIFICANTE")
        Assert.Equal({262, 262}, decreto18.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_CONCEPTO"))))
    End Sub

End Class

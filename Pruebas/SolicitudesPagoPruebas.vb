Imports Xunit

Public Class SolicitudesPagoPruebas

    <Fact>
    Public Sub GuardaYLeeLaSolicitudDePago()
        CrearBaseDatos("INSERT INTO PATC_PARAMETROS (CIF, EMISOR) VALUES ('B0000000', 'E1');")
        Dim sp As New DAL.SolicitudesPago()
        Assert.Equal(1, sp.ObtieneSiguienteId())
        ComprobarGuardarYLeer(Function() sp.ObtenerSolicitudesPago(3), AddressOf sp.GuardarSolicitudesPago)
        Assert.Equal(4, sp.ObtieneSiguienteId())
        Assert.Equal("V3", sp.ObtenerSolicitudPago(0, 3).Tables(0).Rows(0)("Expediente"))
        Assert.Equal("E1", sp.ObtenerEmisor().Tables(0).Rows(0)("EMISOR"))
    End Sub

    <Fact>
    Public Sub LaTransaccionDeshechaNoGuardaLaSolicitudDePago()
        CrearBaseDatos()
        Dim sp As New DAL.SolicitudesPago()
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
        ComprobarGuardarYLeer(Function() sp.ObtenerDatosDeclarativas(3), Function(ds) sp.GuardarDatosDeclarativas(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerSubvencionesPago(3), Function(ds) sp.GuardarSubvencionesPago(ds, 3))
        Assert.Single(sp.ObtenerSubvencionesPago2(3).Tables(0).Rows)
        ComprobarGuardarYLeer(Function() sp.ObtenerFinanciacionGasto(3), Function(ds) sp.GuardarFinanciacionGasto(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerDiferenciaPrevisto(3), Function(ds) sp.GuardarDiferenciaPrevisto(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerComparativaCantidad(3), Function(ds) sp.GuardarComparativaCantidad(ds, 3))
        ComprobarGuardarYLeer(Function() sp.ObtenerArticulo23(3), Function(ds) sp.GuardarArticulo23(ds, 3))
        Assert.Equal(1, sp.ObtieneSiguienteIdJustif())
        ComprobarGuardarYLeer(Function() sp.ObtenerListasJustificante(3), Function(ds) sp.GuardarListasJustificante(ds, 3))
        Assert.Equal(4, sp.ObtieneSiguienteIdJustif())
        sp.BorrarSubvenciones(3)
        Assert.Empty(sp.ObtenerSubvencionesPago(3).Tables(0).Rows)
    End Sub

End Class

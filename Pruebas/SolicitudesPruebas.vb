Imports Xunit

Public Class SolicitudesPruebas

    Private Shared Function NuevaSolicitud(ByVal s As DAL.Solicitudes) As DAL.Solicitudes
        Dim ds As BOL.dsSolicitudes = s.ObtenerSolicitudes(2)
        AnadirFila(ds.Tables(0), "ID_SOLICITUD", s.ObtieneSiguienteId(), "CD_TIPO_SOLICITUD", 2, "TX_NOMBRE_SOLICITANTE", "Bodegas", _
                   "fAlta", #3/5/2026#, "NU_IMPORTE_SOLICITADO", 1500.5)
        Assert.True(s.GuardarSolicitudes(2, ds), String.Join(" ", Mensajes))
        Return s
    End Function

    <Fact>
    Public Sub GuardaYLeeLaSolicitud()
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        Assert.Equal(1, s.ObtieneSiguienteId())
        NuevaSolicitud(s)
        Dim leida As DataRow = s.ObtenerSolicitudes(2, 1).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Bodegas", leida("TX_NOMBRE_SOLICITANTE"))
        Assert.Equal(#3/5/2026#, leida("fAlta"))
        Assert.Equal(1500.5, leida("NU_IMPORTE_SOLICITADO"))
        Assert.Empty(s.ObtenerSolicitudes(3).Tables(0).Rows)
        Assert.Equal("Bodegas", s.ObtenerSolicitud(2, 1).Tables(0).Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Assert.Equal(2, s.ObtieneSiguienteId())
        Assert.Equal(2, s.ObtieneSiguienteId("PATCD_SOLICITUDES", "ID_SOLICITUD"))
        Assert.Equal(-1, s.ObtieneSiguienteId("PATCD_SOLICITUDES", "ID_SOLICITUD", True))
        Dim parametros As BOL.dsRegistro = s.ObtenerParametros()
        AnadirFila(parametros.Tables(0), "CIF", "B0000000", "EMISOR", "E1")
        Assert.True(s.GuardarParametros(parametros))
        Assert.Equal("B0000000", s.ObtenerParametros().Tables(0).Rows(0)("CIF"))
        Assert.Equal("E1", s.ObtenerEmisor().Tables(0).Rows(0)("EMISOR"))
    End Sub

    <Fact>
    Public Sub LaTransaccionDeshechaNoGuardaNadaYLaConfirmadaSi()
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        Assert.False(s.TransaccionAbierta())
        s.AbrirTransaccion()
        Assert.True(s.TransaccionAbierta())
        NuevaSolicitud(s)
        s.CerrarTransaccion(False)
        Assert.False(s.TransaccionAbierta())
        Assert.Empty(s.ObtenerSolicitudes(2).Tables(0).Rows)
        s.AbrirTransaccion()
        NuevaSolicitud(s)
        s.CerrarTransaccion(True)
        Assert.Single(s.ObtenerSolicitudes(2).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub GuardaYLeeLasSeccionesDeLaSolicitud()
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        ComprobarGuardarYLeer(Function() s.ObtenerInfoGeneral(3), Function(ds) s.GuardarInfoGeneral(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerTitulares(3), Function(ds) s.GuardarTitulares(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDistAnual(3, "V3"), Function(ds) s.GuardarDistAnual(ds, 3, "V3"), "NU_PORCENTAJE")
        ComprobarGuardarYLeer(Function() s.ObtenerSubvenciones(3), Function(ds) s.GuardarSubvenciones(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInversionesGastos(3), Function(ds) s.GuardarInversionesGastos(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoEconomica(3), Function(ds) s.GuardarInfoEconomica(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerResumenInversiones(3, 3), Function(ds) s.GuardarResumenInversiones(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerRelInversion(3, 3), Function(ds) s.GuardarRelInversion(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerEmpleo(3, "V3"), Function(ds) s.GuardarEmpleo(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerBalance(3, "V3", 3), Function(ds) s.GuardarBalance(ds, 3, "V3"))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoComercial(3, 3), Function(ds) s.GuardarInfoComercial(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerModeloIC(3, 3, 3), Function(ds) s.GuardarModeloIC(ds, 3, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerModeloIC03(3, 3), Function(ds) s.GuardarModeloIC03(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerArticulo14(3, 3), Function(ds) s.GuardarArticulo14(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoTecnica(3, 3), Function(ds) s.GuardarInfoTecnica(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerConstrucciones(3, 3), Function(ds) s.GuardarConstrucciones(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerSolInicioInv(3), Function(ds) s.GuardarSolInicioInv(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerFases(), Function(ds) s.GuardarFases(ds))
        ComprobarGuardarYLeer(Function() s.ObtenerDocAsociada(3), Function(ds) s.GuardarDocAsociada(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerAlegaciones(3), Function(ds) s.GuardarAlegaciones(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoRLT(3), Function(ds) s.GuardarInfoRLT(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDatosDeclarativas(3), Function(ds) s.GuardarDatosDeclarativas(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDatosCriteriosValoracion(3), Function(ds) s.GuardarDatosCriteriosValoracion(ds, 3))
        Assert.Single(s.ObtenerCriteriosValoracion(3).Tables(0).Rows)
        ComprobarGuardarYLeer(AddressOf s.ObtenerPlantillasBalance, AddressOf s.GuardarPlantillasBalance)
        ComprobarGuardarYLeer(AddressOf s.ObtenerModelosBalance, AddressOf s.GuardarModelosBalance)
        ComprobarGuardarYLeer(AddressOf s.ObtenerEpigrafeTrabajo, AddressOf s.GuardarEpigrafeTrabajo)
        ComprobarGuardarYLeer(Function() s.ObtenerEpigrafeCalculado(), AddressOf s.GuardarEpigrafeCalculado)
        ComprobarGuardarYLeer(AddressOf s.ObtenerEpigrafesBalance, AddressOf s.GuardarEpigrafesBalance)
        s.AbrirTransaccion()
        Assert.True(s.BorrarAnexoComercial(3, 3))
        Assert.True(s.BorrarAnexoTecnica(3, 3))
        s.CerrarTransaccion(True)
        Assert.Empty(s.ObtenerInfoComercial(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerModeloIC03(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerInfoTecnica(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerConstrucciones(3, 3).Tables(0).Rows)
    End Sub

End Class

Imports Xunit

Public Class BOLPruebas

    <Fact>
    Public Sub LosDatasetsTipadosGuardanYLeenSusFilasTipadas()
        ' The test gets a fresh database and an empty Mensajes, so the failure text of each
        ' Assert.True lists only error boxes shown during this test.
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        Dim ds As BOL.dsInfoEconomica = s.ObtenerInfoEconomica(7)
        ' The typed row and table members are used instead of column names, which checks that the
        ' typed dataset fits the saved columns.
        Dim fila As BOL.dsInfoEconomica.PATCD_INFO_ECONOMICARow = ds.PATCD_INFO_ECONOMICA.NewPATCD_INFO_ECONOMICARow()
        fila.ID_SOLICITUD = 7
        fila.TX_DIRECTOR = "Luis"
        fila.NU_BENEFICIOS = 2.5
        ds.PATCD_INFO_ECONOMICA.AddPATCD_INFO_ECONOMICARow(fila)
        Assert.True(s.GuardarInfoEconomica(ds, 7), String.Join(" ", Mensajes))
        Dim leida As BOL.dsInfoEconomica.PATCD_INFO_ECONOMICARow = s.ObtenerInfoEconomica(7).PATCD_INFO_ECONOMICA(0)
        Assert.Equal("Luis", leida.TX_DIRECTOR)
        Assert.Equal(2.5, leida.NU_BENEFICIOS)
        ' The investment summary is read and saved with the same key pair (7, 0), so the reread
        ' finds the concept just added.
        Dim resumen As BOL.dsResumenInv = s.ObtenerResumenInversiones(7, 0)
        Dim concepto As BOL.dsResumenInv.PATCR_RESUMEN_INVERSIONRow = resumen.PATCR_RESUMEN_INVERSION.NewPATCR_RESUMEN_INVERSIONRow()
        concepto.ID_SOLICITUD = 7
        concepto.ID_CONCEPTO = 4
        concepto.LG_ECOLOGICO = 0
        concepto.NU_SOLICITADO = 300
        resumen.PATCR_RESUMEN_INVERSION.AddPATCR_RESUMEN_INVERSIONRow(concepto)
        Assert.True(s.GuardarResumenInversiones(resumen, 7, 0), String.Join(" ", Mensajes))
        Assert.Equal(300.0, s.ObtenerResumenInversiones(7, 0).PATCR_RESUMEN_INVERSION(0).NU_SOLICITADO)
    End Sub

End Class

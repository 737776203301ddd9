' Builds, without running it, an OLE DB data adapter whose query returns one solicitation (or all
' of them) together with readable names. The names are the municipality and province for three
' address sets (the applicant's, the one suffixed REP and the one suffixed INV) and the sector's
' description. The command uses the class-level connection `conn`, shared with the other parts of
' the partial class, and the caller fills the adapter to get the rows.
Partial Public Class Solicitudes

    ''' <summary>
    ''' An idSolicitud of 0 means "no filter" and yields every solicitation. Any other value
    ''' restricts the result to that single ID.
    ''' </summary>
    Private Function GetAdapterSolicitudWord(ByVal idSolicitud As Integer) As System.Data.OleDb.OleDbDataAdapter
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim comm As New System.Data.OleDb.OleDbCommand
        ' The municipality and province tables are joined three times under the aliases _1 and _2,
        ' one pair per address set. Because every join is INNER, a solicitation is left out
        ' whenever any of its three municipality/province pairs or its sector code has no matching
        ' row. The vbCr pieces only add whitespace to the SQL.
        comm.CommandText = "SELECT PATCD_SOLICITUDES.ID_SOLICITUD," & vbCr & _
                " DIPA_MUNICIPIOS.D_MUNICIPIO, DIPA_PROVINCIAS.D_PROVINCIA," & vbCr & _
                " DIPA_MUNICIPIOS_1.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr & _
                " DIPA_PROVINCIAS_1.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr & _
                " DIPA_MUNICIPIOS_2.D_MUNICIPIO AS D_MUNICIPIO_INV," & vbCr & _
                " DIPA_PROVINCIAS_2.D_PROVINCIA AS D_PROVINCIA_INV," & vbCr & _
                " PATCD_SOLICITUDES.CD_BANCO, PATCD_SOLICITUDES.CD_SECTOR," & vbCr & _
                " PATCD_SOLICITUDES.TX_NOMBRE_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_CIFNIF_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_DOMICILIO_SOCIAL," & vbCr & _
                " PATCD_SOLICITUDES.NU_POSTAL_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_CIFNIF_REP," & vbCr & _
                " PATCD_SOLICITUDES.TX_APELLIDO1_REP," & vbCr & _
                " PATCD_SOLICITUDES.TX_APELLIDO2_REP," & vbCr & _
                " PATCD_SOLICITUDES.TX_NOMBRE_REP," & vbCr & _
                " PATCD_SOLICITUDES.TX_CARGO_REP," & vbCr & _
                " PATCD_SOLICITUDES.TX_DOMICILIO_NOTIFICACION," & vbCr & _
                " PATCD_SOLICITUDES.NU_POSTAL_NOTIFICACION," & vbCr & _
                " PATCD_SOLICITUDES.TX_TITULO_INVERSION," & vbCr & _
                " PATCD_SOLICITUDES.NU_IMPORTE_SOLICITADO," & vbCr & _
                " PATCD_SOLICITUDES.NU_PORCENTAJE_SOLICITADO," & vbCr & _
                " PATCD_SOLICITUDES.CD_SUCURSAL," & vbCr & _
                " PATCD_SOLICITUDES.CD_DIGITO_CONTROL," & vbCr & _
                " PATCD_SOLICITUDES.CD_CUENTA_CORRIENTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_TELEFONO_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_EMAIL_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_FAX_SOLICITANTE," & vbCr & _
                " PATCD_SOLICITUDES.TX_TELEFONO_NOTIFICACION," & vbCr & _
                " PATCD_SOLICITUDES.TX_EMAIL_NOTIFICACION," & vbCr & _
                " PATCD_SOLICITUDES.TX_FAX_NOTIFICACION," & vbCr & _
                " PATCD_SOLICITUDES.nRIA, PATCD_SOLICITUDES.SectorREP," & vbCr & _
                " PATCD_SOLICITUDES.Descripcion," & vbCr & _
                " PATCD_SOLICITUDES.TX_NVIAC," & vbCr & _
                " PATCD_SOLICITUDES.TX_NVIAC_NOT," & vbCr & _
                " PATCD_SOLICITUDES.fAlta," & vbCr & _
                " PATC_SECTORES.D_SECTOR_P" & vbCr & _
                " FROM (((PATCD_SOLICITUDES INNER JOIN (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON (PATCD_SOLICITUDES.CD_PROVINCIA = DIPA_MUNICIPIOS.C_PROVINCIA) AND (PATCD_SOLICITUDES.CD_MUNICIPIO = DIPA_MUNICIPIOS.C_MUNICIPIO)) INNER JOIN (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON (PATCD_SOLICITUDES.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS_1.C_MUNICIPIO) AND (PATCD_SOLICITUDES.CD_PROVINCIA_REP = DIPA_MUNICIPIOS_1.C_PROVINCIA)) INNER JOIN (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_2 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_2 ON DIPA_MUNICIPIOS_2.C_PROVINCIA = DIPA_PROVINCIAS_2.C_PROVINCIA) ON (PATCD_SOLICITUDES.CD_MUNICIPIO_INV = DIPA_MUNICIPIOS_2.C_MUNICIPIO) AND (PATCD_SOLICITUDES.CD_PROVINCIA_INV = DIPA_MUNICIPIOS_2.C_PROVINCIA)) INNER JOIN PATC_SECTORES ON PATCD_SOLICITUDES.CD_SECTOR = PATC_SECTORES.C_SECTOR_P"
        ' The connection is not opened here, so it must exist before Fill is called on the
        ' returned adapter.
        comm.Connection = conn

        ' For example, 15 appends "WHERE PATCD_SOLICITUDES.ID_SOLICITUD=?" with 15 bound, while 0
        ' leaves the query unfiltered. Appending works because the text ends with the last join.
        If idSolicitud <> 0 Then
            comm.CommandText = comm.CommandText & " WHERE PATCD_SOLICITUDES.ID_SOLICITUD=?"
            ' OLE DB binds ? placeholders by position, not by name, so this must stay the only
            ' parameter unless others are added in matching order.
            comm.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))
        End If

        ' Only the select command is set, so the adapter is meant for reading.
        adapter.SelectCommand = comm

        Return adapter
    End Function

End Class

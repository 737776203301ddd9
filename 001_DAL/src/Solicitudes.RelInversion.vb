' Builds OleDb data adapters for an application's investment relation rows and its investment
' summary, and loads and saves a start-of-investment dataset. GetAdapterRelInversion assembles a
' SELECT whose filters depend on its arguments, together with insert, update and delete commands
' bound to DataTable columns, so one adapter can both fill a table and write its changes back.
' ObtenerSolInicioInv and GuardarSolInicioInv both get their adapter from GetAdapterSolInicioInv
' for the same application id, so a dataset filled by the first can be passed to the second.
' Errors while saving are shown to the user, not thrown.
Imports BOL
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes


    Private Function GetAdapterRelInversion(ByVal idSolicitud As Integer, ByVal eco As Decimal, Optional ByVal idDescInversion As Long = 0) As OleDb.OleDbDataAdapter
        Dim daDatos As New OleDb.OleDbDataAdapter
        Dim cmdSelect As New OleDb.OleDbCommand
        Dim cmdInsert As New OleDb.OleDbCommand
        Dim cmdUpdate As New OleDb.OleDbCommand
        Dim cmdDelete As New OleDb.OleDbCommand

        ' Only the three write commands go through AsignarTransaccion. The SELECT gets just the
        ' connection.
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        '================= SELECT ================================================
        cmdSelect.CommandText = "SELECT ID_REL_INVERSION, ID_DESC_INVERSION, ID_SOLICITUD, " & _
                                "ID_CONCEPTO, LG_ECOLOGICO " & _
                                "FROM PATCR_REL_INVERSION " & _
                                "WHERE (ID_SOLICITUD=?)"
        cmdSelect.Connection = conn
        cmdSelect.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", CType(idSolicitud, Integer)))

        ' The ecological filter is added only for 0 or 1. Any other value, such as 2, returns rows
        ' of both kinds.
        If (eco = 0 Or eco = 1) Then
            cmdSelect.CommandText &= " AND (LG_ECOLOGICO=?)"
            cmdSelect.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", CType(eco, Decimal)))
        End If

        ' The default of 0 leaves the description unfiltered. OleDb binds "?" by position, so
        ' parameters must be added in the same order as their conditions are appended. For
        ' example, eco=1 and idDescInversion=0 give "WHERE (ID_SOLICITUD=?) AND (LG_ECOLOGICO=?)"
        ' with two parameters in that order.
        If (idDescInversion > 0) Then
            cmdSelect.CommandText &= " AND (ID_DESC_INVERSION=?)"
            cmdSelect.Parameters.Add(New OleDb.OleDbParameter("ID_DESC_INVERSION", CType(idDescInversion, Long)))
        End If


        ' ORDER BY has to come after every optional condition, or the SQL would be invalid.
        cmdSelect.CommandText &= " ORDER BY ID_DESC_INVERSION"

        '================= INSERT ================================================
        cmdInsert.CommandText = "INSERT INTO PATCR_REL_INVERSION(ID_REL_INVERSION, ID_DESC_INVERSION, ID_SOLICITUD, ID_CONCEPTO, LG_ECOLOGICO) " & _
                                "VALUES (?, ?, ?, ?, ?)"
        cmdInsert.Connection = conn
        ' Each parameter names its source column, so Update reads the value from every inserted
        ' row. Their order matches the column list of the INSERT.
        cmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_REL_INVERSION", OleDb.OleDbType.Integer, 0, "ID_REL_INVERSION"))
        cmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_DESC_INVERSION", OleDb.OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        cmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_CONCEPTO", OleDb.OleDbType.Double, 0, "ID_CONCEPTO"))
        cmdInsert.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))

        '================= UPDATE ================================================
        cmdUpdate.CommandText = "UPDATE PATCR_REL_INVERSION " & _
                                "SET ID_REL_INVERSION = ?, ID_DESC_INVERSION = ?, ID_SOLICITUD = ?, ID_CONCEPTO = ?, LG_ECOLOGICO = ?  " & _
                                "WHERE (ID_REL_INVERSION = ?)"

        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_REL_INVERSION", OleDb.OleDbType.Integer, 0, "ID_REL_INVERSION"))
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_DESC_INVERSION", OleDb.OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_CONCEPTO", OleDb.OleDbType.Double, 0, "ID_CONCEPTO"))
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' This sixth parameter fills the WHERE placeholder from the row's Original version. A row
        ' whose ID_REL_INVERSION was edited in memory is still matched under its stored key, while
        ' the SET clause writes the new key.
        cmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_ID_REL_INVERSION", OleDb.OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_REL_INVERSION", DataRowVersion.Original, Nothing))

        '================= DELETE ================================================
        cmdDelete.CommandText = "DELETE FROM PATCR_REL_INVERSION " & _
                                "WHERE (ID_REL_INVERSION = ?) "
        cmdDelete.Connection = conn
        ' Deleted rows have no current version, so the key must come from the Original version.
        cmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_ID_REL_INVERSION", OleDb.OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_REL_INVERSION", DataRowVersion.Original, Nothing))

        daDatos.DeleteCommand = cmdDelete
        daDatos.InsertCommand = cmdInsert
        daDatos.SelectCommand = cmdSelect
        daDatos.UpdateCommand = cmdUpdate

        Return daDatos
    End Function

    ''' <summary>
    ''' This adapter is read-only and has no write commands. Both filters are always applied, and
    ''' eco is passed unchanged, so only rows with exactly that LG_ECOLOGICO value come back, joined
    ''' to their concept description.
    ''' </summary>
    Private Function GetAdapterResumenInversionesWord(ByVal idSolicitud As Integer, ByVal eco As Decimal) As OleDb.OleDbDataAdapter
        Dim daDatos As New OleDb.OleDbDataAdapter
        Dim cmdSelect As New OleDb.OleDbCommand
        cmdSelect.CommandText = "SELECT PATCD_CONCEPTOS_RESUMEN.DS_EPIGRAFE," & vbCr & _
                                 " PATCR_RESUMEN_INVERSION.ID_SOLICITUD," & vbCr & _
                                 " PATCR_RESUMEN_INVERSION.LG_ECOLOGICO," & vbCr & _
                                 " PATCR_RESUMEN_INVERSION.ID_CONCEPTO," & vbCr & _
                                 " PATCR_RESUMEN_INVERSION.NU_SOLICITADO" & vbCr & _
                                 " FROM PATCR_RESUMEN_INVERSION INNER JOIN PATCD_CONCEPTOS_RESUMEN ON PATCR_RESUMEN_INVERSION.ID_CONCEPTO = PATCD_CONCEPTOS_RESUMEN.ID_CONCEPTO" & _
                                 " WHERE (PATCR_RESUMEN_INVERSION.ID_SOLICITUD=?) AND (PATCR_RESUMEN_INVERSION.LG_ECOLOGICO=?)" & vbCr & _
                                 " ORDER BY PATCD_CONCEPTOS_RESUMEN.ID_CONCEPTO"

        cmdSelect.Connection = conn
        cmdSelect.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))
        cmdSelect.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", eco))

        daDatos.SelectCommand = cmdSelect

        Return daDatos
    End Function
    Public Function ObtenerSolInicioInv(ByVal idSolicitud As Integer) As BOL.dsSolInicioInv
        Dim ds As New BOL.dsSolInicioInv
        Dim da As New OleDbDataAdapter
        da = GetAdapterSolInicioInv(idSolicitud)
        ds.Tables.Add()
        ' Fill loads the query result into whichever table is first in the dataset's collection.
        da.Fill(ds.Tables(0))
        Return ds

    End Function
    Public Function GuardarSolInicioInv(ByVal ds As BOL.dsSolInicioInv, ByVal idSolicitud As Integer) As Boolean
        Dim exito As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterSolInicioInv(idSolicitud)
        Try
            ' The changes in the first table are written under that table's name. Any exception is
            ' shown in a message box and the method returns False. exito becomes True only after
            ' Update finishes without an error.
            da.Update(ds, ds.Tables(0).TableName)
            exito = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return exito
    End Function


End Class

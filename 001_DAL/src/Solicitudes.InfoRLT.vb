' Builds the OleDb data adapter that loads and saves one request's rows in PATCD_INFORMACION_RLT:
' the signing date, the signing place, a name and two surnames. The select command is bound up
' front to a single ID_SOLICITUD. The insert, update and delete commands read their values from
' DataTable columns through source-column mappings. Update and delete match rows on every original
' column value, so a row edited by someone else since it was loaded is not overwritten. The
' commands run on the shared conn field of the partial class.
Imports BOL
Imports System.Data.OleDb

Partial Public Class Solicitudes

    ''' <summary>
    ''' Returns a fresh adapter on each call. The caller fills a DataTable with it and later calls
    ''' Update, which sends each added, modified or deleted row to the matching command.
    ''' </summary>
    Private Function GetAdapterInfoRLT(ByVal idSolicitud As Integer) As OleDb.OleDbDataAdapter
        Dim adapter As New OleDb.OleDbDataAdapter()

        Dim selectCommand As New OleDbCommand
        Dim insertCommand As New OleDbCommand
        Dim deleteCommand As New OleDbCommand
        Dim updateCommand As New OleDbCommand

        ' Only the three write commands are passed to AsignarTransaccion; the select command is
        ' not. This is done before their text and parameters are set.
        AsignarTransaccion(insertCommand, updateCommand, deleteCommand)

        ' OleDb ignores parameter names and binds each ? by position, so every Parameters.Add
        ' below must follow the order of the ? marks in its SQL text.
        selectCommand.CommandText = "SELECT FH_FIRMA, ID_SOLICITUD, TX_APELLIDO1_RLT, TX_APELLIDO2_RLT, TX_LUGAR_FIRMA, TX_NOMBRE_RLT FROM PATCD_INFORMACION_RLT WHERE (ID_SOLICITUD=?)"
        selectCommand.Connection = conn
        ' The request id is fixed as a value rather than mapped to a column, so Fill returns only
        ' that request's rows. It does not read DataRow values.
        selectCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' The six ? marks take the current row values in column order, through the six parameters
        ' added next.
        insertCommand.CommandText = "INSERT INTO PATCD_INFORMACION_RLT(FH_FIRMA, ID_SOLICITUD, TX_APELLIDO1_RLT, TX_APELLIDO2_RLT, TX_LUGAR_FIRMA, TX_NOMBRE_RLT) VALUES (?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        ' A size of 0 is used for the fixed-width date and integer types. The text parameters
        ' declare 100 characters to match the VarWChar columns.
        insertCommand.Parameters.Add(New OleDbParameter("FH_FIRMA", OleDbType.DBDate, 0, "FH_FIRMA"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO1_RLT", OleDbType.VarWChar, 100, "TX_APELLIDO1_RLT"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO2_RLT", OleDbType.VarWChar, 100, "TX_APELLIDO2_RLT"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_LUGAR_FIRMA", OleDbType.VarWChar, 100, "TX_LUGAR_FIRMA"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_RLT", OleDbType.VarWChar, 100, "TX_NOMBRE_RLT"))

        ' Holds 17 placeholders: 6 in SET, 1 for ID_SOLICITUD, then two for each of the five
        ' nullable columns. The pattern "col = ? OR ? IS NULL AND col IS NULL" lets a null
        ' original value still match. For example, if TX_APELLIDO2_RLT was null when loaded, "col
        ' = NULL" is never true, but "NULL IS NULL AND col IS NULL" matches while the column is
        ' still null. If no row matches, the adapter reports a concurrency violation instead of
        ' applying the change.
        updateCommand.CommandText = "UPDATE PATCD_INFORMACION_RLT SET FH_FIRMA = ?, ID_SOLICITUD = ?, TX_APELLIDO1_RLT = ?, TX_APELLIDO2_RLT = ?, TX_LUGAR_FIRMA = ?, TX_NOMBRE_RLT = ? WHERE (ID_SOLICITUD = ?) AND (FH_FIRMA = ? OR ? IS NULL AND FH_FIRMA IS NULL) AND (TX_APELLIDO1_RLT = ? OR ? IS NULL AND TX_APELLIDO1_RLT IS NULL) AND (TX_APELLIDO2_RLT = ? OR ? IS NULL AND TX_APELLIDO2_RLT IS NULL) AND (TX_LUGAR_FIRMA = ? OR ? IS NULL AND TX_LUGAR_FIRMA IS NULL) AND (TX_NOMBRE_RLT = ? OR ? IS NULL AND TX_NOMBRE_RLT IS NULL)"
        updateCommand.Connection = conn
        ' These six take the row's current version by default and fill the SET list. Because
        ' ID_SOLICITUD is among them, an edited id is written as well.
        updateCommand.Parameters.Add(New OleDbParameter("FH_FIRMA", OleDbType.DBDate, 0, "FH_FIRMA"))
        updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        updateCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO1_RLT", OleDbType.VarWChar, 100, "TX_APELLIDO1_RLT"))
        updateCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO2_RLT", OleDbType.VarWChar, 100, "TX_APELLIDO2_RLT"))
        updateCommand.Parameters.Add(New OleDbParameter("TX_LUGAR_FIRMA", OleDbType.VarWChar, 100, "TX_LUGAR_FIRMA"))
        updateCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_RLT", OleDbType.VarWChar, 100, "TX_NOMBRE_RLT"))
        ' From here on, each parameter reads DataRowVersion.Original, the values as they were
        ' loaded. The WHERE clause therefore compares against the data the user started from, not
        ' the edited values.
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column is added twice with the same source column, because its original
        ' value is needed for both the equality test and the IS NULL test. The "1" suffix only
        ' keeps the names distinct, and both must stay adjacent in this order.
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FIRMA", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FIRMA1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_RLT", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_RLT", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_RLT", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_RLT", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LUGAR_FIRMA", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LUGAR_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LUGAR_FIRMA1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LUGAR_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_RLT", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_RLT", System.Data.DataRowVersion.Original, Nothing))

        ' Uses the same optimistic WHERE clause as the update, with no SET list. It has 11
        ' placeholders, all filled from original row values.
        deleteCommand.CommandText = "DELETE FROM PATCD_INFORMACION_RLT WHERE (ID_SOLICITUD = ?) AND (FH_FIRMA = ? OR ? IS NULL AND FH_FIRMA IS NULL) AND (TX_APELLIDO1_RLT = ? OR ? IS NULL AND TX_APELLIDO1_RLT IS NULL) AND (TX_APELLIDO2_RLT = ? OR ? IS NULL AND TX_APELLIDO2_RLT IS NULL) AND (TX_LUGAR_FIRMA = ? OR ? IS NULL AND TX_LUGAR_FIRMA IS NULL) AND (TX_NOMBRE_RLT = ? OR ? IS NULL AND TX_NOMBRE_RLT IS NULL)"
        deleteCommand.Connection = conn
        ' The order here matches the update's trailing original-value parameters exactly. The
        ' first parameter binds ID_SOLICITUD, and each later pair binds one nullable column for
        ' its two placeholders.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FIRMA", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FIRMA1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_RLT", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_RLT", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_RLT", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_RLT", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LUGAR_FIRMA", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LUGAR_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LUGAR_FIRMA1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LUGAR_FIRMA", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_RLT", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_RLT", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_RLT1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_RLT", System.Data.DataRowVersion.Original, Nothing))

        ' All four commands are attached, so Update can handle inserted, changed and deleted rows
        ' in one call.
        adapter.DeleteCommand = deleteCommand
        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        adapter.UpdateCommand = updateCommand

        ' No connection is opened here. The adapter uses whatever state conn is in when Fill or
        ' Update runs.
        Return adapter
    End Function

End Class

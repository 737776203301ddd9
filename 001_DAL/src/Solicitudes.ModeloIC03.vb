' Loads and saves the rows of table PATCD_MODELOS_IC03 for one request, and the Articulo 14 data
' through a sibling adapter, as partial members of Solicitudes. Each Obtener method builds an
' OleDbDataAdapter, fills the first table of a typed dataset and returns it. The matching Guardar
' method builds a fresh adapter from the request and eco values the caller passes, then sends the
' dataset's pending inserts, edits and deletions back through it. The adapters use the shared conn
' member and hand their write commands to AsignarTransaccion, so both must be ready before any
' call. Save failures show as a message box and a False result, not an exception.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class Solicitudes

#Region "Instance Variables"
#End Region

#Region "Modelo IC03"
    ''' <summary>
    ''' Returns a new dsModeloIC03 holding the IC03 rows of one request, filtered by eco as
    ''' GetAdapterModeloIC03 decides. The dataset keeps each row's original values, and
    ''' GuardarModeloIC03 relies on them later to locate rows for update and delete.
    ''' </summary>
    Function ObtenerModeloIC03(ByVal idSolicitud As Integer, ByVal eco As Decimal) As dsModeloIC03
        Dim ds As New dsModeloIC03
        Dim da As New OleDbDataAdapter
        da = GetAdapterModeloIC03(idSolicitud, eco)
        ' Appends an empty table so the collection has at least one entry. Fill then loads rows
        ' into whatever table sits at index 0, the same index GuardarModeloIC03 uses to pick the
        ' table name.
        ds.Tables.Add()
        ' Fill opens and closes conn itself if it is closed. If the query fails, the exception is
        ' not caught here and reaches the caller.
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Writes every pending change in ds back to PATCD_MODELOS_IC03 and returns True only if the
    ''' adapter's Update finishes without throwing. idSolicitud and eco only shape the select
    ''' command, which Update does not run, so the rows saved are whatever changes ds holds.
    ''' </summary>
    Function GuardarModeloIC03(ByVal ds As dsModeloIC03, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean
        Dim retorno As Boolean = False
        Dim da As New OleDbDataAdapter
        ' A new adapter is built on each save, so the dataset must still carry the row states and
        ' original values from when it was filled or last accepted.
        da = GetAdapterModeloIC03(idSolicitud, eco)

        Try
            ' Added rows go through cmdInsert, Modified rows through cmdUpdate and Deleted rows
            ' through cmdDelete. If an update or delete matches no row because the record changed
            ' in the database since it was loaded, the adapter raises a concurrency exception,
            ' which is caught below.
            da.Update(ds, ds.Tables(0).TableName)
            retorno = True
        Catch ex As Exception
            ' The error reaches the user only as a message box, and the caller sees just the False
            ' result.
            MessageBox.Show(ex.Message)
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Builds an adapter whose four commands use positional "?" placeholders, so the order of each
    ''' Parameters.Add call must match the order of the question marks in its SQL. Insert and update
    ''' read the current row values. The WHERE clauses of update and delete read
    ''' DataRowVersion.Original, which gives optimistic concurrency.
    ''' </summary>
    Private Function GetAdapterModeloIC03(ByVal idSolicitud As Integer, ByVal eco As Decimal) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand
        ' Only the three write commands are passed. The select command gets no transaction
        ' assignment here.
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)
        ' The same twelve columns appear in the same order in the select, insert and update
        ' statements, so the filled table's column names match each SourceColumn used below.
        cmdSelect.CommandText = "SELECT C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, NU_PORCENTAJE, NU_PRECIO_PAGADO_1, " & _
                    "NU_PRECIO_PAGADO_2, NU_PRECIO_PAGADO_3, NU_PRECIO_PAGADO_4, TX_CALIDAD, TX_PRESENTACION, TX_UNIDAD_MEDIDA" & _
                    " FROM PATCD_MODELOS_IC03" & _
                    " WHERE ID_SOLICITUD=?"
        cmdSelect.Connection = conn
        ' The request id always fills the first placeholder. The value is bound directly and the
        ' parameter type is inferred from the Integer.
        cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Only eco values 0 and 1 add a filter on LG_ECOLOGICO. For example, eco = 1 gives "...
        ' WHERE ID_SOLICITUD=? AND (LG_ECOLOGICO=?)" with two parameters in that order. Any other
        ' value, such as 2 or -1, leaves the filter off and returns the rows for both flag values.
        If (eco = 0) Or (eco = 1) Then
            cmdSelect.CommandText = cmdSelect.CommandText & " AND (LG_ECOLOGICO=?)"
            cmdSelect.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        End If

        ' Twelve placeholders match the twelve parameters below, one per column, each taking the
        ' row's current value through its SourceColumn.
        cmdInsert.CommandText = "INSERT INTO PATCD_MODELOS_IC03(C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, NU_PORCENTAJE," & _
                                " NU_PRECIO_PAGADO_1, NU_PRECIO_PAGADO_2, NU_PRECIO_PAGADO_3, NU_PRECIO_PAGADO_4, TX_CALIDAD," & _
                                " TX_PRESENTACION, TX_UNIDAD_MEDIDA)" & _
                                " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = conn
        ' The sizes (150 and 40 for the text columns, 0 for the fixed-size types) only size the
        ' parameters. They must be at least as large as the database columns, or longer values may
        ' be cut short.
        cmdInsert.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.Integer, 0, "C_MATERIA"))
        cmdInsert.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.Double, 0, "NU_PORCENTAJE"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_1", OleDbType.Double, 0, "NU_PRECIO_PAGADO_1"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_2", OleDbType.Double, 0, "NU_PRECIO_PAGADO_2"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_3", OleDbType.Double, 0, "NU_PRECIO_PAGADO_3"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_4", OleDbType.Double, 0, "NU_PRECIO_PAGADO_4"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CALIDAD", OleDbType.VarWChar, 150, "TX_CALIDAD"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PRESENTACION", OleDbType.VarWChar, 150, "TX_PRESENTACION"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))

        ' Thirty-three placeholders in all: twelve in SET, three key comparisons, then two per
        ' nullable column. In a pair like "TX_CALIDAD = ? OR ? IS NULL AND TX_CALIDAD IS NULL",
        ' both placeholders receive the same original value. If the original was DBNull, the
        ' equality is unknown but the second test matches a null column. If it was, say, 5.0, only
        ' the equality can match.
        cmdUpdate.CommandText = "UPDATE PATCD_MODELOS_IC03 SET C_MATERIA = ?, DS_DESC_COMERCIAL = ?, ID_SOLICITUD = ?, LG_ECOLOGICO = ?," & _
                                " NU_PORCENTAJE = ?, NU_PRECIO_PAGADO_1 = ?, NU_PRECIO_PAGADO_2 = ?, NU_PRECIO_PAGADO_3 = ?," & _
                                " NU_PRECIO_PAGADO_4 = ?, TX_CALIDAD = ?, TX_PRESENTACION = ?, TX_UNIDAD_MEDIDA = ?" & _
                                " WHERE (C_MATERIA = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)" & _
                                " AND (DS_DESC_COMERCIAL = ? OR ? IS NULL AND DS_DESC_COMERCIAL IS NULL)" & _
                                " AND (NU_PORCENTAJE = ? OR ? IS NULL AND NU_PORCENTAJE IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_1 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_1 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_2 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_2 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_3 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_3 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_4 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_4 IS NULL)" & _
                                " AND (TX_CALIDAD = ? OR ? IS NULL AND TX_CALIDAD IS NULL)" & _
                                " AND (TX_PRESENTACION = ? OR ? IS NULL AND TX_PRESENTACION IS NULL)" & _
                                " AND (TX_UNIDAD_MEDIDA = ? OR ? IS NULL AND TX_UNIDAD_MEDIDA IS NULL)"
        cmdUpdate.Connection = conn
        ' These twelve parameters fill the SET placeholders with the current row values, in the
        ' same column order as the SET list.
        cmdUpdate.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.Integer, 0, "C_MATERIA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.Double, 0, "NU_PORCENTAJE"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_1", OleDbType.Double, 0, "NU_PRECIO_PAGADO_1"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_2", OleDbType.Double, 0, "NU_PRECIO_PAGADO_2"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_3", OleDbType.Double, 0, "NU_PRECIO_PAGADO_3"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_4", OleDbType.Double, 0, "NU_PRECIO_PAGADO_4"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CALIDAD", OleDbType.VarWChar, 150, "TX_CALIDAD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PRESENTACION", OleDbType.VarWChar, 150, "TX_PRESENTACION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))
        ' From here on, each parameter reads DataRowVersion.Original, so the WHERE clause finds
        ' the row as it was loaded. The three key columns are compared once, with no null branch,
        ' so a row whose original key value is null never matches.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        ' Each nullable column is bound twice in a row, the second copy with a trailing "1" in its
        ' name, because OleDb placeholders are positional and the SQL uses the original value
        ' twice. Removing one copy shifts every later value onto the wrong placeholder.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_1", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_11", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_1", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_2", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_2", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_21", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_2", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_3", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_3", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_31", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_3", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_4", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_4", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_41", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_4", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CALIDAD", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CALIDAD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CALIDAD1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CALIDAD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PRESENTACION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRESENTACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PRESENTACION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRESENTACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))

        ' Same WHERE clause as the update, with 21 placeholders. A deleted row is removed only if
        ' every stored column still equals its loaded value; otherwise zero rows are affected and
        ' the save fails with a concurrency error.
        cmdDelete.CommandText = "DELETE FROM PATCD_MODELOS_IC03" & _
                                " WHERE (C_MATERIA = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)" & _
                                " AND (DS_DESC_COMERCIAL = ? OR ? IS NULL AND DS_DESC_COMERCIAL IS NULL)" & _
                                " AND (NU_PORCENTAJE = ? OR ? IS NULL AND NU_PORCENTAJE IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_1 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_1 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_2 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_2 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_3 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_3 IS NULL)" & _
                                " AND (NU_PRECIO_PAGADO_4 = ? OR ? IS NULL AND NU_PRECIO_PAGADO_4 IS NULL)" & _
                                " AND (TX_CALIDAD = ? OR ? IS NULL AND TX_CALIDAD IS NULL)" & _
                                " AND (TX_PRESENTACION = ? OR ? IS NULL AND TX_PRESENTACION IS NULL)" & _
                                " AND (TX_UNIDAD_MEDIDA = ? OR ? IS NULL AND TX_UNIDAD_MEDIDA IS NULL)"
        cmdDelete.Connection = conn
        ' The order here must match the update's WHERE parameters exactly: three keys, then pairs
        ' for the nine nullable columns (3 + 9 × 2 = 21).
        cmdDelete.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_1", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_11", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_1", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_2", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_2", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_21", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_2", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_3", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_3", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_31", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_3", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_4", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_4", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRECIO_PAGADO_41", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRECIO_PAGADO_4", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CALIDAD", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CALIDAD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CALIDAD1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CALIDAD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PRESENTACION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRESENTACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PRESENTACION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRESENTACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))

        ' All four commands share conn. They are only attached here, so an adapter is complete
        ' only once this function has returned.
        da.DeleteCommand = cmdDelete
        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect
        da.UpdateCommand = cmdUpdate

        Return da
    End Function
#End Region

#Region "Articulo 14"
    ''' <summary>
    ''' Same fill pattern as ObtenerModeloIC03, returning a dsArticulo14 whose first table is loaded
    ''' by the adapter from GetAdapterArticulo14.
    ''' </summary>
    Function ObtenerArticulo14(ByVal idSolicitud As Integer, ByVal eco As Decimal) As dsArticulo14
        Dim ds As New dsArticulo14
        Dim da As New OleDbDataAdapter
        ' CInt rounds a Decimal to the nearest integer, and an exact half goes to the even
        ' neighbour. For example, 0.5 becomes 0, 1.5 becomes 2 and 1.4 becomes 1, so a fractional
        ' eco reaches the adapter as a whole number.
        da = GetAdapterArticulo14(idSolicitud, CInt(eco))
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Saves pending changes of the first table in ds through the Articulo 14 adapter. It returns
    ''' True when Update completes and False after showing the error message.
    ''' </summary>
    Function GuardarArticulo14(ByVal ds As dsArticulo14, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean
        Dim retorno As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterArticulo14(idSolicitud, CInt(eco))

        Try
            ' The table is chosen by the name of ds.Tables(0), the same index the Obtener method
            ' filled. Rows in any other table of the dataset are not sent.
            da.Update(ds, ds.Tables(0).TableName)
            retorno = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return retorno
    End Function
#End Region

End Class

' Builds the data adapter that moves rows of the PATCD_LISTAS_JUSTIFICANTE table between the
' database and a DataTable. One method creates four OLE DB commands, all bound to the class's
' shared conn connection: a select that reads every column of the table, an insert that writes
' current row values, and an update and a delete that find the stored row by its original values.
' A caller fills a DataTable, edits it, then calls the adapter's Update, which picks insert,
' update or delete per row state. OLE DB placeholders are positional, so each parameter list must
' keep its SQL's question-mark order.
Imports System.Data
Imports System.Data.OleDb


Partial Public Class Migracion

    ''' <summary>
    ''' Returns a new adapter on each call and runs no SQL itself, so conn must be assigned before
    ''' Fill or Update is called on the result. DataAdapter Fill and Update open a closed connection
    ''' for the call and close it again afterwards, and leave an already open connection open.
    ''' </summary>
    Private Function GetAdapterListasJustificante() As OleDbDataAdapter
        Dim oAdapater As New OleDbDataAdapter
        ' Each command carries its own parameter collection; the adapter keeps references to all
        ' four, so they live as long as the returned object.
        Dim sSQLSelect As New OleDbCommand()
        Dim sSQLInsert As New OleDbCommand()
        Dim sSQLUpdate As New OleDbCommand()
        Dim sSQLDelete As New OleDbCommand()


        ' SELECT 
        sSQLSelect.CommandText = "SELECT CD_TIPO_PAGO, FH_FECHA_PAGO, FH_JUSTIFICANTE, ID_CONCEPTO, ID_JUSTIFICANTE, ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_COSTE_PREVISTO, NU_IMPORTE_CONIVA, NU_IMPORTE_SINIVA, NU_IVA_RECUPERABLE, NU_JUSTIFICANTE, TX_EMISOR, TX_OBJETO_GASTO FROM PATCD_LISTAS_JUSTIFICANTE"
        ' The select has no WHERE and no ORDER BY, so a fill loads the whole table in whatever
        ' order the provider returns it. Its column names must match the SourceColumn values used
        ' below, or the other commands will not find their values in the filled DataTable.
        sSQLSelect.Connection = conn

        ' INSERT
        sSQLInsert.CommandText = "INSERT INTO PATCD_LISTAS_JUSTIFICANTE(CD_TIPO_PAGO, FH_FECHA_PAGO, FH_JUSTIFICANTE, ID_CONCEPTO, ID_JUSTIFICANTE, ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_COSTE_PREVISTO, NU_IMPORTE_CONIVA, NU_IMPORTE_SINIVA, NU_IVA_RECUPERABLE, NU_JUSTIFICANTE, TX_EMISOR, TX_OBJETO_GASTO) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' The fourteen insert parameters bind in collection order to the fourteen question marks,
        ' so the column list, the VALUES list and the Add calls below must be reordered together.
        ' Each uses the four-argument constructor, which reads the Current version of its source
        ' column from the row being sent.
        sSQLInsert.Connection = conn
        sSQLInsert.Parameters.Add(New OleDbParameter("CD_TIPO_PAGO", OleDbType.SmallInt, 0, "CD_TIPO_PAGO"))
        ' Both date columns bind as OleDbType.DBDate, and the same types are used for them in the
        ' insert, update and delete commands.
        sSQLInsert.Parameters.Add(New OleDbParameter("FH_FECHA_PAGO", OleDbType.DBDate, 0, "FH_FECHA_PAGO"))
        sSQLInsert.Parameters.Add(New OleDbParameter("FH_JUSTIFICANTE", OleDbType.DBDate, 0, "FH_JUSTIFICANTE"))
        sSQLInsert.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Integer, 0, "ID_CONCEPTO"))
        sSQLInsert.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        sSQLInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        sSQLInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' The four NU_ amount and cost columns bind as Double, so the equality tests on them in
        ' the update and delete WHERE clauses require the stored value to equal the original
        ' double exactly.
        sSQLInsert.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        sSQLInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE_CONIVA", OleDbType.Double, 0, "NU_IMPORTE_CONIVA"))
        sSQLInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE_SINIVA", OleDbType.Double, 0, "NU_IMPORTE_SINIVA"))
        sSQLInsert.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        sSQLInsert.Parameters.Add(New OleDbParameter("NU_JUSTIFICANTE", OleDbType.Integer, 0, "NU_JUSTIFICANTE"))
        ' TX_EMISOR is the only column given a size, 100 characters, in every command; the other
        ' parameters pass size 0 and leave the length to the provider and the value.
        sSQLInsert.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 100, "TX_EMISOR"))
        sSQLInsert.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 0, "TX_OBJETO_GASTO"))

        ' UPDATE
        sSQLUpdate.CommandText = "UPDATE PATCD_LISTAS_JUSTIFICANTE SET CD_TIPO_PAGO = ?, FH_FECHA_PAGO = ?, FH_JUSTIFICANTE = ?, ID_CONCEPTO = ?, ID_JUSTIFICANTE = ?, ID_SOLICITUD_PAGO = ?, LG_ECOLOGICO = ?, NU_COSTE_PREVISTO = ?, NU_IMPORTE_CONIVA = ?, NU_IMPORTE_SINIVA = ?, NU_IVA_RECUPERABLE = ?, NU_JUSTIFICANTE = ?, TX_EMISOR = ?, TX_OBJETO_GASTO = ? WHERE (ID_JUSTIFICANTE = ?) AND (ID_SOLICITUD_PAGO = ?) AND (CD_TIPO_PAGO = ? OR ? IS NULL AND CD_TIPO_PAGO IS NULL) AND (FH_FECHA_PAGO = ? OR ? IS NULL AND FH_FECHA_PAGO IS NULL) AND (FH_JUSTIFICANTE = ? OR ? IS NULL AND FH_JUSTIFICANTE IS NULL) AND (ID_CONCEPTO = ? OR ? IS NULL AND ID_CONCEPTO IS NULL) AND (LG_ECOLOGICO = ? OR ? IS NULL AND LG_ECOLOGICO IS NULL) AND (NU_COSTE_PREVISTO = ? OR ? IS NULL AND NU_COSTE_PREVISTO IS NULL) AND (NU_IMPORTE_CONIVA = ? OR ? IS NULL AND NU_IMPORTE_CONIVA IS NULL) AND (NU_IMPORTE_SINIVA = ? OR ? IS NULL AND NU_IMPORTE_SINIVA IS NULL) AND (NU_IVA_RECUPERABLE = ? OR ? IS NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_JUSTIFICANTE = ? OR ? IS NULL AND NU_JUSTIFICANTE IS NULL) AND (TX_EMISOR = ? OR ? IS NULL AND TX_EMISOR IS NULL)"
        ' The SET list writes every column from the Current version, including ID_JUSTIFICANTE and
        ' ID_SOLICITUD_PAGO, while the WHERE clause locates the stored row from Original values,
        ' so a key changed in the DataTable is written to that row. If no stored row still holds
        ' the loaded values, the statement affects zero rows and the adapter raises a
        ' DBConcurrencyException unless ContinueUpdateOnError is set.
        sSQLUpdate.Connection = conn
        ' These fourteen parameters fill the SET placeholders and must stay first, in the same
        ' order as the SET list.
        sSQLUpdate.Parameters.Add(New OleDbParameter("CD_TIPO_PAGO", OleDbType.SmallInt, 0, "CD_TIPO_PAGO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("FH_FECHA_PAGO", OleDbType.DBDate, 0, "FH_FECHA_PAGO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("FH_JUSTIFICANTE", OleDbType.DBDate, 0, "FH_JUSTIFICANTE"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Integer, 0, "ID_CONCEPTO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE_CONIVA", OleDbType.Double, 0, "NU_IMPORTE_CONIVA"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE_SINIVA", OleDbType.Double, 0, "NU_IMPORTE_SINIVA"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("NU_JUSTIFICANTE", OleDbType.Integer, 0, "NU_JUSTIFICANTE"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 100, "TX_EMISOR"))
        sSQLUpdate.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 0, "TX_OBJETO_GASTO"))
        ' From here on each parameter reads the Original row version and fills the WHERE
        ' placeholders in order: the two ids once each, then two per remaining compared column, 38
        ' update parameters in all. The ids use plain equality with no null branch, so a row whose
        ' original id is null never matches.
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column is tested as col = ? OR ? IS NULL AND col IS NULL, which SQL groups
        ' as (col = ?) OR (? IS NULL AND col IS NULL) because AND binds tighter. Both placeholders
        ' take the same original value, hence the pair ending in 1. Example: an original
        ' CD_TIPO_PAGO of 2 gives CD_TIPO_PAGO = 2 OR (2 IS NULL AND ...), matching only a stored
        ' 2; an original null leaves the equality unknown, and the second branch matches only a
        ' stored null.
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        ' TX_OBJETO_GASTO is the one column left out of the WHERE comparison, so a concurrent
        ' change to it alone does not stop an update or delete. The list ends with the TX_EMISOR
        ' pair because that pair fills the last two placeholders.
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMISOR", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", System.Data.DataRowVersion.Original, Nothing))
        sSQLUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMISOR1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", System.Data.DataRowVersion.Original, Nothing))

        ' DELETE
        sSQLDelete.CommandText = "DELETE FROM PATCD_LISTAS_JUSTIFICANTE WHERE (ID_JUSTIFICANTE = ?) AND (ID_SOLICITUD_PAGO = ?) AND (CD_TIPO_PAGO = ? OR ? IS NULL AND CD_TIPO_PAGO IS NULL) AND (FH_FECHA_PAGO = ? OR ? IS NULL AND FH_FECHA_PAGO IS NULL) AND (FH_JUSTIFICANTE = ? OR ? IS NULL AND FH_JUSTIFICANTE IS NULL) AND (ID_CONCEPTO = ? OR ? IS NULL AND ID_CONCEPTO IS NULL) AND (LG_ECOLOGICO = ? OR ? IS NULL AND LG_ECOLOGICO IS NULL) AND (NU_COSTE_PREVISTO = ? OR ? IS NULL AND NU_COSTE_PREVISTO IS NULL) AND (NU_IMPORTE_CONIVA = ? OR ? IS NULL AND NU_IMPORTE_CONIVA IS NULL) AND (NU_IMPORTE_SINIVA = ? OR ? IS NULL AND NU_IMPORTE_SINIVA IS NULL) AND (NU_IVA_RECUPERABLE = ? OR ? IS NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_JUSTIFICANTE = ? OR ? IS NULL AND NU_JUSTIFICANTE IS NULL) AND (TX_EMISOR = ? OR ? IS NULL AND TX_EMISOR IS NULL)"
        ' The delete uses the same WHERE clause as the update, so its 24 parameters repeat the
        ' update's Original parameters in the same order. They all read the Original version
        ' because a row in the Deleted state has no Current values to read.
        sSQLDelete.Connection = conn
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_TX_EMISOR", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", System.Data.DataRowVersion.Original, Nothing))
        sSQLDelete.Parameters.Add(New OleDbParameter("Original_TX_EMISOR1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", System.Data.DataRowVersion.Original, Nothing))

        ' Update needs a command for every row state it meets; without the delete, insert or
        ' update command, it throws as soon as it reaches a deleted, added or modified row.
        oAdapater.DeleteCommand = sSQLDelete
        oAdapater.InsertCommand = sSQLInsert
        oAdapater.SelectCommand = sSQLSelect
        oAdapater.UpdateCommand = sSQLUpdate
        ' The caller gets the adapter with its four commands, while the connection they point at
        ' stays shared with the rest of the class.
        Return oAdapater
    End Function


End Class

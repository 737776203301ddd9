' Builds the OleDb plumbing through which this partial class reads and writes payment-request
' data, and exposes two read methods that fill DataSets for callers. GetAdapterListasJustificante
' returns a data adapter over PATCD_LISTAS_JUSTIFICANTE: its select loads rows, and its insert,
' update and delete commands let DataAdapter.Update write a changed DataTable back. The update and
' delete commands use optimistic concurrency, matching the row as it was loaded. All commands run
' on the class's shared conn field, and the write commands also go through AsignarTransaccion.
' ObtenerEmisor and ObtenerSolicitudPago catch any exception, show its message in a MessageBox,
' and return their DataSet instead of throwing.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class SolicitudesPago

#Region " Campos "

#End Region

#Region "Acceso a datos"

#Region "Adapters"


    ''' <summary>
    ''' Returns an adapter that the caller drives with Fill and Update; nothing is executed here. An
    ''' idSolicitudPago of 0 selects the whole table, and any other value selects only that
    ''' request's rows. The insert and update parameters are bound to DataColumns by name, so the
    ''' DataTable passed to Update must have columns named exactly like the database columns listed
    ''' in the select.
    ''' </summary>
    Private Function GetAdapterListasJustificante(ByVal idSolicitudPago As Integer) As OleDbDataAdapter

        Dim oDaListasPago As New OleDbDataAdapter

        Dim oCmSelect As New OleDbCommand
        Dim oCmInsert As New OleDbCommand
        Dim oCmUpdate As New OleDbCommand
        Dim oCmDelete As New OleDbCommand

        ' Only the three write commands are handed to AsignarTransaccion. The select command is
        ' configured without it and runs on conn as it stands.
        AsignarTransaccion(oCmInsert, oCmUpdate, oCmDelete)

        ' The select lists the same fourteen columns that the insert writes, in alphabetical
        ' order. As a result, a table filled by this adapter has every source column the write
        ' parameters bind to.
        oCmSelect.CommandText = "SELECT CD_TIPO_PAGO, FH_FECHA_PAGO, FH_JUSTIFICANTE, " & _
                                "ID_CONCEPTO, ID_JUSTIFICANTE, ID_SOLICITUD_PAGO, LG_ECOLOGICO, " & _
                                "NU_COSTE_PREVISTO, NU_IMPORTE_CONIVA, NU_IMPORTE_SINIVA, NU_IVA_RECUPERABLE, " & _
                                "NU_JUSTIFICANTE, TX_EMISOR, TX_OBJETO_GASTO " & _
                                "FROM PATCD_LISTAS_JUSTIFICANTE"

        oCmSelect.Connection = conn

        ' Zero is the "no filter" value. For example, 57 turns the query into "... FROM
        ' PATCD_LISTAS_JUSTIFICANTE WHERE ID_SOLICITUD_PAGO=?" with 57 bound, while 0 leaves the
        ' text unchanged and adds no parameter. OleDb fills ? placeholders by position, so the
        ' parameter's name has no effect on the match.
        If idSolicitudPago <> 0 Then
            oCmSelect.CommandText += " WHERE ID_SOLICITUD_PAGO=?"
            oCmSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        ' The fourteen columns and the fourteen parameters below line up by position, because
        ' OleDb ignores parameter names. Reordering a column here without reordering its parameter
        ' would silently write values into the wrong columns. ID_JUSTIFICANTE is written
        ' explicitly, so a new row must already carry its key value when Update runs.
        oCmInsert.CommandText = "INSERT INTO PATCD_LISTAS_JUSTIFICANTE(CD_TIPO_PAGO, " & _
                                "FH_FECHA_PAGO, FH_JUSTIFICANTE, ID_CONCEPTO, ID_JUSTIFICANTE, " & _
                                "ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_COSTE_PREVISTO, NU_IMPORTE_CONIVA, " & _
                                "NU_IMPORTE_SINIVA, NU_IVA_RECUPERABLE, NU_JUSTIFICANTE, TX_EMISOR, TX_OBJETO_GASTO) " & _
                                "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        oCmInsert.Connection = conn
        ' Each parameter takes its value from the same-named DataColumn with the default Current
        ' row version, so the insert sends the row's present values. A size of 0 lets the provider
        ' derive the size from the value.
        oCmInsert.Parameters.Add(New OleDbParameter("CD_TIPO_PAGO", OleDbType.SmallInt, 0, "CD_TIPO_PAGO"))
        oCmInsert.Parameters.Add(New OleDbParameter("FH_FECHA_PAGO", OleDbType.DBDate, 0, "FH_FECHA_PAGO"))
        oCmInsert.Parameters.Add(New OleDbParameter("FH_JUSTIFICANTE", OleDbType.DBDate, 0, "FH_JUSTIFICANTE"))
        oCmInsert.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Integer, 0, "ID_CONCEPTO"))
        oCmInsert.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        oCmInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        oCmInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oCmInsert.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        oCmInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE_CONIVA", OleDbType.Double, 0, "NU_IMPORTE_CONIVA"))
        oCmInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE_SINIVA", OleDbType.Double, 0, "NU_IMPORTE_SINIVA"))
        oCmInsert.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        oCmInsert.Parameters.Add(New OleDbParameter("NU_JUSTIFICANTE", OleDbType.Integer, 0, "NU_JUSTIFICANTE"))
        ' TX_EMISOR is declared with a size of 100, and TX_OBJETO_GASTO with 0. The same sizes are
        ' repeated in the update and delete parameters for TX_EMISOR.
        oCmInsert.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 100, "TX_EMISOR"))
        oCmInsert.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 0, "TX_OBJETO_GASTO"))

        ' The SET clause writes all fourteen current values. The WHERE clause matches the row's
        ' original values for every column except TX_OBJETO_GASTO. Apart from the two keys, each
        ' column appears as "col = ? OR ? IS NULL AND col IS NULL", which takes two placeholders,
        ' so the statement has 14 + 2 + 22 = 38 placeholders. If the database row has changed
        ' since it was loaded, no row matches, and DataAdapter.Update raises a
        ' DBConcurrencyException.
        oCmUpdate.CommandText = "UPDATE PATCD_LISTAS_JUSTIFICANTE SET CD_TIPO_PAGO = ?, " & _
                                "FH_FECHA_PAGO = ?, FH_JUSTIFICANTE = ?, ID_CONCEPTO = ?, " & _
                                "ID_JUSTIFICANTE = ?, ID_SOLICITUD_PAGO = ?, LG_ECOLOGICO = ?, " & _
                                "NU_COSTE_PREVISTO = ?, NU_IMPORTE_CONIVA = ?, NU_IMPORTE_SINIVA = ?, " & _
                                "NU_IVA_RECUPERABLE = ?, NU_JUSTIFICANTE = ?, TX_EMISOR = ?, " & _
                                "TX_OBJETO_GASTO = ? WHERE (ID_JUSTIFICANTE = ?) AND " & _
                                "(ID_SOLICITUD_PAGO = ?) AND (CD_TIPO_PAGO = ? OR ? IS NULL " & _
                                "AND CD_TIPO_PAGO IS NULL) AND (FH_FECHA_PAGO = ? OR ? IS NULL AND " & _
                                "FH_FECHA_PAGO IS NULL) AND (FH_JUSTIFICANTE = ? OR ? IS NULL AND " & _
                                "FH_JUSTIFICANTE IS NULL) AND (ID_CONCEPTO = ? OR ? IS NULL " & _
                                "AND ID_CONCEPTO IS NULL) AND (LG_ECOLOGICO = ? OR ? IS NULL " & _
                                "AND LG_ECOLOGICO IS NULL) AND (NU_COSTE_PREVISTO = ? OR ? " & _
                                "IS NULL AND NU_COSTE_PREVISTO IS NULL) AND (NU_IMPORTE_CONIVA = ? " & _
                                "OR ? IS NULL AND NU_IMPORTE_CONIVA IS NULL) AND (NU_IMPORTE_SINIVA = ? OR " & _
                                "? IS NULL AND NU_IMPORTE_SINIVA IS NULL) AND (NU_IVA_RECUPERABLE = ? OR ? IS " & _
                                "NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_JUSTIFICANTE = ? OR ? IS NULL AND " & _
                                "NU_JUSTIFICANTE IS NULL) AND (TX_EMISOR = ? OR ? IS NULL AND TX_EMISOR IS NULL)"
        oCmUpdate.Connection = conn
        ' These fourteen parameters feed the SET placeholders in order, using the Current version
        ' of each column.
        oCmUpdate.Parameters.Add(New OleDbParameter("CD_TIPO_PAGO", OleDbType.SmallInt, 0, "CD_TIPO_PAGO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("FH_FECHA_PAGO", OleDbType.DBDate, 0, "FH_FECHA_PAGO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("FH_JUSTIFICANTE", OleDbType.DBDate, 0, "FH_JUSTIFICANTE"))
        oCmUpdate.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Integer, 0, "ID_CONCEPTO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        oCmUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        oCmUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE_CONIVA", OleDbType.Double, 0, "NU_IMPORTE_CONIVA"))
        oCmUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE_SINIVA", OleDbType.Double, 0, "NU_IMPORTE_SINIVA"))
        oCmUpdate.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        oCmUpdate.Parameters.Add(New OleDbParameter("NU_JUSTIFICANTE", OleDbType.Integer, 0, "NU_JUSTIFICANTE"))
        oCmUpdate.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 100, "TX_EMISOR"))
        oCmUpdate.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 0, "TX_OBJETO_GASTO"))
        ' From here on, the parameters use DataRowVersion.Original, so the WHERE clause sees the
        ' values as they were filled, even after the row was edited. Because of this, a row whose
        ' ID_JUSTIFICANTE was changed in memory still locates its old database row, and the SET
        ' clause then moves it to the new key.
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", DataRowVersion.Original, Nothing))
        ' Each "1" twin feeds the second placeholder of a null-safe pair with the same original
        ' value. For example, if NU_COSTE_PREVISTO was loaded as null, both placeholders get
        ' DBNull: "col = NULL" never matches, and "NULL IS NULL AND col IS NULL" matches only if
        ' the column is still null. If it was loaded as 120.5, the first branch compares against
        ' 120.5 and the second branch is false. Dropping a twin would shift every later
        ' placeholder by one.
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMISOR", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", DataRowVersion.Original, Nothing))
        oCmUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMISOR1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", DataRowVersion.Original, Nothing))


        ' The delete uses the same WHERE clause as the update, with 24 placeholders, and no SET
        ' part. A row edited in the database since the fill is therefore not deleted, and Update
        ' reports a concurrency failure instead.
        oCmDelete.CommandText = "DELETE FROM PATCD_LISTAS_JUSTIFICANTE WHERE (ID_JUSTIFICANTE = ?) " & _
                                "AND (ID_SOLICITUD_PAGO = ?) AND (CD_TIPO_PAGO = ? OR " & _
                                "? IS NULL AND CD_TIPO_PAGO IS NULL) AND (FH_FECHA_PAGO = ? OR " & _
                                "? IS NULL AND FH_FECHA_PAGO IS NULL) AND (FH_JUSTIFICANTE = ? " & _
                                "OR ? IS NULL AND FH_JUSTIFICANTE IS NULL) AND (ID_CONCEPTO = ? " & _
                                "OR ? IS NULL AND ID_CONCEPTO IS NULL) AND (LG_ECOLOGICO = ? OR " & _
                                "? IS NULL AND LG_ECOLOGICO IS NULL) AND (NU_COSTE_PREVISTO = ? " & _
                                "OR ? IS NULL AND NU_COSTE_PREVISTO IS NULL) AND (NU_IMPORTE_CONIVA " & _
                                "= ? OR ? IS NULL AND NU_IMPORTE_CONIVA IS NULL) AND (NU_IMPORTE_SINIVA = " & _
                                "? OR ? IS NULL AND NU_IMPORTE_SINIVA IS NULL) AND (NU_IVA_RECUPERABLE = " & _
                                "? OR ? IS NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_JUSTIFICANTE = ? " & _
                                "OR ? IS NULL AND NU_JUSTIFICANTE IS NULL) AND (TX_EMISOR = ? OR ? IS NULL " & _
                                "AND TX_EMISOR IS NULL)"
        oCmDelete.Connection = conn
        ' Using the Original version matters here as well, because a row marked Deleted no longer
        ' has a Current version to read from. These 24 parameters follow the same order and twin
        ' pairs as the update's WHERE parameters.
        oCmDelete.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_PAGO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_PAGO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_FH_FECHA_PAGO1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FECHA_PAGO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_FH_JUSTIFICANTE1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_ID_CONCEPTO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_CONIVA1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_CONIVA", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SINIVA1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SINIVA", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_NU_JUSTIFICANTE1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_TX_EMISOR", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", DataRowVersion.Original, Nothing))
        oCmDelete.Parameters.Add(New OleDbParameter("Original_TX_EMISOR1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMISOR", DataRowVersion.Original, Nothing))

        ' When DataAdapter.Update runs, it picks a command for each row by its RowState: Added
        ' rows use InsertCommand, Modified rows use UpdateCommand, and Deleted rows use
        ' DeleteCommand. Unchanged rows are skipped.
        oDaListasPago.DeleteCommand = oCmDelete
        oDaListasPago.InsertCommand = oCmInsert
        oDaListasPago.SelectCommand = oCmSelect
        oDaListasPago.UpdateCommand = oCmUpdate

        Return oDaListasPago

    End Function

    ''' <summary>
    ''' Fetches the EMISOR entry of PATC_PARAMETROS through DatosMaestros.ObtenerDato and returns
    ''' the resulting DataSet. The shape of that DataSet is whatever ObtenerDato returns.
    ''' </summary>
    Public Function ObtenerEmisor() As DataSet

        ' Created up front so that the method returns an empty DataSet, not Nothing, when
        ' ObtenerDato throws.
        Dim dsEmisorDatos As New DataSet

        Try
            Dim oDatosMaesros As New DatosMaestros
            dsEmisorDatos = oDatosMaesros.ObtenerDato("PATC_PARAMETROS", "EMISOR", "")
            oDatosMaesros = Nothing

        Catch ex As Exception
            ' The exception stops here: the user sees its message, and the caller gets the empty
            ' DataSet with no way to tell a failure apart from an empty result.
            MessageBox.Show(ex.Message)
        End Try

        Return dsEmisorDatos

    End Function

#End Region

#End Region

#Region "Solicitud Pago"

    ''' <summary>
    ''' Loads payment-request rows into the first table of a new dsSolicitudPago. The selection
    ''' comes from the adapter that GetAdapterSolicitudPago builds for idSolicitudPago. The tipo
    ''' argument is not read in this body.
    ''' </summary>
    Public Function ObtenerSolicitudPago(ByVal tipo As Integer, _
                                        ByVal idSolicitudPago As Integer) As dsSolicitudPago

        Dim dsSolicitudPago As New dsSolicitudPago

        Try

            Dim oDaSolicitudPago As New OleDbDataAdapter

            oDaSolicitudPago = GetAdapterSolicitudPago(idSolicitudPago)

            ' Fill writes into Tables(0) of the typed dataset, so the rows land in its first
            ' table. If conn is closed, Fill opens it for the call and closes it again afterwards.
            ' If conn is already open, Fill leaves it open.
            oDaSolicitudPago.Fill(dsSolicitudPago.Tables(0))

        Catch ex As Exception
            ' As in ObtenerEmisor, the error becomes a MessageBox. The caller still receives the
            ' dataset, which may be empty or hold only the rows filled before the failure.
            MessageBox.Show(ex.Message)
        End Try

        Return dsSolicitudPago

    End Function

#End Region

End Class

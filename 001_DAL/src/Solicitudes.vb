' Loads and saves several balance-setup tables through OleDb data adapters that are built fresh on
' each call and bound to the one connection this instance holds. Each Obtener method builds an
' adapter, fills a new single-table DataSet and returns it. Each Guardar method builds the same
' adapter again, pushes the caller's added, modified and deleted rows back, and returns False
' after showing the error text in a message box. To use a transaction, call AbrirTransaccion
' before the Obtener or Guardar calls so AsignarTransaccion can attach it to the commands as they
' are built. Finish with CerrarTransaccion, which commits or rolls back and then closes the
' connection.
Imports System.Data.OleDb

Partial Public Class Solicitudes
    ''' <summary>
    ''' Connection taken from Conexion at construction. Every command built here is bound to it, so
    ''' all adapters of one instance share this connection and whatever transaction is open on it.
    ''' </summary>
    Private conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Current local transaction. It is Nothing until AbrirTransaccion runs and again after
    ''' CerrarTransaccion; AsignarTransaccion and TransaccionAbierta read it.
    ''' </summary>
    Private trans As System.Data.OleDb.OleDbTransaction

    Public Sub New()
        ' The connection is not opened here, so Fill and Update open and close it themselves on
        ' each call unless a transaction keeps it open.
        Dim oConn As New Conexion()
        conn = oConn.conn
    End Sub

#Region "Transacciones"
    ''' <summary>
    ''' Adapters must be built after this call, because the transaction is attached when their
    ''' commands are created, not when they run.
    ''' </summary>
    Public Sub AbrirTransaccion()
        ' The connection stays open afterwards. Fill and Update leave an already open connection
        ' open, so their work stays inside this transaction until CerrarTransaccion.
        If conn.State <> ConnectionState.Open Then conn.Open()
        trans = conn.BeginTransaction()
    End Sub

    ''' <summary>
    ''' Ends the transaction begun by AbrirTransaccion: True commits, False rolls back. An open
    ''' transaction is a precondition; with trans Nothing the first line throws
    ''' NullReferenceException and the connection is not closed.
    ''' </summary>
    Public Sub CerrarTransaccion(ByVal commit As Boolean)
        If commit Then
            trans.Commit()
        Else
            trans.Rollback()
        End If
        ' Closing here sends Fill and Update back to opening and closing the connection per call.
        ' Clearing trans makes adapters built later run without a transaction.
        conn.Close()
        trans = Nothing
    End Sub

    ''' <summary>
    ''' True only while a transaction exists and is still live. After Commit or Rollback an
    ''' OleDbTransaction's Connection becomes Nothing, so a transaction ended without
    ''' CerrarTransaccion also reports False.
    ''' </summary>
    Public Function TransaccionAbierta() As Boolean
        If Not trans Is Nothing Then
            If Not trans.Connection Is Nothing Then Return True Else Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Applies the single-command overload to an adapter's three change commands in one call.
    ''' </summary>
    Private Sub AsignarTransaccion(ByRef InsertCommand As OleDbCommand, ByRef UpdateCommand As OleDbCommand, ByRef DeleteCommand As OleDbCommand)
        AsignarTransaccion(InsertCommand)
        AsignarTransaccion(UpdateCommand)
        AsignarTransaccion(DeleteCommand)
    End Sub
    ''' <summary>
    ''' Sets Transaction only when a live transaction exists; otherwise the command runs outside any
    ''' transaction. ADO.NET rejects a command on a connection with a pending local transaction
    ''' unless its Transaction is set, which is why select commands pass through here too.
    ''' </summary>
    Private Sub AsignarTransaccion(ByRef Command As OleDbCommand)
        If Not trans Is Nothing AndAlso Not trans.Connection Is Nothing Then
            Command.Transaction = trans
        End If
    End Sub
#End Region


#Region "Plantillas Balance"

    ''' <summary>
    ''' Builds the templates adapter and fills a new unnamed table in a new DataSet. Columns come
    ''' from the SELECT list. No primary key is loaded, so the table has no key constraints unless
    ''' the caller adds them.
    ''' </summary>
    Public Function ObtenerPlantillasBalance() As DataSet
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        ds = New DataSet
        da = New OleDbDataAdapter
        da = GetAdapterPlantillasBalance()
        ' With no name given, the table gets a default name, and GuardarPlantillasBalance later
        ' passes that name back as the source table.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function


    ''' <summary>
    ''' Writes back each row of table 0 whose RowState is Added, Modified or Deleted, then accepts
    ''' changes on the rows that succeed. On any exception the message is shown and False is
    ''' returned. One example is DBConcurrencyException, when an update or delete matches no row.
    ''' Rows written before the failure stay written unless an open transaction is rolled back.
    ''' </summary>
    Public Function GuardarPlantillasBalance(ByVal ds As DataSet) As Boolean
        Dim res As Boolean = False
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter
        da = GetAdapterPlantillasBalance()
        Try
            ' Passing table 0's own name lets the adapter's default passthrough mapping resolve to
            ' that same table, so only the first table of ds is saved. A table with no pending
            ' changes returns True without touching the database.
            da.Update(ds, ds.Tables(0).TableName)
            res = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function
#Region "Obtener Adapter Plantilla Balance"
    ''' <summary>
    ''' Builds a new adapter whose four commands map the PATCD_PLANTILLAS_BALANCE columns to DataRow
    ''' fields. They are bound to conn and, if one is live, to the current transaction.
    ''' </summary>
    Private Function GetAdapterPlantillasBalance() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim daCmdSel As New OleDbCommand
        Dim daCmdInsert As New OleDbCommand
        Dim daCmdUpdate As New OleDbCommand
        Dim daCmdDelete As New OleDbCommand

        daCmdSel.CommandText = "SELECT CD_MODELO, CD_PLANTILLA, DS_PLANTILLA, FH_HASTA, FH_INICIO FROM PATCD_PLANTILLAS_BALANCE"
        daCmdSel.Connection = conn

        ' OleDb parameters are positional: the order they are added must match the order of the ?
        ' markers, whatever their names. Each one reads the Current value of the source column
        ' given last.
        daCmdInsert.CommandText = "INSERT INTO PATCD_PLANTILLAS_BALANCE(CD_MODELO, CD_PLANTILLA, DS_PLANTILLA, FH_HASTA, FH_INICIO) VALUES (?, ?, ?, ?, ?)"
        daCmdInsert.Connection = conn
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_MODELO", OleDb.OleDbType.VarWChar, 6, "CD_MODELO"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_PLANTILLA", OleDb.OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("DS_PLANTILLA", OleDb.OleDbType.VarWChar, 150, "DS_PLANTILLA"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_HASTA", OleDb.OleDbType.DBDate, 0, "FH_HASTA"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_INICIO", OleDb.OleDbType.DBDate, 0, "FH_INICIO"))

        ' Optimistic concurrency: SET takes current values and WHERE takes the row's original
        ' values, so the update affects zero rows if any compared column changed since the read.
        ' Counting markers: 5 in SET, 2 keys, and 2 for each of 3 nullable columns gives 13, the
        ' parameter count below.
        daCmdUpdate.CommandText = "UPDATE PATCD_PLANTILLAS_BALANCE SET CD_MODELO = ?, CD_PLANTILLA = ?, DS_PLANTILLA = ?, FH_HASTA = ?, FH_INICIO = ? WHERE (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (DS_PLANTILLA = ? OR ? IS NULL AND DS_PLANTILLA IS NULL) AND (FH_HASTA = ? OR ? IS NULL AND FH_HASTA IS NULL) AND (FH_INICIO = ? OR ? IS NULL AND FH_INICIO IS NULL)"
        daCmdUpdate.Connection = conn
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_MODELO", OleDb.OleDbType.VarWChar, 6, "CD_MODELO"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_PLANTILLA", OleDb.OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("DS_PLANTILLA", OleDb.OleDbType.VarWChar, 150, "DS_PLANTILLA"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_HASTA", OleDb.OleDbType.DBDate, 0, "FH_HASTA"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_INICIO", OleDb.OleDbType.DBDate, 0, "FH_INICIO"))
        ' From here the parameters read DataRowVersion.Original. Each nullable column needs two,
        ' the plain one and the one ending in 1, because one original value fills both markers of
        ' col = ? OR ? IS NULL AND col IS NULL. Example: if the original DS_PLANTILLA is DBNull,
        ' col = NULL is unknown, so the row matches only if the stored value is still null.
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MODELO", OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PLANTILLA", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_PLANTILLA", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_PLANTILLA1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_HASTA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_HASTA", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_HASTA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_HASTA", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO", System.Data.DataRowVersion.Original, Nothing))

        ' Uses the same original-value WHERE as the update but has no SET part. With 2 key markers
        ' plus 3 nullable pairs it takes 8 parameters. CD_MODELO and CD_PLANTILLA have no null
        ' branch, so a row whose original key is null never matches.
        daCmdDelete.CommandText = "DELETE FROM PATCD_PLANTILLAS_BALANCE WHERE (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (DS_PLANTILLA = ? OR ? IS NULL AND DS_PLANTILLA IS NULL) AND (FH_HASTA = ? OR ? IS NULL AND FH_HASTA IS NULL) AND (FH_INICIO = ? OR ? IS NULL AND FH_INICIO IS NULL)"
        daCmdDelete.Connection = conn
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MODELO", OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PLANTILLA", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_PLANTILLA", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_PLANTILLA1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_HASTA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_HASTA", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_HASTA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_HASTA", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO", System.Data.DataRowVersion.Original, Nothing))
        ' The transaction is attached once, here, at build time.
        AsignarTransaccion(daCmdSel)
        AsignarTransaccion(daCmdInsert, daCmdUpdate, daCmdDelete)

        da.SelectCommand = daCmdSel
        da.InsertCommand = daCmdInsert
        da.UpdateCommand = daCmdUpdate
        da.DeleteCommand = daCmdDelete
        Return da
    End Function
#End Region

#End Region

#Region "Modelos Balance"

    ''' <summary>
    ''' Same fill pattern as ObtenerPlantillasBalance, run against PATCD_MODELOS_BALANCE.
    ''' </summary>
    Public Function ObtenerModelosBalance() As DataSet
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        ds = New DataSet
        da = New OleDbDataAdapter
        da = GetAdapterModelosBalance()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function


    ''' <summary>
    ''' Same save and error handling as GuardarPlantillasBalance. Table 0 must have columns named
    ''' CD_MODELO, CD_TIPO_MODELO, CD_TIPO_ORDENACION and DS_MODELO, because the parameters bind by
    ''' those names.
    ''' </summary>
    Public Function GuardarModelosBalance(ByVal ds As DataSet) As Boolean
        Dim res As Boolean = False
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter
        da = GetAdapterModelosBalance()
        Try
            da.Update(ds, ds.Tables(0).TableName)
            res = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function
#Region "Obtener Adapter Modelos Balance"
    ''' <summary>
    ''' Builds the models adapter with the same layout as the templates one: positional parameters,
    ''' current values for SET and VALUES, original values for WHERE.
    ''' </summary>
    Private Function GetAdapterModelosBalance() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim daCmdSel As New OleDbCommand
        Dim daCmdInsert As New OleDbCommand
        Dim daCmdUpdate As New OleDbCommand
        Dim daCmdDelete As New OleDbCommand

        daCmdSel.CommandText = "SELECT CD_MODELO, CD_TIPO_MODELO, CD_TIPO_ORDENACION, DS_MODELO FROM PATCD_MODELOS_BALANCE"
        daCmdSel.Connection = conn

        ' The four insert parameters follow the column order of the VALUES list one to one.
        daCmdInsert.CommandText = "INSERT INTO PATCD_MODELOS_BALANCE(CD_MODELO, CD_TIPO_MODELO, CD_TIPO_ORDENACION, DS_MODELO) VALUES (?, ?, ?, ?)"
        daCmdInsert.Connection = conn
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_MODELO", OleDb.OleDbType.VarWChar, 6, "CD_MODELO"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_MODELO", OleDb.OleDbType.VarWChar, 1, "CD_TIPO_MODELO"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_ORDENACION", OleDb.OleDbType.VarWChar, 1, "CD_TIPO_ORDENACION"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("DS_MODELO", OleDb.OleDbType.VarWChar, 150, "DS_MODELO"))

        ' Only CD_MODELO acts as a key here; the other three columns are compared by original
        ' value with a null branch each. That gives 4 SET markers, 1 key and 3 pairs, so 11
        ' parameters.
        daCmdUpdate.CommandText = "UPDATE PATCD_MODELOS_BALANCE SET CD_MODELO = ?, CD_TIPO_MODELO = ?, CD_TIPO_ORDENACION = ?, DS_MODELO = ? WHERE (CD_MODELO = ?) AND (CD_TIPO_MODELO = ? OR ? IS NULL AND CD_TIPO_MODELO IS NULL) AND (CD_TIPO_ORDENACION = ? OR ? IS NULL AND CD_TIPO_ORDENACION IS NULL) AND (DS_MODELO = ? OR ? IS NULL AND DS_MODELO IS NULL)"
        daCmdUpdate.Connection = conn
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_MODELO", OleDb.OleDbType.VarWChar, 6, "CD_MODELO"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_MODELO", OleDb.OleDbType.VarWChar, 1, "CD_TIPO_MODELO"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_ORDENACION", OleDb.OleDbType.VarWChar, 1, "CD_TIPO_ORDENACION"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("DS_MODELO", OleDb.OleDbType.VarWChar, 150, "DS_MODELO"))
        ' Original-value parameters follow the WHERE markers left to right, each pair ending in 1
        ' sharing one column.
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MODELO", OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_MODELO", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_MODELO1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_ORDENACION", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_ORDENACION", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_ORDENACION1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_ORDENACION", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_MODELO", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_MODELO1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_MODELO", System.Data.DataRowVersion.Original, Nothing))

        ' Seven markers: the CD_MODELO key plus three nullable pairs, all filled from original
        ' values.
        daCmdDelete.CommandText = "DELETE FROM PATCD_MODELOS_BALANCE WHERE (CD_MODELO = ?) AND (CD_TIPO_MODELO = ? OR ? IS NULL AND CD_TIPO_MODELO IS NULL) AND (CD_TIPO_ORDENACION = ? OR ? IS NULL AND CD_TIPO_ORDENACION IS NULL) AND (DS_MODELO = ? OR ? IS NULL AND DS_MODELO IS NULL)"
        daCmdDelete.Connection = conn
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MODELO", OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_MODELO", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_MODELO1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_ORDENACION", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_ORDENACION", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_ORDENACION1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_ORDENACION", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_MODELO", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_MODELO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_MODELO1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_MODELO", System.Data.DataRowVersion.Original, Nothing))
        ' The select command needs the transaction as well when one is open, or Fill would be
        ' rejected on that connection.
        AsignarTransaccion(daCmdSel)
        AsignarTransaccion(daCmdInsert, daCmdUpdate, daCmdDelete)

        da.SelectCommand = daCmdSel
        da.InsertCommand = daCmdInsert
        da.UpdateCommand = daCmdUpdate
        da.DeleteCommand = daCmdDelete
        Return da
    End Function
#End Region

#End Region


#Region "Epigrafe de Trabajo"

    ''' <summary>
    ''' Fills a new single-table DataSet from PATCD_EPIGRAFES_TRABAJO; the connection and
    ''' transaction rules are those of the other Obtener methods.
    ''' </summary>
    Public Function ObtenerEpigrafeTrabajo() As DataSet
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        ds = New DataSet
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafeTrabajo()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function


    ''' <summary>
    ''' Saves table 0 of ds into PATCD_EPIGRAFES_TRABAJO. It returns False and shows the message on
    ''' the first failing row, as the other Guardar methods do.
    ''' </summary>
    Public Function GuardarEpigrafeTrabajo(ByVal ds As DataSet) As Boolean
        Dim res As Boolean = False
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafeTrabajo()
        Try
            da.Update(ds, ds.Tables(0).TableName)
            res = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function
#Region "Obtener Adapter Epigrafe Trabajo"
    ''' <summary>
    ''' Builds the adapter for PATCD_EPIGRAFES_TRABAJO, with CD_EPIGRAFE as the only key compared
    ''' without a null branch.
    ''' </summary>
    Private Function GetAdapterEpigrafeTrabajo() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim daCmdSel As New OleDbCommand
        Dim daCmdInsert As New OleDbCommand
        Dim daCmdUpdate As New OleDbCommand
        Dim daCmdDelete As New OleDbCommand

        daCmdSel.CommandText = "SELECT CD_EPIGRAFE, DS_EPIGRAFE, LG_CALCULADO, NU_NIVEL FROM PATCD_EPIGRAFES_TRABAJO"
        daCmdSel.Connection = conn

        ' VarWChar 5 and 100 and SmallInt set the OleDb types sent for each column. Order follows
        ' the VALUES list.
        daCmdInsert.CommandText = "INSERT INTO PATCD_EPIGRAFES_TRABAJO(CD_EPIGRAFE, DS_EPIGRAFE, LG_CALCULADO, NU_NIVEL) VALUES (?, ?, ?, ?)"
        daCmdInsert.Connection = conn
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_EPIGRAFE", OleDb.OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("DS_EPIGRAFE", OleDb.OleDbType.VarWChar, 100, "DS_EPIGRAFE"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("LG_CALCULADO", OleDb.OleDbType.SmallInt, 0, "LG_CALCULADO"))
        daCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_NIVEL", OleDb.OleDbType.SmallInt, 0, "NU_NIVEL"))

        ' Four SET markers, the CD_EPIGRAFE key, and pairs for DS_EPIGRAFE, LG_CALCULADO and
        ' NU_NIVEL give 11 markers. An edit to any of those four columns by another writer makes
        ' this update affect zero rows.
        daCmdUpdate.CommandText = "UPDATE PATCD_EPIGRAFES_TRABAJO SET CD_EPIGRAFE = ?, DS_EPIGRAFE = ?, LG_CALCULADO = ?, NU_NIVEL = ? WHERE (CD_EPIGRAFE = ?) AND (DS_EPIGRAFE = ? OR ? IS NULL AND DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL) AND (NU_NIVEL = ? OR ? IS NULL AND NU_NIVEL IS NULL)"
        daCmdUpdate.Connection = conn
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_EPIGRAFE", OleDb.OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("DS_EPIGRAFE", OleDb.OleDbType.VarWChar, 100, "DS_EPIGRAFE"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("LG_CALCULADO", OleDb.OleDbType.SmallInt, 0, "LG_CALCULADO"))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_NIVEL", OleDb.OleDbType.SmallInt, 0, "NU_NIVEL"))
        ' The original key comes first, then each nullable column twice, matching the WHERE order.
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_EPIGRAFE", OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_EPIGRAFE", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_DS_EPIGRAFE1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_CALCULADO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_CALCULADO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_NIVEL", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", System.Data.DataRowVersion.Original, Nothing))
        daCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_NIVEL1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", System.Data.DataRowVersion.Original, Nothing))

        ' Seven markers, all from original values. A row whose original LG_CALCULADO is DBNull
        ' matches only if the stored value is still null.
        daCmdDelete.CommandText = "DELETE FROM PATCD_EPIGRAFES_TRABAJO WHERE (CD_EPIGRAFE = ?) AND (DS_EPIGRAFE = ? OR ? IS NULL AND DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL) AND (NU_NIVEL = ? OR ? IS NULL AND NU_NIVEL IS NULL)"
        daCmdDelete.Connection = conn
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_EPIGRAFE", OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_EPIGRAFE", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_DS_EPIGRAFE1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_CALCULADO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_CALCULADO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_NIVEL", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", System.Data.DataRowVersion.Original, Nothing))
        daCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_NIVEL1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", System.Data.DataRowVersion.Original, Nothing))
        ' The transaction is attached only if it is live at this moment; otherwise the commands
        ' stay outside any transaction.
        AsignarTransaccion(daCmdSel)
        AsignarTransaccion(daCmdInsert, daCmdUpdate, daCmdDelete)

        da.SelectCommand = daCmdSel
        da.InsertCommand = daCmdInsert
        da.UpdateCommand = daCmdUpdate
        da.DeleteCommand = daCmdDelete
        Return da
    End Function
#End Region

#End Region

#Region "Epigrafe Calculado"

    ''' <summary>
    ''' Fills a new single-table DataSet from the adapter that GetAdapterEpigrafeCalculado returns,
    ''' following the same pattern as the other Obtener methods.
    ''' </summary>
    Public Function ObtenerEpigrafeCalculado() As DataSet
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        ds = New DataSet
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafeCalculado()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function


    ''' <summary>
    ''' Saves table 0 through the adapter that GetAdapterEpigrafeCalculado returns. Success and
    ''' failure handling match the other Guardar methods.
    ''' </summary>
    Public Function GuardarEpigrafeCalculado(ByVal ds As DataSet) As Boolean
        Dim res As Boolean = False
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafeCalculado()
        Try
            ' If the adapter has no command for a kind of change present in the table, Update
            ' throws InvalidOperationException, which the Catch below turns into a message and a
            ' False result.
            da.Update(ds, ds.Tables(0).TableName)
            res = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function

#End Region

End Class

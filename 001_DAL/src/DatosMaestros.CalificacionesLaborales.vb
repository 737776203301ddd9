' Builds OleDb data adapters over master tables and uses them to load DataSets and to save the
' changes made to them. Each public Obtener method asks a private GetAdapter builder for an
' adapter and fills a table. Each Guardar method builds the same adapter again and sends the
' table's pending row changes through its insert, update and delete commands. Every command runs
' on the class's conn connection. The trans field holds a transaction that AsignarTransaccion can
' attach to a set of write commands. A failed save is shown in a message box and returned as False
' instead of being rethrown.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class DatosMaestros

    ''' <summary>
    ''' Transaction shared by the class's write commands. AsignarTransaccion attaches it only while
    ''' it still has a connection. After Commit or Rollback, ADO.NET clears that connection, so a
    ''' finished transaction is skipped.
    ''' </summary>
    Private trans As System.Data.OleDb.OleDbTransaction

#Region "GestionConceptResumen"

    ''' <summary>
    ''' Returns an adapter whose select reads PATCD_CONCEPTOS_RESUMEN rows, optionally filtered, and
    ''' whose write commands save changes to that table. A value of 0 for tipo or decreto, or a
    ''' negative calculado, leaves that column unfiltered.
    ''' </summary>
    Private Function GetAdapterConceptosResumen(ByVal tipo As Integer, ByVal decreto As Integer, Optional ByVal calculado As Integer = -1) As OleDbDataAdapter

        Dim sqlSelectCommand As New OleDbCommand()
        Dim sqlInsertCommand As New OleDbCommand()
        Dim sqlUpdateCommand As New OleDbCommand()
        Dim sqlDeleteCommand As New OleDbCommand()

        Dim adaptador As New OleDbDataAdapter

        ' The constant 1=1 lets each optional filter below be added as " AND ..." without checking
        ' whether it is the first condition.
        sqlSelectCommand.CommandText = "SELECT CD_DECRETO, CD_EPIGRAFE, CD_TIPO_SOLICITUD, DS_EPIGRAFE, ID_CONCEPTO, LG_CALCULADO FROM PATCD_CONCEPTOS_RESUMEN WHERE 1=1"
        ' OleDb binds ? markers by position, not by name. Each parameter must therefore be added
        ' in the same order as its marker is appended to the text.
        If tipo <> 0 Then
            sqlSelectCommand.CommandText += " AND CD_TIPO_SOLICITUD=?"
            sqlSelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", tipo))
        End If

        If decreto <> 0 Then
            sqlSelectCommand.CommandText += " AND CD_DECRETO=?"
            sqlSelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_DECRETO", decreto))
        End If

        ' The default of -1 means no filter on calculado. Because the check is >= 0, a value of 0
        ' is a real filter value.
        If calculado >= 0 Then
            sqlSelectCommand.CommandText += " AND LG_CALCULADO=?"
            sqlSelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_CALCULADO", calculado))
        End If
        ' Example: tipo=3, decreto=0 and calculado=1 give "... WHERE 1=1 AND CD_TIPO_SOLICITUD=?
        ' AND LG_CALCULADO=? ORDER BY ID_CONCEPTO", bound to 3 and then 1.
        sqlSelectCommand.CommandText += " ORDER BY ID_CONCEPTO"
        sqlSelectCommand.Connection = conn

        ' Insert parameters take the current value of the DataRow column named by their source
        ' column. Their order follows the column list, so the positional markers line up.
        sqlInsertCommand.CommandText = "INSERT INTO PATCD_CONCEPTOS_RESUMEN(CD_DECRETO, CD_EPIGRAFE, CD_TIPO_SOLICITUD, DS_EPIGRAFE, ID_CONCEPTO, LG_CALCULADO) VALUES (?, ?, ?, ?, ?, ?)"
        sqlInsertCommand.Connection = conn
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_DECRETO", System.Data.OleDb.OleDbType.Integer, 0, "CD_DECRETO"))
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("DS_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 150, "DS_EPIGRAFE"))
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_CONCEPTO", System.Data.OleDb.OleDbType.Integer, 0, "ID_CONCEPTO"))
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_CALCULADO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_CALCULADO"))

        ' Optimistic concurrency: the row is updated only if every column still holds the value
        ' read at fill time. Each "col = ? OR ? IS NULL AND col IS NULL" groups as (col = ?) OR (?
        ' IS NULL AND col IS NULL), so an originally null column also matches. When no row
        ' matches, the adapter sees zero rows affected and raises a concurrency error. ID_CONCEPTO
        ' is also in the SET list, so a changed key is written while the original key is used to
        ' find the row.
        sqlUpdateCommand.CommandText = "UPDATE PATCD_CONCEPTOS_RESUMEN SET CD_DECRETO = ?, CD_EPIGRAFE = ?, CD_TIPO_SOLICITUD = ?, DS_EPIGRAFE = ?, ID_CONCEPTO = ?, LG_CALCULADO = ? WHERE (ID_CONCEPTO = ?) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_EPIGRAFE = ? OR ? IS NULL AND CD_EPIGRAFE IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (DS_EPIGRAFE = ? OR ? IS NULL AND DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL)"
        sqlUpdateCommand.Connection = conn
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_DECRETO", System.Data.OleDb.OleDbType.Integer, 0, "CD_DECRETO"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("DS_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 150, "DS_EPIGRAFE"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_CONCEPTO", System.Data.OleDb.OleDbType.Integer, 0, "ID_CONCEPTO"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_CALCULADO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_CALCULADO"))
        ' The first six parameters carry the new values. From here on, each parameter reads
        ' DataRowVersion.Original. Every nullable column appears twice with the same source,
        ' because its WHERE pair has two ? markers.
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_CONCEPTO", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DECRETO", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DECRETO1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_EPIGRAFE1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_DS_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_DS_EPIGRAFE1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_CALCULADO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_CALCULADO1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))

        ' Delete uses the same original-value match as the update. A row changed or removed by
        ' someone else since the fill is not deleted, and the adapter reports a concurrency error.
        sqlDeleteCommand.CommandText = "DELETE FROM PATCD_CONCEPTOS_RESUMEN WHERE (ID_CONCEPTO = ?) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_EPIGRAFE = ? OR ? IS NULL AND CD_EPIGRAFE IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (DS_EPIGRAFE = ? OR ? IS NULL AND DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL)"
        sqlDeleteCommand.Connection = conn
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_CONCEPTO", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DECRETO", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DECRETO1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_EPIGRAFE1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_DS_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_DS_EPIGRAFE1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_CALCULADO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_CALCULADO1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_CALCULADO", System.Data.DataRowVersion.Original, Nothing))

        ' The adapter keeps all four commands, so one instance can both fill a table and save
        ' changes back to it.
        adaptador.SelectCommand = sqlSelectCommand
        adaptador.InsertCommand = sqlInsertCommand
        adaptador.UpdateCommand = sqlUpdateCommand
        adaptador.DeleteCommand = sqlDeleteCommand

        Return adaptador

    End Function

#End Region

#Region "GestionCalificacionesLaborales"

    ''' <summary>
    ''' Returns a new typed dataset with its first table filled from PATCD_CALIFICACIONES_LABORALES,
    ''' sorted by text.
    ''' </summary>
    Public Function ObtenerCalificacionesLaborales() As BOL.dsCalificacionesLaborales

        Dim ds As New BOL.dsCalificacionesLaborales
        Dim adaptador As New OleDbDataAdapter


        adaptador = GetAdapterCalificacionesLaborales()

        ' Fill opens the connection if it is closed and closes it again afterwards. It adds the
        ' selected rows to the dataset's first table.
        adaptador.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Saves the pending changes of the dataset's first table. Returns True only when the adapter's
    ''' Update finishes without an exception.
    ''' </summary>
    Public Function GuardarCalificacionesLaborales(ByVal ds As DataSet) As Boolean

        Dim guardadoExitoso As Boolean = False
        Dim adaptador As New OleDbDataAdapter

        adaptador = GetAdapterCalificacionesLaborales()
        Try
            ' Update runs insert, update or delete for each row according to its RowState and
            ' accepts the changes of each row it writes. No transaction is set on these commands,
            ' so rows written before a failure stay saved.
            adaptador.Update(ds, ds.Tables(0).TableName)
            guardadoExitoso = True
        Catch ex As Exception
            ' The error is shown to the user and swallowed, so callers see only the False result.
            MessageBox.Show(ex.Message)
        End Try

        Return guardadoExitoso

    End Function


    ''' <summary>
    ''' Builds the adapter for PATCD_CALIFICACIONES_LABORALES. Rows are identified by
    ''' CD_CALIFICACION alone.
    ''' </summary>
    Private Function GetAdapterCalificacionesLaborales() As OleDbDataAdapter

        Dim sqlSelectCommand As New OleDbCommand()
        Dim sqlInsertCommand As New OleDbCommand()
        Dim sqlUpdateCommand As New OleDbCommand()
        Dim sqlDeleteCommand As New OleDbCommand()

        Dim adaptador As New OleDbDataAdapter

        ' Ordering by TX_CALIFICACION gives callers rows sorted by text, not by code.
        sqlSelectCommand.CommandText = "SELECT CD_CALIFICACION, TX_CALIFICACION FROM PATCD_CALIFICACIONES_LABORALES ORDER BY TX_CALIFICACION"
        sqlSelectCommand.Connection = conn

        sqlInsertCommand.CommandText = "INSERT INTO PATCD_CALIFICACIONES_LABORALES(CD_CALIFICACION, TX_CALIFICACION) VALUES (?, ?)"
        sqlInsertCommand.Connection = conn
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CALIFICACION", System.Data.OleDb.OleDbType.Integer, 0, "CD_CALIFICACION"))
        ' A size of 0 lets the provider take the size of the text parameter from the value itself.
        sqlInsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CALIFICACION", System.Data.OleDb.OleDbType.VarWChar, 0, "TX_CALIFICACION"))

        ' Only the original key is matched, so the update overwrites whatever text is stored now
        ' (last writer wins). Setting CD_CALIFICACION lets a row's code change while the original
        ' code still finds the row.
        sqlUpdateCommand.CommandText = "UPDATE PATCD_CALIFICACIONES_LABORALES SET CD_CALIFICACION = ?, TX_CALIFICACION = ? WHERE (CD_CALIFICACION = ?)"
        sqlUpdateCommand.Connection = conn
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CALIFICACION", System.Data.OleDb.OleDbType.Integer, 0, "CD_CALIFICACION"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CALIFICACION", System.Data.OleDb.OleDbType.VarWChar, 0, "TX_CALIFICACION"))
        sqlUpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CALIFICACION", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", System.Data.DataRowVersion.Original, Nothing))

        ' Deletes by original key only, whatever the other columns hold now.
        sqlDeleteCommand.CommandText = "DELETE FROM PATCD_CALIFICACIONES_LABORALES WHERE (CD_CALIFICACION = ?)"
        sqlDeleteCommand.Connection = conn
        sqlDeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CALIFICACION", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", System.Data.DataRowVersion.Original, Nothing))

        adaptador.SelectCommand = sqlSelectCommand
        adaptador.InsertCommand = sqlInsertCommand
        adaptador.DeleteCommand = sqlDeleteCommand
        adaptador.UpdateCommand = sqlUpdateCommand

        Return adaptador

    End Function

#End Region


#Region "Gestion de documentos de la solicitud"

    ''' <summary>
    ''' Puts the shared transaction on the three write commands so they commit or roll back together
    ''' with it. When there is no live transaction, the commands keep whatever transaction they
    ''' already had.
    ''' </summary>
    Private Sub AsignarTransaccion(ByRef InsertCommand As System.Data.OleDb.OleDbCommand, _
                                ByRef UpdateCommand As System.Data.OleDb.OleDbCommand, _
                                ByRef DeleteCommand As System.Data.OleDb.OleDbCommand)

        ' AndAlso stops before reading trans.Connection when trans is Nothing, so no null
        ' reference is hit.
        If Not trans Is Nothing AndAlso Not trans.Connection Is Nothing Then
            InsertCommand.Transaction = trans
            UpdateCommand.Transaction = trans
            DeleteCommand.Transaction = trans
        End If

    End Sub

    'Descripción: Obtiene todos los documentos necesarios para una tipología tipo
    Public Function ObtenerDocumentosSolicitud(ByVal tipo As Integer, ByVal fecha As Date) As DataSet

        ' Untyped dataset: its columns come from the adapter's select when it is filled.
        Dim ds As New DataSet
        Dim adaptador As New OleDbDataAdapter

        adaptador = Me.GetAdapterDocumentosSolicitud(tipo, fecha)

        ' A new DataSet has no tables, so an empty one is added first for Fill to load. Fill then
        ' creates its columns from the query result.
        ds.Tables.Add()
        adaptador.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Saves the pending changes of the dataset's first table using the document-request adapter.
    ''' Returns False after showing the error if Update throws.
    ''' </summary>
    Public Function GuardarDocumentosSolicitud(ByVal ds As DataSet) As Boolean

        Dim guardadoExitoso As Boolean = False
        Dim adaptador As New OleDbDataAdapter

        ' The values 0 and Nothing only build the adapter. Nothing for a Date parameter becomes
        ' Date's default value. Which rows get written depends on each row's RowState in the
        ' table, not on these values.
        adaptador = Me.GetAdapterDocumentosSolicitud(0, Nothing)
        Try
            adaptador.Update(ds, ds.Tables(0).TableName)
            guardadoExitoso = True
        Catch ex As Exception
            ' As in the other save methods, the exception is shown and not rethrown, and rows
            ' written before it stay saved.
            MessageBox.Show(ex.Message)
        End Try

        Return guardadoExitoso

    End Function


#End Region


End Class

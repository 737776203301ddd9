' Builds OleDb data adapters for balance-configuration tables and exposes load/save pairs that
' move a whole table between the database and a DataSet. Each GetAdapter function sets up a
' SELECT, a positional INSERT, and UPDATE/DELETE statements whose WHERE clauses compare every
' column with the row's original values, so a row changed elsewhere since loading is not
' overwritten. The Obtener functions fill the first table of a new DataSet. The caller edits that
' table and passes the same DataSet to the matching Guardar function, which replays its added,
' modified and deleted rows through a freshly built adapter. All commands share the class's conn,
' and save errors are shown in a message box and returned as False.
Imports BOL
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.Common


Partial Public Class DatosMaestros

#Region "PATRIMONIAL - Plantilla Balance"

    ''' <summary>
    ''' Returns an adapter for PATCD_PLANTILLAS_BALANCE, keyed on the pair CD_MODELO and
    ''' CD_PLANTILLA. Every call builds a new adapter and new commands, so nothing is cached between
    ''' calls, and all of them run on Me.conn.
    ''' </summary>
    Private Function GetAdapterPlantillasBalance() As OleDbDataAdapter
        Dim dataadapter As New OleDbDataAdapter

        'Crear comando Select
        Dim Select_Command As New OleDbCommand
        ' Fill creates the DataTable columns with these names, and Update reads parameter values
        ' back from them. The column names here must therefore match the source-column names given
        ' to the parameters below.
        Select_Command.CommandText = "SELECT CD_MODELO, CD_PLANTILLA, DS_PLANTILLA, FH_HASTA, FH_INICIO FROM PATCD_PLANTILLAS_BALANCE"
        Select_Command.Connection = Me.conn

        'Crear comando Insert
        Dim Insert_Command As New OleDbCommand
        ' OleDb binds ? markers by position, not by name, so the five parameters added below must
        ' stay in the same order as this column list.
        Insert_Command.CommandText = "INSERT INTO PATCD_PLANTILLAS_BALANCE(CD_MODELO, CD_PLANTILLA, DS_PLANTILLA, FH_HASTA, " & _
                                     "FH_INICIO) VALUES (?, ?, ?, ?, ?)"
        Insert_Command.Connection = Me.conn

        ' The last argument is the source column: for an Added row, the adapter copies that row's
        ' current value of the column into the parameter. Sizes 6 and 150 set the maximum text
        ' length sent.
        Insert_Command.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        ' Size 0 is passed for SmallInt and DBDate because they are fixed-length types; size only
        ' matters for the VarWChar parameters.
        Insert_Command.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        Insert_Command.Parameters.Add(New OleDbParameter("DS_PLANTILLA", OleDbType.VarWChar, 150, "DS_PLANTILLA"))
        Insert_Command.Parameters.Add(New OleDbParameter("FH_HASTA", OleDbType.DBDate, 0, "FH_HASTA"))
        Insert_Command.Parameters.Add(New OleDbParameter("FH_INICIO", OleDbType.DBDate, 0, "FH_INICIO"))

        'Crear comando Update
        Dim Update_Command As New OleDbCommand
        ' SET writes the row's current values, while WHERE repeats every column with its original
        ' value. Key columns use a plain equals. Nullable columns use col = ? OR ? IS NULL AND col
        ' IS NULL, because col = NULL is never true in SQL. Example: if the original FH_HASTA was
        ' DBNull, the first test fails, but NULL IS NULL AND FH_HASTA IS NULL succeeds while the
        ' stored FH_HASTA is still empty.
        Update_Command.CommandText = "UPDATE PATCD_PLANTILLAS_BALANCE SET CD_MODELO = ?, CD_PLANTILLA = ?, DS_PLANTILLA = ?, FH_HASTA = ?, FH_INICIO" & _
                                     " = ? WHERE (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (DS_PLANTILLA = ? OR ? IS NULL AND " & _
                                     "DS_PLANTILLA IS NULL) AND (FH_HASTA = ? OR ? IS NULL AND FH_HASTA IS NULL) AND (FH_INICIO = ? OR ? IS NULL AND " & _
                                     "FH_INICIO IS NULL)"
        Update_Command.Connection = Me.conn

        ' These five parameters feed the SET list and use the default Current row version, so an
        ' edited CD_MODELO or CD_PLANTILLA is written as the new key value.
        Update_Command.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        Update_Command.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        Update_Command.Parameters.Add(New OleDbParameter("DS_PLANTILLA", OleDbType.VarWChar, 150, "DS_PLANTILLA"))
        Update_Command.Parameters.Add(New OleDbParameter("FH_HASTA", OleDbType.DBDate, 0, "FH_HASTA"))
        Update_Command.Parameters.Add(New OleDbParameter("FH_INICIO", OleDbType.DBDate, 0, "FH_INICIO"))
        ' From here on, parameters take DataRowVersion.Original, so the WHERE clause still finds
        ' the row as loaded even if its key was edited. The thirteen parameters match the thirteen
        ' ? markers: five in SET, one each for the two key columns, and two each for the three
        ' nullable columns.
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_PLANTILLA", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_PLANTILLA", DataRowVersion.Original, Nothing))
        ' The suffix 1 marks a second copy of the same original value, which fills the ? IS NULL
        ' test of the pair. Both copies must stay adjacent and in this order to line up with the
        ' SQL.
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_PLANTILLA1", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_PLANTILLA", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_FH_HASTA", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_HASTA", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_FH_HASTA1", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_HASTA", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_FH_INICIO", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_INICIO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_FH_INICIO1", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_INICIO", DataRowVersion.Original, Nothing))

        'Crear comando Delete
        Dim Delete_Command As New OleDbCommand
        ' Deleted rows keep only their original values, so every parameter here reads
        ' DataRowVersion.Original. The eight ? markers follow the same key-plus-nullable-pair
        ' pattern as the UPDATE WHERE clause.
        Delete_Command.CommandText = "DELETE FROM PATCD_PLANTILLAS_BALANCE WHERE (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (DS_PLANTILLA = ? OR ? IS NULL AND " & _
                                     "DS_PLANTILLA IS NULL) AND (FH_HASTA = ? OR ? IS NULL AND FH_HASTA IS NULL) AND (FH_INICIO = ? OR ? IS NULL AND " & _
                                     "FH_INICIO IS NULL)"
        Delete_Command.Connection = Me.conn

        ' Order matters here as well: both key columns first, then each nullable column twice,
        ' exactly as the markers appear above.
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                       Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, _
                                        ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                        Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_PLANTILLA", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_PLANTILLA", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_PLANTILLA1", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_PLANTILLA", DataRowVersion.Original, Nothing))

        Delete_Command.Parameters.Add(New OleDbParameter("Original_FH_HASTA", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_HASTA", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_FH_HASTA1", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_HASTA", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_FH_INICIO", OleDbType.DBDate, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "FH_INICIO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_FH_INICIO1", OleDbType.DBDate, 0, _
                                       ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                       Byte), "FH_INICIO", DataRowVersion.Original, Nothing))

        ' During Update the adapter picks a command by row state: Added rows use InsertCommand,
        ' Modified rows use UpdateCommand and Deleted rows use DeleteCommand; Unchanged rows are
        ' skipped. If an UPDATE or DELETE affects no row, ADO.NET raises a DBConcurrencyException.
        dataadapter.SelectCommand = Select_Command
        dataadapter.InsertCommand = Insert_Command
        dataadapter.UpdateCommand = Update_Command
        dataadapter.DeleteCommand = Delete_Command
        Return dataadapter


    End Function

    ''' <summary>
    ''' Loads every row of PATCD_MODELOS_BALANCE, using the adapter from GetAdapterModelosBalance,
    ''' into the single table of a new DataSet. That DataSet is the shape GuardarModelosBalance
    ''' expects back.
    ''' </summary>
    Public Function ObtenerModelosBalance() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterModelosBalance
        ' The added table gets the default name Table1. Fill targets the table object directly,
        ' and the save function reads the name back from Tables(0).
        ds.Tables.Add()

        ' Fill opens Me.conn if it is closed, closes it again afterwards, and creates the columns
        ' from the SELECT list. An error here is not caught and reaches the caller.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Sends the pending changes of the DataSet's first table to PATCD_MODELOS_BALANCE. It returns
    ''' True only when Update finishes without throwing; a DataSet with no changes also returns
    ''' True.
    ''' </summary>
    Public Function GuardarModelosBalance(ByVal ds As DataSet) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterModelosBalance
        Try
            ' Only the table named like Tables(0) is processed, and other tables in the DataSet
            ' are ignored. A DataSet with no tables, or Nothing, fails on this line and ends in
            ' the Catch. After a successful row, the adapter accepts its changes, so a second call
            ' does not resend it.
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' The error is shown in a dialog instead of being rethrown, so callers see only False.
            ' This method does not undo rows that were written before the failing one.
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

#End Region

#Region "Parametrizacion de cuadros de Balance"

#Region "Modelos de balance"

    ''' <summary>
    ''' Builds the adapter for PATCD_MODELOS_BALANCE, whose key is CD_MODELO alone. The other three
    ''' columns may be null, so UPDATE and DELETE match them with the two-parameter null-safe
    ''' pattern.
    ''' </summary>
    Private Function GetAdapterModelosBalance() As OleDbDataAdapter
        Dim dataadapter As New OleDbDataAdapter

        'Crear comando Select
        Dim Select_Command As New OleDbCommand
        ' Fill places these four columns in the DataTable, and the commands below read them by
        ' source-column name.
        Select_Command.CommandText = "SELECT CD_MODELO, CD_TIPO_MODELO, CD_TIPO_ORDENACION, DS_MODELO FROM " & _
                                     "PATCD_MODELOS_BALANCE"
        Select_Command.Connection = Me.conn

        'Crear comando Insert
        Dim Insert_Command As New OleDbCommand
        ' The four positional parameters below follow the order of this column list.
        Insert_Command.CommandText = "INSERT INTO PATCD_MODELOS_BALANCE(CD_MODELO, CD_TIPO_MODELO, CD_TIPO_ORDENACION, " & _
                                     "DS_MODELO) VALUES (?, ?, ?, ?)"
        Insert_Command.Connection = Me.conn

        Insert_Command.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        ' Size 1 limits each of these two codes to one character of data sent to the server.
        Insert_Command.Parameters.Add(New OleDbParameter("CD_TIPO_MODELO", OleDbType.VarWChar, 1, "CD_TIPO_MODELO"))
        Insert_Command.Parameters.Add(New OleDbParameter("CD_TIPO_ORDENACION", OleDbType.VarWChar, 1, "CD_TIPO_ORDENACION"))
        Insert_Command.Parameters.Add(New OleDbParameter("DS_MODELO", OleDbType.VarWChar, 150, "DS_MODELO"))

        'Crear comando Update
        Dim Update_Command As New OleDbCommand
        ' There are eleven ? markers: four in SET, one for the original CD_MODELO, and two for
        ' each of the three nullable columns. Example: a row loaded with DS_MODELO null and then
        ' given a description binds Original_DS_MODELO and Original_DS_MODELO1 as DBNull, so the
        ' match depends on DS_MODELO IS NULL in the database.
        Update_Command.CommandText = "UPDATE PATCD_MODELOS_BALANCE SET CD_MODELO = ?, CD_TIPO_MODELO = ?, " & _
                                     "CD_TIPO_ORDENACION = ?, DS_MODELO = ? WHERE (CD_MODELO = ?) AND (CD_TIPO_MODELO = ? OR ? IS NULL AND " & _
                                     "CD_TIPO_MODELO IS NULL) AND (CD_TIPO_ORDENACION = ? OR ? IS NULL AND CD_TIPO_ORDENACION IS NULL) AND (DS_MODELO = ? OR ? IS NULL " & _
                                     "AND DS_MODELO IS NULL)"
        Update_Command.Connection = Me.conn

        Update_Command.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        Update_Command.Parameters.Add(New OleDbParameter("CD_TIPO_MODELO", OleDbType.VarWChar, 1, "CD_TIPO_MODELO"))
        Update_Command.Parameters.Add(New OleDbParameter("CD_TIPO_ORDENACION", OleDbType.VarWChar, 1, "CD_TIPO_ORDENACION"))
        Update_Command.Parameters.Add(New OleDbParameter("DS_MODELO", OleDbType.VarWChar, 150, "DS_MODELO"))
        ' Original-version parameters start here. Their order, the key first and then each
        ' nullable column twice, mirrors the WHERE clause exactly.
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_MODELO", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_MODELO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_MODELO1", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_MODELO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_ORDENACION", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_ORDENACION", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_ORDENACION1", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_ORDENACION", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_MODELO", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_MODELO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_MODELO1", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_MODELO", DataRowVersion.Original, Nothing))

        'Crear comando Delete
        Dim Delete_Command As New OleDbCommand
        ' There are seven ? markers, each bound to an original value by the seven parameters
        ' below, in the same order.
        Delete_Command.CommandText = "DELETE FROM PATCD_MODELOS_BALANCE WHERE (CD_MODELO = ?) AND (CD_TIPO_MODELO = ? OR ? IS NULL AND " & _
                                     "CD_TIPO_MODELO IS NULL) AND (CD_TIPO_ORDENACION = ? OR ? IS NULL AND CD_TIPO_ORDENACION IS NULL) AND (DS_MODELO = ? OR ? IS NULL " & _
                                     "AND DS_MODELO IS NULL)"
        Delete_Command.Connection = Me.conn

        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                       Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_MODELO", OleDbType.VarWChar, 1, _
                                        ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                        Byte), "CD_TIPO_MODELO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_MODELO1", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_MODELO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_ORDENACION", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_ORDENACION", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_TIPO_ORDENACION1", OleDbType.VarWChar, 1, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_TIPO_ORDENACION", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_MODELO", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_MODELO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_MODELO1", OleDbType.VarWChar, 150, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_MODELO", DataRowVersion.Original, Nothing))

        ' All the attached commands share Me.conn, so the adapter needs no connection of its own.
        dataadapter.SelectCommand = Select_Command
        dataadapter.InsertCommand = Insert_Command
        dataadapter.UpdateCommand = Update_Command
        dataadapter.DeleteCommand = Delete_Command
        Return dataadapter

    End Function

#End Region

#Region "Epígrafes de trabajo"

    ''' <summary>
    ''' Reads PATCD_EPIGRAFES_TRABAJO into the first table of a new DataSet, in the same way as
    ''' ObtenerModelosBalance. The result is meant to be edited and passed to
    ''' GuardarEpigrafeTrabajo.
    ''' </summary>
    Public Function ObtenerEpigrafeTrabajo() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterEpigrafeTrabajo
        ds.Tables.Add()

        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of the first table through the working-heading
    ''' adapter. Any exception, including a concurrency conflict raised by the original-value WHERE
    ''' clause, becomes a message box and a False result.
    ''' </summary>
    Public Function GuardarEpigrafeTrabajo(ByVal ds As DataSet) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterEpigrafeTrabajo
        Try
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_EPIGRAFES_TRABAJO, keyed on CD_EPIGRAFE. DS_EPIGRAFE,
    ''' LG_CALCULADO and NU_NIVEL are matched null-safely on update and delete.
    ''' </summary>
    Private Function GetAdapterEpigrafeTrabajo() As OleDbDataAdapter
        Dim dataadapter As New OleDbDataAdapter

        'Crear comando Select
        Dim Select_Command As New OleDbCommand
        ' The four selected columns define the DataTable schema that Fill produces. They must keep
        ' these names so the parameter source columns resolve.
        Select_Command.CommandText = "SELECT CD_EPIGRAFE, DS_EPIGRAFE, LG_CALCULADO, " & _
                                     "NU_NIVEL FROM PATCD_EPIGRAFES_TRABAJO"
        Select_Command.Connection = Me.conn

        'Crear comando Insert
        Dim Insert_Command As New OleDbCommand
        Insert_Command.CommandText = "INSERT INTO PATCD_EPIGRAFES_TRABAJO(CD_EPIGRAFE, DS_EPIGRAFE, " & _
                                     "LG_CALCULADO, NU_NIVEL) VALUES (?, ?, ?, ?)"
        Insert_Command.Connection = Me.conn

        Insert_Command.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        Insert_Command.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 100, "DS_EPIGRAFE"))
        ' LG_CALCULADO and NU_NIVEL are both sent as SmallInt, so their DataTable values must fit
        ' a 16-bit integer, -32768 to 32767, to be sent as this type.
        Insert_Command.Parameters.Add(New OleDbParameter("LG_CALCULADO", OleDbType.SmallInt, 0, "LG_CALCULADO"))
        Insert_Command.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))

        'Crear comando Update
        Dim Update_Command As New OleDbCommand
        ' There are eleven markers in total. Example: editing only NU_NIVEL from 2 to 3 sends SET
        ' NU_NIVEL = 3 while the WHERE clause still requires NU_NIVEL = 2. If another user already
        ' changed that value, the UPDATE affects no row and the save reports a concurrency error.
        Update_Command.CommandText = "UPDATE PATCD_EPIGRAFES_TRABAJO SET CD_EPIGRAFE = ?, " & _
                                     "DS_EPIGRAFE = ?, LG_CALCULADO = ?, NU_NIVEL = ? WHERE (CD_EPIGRAFE = ?) AND (DS_EPIGRAFE = ? OR ? IS NULL " & _
                                     "AND DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL) AND (NU_NIVEL = ? OR ? IS NULL " & _
                                     "AND NU_NIVEL IS NULL)"
        Update_Command.Connection = Me.conn

        Update_Command.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        Update_Command.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 100, "DS_EPIGRAFE"))
        Update_Command.Parameters.Add(New OleDbParameter("LG_CALCULADO", OleDbType.SmallInt, 0, "LG_CALCULADO"))
        Update_Command.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))
        ' Parameters from here read DataRowVersion.Original. CD_EPIGRAFE appears once because the
        ' key is compared with a plain equals and has no null branch.
        Update_Command.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 5, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_EPIGRAFE", OleDbType.VarWChar, 100, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_EPIGRAFE", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_DS_EPIGRAFE1", OleDbType.VarWChar, 100, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_EPIGRAFE", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_LG_CALCULADO", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "LG_CALCULADO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_LG_CALCULADO1", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "LG_CALCULADO", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        Update_Command.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))

        'Crear comando Delete
        Dim Delete_Command As New OleDbCommand
        ' This is the same seven-marker WHERE clause as the UPDATE, so a deleted row is removed
        ' only if every column still holds the value it had when loaded.
        Delete_Command.CommandText = "DELETE FROM PATCD_EPIGRAFES_TRABAJO WHERE (CD_EPIGRAFE = ?) AND (DS_EPIGRAFE = ? OR ? IS NULL AND " & _
                                     "DS_EPIGRAFE IS NULL) AND (LG_CALCULADO = ? OR ? IS NULL AND LG_CALCULADO IS NULL) AND (NU_NIVEL = ? OR ? IS NULL " & _
                                     "AND NU_NIVEL IS NULL)"
        Delete_Command.Connection = Me.conn

        ' As in the UPDATE, the original key comes first, and then each nullable column is added
        ' twice in the order its markers appear.
        Delete_Command.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 5, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                       Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_EPIGRAFE", OleDbType.VarWChar, 100, _
                                        ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                        Byte), "DS_EPIGRAFE", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_DS_EPIGRAFE1", OleDbType.VarWChar, 100, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "DS_EPIGRAFE", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_LG_CALCULADO", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "LG_CALCULADO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_LG_CALCULADO1", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "LG_CALCULADO", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, _
                                      ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                      Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        Delete_Command.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, _
                                       ParameterDirection.Input, False, CType(0, Byte), CType(0, _
                                       Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))

        ' Attaching all four commands lets one Update call handle inserts, updates and deletes in
        ' a single pass over the table's rows.
        dataadapter.SelectCommand = Select_Command
        dataadapter.InsertCommand = Insert_Command
        dataadapter.UpdateCommand = Update_Command
        dataadapter.DeleteCommand = Delete_Command
        Return dataadapter


    End Function

#End Region
#Region "Epígrafes calculados"

    ''' <summary>
    ''' Loads rows through GetAdapterEpigrafeCalculado into the only table of a new DataSet. Which
    ''' table and columns are read is decided by that adapter's SelectCommand.
    ''' </summary>
    Public Function ObtenerEpigrafeCalculado() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterEpigrafeCalculado
        ds.Tables.Add()

        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves the first table of the DataSet through the adapter from GetAdapterEpigrafeCalculado.
    ''' If Update throws, it shows the error text and returns False.
    ''' </summary>
    Public Function GuardarEpigrafeCalculado(ByVal ds As DataSet) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterEpigrafeCalculado
        Try
            ' As in the other save functions, the row states in Tables(0) decide which of the
            ' adapter's commands run, and Unchanged rows are skipped.
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function


#End Region
#End Region

End Class

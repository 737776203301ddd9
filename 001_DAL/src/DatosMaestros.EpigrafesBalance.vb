' Builds OleDb data adapters for two epigraph tables and for the balances-per-request-type table,
' and uses them to read rows into DataSets and write DataSet changes back. Each public Obtener
' method builds a fresh adapter, adds an empty table and fills it. Each Guardar method builds the
' same adapter and lets DataAdapter.Update send added, modified and deleted rows through its
' INSERT, UPDATE and DELETE commands. All of these commands run on the class-level connection
' conn. UPDATE and DELETE locate rows by the Original version of the row values, so saved rows
' should come from a fill and keep their row state until saved.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL
Partial Public Class DatosMaestros

#Region "Epigrafes Calculado"
    '''<summary>
    ''' Obtiene un adapter del objeto OleDbDataAdapter con las sentencias Transact-SQL necesarias para realizar las
    ''' operaciones de consulta, inserción, modificación y borrado de filas en la tabla PATCD_EPIGRAFES_CALCULADO.
    '''</summary>
    '''<returns>OleDbDataAdapter</returns>
    '''<remarks>Este método requiere de la existencia de una variable a nivel de clase de nombre conn
    ''' del tipo OleDbConnection que esté abierta y apunte a la base de datos correcta.
    '''</remarks>
    Private Function GetAdapterEpigrafeCalculado() As OleDbDataAdapter
        ' The four commands are wired to the adapter only at the end. Each parameter list must
        ' follow the order of the ? placeholders in its SQL, because OleDb binds parameters by
        ' position, not by name.
        Dim da As New OleDbDataAdapter
        Dim sqlSELECT As New OleDbCommand
        Dim sqlINSERT As New OleDbCommand
        Dim sqlUPDATE As New OleDbCommand
        Dim sqlDELETE As New OleDbCommand
        ' The SELECT has no WHERE, so a fill through this adapter loads every row of the table.
        sqlSELECT.CommandText = "SELECT CD_CODEPIGRAFE, CD_CONTADOR, CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, LG_ACTIVO" & _
        " FROM PATCD_EPIGRAFES_CALCULADO"
        sqlSELECT.Connection = conn
        sqlINSERT.CommandText = "INSERT INTO PATCD_EPIGRAFES_CALCULADO(CD_CODEPIGRAFE, CD_CONTADOR, CD_EPIGRAFE, " & _
        "CD_MODELO, CD_PLANTILLA, LG_ACTIVO) VALUES (?, ?, ?, ?, ?, ?)"
        sqlINSERT.Connection = conn
        ' Each insert parameter takes the current value of the DataRow column it names. VarWChar
        ' sizes cap the text sent; the 0 size on Integer and SmallInt does not matter for those
        ' fixed-length types.
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_CODEPIGRAFE", OleDbType.VarWChar, 10, "CD_CODEPIGRAFE"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_CONTADOR", OleDbType.Integer, 0, "CD_CONTADOR"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        sqlINSERT.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        ' SET writes the row's current values, while the WHERE compares every column with the
        ' value originally read. If any of them changed in the database since the fill, no row
        ' matches, and DataAdapter.Update raises a concurrency error instead of overwriting.
        sqlUPDATE.CommandText = "UPDATE PATCD_EPIGRAFES_CALCULADO SET CD_CODEPIGRAFE = ?, CD_CONTADOR = ?, CD_EPIGRAFE" & _
        " = ?, CD_MODELO = ?, CD_PLANTILLA = ?, LG_ACTIVO = ? WHERE (CD_CONTADOR = ?) AND (CD_EPIGRAFE = ?) AND " & _
        "(CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (CD_CODEPIGRAFE = ? OR ? IS NULL AND CD_" & _
        "CODEPIGRAFE IS NULL)"
        sqlUPDATE.Connection = conn
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_CODEPIGRAFE", OleDbType.VarWChar, 10, "CD_CODEPIGRAFE"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_CONTADOR", OleDbType.Integer, 0, "CD_CONTADOR"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        ' Original-version parameters fill the WHERE placeholders in their textual order:
        ' contador, epigrafe, modelo, plantilla, activo, then the code twice.
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CONTADOR", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        ' CD_CODEPIGRAFE uses two placeholders fed by the same Original value, because NULL = NULL
        ' is not true in SQL. If the code was read as null, the equality fails but "? IS NULL AND
        ' CD_CODEPIGRAFE IS NULL" matches. If it was read as a non-null value, the equality
        ' matches.
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        ' DELETE reuses the UPDATE's WHERE, so a deleted DataRow removes the database row only
        ' while it still holds the values originally read.
        sqlDELETE.CommandText = "DELETE FROM PATCD_EPIGRAFES_CALCULADO WHERE (CD_CONTADOR = ?) AND (CD_EPIGRAFE = ?)" & _
        " AND (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (CD_CODEPIGRAFE = ? OR ? IS NULL AND" & _
        " CD_CODEPIGRAFE IS NULL)"
        sqlDELETE.Connection = conn
        ' Only Original versions can be bound here, since a deleted DataRow keeps no current
        ' values.
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CONTADOR", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        da.SelectCommand = sqlSELECT
        da.InsertCommand = sqlINSERT
        da.UpdateCommand = sqlUPDATE
        da.DeleteCommand = sqlDELETE
        ' Nothing has run yet; the commands execute only when the caller calls Fill or Update.
        Return (da)
    End Function

#End Region

#Region "Epigrafes Balance"

    '''<summary>
    ''' Obtiene los epígrafes del balance
    ''' </summary>
    '''<returns>DataSet con los distintos epígrafes del balance</returns>
    Public Function ObtenerEpigrafesBalance() As DataSet
        Dim da As OleDbDataAdapter
        Dim objds As New DataSet()
        da = New OleDbDataAdapter()

        ' The adapter comes from GetAdapterEpigrafesBalance, whose SELECT has no filter, so the
        ' whole table is read.
        da = GetAdapterEpigrafesBalance()

        ' Tables.Add() creates an empty table with a default name. Fill then builds its columns
        ' from the SELECT result, so the DataSet ends up with one table holding the seven selected
        ' columns.
        objds.Tables.Add()

        ' Fill opens conn if it is closed and closes it again afterwards. An already open
        ' connection is left open.
        da.Fill(objds.Tables(0))

        Return objds

    End Function

    ''' <summary>
    ''' Almacena los epígrafes del balanace
    ''' </summary>
    ''' <param name="ds">Dataset con los epígrafes a almacenar</param>
    ''' <returns>Boolean</returns>
    Public Function GuardarEpigrafesBalance(ByVal ds As DataSet) As Boolean

        Dim da As OleDbDataAdapter
        Dim res As Boolean = False
        da = New OleDbDataAdapter()

        ' The adapter must be the same as the one used for reading, so the column names mapped by
        ' the parameters match the filled table.
        da = GetAdapterEpigrafesBalance()

        ' Any failure inside the Try is caught, including a null ds or a DataSet with no tables.
        ' The message is shown in a message box and the method returns False.
        Try

            ' Only the first table is saved. Update walks its rows, running INSERT for Added,
            ' UPDATE for Modified and DELETE for Deleted rows, and accepts each row it writes. It
            ' stops at the first failing row, so earlier rows stay written and accepted even
            ' though the result is False.
            da.Update(ds, ds.Tables(0).TableName)

            ' True only means Update completed without an exception.
            res = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Builds the adapter shared by ObtenerEpigrafesBalance and GuardarEpigrafesBalance. Reading
    ''' and writing use the same seven columns, so a filled table can be saved back as is.
    ''' </summary>
    Private Function GetAdapterEpigrafesBalance() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim sqlSELECT As New OleDbCommand
        Dim sqlINSERT As New OleDbCommand
        Dim sqlUPDATE As New OleDbCommand
        Dim sqlDELETE As New OleDbCommand

        ' Instanciar objeto OleDbCommand para la operación SELECT.
        sqlSELECT.CommandText = "SELECT CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, " & _
        "DS_EPIGRAFE, LG_ACTIVO, NU_NIVEL, TX_CUENTAS " & _
        "FROM PATCD_EPIGRAFES_BALANCE"
        sqlSELECT.Connection = conn

        ' Instanciar objeto OleDbCommand para la operación INSERT.
        sqlINSERT.CommandText = "INSERT INTO " & _
        "PATCD_EPIGRAFES_BALANCE(CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, DS_EPIGRAFE, " & _
        "LG_ACTIVO, NU_NIVEL, TX_CUENTAS) VALUES (?, ?, ?, ?, ?, ?, ?)"
        sqlINSERT.Connection = conn
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        sqlINSERT.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        ' DS_EPIGRAFE has size 0, so its length is taken from each value passed. TX_CUENTAS is
        ' limited to 200 characters and CD_MODELO to 6.
        sqlINSERT.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 0, "DS_EPIGRAFE"))
        sqlINSERT.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        sqlINSERT.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))
        sqlINSERT.Parameters.Add(New OleDbParameter("TX_CUENTAS", OleDbType.VarWChar, 200, "TX_CUENTAS"))

        ' Instanciar objeto OleDbCommand para la operación UPDATE.
        sqlUPDATE.CommandText = "UPDATE PATCD_EPIGRAFES_BALANCE SET CD_EPIGRAFE = ?, " & _
        "CD_MODELO = ?, CD_PLANTILLA = ?, DS_EPIGRAFE = ?, LG_ACTIVO = ?, NU_NIVEL = ?, " & _
        "TX_CUENTAS = ? WHERE (CD_EPIGRAFE = ?) AND (CD_MODELO = ?) AND (CD_PLANTILLA " & _
        "= ?) AND (LG_ACTIVO = ?) AND (NU_NIVEL = ? OR ? IS NULL AND NU_NIVEL IS NULL) " & _
        "AND (TX_CUENTAS = ? OR ? IS NULL AND TX_CUENTAS IS NULL)"
        ' DS_EPIGRAFE is not in the WHERE, so a description changed elsewhere since the fill does
        ' not stop this update. A change in any other column does stop it.
        sqlUPDATE.Connection = conn

        ' The seven SET parameters come first, in SET order, followed by the Original values for
        ' the WHERE in its order.
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 0, "DS_EPIGRAFE"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("TX_CUENTAS", OleDbType.VarWChar, 200, "TX_CUENTAS"))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        ' NU_NIVEL and TX_CUENTAS may be null, so each gets two Original parameters for its "= ?
        ' OR ? IS NULL" pair. For example, a level read as null matches through "NU_NIVEL IS
        ' NULL", while a level read as 2 matches through "NU_NIVEL = 2".
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))

        ' Instanciar objeto OleDbCommand para la operación DELETE.
        sqlDELETE.CommandText = "DELETE FROM PATCD_EPIGRAFES_BALANCE WHERE (CD_EPIGRAFE = ?) AND (CD_MODELO = ?) " & _
        "AND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (NU_NIVEL = ? OR ? IS NULL AND NU_NIVEL IS NULL) AND " & _
        "(TX_CUENTAS = ? OR ? IS NULL AND TX_CUENTAS IS NULL)"
        sqlDELETE.Connection = conn

        ' DELETE binds the same eight Original values in the same order as the UPDATE's WHERE.
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))

        ' Mapear los comandos al objeto Adapter.
        da.SelectCommand = sqlSELECT
        ' Update picks among these three commands by row state; SelectCommand is used only by
        ' Fill.
        da.InsertCommand = sqlINSERT
        da.UpdateCommand = sqlUPDATE
        da.DeleteCommand = sqlDELETE

        Return (da)

    End Function

#End Region

#Region "Balances Tipo Solicitud"

    ''' <summary>
    ''' Devuelve un OleDbDataAdapter con los balances para el tipo de solicitud y decreto indicado
    ''' </summary>
    Private Function GetAdapterBalanceTipoSolicitud(ByVal cd_tipo_solicitud As Integer, _
    ByVal cd_decreto As Integer, ByVal fechaAltaSolicitud As Date) As OleDbDataAdapter

        ' Unlike the epigraph adapters, this SELECT is filtered by request type, decree and a
        ' reference date. The write commands match rows only by ID_BALANCE_TIPO_SOL.
        Dim da As New OleDbDataAdapter
        Dim selCmdText As String
        Dim sqlSELECT As New OleDbCommand
        Dim sqlINSERT As New OleDbCommand
        Dim sqlUPDATE As New OleDbCommand
        Dim sqlDELETE As New OleDbCommand

        ' Only the three write commands are passed to AsignarTransaccion; the SELECT is not.
        AsignarTransaccion(sqlINSERT, sqlUPDATE, sqlDELETE)
        ' Instanciar objeto OleDbCommand para la operación SELECT.
        sqlSELECT.CommandText = "SELECT CD_DECRETO, CD_MODELO, CD_PLANTILLA, " & _
        "CD_TIPO_SOLICITUD, FH_CREACION, FH_DEROGACION, ID_BALANCE_TIPO_SOL, " & _
        "NU_ORDEN, TX_DESCRIPCION FROM PATCR_BALANCES_TIPO_SOLICITUD" & vbCr & _
        " WHERE CD_TIPO_SOLICITUD=IDSOLICITUD" & vbCr
        ' Builds the reference date as month/day/year text. Month and day are padded to two digits
        ' and the year is not: month 3 and day 5 give "03/05/" followed by the year. The text is
        ' placed between # marks below, forming a date literal in month/day/year order.
        selCmdText = fechaAltaSolicitud.Month.ToString.PadLeft(2, "0"c) & "/" & _
        fechaAltaSolicitud.Day.ToString.PadLeft(2, "0"c) & "/" & _
        fechaAltaSolicitud.Year.ToString
        ' CDDECRETO, like IDSOLICITUD above, is not a column of the table and is left for a
        ' parameter to fill.
        sqlSELECT.CommandText = sqlSELECT.CommandText & "AND CD_DECRETO=CDDECRETO" & vbCr
        ' Keeps only balances in force on the reference date. A row qualifies when it was created
        ' on or before that date and is either not revoked or revoked on or after it, with both
        ' bounds inclusive.
        sqlSELECT.CommandText = sqlSELECT.CommandText & "    AND FH_CREACION<=#" & selCmdText & _
        "# AND  (FH_DEROGACION Is Null OR FH_DEROGACION>=#" & selCmdText & "#) "
        ' Rows come back sorted by NU_ORDEN, so callers receive them in their display order.
        sqlSELECT.CommandText = sqlSELECT.CommandText & " ORDER BY NU_ORDEN"
        sqlSELECT.Connection = conn
        ' These two parameters fill IDSOLICITUD and CDDECRETO by position, request type first and
        ' decree second. Their names are not matched against the SQL text.
        sqlSELECT.Parameters.Add(New OleDbParameter("IDSOLICITUD", cd_tipo_solicitud))
        sqlSELECT.Parameters.Add(New OleDbParameter("CD_DECRETO", cd_decreto))

        ' The INSERT writes ID_BALANCE_TIPO_SOL too, so a new row must already carry its id value.
        sqlINSERT.CommandText = "INSERT INTO PATCR_BALANCES_TIPO_SOLICITUD(CD_DECRETO, CD_MODELO, CD_PLANTILLA, " & _
        "CD_TIPO_SOLICITUD, FH_CREACION, FH_DEROGACION, ID_BALANCE_TIPO_SOL, NU_ORDEN, TX_DESCRIPCION) " & _
        "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        sqlINSERT.Connection = conn
        ' The WHERE checks only the id, so an update overwrites the row whatever its other columns
        ' hold now.
        sqlUPDATE.CommandText = "UPDATE PATCR_BALANCES_TIPO_SOLICITUD SET CD_DECRETO = ?, CD_MODELO = ?, CD_PLANTILLA = ?, " & _
        "CD_TIPO_SOLICITUD = ?, FH_CREACION = ?, FH_DEROGACION = ?, ID_BALANCE_TIPO_SOL = ?, NU_ORDEN = ?, TX_DESCRIPCION = ? " & _
        "WHERE (ID_BALANCE_TIPO_SOL = ?)"
        sqlUPDATE.Connection = conn
        ' INSERT and UPDATE list the nine columns in the same order, so one loop adds identical
        ' parameter sets to both. The UPDATE then gets one more parameter for its WHERE.
        For Each cmd As OleDbCommand In New OleDbCommand() {sqlINSERT, sqlUPDATE}
            cmd.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.Integer, 0, "CD_DECRETO"))
            cmd.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
            cmd.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
            cmd.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
            cmd.Parameters.Add(New OleDbParameter("FH_CREACION", OleDbType.DBDate, 0, "FH_CREACION"))
            cmd.Parameters.Add(New OleDbParameter("FH_DEROGACION", OleDbType.DBDate, 0, "FH_DEROGACION"))
            cmd.Parameters.Add(New OleDbParameter("ID_BALANCE_TIPO_SOL", OleDbType.Integer, 0, "ID_BALANCE_TIPO_SOL"))
            cmd.Parameters.Add(New OleDbParameter("NU_ORDEN", OleDbType.Integer, 0, "NU_ORDEN"))
            cmd.Parameters.Add(New OleDbParameter("TX_DESCRIPCION", OleDbType.VarWChar, 0, "TX_DESCRIPCION"))
        Next
        ' The id is matched by its Original value, so a row whose id was edited in the DataSet is
        ' still found under its stored id.
        sqlUPDATE.Parameters.Add(New OleDbParameter("Original_ID_BALANCE_TIPO_SOL", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_BALANCE_TIPO_SOL", System.Data.DataRowVersion.Original, Nothing))
        sqlDELETE.CommandText = "DELETE FROM PATCR_BALANCES_TIPO_SOLICITUD WHERE (ID_BALANCE_TIPO_SOL = ?)"
        sqlDELETE.Connection = conn
        ' DELETE needs only the original id.
        sqlDELETE.Parameters.Add(New OleDbParameter("Original_ID_BALANCE_TIPO_SOL", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_BALANCE_TIPO_SOL", System.Data.DataRowVersion.Original, Nothing))

        ' Mapear los comandos al objeto Adapter.
        da.SelectCommand = sqlSELECT
        da.InsertCommand = sqlINSERT
        da.UpdateCommand = sqlUPDATE
        da.DeleteCommand = sqlDELETE

        Return (da)
    End Function

    ''' <summary>
    ''' Almacena los balances por tipo de solicitud
    ''' </summary>
    ''' <param name="ds">Dataset con los balances a almacenar</param>
    ''' <returns>Boolean</returns>
    Public Function GuardarBalanceTipoSolicitud(ByVal ds As DataSet) As Boolean
        Dim da As OleDbDataAdapter
        Dim res As Boolean = False
        da = New OleDbDataAdapter()

        ' Update runs only the INSERT, UPDATE and DELETE commands, so the filter arguments reach
        ' only the unused SELECT. Nothing for a Date parameter is its minimum value, and it is
        ' formatted there without error.
        da = GetAdapterBalanceTipoSolicitud(0, 0, Nothing)

        Try

            ' As in GuardarEpigrafesBalance, rows before a failing one stay written. The error is
            ' shown in a message box and False is returned.
            da.Update(ds, ds.Tables(0).TableName)

            res = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return res
    End Function


    ''' <summary>
    ''' Returns the balances of one request type and decree that are in force on fecha, sorted by
    ''' NU_ORDEN, filled into a new dsBalanceTipoSolicitud.
    ''' </summary>
    Public Function ObtenerBalanceTipoSolicitud(ByVal cd_tipo_solicitud As Integer, _
    ByVal cd_decreto As Integer, ByVal fecha As Date) As dsBalanceTipoSolicitud
        Dim da As OleDbDataAdapter
        Dim objds As New dsBalanceTipoSolicitud
        da = New OleDbDataAdapter()
        ' The three arguments are built into the SELECT here, so the filter is fixed for this
        ' adapter.
        da = GetAdapterBalanceTipoSolicitud(cd_tipo_solicitud, cd_decreto, fecha)
        objds.Tables.Add()
        ' Fill loads the rows into the table at index 0 of objds.
        da.Fill(objds.Tables(0))
        Return objds
    End Function

#End Region

End Class

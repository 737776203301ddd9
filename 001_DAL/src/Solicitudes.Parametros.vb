' Reads and saves several tables through OleDb data adapters: balance headings, calculated
' headings, the CIF/EMISOR parameter table and requests. Each private builder creates a fresh
' adapter whose commands all use the class's shared conn connection. The public Obtener methods
' fill a dataset from a builder's select, and the Guardar methods push the dataset's first table
' back with DataAdapter.Update. They return True, or show the exception message in a message box
' and return False. Update and delete commands match rows on original column values, so a row
' changed in the database since it was read is not overwritten. ObtieneSiguienteId derives the
' next request id from the highest stored one.
Imports System.Data.OleDb
Imports BOL

Partial Public Class Solicitudes

#Region " Web Form Designer Generated Code "

    ''' <summary>
    ''' Builds the adapter for PATCD_EPIGRAFES_CALCULADO. The select reads every row with no filter,
    ''' and the insert, update and delete commands take their values from DataRow columns, so a
    ''' single Update call can apply all pending changes of a table with these columns.
    ''' </summary>
    Private Function GetAdapterEpigrafeCalculado() As OleDbDataAdapter
        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        '
        'SqlSelectCommand1
        '
        Dim SqlSelectCommand1 As OleDbCommand = New OleDbCommand
        SqlSelectCommand1.CommandText = "SELECT CD_CODEPIGRAFE, CD_CONTADOR, CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, LG_AC" & _
        "TIVO FROM PATCD_EPIGRAFES_CALCULADO"

        SqlSelectCommand1.Connection = conn
        '
        'SqlInsertCommand1
        '
        Dim SqlInsertCommand1 As OleDbCommand = New OleDbCommand
        ' OLE DB binds ? markers by position, not by name, so the order of the Parameters.Add
        ' calls below must follow the column order in this text exactly; the parameter names are
        ' only labels.
        SqlInsertCommand1.CommandText = "INSERT INTO PATCD_EPIGRAFES_CALCULADO(CD_CODEPIGRAFE, CD_CONTADOR, CD_EPIGRAFE, CD_M" & _
        "ODELO, CD_PLANTILLA, LG_ACTIVO) VALUES (?, ?, ?, ?, ?, ?)"

        SqlInsertCommand1.Connection = conn
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_CODEPIGRAFE", OleDbType.VarWChar, 10, "CD_CODEPIGRAFE"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_CONTADOR", OleDbType.Integer, 0, "CD_CONTADOR"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        '
        'SqlUpdateCommand1
        '
        Dim SqlUpdateCommand1 As OleDbCommand = New OleDbCommand
        ' The WHERE repeats every column with its value as originally read. If another user
        ' changed or deleted the row, zero rows are affected and the adapter raises a concurrency
        ' exception. AND binds tighter than OR, so the last test reads CD_CODEPIGRAFE = ? OR (? IS
        ' NULL AND CD_CODEPIGRAFE IS NULL), letting a null original match a null column.
        SqlUpdateCommand1.CommandText = "UPDATE PATCD_EPIGRAFES_CALCULADO SET CD_CODEPIGRAFE = ?, CD_CONTADOR = ?, CD_EPIGR" & _
        "AFE = ?, CD_MODELO = ?, CD_PLANTILLA = ?, LG_ACTIVO = ? WHERE (CD_CONTADOR = ?) " & _
        "AND (CD_EPIGRAFE = ?) AND (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (LG_ACTIVO " & _
        "= ?) AND (CD_CODEPIGRAFE = ? OR ? IS NULL AND CD_CODEPIGRAFE IS NULL)"

        SqlUpdateCommand1.Connection = conn
        ' These six bind the row's current values and fill the SET list, in the same order as the
        ' markers after SET.
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_CODEPIGRAFE", OleDbType.VarWChar, 10, "CD_CODEPIGRAFE"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_CONTADOR", OleDbType.Integer, 0, "CD_CONTADOR"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        ' From here on, parameters read DataRowVersion.Original and fill the WHERE markers in
        ' order: CD_CONTADOR, CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, LG_ACTIVO, then CD_CODEPIGRAFE
        ' twice.
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CONTADOR", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        ' The null-tolerant test uses two markers, so a second parameter carries the same original
        ' CD_CODEPIGRAFE. Dropping it would leave the last marker unbound.
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        '
        'SqlDeleteCommand1
        '
        Dim SqlDeleteCommand1 As OleDbCommand = New OleDbCommand
        ' Deletes use the same original-value match as the update. A row modified elsewhere after
        ' it was read is not deleted, and Update reports the mismatch as an exception.
        SqlDeleteCommand1.CommandText = "DELETE FROM PATCD_EPIGRAFES_CALCULADO WHERE (CD_CONTADOR = ?) AND (CD_EPIGRAFE =" & _
        " ?) AND (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (CD_CODEP" & _
        "IGRAFE = ? OR ? IS NULL AND CD_CODEPIGRAFE IS NULL)"

        SqlDeleteCommand1.Connection = conn
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CONTADOR", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_CODEPIGRAFE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CODEPIGRAFE", DataRowVersion.Original, Nothing))
        AsignarTransaccion(SqlSelectCommand1)
        AsignarTransaccion(SqlInsertCommand1, SqlUpdateCommand1, SqlDeleteCommand1)
        '
        'da
        '
        da.SelectCommand = SqlSelectCommand1
        da.InsertCommand = SqlInsertCommand1
        da.UpdateCommand = SqlUpdateCommand1
        da.DeleteCommand = SqlDeleteCommand1

        Return da
    End Function

#End Region

#Region "EpigrafesBalance"
    ''' <summary>
    ''' Returns all balance heading rows in an untyped DataSet. ds.Tables.Add() creates the empty
    ''' target table, and Fill adds the columns in the order the select lists them, then the rows.
    ''' </summary>
    Public Function ObtenerEpigrafesBalance() As DataSet
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafesBalance()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Writes back the inserted, modified and deleted rows of the dataset's first table. The rows
    ''' need their RowState and original values, so the dataset is expected to be the one returned
    ''' by ObtenerEpigrafesBalance after editing.
    ''' </summary>
    Public Function GuardarEpigrafesBalance(ByVal ds As DataSet) As Boolean
        Dim da As OleDbDataAdapter
        Dim bOK As Boolean = False
        da = New OleDbDataAdapter
        da = GetAdapterEpigrafesBalance()
        Try
            ' Rows are sent one at a time. If a later row fails, the rows already written stay
            ' written and the method still returns False.
            da.Update(ds, ds.Tables(0).TableName)
            bOK = True
        Catch ex As Exception
            ' Any error, including a concurrency mismatch, is shown to the user and swallowed
            ' here; the caller sees only False.
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        Return bOK
    End Function
    ''' <summary>
    ''' Builds the adapter for PATCD_EPIGRAFES_BALANCE with the same positional parameter pattern as
    ''' the calculated headings adapter.
    ''' </summary>
    Private Function GetAdapterEpigrafesBalance() As OleDbDataAdapter
        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        '
        'SqlSelectCommand1
        '
        Dim SqlSelectCommand1 As OleDbCommand = New OleDbCommand
        SqlSelectCommand1.CommandText = "SELECT CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, DS_EPIGRAFE, LG_ACTIVO, NU_NIVEL, TX" & _
        "_CUENTAS FROM PATCD_EPIGRAFES_BALANCE"

        SqlSelectCommand1.Connection = conn
        '
        'SqlInsertCommand1
        '
        Dim SqlInsertCommand1 As OleDbCommand = New OleDbCommand
        SqlInsertCommand1.CommandText = "INSERT INTO PATCD_EPIGRAFES_BALANCE(CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, DS_EPIGR" & _
        "AFE, LG_ACTIVO, NU_NIVEL, TX_CUENTAS) VALUES (?, ?, ?, ?, ?, ?, ?)"

        SqlInsertCommand1.Connection = conn
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        ' A size of 0 leaves the parameter length unset, so the length of each value is used.
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 0, "DS_EPIGRAFE"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))
        SqlInsertCommand1.Parameters.Add(New OleDbParameter("TX_CUENTAS", OleDbType.VarWChar, 200, "TX_CUENTAS"))
        '
        'SqlUpdateCommand1
        '
        Dim SqlUpdateCommand1 As OleDbCommand = New OleDbCommand
        ' DS_EPIGRAFE is in the SET list but not in the WHERE, so a concurrent change to the
        ' description alone does not block this update. NU_NIVEL and TX_CUENTAS are the columns
        ' compared with the null-tolerant form, so each needs two original parameters.
        SqlUpdateCommand1.CommandText = "UPDATE PATCD_EPIGRAFES_BALANCE SET CD_EPIGRAFE = ?, CD_MODELO = ?, CD_PLANTILLA =" & _
        " ?, DS_EPIGRAFE = ?, LG_ACTIVO = ?, NU_NIVEL = ?, TX_CUENTAS = ? WHERE (CD_EPIGRA" & _
        "FE = ?) AND (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (NU_N" & _
        "IVEL = ? OR ? IS NULL AND NU_NIVEL IS NULL) AND (TX_CUENTAS = ? OR ? IS NULL AND" & _
        " TX_CUENTAS IS NULL)"

        SqlUpdateCommand1.Connection = conn
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("DS_EPIGRAFE", OleDbType.VarWChar, 0, "DS_EPIGRAFE"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("NU_NIVEL", OleDbType.SmallInt, 0, "NU_NIVEL"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("TX_CUENTAS", OleDbType.VarWChar, 200, "TX_CUENTAS"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        ' NU_NIVEL1 and TX_CUENTAS1 supply the second marker of each null-tolerant pair. Keep each
        ' pair adjacent, as the WHERE text expects.
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        '
        'SqlDeleteCommand1
        '
        Dim SqlDeleteCommand1 As OleDbCommand = New OleDbCommand
        SqlDeleteCommand1.CommandText = "DELETE FROM PATCD_EPIGRAFES_BALANCE WHERE (CD_EPIGRAFE = ?) AND (CD_MODELO = ?) A" & _
        "ND (CD_PLANTILLA = ?) AND (LG_ACTIVO = ?) AND (NU_NIVEL = ? OR ? IS NULL AND NU_N" & _
        "IVEL IS NULL) AND (TX_CUENTAS = ? OR ? IS NULL AND TX_CUENTAS IS NULL)"

        SqlDeleteCommand1.Connection = conn
        ' Delete parameters follow the WHERE order, with the same duplicated pairs for NU_NIVEL
        ' and TX_CUENTAS.
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_NU_NIVEL", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_NU_NIVEL1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_NIVEL", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_TX_CUENTAS1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CUENTAS", DataRowVersion.Original, Nothing))
        '
        'da
        '
        da.SelectCommand = SqlSelectCommand1
        da.InsertCommand = SqlInsertCommand1
        da.UpdateCommand = SqlUpdateCommand1
        da.DeleteCommand = SqlDeleteCommand1

        Return da
    End Function
#End Region

#Region "Parametros"
    ''' <summary>
    ''' Loads the CIF and EMISOR rows. Passing two empty strings makes the insert command bind to
    ''' row columns, although Fill only runs the select.
    ''' </summary>
    Public Function ObtenerParametros() As dsRegistro
        Dim da As OleDbDataAdapter
        Dim ds As New dsRegistro
        da = New OleDbDataAdapter
        da = GetAdapterParametros("", "")
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' When both emisor and cif are non-empty, every row inserted by this call gets those two fixed
    ''' values instead of its own column values. Updates and deletes always use the row's values.
    ''' </summary>
    Public Function GuardarParametros(ByVal ds As dsRegistro, Optional ByVal emisor As String = "", Optional ByVal cif As String = "") As Boolean
        Dim da As OleDbDataAdapter
        Dim bOK As Boolean = False
        da = New OleDbDataAdapter
        da = GetAdapterParametros(emisor, cif)
        Try
            da.Update(ds, ds.Tables(0).TableName)
            bOK = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        Return bOK
    End Function
    Private Function GetAdapterParametros(ByVal emisor As String, ByVal cif As String) As OleDbDataAdapter
        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        '
        'SELECT
        '
        Dim cmdSel As OleDbCommand = New OleDbCommand
        cmdSel.CommandText = "SELECT CIF, EMISOR FROM PATC_PARAMETROS"
        cmdSel.Connection = conn
        '
        'INSERT
        '
        Dim cmdIns As OleDbCommand = New OleDbCommand
        cmdIns.CommandText = "INSERT INTO PATC_PARAMETROS(CIF, EMISOR) VALUES (?, ?)"
        cmdIns.Connection = conn
        ' VB And evaluates both sides, and both strings must be non-empty for the fixed-value
        ' branch. For example, cif "X" with emisor "" falls to the column-bound branch.
        If cif <> "" And emisor <> "" Then
            ' These parameters carry a value and no source column, so the adapter never replaces
            ' them from the row being inserted.
            cmdIns.Parameters.Add(New OleDbParameter("CIF", cif))
            cmdIns.Parameters.Add(New OleDbParameter("EMISOR", emisor))
        Else
            ' Column-bound parameters: CIF is limited to 10 characters and EMISOR to 6.
            cmdIns.Parameters.Add(New OleDbParameter("CIF", OleDbType.VarWChar, 10, "CIF"))
            cmdIns.Parameters.Add(New OleDbParameter("EMISOR", OleDbType.VarWChar, 6, "EMISOR"))
        End If
        '
        'UPDATE
        '
        Dim SqlUpdateCommand1 As OleDbCommand = New OleDbCommand
        ' Rows are located by original EMISOR and CIF using plain equality, with no null-tolerant
        ' form.
        SqlUpdateCommand1.CommandText = "UPDATE PATC_PARAMETROS SET CIF = ?, EMISOR = ? WHERE (EMISOR = ?) AND (CIF = ?)"

        SqlUpdateCommand1.Connection = conn
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("CIF", OleDbType.VarWChar, 10, "CIF"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("EMISOR", OleDbType.VarWChar, 6, "EMISOR"))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_EMISOR", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EMISOR", DataRowVersion.Original, Nothing))
        SqlUpdateCommand1.Parameters.Add(New OleDbParameter("Original_CIF", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CIF", DataRowVersion.Original, Nothing))
        '
        'DELETE
        '
        Dim SqlDeleteCommand1 As OleDbCommand = New OleDbCommand
        SqlDeleteCommand1.CommandText = "DELETE FROM PATC_PARAMETROS WHERE (EMISOR = ?) AND (CIF = ?)"

        SqlDeleteCommand1.Connection = conn
        ' The two original values, in the order of the WHERE: EMISOR first, then CIF.
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_EMISOR", OleDbType.VarWChar, 6, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EMISOR", DataRowVersion.Original, Nothing))
        SqlDeleteCommand1.Parameters.Add(New OleDbParameter("Original_CIF", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CIF", DataRowVersion.Original, Nothing))
        '
        'da
        '
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        da.UpdateCommand = SqlUpdateCommand1
        da.DeleteCommand = SqlDeleteCommand1

        Return da
    End Function
#End Region

#Region "Solicitudes"
    ''' <summary>
    ''' Computes the next request id as the highest stored ID_SOLICITUD plus one, or 1 when the
    ''' table is empty. If the query fails, it shows the message and returns 0, which callers can
    ''' use to detect the failure.
    ''' </summary>
    Public Function ObtieneSiguienteId() As Integer
        Dim id As Integer = 0
        Try
            Dim da As New OleDbDataAdapter
            Dim cmdSel As OleDbCommand = New OleDbCommand
            ' Every id is loaded in descending order, and only the first row is read, because that
            ' row holds the maximum.
            cmdSel.CommandText = "SELECT ID_SOLICITUD FROM PATCD_SOLICITUDES ORDER BY ID_SOLICITUD DESC"
            cmdSel.Connection = conn
            AsignarTransaccion(cmdSel)
            da.SelectCommand = cmdSel
            Dim dsSolicitud As New DataSet
            da.Fill(dsSolicitud)
            If dsSolicitud.Tables(0).Rows.Count = 0 Then
                id = 1
            Else
                ' For stored ids 4, 9 and 2, the sorted rows are 9, 4, 2, so the result is 9 + 1 =
                ' 10. The cell is an Object, so the addition is resolved at run time before CInt
                ' converts the result.
                id = CInt(dsSolicitud.Tables(0).Rows(0)("ID_SOLICITUD") + 1)
            End If
        Catch ex As Exception
            ' id keeps its initial 0 on this path.
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return id
    End Function

    ''' <summary>
    ''' tipo, idSolicitud and bAlegacion go to GetAdapterSolicitud, which builds the query. No table
    ''' is added first, so Fill relies on dsSolicitudes already holding a table at index 0.
    ''' </summary>
    Public Function ObtenerSolicitudes(ByVal tipo As Integer, Optional ByVal idSolicitud As Integer = 0, Optional ByVal bAlegacion As Boolean = False) As dsSolicitudes
        Dim da As OleDbDataAdapter
        Dim ds As New dsSolicitudes
        da = New OleDbDataAdapter
        da = GetAdapterSolicitud(tipo, idSolicitud, bAlegacion)
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Only tipo is forwarded. The write commands come from the same builder used for reading, with
    ''' idSolicitud fixed at 0 and bAlegacion at False.
    ''' </summary>
    Public Function GuardarSolicitudes(ByVal tipo As Integer, ByVal ds As dsSolicitudes) As Boolean
        Dim da As OleDbDataAdapter
        Dim bOK As Boolean = False
        da = GetAdapterSolicitud(tipo, 0, False)
        Try
            ' Failure behaves as in the other Guardar methods: rows sent before the error stay
            ' written, the message is shown, and False is returned.
            da.Update(ds, ds.Tables(0).TableName)
            bOK = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        Return bOK
    End Function

    ''' <summary>
    ''' Fills an untyped dataset for one request id. There is no Try block, so any exception from
    ''' the builder or Fill reaches the caller, unlike in the Guardar methods.
    ''' </summary>
    Public Function ObtenerSolicitudWord(ByVal idSolicitud As Integer) As DataSet
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter
        ds.Tables.Add()
        da = New OleDbDataAdapter
        da = GetAdapterSolicitudWord(idSolicitud)
        da.Fill(ds.Tables(0))
        Return ds
    End Function

#End Region

End Class

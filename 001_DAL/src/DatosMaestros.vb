Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class DatosMaestros

    ''' <summary>
    ''' Shared by every command built in this class; all adapters and queries run on this one
    ''' connection object and none of them opens or closes it explicitly, relying on Fill and Update
    ''' to open a closed connection for the call and close it again afterwards.
    ''' </summary>
    Private conn As OleDbConnection

    ''' <summary>
    ''' The connection comes from a new Conexion instance, so each DatosMaestros object gets
    ''' whatever connection that instance exposes; nothing here changes its connection string or
    ''' state.
    ''' </summary>
    Public Sub New()
        Dim oConn As New Conexion()
        conn = oConn.conn
    End Sub

#Region " Municipios del Azucar "

    ''' <summary>
    ''' Builds a fresh adapter on each call, with all four commands for PATC_MUNICIPIOS_AZUCAR, so
    ''' that ObtenerMunicipiosAzucar can read the table and GuardarMunicipiosAzucar can write back a
    ''' DataSet that has the same columns.
    ''' </summary>
    Private Function GetAdapterMunicipioAzucar() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter

        'Comando de selección de registros
        Dim sqlSelect As New OleDbCommand
        'Comando de inserción de registros
        Dim sqlInsert As New OleDbCommand
        'Comando de actualización de registros
        Dim sqlUpdate As New OleDbCommand
        'Comando de borrado de registros
        Dim sqlDelete As New OleDbCommand

        'Seleccion
        sqlSelect.CommandText = "SELECT D_VALOR, N_VALOR, D_DESC " & _
                                "FROM PATC_MUNICIPIOS_AZUCAR " & _
                                "ORDER BY D_VALOR"
        ' Rows come back sorted by D_VALOR, which is also the column the update and delete
        ' statements use to find a row.
        sqlSelect.Connection = conn


        'Insercion
        sqlInsert.CommandText = "INSERT INTO PATC_MUNICIPIOS_AZUCAR(D_DESC, D_VALOR, N_VALOR) VALUES (?, ?, ?)"
        sqlInsert.Connection = conn
        ' OLE DB binds ? markers by position, not by name, so parameters must be added in the same
        ' order as the markers appear in the SQL text; here D_DESC, D_VALOR, N_VALOR, matching the
        ' column list of the INSERT.
        sqlInsert.Parameters.Add(New OleDbParameter("D_DESC", OleDbType.VarWChar, 50, "D_DESC"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_VALOR", OleDbType.VarWChar, 50, "D_VALOR"))
        ' N_VALOR travels as a 16-bit integer, so values outside -32768 to 32767 in the DataRow
        ' cannot be sent.
        sqlInsert.Parameters.Add(New OleDbParameter("N_VALOR", OleDbType.SmallInt, 0, "N_VALOR"))

        'Actualización
        sqlUpdate.CommandText = "UPDATE PATC_MUNICIPIOS_AZUCAR SET D_DESC = ?, D_VALOR = ?, N_VALOR = ? WHERE (D_VALOR = ?) AND (D_DESC = ? OR ? IS NULL AND D_DESC IS NULL) AND (N_VALOR = ? OR ? IS NULL AND N_VALOR IS NULL)"
        sqlUpdate.Connection = conn

        ' These three parameters use the short constructor, so they read the Current version of
        ' each row, which is the edited value written by SET.
        sqlUpdate.Parameters.Add(New OleDbParameter("D_DESC", OleDbType.VarWChar, 50, "D_DESC"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_VALOR", OleDbType.VarWChar, 50, "D_VALOR"))
        sqlUpdate.Parameters.Add(New OleDbParameter("N_VALOR", OleDbType.SmallInt, 0, "N_VALOR"))

        ' The remaining parameters read the Original version, meaning the values as they were
        ' loaded. D_VALOR is only compared with "=", so a row whose original D_VALOR was null can
        ' never be matched by this WHERE clause.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_VALOR", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_VALOR", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column needs two parameters because its ? appears twice. Example: original
        ' D_DESC null gives "D_DESC = NULL", which is never true, but "NULL IS NULL AND D_DESC IS
        ' NULL" matches; a non-null original matches through the equality instead.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_DESC", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_DESC", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_DESC1", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_DESC", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_N_VALOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "N_VALOR", System.Data.DataRowVersion.Original, Nothing))
        ' Eight parameters in total, which is three for SET, then the D_VALOR key, then the pairs
        ' for D_DESC and N_VALOR, in the same order as the eight ? markers. If another user
        ' changed the row since it was loaded, no row matches and the adapter reports a
        ' concurrency error.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_N_VALOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "N_VALOR", System.Data.DataRowVersion.Original, Nothing))

        'Borrado
        sqlDelete.CommandText = "DELETE FROM PATC_MUNICIPIOS_AZUCAR WHERE (D_VALOR = ?) AND (D_DESC = ? OR ? IS NULL AND D_DESC IS NULL) AND (N_VALOR = ? OR ? IS NULL AND N_VALOR IS NULL)"
        ' The delete statement repeats the update's WHERE clause, so it takes the same five
        ' Original parameters in the same order and removes a row only if it is unchanged since
        ' loading.
        sqlDelete.Connection = conn
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_VALOR", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_VALOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_DESC", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_DESC", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_DESC1", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_DESC", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_N_VALOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "N_VALOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_N_VALOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "N_VALOR", System.Data.DataRowVersion.Original, Nothing))

        ' Update picks one of these commands per row by its RowState: Added rows go to the insert,
        ' Modified rows to the update, and Deleted rows to the delete.
        da.SelectCommand = sqlSelect
        da.InsertCommand = sqlInsert
        da.UpdateCommand = sqlUpdate
        da.DeleteCommand = sqlDelete

        Return da
    End Function

    ''' <summary>
    ''' Fill without a table name creates a table called "Table" inside the new DataSet, holding the
    ''' three selected columns; the caller edits this DataSet and passes it back to
    ''' GuardarMunicipiosAzucar.
    ''' </summary>
    Public Function ObtenerMunicipiosAzucar() As DataSet
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        da = New OleDbDataAdapter
        ' The adapter actually used is the one returned here, configured with the SELECT above.
        da = GetAdapterMunicipioAzucar()

        da.Fill(ds)

        Return ds

    End Function

    ''' <summary>
    ''' Returns True only when every pending change in the first table was written; any exception
    ''' becomes a message box and a False result, so callers must check the return value rather than
    ''' expect an exception.
    ''' </summary>
    Public Function GuardarMunicipiosAzucar(ByVal ds As DataSet) As Boolean
        Dim da As OleDbDataAdapter
        Dim guardado As Boolean = False

        da = New OleDbDataAdapter
        da = GetAdapterMunicipioAzucar()

        Try
            ' The first table's name is passed as the source table, so with the default mapping
            ' the rows written are those of Tables(0). No transaction wraps the call, so on
            ' failure rows already sent stay written in the database.
            da.Update(ds, ds.Tables(0).TableName) 'actualizar la tabla en la base de datos
            guardado = True
        Catch ex As Exception
            ' A concurrency mismatch, a constraint violation or a value that does not fit all end
            ' up here; the message is shown to the user directly from this data layer.
            MessageBox.Show(ex.Message)
        End Try

        Return guardado

    End Function


#End Region

    ''' <summary>
    ''' Returns the rows of GRIA_MATERIAS in a dsMaterias instance. Only the SELECT command of the
    ''' adapter is used here.
    ''' </summary>
    Public Function ObtenerMateria() As dsMaterias

        Dim da As OleDbDataAdapter
        Dim ds As New dsMaterias

        da = New OleDbDataAdapter

        da = GetAdapterMateria()

        ' A new, unnamed table is appended and then the table at index 0 is filled; that is the
        ' new table only when dsMaterias starts with no tables of its own.
        ds.Tables.Add()

        da.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Builds the four commands for GRIA_MATERIAS on the shared connection. C_MATERIA acts as the
    ''' row key; the other seven columns are checked for optimistic concurrency.
    ''' </summary>
    Private Function GetAdapterMateria() As OleDbDataAdapter

        Dim da As New OleDbDataAdapter

        'Comando de selección de registros
        Dim sqlSelect As New OleDbCommand
        'Comando de inserción de registros
        Dim sqlInsert As New OleDbCommand
        'Comando de actualización de registros
        Dim sqlUpdate As New OleDbCommand
        'Comando de borrado de registros
        Dim sqlDelete As New OleDbCommand


        'Seleccion
        sqlSelect.CommandText = "SELECT C_MATERIA, D_MATERIA, D_MATERIA_ING, DS_CALIDAD_CERTIFICADA, ID_SECTOR, " & _
                                "ID_TIPO_PRODUCTO, L_CALIDAD_CERTIFICADA, U_MEDIDA " & _
                                "FROM GRIA_MATERIAS"
        ' There is no ORDER BY, so the row order is whatever the database returns.
        sqlSelect.Connection = conn


        'Insercion
        sqlInsert.CommandText = "INSERT INTO GRIA_MATERIAS(C_MATERIA, D_MATERIA, D_MATERIA_ING, DS_CALIDAD_CERTIFICADA, " & _
                                "ID_SECTOR, ID_TIPO_PRODUCTO, L_CALIDAD_CERTIFICADA, " & _
                                "U_MEDIDA) " & _
                                "VALUES (?, ?, ?, ?, ?, ?, ?, ?)"

        sqlInsert.Connection = conn
        ' Insert parameters follow the column list of the INSERT one for one, C_MATERIA through
        ' U_MEDIDA, eight in all.
        sqlInsert.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.Integer, 0, "C_MATERIA"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_MATERIA", OleDbType.VarWChar, 150, "D_MATERIA"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_MATERIA_ING", OleDbType.VarWChar, 150, "D_MATERIA_ING"))
        sqlInsert.Parameters.Add(New OleDbParameter("DS_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 150, "DS_CALIDAD_CERTIFICADA"))
        sqlInsert.Parameters.Add(New OleDbParameter("ID_SECTOR", oledbtype.SMALLINT, 0, "ID_SECTOR"))
        sqlInsert.Parameters.Add(New OleDbParameter("ID_TIPO_PRODUCTO", OleDbType.Integer, 0, "ID_TIPO_PRODUCTO"))
        ' L_CALIDAD_CERTIFICADA is declared as a single character, while the description columns
        ' allow 150 and U_MEDIDA 20.
        sqlInsert.Parameters.Add(New OleDbParameter("L_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 1, "L_CALIDAD_CERTIFICADA"))
        sqlInsert.Parameters.Add(New OleDbParameter("U_MEDIDA", OleDbType.VarWChar, 20, "U_MEDIDA"))

        'Actualización
        sqlUpdate.CommandText = "UPDATE GRIA_MATERIAS SET C_MATERIA = ?, D_MATERIA = ?, D_MATERIA_ING = ?, " & _
                                "DS_CALIDAD_CERTIFICADA = ?, ID_SECTOR = ?, " & _
                                "ID_TIPO_PRODUCTO = ?, L_CALIDAD_CERTIFICADA = ?, " & _
                                "U_MEDIDA = ? " & _
                                "WHERE (C_MATERIA = ?) AND (DS_CALIDAD_CERTIFICADA = ? OR ? IS NULL AND DS_CALIDAD_CERTIFICADA IS NULL) " & _
                                "AND (D_MATERIA = ? OR ? IS NULL AND D_MATERIA IS NULL) " & _
                                "AND (D_MATERIA_ING = ? OR ? IS NULL AND D_MATERIA_ING IS NULL) " & _
                                "AND (ID_SECTOR = ? OR ? IS NULL AND ID_SECTOR IS NULL) " & _
                                "AND (ID_TIPO_PRODUCTO = ? OR ? IS NULL AND ID_TIPO_PRODUCTO IS NULL) " & _
                                "AND (L_CALIDAD_CERTIFICADA = ? OR ? IS NULL AND L_CALIDAD_CERTIFICADA IS NULL) " & _
                                "AND (U_MEDIDA = ? OR ? IS NULL AND U_MEDIDA IS NULL)"


        ' The update needs 23 parameters: eight Current values for SET, the Original C_MATERIA,
        ' and a pair of Original values for each of the seven nullable columns, added in the order
        ' the columns appear in the WHERE clause, not in SELECT order.
        sqlUpdate.Connection = conn

        sqlUpdate.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.Integer, 0, "C_MATERIA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_MATERIA", OleDbType.VarWChar, 150, "D_MATERIA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_MATERIA_ING", OleDbType.VarWChar, 150, "D_MATERIA_ING"))
        sqlUpdate.Parameters.Add(New OleDbParameter("DS_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 150, "DS_CALIDAD_CERTIFICADA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("ID_SECTOR", oledbtype.SMALLINT, 0, "ID_SECTOR"))
        sqlUpdate.Parameters.Add(New OleDbParameter("ID_TIPO_PRODUCTO", OleDbType.Integer, 0, "ID_TIPO_PRODUCTO"))
        sqlUpdate.Parameters.Add(New OleDbParameter("L_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 1, "L_CALIDAD_CERTIFICADA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("U_MEDIDA", OleDbType.VarWChar, 20, "U_MEDIDA"))
        ' C_MATERIA is compared by equality only, so changing it in the DataRow still finds the
        ' row through its Original value and then writes the new key through SET.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        ' From here on the parameters come in pairs per column, first for "= ?" and then for "? IS
        ' NULL", so that a column that was null when loaded still matches.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_DS_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_DS_CALIDAD_CERTIFICADA1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MATERIA", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MATERIA1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MATERIA_ING", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA_ING", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MATERIA_ING1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA_ING", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_ID_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_ID_SECTOR1", OleDbType.SmallINT, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_ID_TIPO_PRODUCTO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_TIPO_PRODUCTO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_ID_TIPO_PRODUCTO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_TIPO_PRODUCTO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_L_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_L_CALIDAD_CERTIFICADA1", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_U_MEDIDA", OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "U_MEDIDA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_U_MEDIDA1", OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "U_MEDIDA", System.Data.DataRowVersion.Original, Nothing))

        'Borrado
        sqlDelete.CommandText = "DELETE FROM GRIA_MATERIAS " & _
                                "WHERE (C_MATERIA = ?) AND (DS_CALIDAD_CERTIFICADA = ? OR ? IS NULL AND DS_CALIDAD_CERTIFICADA IS NULL) " & _
                                "AND (D_MATERIA = ? OR ? IS NULL AND D_MATERIA IS NULL) " & _
                                "AND (D_MATERIA_ING = ? OR ? IS NULL AND D_MATERIA_ING IS NULL) " & _
                                "AND (ID_SECTOR = ? OR ? IS NULL AND ID_SECTOR IS NULL) " & _
                                "AND (ID_TIPO_PRODUCTO = ? OR ? IS NULL AND ID_TIPO_PRODUCTO IS NULL) " & _
                                "AND (L_CALIDAD_CERTIFICADA = ? OR ? IS NULL AND L_CALIDAD_CERTIFICADA IS NULL) " & _
                                "AND (U_MEDIDA = ? OR ? IS NULL AND U_MEDIDA IS NULL)"

        ' Deleting reuses the update's WHERE clause, so it takes the same 15 Original parameters
        ' in the same order, the key first and then seven pairs.
        sqlDelete.Connection = conn
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_DS_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_DS_CALIDAD_CERTIFICADA1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MATERIA", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MATERIA1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MATERIA_ING", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA_ING", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MATERIA_ING1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MATERIA_ING", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_ID_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_ID_SECTOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_ID_TIPO_PRODUCTO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_TIPO_PRODUCTO", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_ID_TIPO_PRODUCTO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_TIPO_PRODUCTO", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_L_CALIDAD_CERTIFICADA", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_L_CALIDAD_CERTIFICADA1", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_CALIDAD_CERTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_U_MEDIDA", OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "U_MEDIDA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_U_MEDIDA1", OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "U_MEDIDA", System.Data.DataRowVersion.Original, Nothing))

        ' As with the other adapters, which command runs for a row depends on its RowState when
        ' Update is called.
        da.SelectCommand = sqlSelect
        da.InsertCommand = sqlInsert
        da.UpdateCommand = sqlUpdate
        da.DeleteCommand = sqlDelete

        Return da
    End Function

    ''' <summary>
    ''' Generic read: the column list, the table name and an optional filter are all given as SQL
    ''' text by the caller, and the result is placed in the first table of a new DataSet.
    ''' </summary>
    Public Function ObtenerDato(ByVal tabla As String, ByVal campo As String, ByVal sqlWhere As String) As DataSet

        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        da = New OleDbDataAdapter
        Dim cmd As New OleDbCommand
        ' The caller's text is placed into the statement as-is, so each argument must be a
        ' complete SQL fragment, including any quoting. Example: campo "D_VALOR, D_DESC", tabla
        ' "PATC_MUNICIPIOS_AZUCAR", sqlWhere "N_VALOR = 3" gives SELECT D_VALOR, D_DESC FROM
        ' PATC_MUNICIPIOS_AZUCAR WHERE N_VALOR = 3.
        cmd.CommandText = "SELECT  " & campo & " FROM " & tabla
        ' VB string comparison treats Nothing like "", so a Nothing filter also leaves out the
        ' WHERE clause and returns every row.
        If sqlWhere <> "" Then
            cmd.CommandText &= " WHERE " & sqlWhere
        End If
        cmd.Connection = conn
        da.SelectCommand = cmd

        ' The DataSet is new, so the table added here is the one at index 0 that Fill loads.
        ds.Tables.Add()

        da.Fill(ds.Tables(0))

        Return ds

    End Function


    ''' <summary>
    ''' Returns the rows of PATC_VALORES_DOMINIO for one domain, with N_DOM, D_VALOR, D_DESC and
    ''' ESTADO, in a single-table DataSet.
    ''' </summary>
    Public Function ObtenerCombo(ByVal dominio As String) As DataSet

        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        da = New OleDbDataAdapter

        da = GetAdapterCombo(dominio)

        ds.Tables.Add()

        da.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Builds a read-only adapter; only the SELECT command is set, so this adapter cannot be used
    ''' to save changes.
    ''' </summary>
    Private Function GetAdapterCombo(ByVal dominio As String) As OleDbDataAdapter

        Dim da As New OleDbDataAdapter

        Dim cmdCombo As New OleDbCommand
        cmdCombo.CommandText = "SELECT N_DOM, D_VALOR, D_DESC, ESTADO FROM PATC_VALORES_DOMINIO WHERE (N_DOM=?)"
        ' For this one domain the rows are ordered by D_VALOR converted to an integer, with the
        ' conversion done by the database engine. Example: values "9" and "10" sort as 9, 10
        ' rather than the text order "10", "9". Other domains get no ORDER BY.
        If dominio = "PATC_DECRETOS" Then
            cmdCombo.CommandText &= " ORDER BY CInt(D_VALOR)"
        End If
        cmdCombo.Connection = conn
        ' The domain name is passed as a parameter instead of being joined into the SQL, and its
        ' OLE DB type is inferred from the string value.
        cmdCombo.Parameters.Add(New OleDbParameter("N_DOM", CObj(dominio)))

        da.SelectCommand = cmdCombo

        Return da
    End Function

    ''' <summary>
    ''' Returns the whole DIPA_CNAE table in the first table of a new DataSet; only the adapter's
    ''' SELECT command runs here.
    ''' </summary>
    Public Function ObtenerCNAE() As DataSet

        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        da = New OleDbDataAdapter

        da = GetAdapterCNAE()

        ds.Tables.Add()

        da.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Builds the four commands for DIPA_CNAE, keyed by C_CNAE, with C_SECTOR and D_CNAE checked
    ''' for optimistic concurrency on update and delete.
    ''' </summary>
    Private Function GetAdapterCNAE() As OleDbDataAdapter

        Dim da As New OleDbDataAdapter

        'Comando de selección de registros
        Dim sqlSelect As New OleDbCommand
        'Comando de inserción de registros
        Dim sqlInsert As New OleDbCommand
        'Comando de actualización de registros
        Dim sqlUpdate As New OleDbCommand
        'Comando de borrado de registros
        Dim sqlDelete As New OleDbCommand


        'Seleccion
        sqlSelect.CommandText = "SELECT C_CNAE, C_SECTOR, D_CNAE " & _
                                "FROM DIPA_CNAE ORDER BY C_CNAE"
        ' C_CNAE is a text column, so the ordering is by text and not by number.
        sqlSelect.Connection = conn


        'Insercion
        sqlInsert.CommandText = "INSERT INTO DIPA_CNAE(C_CNAE, C_SECTOR, D_CNAE) " & _
                                "VALUES (?, ?, ?)"

        sqlInsert.Connection = conn
        ' C_CNAE is declared with five characters and D_CNAE with 100; C_SECTOR travels as a
        ' 16-bit integer.
        sqlInsert.Parameters.Add(New OleDbParameter("C_CNAE", OleDbType.VarWChar, 5, "C_CNAE"))
        sqlInsert.Parameters.Add(New OleDbParameter("C_SECTOR", OleDbType.SmallInt, 0, "C_SECTOR"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_CNAE", OleDbType.VarWChar, 100, "D_CNAE"))

        'Actualización
        sqlUpdate.CommandText = "UPDATE DIPA_CNAE SET C_CNAE = ?, C_SECTOR = ?, D_CNAE = ? " & _
                                "WHERE (C_CNAE = ?) AND (C_SECTOR = ? OR ? IS NULL AND C_SECTOR IS NULL) " & _
                                "AND (D_CNAE = ? OR ? IS NULL AND D_CNAE IS NULL)"


        ' The update takes eight parameters in marker order: three Current values for SET, the
        ' Original C_CNAE key, then two Original C_SECTOR and two Original D_CNAE for the
        ' null-aware comparisons.
        sqlUpdate.Connection = conn

        sqlUpdate.Parameters.Add(New OleDbParameter("C_CNAE", OleDbType.VarWChar, 5, "C_CNAE"))
        sqlUpdate.Parameters.Add(New OleDbParameter("C_SECTOR", OleDbType.SmallInt, 0, "C_SECTOR"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_CNAE", OleDbType.VarWChar, 100, "D_CNAE"))
        ' The key is matched only by equality against its Original value, so an edited C_CNAE is
        ' still written through SET.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_CNAE", OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_CNAE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_SECTOR1", OleDbType.SmallINT, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_CNAE", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_CNAE", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_CNAE1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_CNAE", System.Data.DataRowVersion.Original, Nothing))

        'Borrado
        sqlDelete.CommandText = "DELETE FROM DIPA_CNAE " & _
                                "WHERE (C_CNAE = ?) AND (C_SECTOR = ? OR ? IS NULL AND C_SECTOR IS NULL) " & _
                                "AND (D_CNAE = ? OR ? IS NULL AND D_CNAE IS NULL)"
        ' The delete needs five Original parameters, the key and then the two pairs, in the order
        ' of the ? markers in its WHERE clause.
        sqlDelete.Connection = conn
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_CNAE", OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_CNAE", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_SECTOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_CNAE", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_CNAE", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_CNAE1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_CNAE", System.Data.DataRowVersion.Original, Nothing))

        ' Only ObtenerCNAE uses this adapter here, and only for Fill, so the insert, update and
        ' delete commands run only if some caller passes this adapter to Update.
        da.SelectCommand = sqlSelect
        da.InsertCommand = sqlInsert
        da.UpdateCommand = sqlUpdate
        da.DeleteCommand = sqlDelete

        Return da
    End Function


End Class

' Moves rows between six PATC* database tables and typed datasets from BOL, using OleDb data
' adapters that all share the connection Me.conn. Each region pairs a public Obtener method, which
' fills table index 0 of a new dataset, with a Guardar method that pushes that table's pending
' changes back. Both methods get their adapter from a private GetAdapter builder, which builds a
' new adapter on every call. Five builders set only select and insert commands, so their Guardar
' methods can only save added rows; the holders adapter also has update and delete commands that
' check original values. For the general-info and holder tables, the columns read depend on the
' first digit of Version, and save failures are shown in a message box and returned as False
' instead of being thrown.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Migracion

#Region "Declarativas"
    ''' <summary>
    ''' Loads every row of PATCR_DECLARATIVAS_SOLICITUD, with no filter, into table index 0 of a new
    ''' dsDeclarativas; exceptions from Fill are not caught here and reach the caller.
    ''' </summary>
    Public Function ObtenerDatosDeclarativas() As BOL.dsDeclarativas
        Dim ds As New BOL.dsDeclarativas
        Dim da As New OleDb.OleDbDataAdapter
        ' The adapter created on the line above is replaced at once, so only the configured
        ' adapter from GetAdapterDatosDeclarativas is used.
        da = GetAdapterDatosDeclarativas()
        ' Adding a table makes sure Tables(0) exists even if the dataset defines none; Add appends
        ' at the end, so if the typed dataset already has tables, index 0 stays its first one and
        ' the added table stays empty.
        ds.Tables.Add()
        ' Fill opens Me.conn if it is closed and returns it to its earlier state afterwards; it
        ' creates columns from the query when the target table has none.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Returns True only when Update finishes without an exception; any error gives False after the
    ''' message is shown.
    ''' </summary>
    Public Function GuardarDatosDeclarativas(ByVal ds As BOL.dsDeclarativas) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter
        da = GetAdapterDatosDeclarativas()
        Try
            ' Rows in Added state run the insert command. This adapter has no update or delete
            ' command, so a modified or deleted row makes Update throw, and the Catch turns that
            ' into False. Rows sent before the failing one stay written.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            ' The exception is shown to the user and not rethrown, so callers only see the Boolean
            ' result.
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Returns a new adapter on each call, bound to Me.conn, with only SelectCommand and
    ''' InsertCommand set.
    ''' </summary>
    Private Function GetAdapterDatosDeclarativas() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        ' vbCr only separates the column list from FROM; the space after it would do the same.
        cmdSelect.CommandText = "SELECT ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA" & _
                                vbCr & " FROM PATCR_DECLARATIVAS_SOLICITUD"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD(" & _
                                "ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA) VALUES (?, ?, ?)"
        cmdInsert.Connection = Me.conn
        ' OleDb binds the ? markers by position, not by name, so parameters must be added in the
        ' same order as the columns in the INSERT list. Each SourceColumn names the DataTable
        ' column the value is read from, and size 0 has no effect on fixed-size types such as
        ' Integer.
        cmdInsert.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function
#End Region

#Region "Parámetros"
    ''' <summary>
    ''' Same fill pattern as the declaratives, reading the CIF and EMISOR columns of PATC_PARAMETROS
    ''' into table index 0 of a new dsRegistro.
    ''' </summary>
    Public Function ObtenerParametros() As BOL.dsRegistro
        Dim ds As New BOL.dsRegistro
        Dim da As New OleDb.OleDbDataAdapter
        da = GetAdapterParametros()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Public Function GuardarParametros(ByVal ds As BOL.dsRegistro) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter
        da = GetAdapterParametros()
        Try
            ' Only added rows can be saved; a modified or deleted row has no command to run, so
            ' Update throws, the message is shown and False is returned.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Builds a select over the two columns and a two-parameter insert; no update or delete command
    ''' is set.
    ''' </summary>
    Private Function GetAdapterParametros() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        cmdSelect.CommandText = "SELECT CIF, EMISOR FROM PATC_PARAMETROS"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATC_PARAMETROS(CIF, EMISOR) VALUES (?, ?)"
        cmdInsert.Connection = Me.conn
        ' Sizes 10 and 6 set the declared character lengths of the CIF and EMISOR values; the
        ' order CIF then EMISOR matches the two ? markers.
        cmdInsert.Parameters.Add(New OleDbParameter("CIF", OleDbType.VarWChar, 10, "CIF"))
        cmdInsert.Parameters.Add(New OleDbParameter("EMISOR", OleDbType.VarWChar, 6, "EMISOR"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function
#End Region

#Region "Info General"
    ''' <summary>
    ''' Fills table index 0 of a new dsInfoGeneral using one of two adapters, chosen by the first
    ''' digit of Version.
    ''' </summary>
    Public Function ObtenerInfoGeneral() As BOL.dsInfoGeneral
        Dim ds As New BOL.dsInfoGeneral
        Dim da As New OleDb.OleDbDataAdapter

        ' The digit decides the query: for example, 3 selects GetAdapterInfoGeneral, while 4 or 5
        ' select GetAdapterInfoGeneral5, so 4 is the first value that reads TX_LOC_GEOGRAFICA from
        ' the table.
        Dim primerDigito As Integer = ObtenerPrimerDigitoVersion(Version)

        If primerDigito < 4 Then
            da = GetAdapterInfoGeneral()
        Else
            da = GetAdapterInfoGeneral5()
        End If

        ' Added so that Tables(0) exists before Fill, as in the other Obtener methods.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Pushes pending changes of table index 0 of the dataset to PATCD_INFO_GENERAL and reports
    ''' success as a Boolean.
    ''' </summary>
    Public Function GuardarInfoGeneral(ByVal ds As BOL.dsInfoGeneral) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter

        Dim primerDigito As Integer

        ' Both adapters have the same insert command, and Update uses only that command for added
        ' rows, so the columns written are the same whichever branch runs.
        If primerDigito < 4 Then
            da = GetAdapterInfoGeneral()
        Else
            da = GetAdapterInfoGeneral5()
        End If

        Try
            ' Only added rows are supported here as well; with no update or delete command, edited
            ' or removed rows end in the Catch and a False result.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Adapter variant used for a first digit below 4; its select does not read TX_LOC_GEOGRAFICA
    ''' from the table.
    ''' </summary>
    Private Function GetAdapterInfoGeneral() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        ' The doubled quotes in the VB string become a quoted literal aliased as
        ' TX_LOC_GEOGRAFICA, so the filled table gets the same nine column names as with
        ' GetAdapterInfoGeneral5.
        cmdSelect.CommandText = "SELECT C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, FH_COMIENZO_INVERSION, FH_FIN_INVERSION, " & _
                                        "ID_SOLICITUD, NU_AFILIADOS, TX_DESC_INVERSION, """" as TX_LOC_GEOGRAFICA " & _
                                 "FROM PATCD_INFO_GENERAL"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATCD_INFO_GENERAL(C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, " & _
                                                        "FH_COMIENZO_INVERSION, FH_FIN_INVERSION, ID_SOLICITUD, NU_AFILIADOS, " & _
                                                        "TX_DESC_INVERSION, TX_LOC_GEOGRAFICA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = Me.conn
        ' Nine parameters in the same order as the nine ? markers. The text sizes are 1, 5 and 4
        ' for the codes and 160 for TX_LOC_GEOGRAFICA; TX_DESC_INVERSION has size 0, so its length
        ' comes from the value.
        cmdInsert.Parameters.Add(New OleDbParameter("C_FORMA_JURIDICA", OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        cmdInsert.Parameters.Add(New OleDbParameter("CD_CNAE", OleDbType.VarWChar, 5, "CD_CNAE"))
        cmdInsert.Parameters.Add(New OleDbParameter("CD_CRAE", OleDbType.VarWChar, 4, "CD_CRAE"))
        ' DBDate parameters carry the start and end dates of the row as date values.
        cmdInsert.Parameters.Add(New OleDbParameter("FH_COMIENZO_INVERSION", OleDbType.DBDate, 0, "FH_COMIENZO_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("FH_FIN_INVERSION", OleDbType.DBDate, 0, "FH_FIN_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_AFILIADOS", OleDbType.Integer, 0, "NU_AFILIADOS"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_DESC_INVERSION", OleDbType.VarWChar, 0, "TX_DESC_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LOC_GEOGRAFICA", OleDbType.VarWChar, 160, "TX_LOC_GEOGRAFICA"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function

    ''' <summary>
    ''' Adapter variant used for a first digit of 4 or more; it differs from GetAdapterInfoGeneral
    ''' only in reading TX_LOC_GEOGRAFICA from the table.
    ''' </summary>
    Private Function GetAdapterInfoGeneral5() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        cmdSelect.CommandText = "SELECT C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, FH_COMIENZO_INVERSION, FH_FIN_INVERSION, " & _
                                        "ID_SOLICITUD, NU_AFILIADOS, TX_DESC_INVERSION, TX_LOC_GEOGRAFICA " & _
                                 "FROM PATCD_INFO_GENERAL"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATCD_INFO_GENERAL(C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, " & _
                                                        "FH_COMIENZO_INVERSION, FH_FIN_INVERSION, ID_SOLICITUD, NU_AFILIADOS, " & _
                                                        "TX_DESC_INVERSION, TX_LOC_GEOGRAFICA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = Me.conn
        cmdInsert.Parameters.Add(New OleDbParameter("C_FORMA_JURIDICA", OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        cmdInsert.Parameters.Add(New OleDbParameter("CD_CNAE", OleDbType.VarWChar, 5, "CD_CNAE"))
        cmdInsert.Parameters.Add(New OleDbParameter("CD_CRAE", OleDbType.VarWChar, 4, "CD_CRAE"))
        cmdInsert.Parameters.Add(New OleDbParameter("FH_COMIENZO_INVERSION", OleDbType.DBDate, 0, "FH_COMIENZO_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("FH_FIN_INVERSION", OleDbType.DBDate, 0, "FH_FIN_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_AFILIADOS", OleDbType.Integer, 0, "NU_AFILIADOS"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_DESC_INVERSION", OleDbType.VarWChar, 0, "TX_DESC_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LOC_GEOGRAFICA", OleDbType.VarWChar, 160, "TX_LOC_GEOGRAFICA"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function
#End Region

#Region "Artículo 14"
    ''' <summary>
    ''' Unlike the other Obtener methods, no table is added here, so dsArticulo14 must already
    ''' define a table at index 0; otherwise Tables(0) throws before any data is read.
    ''' </summary>
    Public Function ObtenerArticulo14() As BOL.dsArticulo14
        Dim ds As New BOL.dsArticulo14
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterArticulo14()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Public Function GuardarArticulo14(ByVal ds As BOL.dsArticulo14) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterArticulo14()
        Try
            ' As in the other insert-only adapters, only rows in Added state can be saved; any
            ' other pending change ends in the Catch.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function


    ''' <summary>
    ''' Builds a select and a ten-parameter insert for PATCD_ARTICULO_14; no update or delete
    ''' command is set.
    ''' </summary>
    Private Function GetAdapterArticulo14() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        cmdSelect.CommandText = "SELECT CD_LINEA_CUADRO, ID_SOLICITUD, LG_ECOLOGICO, NU_IMPORTE1, NU_IMPORTE2, " & _
                                                "NU_IMPORTE3, TX_OBJETO_GASTO, TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3 " & _
                                "FROM PATCD_ARTICULO_14"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATCD_ARTICULO_14(CD_LINEA_CUADRO, ID_SOLICITUD, LG_ECOLOGICO, " & _
                                                        "NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, TX_OBJETO_GASTO, TX_OFERENTE1, " & _
                                                        "TX_OFERENTE2, TX_OFERENTE3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = Me.conn
        ' Parameter order must follow the ten ? markers: two Integer keys, LG_ECOLOGICO as
        ' SmallInt, three Double amounts, then four text fields of up to 150 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", OleDbType.Integer, 0, "CD_LINEA_CUADRO"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE1", OleDbType.Double, 0, "NU_IMPORTE1"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE2", OleDbType.Double, 0, "NU_IMPORTE2"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE3", OleDbType.Double, 0, "NU_IMPORTE3"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 150, "TX_OBJETO_GASTO"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, 150, "TX_OFERENTE1"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, 150, "TX_OFERENTE2"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, 150, "TX_OFERENTE3"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function

#End Region

#Region "Titulares"
    ''' <summary>
    ''' Fills table index 0 of a new dsTitulares; whether NU_VOTOS is read depends on Version
    ''' through GetAdapterTitulares.
    ''' </summary>
    Public Function ObtenerTitulares() As BOL.dsTitulares
        Dim ds As New BOL.dsTitulares
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterTitulares()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Public Function GuardarTitulares(ByVal ds As BOL.dsTitulares) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterTitulares()
        Try
            ' This is the only Guardar method whose adapter has update and delete commands, so
            ' edited and deleted holder rows are written too. A concurrency mismatch also lands in
            ' the Catch.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function


    ''' <summary>
    ''' Builds all four commands for PATCD_TITULARES; the select changes with Version, while insert,
    ''' update and delete always include NU_VOTOS.
    ''' </summary>
    Private Function GetAdapterTitulares() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand

        ' flagSinVotos starts as False and is only set to True in the second branch below.
        Dim flagSinVotos As Boolean

        Dim primerDigito As Integer = ObtenerPrimerDigitoVersion(Version)

        ' An empty Version keeps NU_VOTOS in the query. A first digit below 6 drops it: for
        ' example, 5 reads four columns, while 6 or more leaves the flag False and reads all five.
        If Version = "" Then
            flagSinVotos = False
        ElseIf primerDigito < 6 Then
            flagSinVotos = True
        End If

        If flagSinVotos Then
            cmdSelect.CommandText = "SELECT CD_TITULAR, ID_SOLICITUD, NU_PORCENTAJE_PARTICIPA, TX_NOMBRE_TITULAR " & _
                                    "FROM PATCD_TITULARES"
        Else
            cmdSelect.CommandText = "SELECT CD_TITULAR, ID_SOLICITUD, NU_PORCENTAJE_PARTICIPA, NU_VOTOS, TX_NOMBRE_TITULAR " & _
                                        "FROM PATCD_TITULARES"
        End If
        cmdSelect.Connection = Me.conn

        ' The insert always writes NU_VOTOS, whichever select was chosen above.
        cmdInsert.CommandText = "INSERT INTO PATCD_TITULARES(" & _
                                                        "CD_TITULAR, ID_SOLICITUD, NU_PORCENTAJE_PARTICIPA, NU_VOTOS, TX_NOMBRE_TITULAR" & _
                                                       ") VALUES (?, ?, ?, ?, ?)"
        cmdInsert.Connection = Me.conn
        cmdInsert.Parameters.Add(New OleDbParameter("CD_TITULAR", OleDbType.Integer, 0, "CD_TITULAR"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_PARTICIPA", OleDbType.Double, 0, "NU_PORCENTAJE_PARTICIPA"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_VOTOS", OleDbType.Integer, 0, "NU_VOTOS"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NOMBRE_TITULAR", OleDbType.VarWChar, 150, "TX_NOMBRE_TITULAR"))

        ' The WHERE clause matches the row's original values, so the update applies only if the
        ' stored row still equals what was loaded. When no row matches, Update raises
        ' DBConcurrencyException, which GuardarTitulares reports and turns into False.
        cmdUpdate.CommandText = "UPDATE PATCD_TITULARES SET CD_TITULAR = ?, ID_SOLICITUD = ?, " & _
                                                        "NU_PORCENTAJE_PARTICIPA = ?, NU_VOTOS = ?, TX_NOMBRE_TITULAR = ? WHERE " & _
                                                            "(CD_TITULAR = ?) AND (ID_SOLICITUD = ?) AND (NU_PORCENTAJE_PARTICIPA = ? OR ? IS NULL AND NU_PORCENTAJE_PARTICIPA IS NULL) AND " & _
                                                            "(NU_VOTOS = ? OR ? IS NULL AND NU_VOTOS IS NULL) AND (TX_NOMBRE_TITULAR = ? OR ? IS NULL AND TX_NOMBRE_TITULAR IS NULL)"
        cmdUpdate.Connection = Me.conn
        ' The thirteen parameters follow the ? markers from left to right: five current values for
        ' SET, then the original CD_TITULAR and ID_SOLICITUD, then two copies each of the
        ' originals of the three nullable columns.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_TITULAR", OleDbType.Integer, 0, "CD_TITULAR"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_PARTICIPA", OleDbType.Double, 0, "NU_PORCENTAJE_PARTICIPA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_VOTOS", OleDbType.Integer, 0, "NU_VOTOS"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NOMBRE_TITULAR", OleDbType.VarWChar, 150, "TX_NOMBRE_TITULAR"))
        ' The long constructor marks the parameter as input and not nullable, with precision and
        ' scale 0. DataRowVersion.Original makes it read the value as loaded rather than as
        ' edited.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_TITULAR", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "CD_TITULAR", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA", OleDbType.Double, 0, ParameterDirection.Input, _
        False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", DataRowVersion.Original, Nothing))
        ' The copy ending in 1 feeds the ? IS NULL test of the same comparison, so it must follow
        ' its twin directly.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA1", OleDbType.Double, 0, ParameterDirection.Input, _
        False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_VOTOS", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "NU_VOTOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_VOTOS1", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "NU_VOTOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_TITULAR", OleDbType.VarWChar, 150, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_TITULAR1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", DataRowVersion.Original, Nothing))

        ' The delete uses the same original-value match as the update, so a row that was changed
        ' or removed in the database since loading deletes nothing and raises a concurrency error.
        cmdDelete.CommandText = "DELETE FROM PATCD_TITULARES WHERE (CD_TITULAR = ?) AND (ID_SOLICITUD = ?) AND " & _
                                            "(NU_PORCENTAJE_PARTICIPA = ? OR ? IS NULL AND NU_PORCENTAJE_PARTICIPA IS NULL) AND " & _
                                            "(NU_VOTOS = ? OR ? IS NULL AND NU_VOTOS IS NULL) AND (TX_NOMBRE_TITULAR = ? OR ? IS NULL AND TX_NOMBRE_TITULAR IS NULL)"
        cmdDelete.Connection = Me.conn
        ' Eight original-version parameters, in the order of the eight ? markers in the WHERE
        ' clause.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_TITULAR", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "CD_TITULAR", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA", OleDbType.Double, 0, ParameterDirection.Input, _
        False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA1", OleDbType.Double, 0, ParameterDirection.Input, _
        False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_VOTOS", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "NU_VOTOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_VOTOS1", OleDbType.Integer, 0, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "NU_VOTOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_TITULAR", OleDbType.VarWChar, 150, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_TITULAR1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", DataRowVersion.Original, Nothing))

        ' Setting all four commands lets Update handle added, modified and deleted rows of this
        ' table.
        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect
        da.DeleteCommand = cmdDelete
        da.UpdateCommand = cmdUpdate

        Return da
    End Function
#End Region

#Region "Distribuciones anuales"
    ''' <summary>
    ''' Fills table index 0 of a new dsDistAnual with every row of PATCD_DISTRIBUCIONES_ANUAL,
    ''' adding a table first so that index 0 exists.
    ''' </summary>
    Public Function ObtenerDistAnual() As BOL.dsDistAnual
        Dim ds As New BOL.dsDistAnual
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterDistAnual()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Public Function GuardarDistAnual(ByVal ds As BOL.dsDistAnual) As Boolean
        Dim bResult As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter

        da = GetAdapterDistAnual()
        Try
            ' Only added rows can be saved; the adapter has no command for modified or deleted
            ' rows, so those end in the Catch and a False result.
            da.Update(ds, ds.Tables(0).TableName)
            bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Builds a four-column select and a matching insert; no update or delete command is set.
    ''' </summary>
    Private Function GetAdapterDistAnual() As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter

        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand

        ' vbCr only separates the column list from FROM, like the space after it.
        cmdSelect.CommandText = "SELECT ID_SOLICITUD, LG_TIPO_DISTRIBUCION, NU_AGNO, " & _
                                            vbCr & " NU_PORCENTAJE FROM PATCD_DISTRIBUCIONES_ANUAL"
        cmdSelect.Connection = Me.conn

        cmdInsert.CommandText = "INSERT INTO PATCD_DISTRIBUCIONES_ANUAL(ID_SOLICITUD, LG_TIPO_DISTRIBUCION," & _
                                                                    " NU_AGNO, NU_PORCENTAJE) VALUES (?, ?, ?, ?)"
        cmdInsert.Connection = Me.conn
        ' The order ID_SOLICITUD, LG_TIPO_DISTRIBUCION, NU_AGNO, NU_PORCENTAJE must match the four
        ' ? markers. The distribution type has one character and the percentage is sent as Double.
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("LG_TIPO_DISTRIBUCION", OleDbType.VarWChar, 1, "LG_TIPO_DISTRIBUCION"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.Double, 0, "NU_PORCENTAJE"))

        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect

        Return da
    End Function
#End Region

End Class

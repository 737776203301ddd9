' Reads and writes rows for three typed datasets through OleDb data adapters, each built fresh on
' every call by a private Get function over the class's shared conn connection. Each Obtener
' function fills the first table of a new typed dataset from the adapter's SELECT. Each Guardar
' function sends the caller's pending row changes back through a newly built adapter's INSERT,
' UPDATE and DELETE commands. It returns True or False and shows any error in a message box
' instead of throwing. The document-request adapter shapes its SELECT by the schema digits read
' from Version, and its UPDATE and DELETE locate rows by their original values.
Imports System.Data.Oledb
Imports System.Windows.Forms
Imports BOL
Partial Public Class Migracion

#Region "Variables Locales"
#End Region

#Region "Métodos Públicos"
    ''' <summary>
    ''' Returns the document rows for one request, or every row when idSolicitud is zero or
    ''' negative, because GetAdapterDocAsociada only adds a WHERE clause for positive ids.
    ''' </summary>
    Public Function ObtenerDocAsociada(ByVal idSolicitud As Integer) As dsDocSolicitud
        '---------------------------------------------------------------
        'COMENTARIOS: Llena el dataset fuertemente tipado 
        '---------------------------------------------------------------
        Dim ds As New dsDocSolicitud
        Dim adapater As New OleDbDataAdapter
        adapater = GetAdapterDocAsociada(idSolicitud)
        ' Adds an empty table to the typed dataset, and the next line fills whatever table then
        ' sits at index 0, so the result depends on how many tables dsSolInicioInv-style typed
        ' datasets already define.
        ds.Tables.Add()
        ' Fill opens conn if it is closed and restores its previous state afterwards, so the
        ' caller does not need to manage the connection for reads.
        adapater.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves the added, modified and deleted rows of the first table of ds and returns True only if
    ''' Update finishes without an exception; idSolicitud only shapes the SELECT and does not affect
    ''' which rows are written.
    ''' </summary>
    Public Function GuardarDocAsociada(ByVal ds As dsDocSolicitud, _
                                       ByVal idSolicitud As Integer) As Boolean
        '---------------------------------------------------------------
        'COMENTARIOS: llama al adapater para que actualice el dataset
        '---------------------------------------------------------------
        Dim guardado As Boolean = False
        Dim adapater As New OleDbDataAdapter
        adapater = GetAdapterDocAsociada(idSolicitud)
        Try
            ' Update walks the rows in order and sends each one through the command that matches
            ' its RowState; rows written before a failing row stay written in the database and are
            ' marked unchanged in ds.
            adapater.Update(ds, ds.Tables(0).TableName)
            guardado = True
        Catch ex As Exception
            ' Errors, including a concurrency failure when an UPDATE or DELETE affects zero rows,
            ' end up here, so the caller only sees False and the user sees the message text.
            MessageBox.Show(ex.Message)
        End Try
        Return guardado
    End Function
#End Region

#Region "Métodos Privados"
    ''' <summary>
    ''' Builds the full set of commands for PATCR_DOCUMENTOS_SOLICITUD. OleDb binds each ? by
    ''' position, not by name, so in every command the order of Parameters.Add calls must match the
    ''' order of the placeholders in the SQL text.
    ''' </summary>
    Private Function GetAdapterDocAsociada(ByVal idSolicitud As Integer) As OleDbDataAdapter
        '---------------------------------------------------------------
        'COMENTARIOS: Devuelve el dataadapter con los parametros del 
        'query directo con la BBDD
        '---------------------------------------------------------------
        Dim adapter As New OleDbDataAdapter

        Dim comandSelect As New OleDbCommand
        Dim comandInsert As New OleDbCommand
        Dim comandUpdate As New OleDbCommand
        Dim comandDelete As New OleDbCommand

        ' ObtenerPrimerDigitoVersion and ObtenerSegundoDigitoVersion split the class's Version
        ' value into the two numbers that decide which SELECT text is used below.
        Dim primerDigito, segundoDigito As Integer
        primerDigito = ObtenerPrimerDigitoVersion(Version)
        segundoDigito = ObtenerSegundoDigitoVersion(Version)

        ' The query shape follows the schema version from the digits of Version. The second
        ' digit is only checked when the first is 7. For example, 7.7 reads the real
        ' TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO and LG_JUNTA columns, while 7.6 gets
        ' placeholders in their place.
        If primerDigito >= 7 Then
            ' A first digit above 7 takes the full column list no matter what the second digit is,
            ' so 8.0 behaves like 7.7.
            If primerDigito > 7 OrElse segundoDigito >= 7 Then
                comandSelect.CommandText = "SELECT CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, FH_PRESENTACION, " + _
                                "FH_SOLICITUD, ID_SOLICITUD, LG_DOC_ADJUNTO, LG_NECESARIO, TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO, LG_JUNTA " + _
                                "FROM PATCR_DOCUMENTOS_SOLICITUD"
            Else
                ' Empty strings and a 0 are aliased under the four missing column names so that
                ' the resulting table has the same twelve columns as in the newer schema.
                comandSelect.CommandText = "SELECT CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, FH_PRESENTACION, " + _
                                               "FH_SOLICITUD, ID_SOLICITUD, LG_DOC_ADJUNTO, LG_NECESARIO, " + _
                                               " """" as  TX_EMISOR, " + _
                                               " """" as TX_ORGANO, " + _
                                               " """" as TX_PROCEDIMIENTO, " + _
                                               " 0 as LG_JUNTA " + _
                               "FROM PATCR_DOCUMENTOS_SOLICITUD"
            End If
        Else
            ' Below 7 the SELECT has no TX_ or LG_JUNTA columns, and LG_DOC_ADJUNTO is computed
            ' with the Jet IIf function rather than read: a row with a null FH_PRESENTACION reads
            ' 0, and a row with any date reads 1.
            comandSelect.CommandText = "SELECT CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, FH_PRESENTACION, FH_SOLICITUD, ID_SOLICITUD,  IIf([PATCR_DOCUMENTOS_SOLICITUD]![FH_PRESENTACION] Is Null,0,1) AS LG_DOC_ADJUNTO, LG_NECESARIO FROM PATCR_DOCUMENTOS_SOLICITUD"
        End If
        ' All commands share the class's conn, so they run on whatever connection and transaction
        ' state conn has at the time Fill or Update is called.
        comandSelect.Connection = conn

        ' The filter is appended after the version choice so it applies to all three SELECT
        ' shapes; the single parameter supplies the one ? in the WHERE clause.
        If idSolicitud > 0 Then
            comandSelect.CommandText += " WHERE (ID_SOLICITUD=?)"
            comandSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        End If

        ' The INSERT always lists all twelve columns regardless of Version, taking each value from
        ' the row's current version through the source column named in the fourth constructor
        ' argument.
        comandInsert.CommandText = "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD(CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, " + _
                                   "FH_PRESENTACION, FH_SOLICITUD, ID_SOLICITUD, LG_DOC_ADJUNTO, LG_NECESARIO, TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO, LG_JUNTA) " + _
                                   "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        comandInsert.Connection = conn
        ' The size of 4 limits the CD_APLICACION value sent to four characters.
        comandInsert.Parameters.Add(New OleDbParameter("CD_APLICACION", OleDbType.VarWChar, 4, "CD_APLICACION"))
        comandInsert.Parameters.Add(New OleDbParameter("CD_DOCUMENTO", OleDbType.[Integer], 0, "CD_DOCUMENTO"))
        comandInsert.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        comandInsert.Parameters.Add(New OleDbParameter("FH_PRESENTACION", OleDbType.DBDate, 0, "FH_PRESENTACION"))
        comandInsert.Parameters.Add(New OleDbParameter("FH_SOLICITUD", OleDbType.DBDate, 0, "FH_SOLICITUD"))
        comandInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        comandInsert.Parameters.Add(New OleDbParameter("LG_DOC_ADJUNTO", OleDbType.[SmallInt], 0, "LG_DOC_ADJUNTO"))
        comandInsert.Parameters.Add(New OleDbParameter("LG_NECESARIO", OleDbType.[SmallInt], 0, "LG_NECESARIO"))

        ' The four newer columns come last, matching their position in the column list and the
        ' VALUES placeholders.
        comandInsert.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 0, "TX_EMISOR"))
        comandInsert.Parameters.Add(New OleDbParameter("TX_ORGANO", OleDbType.VarWChar, 0, "TX_ORGANO"))
        comandInsert.Parameters.Add(New OleDbParameter("TX_PROCEDIMIENTO", OleDbType.VarWChar, 0, "TX_PROCEDIMIENTO"))
        comandInsert.Parameters.Add(New OleDbParameter("LG_JUNTA", OleDbType.SmallInt, 0, "LG_JUNTA"))


        ' Has 24 placeholders: twelve SET values from the current row, then twelve WHERE values
        ' from the original row. Only the key columns, the two dates and the two flags are
        ' compared, so a change made elsewhere to TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO or
        ' LG_JUNTA is not detected.
        comandUpdate.CommandText = "UPDATE PATCR_DOCUMENTOS_SOLICITUD SET CD_APLICACION = ?, " + _
               "CD_DOCUMENTO = ?, CD_TIPO_SOLICITUD = ?, FH_PRESENTACION = ?, " + _
               "FH_SOLICITUD = ?, ID_SOLICITUD = ?, LG_DOC_ADJUNTO = ?, LG_NECESARIO = ? , TX_EMISOR = ?, TX_ORGANO  = ?, TX_PROCEDIMIENTO  = ?, LG_JUNTA  = ? " + _
               "WHERE (CD_APLICACION = ?) AND (CD_DOCUMENTO = ?) AND " + _
               "(CD_TIPO_SOLICITUD = ?) AND (ID_SOLICITUD = ?) " + _
               "AND (FH_PRESENTACION = ? OR ? IS NULL AND FH_PRESENTACION IS NULL) " + _
               "AND (FH_SOLICITUD = ? OR ? IS NULL AND FH_SOLICITUD IS NULL) " + _
               "AND (LG_DOC_ADJUNTO = ? OR ? IS NULL AND LG_DOC_ADJUNTO IS NULL) " + _
               "AND (LG_NECESARIO = ? OR ? IS NULL AND LG_NECESARIO IS NULL)"
        comandUpdate.Connection = conn
        ' These twelve parameters fill the SET list in order and carry the row's current values,
        ' since DataRowVersion defaults to Current.
        comandUpdate.Parameters.Add(New OleDbParameter("CD_APLICACION", OleDbType.VarWChar, 4, "CD_APLICACION"))
        comandUpdate.Parameters.Add(New OleDbParameter("CD_DOCUMENTO", OleDbType.[Integer], 0, "CD_DOCUMENTO"))
        comandUpdate.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        comandUpdate.Parameters.Add(New OleDbParameter("FH_PRESENTACION", OleDbType.DBDate, 0, "FH_PRESENTACION"))
        comandUpdate.Parameters.Add(New OleDbParameter("FH_SOLICITUD", OleDbType.DBDate, 0, "FH_SOLICITUD"))
        comandUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        comandUpdate.Parameters.Add(New OleDbParameter("LG_DOC_ADJUNTO", OleDbType.[SmallInt], 0, "LG_DOC_ADJUNTO"))
        comandUpdate.Parameters.Add(New OleDbParameter("LG_NECESARIO", OleDbType.[SmallInt], 0, "LG_NECESARIO"))

        comandUpdate.Parameters.Add(New OleDbParameter("TX_EMISOR", OleDbType.VarWChar, 0, "TX_EMISOR"))
        comandUpdate.Parameters.Add(New OleDbParameter("TX_ORGANO", OleDbType.VarWChar, 0, "TX_ORGANO"))
        comandUpdate.Parameters.Add(New OleDbParameter("TX_PROCEDIMIENTO", OleDbType.VarWChar, 0, "TX_PROCEDIMIENTO"))
        comandUpdate.Parameters.Add(New OleDbParameter("LG_JUNTA", OleDbType.SmallInt, 0, "LG_JUNTA"))

        ' From here on every parameter reads DataRowVersion.Original, so the WHERE clause looks
        ' for the row as it was when it was filled, not as it has been edited.
        comandUpdate.Parameters.Add(New OleDbParameter("Original_CD_APLICACION", OleDbType.VarWChar, 4, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_APLICACION", _
             System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_CD_DOCUMENTO", OleDbType.[Integer], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DOCUMENTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column gets two parameters with the same original value, because its test
        ' "X = ? OR ? IS NULL AND X IS NULL" uses two placeholders. An equals comparison never
        ' matches NULL. For example, if the original FH_PRESENTACION is null, the first test is
        ' unknown and the second (null IS NULL and the column IS NULL) is true, so the row still
        ' matches.
        comandUpdate.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", _
            System.Data.DataRowVersion.Original, Nothing))
        ' The trailing 1 only keeps the name distinct; binding is positional, so what matters is
        ' that this parameter sits right after Original_FH_PRESENTACION to fill the second ? of
        ' the same test.
        comandUpdate.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION1", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_FH_SOLICITUD", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_FH_SOLICITUD1", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_LG_DOC_ADJUNTO", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_LG_DOC_ADJUNTO1", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_LG_NECESARIO", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandUpdate.Parameters.Add(New OleDbParameter("Original_LG_NECESARIO1", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", _
            System.Data.DataRowVersion.Original, Nothing))

        ' Uses the same twelve-placeholder WHERE clause as the UPDATE, so a row whose compared
        ' columns changed in the database after it was read deletes nothing, and Update then
        ' raises a concurrency error.
        comandDelete.CommandText = "DELETE FROM PATCR_DOCUMENTOS_SOLICITUD WHERE (CD_APLICACION = ?) AND " + _
            "(CD_DOCUMENTO = ?) AND (CD_TIPO_SOLICITUD = ?) AND " + _
            "(ID_SOLICITUD = ?) AND (FH_PRESENTACION = ? OR ? IS NULL AND FH_PRESENTACION IS NULL) AND " + _
            "(FH_SOLICITUD = ? OR ? IS NULL AND FH_SOLICITUD IS NULL) AND (LG_DOC_ADJUNTO = ? OR ? IS NULL AND LG_DOC_ADJUNTO IS NULL)" + _
            " AND (LG_NECESARIO = ? OR ? IS NULL AND LG_NECESARIO IS NULL)"

        comandDelete.Connection = conn
        ' The parameters repeat the UPDATE's original-value list in the same order, because the
        ' WHERE clause has the same shape.
        comandDelete.Parameters.Add(New OleDbParameter("Original_CD_APLICACION", OleDbType.VarWChar, 4, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_APLICACION", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_CD_DOCUMENTO", OleDbType.[Integer], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DOCUMENTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION1", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_FH_SOLICITUD", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_FH_SOLICITUD1", OleDbType.DBDate, 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_LG_DOC_ADJUNTO", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_LG_DOC_ADJUNTO1", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_LG_NECESARIO", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", _
            System.Data.DataRowVersion.Original, Nothing))
        comandDelete.Parameters.Add(New OleDbParameter("Original_LG_NECESARIO1", OleDbType.[SmallInt], 0, _
            System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", _
            System.Data.DataRowVersion.Original, Nothing))
        ' The adapter holds commands only; the caller decides whether to Fill or Update with it,
        ' and a new adapter is built each time, so no command state carries over between calls.
        adapter.DeleteCommand = comandDelete
        adapter.InsertCommand = comandInsert
        adapter.SelectCommand = comandSelect
        adapter.UpdateCommand = comandUpdate
        Return adapter
    End Function
#End Region

#Region "Métodos Públicos"
    ''' <summary>
    ''' Loads every row of PATCD_INFORMACION_RLT with no filter into the first table of a new
    ''' dsInfoRLT; unlike ObtenerDocAsociada, it adds no table and relies on the one the typed
    ''' dataset defines.
    ''' </summary>
    Public Function ObtenerInfoRLT() As BOL.dsInfoRLT
        '---------------------------------------------------------------
        'COMENTARIOS: Llena el dataset fuertemente tipado 
        '---------------------------------------------------------------
        Dim ds As New BOL.dsInfoRLT
        Dim adapater As New OleDb.OleDbDataAdapter
        adapater = GetAdapterInfoRLT()
        ' Fill matches the result columns to the table's columns by name, so the six names in the
        ' SELECT must match the columns defined in dsInfoRLT.
        adapater.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves dsInfoRLT through GetAdapterInfoRLT, which defines only SELECT and INSERT commands, so
    ''' only added rows can be written.
    ''' </summary>
    Public Function GuardarInfoRLT(ByVal ds As BOL.dsInfoRLT) As Boolean
        '---------------------------------------------------------------
        'COMENTARIOS: llama al adapater para que actualice el dataset
        '---------------------------------------------------------------
        Dim guardado As Boolean = False
        Dim adapater As New OleDbDataAdapter
        adapater = GetAdapterInfoRLT()
        Try
            ' A modified or deleted row makes Update throw because the adapter has no
            ' UpdateCommand or DeleteCommand; that lands in the Catch below, and rows inserted
            ' before it remain saved.
            adapater.Update(ds, ds.Tables(0).TableName)
            guardado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return guardado
    End Function
#End Region

#Region "Métodos Privados"
    ''' <summary>
    ''' Builds an adapter for PATCD_INFORMACION_RLT with just a SELECT and a positional INSERT.
    ''' </summary>
    Private Function GetAdapterInfoRLT() As OleDb.OleDbDataAdapter
        '---------------------------------------------------------------
        'COMENTARIOS: Devuelve el dataadapter con los parametros del 
        'query directo con la BBDD
        '---------------------------------------------------------------
        Dim adapter As New OleDb.OleDbDataAdapter

        Dim comandSelect As New OleDb.OleDbCommand
        Dim comandInsert As New OleDb.OleDbCommand

        ' The column order here does not matter for binding, but the table read is unfiltered, so
        ' every request's row is loaded.
        comandSelect.CommandText = "SELECT FH_FIRMA, ID_SOLICITUD, TX_APELLIDO1_RLT, TX_APELLIDO2_RLT, TX_LUGAR_FIRMA, TX_NOMBRE_RLT " + _
                                    "FROM PATCD_INFORMACION_RLT"
        comandSelect.Connection = conn

        ' The six placeholders take their values from the Parameters collection in the order added
        ' below, which must follow this column list.
        comandInsert.CommandText = "INSERT INTO PATCD_INFORMACION_RLT(FH_FIRMA, ID_SOLICITUD, " + _
                                   "TX_APELLIDO1_RLT, TX_APELLIDO2_RLT, TX_LUGAR_FIRMA, TX_NOMBRE_RLT) VALUES (?, ?, ?, ?, ?, ?)"
        comandInsert.Connection = conn

        ' Each parameter reads the row's current value from the source column of the same name.
        ' The four text parameters are sized 50, which caps the length of the values sent.
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("FH_FIRMA", OleDb.OleDbType.DBDate, 0, "FH_FIRMA"))
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO1_RLT", OleDb.OleDbType.VarWChar, 50, "TX_APELLIDO1_RLT"))
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO2_RLT", OleDb.OleDbType.VarWChar, 50, "TX_APELLIDO2_RLT"))
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("TX_LUGAR_FIRMA", OleDb.OleDbType.VarWChar, 50, "TX_LUGAR_FIRMA"))
        comandInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NOMBRE_RLT", OleDb.OleDbType.VarWChar, 50, "TX_NOMBRE_RLT"))

        ' No UpdateCommand or DeleteCommand is assigned, which is what limits GuardarInfoRLT to
        ' inserts.
        adapter.InsertCommand = comandInsert
        adapter.SelectCommand = comandSelect
        Return adapter

    End Function
#End Region

#Region "Métodos Públicos"
    ''' <summary>
    ''' Fills the first table of a new dsSolInicioInv from the adapter that GetAdapterSolInicioInv
    ''' returns, with no filter parameter.
    ''' </summary>
    Public Function ObtenerSolInicioInv() As dsSolInicioInv
        '---------------------------------------------------------------
        'COMENTARIOS: Llena el dataset fuertemente tipado 
        '---------------------------------------------------------------
        Dim ds As New dsSolInicioInv
        Dim adapater As New OleDbDataAdapter
        adapater = GetAdapterSolInicioInv()
        adapater.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Follows the same pattern as the other Guardar functions: a new adapter, one Update over the
    ''' first table, and True only when no exception occurs.
    ''' </summary>
    Public Function GuardarSolInicioInv(ByVal ds As dsSolInicioInv) As Boolean
        '---------------------------------------------------------------
        'COMENTARIOS: llama al adapater para que actualice el dataset
        '---------------------------------------------------------------
        Dim guardado As Boolean = False
        Dim adapater As New OleDbDataAdapter
        adapater = GetAdapterSolInicioInv()
        Try
            ' Which row states can be saved depends on the commands that GetAdapterSolInicioInv
            ' assigns; a row whose command is not set makes Update throw into the Catch.
            adapater.Update(ds, ds.Tables(0).TableName)
            guardado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return guardado
    End Function
#End Region

End Class

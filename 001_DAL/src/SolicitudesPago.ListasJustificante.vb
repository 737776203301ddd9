' Builds and uses OLE DB data adapters for two tables tied to a payment request through
' ID_SOLICITUD_PAGO. PATCD_ARTICULO_23_3 gets an adapter with hand-written select, insert, update
' and delete commands. PATCD_LISTAS_JUSTIFICANTE is read and saved through an adapter from
' GetAdapterListasJustificante. Every command runs on the class's shared conn, and the insert,
' update and delete commands are passed to AsignarTransaccion before use. Callers load a dataset
' with ObtenerListasJustificante, edit it, and push the changes back with
' GuardarListasJustificante. ObtieneSiguienteIdJustif derives the next ID_JUSTIFICANTE from the
' highest stored value.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class SolicitudesPago

#Region "Adpaters"
#Region "GetAdapterArticulo23"

    ''' <summary>
    ''' Returns an adapter over PATCD_ARTICULO_23_3 whose update and delete commands use optimistic
    ''' concurrency. Each matches a row on every original column value except TX_JUSTIFICACION, so a
    ''' row changed in the database since it was read is not touched. Nothing runs here; the caller
    ''' executes the commands through Fill or Update on the returned adapter.
    ''' </summary>
    Private Function GetAdapterArticulo23(ByVal idSolicitudPago As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter()

        Dim selectCMD As New OleDbCommand()
        Dim insertCMD As New OleDbCommand()
        Dim updateCMD As New OleDbCommand()
        Dim deleteCMD As New OleDbCommand()

        ' Se crean los transacciones para ser usadas por los DataAdapter
        AsignarTransaccion(insertCMD, updateCMD, deleteCMD)

        '// SELECT command
        selectCMD.CommandText = "SELECT CD_LINEA_CUADRO, ID_JUSTIFICANTE, ID_SOLICITUD_PAGO, " & _
            "NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, NU_OFERTA_SELECCION, TX_JUSTIFICACION, " & _
            "TX_OBJETO_GASTO, TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3 " & _
            "FROM PATCD_ARTICULO_23_3"

        selectCMD.Connection = conn

        ' idSolicitudPago is an Integer, so comparing it with Nothing compares it with 0. A call
        ' with 0 adds no WHERE clause and reads every row of the table, while a call with 5
        ' appends WHERE ID_SOLICITUD_PAGO=? bound to 5.
        If idSolicitudPago <> Nothing Then
            selectCMD.CommandText += " WHERE ID_SOLICITUD_PAGO=?"
            ' OLE DB binds each ? by position, not by name, so this must stay the only parameter
            ' on the select command.
            selectCMD.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        '// INSERT command
        insertCMD.CommandText = "INSERT INTO PATCD_ARTICULO_23_3(CD_LINEA_CUADRO, ID_JUSTIFICANTE, " & _
            "ID_SOLICITUD_PAGO, NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, NU_OFERTA_SELECCION, " & _
            "TX_JUSTIFICACION, TX_OBJETO_GASTO, " & _
            "TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3) " & _
            "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        insertCMD.Connection = conn

        ' The twelve insert parameters must stay in the same order as the column list in the
        ' INSERT text, since each ? takes the next parameter. The last argument names the source
        ' column, so on Update each value is read from the current version of the DataRow being
        ' inserted.
        insertCMD.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", _
            OleDbType.Integer, 0, "CD_LINEA_CUADRO"))
        insertCMD.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", _
            OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        ' The value comes from the row itself, not from the method's idSolicitudPago argument, so
        ' each new row must already carry its payment request id.
        insertCMD.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", _
            OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))

        insertCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE1", _
            OleDbType.Double, 0, "NU_IMPORTE1"))
        insertCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE2", _
            OleDbType.Double, 0, "NU_IMPORTE2"))
        insertCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE3", _
            OleDbType.Double, 0, "NU_IMPORTE3"))

        ' NU_OFERTA_SELECCION is sent as a 16-bit integer, so the value in the DataRow must fit
        ' between -32768 and 32767.
        insertCMD.Parameters.Add(New OleDbParameter("NU_OFERTA_SELECCION", _
            OleDbType.SmallInt, 0, "NU_OFERTA_SELECCION"))
        ' With a size of 0 the length is inferred from the value sent, unlike the text columns
        ' below, which declare 150.
        insertCMD.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", _
            OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))

        insertCMD.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, _
            150, "TX_OBJETO_GASTO"))
        insertCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, _
            150, "TX_OFERENTE1"))
        insertCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, _
            150, "TX_OFERENTE2"))
        insertCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, _
            150, "TX_OFERENTE3"))

        '// UPDATE command
        updateCMD.CommandText = "UPDATE PATCD_ARTICULO_23_3 " & _
            "SET CD_LINEA_CUADRO = ?, ID_JUSTIFICANTE = ?, ID_SOLICITUD_PAGO = ?, " & _
            "NU_IMPORTE1 = ?, NU_IMPORTE2 = ?, NU_IMPORTE3 = ?, NU_OFERTA_SELECCION = ?, " & _
            "TX_JUSTIFICACION = ?, TX_OBJETO_GASTO = ?, " & _
            "TX_OFERENTE1 = ?, TX_OFERENTE2 = ?, TX_OFERENTE3 = ? " & _
            "WHERE (CD_LINEA_CUADRO = ?) AND (ID_SOLICITUD_PAGO = ?) AND " & _
            "(ID_JUSTIFICANTE = ? OR ? IS NULL AND ID_JUSTIFICANTE IS NULL) AND " & _
            "(NU_IMPORTE1 = ? OR ? IS NULL AND NU_IMPORTE1 IS NULL) AND " & _
            "(NU_IMPORTE2 = ? OR ? IS NULL AND NU_IMPORTE2 IS NULL) AND " & _
            "(NU_IMPORTE3 = ? OR ? IS NULL AND NU_IMPORTE3 IS NULL) AND " & _
            "(NU_OFERTA_SELECCION = ? OR ? IS NULL AND NU_OFERTA_SELECCION IS NULL) AND " & _
            "(TX_OBJETO_GASTO = ? OR ? IS NULL AND TX_OBJETO_GASTO IS NULL) AND " & _
            "(TX_OFERENTE1 = ? OR ? IS NULL AND TX_OFERENTE1 IS NULL) AND " & _
            "(TX_OFERENTE2 = ? OR ? IS NULL AND TX_OFERENTE2 IS NULL) AND " & _
            "(TX_OFERENTE3 = ? OR ? IS NULL AND TX_OFERENTE3 IS NULL)"

        ' In each (X = ? OR ? IS NULL AND X IS NULL) test, AND binds tighter than OR. The row
        ' therefore matches when the stored value equals the original, or when both the original
        ' and the stored value are null; a plain X = ? would never match a null column.
        ' TX_JUSTIFICACION is set here but never compared.
        updateCMD.Connection = conn

        ' Parameter order mirrors the placeholders. These twelve fill the SET list with the row's
        ' current values, then come the two key originals, then one pair for each compared column:
        ' 32 parameters against 32 placeholders. Adding or moving one without its partner shifts
        ' every later value onto the wrong placeholder.
        updateCMD.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", _
            OleDbType.Integer, 0, "CD_LINEA_CUADRO"))
        updateCMD.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", _
            OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        updateCMD.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", _
            OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))

        updateCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE1", OleDbType.Double, 0, _
            "NU_IMPORTE1"))
        updateCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE2", OleDbType.Double, 0, _
            "NU_IMPORTE2"))
        updateCMD.Parameters.Add(New OleDbParameter("NU_IMPORTE3", OleDbType.Double, 0, _
            "NU_IMPORTE3"))

        updateCMD.Parameters.Add(New OleDbParameter("NU_OFERTA_SELECCION", OleDbType.SmallInt, 0, _
            "NU_OFERTA_SELECCION"))
        updateCMD.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, _
                   "TX_JUSTIFICACION"))

        updateCMD.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, _
            150, "TX_OBJETO_GASTO"))
        updateCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, _
            150, "TX_OFERENTE1"))
        updateCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, _
            150, "TX_OFERENTE2"))
        updateCMD.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, _
            150, "TX_OFERENTE3"))

        ' Original-version parameters carry the value the row had when it was loaded or last
        ' accepted, so a row whose CD_LINEA_CUADRO was edited is still found by its old key. If no
        ' row matches, the update affects zero rows and the DataAdapter raises a concurrency
        ' exception instead of skipping the change silently.
        updateCMD.Parameters.Add(New OleDbParameter("Original_CD_LINEA_CUADRO", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "CD_LINEA_CUADRO", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))

        ' Each compared column gets two identical original parameters because its test holds two
        ' placeholders. An original ID_JUSTIFICANTE of 7 binds 7 to both, so the test reduces to
        ' ID_JUSTIFICANTE = 7. A null original binds DBNull to both, and then only rows with a
        ' null ID_JUSTIFICANTE match.
        updateCMD.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        ' The trailing 1 only keeps the parameter name distinct; binding still goes by position.
        updateCMD.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE1", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE1", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE11", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE1", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE2", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE2", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE21", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE2", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE3", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE3", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE31", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE3", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_OFERTA_SELECCION", OleDbType.SmallInt, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_OFERTA_SELECCION", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_NU_OFERTA_SELECCION1", OleDbType.SmallInt, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_OFERTA_SELECCION", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OBJETO_GASTO", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO1", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OBJETO_GASTO", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE1", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE1", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE11", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE1", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE2", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE2", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE21", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE2", DataRowVersion.Original, Nothing))

        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE3", OleDbType.VarWChar, 150, _
           ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
           "TX_OFERENTE3", DataRowVersion.Original, Nothing))
        updateCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE31", OleDbType.VarWChar, 150, _
           ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
           "TX_OFERENTE3", DataRowVersion.Original, Nothing))

        '// DELETE command
        deleteCMD.CommandText = "DELETE FROM PATCD_ARTICULO_23_3 " & _
            "WHERE (CD_LINEA_CUADRO = ?) AND (ID_SOLICITUD_PAGO = ?) AND " & _
            "(ID_JUSTIFICANTE = ? OR ? IS NULL AND ID_JUSTIFICANTE IS NULL) AND " & _
            "(NU_IMPORTE1 = ? OR ? IS NULL AND NU_IMPORTE1 IS NULL) AND " & _
            "(NU_IMPORTE2 = ? OR ? IS NULL AND NU_IMPORTE2 IS NULL) AND " & _
            "(NU_IMPORTE3 = ? OR ? IS NULL AND NU_IMPORTE3 IS NULL) AND " & _
            "(NU_OFERTA_SELECCION = ? OR ? IS NULL AND NU_OFERTA_SELECCION IS NULL) AND " & _
            "(TX_OBJETO_GASTO = ? OR ? IS NULL AND TX_OBJETO_GASTO IS NULL) AND " & _
            "(TX_OFERENTE1 = ? OR ? IS NULL AND TX_OFERENTE1 IS NULL) AND " & _
            "(TX_OFERENTE2 = ? OR ? IS NULL AND TX_OFERENTE2 IS NULL) AND " & _
            "(TX_OFERENTE3 = ? OR ? IS NULL AND TX_OFERENTE3 IS NULL)"

        ' The delete reuses the update's WHERE clause, so its 20 parameters repeat the update's
        ' original-version parameters in the same order. Changing a clause means changing both
        ' command texts and both parameter lists together.
        deleteCMD.Connection = conn

        deleteCMD.Parameters.Add(New OleDbParameter("Original_CD_LINEA_CUADRO", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "CD_LINEA_CUADRO", DataRowVersion.Original, Nothing))
        ' Only original values are bound here, since a deleted DataRow has no current version to
        ' read from.
        deleteCMD.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", _
            DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_ID_JUSTIFICANTE1", _
            OleDbType.Integer, 0, ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), _
            "ID_JUSTIFICANTE", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE1", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE11", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE1", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE2", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE2", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE21", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE2", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE3", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE3", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE31", OleDbType.Double, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_IMPORTE3", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_OFERTA_SELECCION", OleDbType.SmallInt, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_OFERTA_SELECCION", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_NU_OFERTA_SELECCION1", OleDbType.SmallInt, 0, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "NU_OFERTA_SELECCION", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OBJETO_GASTO", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO1", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OBJETO_GASTO", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE1", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE1", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE11", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE1", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE2", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE2", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE21", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE2", DataRowVersion.Original, Nothing))

        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE3", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE3", DataRowVersion.Original, Nothing))
        deleteCMD.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE31", OleDbType.VarWChar, 150, _
            ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), _
            "TX_OFERENTE3", DataRowVersion.Original, Nothing))

        ' Fill the data adapter
        adapter.DeleteCommand = deleteCMD
        ' Update picks a command by row state: Added rows go to InsertCommand, Modified rows to
        ' UpdateCommand and Deleted rows to DeleteCommand. Fill runs only SelectCommand.
        adapter.InsertCommand = insertCMD
        adapter.SelectCommand = selectCMD
        adapter.UpdateCommand = updateCMD

        Return adapter

    End Function

#End Region

#Region "GetAdapterListasJustificante"
    ''' <summary>
    ''' Returns one more than the largest ID_JUSTIFICANTE in PATCD_LISTAS_JUSTIFICANTE, or 1 when
    ''' the table has no rows. With stored ids 3, 41 and 12 the result is 42. On any error the
    ''' message is shown to the user and 0 is returned, because id keeps its initial value.
    ''' </summary>
    Public Function ObtieneSiguienteIdJustif() As Integer
        Dim id As Integer = 0

        Try
            Dim adapter As New OleDbDataAdapter
            Dim selectCMD As New OleDbCommand

            ' Sorting in descending order puts the largest id in the first row, which is the only
            ' row read below.
            selectCMD.CommandText = "SELECT ID_JUSTIFICANTE FROM PATCD_LISTAS_JUSTIFICANTE ORDER BY ID_JUSTIFICANTE DESC"
            selectCMD.Connection = Me.conn
            adapter.SelectCommand = selectCMD

            Dim ds As New DataSet
            adapter.Fill(ds)

            ' Fill creates one table for the single result set, so index 0 holds these rows.
            If ds.Tables(0).Rows.Count = 0 Then
                id = 1
            Else
                ' Item returns Object, so the stored value is converted implicitly before 1 is
                ' added.
                id = ds.Tables(0).Rows(0).Item("ID_JUSTIFICANTE") + 1
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return id
    End Function

    ''' <summary>
    ''' Loads rows into a new dsListasJustificante through the adapter that
    ''' GetAdapterListasJustificante builds for idSolicitudPago. Exceptions from building the
    ''' adapter or from Fill are not caught here and reach the caller, unlike in the two
    ''' neighbouring methods.
    ''' </summary>
    Public Function ObtenerListasJustificante(ByVal idSolicitudPago As Integer) As dsListasJustificante
        Dim ds As New dsListasJustificante
        Dim adapter As New OleDbDataAdapter

        adapter = GetAdapterListasJustificante(idSolicitudPago)

        ' Appending a table guarantees that index 0 exists before Fill. The rows go into whichever
        ' table sits at index 0, which is this new one only if the dataset started with no tables.
        ds.Tables.Add()

        adapter.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Sends the pending changes of the first table in ds through an adapter built for
    ''' idSolicitudPago. It returns True when Update completes and False after showing the
    ''' exception's message. Only rows whose state is Added, Modified or Deleted produce commands,
    ''' so a dataset whose changes were already accepted sends nothing and still returns True.
    ''' </summary>
    Public Function GuardarListasJustificante(ByVal ds As dsListasJustificante, ByVal idSolicitudPago As Integer) As Boolean
        Dim guardado As Boolean = False
        Dim adapter As New OleDbDataAdapter

        adapter = GetAdapterListasJustificante(idSolicitudPago)

        Try
            ' The table name directs Update to ds.Tables(0). Each row that succeeds is marked
            ' unchanged as it goes, so an exception partway through leaves the earlier rows
            ' accepted in ds and the later ones still pending.
            adapter.Update(ds, ds.Tables(0).TableName)
            guardado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return guardado
    End Function

#End Region
#End Region

End Class

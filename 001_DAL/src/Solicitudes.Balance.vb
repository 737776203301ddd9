' Reads and saves data for one solicitud through OLE DB data adapters. It covers job-creation rows
' in PATCD_CREACIONES_EMPLEO and balance datasets selected by solicitud, modelo and plantilla.
' Each Obtener method gets an adapter from a private GetAdapter builder, adds a table to a new
' dataset and fills the first table with the adapter's select command. The Guardar methods build
' the same adapter again and send the dataset's pending changes through its insert, update and
' delete commands; any exception becomes a message box and a False result. Every command built
' here uses the class-level conn connection.
Imports BOL
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region "Empleo"


    ''' <summary>
    ''' Returns the creation rows of one solicitud. An empty tipo_creacion returns rows of every
    ''' creation type; any other value limits the result to that one type.
    ''' </summary>
    Public Function ObtenerEmpleo(ByVal idSolicitud As Integer, ByVal tipo_creacion As String) As dsEmpleo

        Dim ds As dsEmpleo = New dsEmpleo
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterEmpleo(idSolicitud, tipo_creacion)
        ' Adds an unnamed table so that Tables(0) exists even when the dataset defines none. If
        ' the typed dataset already has tables, Fill writes into the first of them instead.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds

    End Function

    ''' <summary>
    ''' Sends the added, modified and deleted rows of the first table to the database and returns
    ''' True only if Update finishes without an exception. The empty tipo_creacion only shapes the
    ''' select command, which Update does not run, so it has no effect on what is saved.
    ''' </summary>
    Public Function GuardarEmpleo(ByVal ds As dsEmpleo, ByVal idSolicitud As Integer) As Boolean

        Dim estado As Boolean = False
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterEmpleo(idSolicitud, "")

        Try
            ' Update raises a DBConcurrencyException when an update or delete matches no row, for
            ' example when the stored values changed after the fill; that exception lands in the
            ' Catch below.
            da.Update(ds, ds.Tables(0).TableName)
            estado = True
        Catch ex As Exception
            ' The error text is shown to the user here, and only False reaches the caller, so the
            ' exception itself is not passed upstream.
            MessageBox.Show(ex.Message)
        End Try

        Return estado
    End Function

    ''' <summary>
    ''' Builds an adapter with a filtered select command plus insert, update and delete commands.
    ''' These commands bind positional OLE DB parameters to the dataset columns of the same name.
    ''' </summary>
    Private Function GetAdapterEmpleo(ByVal idSolicitud As Integer, ByVal tipo_creacion As String) As OleDbDataAdapter

        Dim adaptador As OleDbDataAdapter = New OleDbDataAdapter
        Dim odcSelect As OleDbCommand = New OleDbCommand
        Dim odcDelete As OleDbCommand = New OleDbCommand
        Dim odcInsert As OleDbCommand = New OleDbCommand
        Dim odcUpdate As OleDbCommand = New OleDbCommand

        ' Only the three commands that write data are passed here; the select command is left out.
        AsignarTransaccion(odcInsert, odcUpdate, odcDelete)

        odcSelect.CommandText = _
        "SELECT CD_CALIFICACION, CD_TIPO_CREACION, ID_CONTADOR, ID_SOLICITUD, NU_PERIODO_DIAS, NU_PERSONAS, TX_CALIFICACION " + _
        "FROM PATCD_CREACIONES_EMPLEO WHERE (ID_SOLICITUD = ?)"
        odcSelect.Connection = conn
        ' OLE DB binds ? markers by position, not by name, so parameters must be added in the
        ' order their markers appear in the text. ID_SOLICITUD therefore comes first, before the
        ' optional type filter appended below.
        odcSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Example: a tipo_creacion of "A" extends the filter to ID_SOLICITUD = ? AND
        ' CD_TIPO_CREACION = ? with two parameters, while "" keeps only the ID_SOLICITUD
        ' condition.
        If tipo_creacion <> "" Then
            odcSelect.CommandText += " AND (CD_TIPO_CREACION=?)"
            odcSelect.Parameters.Add(New OleDbParameter("CD_TIPO_CREACION", tipo_creacion))
        End If


        odcInsert.CommandText = "INSERT INTO PATCD_CREACIONES_EMPLEO(CD_CALIFICACION, CD_TIPO_CREACION, ID_CONTADOR, ID_SOLICITUD, NU_PERIODO_DIAS, NU_PERSONAS, TX_CALIFICACION) " + _
            "VALUES (?, ?, ?, ?, ?, ?, ?)"
        odcInsert.Connection = conn
        ' Each insert parameter takes the current value of the named source column of the row
        ' being inserted. The sizes 1 and 200 bound the text sent for the type code and the
        ' description.
        odcInsert.Parameters.Add(New OleDbParameter("CD_CALIFICACION", OleDbType.Integer, 0, "CD_CALIFICACION"))
        odcInsert.Parameters.Add(New OleDbParameter("CD_TIPO_CREACION", OleDbType.VarWChar, 1, "CD_TIPO_CREACION"))
        odcInsert.Parameters.Add(New OleDbParameter("ID_CONTADOR", OleDbType.Integer, 0, "ID_CONTADOR"))
        odcInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        odcInsert.Parameters.Add(New OleDbParameter("NU_PERIODO_DIAS", OleDbType.Integer, 0, "NU_PERIODO_DIAS"))
        odcInsert.Parameters.Add(New OleDbParameter("NU_PERSONAS", OleDbType.SmallInt, 0, "NU_PERSONAS"))
        odcInsert.Parameters.Add(New OleDbParameter("TX_CALIFICACION", OleDbType.VarWChar, 200, "TX_CALIFICACION"))

        ' The WHERE clause matches the row by its original value in every column, so an update
        ' succeeds only if the stored row is unchanged since it was read. Nullable columns use the
        ' form (col = ? OR ? IS NULL AND col IS NULL), which needs the same original value twice;
        ' that makes ten markers after the seven SET markers.
        odcUpdate.CommandText = _
        "UPDATE PATCD_CREACIONES_EMPLEO SET CD_CALIFICACION = ?, CD_TIPO_CREACION = ?, ID_CONTADOR = ?, " + _
        "ID_SOLICITUD = ?, NU_PERIODO_DIAS = ?, NU_PERSONAS = ?, " + _
        "TX_CALIFICACION = ? WHERE (CD_TIPO_CREACION = ?) AND (ID_CONTADOR = ?) AND (ID_SOLICITUD = ?) " + _
        "AND (NU_PERIODO_DIAS = ?) AND (CD_CALIFICACION = ? OR ? IS NULL AND CD_CALIFICACION IS NULL) " + _
        "AND (NU_PERSONAS = ? OR ? IS NULL AND NU_PERSONAS IS NULL) AND (TX_CALIFICACION = ? OR ? IS NULL AND " + _
        "TX_CALIFICACION IS NULL)"
        odcUpdate.Connection = conn
        odcUpdate.Parameters.Add(New OleDbParameter("CD_CALIFICACION", OleDbType.Integer, 0, "CD_CALIFICACION"))
        odcUpdate.Parameters.Add(New OleDbParameter("CD_TIPO_CREACION", OleDbType.VarWChar, 1, "CD_TIPO_CREACION"))
        odcUpdate.Parameters.Add(New OleDbParameter("ID_CONTADOR", OleDbType.Integer, 0, "ID_CONTADOR"))
        odcUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        odcUpdate.Parameters.Add(New OleDbParameter("NU_PERIODO_DIAS", OleDbType.Integer, 0, "NU_PERIODO_DIAS"))
        odcUpdate.Parameters.Add(New OleDbParameter("NU_PERSONAS", OleDbType.SmallInt, 0, "NU_PERSONAS"))
        odcUpdate.Parameters.Add(New OleDbParameter("TX_CALIFICACION", OleDbType.VarWChar, 200, "TX_CALIFICACION"))
        ' From here on each parameter reads DataRowVersion.Original, the value the row held when
        ' it was filled. The seven parameters above carry the edited values instead.
        odcUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_CREACION", OleDbType.VarWChar, 1, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "CD_TIPO_CREACION", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_ID_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "ID_CONTADOR", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_NU_PERIODO_DIAS", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERIODO_DIAS", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_CD_CALIFICACION", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", DataRowVersion.Original, Nothing))
        ' This is the second copy of the original CD_CALIFICACION, used for the "? IS NULL" test.
        ' With an original of Null, "CD_CALIFICACION = ?" is unknown but "? IS NULL AND
        ' CD_CALIFICACION IS NULL" is true, so the row still matches; with an original of 5, the
        ' first half decides.
        odcUpdate.Parameters.Add(New OleDbParameter("Original_CD_CALIFICACION1", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_NU_PERSONAS", OleDbType.SmallInt, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERSONAS", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_NU_PERSONAS1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERSONAS", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_TX_CALIFICACION", OleDbType.VarWChar, 200, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "TX_CALIFICACION", DataRowVersion.Original, Nothing))
        odcUpdate.Parameters.Add(New OleDbParameter("Original_TX_CALIFICACION1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "TX_CALIFICACION", DataRowVersion.Original, Nothing))

        ' Uses the same original-value match as the update's WHERE clause, so a row is deleted
        ' only if it is still unchanged in the table. The ten parameters below follow the marker
        ' order exactly, with doubled copies for the three nullable columns.
        odcDelete.CommandText = "DELETE FROM PATCD_CREACIONES_EMPLEO WHERE (CD_TIPO_CREACION = ?) AND (ID_CONTADOR = ?) AND (ID_SOLICITUD = ?) AND (NU_PERIODO_DIAS = ?) AND (CD_CALIFICACION = ? OR ? IS NULL AND CD_CALIFICACION IS NULL) AND (NU_PERSONAS = ? OR ? IS NULL AND NU_PERSONAS IS NULL) AND " + _
      "(TX_CALIFICACION = ? OR ? IS NULL AND TX_CALIFICACION IS NULL)"
        odcDelete.Connection = conn
        odcDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_CREACION", OleDbType.VarWChar, 1, ParameterDirection.Input, False, _
        CType(0, Byte), CType(0, Byte), "CD_TIPO_CREACION", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_ID_CONTADOR", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "ID_CONTADOR", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_NU_PERIODO_DIAS", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERIODO_DIAS", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_CD_CALIFICACION", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_CD_CALIFICACION1", OleDbType.Integer, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "CD_CALIFICACION", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_NU_PERSONAS", OleDbType.SmallInt, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERSONAS", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_NU_PERSONAS1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "NU_PERSONAS", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_TX_CALIFICACION", OleDbType.VarWChar, 200, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "TX_CALIFICACION", DataRowVersion.Original, Nothing))
        odcDelete.Parameters.Add(New OleDbParameter("Original_TX_CALIFICACION1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, _
         CType(0, Byte), CType(0, Byte), "TX_CALIFICACION", DataRowVersion.Original, Nothing))

        ' No connection is opened here. If conn is closed, Fill and Update open it for the call
        ' and close it again afterwards.
        adaptador.DeleteCommand = odcDelete
        adaptador.InsertCommand = odcInsert
        adaptador.SelectCommand = odcSelect
        adaptador.UpdateCommand = odcUpdate

        Return adaptador

    End Function

#End Region


#Region "Balance"
    ''' <summary>
    ''' Loads the balance rows for a solicitud and modelo; plantilla is 0 when omitted. The rows
    ''' returned depend on the select command that GetAdapterBalance builds from these three values.
    ''' </summary>
    Public Function ObtenerBalance(ByVal idSolicitud As Integer, ByVal modelo As String, Optional ByVal plantilla As Integer = 0) As dsBalanceDatos

        Dim ds As dsBalanceDatos = New dsBalanceDatos
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterBalance(idSolicitud, modelo, plantilla)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds

    End Function

    ''' <summary>
    ''' Unlike the other loaders, this one is not tied to a solicitud. It depends only on modelo and
    ''' plantilla and returns an untyped DataSet.
    ''' </summary>
    Public Function ObtenerBalanceEstructura(ByVal modelo As String, ByVal plantilla As Integer) As DataSet

        Dim ds As DataSet = New DataSet
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterBalanceEstructura(modelo, plantilla)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds

    End Function

    ''' <summary>
    ''' Also independent of any solicitud, this returns the typed dsEpigrafesCalculado filled by the
    ''' adapter built for modelo and plantilla.
    ''' </summary>
    Public Function ObtenerEpigrafeCalculado(ByVal modelo As String, ByVal plantilla As Integer) As dsEpigrafesCalculado

        Dim ds As dsEpigrafesCalculado = New dsEpigrafesCalculado
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterEpigrafeCalculado(modelo, plantilla)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds


    End Function

    ''' <summary>
    ''' Passes an extra activo string to GetAdapterBalanceWord and returns an untyped DataSet
    ''' holding one filled table.
    ''' </summary>
    Public Function ObtenerBalanceWord(ByVal idSolicitud As Integer, ByVal modelo As String, ByVal activo As String) As DataSet

        Dim ds As DataSet = New DataSet
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterBalanceWord(idSolicitud, modelo, activo)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Saves the pending changes of the first table using the write commands of the adapter built
    ''' for this solicitud and modelo with plantilla 0. As in GuardarEmpleo, a failure shows a
    ''' message and returns False.
    ''' </summary>
    Public Function GuardarBalance(ByVal ds As dsBalanceDatos, ByVal idSolicitud As Integer, ByVal modelo As String) As Boolean

        Dim estado As Boolean = False
        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        da = GetAdapterBalance(idSolicitud, modelo, 0)

        Try
            da.Update(ds, ds.Tables(0).TableName)
            estado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return estado
    End Function
#End Region


End Class

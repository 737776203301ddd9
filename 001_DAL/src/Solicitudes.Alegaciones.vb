' Builds and uses OleDb data adapters for three groups of rows tied to one request: the documents
' in PATCR_DOCUMENTOS_SOLICITUD, the allegations in PATCD_ALEGACIONES, and the RLT info. Each
' adapter pairs a select, filtered by request id when that id is positive, with insert, update and
' delete commands on the shared connection field conn. The three writing commands also go through
' AsignarTransaccion. The public Obtener* methods fill a data set through an adapter. The Guardar*
' methods build a fresh adapter and push the set's pending row changes back. A failed save is
' reported in a message box and returns False instead of throwing.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Solicitudes

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    'RLT
    '//////////////////////////////////////////////////////////////////////////////////////////////////
#Region "RLT"

    ''' <summary>
    ''' Returns an adapter for the documents attached to a request. OleDb binds "?" placeholders by
    ''' position, not by name, so each Parameters.Add sequence must follow the exact order of the
    ''' "?" marks in its SQL text. The update and delete match rows on the original values of key
    ''' and nullable columns, so a row changed in the database since it was read matches nothing. In
    ''' that case DataAdapter.Update raises DBConcurrencyException.
    ''' </summary>
    Private Function GetAdapterDocAsociada(ByVal idSolicitud As Integer) As OleDb.OleDbDataAdapter
        ' Declara los objetos Adaptador a utilizar
        Dim da As New OleDb.OleDbDataAdapter
        ' In Visual Basic, "As New" in a multi-variable Dim creates a separate OleDbCommand for
        ' each name, so the four commands share no parameters.
        Dim cmdSel, cmdIns, cmdDel, cmdUp As New OleDb.OleDbCommand

        ' Only the three writing commands are passed here; the select is left as it is.
        AsignarTransaccion(cmdIns, cmdUp, cmdDel)

        'Consulta
        cmdSel.CommandText = "SELECT CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, FH_PRESENTACION, " & _
                             "FH_SOLICITUD, ID_SOLICITUD, LG_DOC_ADJUNTO, LG_NECESARIO, TX_EMISOR, " & _
                             "TX_ORGANO, TX_PROCEDIMIENTO, LG_JUNTA FROM PATCR_DOCUMENTOS_SOLICITUD"
        ' With zero or a negative id, no WHERE is added and the select returns every row of the
        ' table. Only a positive id adds the filter and its single parameter.
        If idSolicitud > 0 Then
            cmdSel.CommandText += " WHERE (ID_SOLICITUD=?)"
            cmdSel.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))
        End If
        cmdSel.Connection = conn


        'Insert
        cmdIns.CommandText = "INSERT INTO PATCR_DOCUMENTOS_SOLICITUD(CD_APLICACION, CD_DOCUMENTO, CD_TIPO_SOLICITUD, " & _
                                "FH_PRESENTACION, FH_SOLICITUD, ID_SOLICITUD, LG_DOC_ADJUNTO, " & _
                                "LG_NECESARIO, TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO, LG_JUNTA) " & _
                                "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdIns.Connection = conn
        ' Insert parameters carry no row version, so they take each row's current values from the
        ' source column named in the last argument. CD_APLICACION is limited to 4 characters. A
        ' size of 0 lets the provider infer the length.
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_APLICACION", OleDb.OleDbType.VarWChar, 4, "CD_APLICACION"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_DOCUMENTO", OleDb.OleDbType.Integer, 0, "CD_DOCUMENTO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", OleDb.OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_PRESENTACION", OleDb.OleDbType.DBDate, 0, "FH_PRESENTACION"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_SOLICITUD", OleDb.OleDbType.DBDate, 0, "FH_SOLICITUD"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_DOC_ADJUNTO", OleDb.OleDbType.SmallInt, 0, "LG_DOC_ADJUNTO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_NECESARIO", OleDb.OleDbType.SmallInt, 0, "LG_NECESARIO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_EMISOR", OleDb.OleDbType.VarWChar, 0, "TX_EMISOR"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ORGANO", OleDb.OleDbType.VarWChar, 0, "TX_ORGANO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PROCEDIMIENTO", OleDb.OleDbType.VarWChar, 0, "TX_PROCEDIMIENTO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_JUNTA", OleDb.OleDbType.SmallInt, 0, "LG_JUNTA"))


        ''Update
        cmdUp.CommandText = "UPDATE PATCR_DOCUMENTOS_SOLICITUD SET CD_APLICACION = ?, CD_DOCUMENTO = ?, CD_TIPO_SOLICITUD = ?, " & _
                    "FH_PRESENTACION = ?, FH_SOLICITUD = ?, ID_SOLICITUD = ?, LG_DOC_ADJUNTO = ?, LG_NECESARIO = ?, TX_EMISOR = ?, TX_ORGANO  = ?, TX_PROCEDIMIENTO  = ?, LG_JUNTA  = ?  WHERE (CD_APLICACION = ?) AND (CD_DOCUMENTO = ?) AND " & _
                            "(CD_TIPO_SOLICITUD = ?) AND (ID_SOLICITUD = ?) AND (FH_PRESENTACION = ? OR ? IS NULL AND " & _
                            "FH_PRESENTACION IS NULL) AND (FH_SOLICITUD = ? OR ? IS NULL AND " & _
                            "FH_SOLICITUD IS NULL) AND (LG_DOC_ADJUNTO = ? OR ? IS NULL AND LG_DOC_ADJUNTO IS NULL) AND (LG_NECESARIO = ? OR ? IS NULL AND " & _
                            "LG_NECESARIO IS NULL)"
        cmdUp.Connection = conn
        ' These twelve parameters fill the SET list with current values, in column order. The
        ' twelve Original_* parameters that follow fill the WHERE clause: 12 + 4 + 8 = 24
        ' placeholders in total.
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_APLICACION", OleDb.OleDbType.VarWChar, 4, "CD_APLICACION"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_DOCUMENTO", OleDb.OleDbType.Integer, 0, "CD_DOCUMENTO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", OleDb.OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_PRESENTACION", OleDb.OleDbType.DBDate, 0, "FH_PRESENTACION"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_SOLICITUD", OleDb.OleDbType.DBDate, 0, "FH_SOLICITUD"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_DOC_ADJUNTO", OleDb.OleDbType.SmallInt, 0, "LG_DOC_ADJUNTO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_NECESARIO", OleDb.OleDbType.SmallInt, 0, "LG_NECESARIO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_EMISOR", OleDb.OleDbType.VarWChar, 0, "TX_EMISOR"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ORGANO", OleDb.OleDbType.VarWChar, 0, "TX_ORGANO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PROCEDIMIENTO", OleDb.OleDbType.VarWChar, 0, "TX_PROCEDIMIENTO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_JUNTA", OleDb.OleDbType.SmallInt, 0, "LG_JUNTA"))
        ' The four key columns are compared with a plain "=", so their original values must not be
        ' null. A null key never equals anything, and the update would affect no row.
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_APLICACION", OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_APLICACION", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_PRESENTACION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column appears twice in the WHERE clause as "col = ? OR ? IS NULL AND col
        ' IS NULL". Positional binding cannot reuse one parameter, so two parameters read the same
        ' original value. For example, an original FH_PRESENTACION of null makes the second test
        ' true and matches a row whose column is null. TX_EMISOR, TX_ORGANO, TX_PROCEDIMIENTO and
        ' LG_JUNTA are not compared, so changes to them alone don't stop the update.
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_PRESENTACION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_SOLICITUD", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_SOLICITUD1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_DOC_ADJUNTO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_DOC_ADJUNTO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_NECESARIO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_NECESARIO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", System.Data.DataRowVersion.Original, Nothing))


        'Delete
        cmdDel.CommandText = "DELETE FROM PATCR_DOCUMENTOS_SOLICITUD WHERE (CD_APLICACION = ?) AND " & _
                                        "(CD_DOCUMENTO = ?) AND (CD_TIPO_SOLICITUD = ?) AND (ID_SOLICITUD = ?) AND " & _
                                        "(FH_PRESENTACION = ? OR ? IS NULL AND FH_PRESENTACION IS NULL) AND " & _
                                        "(FH_SOLICITUD = ? OR ? IS NULL AND FH_SOLICITUD IS NULL) AND " & _
                                        "(LG_DOC_ADJUNTO = ? OR ? IS NULL AND LG_DOC_ADJUNTO IS NULL) AND " & _
                                        "(LG_NECESARIO = ? OR ? IS NULL AND LG_NECESARIO IS NULL)"
        cmdDel.Connection = conn

        ' The delete WHERE is the same as the update's, so it needs the same twelve original-value
        ' parameters in the same order: four keys, then two per nullable column.
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_APLICACION", OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_APLICACION", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_PRESENTACION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_PRESENTACION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_SOLICITUD", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_SOLICITUD1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_DOC_ADJUNTO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_DOC_ADJUNTO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DOC_ADJUNTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_NECESARIO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_NECESARIO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NECESARIO", System.Data.DataRowVersion.Original, Nothing))

        ' Asigna los Command al DataAdapter
        da.DeleteCommand = cmdDel
        ' The adapter chooses among these commands by each row's RowState when Update is called.
        ' The select is used only by Fill.
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        da.UpdateCommand = cmdUp

        Return da
    End Function

#End Region '/RLT

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    'ALEGACIONES
    '//////////////////////////////////////////////////////////////////////////////////////////////////
#Region "ALEGACIONES"
    ''' <summary>
    ''' Returns the allegations of one request, or of all requests when idSolicitud is not positive.
    ''' No error handling is done here, so a failure in Fill reaches the caller.
    ''' </summary>
    Public Function ObtenerAlegaciones(ByVal idSolicitud As Integer) As BOL.dsAlegaciones
        Dim ds As New BOL.dsAlegaciones 'DataSet que vamos a rellenar
        Dim da As New OleDb.OleDbDataAdapter 'Adaptador que rellenará el DataSet

        da = GetAdapterAlegaciones(idSolicitud)

        ' An empty table is added so that Tables(0) exists. Fill always targets the first table of
        ' the set. With the default MissingSchemaAction, Fill adds any columns that table lacks
        ' from the select's result.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Saves the pending inserts, updates and deletes of the first table of ds. Returns True only
    ''' if the whole Update call finishes without an exception.
    ''' </summary>
    Public Function GuardarAlegaciones(ByVal ds As BOL.dsAlegaciones, ByVal idSolicitud As Integer) As Boolean
        Dim bRes As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter 'Adaptador que guardará el DataSet

        ' The id only shapes the adapter's select. The writing commands act on whatever changed
        ' rows ds holds, whichever request they belong to.
        da = GetAdapterAlegaciones(idSolicitud)

        Try
            ' By default the adapter stops at the first row that fails. Rows sent before that
            ' failure are not undone by this method.
            da.Update(ds, ds.Tables(0).TableName)
            bRes = True 'Devuelve true si se ha guardado OK.
        Catch ex As Exception
            ' The exception is swallowed after being shown. Callers learn of the failure only
            ' through the False return, not the error itself.
            MessageBox.Show(ex.Message)
        End Try

        Return bRes
    End Function

    ''' <summary>
    ''' Returns an adapter for PATCD_ALEGACIONES. Rows are identified by ID_SOLICITUD together with
    ''' TX_PROYECTO. Both update and delete match on the original values of just those two columns,
    ''' so no other column is checked for concurrent changes.
    ''' </summary>
    Private Function GetAdapterAlegaciones(ByVal idSolicitud As Integer) As OleDb.OleDbDataAdapter
        ' Declara los objetos Adaptador a utilizar
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel, cmdIns, cmdDel, cmdUp As New OleDb.OleDbCommand

        AsignarTransaccion(cmdIns, cmdUp, cmdDel)

        'Consulta
        cmdSel.CommandText = "SELECT ID_SOLICITUD, TX_PROYECTO, CD_CONCEDIDA, LG_ACEPTA, " & _
                            "TX_ALEGACIONES, ID_EXPEDIENTE FROM PATCD_ALEGACIONES"
        ' As with the documents, a zero or negative id leaves the select unfiltered, returning
        ' every allegation.
        If idSolicitud > 0 Then
            cmdSel.CommandText += " WHERE (ID_SOLICITUD=?)"
            cmdSel.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))
        End If
        cmdSel.Connection = conn


        'Insert
        cmdIns.CommandText = "INSERT INTO PATCD_ALEGACIONES(ID_SOLICITUD, TX_PROYECTO, CD_CONCEDIDA, LG_ACEPTA, " & _
                                "TX_ALEGACIONES, ID_EXPEDIENTE) VALUES (?, ?, ?, ?, ?, ?)"
        cmdIns.Connection = conn
        ' Six insert parameters, in the column order of the INSERT list. ID_EXPEDIENTE is bound as
        ' text, not as a number.
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PROYECTO", OleDb.OleDbType.VarWChar, 0, "TX_PROYECTO"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CONCEDIDA", OleDb.OleDbType.SmallInt, 0, "CD_CONCEDIDA"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_ACEPTA", OleDb.OleDbType.SmallInt, 0, "LG_ACEPTA"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ALEGACIONES", OleDb.OleDbType.VarWChar, 0, "TX_ALEGACIONES"))
        cmdIns.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_EXPEDIENTE", OleDb.OleDbType.VarWChar, 0, "ID_EXPEDIENTE"))

        'Update
        cmdUp.CommandText = "UPDATE PATCD_ALEGACIONES SET ID_SOLICITUD = ?, TX_PROYECTO = ?, " & _
                                "CD_CONCEDIDA = ?, LG_ACEPTA = ?, TX_ALEGACIONES = ?, ID_EXPEDIENTE = ? " & _
                                "WHERE (ID_SOLICITUD = ?) AND (TX_PROYECTO = ?) "
        cmdUp.Connection = conn
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PROYECTO", OleDb.OleDbType.VarWChar, 0, "TX_PROYECTO"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CONCEDIDA", OleDb.OleDbType.SmallInt, 0, "CD_CONCEDIDA"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_ACEPTA", OleDb.OleDbType.SmallInt, 0, "LG_ACEPTA"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ALEGACIONES", OleDb.OleDbType.VarWChar, 0, "TX_ALEGACIONES"))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_EXPEDIENTE", OleDb.OleDbType.VarWChar, 0, "ID_EXPEDIENTE"))
        ' The two WHERE placeholders come after the six SET values. Positions 7 and 8 take the
        ' original id and project text, so a row whose key columns were edited is still found
        ' under its old key. TX_PROYECTO is compared with "=", so a row with a null project is
        ' never matched.
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUp.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PROYECTO", OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROYECTO", System.Data.DataRowVersion.Original, Nothing))

        'Delete
        cmdDel.CommandText = "DELETE FROM PATCD_ALEGACIONES WHERE (ID_SOLICITUD = ?) AND " & _
                                        "(TX_PROYECTO = ?) "
        cmdDel.Connection = conn
        ' The delete uses the same two-column key, bound from original values in the order of the
        ' WHERE clause: id first, then project text.
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PROYECTO", OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROYECTO", System.Data.DataRowVersion.Original, Nothing))
        ' Asigna los Command al DataAdapter
        da.DeleteCommand = cmdDel
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        da.UpdateCommand = cmdUp

        Return da
    End Function


#End Region '/ALEGACIONES

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    'INFO RLT
    '//////////////////////////////////////////////////////////////////////////////////////////////////
#Region "INFO RLT"

    ''' <summary>
    ''' Follows the same pattern as ObtenerAlegaciones, using the adapter from GetAdapterInfoRLT.
    ''' The id is passed through to that method.
    ''' </summary>
    Public Function ObtenerInfoRLT(ByVal idSolicitud As Integer) As BOL.dsInfoRLT
        Dim ds As New BOL.dsInfoRLT 'DataSet que vamos a rellenar
        Dim da As New OleDb.OleDbDataAdapter 'Adaptador que rellenará el DataSet

        da = GetAdapterInfoRLT(idSolicitud)

        ' Ensures Tables(0) exists before Fill, which writes into the first table of the set.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function
    ''' <summary>
    ''' Saves the pending changes of the set's first table through a newly built InfoRLT adapter.
    ''' Returns False after showing the message when Update throws.
    ''' </summary>
    Public Function GuardarInfoRLT(ByVal ds As BOL.dsInfoRLT, ByVal idSolicitud As Integer) As Boolean
        Dim bRes As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter 'Adaptador que guardará el DataSet

        da = GetAdapterInfoRLT(idSolicitud)

        Try
            ' The table is named explicitly so that Update maps to the first table of the set.
            ' Only rows in an Added, Modified or Deleted state produce commands.
            da.Update(ds, ds.Tables(0).TableName)
            bRes = True 'Devuelve true si se ha guardado OK.
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bRes
    End Function

#End Region '/INFO RLT

End Class

' Loads and saves the child rows of one request (solicitud) through OleDb data adapters: annual
' distributions, related subsidies, investment and expense lines, and valuation criteria. Each
' GetAdapter method builds a select filtered by the request id, plus insert, update and delete
' commands whose parameters read values from DataRow columns, all on the class's shared conn. Each
' Obtener method fills the first table of a new typed dataset. Each Guardar method rebuilds the
' same adapter and sends that table's pending row changes, so the dataset it receives should come
' from a load followed by edits. OleDb fills the ? markers by position, so the order of
' Parameters.Add must follow the order of the markers in each SQL text.
Option Strict Off
Imports System.Data.OleDb
Imports BOL
Partial Public Class Solicitudes

    ''' <summary>
    ''' Obtiene el adaptador relacionado con la info de distribucion anual
    ''' </summary>
    ''' <param name="idSolicitud">Id de la solicitud que se quiere cargar</param>
    Private Function GetAdapterDistAnual(ByVal idSolicitud As Integer, Optional ByVal tipoDistr As String = "") As OleDbDataAdapter
        'Creamos un adaptador de datos
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        'Creamos los comandos que se van a utilizar
        Dim cmdInsert As OleDbCommand = New OleDbCommand
        Dim cmdSelect As OleDbCommand = New OleDbCommand
        Dim cmdUpdate As OleDbCommand = New OleDbCommand
        Dim cmdDelete As OleDbCommand = New OleDbCommand
        'Ésta función sirve para hacer que todos los comandos utilicen la transacción
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)
        ' cmdSelect is not among the commands passed to AsignarTransaccion above, so only the
        ' three write commands go through it and the select runs on conn alone.
        cmdSelect.CommandText = "SELECT ID_SOLICITUD, LG_TIPO_DISTRIBUCION, NU_AGNO, NU_PORCENTAJE FROM PATCD_DISTRIBUCIONES_ANUAL " & _
                                "WHERE ID_SOLICITUD=?"
        cmdSelect.Connection = conn
        ' The request id is bound first because it fills the first ? marker; the parameter name is
        ' only a label for OleDb.
        cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        ' An empty tipoDistr, which is the default, leaves the query returning every distribution
        ' type for the request. For example, idSolicitud 7 with tipoDistr "A" reads WHERE
        ' ID_SOLICITUD=7 AND LG_TIPO_DISTRIBUCION='A', and the second parameter is added after the
        ' first to match that order.
        If (tipoDistr <> "") Then
            cmdSelect.CommandText = cmdSelect.CommandText & " AND LG_TIPO_DISTRIBUCION=?"
            cmdSelect.Parameters.Add(New OleDbParameter("LG_TIPO_DISTRIBUCION", tipoDistr))
        End If
        cmdInsert.CommandText = "INSERT INTO PATCD_DISTRIBUCIONES_ANUAL(ID_SOLICITUD, LG_TIPO_DISTRIBUCION, NU_AGNO, NU_PORCENTAJE) VALUES (?, ?, ?, ?)"
        cmdInsert.Connection = conn
        ' Each insert parameter names a source column, so at Update time it takes that column's
        ' current value from the row being inserted; the four Adds follow the INSERT column list.
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' A VarWChar size of 1 caps what is sent for this column at one character.
        cmdInsert.Parameters.Add(New OleDbParameter("LG_TIPO_DISTRIBUCION", OleDbType.VarWChar, 1, "LG_TIPO_DISTRIBUCION"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.Double, 0, "NU_PORCENTAJE"))

        ' The WHERE clause compares every column with the values the row had when it was loaded,
        ' so the update matches zero rows if another session changed or removed that row
        ' meanwhile. The adapter then raises DBConcurrencyException. The four SET markers take
        ' current values and the five WHERE markers take originals.
        cmdUpdate.CommandText = "UPDATE PATCD_DISTRIBUCIONES_ANUAL SET ID_SOLICITUD = ?, LG_TIPO_DISTRIBUCION = ?, NU_AGNO = ?, NU_PORCENTAJE = ? WHERE (ID_SOLICITUD = ?) AND (LG_TIPO_DISTRIBUCION = ?) AND (NU_AGNO = ?) AND (NU_PORCENTAJE = ? OR ? IS NULL AND NU_PORCENTAJE IS NULL)"
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_TIPO_DISTRIBUCION", OleDbType.VarWChar, 1, "LG_TIPO_DISTRIBUCION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.Double, 0, "NU_PORCENTAJE"))
        ' DataRowVersion.Original makes these parameters read the row as it was at load, or at the
        ' last AcceptChanges, rather than as edited.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_TIPO_DISTRIBUCION", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_TIPO_DISTRIBUCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_AGNO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        ' NU_PORCENTAJE is bound twice because its test needs two markers. If the original was 25,
        ' "NU_PORCENTAJE = 25" matches and "25 IS NULL" is false. If the original was DBNull, the
        ' equality is unknown, but "NULL IS NULL AND NU_PORCENTAJE IS NULL" matches the row.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))

        ' The delete uses the same original-value test as the update, without a SET part, so it
        ' needs only the five original parameters.
        cmdDelete.CommandText = "DELETE FROM PATCD_DISTRIBUCIONES_ANUAL " & _
                                "WHERE (ID_SOLICITUD = ?) AND (LG_TIPO_DISTRIBUCION = ?) AND (NU_AGNO = ?) AND (NU_PORCENTAJE = ? OR ? IS NULL AND NU_PORCENTAJE IS NULL)"
        cmdDelete.Connection = conn
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_LG_TIPO_DISTRIBUCION", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_TIPO_DISTRIBUCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_AGNO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE", DataRowVersion.Original, Nothing))

        ' The adapter picks one of these commands per row at Update time, based on the row's
        ' RowState: Added uses insert, Modified uses update, Deleted uses delete.
        da.DeleteCommand = cmdDelete
        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect
        da.UpdateCommand = cmdUpdate

        ' Nothing here opens conn or runs a command; the caller's Fill or Update does both.
        Return da
    End Function

#Region "SUBVENCIONES PARA DESARROLLO RURAL (PATCD_SUBVENCIONES_RELACIONADA)"

    ''' <summary>
    ''' Returns a new typed dataset filled with the request's subsidies. When ordenar is True, the
    ''' rows come back in the order set by the select below. Filled rows start as Unchanged, so a
    ''' later GuardarSubvenciones sends only rows that were added, edited or deleted after this
    ''' load.
    ''' </summary>
    Public Function ObtenerSubvenciones(ByVal idSolicitud As Integer, Optional ByVal ordenar As Boolean = False) As BOL.dsSubvenciones
        Dim ds As New BOL.dsSubvenciones
        Dim da As New OleDbDataAdapter
        da = GetAdapterSubvenciones(idSolicitud, ordenar)
        ' Tables.Add() appends an empty table at the end of the collection. Fill below still
        ' targets index 0, the first table in the dataset.
        ds.Tables.Add()
        ' Fill opens conn if it is closed and closes it afterwards, and leaves an already-open
        ' connection open.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' idSolicitud only shapes the select, which Update does not run. Each row is written with its
    ''' own ID_SOLICITUD value. Returns True only when Update completes without an exception.
    ''' </summary>
    Public Function GuardarSubvenciones(ByVal ds As dsSubvenciones, ByVal idSolicitud As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterSubvenciones(idSolicitud, False)

        Try
            ' Only the table at index 0, by name, is processed. Rows sent before a failing row are
            ' not undone here.
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' Any error, including a DBConcurrencyException from a zero-row update or delete, is
            ' shown in a message box and swallowed, so the caller sees only False.
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        Return resultado
    End Function

    Private Function GetAdapterSubvenciones(ByVal idSolicitud As Integer, ByVal ordenar As Boolean) As OleDbDataAdapter
        'Creamos un adaptador de datos
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        'Creamos los comandos que se van a utilizar
        Dim cmdInsert As OleDbCommand = New OleDbCommand
        Dim cmdSelect As OleDbCommand = New OleDbCommand
        Dim cmdUpdate As OleDbCommand = New OleDbCommand
        Dim cmdDelete As OleDbCommand = New OleDbCommand
        'Ésta función sirve para hacer que todos los comandos utilicen la transacción
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)
        ' The select must return every column named as a source column by the write commands, or
        ' those parameters would have no column in the filled table.
        cmdSelect.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS FROM PATCD_SUBVENCIONES_RELACIONADA WHERE ID_SOLICITUD=?"
        cmdSelect.Connection = conn
        cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        If (ordenar) Then
            ' Sorts descending on the one-character TX_SOLICITADA_APROBADA, then by oldest
            ' FH_SOLICITADA_APROBADA within each value; False keeps the order the database
            ' returns.
            cmdSelect.CommandText = cmdSelect.CommandText & " ORDER BY TX_SOLICITADA_APROBADA desc, FH_SOLICITADA_APROBADA asc"
        End If

        ' The seven markers map to the seven Adds below, in the same order as the column list.
        cmdInsert.CommandText = "INSERT INTO PATCD_SUBVENCIONES_RELACIONADA(FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS) VALUES (?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = conn
        cmdInsert.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, "FH_SOLICITADA_APROBADA"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.Integer, 0, "ID_SUBVENCION"))
        ' NU_IMPORTE is declared with precision 11 and scale 2, both as current here and as
        ' original in the WHERE parameters.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Current, Nothing))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))
        cmdInsert.Parameters.Add(New OleDbParameter("LG_MINIMIS", OleDbType.Integer, 0, "LG_MINIMIS"))

        ' The row is found by ID_SOLICITUD and ID_SUBVENCION plus the original date, amount and
        ' two text columns. LG_MINIMIS is set but not compared, so a change by someone else to
        ' that column alone does not make the update miss.
        cmdUpdate.CommandText = "UPDATE PATCD_SUBVENCIONES_RELACIONADA SET FH_SOLICITADA_APROBADA = ?, ID_SOLICITUD = ?, ID_SUBVENCION = ?, NU_IMPORTE = ?, TX_OTRA_ADMINISTRACION = ?, TX_SOLICITADA_APROBADA = ?, " & _
                                "LG_MINIMIS = ? WHERE (ID_SOLICITUD = ?) AND (ID_SUBVENCION = ?) AND (FH_SOLICITADA_APROBADA = ? OR ? IS NULL AND FH_SOLICITADA_APROBADA IS NULL) AND (NU_IMPORTE = ? OR ? IS NULL AND NU_IMPORTE IS NULL) AND (TX_OTRA_ADMINISTRACION = ? OR" & _
                                " ? IS NULL AND TX_OTRA_ADMINISTRACION IS NULL) AND (TX_SOLICITADA_APROBADA = ? OR ? IS NULL AND TX_SOLICITADA_APROBADA IS NULL) "
        cmdUpdate.Connection = conn
        ' The first seven parameters fill the SET markers with current values. The following ten
        ' fill the WHERE clause with original values.
        cmdUpdate.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, "FH_SOLICITADA_APROBADA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.Integer, 0, "ID_SUBVENCION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Current, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_MINIMIS", OleDbType.Integer, 0, "LG_MINIMIS"))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SUBVENCION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        ' Each nullable column is bound twice for its "= ? OR ? IS NULL" pair. An original date of
        ' DBNull matches only rows whose FH_SOLICITADA_APROBADA is also NULL.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA1", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))

        ' The delete uses the same WHERE clause as the update, so a row already changed by someone
        ' else matches nothing and raises a concurrency error instead of being deleted.
        cmdDelete.CommandText = "DELETE FROM PATCD_SUBVENCIONES_RELACIONADA WHERE (ID_SOLICITUD = ?) AND (ID_SUBVENCION = ?) AND " & _
                                "(FH_SOLICITADA_APROBADA = ? OR ? IS NULL AND FH_SOLICITADA_APROBADA IS NULL) AND (NU_IMPORTE = ? OR " & _
                                "? IS NULL AND NU_IMPORTE IS NULL) AND (TX_OTRA_ADMINISTRACION = ? OR ? IS NULL AND TX_OTRA_ADMINISTRACION IS NULL) AND " & _
                                "(TX_SOLICITADA_APROBADA = ? OR ? IS NULL AND TX_SOLICITADA_APROBADA IS NULL)"
        cmdDelete.Connection = conn
        ' These ten original-value parameters follow the WHERE markers exactly: two keys, then a
        ' pair for each of the four nullable columns.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SUBVENCION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 11, ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA1", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", DataRowVersion.Original, Nothing))

        da.DeleteCommand = cmdDelete
        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect
        da.UpdateCommand = cmdUpdate

        Return da
    End Function

#End Region

#Region "INVERSIONES Y GASTOS DE AGENTE DINAMIZADOR"

    ''' <summary>
    ''' Same load pattern as ObtenerSubvenciones, over PATCD_DESC_INVERSION, returning a
    ''' dsDesInversion.
    ''' </summary>
    Public Function ObtenerInversionesGastos(ByVal idSolicitud As Integer, Optional ByVal ordenar As Boolean = False) As BOL.dsDesInversion
        Dim ds As New BOL.dsDesInversion
        Dim da As New OleDbDataAdapter
        da = GetAdapterInversionesGastos(idSolicitud, ordenar)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Same save pattern as GuardarSubvenciones. A missing key row or any database error ends in a
    ''' message box and a False return.
    ''' </summary>
    Public Function GuardarInversionesGastos(ByVal ds As dsDesInversion, ByVal idSolicitud As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterInversionesGastos(idSolicitud, False)

        Try
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for investment and expense lines. Unlike the subsidy adapter, its update
    ''' and delete find rows by the two ID columns only.
    ''' </summary>
    Private Function GetAdapterInversionesGastos(ByVal idSolicitud As Integer, ByVal ordenar As Boolean) As OleDbDataAdapter
        'Creamos un adaptador de datos
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        'Creamos los comandos que se van a utilizar
        Dim cmdInsert As OleDbCommand = New OleDbCommand
        Dim cmdSelect As OleDbCommand = New OleDbCommand
        Dim cmdUpdate As OleDbCommand = New OleDbCommand
        Dim cmdDelete As OleDbCommand = New OleDbCommand
        'Ésta función sirve para hacer que todos los comandos utilicen la transacción
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        cmdSelect.CommandText = "SELECT ID_SOLICITUD, ID_DESC_INVERSION, TX_INVERSION, NU_UNIDAD, NU_PVP, NU_IMPORTE, NU_AGNO FROM PATCD_DESC_INVERSION WHERE ID_SOLICITUD=?"
        cmdSelect.Connection = conn
        cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        ' With ID_SOLICITUD fixed by the WHERE clause, sorting by it and then by ID_DESC_INVERSION
        ' effectively orders the lines by ID_DESC_INVERSION.
        If (ordenar) Then
            cmdSelect.CommandText = cmdSelect.CommandText & " ORDER BY ID_SOLICITUD, ID_DESC_INVERSION"
        End If

        ' ID_DESC_INVERSION is taken from the row, so each new row must carry its value before
        ' saving.
        cmdInsert.CommandText = "INSERT INTO PATCD_DESC_INVERSION(ID_DESC_INVERSION, ID_SOLICITUD, TX_INVERSION, NU_UNIDAD, NU_PVP, NU_IMPORTE, NU_AGNO) VALUES (?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.Connection = conn
        cmdInsert.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' A size of 0 lets OleDb take the length from the value being sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_INVERSION", OleDbType.VarWChar, 0, "TX_INVERSION"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_UNIDAD", OleDbType.Integer, 0, "NU_UNIDAD"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PVP", OleDbType.Double, 0, "NU_PVP"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 0, "NU_IMPORTE"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))

        ' Only the two keys are compared. Other users' edits to the other columns are overwritten
        ' without a concurrency error, and the update misses only if the key row no longer exists.
        cmdUpdate.CommandText = "UPDATE PATCD_DESC_INVERSION SET TX_INVERSION = ?,  NU_UNIDAD = ?, NU_PVP = ?, NU_IMPORTE = ?, NU_AGNO = ? " & _
                                "WHERE (ID_SOLICITUD = ?) AND (ID_DESC_INVERSION = ?) "
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_INVERSION", OleDbType.VarWChar, 0, "TX_INVERSION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_UNIDAD", OleDbType.Integer, 0, "NU_UNIDAD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PVP", OleDbType.Double, 0, "NU_PVP"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 0, "NU_IMPORTE"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        ' These two fill the two WHERE markers with the row's current key values, coming after the
        ' five SET values in marker order.
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, "ID_DESC_INVERSION"))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_INVERSION", OleDbType.VarWChar, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_INVERSION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_UNIDAD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_UNIDAD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PVP", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PVP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_AGNO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_DESC_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DESC_INVERSION", DataRowVersion.Original, Nothing))

        ' The delete removes the row with the originally loaded keys. Other column values are not
        ' checked.
        cmdDelete.CommandText = "DELETE FROM PATCD_DESC_INVERSION WHERE (ID_SOLICITUD = ?) AND (ID_DESC_INVERSION = ?) "
        cmdDelete.Connection = conn
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_DESC_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DESC_INVERSION", DataRowVersion.Original, Nothing))

        da.DeleteCommand = cmdDelete
        da.InsertCommand = cmdInsert
        da.SelectCommand = cmdSelect
        da.UpdateCommand = cmdUpdate

        Return da
    End Function


#End Region

#Region "CRITERIOS DE VALORACION DE SOLICITUDES (PATCD_BAREMA_SOLICITUDES)"

    ''' <summary>
    ''' Same load pattern, filling table 0 of a new DsBaremaSol from the adapter returned by
    ''' GetAdapterCriteriosValoracion for the request and sort flag.
    ''' </summary>
    Public Function ObtenerCriteriosValoracion(ByVal idSolicitud As Integer, Optional ByVal ordenar As Boolean = False) As BOL.DsBaremaSol
        Dim ds As New BOL.DsBaremaSol
        Dim da As New OleDbDataAdapter
        da = GetAdapterCriteriosValoracion(idSolicitud, ordenar)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function


#End Region


End Class

' Builds OleDb data adapters that move rows between in-memory data tables and two database tables
' keyed by a payment request id: PATCD_FINANCIACION_GASTO, with eight Double amounts, and
' PATCD_DIFERENCIA_PREVISTO, with planned and actual costs and their texts. Each GetAdapter method
' wires select, insert, update and delete commands to the class-wide connection Me.conn and passes
' the three writing commands to AsignarTransaccion before returning the adapter. The Obtener
' methods create a dataset, add a table and Fill it. GuardarDiferenciaPrevisto hands a dataset
' back to a new adapter, whose Update picks insert, update or delete for each row from its row
' state.
Option Strict Off
Imports System
Imports BOL
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms

Partial Public Class SolicitudesPago

#Region "PATCD_FINANCIACION_GASTO"

    ''' <summary>
    ''' Returns an adapter for PATCD_FINANCIACION_GASTO, whose rows hold one integer request id and
    ''' eight Double amounts. With the default idSolicitudPago of 0 the select gets no WHERE clause,
    ''' so Fill would load every row of the table; any other value restricts it to that request.
    ''' Each call builds new command objects, so adapters from separate calls share only Me.conn and
    ''' whatever AsignarTransaccion attaches to the writing commands; the select command is not
    ''' passed to it.
    ''' </summary>
    Private Function GetAdapterFinanciacionGasto(Optional ByVal idSolicitudPago As Integer = 0) As OleDbDataAdapter

        Dim sql As New OleDbDataAdapter

        'SELECT
        Dim cmdSelect As New OleDbCommand

        'INSERT
        Dim cmdInsert As New OleDbCommand

        'UPDATE
        Dim cmdUpdate As New OleDbCommand

        'DELETE
        Dim cmdDelete As New OleDbCommand

        'Asignamos la transacción a cada comando
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        ' The select lists its columns in the same order as the insert. OleDb binds each "?"
        ' placeholder by position, not by parameter name, so every Parameters.Add below must
        ' follow the order of the placeholders in its command text.
        cmdSelect.CommandText = "SELECT ID_SOLICITUD_PAGO, NU_ANTICIPOS, NU_ESPECIE, NU_FONDOS_PROPIOS, NU_IVA_RECUPERABLE, NU_MATERIAL_PROPIO, NU_OTRAS_SUBVENCION, NU_OTROS, NU_PRESTAMOS FROM PATCD_FINANCIACION_GASTO"
        'El comando utiliza una colección de conexiones 
        cmdSelect.Connection = Me.conn
        'Filtramos por la clave principal y parámetros
        If idSolicitudPago <> 0 Then
            ' The filter is appended only for a nonzero id, so the single parameter on the next
            ' line is added only when its placeholder exists; an id of 0 leaves both the text and
            ' the collection without it.
            cmdSelect.CommandText = cmdSelect.CommandText & " WHERE ID_SOLICITUD_PAGO=?"
            ' This parameter is built from a value rather than a source column, so its OleDb type
            ' is inferred from the Integer argument and stays fixed for the adapter's lifetime.
            cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        ' Nine placeholders, filled in order by the nine parameters below. Each parameter reads
        ' the Current version of its named column in the row being inserted, and size 0 lets the
        ' size follow the value.
        cmdInsert.CommandText = "INSERT INTO PATCD_FINANCIACION_GASTO(ID_SOLICITUD_PAGO, NU_ANTICIPOS, NU_ESPECIE, NU_FONDOS_PROPIOS, NU_IVA_RECUPERABLE, NU_MATERIAL_PROPIO, NU_OTRAS_SUBVENCION, NU_OTROS, NU_PRESTAMOS) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        'El comando utiliza una colección de conexiones 
        cmdInsert.Connection = Me.conn
        'Parámetros
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        ' Every amount column is sent as Double; a DBNull in the row is written as NULL.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_ANTICIPOS", OleDbType.Double, 0, "NU_ANTICIPOS"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_ESPECIE", OleDbType.Double, 0, "NU_ESPECIE"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_FONDOS_PROPIOS", OleDbType.Double, 0, "NU_FONDOS_PROPIOS"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_MATERIAL_PROPIO", OleDbType.Double, 0, "NU_MATERIAL_PROPIO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_OTRAS_SUBVENCION", OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_OTROS", OleDbType.Double, 0, "NU_OTROS"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PRESTAMOS", OleDbType.Double, 0, "NU_PRESTAMOS"))

        ' Placeholders: 9 in SET, 1 for the key and 2 for each of the eight amounts, 26 in all,
        ' matching the 9 current-value and 17 original-value parameters below in the same order.
        ' The pattern "col = ? OR ? IS NULL AND col IS NULL" lets a NULL original match. If
        ' NU_ANTICIPOS was DBNull when loaded, "NU_ANTICIPOS = NULL" is unknown, but the second
        ' test is true while the column is still NULL. If no row matches, Update sees zero rows
        ' affected and raises DBConcurrencyException.
        cmdUpdate.CommandText = "UPDATE PATCD_FINANCIACION_GASTO SET ID_SOLICITUD_PAGO = ?, NU_ANTICIPOS = ?, NU_ESPECIE = ?, NU_FONDOS_PROPIOS = ?, NU_IVA_RECUPERABLE = ?, NU_MATERIAL_PROPIO = ?, NU_OTRAS_SUBVENCION = ?, NU_OTROS = ?, NU_PRESTAMOS = ? WHERE (ID_SOLICITUD_PAGO = ?) AND (NU_ANTICIPOS = ? OR ? IS NULL AND NU_ANTICIPOS IS NULL) AND (NU_ESPECIE = ? OR ? IS NULL AND NU_ESPECIE IS NULL) AND (NU_FONDOS_PROPIOS = ? OR ? IS NULL AND NU_FONDOS_PROPIOS IS NULL) AND (NU_IVA_RECUPERABLE = ? OR ? IS NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_MATERIAL_PROPIO = ? OR ? IS NULL AND NU_MATERIAL_PROPIO IS NULL) AND (NU_OTRAS_SUBVENCION = ? OR ? IS NULL AND NU_OTRAS_SUBVENCION IS NULL) AND (NU_OTROS = ? OR ? IS NULL AND NU_OTROS IS NULL) AND (NU_PRESTAMOS = ? OR ? IS NULL AND NU_PRESTAMOS IS NULL)"
        'El comando utiliza una colección de conexiones 
        cmdUpdate.Connection = Me.conn
        'Parámetros
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        ' New values come from the Current row version, so the SET also rewrites
        ' ID_SOLICITUD_PAGO. A row can therefore move to another request id while the WHERE still
        ' finds it by its original id.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_ANTICIPOS", OleDbType.Double, 0, "NU_ANTICIPOS"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_ESPECIE", OleDbType.Double, 0, "NU_ESPECIE"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_FONDOS_PROPIOS", OleDbType.Double, 0, "NU_FONDOS_PROPIOS"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_MATERIAL_PROPIO", OleDbType.Double, 0, "NU_MATERIAL_PROPIO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_OTRAS_SUBVENCION", OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_OTROS", OleDbType.Double, 0, "NU_OTROS"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PRESTAMOS", OleDbType.Double, 0, "NU_PRESTAMOS"))
        'Original
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        ' Both parameters of each pair read the Original version of the same column, because that
        ' column appears twice in its WHERE test. The suffix 1 only keeps the names distinct and
        ' plays no part in binding.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_ANTICIPOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ANTICIPOS", DataRowVersion.Original, Nothing))
        ' Removing either member of a pair shifts every later placeholder by one, which binds the
        ' amounts to the wrong tests.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_ANTICIPOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ANTICIPOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_ESPECIE", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ESPECIE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_ESPECIE1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ESPECIE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_FONDOS_PROPIOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_FONDOS_PROPIOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_FONDOS_PROPIOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_FONDOS_PROPIOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_MATERIAL_PROPIO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_MATERIAL_PROPIO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_MATERIAL_PROPIO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_MATERIAL_PROPIO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_SUBVENCION", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTRAS_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_SUBVENCION1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTRAS_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTROS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTROS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTROS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTROS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRESTAMOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_PRESTAMOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PRESTAMOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_PRESTAMOS", DataRowVersion.Original, Nothing))

        'DELETE
        cmdDelete.CommandText = "DELETE FROM PATCD_FINANCIACION_GASTO WHERE (ID_SOLICITUD_PAGO = ?) AND (NU_ANTICIPOS = ? OR ? IS NULL AND NU_ANTICIPOS IS NULL) AND (NU_ESPECIE = ? OR ? IS NULL AND NU_ESPECIE IS NULL) AND (NU_FONDOS_PROPIOS = ? OR ? IS NULL AND NU_FONDOS_PROPIOS IS NULL) AND (NU_IVA_RECUPERABLE = ? OR ? IS NULL AND NU_IVA_RECUPERABLE IS NULL) AND (NU_MATERIAL_PROPIO = ? OR ? IS NULL AND NU_MATERIAL_PROPIO IS NULL) AND (NU_OTRAS_SUBVENCION = ? OR ? IS NULL AND NU_OTRAS_SUBVENCION IS NULL) AND (NU_OTROS = ? OR ? IS NULL AND NU_OTROS IS NULL) AND (NU_PRESTAMOS = ? OR ? IS NULL AND NU_PRESTAMOS IS NULL)"
        'El comando utiliza una colección de conexiones 
        cmdDelete.Connection = Me.conn
        'Parámetros
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        ' The delete has no SET part, so it takes only original values: 1 for the id plus 16 for
        ' the eight amount pairs. That makes 17, matching its 17 placeholders, in the same order
        ' as the update's original block.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_ANTICIPOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ANTICIPOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_ANTICIPOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ANTICIPOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_ESPECIE", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ESPECIE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_ESPECIE1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_ESPECIE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_FONDOS_PROPIOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_FONDOS_PROPIOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_FONDOS_PROPIOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_FONDOS_PROPIOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IVA_RECUPERABLE1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_IVA_RECUPERABLE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_MATERIAL_PROPIO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_MATERIAL_PROPIO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_MATERIAL_PROPIO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_MATERIAL_PROPIO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_SUBVENCION", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTRAS_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_SUBVENCION1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTRAS_SUBVENCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_OTROS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTROS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_OTROS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_OTROS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRESTAMOS", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_PRESTAMOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PRESTAMOS1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_PRESTAMOS", DataRowVersion.Original, Nothing))

        ' Update sends Added rows to InsertCommand, Modified rows to UpdateCommand and Deleted
        ' rows to DeleteCommand; the select runs only through Fill.
        sql.DeleteCommand = cmdDelete
        sql.InsertCommand = cmdInsert
        sql.SelectCommand = cmdSelect
        sql.UpdateCommand = cmdUpdate

        ' The caller receives the adapter and its commands. Nothing here opens Me.conn: Fill and
        ' Update open a closed connection themselves and close it again when they finish.
        Return sql

    End Function

#End Region

#Region "PATCD_DIFERENCIA_PREVISTO"

    ''' <summary>
    ''' Loads the PATCD_DIFERENCIA_PREVISTO rows of one request into a new dsDiferenciaPrevisto.
    ''' Under the adapter's default schema handling, Fill creates from the result set any columns
    ''' the target table lacks. A request with no rows yields a table with columns and zero rows.
    ''' </summary>
    Public Function ObtenerDiferenciaPrevisto(ByVal idSolicitudPago As Integer) As dsDiferenciaPrevisto

        Dim ds As New dsDiferenciaPrevisto
        Dim sql As New OleDbDataAdapter
        sql = GetAdapterDiferenciaPrevisto(idSolicitudPago)
        ' Tables.Add() appends an empty table with a default name. Fill below targets Tables(0),
        ' which is this new table only when the dataset starts with no tables; otherwise it is the
        ' first existing table.
        ds.Tables.Add()
        ' The filtered select runs here, so only rows whose ID_SOLICITUD_PAGO equals
        ' idSolicitudPago are loaded.
        sql.Fill(ds.Tables(0))
        Return ds

    End Function

    ''' <summary>
    ''' Writes the pending changes of the dataset's first table back to PATCD_DIFERENCIA_PREVISTO.
    ''' Returns True when Update finishes without an exception. idSolicitudPago only shapes the
    ''' select command, which Update does not run, so it has no bearing on which rows are written;
    ''' the row states in the table decide that.
    ''' </summary>
    Public Function GuardarDiferenciaPrevisto(ByVal ds As dsDiferenciaPrevisto, ByVal idSolicitudPago As Integer) As Boolean

        Dim resultado As Boolean = False
        Dim sql As New OleDbDataAdapter
        ' A new adapter is built for each save, so the parameter bindings always match the
        ' commands written in GetAdapterDiferenciaPrevisto.
        sql = GetAdapterDiferenciaPrevisto(idSolicitudPago)

        Try
            ' Update with a source-table name looks the table up in ds by that name, so the same
            ' table as ds.Tables(0) is processed. Rows are sent one at a time and each row that
            ' succeeds has its changes accepted. When a later row fails, the earlier ones stay
            ' written and accepted.
            sql.Update(ds, ds.Tables(0).TableName)

            ' Reached only if every row's command ran. A concurrency mismatch on any row raises
            ' DBConcurrencyException and skips this line.
            resultado = True
        Catch ex As Exception

            ' A failure shows up only as a message box with the exception text and a False return.
            ' The exception is not rethrown, so callers cannot tell a concurrency conflict from
            ' any other error.
            MessageBox.Show(ex.Message)
        End Try

        Return resultado

    End Function

    ''' <summary>
    ''' Returns an adapter for PATCD_DIFERENCIA_PREVISTO. Unlike GetAdapterFinanciacionGasto, the id
    ''' is required and the WHERE filter is always applied, so passing 0 selects only rows whose
    ''' ID_SOLICITUD_PAGO is 0 rather than the whole table. Rows are identified by the pair
    ''' CD_DIFERENCIA and ID_SOLICITUD_PAGO.
    ''' </summary>
    Private Function GetAdapterDiferenciaPrevisto(ByVal idSolicitudPago As Integer) As OleDbDataAdapter

        Dim sql As New OleDbDataAdapter

        'SELECT
        Dim cmdSelect As New OleDbCommand

        'INSERT
        Dim cmdInsert As New OleDbCommand

        'UPDATE
        Dim cmdUpdate As New OleDbCommand

        'DELETE
        Dim cmdDelete As New OleDbCommand

        'Asignamos la transacción a cada comando
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        ' These seven columns are the ones the insert and update write, so a loaded row carries
        ' every value those commands read.
        cmdSelect.CommandText = "SELECT CD_DIFERENCIA, DS_DESCRIPCION_HECHO, DS_DESCRIPCION_PREVISTO, " &
                                "ID_SOLICITUD_PAGO, NU_COSTE_HECHO, " &
                                "NU_COSTE_PREVISTO, TX_JUSTIFICACION " &
                                "FROM PATCD_DIFERENCIA_PREVISTO"
        'El comando utiliza una colección de conexiones 
        cmdSelect.Connection = Me.conn
        'Filtramos por la clave principal y parámetros

        cmdSelect.CommandText = cmdSelect.CommandText &
                                " WHERE ID_SOLICITUD_PAGO=?"
        ' This is the only select parameter, bound by position to the single placeholder just
        ' appended.
        cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))

        ' Seven placeholders, taken in order from the seven parameters below: Integer for the two
        ' ids, VarWChar for the three text columns and Double for the two costs.
        cmdInsert.CommandText = "INSERT INTO PATCD_DIFERENCIA_PREVISTO(CD_DIFERENCIA, DS_DESCRIPCION_HECHO, " &
                                "DS_DESCRIPCION_PREVISTO, ID_SOLICITUD_PAGO, NU_COSTE_HECHO, NU_COSTE_PREVISTO, " &
                                "TX_JUSTIFICACION) " &
                                "VALUES (?, ?, ?, ?, ?, ?, ?)"
        'El comando utiliza una colección de conexiones 
        cmdInsert.Connection = Me.conn
        'Parámetros
        cmdInsert.Parameters.Add(New OleDbParameter("CD_DIFERENCIA", OleDbType.Integer, 0, "CD_DIFERENCIA"))
        cmdInsert.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_HECHO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_HECHO"))
        cmdInsert.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_PREVISTO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_PREVISTO"))
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_COSTE_HECHO", OleDbType.Double, 0, "NU_COSTE_HECHO"))
        cmdInsert.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        cmdInsert.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))


        ' Placeholders: 7 in SET, 2 for the key pair and 2 for each of the two cost columns, 13 in
        ' all, matching the 7 current and 6 original parameters below. Only the key and the two
        ' costs are checked against their original values. A concurrent edit confined to
        ' DS_DESCRIPCION_HECHO, DS_DESCRIPCION_PREVISTO or TX_JUSTIFICACION is not detected and
        ' raises no DBConcurrencyException.
        cmdUpdate.CommandText = "UPDATE PATCD_DIFERENCIA_PREVISTO " &
                                "SET CD_DIFERENCIA = ?, DS_DESCRIPCION_HECHO = ?, DS_DESCRIPCION_PREVISTO = ?, ID_SOLICITUD_PAGO = ?, " &
                                "NU_COSTE_HECHO = ?, NU_COSTE_PREVISTO = ?, TX_JUSTIFICACION = ? " &
                                "WHERE (CD_DIFERENCIA = ?) AND (ID_SOLICITUD_PAGO = ?) " &
                                "AND (NU_COSTE_HECHO = ? OR ? IS NULL AND NU_COSTE_HECHO IS NULL) " &
                                "AND (NU_COSTE_PREVISTO = ? OR ? IS NULL AND NU_COSTE_PREVISTO IS NULL)"
        'El comando utiliza una colección de conexiones 
        cmdUpdate.Connection = Me.conn
        'Parámetros
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_DIFERENCIA", OleDbType.Integer, 0, "CD_DIFERENCIA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_HECHO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_HECHO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_PREVISTO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_PREVISTO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_HECHO", OleDbType.Double, 0, "NU_COSTE_HECHO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))
        'Original
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DIFERENCIA", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "CD_DIFERENCIA", DataRowVersion.Original, Nothing))
        ' The key originals come first, CD_DIFERENCIA then ID_SOLICITUD_PAGO, matching the WHERE.
        ' Because they are original values, a row whose key was edited in memory is still found by
        ' its old key.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_HECHO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_HECHO", DataRowVersion.Original, Nothing))
        ' This is the second member of the NU_COSTE_HECHO pair and feeds the "? IS NULL" test; it
        ' reads the same original value as the parameter above it.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_HECHO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_HECHO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))


        ' The delete uses the same WHERE as the update, so it needs only the 6 original
        ' parameters: the 2 key values and the two cost pairs.
        cmdDelete.CommandText = "DELETE FROM PATCD_DIFERENCIA_PREVISTO " &
                                "WHERE (CD_DIFERENCIA = ?) AND (ID_SOLICITUD_PAGO = ?) " &
                                "AND (NU_COSTE_HECHO = ? OR ? IS NULL AND NU_COSTE_HECHO IS NULL) " &
                                "AND (NU_COSTE_PREVISTO = ? OR ? IS NULL AND NU_COSTE_PREVISTO IS NULL)"
        'El comando utiliza una colección de conexiones 
        cmdDelete.Connection = Me.conn
        'Parámetros
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_DIFERENCIA", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "CD_DIFERENCIA", DataRowVersion.Original, Nothing))
        ' The order here must match the delete's placeholders: key pair first, then NU_COSTE_HECHO
        ' twice, then NU_COSTE_PREVISTO twice.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_HECHO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_HECHO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_HECHO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_HECHO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PREVISTO1", OleDbType.Double, 0, ParameterDirection.Input, False, System.Convert.ToByte(0), System.Convert.ToByte(0), "NU_COSTE_PREVISTO", DataRowVersion.Original, Nothing))

        ' The wiring is the same as in GetAdapterFinanciacionGasto: the adapter picks a writing
        ' command for each row state, and the select runs only through Fill.
        sql.DeleteCommand = cmdDelete
        sql.InsertCommand = cmdInsert
        sql.SelectCommand = cmdSelect
        sql.UpdateCommand = cmdUpdate

        Return sql

    End Function

#End Region

#Region "PATCD_DECLARATIVAS_SOLICITUD"

    ''' <summary>
    ''' Loads a report dataset for idSolicitud through GetAdapterDeclarativasPagoReport, passing
    ''' sFiltro along unchanged. It follows the same create, add-table and Fill steps as
    ''' ObtenerDiferenciaPrevisto. The method only reads: it fills and returns without calling
    ''' Update.
    ''' </summary>
    Public Function ObtenerDeclarativasPagoReport(ByVal idSolicitud As Integer, Optional ByVal sFiltro As String = "") As dsDeclarativasSolicitud

        Dim ds As New dsDeclarativasSolicitud
        Dim sql As New OleDbDataAdapter
        sql = GetAdapterDeclarativasPagoReport(idSolicitud, sFiltro)
        ds.Tables.Add()
        ' As in ObtenerDiferenciaPrevisto, Tables(0) is the table just added only when
        ' dsDeclarativasSolicitud starts with no tables.
        sql.Fill(ds.Tables(0))
        Return ds

    End Function

#End Region

End Class

' Reads and writes payment-request data through OleDb data adapters built on the class's conn. One
' pair of methods loads and saves declarative rows: the loader fills a dataset from a
' parameterized select, and the saver rebuilds the same adapter with insert, update and delete
' commands and sends the dataset's pending changes back. The other public methods each fill a
' fresh one-table DataSet with a joined row of request, applicant, representative and location
' columns. Every public method asks a private builder for a new adapter on each call, so no
' adapter, command or parameter value is kept between calls; the builders only configure commands,
' and Fill or Update runs them. A save works on whatever table sits at index 0, so callers should
' save the same dataset shape they loaded.
Option Strict Off
Option Explicit On
Imports System.Resources
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class SolicitudesPago


    ''' <summary>
    ''' Builds the declaratives adapter for the given id and fills the first table of a new
    ''' dsDeclarativas with what the select returns. An id with no rows gives an empty table rather
    ''' than an error. Connection or query errors reach the caller, since nothing here catches them.
    ''' </summary>
    Public Function ObtenerDatosDeclarativas(ByVal idSolicitudPago As Integer) As BOL.dsDeclarativas
        Dim ds As New BOL.dsDeclarativas

        'Nos traemos el adapter de la solicitud de Pago
        Dim adpt As New OleDbDataAdapter
        ' The adapter also carries insert, update and delete commands, but only the select runs
        ' here.
        adpt = GetAdapterDatosDeclarativas(idSolicitudPago)

        ' Adds a table to the set's collection so that Tables(0) exists even if the set defines
        ' none of its own.
        ds.Tables.Add()
        ' Fill opens conn if it is closed and closes it again afterwards, so callers need not
        ' manage the connection. Rows land in Tables(0), the same table the save method later
        ' passes to Update.
        adpt.Fill(ds.Tables(0))


        Return ds
    End Function

    ''' <summary>
    ''' Writes the added, modified and deleted rows of the set's first table back to the
    ''' declaratives table and reports the outcome as a Boolean. Failures never propagate: they are
    ''' shown in a message box and become False.
    ''' </summary>
    Public Function GuardarDatosDeclarativas(ByVal ds As BOL.dsDeclarativas, ByVal idSolicitudPago As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim adpt As New OleDbDataAdapter
        ' The id only feeds the select's placeholder. Update uses the insert, update and delete
        ' commands, whose parameters read their values from each changed row's columns instead.
        adpt = GetAdapterDatosDeclarativas(idSolicitudPago)

        Try
            ' Update maps the first table by its name and runs one command per changed row, chosen
            ' by RowState. Unchanged rows are skipped, so a set with no pending changes still
            ' returns True. Successfully written rows are accepted, so a second save does not
            ' resend them. If an update or delete affects no row because the stored values no
            ' longer equal the loaded originals, the adapter raises a concurrency exception, which
            ' the handler turns into False.
            adpt.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' The message is the exception's own text; the caller receives only False.
            MessageBox.Show(ex.Message)
        End Try

        ' True only when Update returned without throwing.
        Return resultado
    End Function

    ''' <summary>
    ''' Builds a new adapter for the declaratives table with all four commands bound to conn. OleDb
    ''' parameters are positional, so the order of each Parameters.Add sequence must match the order
    ''' of the question marks in its SQL text.
    ''' </summary>
    Private Function GetAdapterDatosDeclarativas(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel, cmdDel, cmdIns, cmdUpdate As New OleDb.OleDbCommand


        ' Selects exactly the three columns that the other commands map back by name. The vbCr
        ' only separates the two halves of the statement.
        cmdSel.CommandText = "SELECT ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA" & vbCr _
                & " FROM PATCR_DECLARATIVAS_SOLICITUD_PAGO  WHERE (ID_SOLICITUD=?)"
        cmdSel.Connection = conn

        ' The single placeholder receives the passed id, so the returned rows are those whose
        ' ID_SOLICITUD equals it. An id of 0 is not special here, unlike in the joined selects
        ' below.
        cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitudPago))

        ' Each insert parameter has size 0 and names a source column, so at Update time it takes
        ' that column's current value from the added row. The three parameters line up with the
        ' three placeholders in column order.
        cmdIns.CommandText = "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD_PAGO(ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA) VALUES (?, ?, ?)"
        cmdIns.Connection = conn
        cmdIns.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        cmdIns.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdIns.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))

        ' The WHERE clause compares every column to the value it had when loaded, so a row changed
        ' in the database since then is not overwritten. AND binds tighter than OR, so the last
        ' part reads LG_DECLARATIVA = ? OR (? IS NULL AND LG_DECLARATIVA IS NULL). With an
        ' original value of 1, the first test matches a stored 1. With an original null, the
        ' equality is unknown and only the second test can match, and only against a stored null.
        cmdUpdate.CommandText = "UPDATE PATCR_DECLARATIVAS_SOLICITUD_PAGO SET ID_DECLARATIVA = ?, ID_SOLICITUD = ?, LG_DECLARATIVA = ? WHERE (ID_DECLARATIVA = ?) AND (ID_SOLICITUD = ?) AND (LG_DECLARATIVA = ? OR ? IS NULL AND LG_DECLARATIVA IS NULL)"
        cmdUpdate.Connection = conn
        ' These three take the row's current values for the SET list; the four parameters below
        ' take original values for the WHERE list.
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DECLARATIVA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DECLARATIVA", DataRowVersion.Original, Nothing))
        ' A second parameter bound to the same original LG_DECLARATIVA is needed because the null
        ' test has its own placeholder, and a positional parameter fills only one question mark.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DECLARATIVA", DataRowVersion.Original, Nothing))

        ' Deletes only a row whose stored values still equal those loaded, using the same
        ' null-aware test on LG_DECLARATIVA as the update.
        cmdDel.CommandText = "DELETE FROM PATCR_DECLARATIVAS_SOLICITUD_PAGO WHERE (ID_DECLARATIVA = ?) AND (ID_SOLICITUD = ?) AND (LG_DECLARATIVA = ? OR ? IS NULL AND LG_DECLARATIVA IS NULL)"
        cmdDel.Connection = conn

        ' All four delete parameters read DataRowVersion.Original, since a deleted row has no
        ' current version to read.
        cmdDel.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DECLARATIVA", DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DECLARATIVA", DataRowVersion.Original, Nothing))
        cmdDel.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_DECLARATIVA", DataRowVersion.Original, Nothing))

        ' Setting all four commands lets one adapter serve both the load and the save. No command
        ' builder is involved, so a column added to the select must also be added by hand to the
        ' other three commands and their parameter lists.
        da.DeleteCommand = cmdDel
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        da.UpdateCommand = cmdUpdate

        Return da
    End Function

    ''' <summary>
    ''' Fills the single table of a new, untyped DataSet from GetAdapterSolicitudPagoWord. The
    ''' result holds the rows for the given id, or every joined row when the id is 0. Column names
    ''' come from the select's names and aliases.
    ''' </summary>
    Public Function ObtenerSolicitudPagoWord(ByVal idSolicitudPago As Integer) As DataSet
        Dim ds As New DataSet

        ds.Tables.Add()
        Dim adp As New System.Data.OleDb.OleDbDataAdapter
        adp = GetAdapterSolicitudPagoWord(idSolicitudPago)
        adp.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Builds a select-only adapter. No insert, update or delete command is set, so a set filled
    ''' here cannot be saved back through this adapter.
    ''' </summary>
    Private Function GetAdapterSolicitudPagoWord(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel As New OleDb.OleDbCommand

        ' Two copies of the municipality and province tables are joined. The unaliased pair
        ' resolves the representative's codes, exposed as D_MUNICIPIO_REP and D_PROVINCIA_REP. The
        ' pair aliased with _1 resolves the request's own codes, exposed under the plain names. A
        ' municipality matches on both its code and its province. Every join is INNER, so a
        ' request whose codes find no match in either pair is left out entirely. Columns listed
        ' without a table prefix must each exist in only one joined table, or the database rejects
        ' them as ambiguous.
        cmdSel.CommandText = "SELECT " & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD," & vbCr _
                    & " DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr _
                    & " DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr _
                    & " DIPA_MUNICIPIOS_1.D_MUNICIPIO," & vbCr _
                    & " DIPA_PROVINCIAS_1.D_PROVINCIA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CARGO_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.Expediente," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_RESOLUCION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FAlta" & vbCr _
                    & " , TX_TVIA,TX_NVIAC " _
                    & ", TX_NUMER, TX_BLOQ " _
                    & ", TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT " _
                    & " , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT " _
                    & " , TX_PUER_NOT, TX_MOVIL_NOT " _
                    & " " _
                    & "FROM (PATCD_SOLICITUDES_PAGO INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON" & vbCr _
                    & " DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA)) INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON" & vbCr _
                    & " DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO)"
        ' conn is only assigned here; Fill opens it when the caller runs the adapter.
        cmdSel.Connection = conn

        ' Zero means no filter: the WHERE clause and its parameter are added only for a nonzero
        ' id, so 0 returns every request that survives the joins. The clause follows the final
        ' join condition, and its leading space keeps it apart from the closing parenthesis. For
        ' example, id 25 adds WHERE ...ID_SOLICITUD_PAGO=? with 25 as the only parameter.
        If idSolicitudPago <> 0 Then
            cmdSel.CommandText = cmdSel.CommandText & " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        da.SelectCommand = cmdSel

        Return da
    End Function
    ''' <summary>
    ''' Same fill pattern as ObtenerSolicitudPagoWord, using the d5 builder. The table's shape and
    ''' the zero-means-all rule are the same.
    ''' </summary>
    Public Function ObtenerSolicitudPagod5Word(ByVal idSolicitudPago As Integer) As DataSet
        Dim ds As New DataSet

        ds.Tables.Add()
        Dim adp As New System.Data.OleDb.OleDbDataAdapter
        adp = GetAdapterSolicitudPagod5Word(idSolicitudPago)
        adp.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' The select uses the same column list and joins as GetAdapterSolicitudPagoWord. A change made
    ''' to one copy of the query is not seen by the others and must be repeated in each builder to
    ''' keep their results aligned.
    ''' </summary>
    Private Function GetAdapterSolicitudPagod5Word(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel As New OleDb.OleDbCommand

        cmdSel.CommandText = "SELECT " & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD," & vbCr _
                    & " DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr _
                    & " DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr _
                    & " DIPA_MUNICIPIOS_1.D_MUNICIPIO," & vbCr _
                    & " DIPA_PROVINCIAS_1.D_PROVINCIA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CARGO_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.Expediente," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_RESOLUCION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FAlta" & vbCr _
                    & " , TX_TVIA,TX_NVIAC " _
                    & ", TX_NUMER, TX_BLOQ " _
                    & ", TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT " _
                    & " , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT " _
                    & " , TX_PUER_NOT, TX_MOVIL_NOT " _
                    & " " _
                    & "FROM (PATCD_SOLICITUDES_PAGO INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON" & vbCr _
                    & " DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA)) INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON" & vbCr _
                    & " DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO)"
        ' As in the other builders, the connection is opened later by Fill.
        cmdSel.Connection = conn

        ' Same nonzero-id filter as GetAdapterSolicitudPagoWord; 0 leaves the query unfiltered.
        If idSolicitudPago <> 0 Then
            cmdSel.CommandText = cmdSel.CommandText & " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        da.SelectCommand = cmdSel

        Return da
    End Function
    ''' <summary>
    ''' Same fill pattern, through the d6 builder; one table whose columns follow that builder's
    ''' select.
    ''' </summary>
    Public Function ObtenerSolicitudPagod6Word(ByVal idSolicitudPago As Integer) As DataSet
        Dim ds As New DataSet

        ds.Tables.Add()
        Dim adp As New System.Data.OleDb.OleDbDataAdapter
        adp = GetAdapterSolicitudPagod6Word(idSolicitudPago)
        adp.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Same query as the other builders. The only difference is the missing space before TX_TVIA,
    ''' which does not change the statement.
    ''' </summary>
    Private Function GetAdapterSolicitudPagod6Word(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel As New OleDb.OleDbCommand

        cmdSel.CommandText = "SELECT " & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD," & vbCr _
                    & " DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr _
                    & " DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr _
                    & " DIPA_MUNICIPIOS_1.D_MUNICIPIO," & vbCr _
                    & " DIPA_PROVINCIAS_1.D_PROVINCIA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CARGO_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.Expediente," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_RESOLUCION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FAlta" & vbCr _
                    & ", TX_TVIA,TX_NVIAC " _
                    & ", TX_NUMER, TX_BLOQ " _
                    & ", TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT " _
                    & " , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT " _
                    & " , TX_PUER_NOT, TX_MOVIL_NOT " _
                    & " " _
                    & "FROM (PATCD_SOLICITUDES_PAGO INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON" & vbCr _
                    & " DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA)) INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON" & vbCr _
                    & " DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO)"
        cmdSel.Connection = conn

        ' Same nonzero-id filter; the parameter fills the single placeholder added with the WHERE.
        If idSolicitudPago <> 0 Then
            cmdSel.CommandText = cmdSel.CommandText & " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        da.SelectCommand = cmdSel

        Return da
    End Function
    ''' <summary>
    ''' Same fill pattern, through the d7 builder.
    ''' </summary>
    Public Function ObtenerSolicitudPagod7Word(ByVal idSolicitudPago As Integer) As DataSet
        Dim ds As New DataSet

        ds.Tables.Add()
        Dim adp As New System.Data.OleDb.OleDbDataAdapter
        adp = GetAdapterSolicitudPagod7Word(idSolicitudPago)
        adp.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Same query and filter rule as GetAdapterSolicitudPagoWord, so the d7 result has the same
    ''' columns and row selection.
    ''' </summary>
    Private Function GetAdapterSolicitudPagod7Word(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmdSel As New OleDb.OleDbCommand

        cmdSel.CommandText = "SELECT " & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD," & vbCr _
                    & " DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr _
                    & " DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr _
                    & " DIPA_MUNICIPIOS_1.D_MUNICIPIO," & vbCr _
                    & " DIPA_PROVINCIAS_1.D_PROVINCIA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CARGO_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.Expediente," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FH_RESOLUCION," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO," & vbCr _
                    & " PATCD_SOLICITUDES_PAGO.FAlta" & vbCr _
                    & " , TX_TVIA,TX_NVIAC " _
                    & ", TX_NUMER, TX_BLOQ " _
                    & ", TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT " _
                    & " , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT " _
                    & " , TX_PUER_NOT, TX_MOVIL_NOT " _
                    & " " _
                    & "FROM (PATCD_SOLICITUDES_PAGO INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON" & vbCr _
                    & " DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA)) INNER JOIN" & vbCr _
                    & " (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON" & vbCr _
                    & " DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA) AND" & vbCr _
                    & " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO)"
        cmdSel.Connection = conn

        ' Nonzero id appends the single-row filter; zero returns every joined request.
        If idSolicitudPago <> 0 Then
            cmdSel.CommandText = cmdSel.CommandText & " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        da.SelectCommand = cmdSel

        Return da
    End Function
    ''' <summary>
    ''' Fills a new DataSet's single table through GetAdapterSolicitudPagod10Word using the same
    ''' pattern as the other loaders. The columns and filtering depend only on that builder's
    ''' select.
    ''' </summary>
    Public Function ObtenerSolicitudPagod10Word(ByVal idSolicitudPago As Integer) As DataSet
        Dim ds As New DataSet

        ds.Tables.Add()
        Dim adp As New System.Data.OleDb.OleDbDataAdapter
        adp = GetAdapterSolicitudPagod10Word(idSolicitudPago)
        adp.Fill(ds.Tables(0))

        Return ds
    End Function

End Class

' Reads and writes rows for payment requests through OLE DB adapters that all run on the class's
' shared connection conn. Two read-only queries return one payment request, or all of them, joined
' to municipality and province names for both the representative's address and the applicant's
' address. One adapter builder for PATCD_SUBVENCIONES_PAGO supplies select, insert, update and
' delete commands, and both subsidy loaders and the subsidy saver use it. Callers load a dataset,
' edit it, then pass it back to a Guardar method, which writes each row according to its RowState.
' Financing rows follow the same load-and-save pattern through a separate adapter.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class SolicitudesPago

#Region " Imprimir Word Anexo Solicitud-cuenta justificativa"
    ''' <summary>
    ''' Builds a select-only adapter for one payment request, or for every request when
    ''' idSolicitudPago is 0. Each row is joined to readable municipality and province names.
    ''' </summary>
    Private Function GetAdapterSolicitudPagod10Word(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim cmd As New OleDbCommand()
        ' The tables DIPA_MUNICIPIOS and DIPA_PROVINCIAS are joined twice. The first pair matches
        ' CD_MUNICIPIO_REP and CD_PROVINCIA_REP, and its names are aliased with the _REP suffix.
        ' The second pair, aliased DIPA_MUNICIPIOS_1 and DIPA_PROVINCIAS_1, matches CD_MUNICIPIO
        ' and CD_PROVINCIA. Every join is INNER, so a request whose codes match no
        ' municipality/province pair on either side drops out of the result. The unqualified
        ' address columns at the end must exist in only one joined table, or the provider reports
        ' an ambiguous name.
        cmd.CommandText = "SELECT " & vbCr & _
        " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.ID_SOLICITUD," & vbCr & _
        " DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP," & vbCr & _
        " DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP," & vbCr & _
        " DIPA_MUNICIPIOS_1.D_MUNICIPIO," & vbCr & _
        " DIPA_PROVINCIAS_1.D_PROVINCIA," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_CARGO_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.Expediente," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.FH_RESOLUCION," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.FAlta," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_LOCALIDAD," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.TX_LOCALIDAD_REP," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.LG_ECOLOGICO," & vbCr & _
        " PATCD_SOLICITUDES_PAGO.IE_JUSTIFICADA" & vbCr & _
        " , TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT  , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT  , TX_PUER_NOT, TX_MOVIL_NOT  " & _
        "FROM (PATCD_SOLICITUDES_PAGO INNER JOIN" & vbCr & _
        " (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON" & vbCr & _
        " DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON" & vbCr & _
        " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO) AND" & vbCr & _
        " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA)) INNER JOIN" & vbCr & _
        " (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON" & vbCr & _
        " DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON" & vbCr & _
        " (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA) AND" & vbCr & _
        " (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO)"

        ' The connection is the class-level conn. It is neither opened nor closed here; Fill opens
        ' it for the call if it is closed and leaves it as it was.
        cmd.Connection = conn

        ' A value of 0 means "no filter". The WHERE clause is appended only for a nonzero id, so a
        ' call with 0 returns every request that survives the joins.
        If idSolicitudPago <> 0 Then
            cmd.CommandText += " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            ' OLE DB binds parameters to "?" by position, not by name. This single parameter lines
            ' up with the single placeholder that was just appended.
            cmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If
       
        ' Only SelectCommand is set. The adapter can fill a table, but it has no commands to write
        ' changes back.
        da.SelectCommand = cmd

        Return da

    End Function

   
    ''' <summary>
    ''' Returns a dsAnexo3SP dataset filled with the joined payment-request row(s) from
    ''' GetAdapterSolicitudPagod18Word. An id of 0 returns all requests.
    ''' </summary>
    Public Function ObtenerSolicitudPagod18Word(ByVal idSolicitudPago As Integer) As dsAnexo3SP

        Dim ds As New dsAnexo3SP()
        ' Tables.Add() appends a new empty table at the end of the collection. Fill targets
        ' Tables(0), which is this new table only if the dataset started with no tables.
        ds.Tables.Add()

        Dim da As New OleDbDataAdapter()
        da = GetAdapterSolicitudPagod18Word(idSolicitudPago)
        ' Fill creates the selected columns in the target table from the query's result schema
        ' when the table does not already define them.
        da.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Uses the same double municipality/province join as GetAdapterSolicitudPagod10Word. The
    ''' select list also qualifies every column with its table name and adds TX_KMT, TX_KMT_NOT,
    ''' TX_CNUMER, TX_CNUMER_NOT and Descripcion.
    ''' </summary>
    Private Function GetAdapterSolicitudPagod18Word(ByVal idSolicitudPago As Integer) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim cmd As New OleDbCommand()
        cmd.CommandText = "SELECT PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO, PATCD_SOLICITUDES_PAGO.ID_SOLICITUD, "
        cmd.CommandText += "  DIPA_MUNICIPIOS.D_MUNICIPIO AS D_MUNICIPIO_REP, "
        cmd.CommandText += "  DIPA_PROVINCIAS.D_PROVINCIA AS D_PROVINCIA_REP, DIPA_MUNICIPIOS_1.D_MUNICIPIO, "
        cmd.CommandText += "  DIPA_PROVINCIAS_1.D_PROVINCIA, PATCD_SOLICITUDES_PAGO.TX_APELLIDO1_REP, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.TX_APELLIDO2_REP, PATCD_SOLICITUDES_PAGO.TX_NOMBRE_REP, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.TX_CARGO_REP, PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_NOTIFICACION, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.NU_POSTAL_NOTIFICACION, PATCD_SOLICITUDES_PAGO.FH_INICIO_ACTUACION, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.FH_LIMITE_FIN, PATCD_SOLICITUDES_PAGO.FH_LIMITE_JUSTIFICA, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_TELEFONO_NOTIFICACION, PATCD_SOLICITUDES_PAGO.TX_FAX_NOTIFICACION, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_EMAIL_NOTIFICACION, PATCD_SOLICITUDES_PAGO.Expediente, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_REP, PATCD_SOLICITUDES_PAGO.TX_NOMBRE_SOLICITANTE, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_CIFNIF_SOLICITANTE, PATCD_SOLICITUDES_PAGO.TX_DOMICILIO_SOCIAL,"
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.NU_POSTAL_SOLICITANTE, PATCD_SOLICITUDES_PAGO.TX_TELEFONO_SOLICITANTE, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.TX_EMAIL_SOLICITANTE, PATCD_SOLICITUDES_PAGO.TX_FAX_SOLICITANTE,"
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.NU_INVERSION_ACEPTADA, PATCD_SOLICITUDES_PAGO.FH_RESOLUCION, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.NU_SUBVENCION_CONCEDIDA, PATCD_SOLICITUDES_PAGO.LG_ULTIMO_PAGO, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.FAlta, PATCD_SOLICITUDES_PAGO.TX_LOCALIDAD, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_LOCALIDAD_REP, PATCD_SOLICITUDES_PAGO.LG_ECOLOGICO, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.IE_JUSTIFICADA, PATCD_SOLICITUDES_PAGO.TX_TVIA,"
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.TX_NVIAC, PATCD_SOLICITUDES_PAGO.TX_NUMER, "
        cmd.CommandText += "  PATCD_SOLICITUDES_PAGO.TX_BLOQ, PATCD_SOLICITUDES_PAGO.TX_ESCA, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_PLAN, PATCD_SOLICITUDES_PAGO.TX_PUER, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_MOVIL, PATCD_SOLICITUDES_PAGO.TX_TVIA_NOT, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_NVIAC_NOT, PATCD_SOLICITUDES_PAGO.TX_NUMER_NOT, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_BLOQ_NOT, PATCD_SOLICITUDES_PAGO.TX_ESCA_NOT,"
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_PLAN_NOT, PATCD_SOLICITUDES_PAGO.TX_PUER_NOT, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_MOVIL_NOT, PATCD_SOLICITUDES_PAGO.TX_KMT, "
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_KMT_NOT, PATCD_SOLICITUDES_PAGO.TX_CNUMER,"
        cmd.CommandText += " PATCD_SOLICITUDES_PAGO.TX_CNUMER_NOT, PATCD_SOLICITUDES_PAGO.Descripcion"
        ' The join conditions match the other query: the first municipality/province pair resolves
        ' the representative's codes, and the aliased pair resolves the applicant's codes. The ON
        ' operands are written in a different order here, but the result is the same.
        cmd.CommandText += " FROM (PATCD_SOLICITUDES_PAGO INNER JOIN (DIPA_MUNICIPIOS INNER JOIN DIPA_PROVINCIAS ON DIPA_MUNICIPIOS.C_PROVINCIA = DIPA_PROVINCIAS.C_PROVINCIA) ON (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA_REP = DIPA_MUNICIPIOS.C_PROVINCIA) AND (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO_REP = DIPA_MUNICIPIOS.C_MUNICIPIO)) INNER JOIN (DIPA_MUNICIPIOS AS DIPA_MUNICIPIOS_1 INNER JOIN DIPA_PROVINCIAS AS DIPA_PROVINCIAS_1 ON DIPA_MUNICIPIOS_1.C_PROVINCIA = DIPA_PROVINCIAS_1.C_PROVINCIA) ON (PATCD_SOLICITUDES_PAGO.CD_MUNICIPIO = DIPA_MUNICIPIOS_1.C_MUNICIPIO) AND (PATCD_SOLICITUDES_PAGO.CD_PROVINCIA = DIPA_MUNICIPIOS_1.C_PROVINCIA)"
        cmd.Connection = conn

        ' As in the other query, a nonzero id adds a positional filter, and 0 leaves the query
        ' unfiltered.
        If idSolicitudPago <> 0 Then
            cmd.CommandText += " WHERE PATCD_SOLICITUDES_PAGO.ID_SOLICITUD_PAGO=?"
            cmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If
      
        da.SelectCommand = cmd

        Return da

    End Function
#End Region


    ''' <summary>
    ''' Obtiene el dataset de SubvencionesPago asociado a la SolicitudPago que se pasa como parámetro
    ''' </summary>
    ''' <param name="idSolicitudPago">Identificador de la SolicitudPago</param>
    ''' <returns>Dataset de SubvencionesPago</returns>
    ''' <remarks></remarks>
    Public Function ObtenerSubvencionesPago2(ByVal idSolicitudPago As Integer) As dsSubvencionesPago

        Dim ds As New dsSubvencionesPago()
        Dim da As New OleDbDataAdapter()

        ' The adapter's select always filters on ID_SOLICITUD. An id of 0 therefore returns only
        ' rows whose ID_SOLICITUD is 0, not all rows.
        da = GetAdapterSubvencionesPago(idSolicitudPago)
        ds.Tables.Add()
        ' Fills the first table after appending an empty one. This is the same Tables(0) rule as
        ' in ObtenerSolicitudPagod18Word.
        da.Fill(ds.Tables(0))
        
        Return ds

    End Function

    ''' <summary>
    ''' Obtiene el dataset de SubvencionesPago asociado a la Solicitud de Pago que se pasa como parámetro
    ''' </summary>
    ''' <param name="idSolicitudPago">Identificador de la Solicitud de Pago</param>
    ''' <returns>Dataset de SubvencionesPago</returns>
    ''' <remarks></remarks>
    Public Function ObtenerSubvencionesPago(ByVal idSolicitudPago As Integer) As dsSubvenciones

        Dim ds As New dsSubvenciones()
        Dim da As New OleDbDataAdapter()

        ' This loader and ObtenerSubvencionesPago2 share one adapter and differ only in the
        ' dataset type they return. Pass the result to GuardarSubvencionesPago, which expects
        ' dsSubvenciones.
        da = GetAdapterSubvencionesPago(idSolicitudPago)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds

    End Function
    ''' <summary>
    ''' Guarda el dataset de SubvencionesPago asociado a la Solicitud de Pago que se pasa como parámetro
    ''' </summary>
    ''' <param name="ds">Dataset de SubvencionesPago</param>
    ''' <param name="idSolicitudPago">Identificador de la Solicitud de Pago</param>
    ''' <returns>Boolean resultante de la operación</returns>
    ''' <remarks></remarks>
    Public Function GuardarSubvencionesPago(ByVal ds As dsSubvenciones, ByVal idSolicitudPago As Integer) As Boolean

        Dim result As Boolean = False
        Dim da As New OleDbDataAdapter()

        ' Only the adapter's insert, update and delete commands matter here. Update sends no
        ' select, so idSolicitudPago has no effect on which rows get written.
        da = GetAdapterSubvencionesPago(idSolicitudPago)

        Try
            ' For each row in the table named by Tables(0).TableName, Update runs the insert,
            ' update or delete command that matches the row's RowState. Rows already written stay
            ' written if a later row fails. An update or delete that affects no rows raises a
            ' DBConcurrencyException and ends the call.
            da.Update(ds, ds.Tables(0).TableName)
            result = True
        Catch ex As Exception
            ' Any failure is shown to the user in a message box and not rethrown. The caller only
            ' sees False.
            MessageBox.Show(ex.Message)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Deletes every subsidy row whose ID_SOLICITUD equals the given id, with no checks on the
    ''' rows' values. This differs from the per-row delete command in GetAdapterSubvencionesPago.
    ''' </summary>
    Public Sub BorrarSubvenciones(ByVal idSolicitudPago As Integer)
        Dim delCmd As New OleDbCommand()
        ' The same command object is passed in all three positions of AsignarTransaccion before
        ' its text and connection are set.
        AsignarTransaccion(delCmd, delCmd, delCmd)
        delCmd.CommandText = "DELETE FROM PATCD_SUBVENCIONES_PAGO WHERE ID_SOLICITUD=?"
        delCmd.Connection = conn
        delCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitudPago))
        ' Inside a transaction the connection is already open and stays so.
        Dim abierta As Boolean = conn.State = ConnectionState.Open
        ' The method opens the connection only when it finds it closed, and closes it only in that
        ' case, so it leaves the connection in the state it found it.
        If Not abierta Then conn.Open()
        ' An exception from ExecuteNonQuery passes straight to the caller, and the Close on the
        ' next line does not run.
        delCmd.ExecuteNonQuery()
        If Not abierta Then conn.Close()
    End Sub

    ''' <summary>
    ''' Devuelve el dataadapter para el las subvenciones de la Solicitud de Pago que se pasa como parámetro
    ''' </summary>
    ''' <param name="idSolicitudPago">Identificador de la Solicitud de Pago</param>
    ''' <returns>OleDbDataAdapter</returns>
    ''' <remarks></remarks>
    Private Function GetAdapterSubvencionesPago(ByVal idSolicitudPago As Integer) As OleDbDataAdapter

        ' Builds one adapter that both reads and writes PATCD_SUBVENCIONES_PAGO. The select is
        ' scoped to one ID_SOLICITUD value. Update and delete use optimistic concurrency: a row is
        ' changed only if its stored values still equal the values the row had when it was loaded.
        Dim da As New OleDbDataAdapter()

        Dim selCmd As New OleDbCommand()
        Dim insCmd As New OleDbCommand()
        Dim upCmd As New OleDbCommand()
        Dim delCmd As New OleDbCommand()

        selCmd.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS FROM PATCD_SUBVENCIONES_PAGO WHERE ID_SOLICITUD=?"
        selCmd.Connection = conn

        ' The select has exactly one positional placeholder, filled with idSolicitudPago when the
        ' adapter fills.
        selCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitudPago))

        insCmd.CommandText = "INSERT INTO PATCD_SUBVENCIONES_PAGO(FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS) VALUES (?, ?, ?, ?, ?, ?, ?)"
        insCmd.Connection = conn

        ' Each insert parameter names its source column, so the adapter reads it from the row's
        ' current values. The seven parameters must stay in the same order as the seven columns
        ' listed in the INSERT statement.
        insCmd.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, "FH_SOLICITADA_APROBADA"))
        insCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insCmd.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.Integer, 0, "ID_SUBVENCION"))
        ' NU_IMPORTE is sent as a Double with declared precision 11 and scale 2. The update and
        ' delete commands repeat the same declaration for both current and original values.
        insCmd.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Current, Nothing))
        insCmd.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        insCmd.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))
        insCmd.Parameters.Add(New OleDbParameter("LG_MINIMIS", OleDbType.Integer, 0, "LG_MINIMIS"))

        ' The statement has 17 placeholders in order: seven SET values, the original ID_SOLICITUD
        ' and ID_SUBVENCION, and two placeholders for each of four checked columns. Because AND
        ' binds tighter than OR, "FH_SOLICITADA_APROBADA = ? OR ? IS NULL AND
        ' FH_SOLICITADA_APROBADA IS NULL" also matches a row where both the stored value and the
        ' original are null. LG_MINIMIS is not checked, so a change made elsewhere to it alone
        ' does not block the update.
        upCmd.CommandText = "UPDATE PATCD_SUBVENCIONES_PAGO SET FH_SOLICITADA_APROBADA = ?, ID_SOLICITUD = ?, ID_SUBVENCION = ?, NU_IMPORTE = ?, TX_OTRA_ADMINISTRACION = ?, TX_SOLICITADA_APROBADA = ?, LG_MINIMIS = ? WHERE (ID_SOLICITUD = ?) AND (ID_SUBVENCION = ?) AND (FH_SOLICITADA_APROBADA = ? OR ? IS NULL AND FH_SOLICITADA_APROBADA IS NULL) AND (NU_IMPORTE = ? OR ? IS NULL AND NU_IMPORTE IS NULL) AND (TX_OTRA_ADMINISTRACION = ? OR ? IS NULL AND TX_OTRA_ADMINISTRACION IS NULL) AND (TX_SOLICITADA_APROBADA = ? OR ? IS NULL AND TX_SOLICITADA_APROBADA IS NULL)"
        upCmd.Connection = conn
        ' The first seven parameters take the row's current values for the SET list. Because
        ' ID_SOLICITUD and ID_SUBVENCION are in that list, edits to the key columns are written
        ' too.
        upCmd.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, "FH_SOLICITADA_APROBADA"))
        upCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        upCmd.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.Integer, 0, "ID_SUBVENCION"))
        upCmd.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Current, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        upCmd.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))
        upCmd.Parameters.Add(New OleDbParameter("LG_MINIMIS", OleDbType.[Integer], 0, "LG_MINIMIS"))
        ' The remaining parameters read DataRowVersion.Original, so the WHERE clause finds the row
        ' by its values as loaded. Example: NU_IMPORTE loaded as 1500.5 and later changed in the
        ' database to 2000 makes both NU_IMPORTE tests false. No row is then affected, and Update
        ' raises a concurrency error.
        upCmd.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_ID_SUBVENCION", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        ' Each checked column is added twice, plain and with a "1" suffix, because its original
        ' value fills two placeholders in a row: the equality test and the IS NULL test.
        upCmd.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        upCmd.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA1", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))

        ' The delete uses the same optimistic WHERE clause as the update. It has 10 placeholders
        ' filled only from original values: the two keys plus two parameters for each of four
        ' checked columns.
        delCmd.CommandText = "DELETE FROM PATCD_SUBVENCIONES_PAGO WHERE (ID_SOLICITUD = ?) AND (ID_SUBVENCION = ?) AND (FH_SOLICITADA_APROBADA = ? OR ? IS NULL AND FH_SOLICITADA_APROBADA IS NULL) AND (NU_IMPORTE = ? OR ? IS NULL AND NU_IMPORTE IS NULL) AND (TX_OTRA_ADMINISTRACION = ? OR ? IS NULL AND TX_OTRA_ADMINISTRACION IS NULL) AND (TX_SOLICITADA_APROBADA = ? OR ? IS NULL AND TX_SOLICITADA_APROBADA IS NULL)"
        delCmd.Connection = conn
        delCmd.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_ID_SUBVENCION", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_FH_SOLICITADA_APROBADA1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.Double, 11, System.Data.ParameterDirection.Input, False, CType(11, Byte), CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_TX_OTRA_ADMINISTRACION1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OTRA_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))
        delCmd.Parameters.Add(New OleDbParameter("Original_TX_SOLICITADA_APROBADA1", OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_SOLICITADA_APROBADA", System.Data.DataRowVersion.Original, Nothing))

        ' All four commands share conn. Update opens and closes the connection around its work
        ' when it finds it closed.
        da.DeleteCommand = delCmd
        da.InsertCommand = insCmd
        da.SelectCommand = selCmd
        da.UpdateCommand = upCmd

        Return da

    End Function

    ''' <summary>
    ''' Fills the financing dataset for a payment request through GetAdapterFinanciacionGasto. No
    ''' table is added first, so dsFinanciacionGasto must already contain at least one table, or the
    ''' Tables(0) access fails.
    ''' </summary>
    Public Function ObtenerFinanciacionGasto(ByVal idSolicitudPago As Integer) As dsFinanciacionGasto
        Dim ds As New dsFinanciacionGasto()
        Dim da As New OleDbDataAdapter

        da = GetAdapterFinanciacionGasto(idSolicitudPago)
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Writes the inserted, modified and deleted rows of the dataset's first table through
    ''' GetAdapterFinanciacionGasto. Errors are handled the same way as in GuardarSubvencionesPago:
    ''' a message box is shown and the method returns False.
    ''' </summary>
    Public Function GuardarFinanciacionGasto(ByVal ds As dsFinanciacionGasto, ByVal idSolicitudPago As Integer) As Boolean

        Dim result As Boolean = False
        Dim da As OleDbDataAdapter

        da = GetAdapterFinanciacionGasto(idSolicitudPago)

        Try
            ' Update finds the source table by the name of Tables(0). Any edits in other tables of
            ' the dataset are not written.
            da.Update(ds, ds.Tables(0).TableName)
            result = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return result

    End Function

End Class

' Moves payment-request records, and initial investment-request records, between DataSets and OLE
' DB tables through the class's shared conn connection. Each GetAdapter method builds an
' OleDbDataAdapter with a SELECT command and a positional INSERT command, and has no update or
' delete command. ObtenerSolicitudesPago may swap in an older SELECT depending on the digits of
' the version string before filling the first table of a typed dataset. GuardarSolicitudesPago
' writes rows back through the same adapter shape, so only rows in the Added state can be saved.
' The INSERT column list, its "?" placeholders and the order of Parameters.Add calls must stay
' aligned, because OLE DB binds parameters by position, not by name.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports BOL
Imports System.Data.SqlClient
Imports System.Windows.Forms
Partial Public Class Migracion

#Region "Solicitudes iniciales de inversiones"
    ''' <summary>
    ''' Builds a read and insert adapter for PATCD_SOLICITUDES_INICIO_INV. Without UpdateCommand or
    ''' DeleteCommand, an Update on modified or deleted rows makes the adapter throw; only added
    ''' rows can be inserted.
    ''' </summary>
    Private Function GetAdapterSolInicioInv() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSel As New OleDbCommand
        Dim cmdIns As New OleDbCommand

        ' The SELECT column order does not have to match the INSERT, because Fill maps result
        ' columns to DataTable columns by name.
        cmdSel.CommandText = "SELECT CD_DECRETO, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_TIPO_SOLICITUD, ID_SOLICITUD, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_NOT, NU_POSTAL_SOLICITANTE, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION FROM PATCD_SOLICITUDES_INICIO_INV"
        cmdSel.Connection = conn

        ' The 34 columns listed here match the 34 parameters added below, in the same order.
        ' Adding a column means adding a placeholder and a parameter at the same position.
        cmdIns.CommandText = "INSERT INTO PATCD_SOLICITUDES_INICIO_INV(CD_DECRETO, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_TIPO_SOLICITUD, ID_SOLICITUD, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_NOT, NU_POSTAL_SOLICITANTE, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdIns.Connection = conn

        ' Each parameter takes its value, at Update time, from the DataRow column named in the
        ' fourth argument (SourceColumn). The first argument is only a label, since binding is
        ' positional. Size 0 is used for fixed-width numeric types.
        cmdIns.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.SmallInt, 0, "CD_DECRETO"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        cmdIns.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' For VarWChar parameters, the size argument gives the declared maximum length of the text
        ' sent for that column.
        cmdIns.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_POSTAL_NOT", OleDbType.Integer, 0, "NU_POSTAL_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))

        ' Both commands use the class's conn. Fill and Update open that connection themselves when
        ' it is closed, and return it to its previous state.
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        Return da
    End Function
#End Region

#Region "Solicitudes Pago"
    ''' <summary>
    ''' Returns payment requests, optionally only the one with the given id. An empty version keeps
    ''' the full default SELECT. Otherwise the first and second digits of the version choose a query
    ''' that matches the columns available in older schemas.
    ''' </summary>
    Public Function ObtenerSolicitudesPago(ByVal version As String, Optional ByVal id_solicitud_pago As Integer = 0) As dsSolicitudPago
        Dim ds As New dsSolicitudPago
        Dim da As New OleDbDataAdapter
        ' The adapter is built with the same id, so its default SELECT already carries the WHERE
        ' filter. The branches below replace the whole text and must therefore add the filter
        ' again.
        da = GetAdapterSolicitudesPago(id_solicitud_pago)
        ' With an empty version, no branch runs and the default SELECT, with all address-detail
        ' columns, is used as is.
        If version <> "" Then
            Dim Primer_Digito As Integer = ObtenerPrimerDigitoVersion(version)
            Dim Segundo_Digito As Integer = ObtenerSegundoDigitoVersion(version)
            ' Oldest case: a first digit below 8, or 8 with a second digit of 0. For example,
            ' digits 7 and 9 land here, and so do 8 and 0; digits 8 and 1 do not.
            If (Primer_Digito < 8) Or (Primer_Digito = 8 And Segundo_Digito < 1) Then
                ' In this older query, LG_ECOLOGICO is fixed to 0, TX_LOCALIDAD and
                ' TX_LOCALIDAD_REP are returned as constant literals, and the UltimoTramo column
                ' is renamed to LG_ULTIMO_PAGO so it lands in the same DataTable column.
                ' IE_JUSTIFICADA and the address-detail columns are not selected.
                da.SelectCommand.CommandText = "SELECT CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, Expediente, FAlta, FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, 0 as LG_ECOLOGICO, NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, """" as TX_LOCALIDAD, """" as TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, UltimoTramo as LG_ULTIMO_PAGO FROM PATCD_SOLICITUDES_PAGO"
                If id_solicitud_pago > 0 Then
                    ' The id is an Integer and this runs only when it is above 0, so the appended
                    ' text is always a plain positive number. An id of 0 or less returns every
                    ' row.
                    da.SelectCommand.CommandText = da.SelectCommand.CommandText + " WHERE ID_SOLICITUD_PAGO = " + id_solicitud_pago.ToString
                End If
            ElseIf (Primer_Digito = 8 And Segundo_Digito <= 4) Then
                ' This query reads the real LG_ECOLOGICO, TX_LOCALIDAD and IE_JUSTIFICADA columns,
                ' but not the TX_TVIA through TX_MOVIL_NOT address-detail columns.
                da.SelectCommand.CommandText = "SELECT CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, Expediente, FAlta, FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, LG_ULTIMO_PAGO,  IE_JUSTIFICADA FROM PATCD_SOLICITUDES_PAGO"
                If id_solicitud_pago > 0 Then
                    da.SelectCommand.CommandText = da.SelectCommand.CommandText + " WHERE ID_SOLICITUD_PAGO = " + id_solicitud_pago.ToString
                End If
            End If

        End If
        ' Fills the typed dataset's first table. DataTable columns that the chosen query does not
        ' return are left empty in the loaded rows.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves the first table of the dataset through a fresh unfiltered adapter and returns True
    ''' only when Update finishes without an exception. Any error is shown to the user in a message
    ''' box, and False is returned.
    ''' </summary>
    Public Function GuardarSolicitudesPago(ByVal ds As dsSolicitudPago) As Boolean
        Dim da As OleDbDataAdapter
        Dim ok = False
        ' Uses the same adapter as the read path, so the 56-column INSERT is used whatever schema
        ' version the rows were read from.
        da = GetAdapterSolicitudesPago()
        Try
            ' Update goes row by row according to RowState and stops at the first failing row.
            ' Rows inserted before the failure stay in the database, because no transaction wraps
            ' the call.
            da.Update(ds, ds.Tables(0).TableName)
            ok = True
        Catch ex As Exception
            ' The exception is shown and not rethrown, so callers learn of the failure only
            ' through the False return value.
            MessageBox.Show(ex.Message)
        End Try
        Return ok
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_SOLICITUDES_PAGO, with the full current column set for both
    ''' reading and inserting. An id above 0 restricts the SELECT to that one request.
    ''' </summary>
    Private Function GetAdapterSolicitudesPago(Optional ByVal id_solicitud_pago As Integer = 0) As OleDbDataAdapter

        Dim da As New OleDbDataAdapter
        Dim cmdSel As New OleDbCommand
        Dim cmdIns As New OleDbCommand
        ' This is the newest column layout, including the street-type, number, block, stair,
        ' floor, door and mobile fields for both the main address and the notification address
        ' (the _NOT suffix).
        cmdSel.CommandText = "SELECT CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, Expediente, FAlta, FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, LG_ULTIMO_PAGO,  IE_JUSTIFICADA , TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT  , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT  , TX_PUER_NOT, TX_MOVIL_NOT  FROM PATCD_SOLICITUDES_PAGO"
        ' The filter is appended only for positive ids. With the default 0, the whole table is
        ' read, which is how GuardarSolicitudesPago calls this method.
        If id_solicitud_pago > 0 Then
            cmdSel.CommandText = cmdSel.CommandText + " WHERE ID_SOLICITUD_PAGO = " + id_solicitud_pago.ToString
        End If
        cmdSel.Connection = conn

        ' The column list follows the same order as the SELECT above, and the 56 parameters below
        ' repeat that order exactly. A column added here needs a "?" and a parameter at the same
        ' position.
        cmdIns.CommandText = "INSERT INTO PATCD_SOLICITUDES_PAGO(CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, Expediente, FAlta, FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, LG_ECOLOGICO, NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, LG_ULTIMO_PAGO, IE_JUSTIFICADA, TX_TVIA,TX_NVIAC ,  TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN,  TX_PUER,TX_MOVIL,TX_TVIA_NOT, TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,   TX_ESCA_NOT, TX_PLAN_NOT, TX_PUER_NOT, TX_MOVIL_NOT)  VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdIns.Connection = conn

        ' The declared OLE DB types differ between related columns: CD_MUNICIPIO is SmallInt while
        ' CD_MUNICIPIO_REP is Integer, and NU_INVERSION_ACEPTADA and NU_SUBVENCION_CONCEDIDA are
        ' sent as text. Values are converted to these types when bound.
        cmdIns.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.Integer, 0, "CD_MUNICIPIO_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.Integer, 0, "CD_PROVINCIA_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        cmdIns.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD_AYUDA", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD_AYUDA"))
        cmdIns.Parameters.Add(New OleDbParameter("Descripcion", OleDbType.VarWChar, 150, "Descripcion"))
        cmdIns.Parameters.Add(New OleDbParameter("Expediente", OleDbType.VarWChar, 50, "Expediente"))
        ' The five date columns are bound as OleDbType.DBDate values read from the matching
        ' DataRow columns.
        cmdIns.Parameters.Add(New OleDbParameter("FAlta", OleDbType.DBDate, 0, "FAlta"))
        cmdIns.Parameters.Add(New OleDbParameter("FH_INICIO_ACTUACION", OleDbType.DBDate, 0, "FH_INICIO_ACTUACION"))
        cmdIns.Parameters.Add(New OleDbParameter("FH_LIMITE_FIN", OleDbType.DBDate, 0, "FH_LIMITE_FIN"))
        cmdIns.Parameters.Add(New OleDbParameter("FH_LIMITE_JUSTIFICA", OleDbType.DBDate, 0, "FH_LIMITE_JUSTIFICA"))
        cmdIns.Parameters.Add(New OleDbParameter("FH_RESOLUCION", OleDbType.DBDate, 0, "FH_RESOLUCION"))
        cmdIns.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdIns.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        cmdIns.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_INVERSION_ACEPTADA", OleDbType.VarWChar, 50, "NU_INVERSION_ACEPTADA"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_PAGO", OleDbType.Integer, 0, "NU_PAGO"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("NU_SUBVENCION_CONCEDIDA", OleDbType.VarWChar, 50, "NU_SUBVENCION_CONCEDIDA"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' LG_ULTIMO_PAGO is filled from the DataRow column of that name. For old-version reads,
        ' that column received the UltimoTramo values through the alias in ObtenerSolicitudesPago.
        cmdIns.Parameters.Add(New OleDbParameter("LG_ULTIMO_PAGO", OleDbType.SmallInt, 0, "LG_ULTIMO_PAGO"))
        cmdIns.Parameters.Add(New OleDbParameter("IE_JUSTIFICADA", OleDbType.VarWChar, 50, "IE_JUSTIFICADA"))
        ' From here on, the address-detail parameters are filled from DataTable columns that only
        ' the default SELECT loads. Rows read with an older-version query carry empty values for
        ' these columns.
        cmdIns.Parameters.Add(New OleDbParameter("TX_TVIA", OleDbType.VarWChar, 2, "TX_TVIA"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NVIAC", OleDbType.VarWChar, 200, "TX_NVIAC"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NUMER", OleDbType.VarWChar, 3, "TX_NUMER"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_BLOQ", OleDbType.VarWChar, 3, "TX_BLOQ"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_ESCA", OleDbType.VarWChar, 3, "TX_ESCA"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_PLAN", OleDbType.VarWChar, 3, "TX_PLAN"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_PUER", OleDbType.VarWChar, 3, "TX_PUER"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_MOVIL", OleDbType.VarWChar, 50, "TX_MOVIL"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_TVIA_NOT", OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NVIAC_NOT", OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_NUMER_NOT", OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_BLOQ_NOT", OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_ESCA_NOT", OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_PLAN_NOT", OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_PUER_NOT", OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        cmdIns.Parameters.Add(New OleDbParameter("TX_MOVIL_NOT", OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))

        ' As in the other adapter, only the insert and select commands are set. Modified or
        ' deleted rows passed to Update cause an exception, which GuardarSolicitudesPago catches.
        da.InsertCommand = cmdIns
        da.SelectCommand = cmdSel
        Return da

    End Function

    ''' <summary>
    ''' Loads the declarative payment data into a new dsDeclarativas, using the adapter from
    ''' GetAdapterDatosDeclarativasPago with no filter.
    ''' </summary>
    Public Function ObtenerDatosDeclarativasPago() As dsDeclarativas
        Dim ds As New dsDeclarativas
        Dim da As New OleDbDataAdapter
        da = GetAdapterDatosDeclarativasPago()
        ' Tables.Add() appends a new, unnamed table. Fill below targets index 0, which is this new
        ' table only if the dataset had no tables before.
        ds.Tables.Add()
        ' Fill creates the columns it needs from the query result when the target table does not
        ' already define them.
        da.Fill(ds.Tables(0))
        Return ds
    End Function


#End Region


End Class

' Reads and saves payment-request data through OLE DB adapters bound to the class's shared
' connection `conn`. One adapter is a read-only join of declarations per request; another carries
' full insert, update and delete commands for the quantity-comparison table. Each Obtener method
' gets an adapter from its private builder and fills a new typed dataset. Each Guardar method
' builds the same adapter again and pushes the dataset's pending row changes through it. The
' article-23 pair follows the same pattern through GetAdapterArticulo23.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb
Imports System.Data
Imports BOL
Imports BD
Partial Public Class SolicitudesPago

#Region "Declarativas declaradas"
    ''' <summary>
    ''' Builds a select-only adapter joining each request's declarations to their descriptions, so
    ''' it can fill tables but has no commands for writing changes back.
    ''' </summary>
    Private Function GetAdapterDeclarativasPagoReport(ByVal idSolicitud As Integer, Optional ByVal sFiltro As String = "") As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter
        Dim scSelect As New OleDbCommand
        ' WHERE 1=1 lets each optional condition below be appended with a leading AND whether or
        ' not an earlier one was added.
        scSelect.CommandText = "SELECT PATCR_DECLARATIVAS_SOLICITUD_PAGO.LG_DECLARATIVA as LG_DECLARATIVA, PATCD_DECLARATIVAS.DS_DECLARATIVA, PATCR_DECLARATIVAS_SOLICITUD_PAGO.ID_SOLICITUD, " & _
                                            " PATCR_DECLARATIVAS_SOLICITUD_PAGO.ID_DECLARATIVA  " & _
                                "FROM PATCR_DECLARATIVAS_SOLICITUD_PAGO INNER JOIN PATCD_DECLARATIVAS ON PATCR_DECLARATIVAS_SOLICITUD_PAGO.ID_DECLARATIVA = PATCD_DECLARATIVAS.ID_DECLARATIVA " & _
                                " WHERE 1=1 "

        ' Zero means no request filter and every request's declarations are returned; for
        ' idSolicitud = 7 the text gains "AND PATCR_DECLARATIVAS_SOLICITUD_PAGO.ID_SOLICITUD= 7".
        If (idSolicitud <> 0) Then scSelect.CommandText &= " AND PATCR_DECLARATIVAS_SOLICITUD_PAGO.ID_SOLICITUD= " & idSolicitud

        ' sFiltro is pasted in verbatim, so it must already be a complete SQL condition using the
        ' full table names of this query.
        If (sFiltro <> "") Then scSelect.CommandText &= " AND " & sFiltro
        ' Positions 3 and 4 in the select list are ID_SOLICITUD and ID_DECLARATIVA, so rows come
        ' grouped by request and then by declaration.
        scSelect.CommandText &= " ORDER BY 3,4"
      
        scSelect.Connection = conn

        adapter.SelectCommand = scSelect

        Return adapter

    End Function
#End Region

#Region "Proyectos de inversión segun artículos (18 - 23 - 25 - TICS) - Control de calidad"
    Public Function ObtenerComparativaCantidad(ByVal idSolicitudPago As Integer) As BOL.dsComparativaCantidad
        Dim ds As New BOL.dsComparativaCantidad
        Dim adapter As New OleDbDataAdapter
        adapter = GetAdapterComparativaCantidad(idSolicitudPago)
        ' Tables.Add appends a new empty table, so Tables(0) is the dataset's first table and is
        ' this new one only when the typed dataset defines none.
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' The rows written are those in ds.Tables(0) whose RowState is Added, Modified or Deleted;
    ''' idSolicitudPago only shapes the select, which Update does not run.
    ''' </summary>
    Public Function GuardarComparativaCantidad(ByVal ds As BOL.dsComparativaCantidad, ByVal idSolicitudPago As Integer) As Boolean

        Dim bolResultado As Boolean = False
        Dim adapter As New OleDbDataAdapter
        adapter = GetAdapterComparativaCantidad(idSolicitudPago)

        Try
            ' Each changed row runs the matching insert, update or delete command, and a row whose
            ' WHERE matches nothing raises a concurrency error that lands in the Catch.
            adapter.Update(ds, ds.Tables(0).TableName)
            bolResultado = True

        Catch ex As Exception
            ' On any failure the message is shown and False is returned, so callers see only the
            ' Boolean.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return bolResultado

    End Function

    ''' <summary>
    ''' Builds the read/write adapter for PATCD_COMPARATIVA_CANTIDAD, with optimistic concurrency:
    ''' updates and deletes only hit a row whose stored values still equal those read.
    ''' </summary>
    Private Function GetAdapterComparativaCantidad(ByVal idSolicitudPago As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter

        Dim scSelect As OleDbCommand = New OleDbCommand
        Dim scInsert As OleDbCommand = New OleDbCommand
        Dim scUpdate As OleDbCommand = New OleDbCommand
        Dim scDelete As OleDbCommand = New OleDbCommand

        AsignarTransaccion(scInsert, scUpdate, scDelete)

        scSelect.CommandText = "SELECT CD_EPIGRAFE, ID_SOLICITUD_PAGO, NU_COSTE_PETICION, NU_COSTE_REALIZ, NU_PETICION, NU_REALIZACIONES, TX_JUSTIFICACION " & _
                               "FROM PATCD_COMPARATIVA_CANTIDAD"
        scSelect.Connection = conn
        ' For an Integer, Nothing is 0, so both tests agree: 0 loads every request's rows, while
        ' 15 adds "WHERE ID_SOLICITUD_PAGO=?" bound to 15.
        If idSolicitudPago <> Nothing And Not idSolicitudPago = 0 Then
            scSelect.CommandText &= " WHERE ID_SOLICITUD_PAGO=?"
            scSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        'insert
        scInsert.CommandText = "INSERT INTO PATCD_COMPARATIVA_CANTIDAD(CD_EPIGRAFE, ID_SOLICITUD_PAGO, NU_COSTE_PETICION, NU_COSTE_REALIZ, NU_PETICION, NU_REALIZACIONES, TX_JUSTIFICACION) " & _
                               "VALUES (?, ?, ?, ?, ?, ?, ?)"
        scInsert.Connection = conn
        ' OLE DB binds ? markers by position, not by name, so these parameters must stay in the
        ' same order as the columns in VALUES.
        scInsert.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        scInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        scInsert.Parameters.Add(New OleDbParameter("NU_COSTE_PETICION", OleDbType.Double, 0, "NU_COSTE_PETICION"))
        scInsert.Parameters.Add(New OleDbParameter("NU_COSTE_REALIZ", OleDbType.Double, 0, "NU_COSTE_REALIZ"))
        scInsert.Parameters.Add(New OleDbParameter("NU_PETICION", OleDbType.Double, 0, "NU_PETICION"))
        scInsert.Parameters.Add(New OleDbParameter("NU_REALIZACIONES", OleDbType.Double, 0, "NU_REALIZACIONES"))
        scInsert.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))

        'update
        scUpdate.CommandText = "UPDATE PATCD_COMPARATIVA_CANTIDAD SET " & _
                                "CD_EPIGRAFE = ?, ID_SOLICITUD_PAGO = ?, NU_COSTE_PETICION = ?, NU_COSTE_REALIZ = ?, NU_PETICION = ?, NU_REALIZACIONES = ?, TX_JUSTIFICACION = ? " & _
                                "WHERE (CD_EPIGRAFE = ?) AND (ID_SOLICITUD_PAGO = ?) AND (NU_COSTE_PETICION = ? OR ? IS NULL AND NU_COSTE_PETICION IS NULL) AND (NU_COSTE_REALIZ = ? OR ? IS NULL AND NU_COSTE_REALIZ IS NULL) AND (NU_PETICION = ? OR ? IS NULL AND NU_PETICION IS NULL) AND (NU_REALIZACIONES = ? OR ? IS NULL AND NU_REALIZACIONES IS NULL)"
        scUpdate.Connection = conn
        ' The first seven parameters feed the SET list with each row's current values; the next
        ' ten feed the WHERE clause and must follow its marker order exactly.
        scUpdate.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        scUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        scUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_PETICION", OleDbType.Double, 0, "NU_COSTE_PETICION"))
        scUpdate.Parameters.Add(New OleDbParameter("NU_COSTE_REALIZ", OleDbType.Double, 0, "NU_COSTE_REALIZ"))
        scUpdate.Parameters.Add(New OleDbParameter("NU_PETICION", OleDbType.Double, 0, "NU_PETICION"))
        scUpdate.Parameters.Add(New OleDbParameter("NU_REALIZACIONES", OleDbType.Double, 0, "NU_REALIZACIONES"))
        scUpdate.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))
        ' These read each column's Original version, the value as loaded, so a row whose key or
        ' costs were changed by someone else since loading no longer matches.
        scUpdate.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 5, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PETICION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PETICION", DataRowVersion.Original, Nothing))
        ' Each nullable column appears twice in the WHERE clause: once in "= ?" and once in "? IS
        ' NULL", so a null original still matches a null stored value.
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PETICION1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PETICION", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_REALIZ", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_REALIZ", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_COSTE_REALIZ1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_REALIZ", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_PETICION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PETICION", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_PETICION1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PETICION", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_REALIZACIONES", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_REALIZACIONES", DataRowVersion.Original, Nothing))
        scUpdate.Parameters.Add(New OleDbParameter("Original_NU_REALIZACIONES1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_REALIZACIONES", DataRowVersion.Original, Nothing))

        'delete
        scDelete.CommandText = "DELETE FROM PATCD_COMPARATIVA_CANTIDAD WHERE (CD_EPIGRAFE = ?) AND (ID_SOLICITUD_PAGO = ?) AND (NU_COSTE_PETICION = ? OR ? IS NULL AND NU_COSTE_PETICION IS NULL) AND (NU_COSTE_REALIZ = ? OR ? IS NULL AND NU_COSTE_REALIZ IS NULL) AND (NU_PETICION = ? OR ? IS NULL AND NU_PETICION IS NULL) AND (NU_REALIZACIONES = ? OR ? IS NULL AND NU_REALIZACIONES IS NULL)"
        scDelete.Connection = conn
        ' Delete uses the same ten original-value parameters as the update's WHERE clause.
        ' TX_JUSTIFICACION is compared by neither command, so a change to it alone is not
        ' detected.
        scDelete.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 5, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PETICION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PETICION", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_PETICION1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_PETICION", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_REALIZ", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_REALIZ", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_COSTE_REALIZ1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_COSTE_REALIZ", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_PETICION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PETICION", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_PETICION1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PETICION", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_REALIZACIONES", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_REALIZACIONES", DataRowVersion.Original, Nothing))
        scDelete.Parameters.Add(New OleDbParameter("Original_NU_REALIZACIONES1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_REALIZACIONES", DataRowVersion.Original, Nothing))

        ' All four commands share conn, and only the select is ever filtered by request.
        adapter.DeleteCommand = scDelete
        adapter.InsertCommand = scInsert
        adapter.SelectCommand = scSelect
        adapter.UpdateCommand = scUpdate

        Return adapter

    End Function


    ''' <summary>
    ''' Mirrors ObtenerComparativaCantidad: builds the article-23 adapter for the request and fills
    ''' the dataset's first table.
    ''' </summary>
    Public Function ObtenerArticulo23(ByVal idSolicitudPago As Integer) As BOL.dsArticulo23
        Dim ds As New BOL.dsArticulo23
        Dim adapter As New OleDbDataAdapter
        adapter = GetAdapterArticulo23(idSolicitudPago)
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Mirrors GuardarComparativaCantidad: pushes ds.Tables(0)'s pending changes through the
    ''' article-23 adapter. It returns True on success; on failure it shows the message and returns
    ''' False.
    ''' </summary>
    Public Function GuardarArticulo23(ByVal ds As BOL.dsArticulo23, ByVal idSolicitudPago As Integer) As Boolean

        Dim bolResultado As Boolean = False
        Dim adapter As New OleDbDataAdapter
        adapter = GetAdapterArticulo23(idSolicitudPago)

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            bolResultado = True

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return bolResultado

    End Function

#End Region

End Class

' Reads and saves a request's commercial-information rows through OLE DB data adapters that fill
' and update typed datasets. Each read method builds an adapter for a request id and flag, appends
' a table to a new dataset and fills its first table. Each save method builds the same adapter and
' sends the first table's pending inserts, updates and deletes back. A failed save is reported
' with a message box and a False result. GetAdapterInfoComercial holds the SQL text and the
' positional parameter lists, all bound to the connection conn, and a second pair of methods does
' the same for the model dataset through GetAdapterModeloIC.
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports BOL
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region "Informacion Comercial"

    ''' <summary>
    ''' Returns a new dsInfoComercial holding the PATCD_INFO_COMERCIAL rows for idSolicitud.
    ''' Convert.ToInt32 rounds eco to an integer, with halves going to even, so 0.5 gives 0 and 1.5
    ''' gives 2. Only a result of 0 or 1 narrows the rows by LG_ECOLOGICO, and errors from Fill are
    ''' not caught here.
    ''' </summary>
    Public Function ObtenerInfoComercial(ByVal idSolicitud As Integer, ByVal eco As Decimal) As dsInfoComercial

        Dim ds As New dsInfoComercial
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterInfoComercial(idSolicitud, Convert.ToInt32(eco))
        ' Fill writes into Tables(0), so the added table receives the rows only when the dataset
        ' starts with no tables; otherwise the rows go into its existing first table.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function


    ''' <summary>
    ''' Sends every pending change in the first table of ds to the database and returns True, or
    ''' shows the error text to the user and returns False; exceptions never reach the caller.
    ''' </summary>
    Public Function GuardarInfoComercial(ByVal ds As dsInfoComercial, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean
        Dim exito As Boolean = False

        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        ' idSolicitud and eco only shape the SELECT command, which Update does not run; each row's
        ' RowState and the insert, update and delete commands decide what is written.
        da = GetAdapterInfoComercial(idSolicitud, Convert.ToInt32(eco))

        Try
            ' Update inserts Added rows, updates Modified rows and deletes Deleted rows. If an
            ' update or delete matches no row because the stored values changed since the fill,
            ' the adapter raises a concurrency exception, which the Catch below handles.
            da.Update(ds, ds.Tables(0).TableName)
            exito = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exito

    End Function

    ''' <summary>
    ''' Builds an adapter whose four commands share conn. OLE DB binds ? markers by position, not by
    ''' name, so each Parameters list must keep the same order as the markers in its SQL text;
    ''' adding or moving a column means editing both together.
    ''' </summary>
    Private Function GetAdapterInfoComercial(ByVal idSolicitud As Integer, ByVal eco As Integer) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim comSelect, comInsert, comUpdate, comDelete As OleDbCommand

        comSelect = New OleDbCommand
        comInsert = New OleDbCommand
        comUpdate = New OleDbCommand
        comDelete = New OleDbCommand
        ' Only the insert, update and delete commands are passed to AsignarTransaccion; the select
        ' command is left out.
        AsignarTransaccion(comInsert, comUpdate, comDelete)

        comSelect.CommandText = "SELECT ID_SOLICITUD, LB_DESC_ESTRUCTURA, LB_DESC_PRODUCTOS, " & _
        "LB_DESTINO_PRODUCTO, LB_ENTREGADO_INTERV, LB_FORMA_PRESENTA, LB_NIVEL_PROTECCION, " & _
        "LB_PLAN_COMERCIAL, LG_ECOLOGICO, NU_OTRAS_REGIONES, NU_OTROS_PAISES, NU_ZONA_PROPIA FROM PATCD_INFO_COMERCIAL WHERE (ID_SOLICITUD=?)"

        comSelect.Connection = conn

        ' idSolicitud is bound as a fixed value rather than a source column, so the same filter
        ' applies on every Fill of this adapter.
        comSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Any other value, such as 2 or -1, leaves the LG_ECOLOGICO filter off and returns all
        ' rows of the request. The flag parameter is added after ID_SOLICITUD to match the order
        ' of the two markers.
        If (eco = 0 Or eco = 1) Then
            comSelect.CommandText &= " AND (LG_ECOLOGICO=?)"
            comSelect.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        End If

        comInsert.CommandText = "INSERT INTO PATCD_INFO_COMERCIAL" & _
        "(ID_SOLICITUD, LB_DESC_ESTRUCTURA, LB_DESC_PRODUCTOS, " & _
        "LB_DESTINO_PRODUCTO, LB_ENTREGADO_INTERV, LB_FORMA_PRESENTA, LB_NIVEL_PROTECCION, " & _
        "LB_PLAN_COMERCIAL, LG_ECOLOGICO, NU_OTRAS_REGIONES, NU_OTROS_PAISES, NU_ZONA_PROPIA) VALUES " & _
        "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        comInsert.Connection = conn

        ' Each insert parameter takes the Current value of the named source column from the row
        ' being saved, and size 0 lets the provider size text values from the data.
        comInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        comInsert.Parameters.Add(New OleDbParameter("LB_DESC_ESTRUCTURA", OleDbType.VarWChar, 0, "LB_DESC_ESTRUCTURA"))
        comInsert.Parameters.Add(New OleDbParameter("LB_DESC_PRODUCTOS", OleDbType.VarWChar, 0, "LB_DESC_PRODUCTOS"))
        comInsert.Parameters.Add(New OleDbParameter("LB_DESTINO_PRODUCTO", OleDbType.VarWChar, 0, "LB_DESTINO_PRODUCTO"))
        comInsert.Parameters.Add(New OleDbParameter("LB_ENTREGADO_INTERV", OleDbType.VarWChar, 0, "LB_ENTREGADO_INTERV"))
        comInsert.Parameters.Add(New OleDbParameter("LB_FORMA_PRESENTA", OleDbType.VarWChar, 0, "LB_FORMA_PRESENTA"))
        comInsert.Parameters.Add(New OleDbParameter("LB_NIVEL_PROTECCION", OleDbType.VarWChar, 0, "LB_NIVEL_PROTECCION"))
        comInsert.Parameters.Add(New OleDbParameter("LB_PLAN_COMERCIAL", OleDbType.VarWChar, 0, "LB_PLAN_COMERCIAL"))
        comInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        comInsert.Parameters.Add(New OleDbParameter("NU_OTRAS_REGIONES", OleDbType.[Double], 0, "NU_OTRAS_REGIONES"))
        comInsert.Parameters.Add(New OleDbParameter("NU_OTROS_PAISES", OleDbType.[Double], 0, "NU_OTROS_PAISES"))
        comInsert.Parameters.Add(New OleDbParameter("NU_ZONA_PROPIA", OleDbType.[Double], 0, "NU_ZONA_PROPIA"))

        ' The SET list writes all twelve Current values. The WHERE clause finds the row by the
        ' Original values of ID_SOLICITUD, LG_ECOLOGICO and the three numeric columns; the text
        ' columns are not compared. Because AND binds tighter than OR, each 'col = ? OR ? IS NULL
        ' AND col IS NULL' test matches either equal values or two nulls.
        comUpdate.CommandText = "UPDATE PATCD_INFO_COMERCIAL SET ID_SOLICITUD = ?, LB_DESC_ESTRUCTURA = ?, LB_DESC_PRODUCTOS = ?, " & _
        "LB_DESTINO_PRODUCTO = ?, LB_ENTREGADO_INTERV = ?, LB_FORMA_PRESENTA = ?, LB_NIVEL_PROTECCION = ?, LB_PLAN_COMERCIAL = ?, " & _
        "LG_ECOLOGICO = ?, NU_OTRAS_REGIONES = ?, NU_OTROS_PAISES = ?, NU_ZONA_PROPIA = ? WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND " & _
        "(NU_OTRAS_REGIONES = ? OR ? IS NULL AND NU_OTRAS_REGIONES IS NULL) AND (NU_OTROS_PAISES = ? OR ? IS NULL AND NU_OTROS_PAISES IS NULL) " & _
        "AND (NU_ZONA_PROPIA = ? OR ? IS NULL AND NU_ZONA_PROPIA IS NULL)"

        comUpdate.Connection = conn

        comUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_DESC_ESTRUCTURA", OleDbType.VarWChar, 0, "LB_DESC_ESTRUCTURA"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_DESC_PRODUCTOS", OleDbType.VarWChar, 0, "LB_DESC_PRODUCTOS"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_DESTINO_PRODUCTO", OleDbType.VarWChar, 0, "LB_DESTINO_PRODUCTO"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_ENTREGADO_INTERV", OleDbType.VarWChar, 0, "LB_ENTREGADO_INTERV"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_FORMA_PRESENTA", OleDbType.VarWChar, 0, "LB_FORMA_PRESENTA"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_NIVEL_PROTECCION", OleDbType.VarWChar, 0, "LB_NIVEL_PROTECCION"))
        comUpdate.Parameters.Add(New OleDbParameter("LB_PLAN_COMERCIAL", OleDbType.VarWChar, 0, "LB_PLAN_COMERCIAL"))
        comUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        comUpdate.Parameters.Add(New OleDbParameter("NU_OTRAS_REGIONES", OleDbType.[Double], 0, "NU_OTRAS_REGIONES"))
        comUpdate.Parameters.Add(New OleDbParameter("NU_OTROS_PAISES", OleDbType.[Double], 0, "NU_OTROS_PAISES"))
        comUpdate.Parameters.Add(New OleDbParameter("NU_ZONA_PROPIA", OleDbType.[Double], 0, "NU_ZONA_PROPIA"))
        ' These Original parameters feed the WHERE markers in order. Each numeric column is listed
        ' twice, the second copy carrying suffix 1, because its test uses two markers. Example:
        ' with an original NU_ZONA_PROPIA of null, 'NU_ZONA_PROPIA = ?' is unknown, while '? IS
        ' NULL AND NU_ZONA_PROPIA IS NULL' is true if the stored value is still null.
        comUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_REGIONES", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_REGIONES", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_REGIONES1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_REGIONES", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTROS_PAISES", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PAISES", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_OTROS_PAISES1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PAISES", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_ZONA_PROPIA", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_ZONA_PROPIA", System.Data.DataRowVersion.Original, Nothing))
        comUpdate.Parameters.Add(New OleDbParameter("Original_NU_ZONA_PROPIA1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_ZONA_PROPIA", System.Data.DataRowVersion.Original, Nothing))

        ' Deletes use the same WHERE test as updates, so a row is removed only while its id, flag
        ' and numeric columns still hold the values read at fill time.
        comDelete.CommandText = "DELETE FROM PATCD_INFO_COMERCIAL WHERE (ID_SOLICITUD = ?) AND " & _
        "(LG_ECOLOGICO = ?) AND (NU_OTRAS_REGIONES = ? OR ? IS NULL AND NU_OTRAS_REGIONES IS NULL) " & _
        "AND (NU_OTROS_PAISES = ? OR ? IS NULL AND NU_OTROS_PAISES IS NULL) AND (NU_ZONA_PROPIA = ? OR" & _
        " ? IS NULL AND NU_ZONA_PROPIA IS NULL)"

        comDelete.Connection = conn

        ' These eight parameters repeat the update's Original list in the same order, since the
        ' markers appear identically in both WHERE clauses.
        comDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_REGIONES", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_REGIONES", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_OTRAS_REGIONES1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_REGIONES", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_OTROS_PAISES", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PAISES", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_OTROS_PAISES1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PAISES", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_ZONA_PROPIA", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_ZONA_PROPIA", System.Data.DataRowVersion.Original, Nothing))
        comDelete.Parameters.Add(New OleDbParameter("Original_NU_ZONA_PROPIA1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_ZONA_PROPIA", System.Data.DataRowVersion.Original, Nothing))

        da.DeleteCommand = comDelete
        da.InsertCommand = comInsert
        da.SelectCommand = comSelect
        da.UpdateCommand = comUpdate

        Return da
    End Function

#End Region


    ''' <summary>
    ''' Follows the same read pattern as ObtenerInfoComercial for dsModeloIC, but eco and ic01 are
    ''' passed on to GetAdapterModeloIC as Decimal without the integer rounding used above.
    ''' </summary>
    Public Function ObtenerModeloIC(ByVal idSolicitud As Integer, ByVal eco As Decimal, ByVal ic01 As Decimal) As dsModeloIC

        Dim ds As New dsModeloIC
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        da = GetAdapterModeloIC(idSolicitud, eco, ic01)
        ' As in ObtenerInfoComercial, Fill targets Tables(0), which is the table added here only
        ' if the dataset had no tables before.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds

    End Function


    ''' <summary>
    ''' Saves the first table of ds through the adapter from GetAdapterModeloIC, with the same
    ''' True/False result and message-box handling as GuardarInfoComercial.
    ''' </summary>
    Public Function GuardarModeloIC(ByVal ds As dsModeloIC, ByVal idSolicitud As Integer, ByVal eco As Decimal, ByVal ic01 As Decimal) As Boolean
        Dim exito As Boolean = False

        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        da = GetAdapterModeloIC(idSolicitud, eco, ic01)

        Try
            da.Update(ds, ds.Tables(0).TableName)
            exito = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exito

    End Function


End Class

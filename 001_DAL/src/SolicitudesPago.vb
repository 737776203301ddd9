' Reads, saves and numbers payment requests over an OleDb connection taken from Conexion. Reads
' and saves both go through the adapter from GetAdapterSolicitudPago. AbrirTransaccion opens a
' transaction that stays on the object until CerrarTransaccion ends it, and AsignarTransaccion
' attaches it to commands. Id lookup and saving show errors in a message box instead of throwing.
Imports BOL
Imports System.Windows.Forms

Partial Public Class SolicitudesPago

    Dim conn As OleDb.OleDbConnection
    Dim trans As OleDb.OleDbTransaction
    Public Sub New()
        Dim conexion As New Conexion
        conn = conexion.conn
    End Sub
    Public Sub AbrirTransaccion()
        If conn.State <> ConnectionState.Open Then conn.Open()
        trans = conn.BeginTransaction
    End Sub
    ''' <summary>
    ''' Needs a prior AbrirTransaccion, or trans is Nothing; the connection is closed after either
    ''' outcome.
    ''' </summary>
    Public Sub CerrarTransaccion(ByVal commit As Boolean)
        If commit Then
            trans.Commit()
        Else
            trans.Rollback()
        End If
        conn.Close()
    End Sub

    Private Sub AsignarTransaccion( _
    ByRef InsertCommand As OleDb.OleDbCommand, _
    ByRef UpdateCommand As OleDb.OleDbCommand, _
    ByRef DeleteCommand As OleDb.OleDbCommand)
        ' After a commit or rollback trans.Connection is Nothing, so commands then run outside any
        ' transaction.
        If Not trans Is Nothing AndAlso Not trans.Connection Is Nothing Then
            InsertCommand.Transaction = trans
            UpdateCommand.Transaction = trans
            DeleteCommand.Transaction = trans
        End If
    End Sub

    Public Function ObtieneSiguienteId() As Integer
        Dim nuevo As Integer = 0
        Try
            Dim da As New OleDb.OleDbDataAdapter
            Dim ds As DataSet
            Dim cmd As New OleDb.OleDbCommand
            cmd.CommandText = "SELECT ID_SOLICITUD_PAGO FROM PATCD_SOLICITUDES_PAGO ORDER BY ID_SOLICITUD_PAGO DESC"
            cmd.Connection = conn
            ' One command is passed for all three slots so the select joins an open transaction.
            AsignarTransaccion(cmd, cmd, cmd)
            da.SelectCommand = cmd
            ds = New DataSet
            da.Fill(ds)
            ' An empty table starts ids at 1; otherwise the first row holds the highest id, so 41
            ' gives 42, and any error returns 0.
            If ds.Tables(0).Rows.Count = 0 Then
                nuevo = 1
                Exit Try
            End If
            nuevo = ds.Tables(0).Rows(0)("ID_SOLICITUD_PAGO") + 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return nuevo
    End Function

    Public Function ObtenerSolicitudesPago(Optional ByVal idSolicitudPago As Integer = 0) As dsSolicitudPago
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New dsSolicitudPago

        da = New OleDb.OleDbDataAdapter
        da = GetAdapterSolicitudPago(idSolicitudPago)

        da.Fill(ds.Tables(0))

        Return ds

    End Function

    Public Function GuardarSolicitudesPago(ByVal ds As dsSolicitudPago) As Boolean
        Dim resultado As Boolean = False
        ' Update writes the first table's added, changed and deleted rows; on failure the method
        ' returns False.
        Dim da As OleDb.OleDbDataAdapter = GetAdapterSolicitudPago(0)
        Try
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        Return resultado
    End Function

End Class

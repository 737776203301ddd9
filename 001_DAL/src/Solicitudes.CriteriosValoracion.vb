' Reads and saves per-solicitud data through OleDb adapters on the connection held in Me.conn.
' Each public method gets an adapter built for the solicitud id, then fills or updates the first
' table of the dataset. Saving shows any error in a message box and returns False instead of
' throwing.
Imports BOL
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region " Solicitud de Cambios en el Proyecto Modificado para que permita la generacio de solicitudes nuevas automaticamente "

#Region " Criterios para la Valoracion Tecnica "

    ''' <summary>
    ''' Only the SelectCommand is attached to the returned adapter. OleDb binds parameters by
    ''' position, so the id fills the single ? placeholder.
    ''' </summary>
    Private Function GetAdapterCriteriosValoracion(ByVal idSolicitud As Integer, ByVal ordenar As Boolean) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSel As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand
        Me.AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        cmdSel.CommandText = "SELECT ID_SOLICITUD, ID_CRITERIO,  LG_CRITERIO, NU_PUNTOS " & _
            "FROM PATCR_BAREMA_SOL " & _
             "WHERE ID_SOLICITUD = ?"
        cmdSel.Connection = Me.conn
        ' With ordenar set, ORDER BY 1, 2 is appended after the WHERE clause, sorting rows by
        ' ID_SOLICITUD and then ID_CRITERIO.
        cmdSel.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        'ORDENAR DE MENOR A MAYOR
        If ordenar Then cmdSel.CommandText = cmdSel.CommandText & " ORDER BY 1, 2"
        da.SelectCommand = cmdSel

        Return da
    End Function

#End Region

#End Region

#Region " Informacion Economica "

    Public Function ObtenerInfoEconomica(ByVal idSolicitud As Integer) As BOL.dsInfoEconomica
        Dim ds As New BOL.dsInfoEconomica
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoEconomica(idSolicitud)
        ' Adding a table makes sure Tables(0) exists before Fill writes rows into it.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    Public Function GuardarInfoEconomica(ByVal ds As BOL.dsInfoEconomica, ByVal idSolicitud As Integer) As Boolean
        Dim b As Boolean = False
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoEconomica(idSolicitud)

        Try
            ' Update sends each changed row as an insert, update or delete according to its
            ' RowState.
            da.Update(ds, ds.Tables(0).TableName)
            b = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return b
    End Function

#End Region

End Class

' Reads phase rows through an adapter from GetAdapterFases and saves edited rows back through
' another adapter from the same call, showing save errors in a message box.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports BOL
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Solicitudes

#Region "Fases"
    Public Function ObtenerFases() As BOL.dsFases
        Dim ds As New BOL.dsFases
        Dim da As New OleDb.OleDbDataAdapter
        da = GetAdapterFases()
        ds.Tables.Add()
        ' Fills the table at index 0, the same table GuardarFases saves by name.
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    Public Function GuardarFases(ByVal ds As BOL.dsFases) As Boolean
        Dim result As Boolean = False
        Dim da As New OleDb.OleDbDataAdapter
        da = GetAdapterFases()
        Try
            da.Update(ds, ds.Tables(0).TableName)
            result = True
        Catch ex As Exception
            ' The error is shown and swallowed, so callers only see False.
            MessageBox.Show(ex.Message)
        End Try
        Return result
    End Function
#End Region

End Class

Imports System.Data.OleDb

''' <summary>
''' The connection to the program's database. The program says which file that is through
''' RutaBaseDatos before it creates DatosMaestros, Solicitudes or SolicitudesPago.
''' </summary>
Public Class Conexion

    Public Shared RutaBaseDatos As String

    Friend conn As OleDbConnection

    Public Sub New()
        Me.New(RutaBaseDatos)
    End Sub

    Public Sub New(ByVal ruta As String)
        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta)
    End Sub

End Class

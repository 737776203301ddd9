''' <summary>
''' One output field: the row column it reads (nombre), its width in caracteres, and the tipo code
''' ConvierteLinea formats by.
''' </summary>
Public Class Campo
    Public nombre As String
    Public inicio As String
    Public caracteres As String
    Public comentarios As String
    Public tipo As Integer
    Sub New()

    End Sub
    Sub New(ByVal n As String, ByVal i As String, ByVal ca As String, ByVal co As String, ByVal t As Integer)
        nombre = n
        inicio = i
        caracteres = ca
        comentarios = co
        tipo = t
    End Sub

End Class

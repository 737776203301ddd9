''' <summary>
''' A table's name and its Campo definitions, kept in the order added.
''' </summary>
Public Class Tabla
    Public nombre As String
    Public campos As New Collection
    Sub New()

    End Sub
    Sub New(ByVal n As String)
        nombre = n
    End Sub

    Public Sub add(ByVal c As Campo)
        campos.Add(c)
    End Sub

End Class

Imports System.IO
Imports Xunit

Public Class TransformadorPruebas

    Private Shared Function Convertir(ByVal xml As String, ByVal diseno As String) As String()
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "datos.xml"), xml)
        File.WriteAllText(Path.Combine(carpeta, "diseno.txt"), diseno)
        Dim t As New Convertidor.Transformador()
        t.rutaXML = Path.Combine(carpeta, "datos.xml")
        t.RutaXLS = Path.Combine(carpeta, "diseno.txt")
        t.RutaTXT = Path.Combine(carpeta, "salida.txt")
        Assert.Equal("", t.Ejecutar())
        Return File.ReadAllLines(t.RutaTXT)
    End Function

    <Fact>
    Public Sub EjecutarEscribeUnaLineaDeAnchoFijoPorFila()
        Dim xml As String = "<DATOS>" & _
            "<CLIENTES><NOMBRE>Ana</NOMBRE><NUM>42</NUM><IMPORTE>12.34</IMPORTE><FECHA>2026-03-05</FECHA></CLIENTES>" & _
            "<CLIENTES><NOMBRE>Luis</NOMBRE><NUM>7</NUM><IMPORTE>-5</IMPORTE><FECHA>2026-12-15</FECHA></CLIENTES>" & _
            "</DATOS>"
        Dim diseno As String = "CLIENTES" & vbTab & "Inicio" & vbCrLf & _
            "NOMBRE" & vbTab & "1" & vbTab & "6" & vbTab & "nombre" & vbTab & "2" & vbCrLf & _
            "NUM" & vbTab & "7" & vbTab & "4" & vbTab & "numero" & vbTab & "1" & vbCrLf & _
            "IMPORTE" & vbTab & "11" & vbTab & "8" & vbTab & "importe" & vbTab & "4" & vbCrLf & _
            "FECHA" & vbTab & "19" & vbTab & "8" & vbTab & "fecha" & vbTab & "3" & vbCrLf & vbCrLf
        Dim lineas() As String = Convertir(xml, diseno)
        Dim fecha1 As String = New Date(2026, 3, 5).ToShortDateString.Replace("/", "")
        Dim fecha2 As String = New Date(2026, 12, 15).ToShortDateString.Replace("/", "")
        Assert.Equal(New String() {"Ana   0042" & "00001234" & fecha1, "Luis  0007" & "-0000500" & fecha2}, lineas)
    End Sub

End Class

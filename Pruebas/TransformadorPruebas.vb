Imports System.IO
Imports Xunit

Public Class TransformadorPruebas

    ''' <summary>
    ''' A Transformador whose data and layout files, written in a new folder, hold xml and diseno,
    ''' and whose output goes to salida.txt beside them.
    ''' </summary>
    Private Shared Function Preparar(ByVal xml As String, ByVal diseno As String) As Convertidor.Transformador
        ' A fresh random folder per call keeps each test's input and output files apart from the
        ' others'.
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "datos.xml"), xml)
        File.WriteAllText(Path.Combine(carpeta, "diseno.txt"), diseno)
        Dim t As New Convertidor.Transformador()
        t.rutaXML = Path.Combine(carpeta, "datos.xml")
        t.RutaXLS = Path.Combine(carpeta, "diseno.txt")
        t.RutaTXT = Path.Combine(carpeta, "salida.txt")
        Return t
    End Function

    Private Shared Function Convertir(ByVal xml As String, ByVal diseno As String) As String()
        Dim t As Convertidor.Transformador = Preparar(xml, diseno)
        ' Ejecutar returns an empty string on success and error text otherwise; the output is then
        ' read as code page 1252.
        Assert.Equal("", t.Ejecutar())
        Return File.ReadAllLines(t.RutaTXT, Text.Encoding.GetEncoding(1252))
    End Function

    <Fact>
    Public Sub EjecutarEscribeUnaLineaDeAnchoFijoPorFila()
        Dim xml As String = "<DATOS>" & _
            "<CLIENTES><NOMBRE>Ana</NOMBRE><NUM>42</NUM><IMPORTE>12.34</IMPORTE><FECHA>2026-03-05</FECHA></CLIENTES>" & _
            "<CLIENTES><NOMBRE>Luis</NOMBRE><NUM>7</NUM><IMPORTE>-5</IMPORTE><FECHA>2026-12-15</FECHA></CLIENTES>" & _
            "</DATOS>"
        ' Each layout block starts with the table's element name and Inicio, then has one line per
        ' field: element, start, width, a label and a type code. A blank line ends the block.
        Dim diseno As String = "CLIENTES" & vbTab & "Inicio" & vbCrLf & _
            "NOMBRE" & vbTab & "1" & vbTab & "6" & vbTab & "nombre" & vbTab & "2" & vbCrLf & _
            "NUM" & vbTab & "7" & vbTab & "4" & vbTab & "numero" & vbTab & "1" & vbCrLf & _
            "IMPORTE" & vbTab & "11" & vbTab & "8" & vbTab & "importe" & vbTab & "4" & vbCrLf & _
            "FECHA" & vbTab & "19" & vbTab & "8" & vbTab & "fecha" & vbTab & "3" & vbCrLf & vbCrLf
        Dim lineas() As String = Convertir(xml, diseno)
        Dim fecha1 As String = New Date(2026, 3, 5).ToShortDateString.Replace("/", "")
        Dim fecha2 As String = New Date(2026, 12, 15).ToShortDateString.Replace("/", "")
        ' Traced: "Ana" is padded to 6 and 42 is zero-padded to 4 as 0042. 12.34 is written in
        ' hundredths as 00001234, and -5 as -0000500 with the sign first. The date is the current
        ' culture's short date with slashes removed; the expected value is built the same way, so
        ' the test holds in any culture that uses slashes.
        Assert.Equal(New String() {"Ana   0042" & "00001234" & fecha1, "Luis  0007" & "-0000500" & fecha2}, lineas)
    End Sub

    <Fact>
    Public Sub UnValorQueFaltaQuedaVacioYElImporteSeRedondeaALosCentimos()
        Dim xml As String = "<DATOS>" & _
            "<CLIENTES><NUM>3</NUM></CLIENTES>" & _
            "<CLIENTES><NOMBRE>Eva</NOMBRE><NUM>4</NUM><IMPORTE>1.999</IMPORTE></CLIENTES>" & _
            "</DATOS>"
        Dim diseno As String = "CLIENTES" & vbTab & "Inicio" & vbCrLf & _
            "NOMBRE" & vbTab & "1" & vbTab & "6" & vbTab & "nombre" & vbTab & "2" & vbCrLf & _
            "NUM" & vbTab & "7" & vbTab & "4" & vbTab & "numero" & vbTab & "1" & vbCrLf & _
            "IMPORTE" & vbTab & "11" & vbTab & "8" & vbTab & "importe" & vbTab & "4" & vbCrLf & vbCrLf
        ' A missing NOMBRE gives six spaces and a missing IMPORTE gives eight zeros, while 1.999
        ' rounds to 2.00 and is written as 00000200.
        Assert.Equal(New String() {"      0003" & "00000000", "Eva   0004" & "00000200"}, Convertir(xml, diseno))
    End Sub

    <Fact>
    Public Sub EjecutarDevuelveElErrorDeUnaRutaQueNoSeAbre()
        Dim t As Convertidor.Transformador = Preparar("<DATOS><CLIENTES><NOMBRE>Ana</NOMBRE></CLIENTES></DATOS>", _
            "CLIENTES" & vbTab & "Inicio" & vbCrLf & "NOMBRE" & vbTab & "1" & vbTab & "5" & vbTab & "nombre" & vbTab & "2" & vbCrLf & vbCrLf)
        Dim diseno As String = t.RutaXLS
        ' An unreadable layout path, and then an output folder that does not exist, must each make
        ' Ejecutar return error text rather than throw.
        t.RutaXLS = Path.Combine(Path.GetDirectoryName(diseno), "falta.txt")
        Assert.NotEqual("", t.Ejecutar())
        t.RutaXLS = diseno
        t.RutaTXT = Path.Combine(Path.GetDirectoryName(diseno), "falta", "salida.txt")
        Assert.NotEqual("", t.Ejecutar())
    End Sub

    <Fact>
    Public Sub FormateaTextoMultilineaFechaVaciaYCampoErroneo()
        Dim xml As String = "<DATOS><NOTAS><TEXTO>  uno" & vbCrLf & "dos</TEXTO><FECHA></FECHA><NUM>5</NUM></NOTAS></DATOS>"
        Dim diseno As String = "NOTAS" & vbTab & "Inicio" & vbCrLf & _
            "TEXTO" & vbTab & "1" & vbTab & "12" & vbTab & "texto" & vbTab & "2" & vbCrLf & _
            "FECHA" & vbTab & "13" & vbTab & "8" & vbTab & "fecha" & vbTab & "3" & vbCrLf & _
            "NUM" & vbTab & "13" & vbTab & "3" & vbTab & "numero" & vbTab & "1" & vbCrLf & _
            "FALTA" & vbTab & "16" & vbTab & "3" & vbTab & "no existe" & vbTab & "1" & vbCrLf & vbCrLf
        Dim linea As String = Convertir(xml, diseno)(0)
        ' The CR and LF inside the text become ChrW(190) and ChrW(176), and its leading spaces
        ' stay, so "  uno", those two characters and "dos" pad out to 12. The empty date adds
        ' nothing, so 005 follows directly. FALTA, found in no NOTAS element, gives ERROR: five
        ' characters in a width of 3.
        Assert.Equal("  uno" & ChrW(190) & ChrW(176) & "dos  " & "005" & "ERROR", linea)
    End Sub

    <Fact>
    Public Sub UnSegundoEjecutarRepiteLaSalidaYOmiteLasTablasSinDiseno()
        Dim t As Convertidor.Transformador = Preparar("<DATOS><CLIENTES><NOMBRE>Ana</NOMBRE></CLIENTES><OTRA><X>1</X></OTRA></DATOS>", _
            "CLIENTES" & vbTab & "Inicio" & vbCrLf & "NOMBRE" & vbTab & "1" & vbTab & "5" & vbTab & "nombre" & vbTab & "2" & vbCrLf & vbCrLf)
        ' Running twice must give one line each time, so each run rewrites the file. OTRA has no
        ' layout block and writes nothing.
        For vez As Integer = 1 To 2
            Assert.Equal("", t.Ejecutar())
            Assert.Equal(New String() {"Ana  "}, File.ReadAllLines(t.RutaTXT))
        Next
    End Sub

End Class

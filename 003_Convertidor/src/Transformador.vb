' Turns the rows of an XML file into a fixed-width text file, using a tab-separated layout that
' lists each table's fields. Ejecutar runs three steps and stops at the first that returns a
' message: CargaTxt fills the shared tablas collection, CargaXml fills dsOrigen, and ConvertirXML
' writes one line per row of each matching DataTable. ConvierteLinea builds each line from the
' table's Campo types and widths.
Imports Microsoft.Vbe.Interop
Imports System.IO
Imports System.Text


Public Class Transformador


    Public Enum TIPODATO
        icNUMERO = 1
        icCADENA = 2
        icFECHA = 3
        icIMPORTE = 4
    End Enum

    ''' <summary>
    ''' Stands in for each CRLF in long or multi-line text fields, keeping every record on one line.
    ''' </summary>
    Const scCRLF As String = "¾°"
    ''' <summary>
    ''' Layout tables keyed by name, filled by CargaTxt and read during conversion.
    ''' </summary>
    Private tablas As New Collection
    Private dsOrigen As New DataSet

    Private fichSalida As StreamWriter
    Private mRutaXML As String
    Private mRutaXLS As String
    Private mRutaTXT As String

    Public Property rutaXML() As String
        Get
            rutaXML = mRutaXML
        End Get
        Set(ByVal Value As String)
            mRutaXML = Value
        End Set
    End Property


    Public Property RutaXLS() As String
        Get
            RutaXLS = mRutaXLS
        End Get
        Set(ByVal Value As String)
            mRutaXLS = Value
        End Set
    End Property

    Public Property RutaTXT() As String
        Get
            RutaTXT = mRutaTXT
        End Get
        Set(ByVal Value As String)
            mRutaTXT = Value
        End Set
    End Property


    ''' <summary>
    ''' An empty return means all three steps succeeded.
    ''' </summary>
    Public Function Ejecutar() As String
        Dim strError As String
        strError = CargaTxt(RutaXLS)
        If strError = "" Then
            strError = CargaXml(mRutaXML)
            If strError = "" Then
                strError = ConvertirXML(mRutaTXT)
                If strError = "" Then
                End If
            End If
        End If
        Return strError
    End Function

    ''' <summary>
    ''' All lines are built before any is written; the target is overwritten in code page 1252, and
    ''' DataTables missing from tablas are skipped.
    ''' </summary>
    Private Function ConvertirXML(ByVal ruta As String) As String
        Dim fichSalida As StreamWriter
        Dim linea As String
        Dim coleccion As New ArrayList
        Dim tabla As DataTable
        Dim fila As DataRow
        Dim elemento As String
        Try
            fichSalida = New StreamWriter(ruta, False, Encoding.GetEncoding(1252))

            For Each tabla In dsOrigen.Tables
                If tablas.Contains(tabla.TableName) Then
                    For Each fila In tabla.Rows
                        linea = ConvierteLinea(fila, tabla.TableName)
                        coleccion.Add(linea)

                    Next
                End If

            Next

            For Each elemento In coleccion
                fichSalida.WriteLine(elemento)
            Next
            fichSalida.Close()
            Return ""

        Catch e As Exception
            Return "ERROR en linea: " & linea & "/" & e.Message
        End Try
    End Function

    ''' <summary>
    ''' Any exception, such as a missing column or an unparsable value, stops the loop and appends
    ''' ERROR after the fields already built.
    ''' </summary>
    Private Function ConvierteLinea(ByVal fila As DataRow, ByVal tabla As String) As String
        Dim sResultado As String
        Dim c As Campo
        Dim fecha As DateTime
        Dim iImporte As Integer
        Dim negativo As Boolean
        Try
            For Each c In tablas.Item(tabla).campos
                sResultado = ""
                If c.tipo = TIPODATO.icIMPORTE Then
                    ' Amounts become whole hundredths: 12.34 gives 1234, 1.999 gives 200, and a missing
                    ' amount gives 0.
                    sResultado = CStr(Math.Round(Convert.ToDouble(IIf(IsDBNull(fila(c.nombre)), 0, fila(c.nombre))) * 100, MidpointRounding.AwayFromZero))
                ElseIf Not IsDBNull(fila(c.nombre)) Then
                    ' Null values in other fields leave the text empty.
                    sResultado = fila(c.nombre)
                End If
                'Validaje segun tipo
                If c.tipo = TIPODATO.icCADENA Then
                    ' Text is trimmed unless it holds CRLFs or its width exceeds 399, then cut and
                    ' padded: width 5 turns abcdefg into abcde and ab into ab plus three spaces.
                    If InStr(1, sResultado, vbCrLf) > 0 Or CDbl(c.caracteres) > 399 Then
                        sResultado = Replace(sResultado, vbCrLf, scCRLF)
                    Else
                        sResultado = Trim(sResultado)
                    End If
                    sResultado = Left(sResultado, c.caracteres)
                    sResultado = sResultado.PadRight(CInt(c.caracteres))
                ElseIf c.tipo = TIPODATO.icNUMERO Then
                    ' Width 4 turns 7 into 0007 and 12345 into 1234.
                    sResultado = Left(sResultado, c.caracteres)
                    sResultado = sResultado.PadLeft(CInt(c.caracteres), "0")
                ElseIf c.tipo = TIPODATO.icFECHA Then
                    ' An empty date adds nothing to the line; otherwise the culture's short date
                    ' loses its slashes, so a dd/MM/yyyy pattern gives eight digits.
                    If Not sResultado = "" Then
                        fecha = CDate(sResultado)
                        sResultado = fecha.ToShortDateString.Replace("/", "")
                    End If
                ElseIf c.tipo = TIPODATO.icIMPORTE Then
                    ' The sign is set aside and a minus replaces the first padded character: width
                    ' 6 turns -1234 into 001234, then -01234. Values beyond Int32 give ERROR.
                    iImporte = Convert.ToInt32(sResultado)
                    negativo = False
                    If iImporte < 0 Then
                        negativo = True
                        iImporte = CInt(iImporte) * -1
                    End If
                    sResultado = Str(iImporte)

                    sResultado = Trim(sResultado)
                    sResultado = Left(sResultado, c.caracteres)
                    sResultado = sResultado.PadLeft(CInt(c.caracteres), "0")
                    If negativo Then
                        sResultado = "-" & Mid(sResultado, 2)

                    End If
                End If
                ConvierteLinea = ConvierteLinea & sResultado
            Next
        Catch ex As Exception
            ConvierteLinea = ConvierteLinea & "ERROR"
        End Try
    End Function

    Private Function CargaXml(ByVal ruta As String) As String
        Try
            ' Clearing rows first keeps a rerun from adding to earlier data.
            dsOrigen.Clear()
            dsOrigen.ReadXml(ruta)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function
    ''' <summary>
    ''' A line whose second column is Inicio opens a table named by its first column; each following
    ''' line with at least two columns adds a Campo, and the first shorter line closes the table.
    ''' </summary>
    Private Function CargaTxt(ByVal ruta As String) As String
        Dim sFichAEntrada As StreamReader
        Dim s() As String
        Dim t As Tabla
        Dim c As Campo

        Dim i As Integer
        Dim bFin As Boolean
        Dim vCaracteres As Int32
        Try
            sFichAEntrada = New StreamReader(ruta)
            ' Collection is 1-based, so removing item 1 Count times empties it.
            For i = 0 To tablas.Count - 1
                tablas.Remove(1)
            Next
            bFin = False
            While Not bFin
                s = Split(sFichAEntrada.ReadLine, vbTab)

                If s.Length > 1 Then
                    If s(1) = "Inicio" Then
                        t = New Tabla(s(0))
                        s = Split(sFichAEntrada.ReadLine, vbTab)
                        While s.Length > 1
                            ' A present, non-empty fifth column becomes Campo.tipo; otherwise tipo
                            ' is 0, matching no TIPODATO, so the value passes unformatted.
                            If s.Length > 4 Then
                                vCaracteres = CInt(IIf(s(4) = "", 0, s(4)))
                            Else
                                vCaracteres = 0
                            End If
                            c = New Campo(s(0), s(1), s(2), s(3), vCaracteres)
                            t.add(c)
                            s = Split(sFichAEntrada.ReadLine, vbTab)
                        End While
                        ' A repeated table name makes Add throw, returning its message.
                        tablas.Add(t, t.nombre)
                    End If
                End If
                If sFichAEntrada.Peek() = -1 Then
                    bFin = True
                End If
            End While
        Catch ex As Exception
            Return ex.Message
        Finally
            If Not sFichAEntrada Is Nothing Then sFichAEntrada.Close()
            sFichAEntrada = Nothing
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Ignores release failures; setting o clears only this ByVal copy, not the caller's reference.
    ''' </summary>
    Private Function LiberarCOM(ByVal o As Object) As Object
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(o)
        Catch ex As Exception
            'ReleaseComObject returned a 0, que continuar porque ya no tengo referencias a este objeto
        Finally
            o = Nothing
        End Try
    End Function

End Class

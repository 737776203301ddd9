Imports System.IO
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A database file made from the schema, which Conexion then names.
''' </summary>
Public Module BaseDatosPrueba

    ''' <summary>
    ''' Holds the texts of message boxes closed by CerrarMensajes. The list is filled on that
    ''' background thread and cleared by the tests, so every change is made under SyncLock.
    ''' </summary>
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>
    ''' Started on the first CrearBaseDatos call and then left running as a background thread.
    ''' </summary>
    Private mCerrador As Threading.Thread

    Public Function CrearBaseDatos(Optional ByVal sqlAdicional As String = "") As String
        If mCerrador Is Nothing Then
            mCerrador = New Threading.Thread(AddressOf CerrarMensajes)
            mCerrador.IsBackground = True
            mCerrador.Start()
        End If
        SyncLock Mensajes
            Mensajes.Clear()
        End SyncLock
        ' Each call makes a new randomly named file, so tests do not share data. BaseDatos.sql and
        ' then sqlAdicional run as one command, so callers can insert rows or alter tables once
        ' every table exists.
        Dim ruta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".db")
        Using conexion As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & ruta)
            conexion.Open()
            Using comando As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BaseDatos.sql")) & sqlAdicional, conexion)
                comando.ExecuteNonQuery()
            End Using
        End Using
        ' Set after the connection is disposed. The path is also returned so a test can keep
        ' several databases, and Conexion names the one created last.
        DAL.Conexion.RutaBaseDatos = ruta
        Return ruta
    End Function

    ''' <summary>
    ''' Adds a row with the given column and value pairs.
    ''' </summary>
    Public Function AnadirFila(ByVal tabla As DataTable, ByVal ParamArray pares() As Object) As DataRow
        Dim fila As DataRow = tabla.NewRow()
        ' pares alternates column name and value. For example, ("ID", 1, "DS", "x") sets ID to 1
        ' and DS to "x"; an odd count makes pares(i + 1) go out of range.
        For i As Integer = 0 To pares.Length - 1 Step 2
            fila(CStr(pares(i))) = pares(i + 1)
        Next
        tabla.Rows.Add(fila)
        Return fila
    End Function

    ''' <summary>
    ''' Adds a row whose every column holds a value made from semilla, by the column's type.
    ''' </summary>
    Public Function RellenarFila(ByVal tabla As DataTable, ByVal semilla As Integer) As DataRow
        Dim fila As DataRow = tabla.NewRow()
        For Each c As DataColumn In tabla.Columns
            ' With semilla 3, string columns get "V3", date columns get 3 January 2026 and the
            ' other columns get 3 converted. semilla must therefore be a valid January day.
            If c.DataType Is GetType(String) Then
                fila(c) = "V" & semilla
            ElseIf c.DataType Is GetType(Date) Then
                fila(c) = New Date(2026, 1, semilla)
            Else
                fila(c) = Convert.ChangeType(semilla, c.DataType)
            End If
        Next
        tabla.Rows.Add(fila)
        Return fila
    End Function

    Public Function Valores(ByVal fila As DataRow) As String()
        Return Array.ConvertAll(fila.ItemArray, Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>
    ''' Saves a new row through guardar, reads it back through obtener, then changes it and saves
    ''' and reads it again.
    ''' </summary>
    Public Sub ComprobarGuardarYLeer(ByVal obtener As Func(Of DataSet), ByVal guardar As Func(Of DataSet, Boolean), Optional ByVal columnaCambiada As String = Nothing)
        Dim ds As DataSet = obtener()
        Dim fila As DataRow = RellenarFila(ds.Tables(0), 3)
        Assert.True(guardar(ds), String.Join(" ", Mensajes))
        ds = obtener()
        ' obtener must give an empty table on a fresh database, since exactly one row is expected
        ' after the first save.
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        Assert.Equal(Valores(fila), Valores(ds.Tables(0).Rows(0)))
        ' False sorts before True and OrderBy is stable, so Last picks the last String column if
        ' there is one, and otherwise the last column. For example, columns (ID Integer, D String,
        ' N Integer) give D.
        If columnaCambiada Is Nothing Then columnaCambiada = ds.Tables(0).Columns.Cast(Of DataColumn).OrderBy(Function(c) c.DataType Is GetType(String)).Last().ColumnName
        Dim columna As DataColumn = ds.Tables(0).Columns(columnaCambiada)
        ds.Tables(0).Rows(0)(columna) = If(columna.DataType Is GetType(String), "Cambiado", Convert.ChangeType(9, columna.DataType))
        ' This second save changes a row that already exists, so it covers the update path as well
        ' as the insert.
        Assert.True(guardar(ds), String.Join(" ", Mensajes))
        Assert.Equal(Valores(ds.Tables(0).Rows(0)), Valores(obtener().Tables(0).Rows(0)))
    End Sub

    ''' <summary>
    ''' Closes the message boxes that the DAL's Catch blocks show, keeping their texts in Mensajes.
    ''' </summary>
    Private Sub CerrarMensajes()
        Dim cerrados As New HashSet(Of Form)
        Dim campoTexto As Reflection.FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic).GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Do
            ' OpenForms is copied to an array first because closing forms changes the collection.
            Dim formularios(Application.OpenForms.Count - 1) As Form
            CType(Application.OpenForms, ICollection).CopyTo(formularios, 0)
            For Each f As Form In formularios
                ' The HashSet records each form once, so a form still open on the next 20 ms pass
                ' is neither logged nor closed a second time.
                If cerrados.Add(f) Then
                    SyncLock Mensajes
                        Mensajes.Add(CStr(campoTexto.GetValue(f)))
                    End SyncLock
                    Try
                        ' Close runs through Invoke on the form's own thread. Any exception is
                        ' swallowed so the polling loop continues.
                        f.Invoke(New MethodInvoker(AddressOf f.Close))
                    Catch
                    End Try
                End If
            Next
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module

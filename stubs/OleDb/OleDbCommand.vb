' Stand-in for System.Data.OleDb (Jet/OLE DB is not available here): a command that turns the
' Jet SQL the DAL sends into SQLite SQL and runs it through Mono.Data.Sqlite. Markers (?) and
' names that are no column, as Jet does, take the parameters by position; #MM/dd/yyyy# dates,
' & joins, "..." strings, [T]![F] and [T.F] names and DELETE * FROM are translated.
Namespace Global.System.Data.OleDb

    Friend Class OleDbCommand
        Inherits Common.DbCommand

        Private mTexto As String
        Private mConexion As OleDbConnection
        Private mTransaccion As OleDbTransaction
        Private mParametros As New OleDbParameterCollection
        ''' <summary>
        ''' None here, while OleDbCommand defaults to Both, so a DataAdapter does not copy an update
        ''' command's results back into the row.
        ''' </summary>
        Private mOrigenFila As UpdateRowSource = UpdateRowSource.None
        ' Names that SQLite found to be no column: Jet takes each as a parameter.
        Private mNombresParametro As New List(Of String)

        Public Overrides Property CommandText() As String
            Get
                Return mTexto
            End Get
            Set(ByVal value As String)
                mTexto = value
            End Set
        End Property

        ''' <summary>
        ''' Stored but never applied, and 0 by default rather than OleDbCommand's 30, so no command
        ''' here times out.
        ''' </summary>
        Public Overrides Property CommandTimeout() As Integer

        ''' <summary>
        ''' Stored but ignored: the text always runs as SQL, while OleDbCommand also honours
        ''' StoredProcedure and TableDirect.
        ''' </summary>
        Public Overrides Property CommandType() As CommandType

        Public Overrides Property DesignTimeVisible() As Boolean

        Public Overrides Property UpdatedRowSource() As UpdateRowSource
            Get
                Return mOrigenFila
            End Get
            Set(ByVal value As UpdateRowSource)
                mOrigenFila = value
            End Set
        End Property

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return mConexion
            End Get
            Set(ByVal value As OleDbConnection)
                mConexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As Common.DbConnection
            Get
                Return mConexion
            End Get
            Set(ByVal value As Common.DbConnection)
                mConexion = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction() As OleDbTransaction
            Get
                Return mTransaccion
            End Get
            Set(ByVal value As OleDbTransaction)
                mTransaccion = value
            End Set
        End Property

        Protected Overrides Property DbTransaction() As Common.DbTransaction
            Get
                Return mTransaccion
            End Get
            Set(ByVal value As Common.DbTransaction)
                mTransaccion = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return mParametros
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As Common.DbParameterCollection
            Get
                Return mParametros
            End Get
        End Property

        ''' <summary>
        ''' Empty here; OleDbCommand tries to cancel the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Empty here; OleDbCommand asks the provider for a prepared version of the command.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter("", Nothing)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As Common.DbDataReader
            Return Ejecutar(Function(c) CType(c.ExecuteReader(behavior), Common.DbDataReader))
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Ejecutar(Function(c) c.ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Ejecutar(Function(c) c.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Runs the command; when SQLite finds a plain name that is no column, that name becomes a
        ''' parameter and the command runs again.
        ''' </summary>
        Private Function Ejecutar(Of T)(ByVal accion As Func(Of Mono.Data.Sqlite.SqliteCommand, T)) As T
            Do
                Dim valores As New List(Of Object)
                Dim comando As New Mono.Data.Sqlite.SqliteCommand(Traducir(mTexto, valores), mConexion.Sqlite)
                For i As Integer = 0 To valores.Count - 1
                    comando.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                ' A command without a live transaction just runs on the connection. OleDbCommand
                ' instead throws when its connection has a pending local transaction that the
                ' command was not given.
                If mTransaccion IsNot Nothing AndAlso mTransaccion.Connection IsNot Nothing Then comando.Transaction = mTransaccion.Sqlite
                Try
                    Return accion(comando)
                Catch ex As Mono.Data.Sqlite.SqliteException
                    Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(ex.Message, "no such column: (\w+)(?![\w.])")
                    If Not m.Success OrElse mNombresParametro.Contains(m.Groups(1).Value) Then Throw
                    mNombresParametro.Add(m.Groups(1).Value)
                End Try
            Loop
        End Function

        Private Function Traducir(ByVal texto As String, ByVal valores As List(Of Object)) As String
            Dim sql As New Text.StringBuilder
            Dim posicion As Integer = 0
            Dim porNombre As New Dictionary(Of String, Integer)
            Dim i As Integer = 0
            While i < texto.Length
                Dim c As Char = texto(i)
                Dim j As Integer
                If c = """"c Then
                    ' A Jet string in double quotes, with "" for a quote inside.
                    Dim cadena As New Text.StringBuilder
                    j = i + 1
                    While j < texto.Length AndAlso Not (texto(j) = """"c AndAlso Not (j + 1 < texto.Length AndAlso texto(j + 1) = """"c))
                        If texto(j) = """"c Then j += 1
                        cadena.Append(texto(j))
                        j += 1
                    End While
                    sql.Append("'" & cadena.ToString.Replace("'", "''") & "'")
                    i = j + 1
                ElseIf c = "'"c Then
                    j = texto.IndexOf("'"c, i + 1)
                    While j + 1 < texto.Length AndAlso texto(j + 1) = "'"c
                        j = texto.IndexOf("'"c, j + 2)
                    End While
                    sql.Append(texto, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c Then
                    j = texto.IndexOf("#"c, i + 1)
                    valores.Add(Date.Parse(texto.Substring(i + 1, j - i - 1), Globalization.CultureInfo.InvariantCulture))
                    sql.Append("@p" & valores.Count - 1)
                    i = j + 1
                ElseIf c = "["c Then
                    j = texto.IndexOf("]"c, i + 1)
                    Dim nombre As String = texto.Substring(i + 1, j - i - 1)
                    If Text.RegularExpressions.Regex.IsMatch(nombre, "^[\w.]+$") Then sql.Append(nombre) Else sql.Append("""" & nombre & """")
                    i = j + 1
                ElseIf c = "?"c Then
                    valores.Add(ValorParametro(posicion))
                    posicion += 1
                    sql.Append("@p" & valores.Count - 1)
                    i += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    j = i
                    While j < texto.Length AndAlso (Char.IsLetterOrDigit(texto(j)) OrElse texto(j) = "_"c)
                        j += 1
                    End While
                    Dim palabra As String = texto.Substring(i, j - i)
                    Dim calificada As Boolean = i > 0 AndAlso (texto(i - 1) = "."c OrElse texto(i - 1) = "!"c)
                    If Not calificada AndAlso mNombresParametro.Contains(palabra) Then
                        If Not porNombre.ContainsKey(palabra) Then
                            valores.Add(ValorParametro(posicion))
                            posicion += 1
                            porNombre(palabra) = valores.Count - 1
                        End If
                        sql.Append("@p" & porNombre(palabra))
                    ElseIf String.Compare(palabra, "now", True) = 0 AndAlso Not texto.Substring(j).TrimStart().StartsWith("(") Then
                        sql.Append("now()")
                    Else
                        sql.Append(palabra)
                    End If
                    i = j
                Else
                    If c = "!"c Then
                        sql.Append("."c)
                    ElseIf c = "&"c Then
                        sql.Append(" || ")
                    Else
                        sql.Append(c)
                    End If
                    i += 1
                End If
            End While
            Return Text.RegularExpressions.Regex.Replace(sql.ToString, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function

        ''' <summary>
        ''' Parameters beyond the markers are ignored; a marker with no parameter is an error.
        ''' </summary>
        Private Function ValorParametro(ByVal posicion As Integer) As Object
            If posicion >= mParametros.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim valor As Object = mParametros(posicion).Value
            ' Nothing is sent as NULL here, while OleDb rejects a parameter whose Value is Nothing
            ' as having no default value and needs DBNull.Value.
            If valor Is Nothing Then Return DBNull.Value
            Return valor
        End Function

    End Class

End Namespace

' Stand-in for System.Data.OleDb (Jet/OLE DB is not available here): a connection with a Jet
' connection string whose Data Source names a SQLite database file, opened through
' Mono.Data.Sqlite.
Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Inherits Common.DbConnection

        Private mCadena As String
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection

        Shared Sub New()
            ' The Jet functions that the DAL's SQL calls, registered before any connection opens.
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncionCInt))
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncionCLng))
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncionIIf))
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncionNow))
        End Sub

        Public Sub New(ByVal cadena As String)
            ConnectionString = cadena
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return mCadena
            End Get
            Set(ByVal value As String)
                ' Only the Data Source value reaches the SQLite connection here, and every other
                ' keyword, the Provider included, is kept as text but never used, whereas the
                ' public class hands the whole string to the OLE DB provider it names.
                Dim constructor As New Common.DbConnectionStringBuilder()
                constructor.ConnectionString = value
                mCadena = value
                Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & CStr(constructor("Data Source")))
            End Set
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return Sqlite.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Sqlite.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Overrides Sub Open()
            Sqlite.Open()
        End Sub

        Public Overrides Sub Close()
            Sqlite.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal nombre As String)
            Sqlite.ChangeDatabase(nombre)
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Sqlite.BeginTransaction())
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal nivel As IsolationLevel) As Common.DbTransaction
            ' The isolation level passed in is ignored in this stub and the SQLite default is
            ' used, unlike the public class, which begins the transaction at the level asked for.
            Return BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Dim comando As New OleDbCommand()
            comando.Connection = Me
            Return comando
        End Function

    End Class

    ''' <summary>
    ''' After Commit or Rollback, Connection is Nothing, as in OLE DB.
    ''' </summary>
    Friend Class OleDbTransaction
        Inherits Common.DbTransaction

        Private mConexion As OleDbConnection
        Friend Sqlite As Mono.Data.Sqlite.SqliteTransaction

        Friend Sub New(ByVal conexion As OleDbConnection, ByVal transaccion As Mono.Data.Sqlite.SqliteTransaction)
            mConexion = conexion
            Sqlite = transaccion
        End Sub

        Public Shadows ReadOnly Property Connection() As OleDbConnection
            Get
                Return mConexion
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection() As Common.DbConnection
            Get
                Return mConexion
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return Sqlite.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Sqlite.Commit()
            mConexion = Nothing
        End Sub

        Public Overrides Sub Rollback()
            Sqlite.Rollback()
            mConexion = Nothing
        End Sub

    End Class

    Friend Class OleDbDataAdapter
        Inherits Common.DbDataAdapter

        Public Shadows Property SelectCommand() As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand() As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand() As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand() As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

    End Class

End Namespace

' Stand-in for System.Data.OleDb (Jet/OLE DB is not available here): the Jet functions that the
' DAL's SQL calls, as SQLite functions.
Namespace Global.System.Data.OleDb

    <Mono.Data.Sqlite.SqliteFunction(Name:="CInt", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)> _
    Friend Class FuncionCInt
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            ' VB.NET CInt gives a 32-bit value, so numbers above 32767 pass in this stub, unlike
            ' Jet's CInt, which returns a 16-bit Integer and overflows.
            Return CInt(args(0))
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunction(Name:="CLng", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)> _
    Friend Class FuncionCLng
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CLng(args(0))
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunction(Name:="IIf", Arguments:=3, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)> _
    Friend Class FuncionIIf
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If Not IsDBNull(args(0)) AndAlso CBool(args(0)) Then Return args(1)
            Return args(2)
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunction(Name:="now", Arguments:=0, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)> _
    Friend Class FuncionNow
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Now
        End Function
    End Class

End Namespace

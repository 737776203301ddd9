' Stand-in for System.Data.OleDb (Jet/OLE DB is not available here): the OLE DB types that the
' DAL's parameters name. The stand-in hands the work on to SQLite through Mono.Data.Sqlite.
Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Double] = 5
        DBDate = 133
        VarWChar = 202
    End Enum

End Namespace

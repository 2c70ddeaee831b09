' Stand-in for System.Data.SqlServerCe (SQL Server Compact), opening the .sdf file over SQLite.
Namespace System.Data.SqlServerCe
    Public Class SqlCeConnection
    End Class
End Namespace

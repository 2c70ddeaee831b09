' Stand-in for System.Data.SqlServerCe (SQL Server Compact): the .sdf file named by the connection
' string is opened as an SQLite database (System.Data.SQLite), with the same password.
Imports System.Data.Common

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend ReadOnly Inner As Global.System.Data.SQLite.SQLiteConnection

        ' "Data Source=x.sdf;Encrypt Database=True;Password=p;File Mode=...;..." keeps Data Source and
        ' Password; the other SQL Server Compact keywords have no SQLite counterpart.
        Public Sub New(ByVal connectionString As String)
            Dim given As New DbConnectionStringBuilder()
            given.ConnectionString = connectionString
            Dim target As New Global.System.Data.SQLite.SQLiteConnectionStringBuilder()
            target.DataSource = CStr(given("Data Source"))
            If given.ContainsKey("Password") Then target.Password = CStr(given("Password"))
            Inner = New Global.System.Data.SQLite.SQLiteConnection(target.ConnectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Private ReadOnly inner As Global.System.Data.SQLite.SQLiteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            inner = New Global.System.Data.SQLite.SQLiteCommand(commandText, connection.Inner)
        End Sub

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(inner.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return inner.ExecuteNonQuery()
        End Function
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly inner As Global.System.Data.SQLite.SQLiteDataReader

        Friend Sub New(ByVal reader As Global.System.Data.SQLite.SQLiteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return inner(name)
            End Get
        End Property

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

End Namespace

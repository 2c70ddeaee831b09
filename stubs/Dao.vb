' Stand-in for the DAO (Data Access Objects) COM library: the program only declares these types.
Namespace DAO
    Public Class Database
    End Class
    Public Class Recordset
    End Class
End Namespace

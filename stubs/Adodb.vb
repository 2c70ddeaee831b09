' Stand-in for the ADODB COM library.
Namespace ADODB
    Public Class Connection
    End Class
End Namespace

' Stand-in for the Excel, Word and Outlook host programs (Office interop).
Namespace Microsoft.Office.Interop.Excel
    Public Class Application
    End Class
End Namespace
Namespace Microsoft.Office.Interop.Word
    Public Class Application
    End Class
End Namespace
Namespace Microsoft.Office.Interop.Outlook
    Public Class Application
    End Class
End Namespace

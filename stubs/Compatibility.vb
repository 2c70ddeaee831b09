' Stand-in for Microsoft.VisualBasic.Compatibility.VB6, the VB6 compatibility library.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
    End Module
End Namespace

' Stand-in for the PowerPacks VB6 Printer and Printers compatibility objects.
Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
    Public Class Printer
    End Class
End Namespace

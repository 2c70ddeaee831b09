' Stand-in for DSIPDCXLib.DsiPDCX, the Mercury (Datacap) card-processing control.
Namespace DSIPDCXLib
    Public Class DsiPDCX
    End Class
End Namespace

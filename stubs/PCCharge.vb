' Stand-in for SIM.Charge, the PCCharge card-processing library.
Namespace SIM
    Public Class Charge
    End Class
End Namespace

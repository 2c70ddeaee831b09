' Stand-in for cipeinet.EasyIntegrator, the ChargeItPro card-processing library.
Namespace cipeinet
    Public Class EasyIntegrator
    End Class
End Namespace

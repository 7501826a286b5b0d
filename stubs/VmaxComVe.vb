' Stand-in for the Vmax fiscal printer driver (a device SDK). Members come with the fiscal printer stand-ins.
Namespace VmaxComVe
    Public Class VmaxComClass
    End Class
End Namespace

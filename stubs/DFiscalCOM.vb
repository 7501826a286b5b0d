' Stand-in for the DFiscalCOM fiscal printer driver (a device SDK). Members come with the fiscal printer stand-ins.
Namespace DFiscalCOM
    Public Class DFiscalCOMClass
    End Class
End Namespace

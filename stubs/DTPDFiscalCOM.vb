' Stand-in for the DTPDFiscalCOM fiscal printer driver (a device SDK). Members come with the fiscal printer stand-ins.
Namespace DTPDFiscalCOM
    Public Class DTPDFiscalCOMClass
    End Class
End Namespace

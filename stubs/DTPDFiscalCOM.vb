' Stand-in for the DTPDFiscalCOM fiscal printer driver (a device SDK, class
' DTPDFiscalCOM.DTPDFiscalCOMClass). src/ModMain.vb creates one instance (DTPDfiscal) and the program
' calls none of its members, so it has none.
Namespace DTPDFiscalCOM
    Public Class DTPDFiscalCOMClass
    End Class
End Namespace

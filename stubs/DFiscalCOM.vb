' Stand-ins for the fiscal printer COM libraries DFiscalCOM and DTPDFiscalCOM: the program only creates them.
Namespace DFiscalCOM
    Public Class DFiscalCOMClass
    End Class
End Namespace

Namespace DTPDFiscalCOM
    Public Class DTPDFiscalCOMClass
    End Class
End Namespace

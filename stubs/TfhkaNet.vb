' Stand-in for the fiscal printer library TfhkaNet (a device driver no registry serves).
Namespace TfhkaNet.IF.VE
    Public Class Tfhka
    End Class
End Namespace

''' <summary>
''' Pago en Criptomonedas: los mismos datos que un pago por banco.
''' </summary>
Public Class Tpay_Crypto
    Inherits Tpay_Bancos

    Friend Overloads Sub SetInfoData(ByVal ntitulo As String, ByVal nlblmonto As String, ByVal nlblref As String, ByVal nmoneda As String, ByVal nmonto As Double, ByVal nreferencia As String, ByVal nCajaAbierta As Boolean, ByVal nflag As Boolean, ByVal nidbanco As Integer, ByVal ndecimales As Byte, ByVal nsicobraIgtf As Byte)
        MyBase.SetInfoData(ntitulo, nlblmonto, nlblref, nmoneda, nmonto, nreferencia, nCajaAbierta, nflag, nidbanco, nsicobraIgtf)
    End Sub
End Class

''' <summary>
''' Financiamiento por App: mismos datos que un pago por banco (monto, referencia, fecha).
''' </summary>
Public Class Tpay_Apps
    Inherits Tpay_Bancos
End Class

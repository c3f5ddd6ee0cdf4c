Public Class FiscalPrinters_TheOptions

End Class

''' <summary>
''' The non-visual base of FiscalPrinters_TheFactory (a plain class, not a Control: the driver's
''' bare Left()/Right() calls are the string functions). The driver uses none of its members.
''' </summary>
Public Class FiscalPrinters_TheOptions

End Class

' Stand-in for the fiscal printer library TfhkaNet (The Factory HKA printers; a device driver no
' registry serves). It is a small printer of its own: it accepts any port name, writes every command
' it is sent to commands.log, keeps its counters in state.txt (both in the folder TFHKA_STANDIN_DIR,
' default <temp>/tfhka-standin) and answers the status queries S1, S2, S3, S6 and S7 from them.
' An invoice, credit note or debit note takes its number when it closes (full payment "1nn", or
' partial payments "2nn<amount>" reaching the total); items add to the daily totals; "7" cancels the
' open document; the Z report counts up and resets the daily totals. A fault kept in the state
' (falla=<code>, e.g. 3 = no paper) refuses every command with that code until it is 0 again.
Imports System.Globalization
Imports System.IO

Namespace TfhkaNet.[IF]

    ''' <summary>
    ''' Simulates a fiscal printer whose state lives in state.txt. All status reads and commands
    ''' share one static lock, and each reloads the state through CargarEstado, so every instance
    ''' and process sees the same printer. SendCmd runs Ejecutar, stores the result code under
    ''' "error", logs it and saves the state. GetPrinterStatus reports a forced fault ahead of the
    ''' last error, and &amp;H89 while no port is open. The Tfhka queries S1 to S7 reload the state
    ''' but never save it, and throw while the port is closed. The report methods call SendCmd and
    ''' throw when it refuses. The open document ("doc") is F, C or D for fiscal documents, N for
    ''' non-fiscal text opened by "80" or "81" (anything but "810"), or empty. An item adds price ×
    ''' quantity × (1 + rate/100), rounded to 2 places. For example, "!" with price digits
    ''' 0000001000 (10.00) and quantity digits 00002000 (2.000) at the default 16% adds 23.20. A
    ''' payment closes the document once the amount paid reaches the total within 0.005.
    ''' </summary>
    Public Class PrinterStatus
        Public Property PrinterErrorCode As Integer
    End Class

    Public Class TfhkaSerialPortControl
        Protected PuertoAbierto As String = ""

        Public ReadOnly Property StatusPort As Boolean
            Get
                Return PuertoAbierto <> ""
            End Get
        End Property
    End Class

    Public Class TfhkaCommon
        Inherits TfhkaSerialPortControl

        ''' <summary>Folder of the log and the state; tests may point it elsewhere.</summary>
        Public Shared Property Carpeta As String = If(Environment.GetEnvironmentVariable("TFHKA_STANDIN_DIR"),
                                                      Path.Combine(Path.GetTempPath(), "tfhka-standin"))
        Private Shared ReadOnly Cerrojo As New Object

        Public Shared ReadOnly Property ArchivoLog As String
            Get
                Return Path.Combine(Carpeta, "commands.log")
            End Get
        End Property

        Public Shared ReadOnly Property ArchivoEstado As String
            Get
                Return Path.Combine(Carpeta, "state.txt")
            End Get
        End Property

        ' ---- state (read from and written back to state.txt around every command) ----
        Protected E As Dictionary(Of String, String)

        Protected Function Num(clave As String) As Double
            Return EstadoStandIn.Num(E, clave)
        End Function

        Protected Sub PonNum(clave As String, v As Double)
            EstadoStandIn.PonNum(E, clave, v)
        End Sub

        Protected Function Txt(clave As String) As String
            Return EstadoStandIn.Txt(E, clave)
        End Function

        Protected Sub CargarEstado()
            E = EstadoStandIn.Leer(ArchivoEstado)
            If Not E.ContainsKey("serial") Then E("serial") = "Z1F0000001"
            If Not E.ContainsKey("rif") Then E("rif") = "J-00000000-0"
            If Not E.ContainsKey("tasa1") Then PonNum("tasa1", 16) : PonNum("tasa2", 8) : PonNum("tasa3", 31)
        End Sub

        Protected Sub GuardarEstado()
            EstadoStandIn.Guardar(ArchivoEstado, E)
        End Sub

        Protected Sub Anotar(linea As String)
            EstadoStandIn.Anotar(ArchivoLog, linea)
        End Sub

        Protected Function FechaImpresora() As Date
            Return DateTime.Now.AddSeconds(Num("desfase"))
        End Function

        ' ---- port ----
        Public Function OpenFpCtrl(ByVal puerto As String) As Boolean
            If String.IsNullOrEmpty(puerto) Then Return False
            PuertoAbierto = puerto
            Return True
        End Function

        Public Function CloseFpCtrl() As Boolean
            PuertoAbierto = ""
            Return True
        End Function

        Public Function CheckFPrinter() As Boolean
            Return StatusPort
        End Function

        Public Function CheckDrawer() As Boolean
            Return StatusPort
        End Function

        Public Function GetPrinterStatus() As PrinterStatus
            SyncLock Cerrojo
                If Not StatusPort Then Return New PrinterStatus With {.PrinterErrorCode = &H89}
                CargarEstado()
                Return New PrinterStatus With {.PrinterErrorCode = CInt(If(Num("falla") <> 0, Num("falla"), Num("error")))}
            End SyncLock
        End Function

        Public Function SendCmdFel(ByVal cmd As String) As String
            If SendCmd(cmd) Then Return "OK" Else Return "ER" & Hex(CInt(Num("error")))
        End Function

        ''' <summary>Runs one printer command; False (and the error code in the status) when refused.</summary>
        Public Function SendCmd(ByVal cmd As String) As Boolean
            SyncLock Cerrojo
                If Not StatusPort Then Return False
                CargarEstado()
                Dim codigo As Integer = 0
                Dim forzado As Integer = CInt(Num("falla"))
                If forzado <> 0 Then
                    codigo = forzado
                ElseIf String.IsNullOrEmpty(cmd) Then
                    codigo = &H5C
                Else
                    Try
                        codigo = Ejecutar(cmd)
                    Catch ex As Exception
                        codigo = &H50
                    End Try
                End If
                PonNum("error", codigo)
                Anotar(If(codigo = 0, "OK", "ER" & Hex(codigo)) & vbTab & cmd)
                GuardarEstado()
                Return codigo = 0
            End SyncLock
        End Function

        ' ---- amounts in the printer's formats ----
        Protected Shared Function Decimales(s As String) As Double
            ' "12.50" / "12,50" as written, or digits with 2 implied decimals
            s = s.Trim
            If s.Contains(".") Or s.Contains(",") Then
                Return Double.Parse(s.Replace(",", "."), CultureInfo.InvariantCulture)
            End If
            Return Long.Parse(s) / 100.0
        End Function

        Protected Function Tasa(codigo As Char) As Double
            Select Case codigo
                Case "1"c, "!"c : Return Num("tasa1")
                Case "2"c, """"c : Return Num("tasa2")
                Case "3"c, "#"c : Return Num("tasa3")
                Case "0"c, " "c, "4"c : Return 0
            End Select
            Return -1
        End Function

        Protected Function AbrirDoc(tipo As String) As Integer
            If Txt("doc") = "" Then
                E("doc") = tipo
                PonNum("doc.total", 0) : PonNum("doc.pagado", 0) : PonNum("doc.items", 0) : PonNum("doc.pagos", 0)
                Return 0
            End If
            If Txt("doc") <> tipo Then Return &H50
            Return 0
        End Function

        Protected Function Item(tipo As String, codIva As Char, precio As Double, cantidad As Double) As Integer
            Dim t = Tasa(codIva)
            If t < 0 Then Return &H54
            Dim r = AbrirDoc(tipo)
            If r <> 0 Then Return r
            Dim monto = Math.Round(precio * cantidad * (1 + t / 100), 2)
            PonNum("doc.total", Num("doc.total") + monto)
            PonNum("doc.items", Num("doc.items") + 1)
            Return 0
        End Function

        Protected Sub CerrarDoc()
            Dim tipo = Txt("doc")
            Dim clave = If(tipo = "C", "nc", If(tipo = "D", "nd", "factura"))
            PonNum(clave, Num(clave) + 1)
            If tipo = "C" Then
                PonNum("dia.notascredito", Num("dia.notascredito") + Num("doc.total"))
            Else
                PonNum("dia.ventas", Num("dia.ventas") + Num("doc.total"))
            End If
            Anotar("#" & vbTab & "cierre " & clave & " " & CInt(Num(clave)).ToString & " total " & Num("doc.total").ToString("0.00", CultureInfo.InvariantCulture))
            E("doc") = ""
        End Sub

        Protected Function Pago(monto As Double, total As Boolean) As Integer
            Dim tipo = Txt("doc")
            If tipo = "" Or tipo = "N" Then Return &H50
            PonNum("doc.pagos", Num("doc.pagos") + 1)
            If total Then
                PonNum("doc.pagado", Num("doc.total"))
            Else
                PonNum("doc.pagado", Num("doc.pagado") + monto)
            End If
            If Num("doc.pagado") >= Num("doc.total") - 0.005 Then CerrarDoc()
            Return 0
        End Function

        Protected Sub Reporte(z As Boolean)
            Dim linea = "ventas " & Num("dia.ventas").ToString("0.00", CultureInfo.InvariantCulture) &
                        " notascredito " & Num("dia.notascredito").ToString("0.00", CultureInfo.InvariantCulture) &
                        " ult.factura " & CInt(Num("factura")) & " ult.nc " & CInt(Num("nc")) & " ult.nd " & CInt(Num("nd"))
            If z Then
                PonNum("z", Num("z") + 1)
                linea = "reporte Z " & CInt(Num("z")) & " " & linea
                E("zeta." & CInt(Num("z"))) = FechaImpresora().ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & " " & linea
                PonNum("dia.ventas", 0) : PonNum("dia.notascredito", 0)
            Else
                linea = "reporte X " & linea
            End If
            Anotar("#" & vbTab & linea)
        End Sub

        Protected Sub ReporteMemoria(desde As Integer, hasta As Integer, fdesde As Date, fhasta As Date, porFecha As Boolean)
            For n = 1 To CInt(Num("z"))
                Dim z = Txt("zeta." & n)
                If z = "" Then Continue For
                Dim f = Date.ParseExact(z.Substring(0, 10), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                If (porFecha AndAlso f >= fdesde.Date AndAlso f <= fhasta.Date) OrElse (Not porFecha AndAlso n >= desde AndAlso n <= hasta) Then
                    Anotar("#" & vbTab & z)
                End If
            Next
        End Sub

        ''' <summary>Returns 0 or the error code the printer shows for the command.</summary>
        Protected Overridable Function Ejecutar(cmd As String) As Integer
            Dim c0 As Char = cmd(0)
            Select Case True
                Case cmd = "7"
                    If Txt("doc") <> "" Then Anotar("#" & vbTab & "documento anulado")
                    E("doc") = ""
                    Return 0
                Case cmd = "3", cmd = "0", c0 = "@"c, c0 = "y"c, c0 = "i"c, cmd = "a", cmd = "b", cmd.StartsWith("c")
                    Return 0 ' subtotal, drawer, text and header lines, barcode, pole display
                Case cmd.StartsWith("GF+"), cmd.StartsWith("GC+"), cmd.StartsWith("GD+")
                    Dim partes = cmd.Substring(4).Split(New String() {"||"}, StringSplitOptions.None)
                    If partes.Length < 3 Then Return &H50
                    Return Item(If(cmd(1) = "F"c, "F", If(cmd(1) = "C"c, "C", "D")), cmd(3), Decimales(partes(0)), Decimales(partes(1)))
                Case c0 = " "c, c0 = "!"c, c0 = """"c, c0 = "#"c
                    If cmd.Length < 19 Then Return &H50
                    Return Item("F", c0, Long.Parse(cmd.Substring(1, 10)) / 100.0, Long.Parse(cmd.Substring(11, 8)) / 1000.0)
                Case c0 = "d"c
                    If cmd.Length < 20 Then Return &H50
                    Return Item("C", cmd(1), Long.Parse(cmd.Substring(2, 10)) / 100.0, Long.Parse(cmd.Substring(12, 8)) / 1000.0)
                Case cmd.StartsWith("GP-*"), cmd.StartsWith("GP+*"), cmd.StartsWith("p-"), cmd.StartsWith("p+"), cmd.StartsWith("q-"), cmd.StartsWith("q+")
                    If Txt("doc") = "" Or Txt("doc") = "N" Then Return &H50
                    Dim signo = If(cmd.Contains("-"), -1, 1)
                    Dim valor = Decimales(cmd.Substring(If(cmd(0) = "G"c, 4, 2)))
                    Dim ajuste = If(cmd(0) = "q"c, valor, Math.Round(Num("doc.total") * valor / 100, 2))
                    PonNum("doc.total", Num("doc.total") + signo * ajuste)
                    Return 0
                Case c0 = "1"c AndAlso cmd.Length = 3 AndAlso IsNumeric(cmd)
                    Return Pago(0, True)
                Case c0 = "2"c AndAlso cmd.Length > 3 AndAlso IsNumeric(cmd)
                    Return Pago(Long.Parse(cmd.Substring(3)) / 100.0, False)
                Case cmd.StartsWith("80"), cmd.StartsWith("81")
                    If Txt("doc") <> "" And Txt("doc") <> "N" Then Return &H50
                    E("doc") = If(cmd.StartsWith("810"), "", "N")
                    Return 0
                Case cmd = "I0X"
                    If Txt("doc") <> "" Then Return &H50
                    Reporte(False)
                    Return 0
                Case cmd = "I0Z"
                    If Txt("doc") <> "" Then Return &H50
                    Reporte(True)
                    Return 0
                Case cmd.StartsWith("I3S") AndAlso cmd.Length = 15
                    ReporteMemoria(CInt(cmd.Substring(3, 6)), CInt(cmd.Substring(9, 6)), Nothing, Nothing, False)
                    Return 0
                Case cmd.StartsWith("I3A") AndAlso cmd.Length = 15
                    ReporteMemoria(0, 0, Date.ParseExact(cmd.Substring(3, 6), "ddMMyy", CultureInfo.InvariantCulture),
                                   Date.ParseExact(cmd.Substring(9, 6), "ddMMyy", CultureInfo.InvariantCulture), True)
                    Return 0
                Case cmd.StartsWith("PT")
                    ' PT0 rate1 0 rate2 0 rate3, each "00.00" or "0000" (2 implied decimals)
                    Dim r = cmd.Substring(2)
                    Dim ancho = If(r.Contains(".") Or r.Contains(","), 6, 5)
                    If r.Length < ancho * 3 Then Return &H50
                    For k = 0 To 2
                        PonNum("tasa" & (k + 1), Decimales(r.Substring(k * ancho + 1, ancho - 1)))
                    Next
                    Return 0
                Case cmd.StartsWith("PG") AndAlso cmd.Length = 8
                    ' date DDMMYY: the printer's clock moves to that day, same time
                    Dim f = Date.ParseExact(cmd.Substring(2), "ddMMyy", CultureInfo.InvariantCulture)
                    Dim ahora = FechaImpresora()
                    PonNum("desfase", Num("desfase") + (f - ahora.Date).TotalSeconds)
                    Return 0
                Case cmd.StartsWith("PF") AndAlso cmd.Length >= 6
                    Dim h = cmd.Substring(2).PadRight(6, "0"c)
                    Dim nueva = FechaImpresora().Date.Add(New TimeSpan(CInt(h.Substring(0, 2)), CInt(h.Substring(2, 2)), CInt(h.Substring(4, 2))))
                    PonNum("desfase", Num("desfase") + (nueva - FechaImpresora()).TotalSeconds)
                    Return 0
                Case cmd.StartsWith("PH"), cmd.StartsWith("PE"), cmd.StartsWith("PI")
                    E("prog." & Left(cmd, 4)) = Mid(cmd, 5)
                    Return 0
                Case c0 = "R"c, c0 = ":"c, c0 = "<"c, c0 = "="c, c0 = "["c, c0 = "?"c
                    Return 0 ' audit memory reports, slip and cheque
            End Select
            Return &H5C
        End Function
    End Class

End Namespace

Namespace TfhkaNet.[IF].VE

    Public Class S1PrinterData
        Public Property CurrentPrinterDateTime As Date
        Public Property RegisteredMachineNumber As String
        Public Property RIF As String
        Public Property LastInvoiceNumber As Integer
        Public Property LastCreditNoteNumber As Integer
        Public Property LastDebitNoteNumber As Integer
        Public Property DailyClosureCounter As Integer
        Public Property TotalDailySales As Double
    End Class

    Public Class S2PrinterData
        Public Property NumberPaymentsMade As Integer
        Public Property QuantityArticles As Integer
        ''' <summary>What is still to be paid on the open document.</summary>
        Public Property AmountPayable As Double
    End Class

    Public Class S3PrinterData
        Public Property AllSystemFlags As Integer()
    End Class

    Public Class S6PrinterData
        Public Property Bit_Slip As Integer
    End Class

    Public Class S7PrinterData
        Public Property MICR As String
    End Class

    Public Class Tfhka
        Inherits TfhkaNet.[IF].TfhkaCommon

        Private Sub Consulta(nombre As String)
            If Not StatusPort Then Throw New InvalidOperationException("Puerto cerrado")
            CargarEstado()
            Anotar("OK" & vbTab & nombre)
        End Sub

        Public Function GetS1PrinterData() As S1PrinterData
            Consulta("S1")
            Return New S1PrinterData With {
                .CurrentPrinterDateTime = FechaImpresora(), .RegisteredMachineNumber = Txt("serial"), .RIF = Txt("rif"),
                .LastInvoiceNumber = CInt(Num("factura")), .LastCreditNoteNumber = CInt(Num("nc")), .LastDebitNoteNumber = CInt(Num("nd")),
                .DailyClosureCounter = CInt(Num("z")), .TotalDailySales = Num("dia.ventas")}
        End Function

        Public Function GetS2PrinterData() As S2PrinterData
            Consulta("S2")
            Dim abierto = Txt("doc") <> "" And Txt("doc") <> "N"
            Return New S2PrinterData With {
                .NumberPaymentsMade = If(abierto, CInt(Num("doc.pagos")), 0), .QuantityArticles = If(abierto, CInt(Num("doc.items")), 0),
                .AmountPayable = If(abierto, Math.Max(0, Math.Round(Num("doc.total") - Num("doc.pagado"), 2)), 0)}
        End Function

        Public Function GetS3PrinterData() As S3PrinterData
            Consulta("S3")
            Dim flags(63) As Integer
            Dim guardadas = Txt("flags").Split(","c)
            For k = 0 To Math.Min(guardadas.Length, 64) - 1
                Integer.TryParse(guardadas(k), flags(k))
            Next
            Return New S3PrinterData With {.AllSystemFlags = flags}
        End Function

        Public Function GetS6PrinterData() As S6PrinterData
            Consulta("S6")
            Return New S6PrinterData With {.Bit_Slip = CInt(Num("slip"))}
        End Function

        Public Function GetS7PrinterData() As S7PrinterData
            Consulta("S7")
            Return New S7PrinterData With {.MICR = Txt("micr")}
        End Function

        Private Sub Informe(cmd As String)
            If Not SendCmd(cmd) Then Throw New InvalidOperationException("La impresora rechazó " & cmd)
        End Sub

        Public Sub PrintXReport()
            Informe("I0X")
        End Sub

        Public Sub PrintZReport()
            Informe("I0Z")
        End Sub

        ''' <summary>Fiscal memory report by Z numbers.</summary>
        Public Sub PrintZReport(ByVal desde As Integer, ByVal hasta As Integer)
            Informe("I3S" & desde.ToString("000000") & hasta.ToString("000000"))
        End Sub

        ''' <summary>Fiscal memory report by dates.</summary>
        Public Sub PrintZReport(ByVal desde As Date, ByVal hasta As Date)
            Informe("I3A" & desde.ToString("ddMMyy") & hasta.ToString("ddMMyy"))
        End Sub
    End Class

End Namespace

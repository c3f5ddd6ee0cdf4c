' Wraps a fiscal printer driver object, Impr_thfka, used through the TfhkaNet interfaces, behind
' BIO_ methods for sending commands, reading printer data and running Z, X and audit reports.
' Almost every operation brackets its work with BIO_Iniciopts and BIO_Closeport, which only open
' and close the port when KeepPortFPOpen is False, so a caller can hold one connection across
' several calls. Raw commands go through SendCmdToLast, which makes at most two attempts and reads
' the printer status between them through BIO_GetReadStatus; that status is turned into a user
' message and a blocking flag by BIO_StatusErroR. PFNerror is shared failure state: BIO_OpenPort
' and BIO_func set it, and BIO_CancelTR clears it. BIO_func must run before BIO_fechaPrinter,
' because it fills Pfdate, which the date check compares against the till date.
Imports DPFPShrNET
Imports DPFPDevNET
Imports DPFPEngNET
Imports DPFPVerNET
Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports System.Data.OleDb
Imports System.Security.Cryptography

Imports System.Threading
Imports ZXing.Rendering
Imports ZXing.Client.Result

Partial Public Class FiscalPrinters_TheFactory
    ''' <summary>
    ''' Amount of the sale being worked on; BIO_LeerTotalventas adds it to the printer's daily total
    ''' when checking the memory limit.
    ''' </summary>
    Private TotalWorkBs As Double
    ''' <summary>
    ''' Format pattern with eight integer digits and two decimals.
    ''' </summary>
    Private IdBsFormat As String = "00000000.00"

    Private SItamPapel As Integer
    Private VlFlag21 As Integer
    Private VlFlag50 As Integer



    ''' <summary>
    ''' Sends a command through SendCmdFel and returns the printer's reply as text, not a success
    ''' flag. The pause after sending lets the printer answer before the port may be closed.
    ''' </summary>
    Friend Function SendCmdPFPasarela(ByVal cmdStr As String, Optional ByVal ntempMiliSec As Integer = 50) As String
        Dim agde As String
        BIO_Iniciopts()
        agde = (CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmdFel(cmdStr))
        System.Threading.Thread.Sleep(ntempMiliSec)
        BIO_Closeport()
        Return agde
    End Function

    ''' <summary>
    ''' At most two attempts. The inner loop never resends; it only waits up to five sleeps of
    ''' ntempMiliSec for the result. With the default 50 ms, a failed attempt waits 250 ms, then
    ''' reads the printer status and tries once more. A second failure returns False.
    ''' </summary>
    Private Function SendCmdToLast(ByVal cmdStr As String, Optional ByVal ntempMiliSec As Integer = 50) As Boolean
        Dim vndCmd As Boolean = False
        Dim ntempA As Integer = 0
        Dim NintentoSend As Byte = 0
        Do
            NintentoSend += 1
            vndCmd = (CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(cmdStr))
            Do
                System.Threading.Thread.Sleep(ntempMiliSec)
                ntempA += 1
            Loop Until vndCmd Or ntempA >= 5
            If ntempA >= 5 And vndCmd = False Then
                ntempA = 0
                ' The status read can show a message and, for some codes, reopen the port or print
                ' an X report before the retry.
                BIO_GetReadStatus()
                If NintentoSend <> 1 Then
                    Return False
                End If
            Else
                Return vndCmd
            End If
        Loop
    End Function

    ''' <summary>
    ''' The value "IP" is mapped to COM9 before opening. A port that is already open is closed
    ''' first. A failed open gets one close-and-reopen retry, and PFNerror is set only if that retry
    ''' also fails.
    ''' </summary>
    Private Sub BIO_OpenPort()
        PFNerror = False
        Dim pasovar As Boolean
        Dim lpuertoCom As String = PFpuerto.ToString
        If PFpuerto.ToString = "IP" Then lpuertoCom = "COM9"
        If CType(Impr_thfka, TfhkaNet.IF.TfhkaSerialPortControl).StatusPort Then CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CloseFpCtrl()
        pasovar = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).OpenFpCtrl(lpuertoCom)
        If pasovar = False Then
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CloseFpCtrl()
            pasovar = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).OpenFpCtrl(lpuertoCom)
            If pasovar = False Then
                PFNerror = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only closes when KeepPortFPOpen is False, which lets a caller keep the connection across a
    ''' sequence of calls.
    ''' </summary>
    Friend Sub BIO_Closeport()
        If KeepPortFPOpen = False Then
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CloseFpCtrl()
        End If
    End Sub

    ''' <summary>
    ''' Forces a real reconnect. KeepPortFPOpen is cleared so BIO_Closeport actually closes, then
    ''' the port is reopened and BIO_LeerFlagsAll runs. The caller's setting is restored at the end,
    ''' so the port stays open afterwards only if it was held before.
    ''' </summary>
    Friend Sub BIO_IniciarPuertosInForze()
        Dim QnuevoPuerto As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        BIO_Closeport()
        BIO_OpenPort()
        BIO_LeerFlagsAll()
        KeepPortFPOpen = QnuevoPuerto
    End Sub

    ''' <summary>
    ''' Counterpart of BIO_Closeport: it opens only when the port is not being held open.
    ''' </summary>
    Friend Sub BIO_Iniciopts()
        If KeepPortFPOpen = False Then
            BIO_OpenPort()
        End If
    End Sub

    Friend Function BIO_CheckPrinter() As Boolean
        BIO_Iniciopts()
        Dim str As Boolean = (CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CheckFPrinter())
        BIO_Closeport()
        Return str
    End Function
    Friend Function BIO_CheckDrawer() As Boolean
        BIO_Iniciopts()
        Dim str = (CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CheckDrawer())
        BIO_Closeport()
        Return str
    End Function

    ''' <summary>
    ''' Does not open the port itself, so it reads status over whatever connection is current. True
    ''' means the error code is one that BIO_StatusErroR treats as blocking.
    ''' </summary>
    Friend Function BIO_GetReadStatus() As Boolean
        Dim status As TfhkaNet.IF.PrinterStatus = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).GetPrinterStatus()
        System.Threading.Thread.Sleep(20)
        Return BIO_StatusErroR(status.PrinterErrorCode)
    End Function

    ''' <summary>
    ''' Opens, sends through SendCmdToLast with its retry, then closes. The result is the send
    ''' result.
    ''' </summary>
    Friend Function BIO_Enviar(ByVal loct As String) As Boolean
        BIO_Iniciopts()
        Dim str As Boolean = SendCmdToLast(loct)
        BIO_Closeport()
        If str Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' opt picks the command: 1 and 3 send a single letter, 2 sends "PI" plus up to 50 characters,
    ''' and 4 writes two display lines. Each line is padded or cut to exactly 20 characters, so
    ''' "Total" becomes "cU" followed by "Total" and 15 spaces. The second line is only sent if the
    ''' first succeeded. Any exception returns False.
    ''' </summary>
    Friend Function BIO_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        Dim L1 As String = ""
        Dim L2 As String = ""
        If opt = 1 Then L1 = "a"
        If opt = 2 Then L1 = "PI" + Strings.Left(linea1str, 50)
        If opt = 3 Then L1 = "b"
        If opt = 4 Then
            L1 = "cU" + Strings.Left(linea1str + Space(20), 20)
            L2 = "cL" + Strings.Left(Linea2str + Space(20), 20)
        End If
        Try
            Dim str As Boolean
            BIO_Iniciopts()
            str = SendCmdToLast(L1)
            Threading.Thread.Sleep(50)
            If str Then str = SendCmdToLast(L2)
            BIO_Closeport()
            Return (str)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Friend Sub BIO_func(ByVal hp22 As Short)
        BIO_Iniciopts()
        Try
            ' One S1 data read supplies the printer date and time, machine number, RIF, last
            ' document numbers and closure counter.
            Dim printerSinfoStatus As TfhkaNet.IF.VE.S1PrinterData = Impr_thfka.GetS1PrinterData
            System.Threading.Thread.Sleep(50)
            Pfdate.Length = 0
            ' Takes the first 10 characters of the printer date and strips the slashes.
            ' BIO_fechaPrinter compares the result with the till date stripped the same way.
            Pfdate.Append(Replace(Strings.Left(printerSinfoStatus.CurrentPrinterDateTime.Date, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(printerSinfoStatus.CurrentPrinterDateTime.TimeOfDay)
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(printerSinfoStatus.RegisteredMachineNumber)
            FraudeRif.Length = 0
            FraudeRif.Append(printerSinfoStatus.RIF.ToUpper)
            ' hp22 chooses which counter to advance: 0 for invoice, 1 for credit note, anything
            ' else for debit note. The next number is the last one plus one, so "00000123" gives
            ' 124. NControlft receives that same number.
            If hp22 = 0 Then
                NFacturaGeneral = Val(printerSinfoStatus.LastInvoiceNumber) + 1.0R
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = Val(printerSinfoStatus.LastCreditNoteNumber) + 1.0R
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = Val(printerSinfoStatus.LastDebitNoteNumber) + 1.0R
                NControlft = NDebitogeneral
            End If
            lAZz = Val(printerSinfoStatus.DailyClosureCounter) + 1.0R
            BIO_Closeport()
        Catch ex As Exception
            BIO_Closeport()
            MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        End Try
    End Sub
    Friend Function BIO_Secnumbers() As String
        Try
            BIO_Iniciopts()
            Dim printerSinfoStatus As TfhkaNet.IF.VE.S1PrinterData = Impr_thfka.GetS1PrinterData
            System.Threading.Thread.Sleep(50)
            ' Val drops the leading zeros from the invoice number ("00000123" becomes "123"), but
            ' the credit note number is kept as the printer returned it.
            Dim fcta As String = Val(printerSinfoStatus.LastInvoiceNumber)
            Dim ncta As String = (printerSinfoStatus.LastCreditNoteNumber)
            Dim qStr As String = "Documento FCT: " + fcta + ", Documento NCD: " + ncta
            BIO_Closeport()
            Return qStr
        Catch ex As Exception
            BIO_Closeport()
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Compares Pfdate, as filled by BIO_func, with the till date without "/" or "-". Returns False
    ''' and explains the mismatch when they differ.
    ''' </summary>
    Friend Function BIO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.LblFecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' Rebuilds a readable date from Pfdate's digits at positions 1-2, 3-4 and 5-8. When Pfdate
        ' is empty this yields "//", which is used below to tell a communication failure from a
        ' real date mismatch.
        Dim Ahora As String = Strings.Left(Pfdate.ToString, 2) + "/" + Strings.Mid(Pfdate.ToString, 3, 2) + "/" + Strings.Mid(Pfdate.ToString, 5, 4)
        If Pfdate.ToString <> Hoyes.ToString Then

            If Strings.Left(Ahora, 2) = "//" Then

                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" + vbNewLine + _
                       "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error de Comunicación " + Pfdate.ToString)

            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" + vbNewLine + _
                        "Impresora fiscal: " + Ahora + vbNewLine + _
                        "Fecha de Programa: " + Main.LblFecaja.Text + vbNewLine + _
                        "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error de Fecha " + Pfdate.ToString)
            End If

            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' An empty cmdoRDEN uses the driver's PrintZReport over a range of Z numbers. Otherwise a raw
    ''' command is built and sent.
    ''' </summary>
    Public Function BIO_Report_NuZetaMF(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        BIO_Iniciopts()
        If cmdoRDEN = "" Then
            Try
                Impr_thfka.PrintZReport(CInt(Val(zeta1)), CInt(Val(zeta2)))
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try
        Else
            ' Each number is padded to four digits and prefixed with "00". For example, command
            ' "X", zeta1 "12" and zeta2 "5" build X000012000005.
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            Try
                Dim cmdStr As String = cmdoRDEN + "00" + zeta1 + "00" + zeta2
                Dim VlEnvioOK As Boolean = SendCmdToLast(cmdStr)
                BIO_Closeport()
                If VlEnvioOK Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
            End Try
        End If
    End Function

    ''' <summary>
    ''' An empty cmdoRDEN converts both texts with eformatTime and calls PrintZReport over that date
    ''' range. Otherwise both dates are sent as text after the command.
    ''' </summary>
    Friend Function BIO_Report_FechasMF(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean

        BIO_Iniciopts()
        If cmdoRDEN = "" Then
            Dim dfecha1 As Date = eformatTime(lFEcHA1)
            Dim dfecha2 As Date = eformatTime(lFEcHA2)
            Try
                Impr_thfka.PrintZReport(dfecha1, dfecha2)
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try
        Else
            ' After the slashes are removed, the characters at zero-based positions 4 and 5 are
            ' dropped, so an eight-character "AABBCCDD" becomes "AABBDD". Fewer than six
            ' characters make Remove throw.
            lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
            lFEcHA1 = lFEcHA1.Remove(4, 2)
            lFEcHA2 = lFEcHA2.Remove(4, 2)
            Try
                Dim cmdStr As String = cmdoRDEN + lFEcHA1 + lFEcHA2
                Dim vndCmd = SendCmdToLast(cmdStr)
                Threading.Thread.Sleep(50)
                BIO_Closeport()
                If vndCmd Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception

            End Try
        End If

    End Function

    ''' <summary>
    ''' Prints the daily Z closure. On failure it shows a message and reads the status, and the
    ''' function returns its default False.
    ''' </summary>
    Friend Function BIO_CierreZ() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintZReport()
            System.Threading.Thread.Sleep(50)
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as BIO_CierreZ, for the X report. BIO_StatusErroR also calls it when the
    ''' printer buffer is full.
    ''' </summary>
    Friend Function BIO_CierreX() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintXReport()
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
        End Try
    End Function
    ''' <summary>
    ''' True only when the printer's daily sales plus TotalWorkBs reach the limit from
    ''' GET_Restricci_Money. A non-numeric total or any exception gives False.
    ''' </summary>
    Private Function BIO_LeerTotalventas() As Boolean
        Try
            Dim printerStatus As TfhkaNet.IF.VE.S1PrinterData = Impr_thfka.GetS1PrinterData
            System.Threading.Thread.Sleep(50)
            If IsNumeric(printerStatus.TotalDailySales) Then
                Dim zTotalmemoria As Double = printerStatus.TotalDailySales
                Dim Topemax As Double
                Dim lFiscal As New Fiscales
                Topemax = lFiscal.GET_Restricci_Money(ImpFact.ToString, 0, 3)
                If zTotalmemoria + TotalWorkBs >= Topemax Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' nError is converted to a number and then to hexadecimal before matching. An error code of
    ''' "80" becomes "50", for example, and "92" becomes "5C". The result means "blocking": paper
    ''' warnings, 0 and 2 return False, as does any code not listed here.
    ''' </summary>
    Public Function BIO_StatusErroR(ByVal nError As String) As Boolean

        Select Case Hex(nError)
            Case "0"
                BIO_StatusErroR = False
            Case "1"
                MsgBox("La impresora está mostrando advertencias sobre Papel", MsgBoxStyle.Exclamation, "Poco papel")
                BIO_StatusErroR = False
            Case "2"
                BIO_StatusErroR = False
            Case "3"
                MsgBox("No hay papel en la impresora, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error de Papel")
                BIO_StatusErroR = True
            Case "50"
                ' The same code gets two different messages, depending on whether the accumulated
                ' sales have reached the fiscal memory limit.
                If BIO_LeerTotalventas() Then
                    MsgBox("El monto Total del Item o la Venta supera el Total acumulado en la Memoria Fiscal, " + _
                           "Es necesario Realizar un Reporte Zeta para vaciar los Totales Acumulados en Memoria", MsgBoxStyle.Exclamation, "Valor Excedido")
                Else
                    MsgBox("Comando invalido o Valor de Total invalido" + vbNewLine + "Revise Comando o Totales Acumulados", _
                           MsgBoxStyle.Exclamation, "Error de Comando o Valor Excedido")

                End If
                BIO_StatusErroR = True
            Case "54"
                MsgBox("Tasa de Impuesto invalida", MsgBoxStyle.Exclamation, "Error de Parametros")
                BIO_StatusErroR = True
            Case "58"
                MsgBox("No hay Directivas asignadas", MsgBoxStyle.Exclamation, "Error de Parametros")
                BIO_StatusErroR = True
            Case "5C"
                MsgBox("Uno de los comandos recibidos no es valido", MsgBoxStyle.Exclamation, "Error de Comando (5C)")
                BIO_StatusErroR = True
            Case "60"
                MsgBox("Ha ocurrido un Error fiscal", MsgBoxStyle.Exclamation, "Fiscal error")
                BIO_StatusErroR = False
            Case "64"
                MsgBox("Existe un Error al comprobar la memoria fiscal", MsgBoxStyle.Exclamation, "Error de memoria Fiscal (64)")
                BIO_StatusErroR = True
            Case "6C"
                MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", MsgBoxStyle.Exclamation, "Memoria Fiscal llena (6C)")
                BIO_StatusErroR = True
            Case "70"
                MsgBox("¡El Buffer de la impresora esta lleno! ", MsgBoxStyle.Exclamation, "Buffer lleno (70)")
                ' A full buffer triggers an X report before the error is reported as blocking.
                BIO_CierreX()
                BIO_StatusErroR = True
            Case "80"
                MsgBox("Posibles Fallas" + vbNewLine + "1. Comando Invalido" + vbNewLine + "2. Error de Comunicación", MsgBoxStyle.Exclamation, "No hay respuesta Error(80)")
                ' A no-response error forces the port closed and reopened, whatever KeepPortFPOpen
                ' says.
                BIO_Closeport()
                BIO_OpenPort()
                BIO_StatusErroR = True
            Case "89"
                MsgBox("¡Impresora Apagada, o Cable de Datos desconectado!" + vbNewLine + "Apague y prenda el equipo, Verifique conexiones de Datos", _
                       MsgBoxStyle.Exclamation, "No hay respuesta del Equipo")
                BIO_StatusErroR = True
            Case "90"
                MsgBox("¡Error en LRC (Desconocido)!Apague la impresora y enciendala nuevamente", MsgBoxStyle.Exclamation, "No hay respuesta (90)")
                BIO_StatusErroR = True
            Case "91"
                MsgBox("¡Error en la Libreria!", MsgBoxStyle.Exclamation, "lerror # 91")
                BIO_StatusErroR = True
            Case "99"
                MsgBox("¡Error en archivo de comando!", MsgBoxStyle.Exclamation, "lerror # 99")
                BIO_StatusErroR = True
        End Select
    End Function

    ''' <summary>
    ''' With the default elcmd of 0, nothing is sent and the result is False. Any other value sends
    ''' the command "0".
    ''' </summary>
    Public Function BIO_GavetaOpenIt(Optional ByVal elcmd As Single = 0) As Boolean
        Dim nComand As String
        If elcmd = 0 Then Return False
        nComand = CStr(0)
        BIO_Iniciopts()
        Dim str As Boolean = SendCmdToLast(nComand, 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return str
    End Function


    ''' <summary>
    ''' Programs payment slots PE01 to PE11 and PE20 with descriptions from
    ''' DevCategoriaMedioPagoSTR. Slot numbers do not follow the index, so PE05 uses 10, PE07 uses 5
    ''' and PE09 uses 0. Only a failure on PE01 stops the sequence and returns False. The later
    ''' results are overwritten and the function then returns True.
    ''' </summary>
    Public Function BIO_AsignarMediosDePago() As Boolean
        Dim Prod_li As New Prod_listados
        BIO_Iniciopts()
        Dim str As Boolean = SendCmdToLast("PE01" + Prod_li.DevCategoriaMedioPagoSTR(1), 50)
        If Not str Then
            BIO_Closeport()
            Return False
        End If
        str = SendCmdToLast("PE02" + Prod_li.DevCategoriaMedioPagoSTR(2), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE03" + Prod_li.DevCategoriaMedioPagoSTR(3), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE04" + Prod_li.DevCategoriaMedioPagoSTR(4), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE05" + Prod_li.DevCategoriaMedioPagoSTR(10), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE06" + Prod_li.DevCategoriaMedioPagoSTR(6), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE07" + Prod_li.DevCategoriaMedioPagoSTR(5), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE08" + Prod_li.DevCategoriaMedioPagoSTR(7), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE09" + Prod_li.DevCategoriaMedioPagoSTR(0), 50)
        System.Threading.Thread.Sleep(200)
        str = SendCmdToLast("PE10" + Prod_li.DevCategoriaMedioPagoSTR(4), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE11" + Prod_li.DevCategoriaMedioPagoSTR(10), 50)
        System.Threading.Thread.Sleep(50)
        str = SendCmdToLast("PE20" + Prod_li.DevCategoriaMedioPagoSTR(10), 50)
        BIO_Closeport()
        Return True
    End Function

    ''' <summary>
    ''' The first 40 characters go to PH92 and characters 41 to 80 to PH93, and anything past 80 is
    ''' not sent. The result reflects only the PH92 send.
    ''' </summary>
    Public Function BIO_AsignarMensaje(ByVal elMensajel As String) As Boolean
        BIO_Iniciopts()
        Dim str As Boolean = SendCmdToLast("PH92" + Strings.Left(elMensajel, 40), 50)
        System.Threading.Thread.Sleep(50)
        If str Then
            If elMensajel.Length > 40 Then
                str = SendCmdToLast("PH93" + Mid(elMensajel, 41, 40), 50)
            End If
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends command "7" without opening the port first, so it runs on the connection already open.
    ''' PFNerror is cleared only when the send succeeds.
    ''' </summary>
    Friend Sub BIO_CancelTR()
        Dim cmdStcTX As String = "7"
        Dim vndCmd As Boolean
        vndCmd = (SendCmdToLast(cmdStcTX))
        System.Threading.Thread.Sleep(50) : BIO_Closeport()
        If vndCmd Then PFNerror = False
    End Sub
    ''' <summary>
    ''' A start above the end returns False without sending anything. Both numbers are padded to
    ''' seven digits, so tipa "F" with range 15 to 200 sends RF00000150000200.
    ''' </summary>
    Friend Function BIO_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal tipa As String) As Boolean
        BIO_Iniciopts()
        If Val(desde) > Val(hasta) Then BIO_Closeport() : Return False
        Dim Str = SendCmdToLast("R" & tipa & Format(Val(desde), "0000000") & Format(Val(hasta), "0000000"))
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return Str
    End Function
    ''' <summary>
    ''' Dates are trimmed the same way as in BIO_Report_FechasMF, with the slashes and the
    ''' characters at positions 4 and 5 removed, and are then sent after "R" and tipa.
    ''' </summary>
    Friend Function BIO_RepMemAuditoriaFecha(ByVal lfecha1 As String, ByVal lfecha2 As String, ByVal tipa As String) As Boolean
        BIO_Iniciopts()
        Dim dfecha1 As Date = eformatTime(lfecha1)
        Dim dfecha2 As Date = eformatTime(lfecha2)
        lfecha1 = Trim(Replace(lfecha1, "/", ""))
        lfecha2 = Trim(Replace(lfecha2, "/", ""))
        lfecha1 = lfecha1.Remove(4, 2)
        lfecha2 = lfecha2.Remove(4, 2)
        Dim Str = SendCmdToLast("R" & tipa & lfecha1 & lfecha2, 50)
        System.Threading.Thread.Sleep(50) : BIO_Closeport()
        Return Str
    End Function

End Class

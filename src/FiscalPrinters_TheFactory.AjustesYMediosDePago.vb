' Sends settings, cheque and payment commands to a fiscal printer through SendCmdToLast and the
' Impr_thfka driver object: tax rates, clock, header and footer lines, barcode formatting, cheque
' printing and endorsement on the slip, and the payment lines of a receipt. The settings and
' cheque methods open the port with BIO_Iniciopts and close it with BIO_Closeport before they
' return. BIO_MediosdePagos and BIO_ExtraDatosdePagos neither open nor close it, so they work on a
' port the caller already holds. BIO_LeerFlagsAll copies printer flags into shared fields, and
' BIO_CodigoBarra formats according to the SItipCodBar value it last stored. Amounts reach the
' printer as digit strings with both decimal and group separators stripped.
Partial Public Class FiscalPrinters_TheFactory


#Region "BixolonSrp350"

    ''' <summary>
    ''' Programs the three tax rates with one PT command and returns the printer's answer to it.
    ''' Each rate becomes a four-digit field, each preceded by a literal 0.
    ''' </summary>
    Friend Function BIO_CambiarTasasIva(t1 As Double, t2 As Double, t3 As Double) As Boolean
        Dim TasaI1, TasaI2, TasaI3 As String

        ' Format gives two integer and two decimal digits, and removing both separators works
        ' whatever the culture's decimal mark. For example, 16 becomes 16.00, then 1600, and 8
        ' becomes 0800. A rate of 100 or more gives five digits.
        TasaI1 = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        TasaI2 = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        TasaI3 = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")
        ' The port is opened here and closed after the answer arrives, whether or not the command
        ' succeeded.
        BIO_Iniciopts()
        'Comando de Programacion de Tasas Fiscales.
        Dim Resp = SendCmdToLast("PT" & 0 & TasaI1 & 0 & TasaI2 & 0 & TasaI3, 50)

        System.Threading.Thread.Sleep(50)

        BIO_Closeport()

        'PT03503005000000
        If Resp = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sets the printer clock with PG for the date and then PF for the time. It returns False when
    ''' PG fails, and otherwise returns the PF answer.
    ''' </summary>
    Friend Function BIO_CambiarFechaHora(cfecha As String, chora As String) As Boolean
        Dim fech As String
        Dim horapar As String
        'Comando que permite cambiar la Fecha del Reloj Interno (DDMMAA).

        fech = Replace(cfecha, "/", "")
        ' With DD/MM/YYYY the slashes go, leaving eight digits, and the first four plus the last
        ' two give DDMMYY. A DD/MM/YY input also gives DDMMYY, because its last two characters are
        ' the year.
        fech = Left(fech, 4) & Right(fech, 2)

        horapar = Replace(chora, ":", "")
        ' HH:MM:SS becomes HHMMSS, and any trailing part such as fractions is cut off. An HH:MM
        ' input yields only four digits.
        horapar = Left(horapar, 6)

        BIO_Iniciopts()
        ' The port stays open between PG and PF, with a 50 ms pause after PG.
        Dim Resp = SendCmdToLast("PG" & fech, 50)
        System.Threading.Thread.Sleep(50)
        ' The time is only sent once the date command succeeds, and the PF answer decides the
        ' result.
        If Resp = True Then
            'Comando que permite cambiar la Hora del Reloj Interno (HHMMSS).
            Resp = SendCmdToLast("PF" & horapar, 50)
            ' Both branches close the port before returning.
            BIO_Closeport()
            Return Resp
        Else
            BIO_Closeport()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes header lines PH01 to PH08, where t1 goes to PH01, t2 to PH02 and so on. The eight
    ''' commands are sent back to back with no pause between them.
    ''' </summary>
    Friend Function BIO_CambiarEncabezados(t1 As String, t2 As String, t3 As String, t4 As String, t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        '  PH020102030405060708
        'PH01: logo.
        'PH02 - PH08: Texto

        BIO_Iniciopts()
        '01: logo, Texto
        Dim Resp = SendCmdToLast("PH01" & Left(t1, 40), 50)

        System.Threading.Thread.Sleep(50)
        ' Only the PH01 answer decides whether the other lines are sent; every line's answer
        ' counts toward what is returned. Each line is cut to 40 characters.
        If Resp = True Then
            '02
            Resp = SendCmdToLast("PH02" & Left(t2, 40), 50) And Resp
            '03
            Resp = SendCmdToLast("PH03" & Left(t3, 40), 50) And Resp
            '04
            Resp = SendCmdToLast("PH04" & Left(t4, 40), 50) And Resp
            '05
            Resp = SendCmdToLast("PH05" & Left(t5, 40), 50) And Resp
            '06
            Resp = SendCmdToLast("PH06" & Left(t6, 40), 50) And Resp
            '07
            Resp = SendCmdToLast("PH07" & Left(t7, 40), 50) And Resp
            '08
            Resp = SendCmdToLast("PH08" & Left(t8, 40), 50) And Resp
            ' Each PH0n call stands left of And, not AndAlso, so it is still sent after an earlier
            ' line failed. Resp is True only if all eight answered True.
            BIO_Closeport()
            Return Resp
        Else
            BIO_Closeport()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes footer lines PH91 to PH98 from t1 to t8. Unlike the header method, it waits 50 ms
    ''' between every pair of lines.
    ''' </summary>
    Friend Function BIO_CambiarPiedePagina(t1 As String, t2 As String, t3 As String, t4 As String, t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        BIO_Iniciopts()

        Dim Resp = SendCmdToLast("PH91" & Left(t1, 40), 50)
        System.Threading.Thread.Sleep(50)
        ' Footer lines PH91 to PH98 follow the header rule, and each
        ' line is cut to 40 characters.
        If Resp = True Then
            ' The send is the left operand of And, so each later footer line is sent even when an
            ' earlier one failed.
            Resp = SendCmdToLast("PH92" & Left(t2, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH93" & Left(t3, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH94" & Left(t4, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH95" & Left(t5, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH96" & Left(t6, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH97" & Left(t7, 40), 50) And Resp
            System.Threading.Thread.Sleep(50)
            Resp = SendCmdToLast("PH98" & Left(t8, 40), 50) And Resp

            BIO_Closeport()
            Return Resp
        Else
            BIO_Closeport()
            Return False
        End If

    End Function

#End Region

    ''' <summary>
    ''' Builds a barcode command by appending the code text to cmd, cut to the length allowed by the
    ''' SItipCodBar type that BIO_LeerFlagsAll stored. Type 0 alone demands digits.
    ''' </summary>
    Public Function BIO_CodigoBarra(inuma As String, cmd As String) As String

        Dim cadwn As String = ""
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                ' Val then a twelve-zero pattern left-pads to twelve digits. For example, 12345
                ' becomes 000000012345. Longer numbers keep only their first twelve digits, so
                ' 1234567890123 gives 123456789012.
                cadwn = cmd & Left(Format(Val(inuma), "000000000000"), 12)
            Else
                ' Non-numeric text under type 0 returns an empty string, without cmd, and that is
                ' how callers can tell nothing should be printed.
                cadwn = ""
            End If
        ElseIf SItipCodBar = 1 Then
            ' Types 1 to 3 allow up to 20 characters of free text.
            cadwn = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            cadwn = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            cadwn = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            ' Types 4 and 5 allow up to 120 characters.
            cadwn = cmd & Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            cadwn = cmd & Left(inuma, 120)
        End If
        ' Any SItipCodBar outside 0 to 5 also falls through to an empty string.
        Return cadwn

    End Function

    ''' <summary>
    ''' Reads the printer's S3 system flags and stores the ones later code uses: flags 21 and 50,
    ''' the paper size from flag 44 on the OKI model, and the barcode type from flag 43 on the other
    ''' listed models. The model is chosen by exact comparison with ImpFact's text. It returns False
    ''' on any exception, and fields set before the failure keep their new values.
    ''' </summary>
    Public Function BIO_LeerFlagsAll() As Boolean
        Try
            Dim AllSystemFlags As TfhkaNet.IF.VE.S3PrinterData = Impr_thfka.GetS3PrinterData
            Threading.Thread.Sleep(50)
            ' The flag array is indexed directly. A shorter array throws, and the Catch turns that
            ' into False.
            Dim _1flag As Integer() = AllSystemFlags.AllSystemFlags
            ' The barcode flag is cleared first, so only the listed barcode models end with it
            ' True. The OKI model and any unlisted printer end with it False.
            SIcodigobarra = False
            VlFlag21 = Val(_1flag(21))
            VlFlag50 = Val(_1flag(50))

            ' Only the values 0 and 1 change SItamPapel, and any other value leaves its earlier
            ' value in place.
            If ImpFact.ToString = "Impresora Fiscal OKI" Then
                If _1flag(44) = 0 Then
                    SItamPapel = 0
                ElseIf _1flag(44) = 1 Then
                    SItamPapel = 1
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125" Or ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125_OLD" Then
                ' Each model accepts its own set of flag-43 values and maps every other value to
                ' type 2. This model accepts 0, 1 and 3.
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                ElseIf _1flag(43) = 3 Then
                    SItipCodBar = 3 'Permite Interleaved Code 25
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom DT230" Then
                ' This model, the SRP-812 and the HKA 80 accept 0, 1, 3, 4 and 5. The HKA 112
                ' accepts 0, 1, 3 and 4.
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                ElseIf _1flag(43) = 3 Then
                    SItipCodBar = 3 'Permite Interleaved Code 25
                ElseIf _1flag(43) = 4 Then
                    SItipCodBar = 4 'PDF417
                ElseIf _1flag(43) = 5 Then
                    SItipCodBar = 5 'QR250
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-350" Then
                ' This model, the STAR and the Custom Kube accept only 0 and 1. For example, a
                ' flag of 3 here becomes type 2, and BIO_CodigoBarra then allows 20 characters.
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-812" Then
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                ElseIf _1flag(43) = 3 Then
                    SItipCodBar = 3 'Permite Interleaved Code 25, Code 128.
                ElseIf _1flag(43) = 4 Then
                    SItipCodBar = 4
                ElseIf _1flag(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 112" Then
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                ElseIf _1flag(43) = 3 Then
                    SItipCodBar = 3 'Permite Interleaved Code 25, Code 128.
                ElseIf _1flag(43) = 4 Then 'PDF417
                    SItipCodBar = 4
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 80" Then
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                ElseIf _1flag(43) = 3 Then
                    SItipCodBar = 3 'Permite Interleaved Code 25, Code 128.
                ElseIf _1flag(43) = 4 Then
                    SItipCodBar = 4
                ElseIf _1flag(43) = 5 Then
                    SItipCodBar = 5 'QR250
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal STAR HSP7000" Then
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Custom Kube" Then
                SIcodigobarra = True
                If _1flag(43) = 0 Then
                    SItipCodBar = 0
                ElseIf _1flag(43) = 1 Then
                    SItipCodBar = 1 'Permite Code 39, U.P.C.A., U.P.C.E.
                Else
                    SItipCodBar = 2
                End If
            End If

            ' True means only that the flags were read. An unlisted model still returns True, with
            ' SItipCodBar left unchanged.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the payment part of an open receipt. A single-method payment is one three-character
    ''' 1xx code. A split payment is one 2xx command per slot of MontosPagados with its amount, then
    ''' a final 204 step. The method does not touch the port.
    ''' </summary>
    Private Function BIO_MediosdePagos(MedioP As String, MontosPagados As Double(), MontosPagadosDet() As String, Mipago As Double, MontoPagado As Double, ElIGTF As Double) As Boolean
        Dim Indicador As String

        Dim Resp As Boolean
        Dim FallaPC As Integer
        Dim ElPoCe As Integer


        ' This pattern formats every amount below, and both separators are then stripped. If it
        ' yields 12.50, the printer receives 1250.
        Dim DecSepRepl As String = DevFormatePayforFlag()
        Dim Prod_li As New Prod_listados

        Dim Bs1pag As Byte = 1
        ' The payment method at category 11 always takes the split path. Any other method uses the
        ' single code only when the payment does not exceed MontoPagado and there is no IGTF.
        ' Either condition forces the split path.
        If MedioP <> Prod_li.DevCategoriaMedioPagoSTR(11) Then
            Bs1pag = 0
            If Mipago > MontoPagado Then
                Bs1pag = 1
            End If
            If ElIGTF > 0 Then
                Bs1pag = 1
            End If
        End If
        If Bs1pag = 0 Then
            ' Apps (8) take slot 10 and Pasarela de Pago (9) slot 11, the slots the split branch
            ' below sends them in (210; 211 for a gateway in foreign currency). Unmatched methods
            ' get 104.
            Select Case MedioP
                ' The codes follow category numbers only partly. Category 0 maps to 109, 10 to
                ' 105, 6 to 106 and 5 to 107.
                Case Prod_li.DevCategoriaMedioPagoSTR(0) : Indicador = "109"
                Case Prod_li.DevCategoriaMedioPagoSTR(1) : Indicador = "101"
                Case Prod_li.DevCategoriaMedioPagoSTR(2) : Indicador = "102"
                Case Prod_li.DevCategoriaMedioPagoSTR(3) : Indicador = "103"
                Case Prod_li.DevCategoriaMedioPagoSTR(4) : Indicador = "104"
                Case Prod_li.DevCategoriaMedioPagoSTR(10) : Indicador = "105"
                Case Prod_li.DevCategoriaMedioPagoSTR(6) : Indicador = "106"
                Case Prod_li.DevCategoriaMedioPagoSTR(5) : Indicador = "107"
                Case Prod_li.DevCategoriaMedioPagoSTR(7) : Indicador = "108"
                Case Prod_li.DevCategoriaMedioPagoSTR(8) : Indicador = "110"
                Case Prod_li.DevCategoriaMedioPagoSTR(9) : Indicador = "111"
                Case Else : Indicador = "104"
            End Select
            ' The single path sends no amount, only the method code.
            Resp = SendCmdToLast(Indicador, 50)
            '00Efectivo [Moneda Local] [  A Cta]
            System.Threading.Thread.Sleep(50)

            ' Resp does not change inside these wait loops, so they never resend. After a success
            ' they pause 50 ms once. After a failure they wait 50 × 50 ms, about 2.5 s, and Resp
            ' stays False.
            Dim Cntoko As Integer = 0
            Do
                System.Threading.Thread.Sleep(50)
                Cntoko += 1
            Loop Until Resp = True Or Cntoko = 50
            Return Resp
        Else
            'Suma monto pagado
            Dim Suma1 As Double = 0
            ' IsNumeric is always True for a Double, so every slot is summed.
            For Lop1 = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(Lop1)) = True Then
                    Suma1 = Suma1 + MontosPagados(Lop1)
                End If
            Next
            If Suma1 < MontoPagado Then
                ' Any shortfall goes into slot 3 and is sent with code 204. For example, slots
                ' totalling 80 with MontoPagado 100 add 20 there. Arrays are references, so the
                ' caller's array sees this change.
                MontosPagados(3) += MontoPagado - Suma1
            End If

            Dim SumaFalla As Double = 0

            If ElIGTF > 0 Then
                ' IGTF goes first with code 220. Each failed send below adds to FallaPC and
                ' SumaFalla, while ElPoCe counts the lines attempted.
                Indicador = "220" & Replace(Replace(Format(ElIGTF, DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += ElIGTF
                End If
            End If

            If MontosPagados(0) > 0 Then '00Efectivo [Moneda Local]
                ' Slots 0 to 7 map to codes 201 to 208, slot 9 to 210 and slot 10 to 211. Only
                ' slots greater than zero are sent.
                Indicador = "201" & Replace(Replace(Format(MontosPagados(0), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(0)
                End If
            End If
            If MontosPagados(1) > 0 Then '00$
                Indicador = "202" & Replace(Replace(Format(MontosPagados(1), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(1)
                End If
            End If
            If MontosPagados(2) > 0 Then '00$Billete
                Indicador = "203" & Replace(Replace(Format(MontosPagados(2), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(2)
                End If
            End If
            If MontosPagados(3) > 0 Then '00Cheque
                Indicador = "204" & Replace(Replace(Format(MontosPagados(3), DecSepRepl), ",", ""), ".", "")
                ' The amount is copied before the send, and the copy is what gets added to
                ' SumaFalla on failure.
                Dim MontoCHEQ As Double = MontosPagados(3)
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontoCHEQ
                End If
            End If
            If MontosPagados(4) > 0 Then '00TDD
                Dim MontoTDD As Double = MontosPagados(4)
                If ElIGTF > 0 Then
                    ' The IGTF already sent under 220 is taken out of the debit amount and rounded
                    ' with DecTot. For example, 103 with IGTF 3 sends 100 under 205. A result of
                    ' zero or less skips the line.
                    MontoTDD = My_Formati(MontosPagados(4) - ElIGTF, DecTot, 0)
                End If
                If MontoTDD > 0 Then
                    Indicador = "205" & Replace(Replace(Format(MontoTDD, DecSepRepl), ",", ""), ".", "")
                    Resp = SendCmdToLast(Indicador, 50)
                    Dim Cntoko As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        Cntoko += 1
                    Loop Until Resp = True Or Cntoko = 50
                    ElPoCe += 1
                    If Resp = False Then
                        FallaPC += 1
                        SumaFalla += MontoTDD
                    End If
                End If
            End If
            If MontosPagados(5) > 0 Then '00Nota de Credito
                Indicador = "206" & Replace(Replace(Format(MontosPagados(5), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(5)
                End If
            End If
            If MontosPagados(6) > 0 Then '00Ticket Alim
                Indicador = "207" & Replace(Replace(Format(MontosPagados(6), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(6)
                End If
            End If
            If MontosPagados(7) > 0 Then '00Trans
                Indicador = "208" & Replace(Replace(Format(MontosPagados(7), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(7)
                End If
            End If
            If MontosPagados(9) > 0 Then '00AcredOtros
                Indicador = "210" & Replace(Replace(Format(MontosPagados(9), DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ElPoCe += 1
                If Resp = False Then
                    FallaPC += 1
                    SumaFalla += MontosPagados(9)
                End If
            End If
            If MontosPagados(10) > 0 Then 'Instapago
                Dim MontoTDD As Double = MontosPagados(10)
                If ElIGTF > 0 And MontosPagados(4) <= 0 Then
                    ' Same IGTF deduction as the debit line, applied here only when the debit
                    ' line did not already take it.
                    MontoTDD = My_Formati(MontosPagados(10) - ElIGTF, DecTot, 0)
                End If
                If MontoTDD > 0 Then
                    Indicador = "211" & Replace(Replace(Format(MontoTDD, DecSepRepl), ",", ""), ".", "")
                    Resp = SendCmdToLast(Indicador, 50)
                    Dim Cntoko As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        Cntoko += 1
                    Loop Until Resp = True Or Cntoko = 50
                    ElPoCe += 1
                    If Resp = False Then
                        FallaPC += 1
                        SumaFalla += MontoTDD
                    End If
                End If
            End If

            ' After all slots, the printer's S2 status is read with argument 0. A positive amount
            ' from it is sent once more under 204.
            Dim CAVuelto As Double = BIO_ReadStatusS2Invoice(0)

            If CAVuelto > 0 Then
                Indicador = "204" & Replace(Replace(Format(CAVuelto, DecSepRepl), ",", ""), ".", "")
                Resp = SendCmdToLast(Indicador, 50)
                Dim Cntoko As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    Cntoko += 1
                Loop Until Resp = True Or Cntoko = 50
                ' On the split path the result comes only from this last step. The answers of the
                ' slot commands above do not reach the return value.
                Return Resp
            Else
                Return True
            End If


        End If

    End Function

    ''' <summary>
    ''' Sends each non-empty payment detail as an i line: a two-digit line number followed by up to
    ''' 48 characters. Numbering starts one after dondevoyenI, and the caller's counter is unchanged
    ''' because it is passed by value.
    ''' </summary>
    Private Sub BIO_ExtraDatosdePagos(MontosPagadosDet As String(), dondevoyenI As Integer)
        Dim Resp As Boolean
        Dim DecSepRepl As String = DevFormatePayforFlag()
        Dim Prod_li As New Prod_listados
        Dim Vuelta As Integer = 0

        Vuelta = 0
        For IP As Integer = 0 To UBound(MontosPagadosDet)
            Dim DetallePago As String = MontosPagadosDet(IP)
            ' VB string comparison treats Nothing as equal to an empty string, so both are skipped
            ' without using up a number. For example, dondevoyenI 2 with details A, empty, B sends
            ' i03A and then i04B.
            If DetallePago <> "" Then
                dondevoyenI = dondevoyenI + 1
                Resp = SendCmdToLast("i" & Format(dondevoyenI, "00") & Left(DetallePago, 48), 50)
            End If
        Next

    End Sub

    'Cheque

    Friend Function BIO_ChequeSlip(etotalcheque As Double, ecliente As String, lafecha As String) As Boolean

        ' consmlet holds the answer that decides the result, first from :1 and then from the
        ' cheque command.
        Dim consmlet As Boolean = False
        Dim Resp As Boolean = False
        Dim ForG As String
        BIO_Iniciopts()

        ' When BIO_GetReadStatus reports True, BIO_CancelTR runs before anything is printed.
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        Try
            Dim S6PrinterData As TfhkaNet.IF.VE.S6PrinterData = Impr_thfka.GetS6PrinterData

            '1 Estado Papel Check: Libre
            '2 Estado Papel Check: Simulación lectura.
            '3 Estado Papel Check: Presente en Slip.


            If Val(S6PrinterData.Bit_Slip) <> 1 Then
                ' Any Bit_Slip value other than 1 shows a warning, closes the port and returns
                ' False without sending a command.
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If

            'Habilitar la salida de impresión de los documentos fiscales por la ranura del Slip.
            Resp = SendCmdToLast(":1", 50)
            consmlet = Resp
            ' If :1 fails, nothing else is sent and the port is closed.
            If consmlet = False Then
                BIO_Closeport()
                Return False
            End If

            ' The amount uses IdBsFormat with both separators removed, followed by client and date,
            ' each padded or cut to exactly 50 characters.
            ForG = Format(etotalcheque, Me.IdBsFormat)

            ' The command is < followed by the fixed digits 02113, then the amount digits, the
            ' client name and the date.
            Resp = SendCmdToLast("<" & 0 & 2 & 1 & 1 & 3 & Replace(Replace(ForG, ",", ""), ".", "") & Left(ecliente & Space(50), 50) & Left(lafecha & Space(50), 50), 50)
            System.Threading.Thread.Sleep(50)
            consmlet = Resp

            'Deshabilitar la salida de impresión de los documentos fiscales por la ranura del Slip.
            SendCmdToLast(":0", 50)

            ' :0 is sent whatever the print answer was, and its own answer is ignored. Only the <
            ' command decides the result.
            BIO_Closeport()
            If consmlet = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints up to nine endorsement lines on a cheque in the slip, under the same port, status and
    ''' Bit_Slip checks as BIO_ChequeSlip. The method returns the answer of the closing [9 command.
    ''' </summary>
    Friend Function BIO_ChequeEndosoSlip(f1 As String, f2 As String, f3 As String, f4 As String, f5 As String, f6 As String, f7 As String, f8 As String, f9 As String) As Boolean


        Dim consmlet As Boolean = False
        Dim Resp As Boolean = False

        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        Try

            Dim S6PrinterData As TfhkaNet.IF.VE.S6PrinterData = Impr_thfka.GetS6PrinterData

            ' Bit_Slip must be 1, exactly as in the cheque print.
            If Val(S6PrinterData.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If

            'Habilitar la salida de impresión de los documentos fiscales por la ranura del Slip.
            Resp = SendCmdToLast(":1", 50)

            System.Threading.Thread.Sleep(50)

            consmlet = Resp
            If consmlet = False Then
                BIO_Closeport()
                Return False
            End If

            ' Only non-empty lines are sent, each cut to 30 characters. Their answers are
            ' overwritten, so a failed line does not change the result.
            If f1 <> "" Then Resp = SendCmdToLast("=1" & Left(f1, 30), 50)
            If f2 <> "" Then Resp = SendCmdToLast("=2" & Left(f2, 30), 50)
            If f3 <> "" Then Resp = SendCmdToLast("=3" & Left(f3, 30), 50)
            If f4 <> "" Then Resp = SendCmdToLast("=4" & Left(f4, 30), 50)
            If f5 <> "" Then Resp = SendCmdToLast("=5" & Left(f5, 30), 50)
            If f6 <> "" Then Resp = SendCmdToLast("=6" & Left(f6, 30), 50)
            If f7 <> "" Then Resp = SendCmdToLast("=7" & Left(f7, 30), 50)
            If f8 <> "" Then Resp = SendCmdToLast("=8" & Left(f8, 30), 50)
            If f9 <> "" Then Resp = SendCmdToLast("=9" & Left(f9, 30), 50)

            ' [9 is always sent, even when f9 is empty, and it carries f9's text again. Its answer
            ' alone becomes the result.
            Resp = SendCmdToLast("[9" & Left(f9, 30), 50)
            consmlet = Resp

            ' The slip output is switched off before the port closes, and the answer is ignored.
            SendCmdToLast(":0", 50)
            'Deshabilitar la salida de impresión de los documentos fiscales por la ranura del Slip.

            BIO_Closeport()
            If consmlet = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try

    End Function

End Class

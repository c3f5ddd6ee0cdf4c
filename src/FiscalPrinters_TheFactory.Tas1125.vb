' Two functions print a fiscal document on a Tfhka printer. Tas_Legal1125 prints an invoice ("F+")
' and Tas_LegNotaCr1125 prints a credit note ("C+"). Each sends command strings through
' Impr_thfka's SendCmd in a fixed order: port start and status check, customer header lines, one
' command per grid row, subtotal "3", optional bar code, discount and surcharge, numbered footer
' lines, then payment and close. Both share class state: PFNerror is an error flag tested between
' stages, and TotalWorkBs receives the amount of a row that could not be sent. A failed checked
' step calls BIO_CancelTR and returns False; True is returned only after BIO_Closeport.
Imports System.Threading
Imports TfhkaNet.[IF]

Partial Public Class FiscalPrinters_TheFactory
#Region "TheFatory con multiprinter v1125, Tasa a 15"
    ''' <summary>
    ''' Builds and prints an invoice from the rows of the grid passed as Obji. Column 0 is the
    ''' quantity, 2 the description, 3 the unit price and 5 the tax name; columns 1, 14, 16 and 17
    ''' are only appended to the description. Returns True only when every checked step succeeds and
    ''' PFNerror is still False at the end.
    ''' </summary>
    Friend Function Tas_Legal1125(ByVal det_Pago As String, Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String _
                             , Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal Ogrupo As Boolean) As Boolean

        ' This line runs before the Try, so an Obji that is not a DataGridView throws an
        ' InvalidCastException to the caller, and BIO_CancelTR is not called.
        Dim Tgrd As DataGridView = DirectCast(Obji, DataGridView)

        Dim PrUni As Double
        Dim MontoT As Double
        ' Holds the tax digit "0" to "4" that is placed right after FomFi in each item command.
        Dim MiTasa As Char

        ' Maximum number of description characters per printed line. With Fis3 set, characters 119
        ' to 236 go on a second "@" line.
        Dim vis As Integer = 118
        Dim FomFi As String = "F+"   'F para facturas

        ' A True result from BIO_GetReadStatus marks an error. This function never sets PFNerror
        ' back to False, so a True value left from an earlier call also stops this one unless
        ' other code clears it.
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If

        BIO_Checkflagf21()   'Para verificar que no esten sin definir
        Thread.Sleep(100)

        ' This check is outside the Try block, so exceptions from the BIO_ calls above are not
        ' caught here.
        If PFNerror Then 'Chequeamos que el estado de la impresora es la correcta
            BIO_CancelTR()
            Tas_Legal1125 = False
            Exit Function
        End If

        Try
            'Galileo
            Dim longit As Integer = 40
            Dim re As Boolean
            Dim Lineas As Int16 = 0

            ' In VB a string compared with Nothing is compared with "". Both an empty and a
            ' Nothing name or ID therefore skip the whole customer header, including address and
            ' phone.
            If clinti <> Nothing And cii <> Nothing Then
                'Datos del contribuyente
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iR*" & Left(cii, 30))
                If re = False Then
                    BIO_CancelTR()
                    Tas_Legal1125 = False
                    Exit Function
                End If
                ' The first 27 characters (longit - 13) go here. Only when the name is longer than
                ' 27 does the rest, from character 28, up to 40 characters and upper-cased, go to
                ' line i00. A 35-character name prints 27 plus 8.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iS*" & Left(clinti, longit - 13))
                If re = False Then
                    BIO_CancelTR()
                    Tas_Legal1125 = False
                    Exit Function
                End If
                If clinti.Length > longit - 13 Then re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i00" & Mid(UCase(clinti), longit - 13 + 1, longit))

                ' Lineas numbers the extra header lines from "i01", padded to two digits by
                ' Format. For example, a 50-character address plus a phone number gives i01
                ' (address characters 1-40), i02 (characters 41-50) and i03 (phone). These results
                ' are not tested; the next check looks only at PFNerror.
                If diri <> Nothing Then
                    Lineas += 1
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Lineas, "00") & Left(diri, longit))
                    ' A second address line is sent only past 40 characters and carries characters
                    ' 41 to 80; anything after that is not printed.
                    If diri.Length > longit Then
                        Lineas += 1
                        re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Lineas, "00") & Mid(diri, longit + 1, longit))
                    End If
                End If
                If tili <> Nothing Then
                    Lineas += 1
                    ' The "Tlf: " prefix uses 5 of the 40 characters, so at most 35 characters of
                    ' the phone number are printed.
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Lineas, "00") & Left("Tlf: " & tili, longit))
                End If

            End If
            Thread.Sleep(50)
            If PFNerror Then  'Envio de la descripcion comercial
                BIO_CancelTR()
                Tas_Legal1125 = False
                Exit Function
            End If

            Dim itt As Integer

            For itt = 0 To Tgrd.Rows.Count - 1

                ' Tax names at DevTaxNameSTR indexes 0 to 3 map to digits "0" to "3", and index 5
                ' maps to "4". Index 4 is not compared, and any unmatched name falls back to "0".
                If Tgrd.Item(5, itt).Value = DevTaxNameSTR(0) Then
                    MiTasa = "0"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(1) Then
                    MiTasa = "1"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(2) Then
                    MiTasa = "2"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(3) Then
                    MiTasa = "3"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(5) Then
                    MiTasa = "4"
                Else
                    MiTasa = "0"
                End If

                ' A non-numeric price or quantity cell makes CDbl throw, which lands in the Catch
                ' block and cancels the document.
                PrUni = CDbl(Tgrd.Item(3, itt).Value)
                ' Row amount, for example 12.50 × 3 = 37.50. It is used only if this row fails to
                ' print.
                MontoT = PrUni * CDbl(Tgrd.Item(0, itt).Value)

                'Descipcion 
                Dim iderp As String = ""
                If Ogrupo Then
                    ' Example: columns 14, 16 and 17 holding "7", "A" and "B" append " ID (7) A B"
                    ' to the description.
                    iderp = " ID (" & Tgrd.Item(14, itt).Value & ") " & Tgrd.Item(16, itt).Value & " " & Tgrd.Item(17, itt).Value
                End If

                Dim ess As String = Tgrd.Item(2, itt).Value & iderp
                If Fis1 Then
                    ' Example: column 1 "A12" and description "Pan" give "|A12|Pan".
                    ess = "|" & Tgrd.Item(1, itt).Value.ToString & "|" & Tgrd.Item(2, itt).Value & iderp
                End If

                ' A quantity of zero or less turns the row into a free-text "@" line with no price
                ' or tax. The result of that send is not tested.
                If CDbl(Tgrd.Item(0, itt).Value) <= 0 Then
                    'comentario general o instrucciones de retencion
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("@" & Left(ess, vis))
                Else
                    'articulos
                    Dim PreciStr As String = Format(PrUni, "0.00")
                    ' Format follows the current culture's decimal separator. A quantity of 3
                    ' becomes "3.000" where "." is the separator.
                    Dim CantStr As String = Format(CDbl(Tgrd.Item(0, itt).Value), "0.000")
                    ' Traced example: tax "1", price 12.5, quantity 3 and description "Pan" give
                    ' "GF+112.50||3.000||Pan". ReemP runs before the text is cut to 118
                    ' characters.
                    Dim com1 As String = "G" & FomFi & CStr(MiTasa) & PreciStr & "||" & CantStr & "||" & Left(ReemP(ess), vis)
                    Dim VC As Integer = 0
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(com1)
                    ' While re is False the command is sent again after each 60 ms pause, for at
                    ' most 15 passes (900 ms) before the check below.
                    Do
                        ' The pause happens even when the first send succeeded, so each item row
                        ' costs at least 60 ms.
                        Thread.Sleep(60)
                        VC += 1
                        If re = False Then re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(com1)
                    Loop Until re = True Or VC = 15
                    ' After the 15th failed pass the row amount is kept in TotalWorkBs, the status
                    ' is read, and the transaction is cancelled. Earlier rows have already been
                    ' sent before that cancel.
                    If VC = 15 And re = False Then
                        TotalWorkBs = MontoT
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Tas_Legal1125 = False
                        Exit Function
                    End If

                End If

                ' Applies to comment rows as well as item rows. Description text past character
                ' 236 is never printed.
                If Fis3 And ess.Length > vis Then
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("@" & Mid(ess, vis + 1, vis))
                End If
            Next

            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("3")    'Retorna al Estado 2 ejecutado subtotal de factura
            Thread.Sleep(100)
            If re = False Then
                BIO_CancelTR()
                Tas_Legal1125 = False
                Exit Function
            End If

            'Codigo de Barra
            If Fis5 Then
                If SIcodigobarra = True Then
                    ' BIO_CodigoBarra returns the full command; an empty result means nothing is
                    ' sent. The send result is not tested.
                    Dim CodB As String = BIO_CodigoBarra(PedNum, "y")
                    If CodB <> "" Then
                        re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(CodB)
                    End If
                End If
            End If

            'Descuento
            If prdes > 0 Then
                ' Only a positive prdes is sent, formatted with two decimals, so 10 becomes
                ' "GP-*10.00". Zero or negative values skip the step.
                Dim DescStr As String = Format(prdes, "0.00")
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("GP-*" & DescStr)
                Thread.Sleep(50)
                If re = False Then
                    BIO_CancelTR()
                    Tas_Legal1125 = False
                    Exit Function
                End If
            End If
            'Recargo
            If prRec > 0 Then
                'armar el recargo
                Dim RecStr As String = Format(prRec, "0.00")
                ' Same rule as the discount: a positive prRec of 2.5 is sent as "GP+*2.50".
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("GP+*" & RecStr)
                Thread.Sleep(50)
                If re = False Then
                    BIO_CancelTR()
                    Tas_Legal1125 = False
                    Exit Function
                End If
            End If

            Dim DescripPago As String = "CONTADO"
            If Cond_pago Then
                ' "CREDITO,Vence: " takes 15 characters, leaving at most 25 for FechaVence.
                DescripPago = Left("CREDITO,Vence: " & FechaVence, longit)
            End If

            ' Footer lines are numbered from "i01" again, separately from the header's Lineas
            ' counter.
            Dim Opins As Int16 = 0

            'descripcion
            Opins += 1
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(DescripPago, longit))

            'Transporte

            If Transporte.Length > 1 Then
                Opins += 1
                ' Transporte and CajasBul are printed only when they have at least two characters.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(Transporte, longit))
            End If

            'Cajas
            If CajasBul.Length > 1 Then
                Opins += 1
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(CajasBul, longit))
            End If

            'Mensaje adicional
            If mensajeNuevo.Length > 2 Then
                Opins += 1
                ' The extra message needs at least three characters and is printed upper-cased,
                ' cut to 40.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(mensajeNuevo.ToUpper, longit))
            End If

            ' Ahora se imprimen los totales pagados por el cliente
            If Cond_pago Then
                'Credito
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("109")
                ' Credit sales send "109" without any amounts; cash sales pass the paid amounts to
                ' BIO_MediosdePagos. Either way a False result cancels the document.
                Thread.Sleep(200)
            Else
                'Efectivo
                re = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Thread.Sleep(200)
            End If
            If re = False Then
                BIO_CancelTR()
                Tas_Legal1125 = False
                Exit Function
            End If

            ' PFNerror may have been set by any call since the item stage. The port is closed only
            ' when it is still False.
            If PFNerror = False Then 'Cierre de la Factura
                BIO_Closeport()
                Tas_Legal1125 = True
            Else
                ' On error the transaction is cancelled only if BIO_GetReadStatus reports True.
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Tas_Legal1125 = False
            End If

        Catch ex As Exception
            ' Any exception inside the Try ends up here. PFNerror is left True, and this function
            ' never clears it.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas_Legal1125 = False
        End Try
    End Function
    ''' <summary>
    ''' Prints a credit note using the same sequence as Tas_Legal1125, with these differences. The
    ''' customer header is always sent, with "No Aplica" placeholders. nota1, nota2 and the printer
    ''' serial are sent as extra header fields. Only one address line is printed, rows get no
    ''' grouping ID, and the footer carries the order number instead of transport and package lines.
    ''' </summary>
    Friend Function Tas_LegNotaCr1125(ByVal det_Pago As String, Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String _
                             , Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim Tgrd As DataGridView = DirectCast(Obji, DataGridView)

        Dim PrUni As Double
        Dim MontoT As Double
        Dim MiTasa As Char

        Dim vis As Integer = 118
        Dim FomFi As String = "C+"   'C para Nota de creditos

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If

        BIO_Checkflagf21()   'Para verificar que no esten sin definir
        Thread.Sleep(100)

        If PFNerror Then 'Chequeamos que el estado de la impresora es la correcta
            BIO_CancelTR()
            Tas_LegNotaCr1125 = False
            Exit Function
        End If

        Try
            'Galileo
            Dim longit As Integer = 40
            Dim re As Boolean
            Dim Lineas As Int16 = 0

            ' Because "" also matches Nothing here, both a missing and an empty name or ID print
            ' "No Aplica", so the header is never skipped.
            If clinti = "" Then
                clinti = "No Aplica"
            End If

            If cii = "" Then
                cii = "No Aplica"
            End If

            'Datos del contribuyente
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iR*" & Left(cii, 30))
            If re = False Then
                BIO_CancelTR()
                Tas_LegNotaCr1125 = False
                Exit Function
            End If
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iS*" & Left(clinti, longit - 13))
            If re = False Then
                BIO_CancelTR()
                Tas_LegNotaCr1125 = False
                Exit Function
            End If
            If clinti.Length > longit - 13 Then re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i00" & Mid(UCase(clinti), longit - 13 + 1, longit))

            'serial de la impresora
            If serialprt1 = "" Then serialprt1 = "N/A"
            ' A failed send of nota1, nota2 or the serial only sets PFNerror. The document is
            ' cancelled at the PFNerror check after the address and phone lines have been sent.
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iF*" & Left(nota1, 15))
            If Not re Then
                PFNerror = True
            End If

            ' Sends the first 6 and last 2 characters of nota2. "1234567890" becomes "12345690",
            ' and an 8-character value such as "12345678" is sent unchanged.
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not re Then
                PFNerror = True
            End If

            ' An empty serialprt1 was replaced by "N/A" on the line above; longer serials are cut
            ' to 32 characters.
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("iI*" & Left(serialprt1, 32))
            If Not re Then
                PFNerror = True
            End If

            If diri <> Nothing Then
                Lineas += 1
                ' Unlike the invoice, the address gets one line only; characters past 40 are not
                ' printed.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Lineas, "00") & Left(diri, longit))
            End If
            If tili <> Nothing Then
                Lineas += 1
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Lineas, "00") & Left("Tlf: " & tili, longit))
            End If

            Thread.Sleep(50)
            If PFNerror Then  'Envio de la descripcion comercial

                BIO_CancelTR()
                Tas_LegNotaCr1125 = False
                Exit Function
            End If

            Dim itt As Integer

            For itt = 0 To Tgrd.Rows.Count - 1

                ' Same tax-name mapping as in the invoice, including the fallback to "0".
                If Tgrd.Item(5, itt).Value = DevTaxNameSTR(0) Then
                    MiTasa = "0"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(1) Then
                    MiTasa = "1"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(2) Then
                    MiTasa = "2"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(3) Then
                    MiTasa = "3"
                ElseIf Tgrd.Item(5, itt).Value = DevTaxNameSTR(5) Then
                    MiTasa = "4"
                Else
                    MiTasa = "0"
                End If

                PrUni = CDbl(Tgrd.Item(3, itt).Value)
                MontoT = PrUni * CDbl(Tgrd.Item(0, itt).Value)

                'Descipcion 
                Dim ess As String = Tgrd.Item(2, itt).Value
                If Fis1 Then
                    ess = "|" & Tgrd.Item(1, itt).Value.ToString & "|" & Tgrd.Item(2, itt).Value
                End If

                If CDbl(Tgrd.Item(0, itt).Value) <= 0 Then
                    'comentario general o instrucciones de retencion
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("@" & Left(ess, vis))
                Else
                    'articulos
                    Dim PreciStr As String = Format(PrUni, "0.00")
                    Dim CantStr As String = Format(CDbl(Tgrd.Item(0, itt).Value), "0.000")
                    ' Same command layout as the invoice with "C+" in place of "F+", for example
                    ' "GC+112.50||3.000||Pan".
                    Dim com1 As String = "G" & FomFi & CStr(MiTasa) & PreciStr & "||" & CantStr & "||" & Left(ReemP(ess), vis)
                    Dim VC As Integer = 0
                    ' Same retry as the invoice: up to 15 passes with 60 ms pauses before giving
                    ' up.
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(com1)
                    Do
                        Thread.Sleep(60)
                        VC += 1
                        If re = False Then re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(com1)
                    Loop Until re = True Or VC = 15
                    ' As in the invoice, the failed row's amount is kept in TotalWorkBs before
                    ' cancelling.
                    If VC = 15 And re = False Then
                        TotalWorkBs = MontoT
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Tas_LegNotaCr1125 = False
                        Exit Function
                    End If

                End If

                If Fis3 And ess.Length > vis Then
                    re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("@" & Mid(ess, vis + 1, vis))
                End If
            Next

            ' The subtotal is sent only after every row has been handled, whether as an item or as
            ' a comment line.
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("3")    'Retorna al Estado 2 ejecutado subtotal de factura
            Thread.Sleep(100)
            If re = False Then
                BIO_CancelTR()
                Tas_LegNotaCr1125 = False
                Exit Function
            End If

            'Codigo de Barra
            If Fis5 Then
                If SIcodigobarra = True Then
                    ' The bar code uses PedNum the same way as in the invoice.
                    Dim CodB As String = BIO_CodigoBarra(PedNum, "y")
                    If CodB <> "" Then
                        re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd(CodB)
                    End If
                End If
            End If

            'Descuento
            If prdes > 0 Then
                Dim DescStr As String = Format(prdes, "0.00")
                ' Discount and surcharge follow the same positive-only, two-decimal rule as in the
                ' invoice.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("GP-*" & DescStr)
                Thread.Sleep(50)
                If re = False Then
                    BIO_CancelTR()
                    Tas_LegNotaCr1125 = False
                    Exit Function
                End If
            End If
            'Recargo
            If prRec > 0 Then
                'armar el recargo
                Dim RecStr As String = Format(prRec, "0.00")
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("GP+*" & RecStr)
                Thread.Sleep(50)
                If re = False Then
                    BIO_CancelTR()
                    Tas_LegNotaCr1125 = False
                    Exit Function
                End If
            End If

            Dim DescripPago As String = "CONTADO"
            If Cond_pago Then
                DescripPago = Left("CREDITO,Vence: " & FechaVence, longit)
            End If

            Dim Opins As Int16 = 0

            Dim infoelq As String = ""
            ' Example: PedNum 1542 on credit gives "Pedido: 1542 CREDITO,Vence: " followed by the
            ' due date, cut to 40 characters in total, so long dates are truncated.
            infoelq = "Pedido: " & PedNum & " " & DescripPago & " "
            'descripcion
            Opins += 1
            re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(infoelq, longit))

            'Mensaje adicional
            If mensajeNuevo.Length > 2 Then
                Opins += 1
                ' The extra message takes the next number, i02, when present.
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("i" & Format(Opins, "00") & Left(mensajeNuevo.ToUpper, longit))
            End If

            ' Ahora se imprimen los totales pagados por el cliente
            If Cond_pago Then
                'Credito
                re = DirectCast(Impr_thfka, TfhkaCommon).SendCmd("109")
                ' Same payment branch as the invoice: credit sends "109" and cash goes through
                ' BIO_MediosdePagos.
                Thread.Sleep(200)
            Else
                'Efectivo
                re = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Thread.Sleep(200)
            End If
            If re = False Then
                BIO_CancelTR()
                Tas_LegNotaCr1125 = False
                Exit Function
            End If

            ' The port is closed only when no stage set PFNerror, including the three note and
            ' serial sends above.
            If PFNerror = False Then 'Cierre de la Factura
                BIO_Closeport()
                Tas_LegNotaCr1125 = True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Tas_LegNotaCr1125 = False
            End If

        Catch ex As Exception
            ' Same handling as the invoice: any exception cancels the document and leaves PFNerror
            ' True.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas_LegNotaCr1125 = False
        End Try
    End Function
#End Region


End Class

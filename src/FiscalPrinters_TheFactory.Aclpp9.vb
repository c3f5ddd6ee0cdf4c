' Builds fiscal documents on a printer by sending text commands through Impr_thfka.SendCmd:
' ACLPP9_Legal prints an invoice and ACLPP9_LegNotaCr a credit note, both taken from the rows of a
' DataGridView. Both follow the same order: check the printer, send the header lines, send one
' command per grid row, send "3", then the optional barcode, the global discount and surcharge,
' the closing message, the payments and, when VlFlag50 is 1, "199". The shared PFNerror flag
' carries failure between steps and decides the result. Most failures call BIO_CancelTR and return
' False, while success closes the port with BIO_Closeport. Fis1, Fis3, Fis5, SIcodigobarra,
' VlFlag50, DevTaxNameSTR and TotalWorkBs are shared class state that both functions read or set.
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when every checked command was accepted and PFNerror is still False at the
    ''' end. The grid columns it reads are 0 (quantity), 1, 2 (description), 3 (unit price) and 5
    ''' (tax name).
    ''' </summary>
    Friend Function ACLPP9_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                            ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                            ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                            ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                            ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                            ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                            ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal Ogrupo As Boolean, ByVal NmontoIGTF As Double) As Boolean
        ' Running number of the "iNN" header lines, so each extra line gets the next two-digit
        ' slot.
        Dim Pasos As Short
        Dim Pasos2 As Short
        Dim Ifila As Integer
        Dim iPrecio As Double
        Dim total As Double
        Dim Binr As Char
        Dim resp As Boolean
        ' Maximum description characters sent in one item or text command; longer descriptions are
        ' cut here.
        Dim instPrin As Integer = 120
        ' Prefix placed after "G" in every item command; the credit note uses "C+" in its place.
        Dim Fpagos As String = "F+"

        Dim Dg As DataGridView
        ' This cast sits outside the Try block, so an Obji that is not a DataGridView throws to
        ' the caller instead of reaching the Catch below.
        Dg = DirectCast(Obji, DataGridView)

        '---instruccion para el pop para Tanques de impresoras Bio
        BIO_Iniciopts()

        ' The abort test below reads PFNerror as it stands after these start-up calls. No command
        ' has been sent yet, so cancelling there leaves nothing half printed.
        If BIO_GetReadStatus() = True Then PFNerror = True

        '----------------------Verifica si hay error al abrir el puerto ----------------
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            '-----------Se verifica si existe error o si se conecto la impresora
            BIO_CancelTR()
            ACLPP9_Legal = False
            Exit Function
        End If
        Try

            ' Width of each header line; longer text is cut or split into 48-character pieces.
            Dim DImp As Integer = 48

            ' In VB a String compared with Nothing also matches "", so the whole customer block,
            ' including address and phone, is skipped unless both name and ID are non-empty.
            If clinti <> Nothing And cii <> Nothing Then
                resp = Impr_thfka.SendCmd("iR*" & Left(cii, 30)) 'se manda el Rif o CI
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
                resp = Impr_thfka.SendCmd("iS*" & Left(clinti, 34)) 'se manda el nombre del cliente
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
                '------------Si el nombre es mayor de 34 caracteres envia una linea mas
                If clinti.Length > 34 Then
                    ' Sends name characters 35 to 82 as slot "00" without advancing Pasos, so the
                    ' address still starts at "i01".
                    resp = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), 35, DImp))
                End If
                '------------Si existe Dirección se envia 
                If diri <> Nothing Then
                    ' Example: a 60-character address goes out as "i01" with characters 1–48, then
                    ' "i02" with characters 49–60.
                    Pasos += 1
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(diri, DImp))
                    If diri.Length > DImp Then
                        Pasos += 1
                        resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Mid(diri, DImp + 1, DImp))
                    End If

                End If

                If tili <> Nothing Then
                    Pasos += 1
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left("Tlf: " & tili, DImp))
                End If
            End If


            ' These three fields are read with .Length outside the Nothing checks. A Nothing value
            ' throws, and the Catch then cancels the document.
            If Transporte.Length > 1 Then
                Pasos += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(Transporte, DImp))
            End If

            If CajasBul.Length > 1 Then
                Pasos += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(CajasBul, DImp))
            End If

            If vendedor.Length > 2 Then
                Pasos += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(vendedor, DImp))
            End If


            '------------Tipo de Venta
            If Pasos < 9 Then
                ' This is reached only while fewer than nine header slots are used. With Pasos at
                ' 3, the sale type goes out as "i04" and the message as "i05".
                Pasos += 1
                If Cond_pago = True Then
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left("VENTA A CREDITO,Vence: " & FechaVence, DImp))
                Else
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left("VENTA DE CONTADO", DImp))
                End If
                '------------Se manda el mensaje logo
                If mensajeNuevo.Length > 2 Then
                    Pasos += 1
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(mensajeNuevo, DImp))
                End If
            End If

            '----------------------------------------------
            '----------------------SE MANDAN LOS ITEMS AL PRINT-----------------------
            Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            For Ifila = 0 To Dg.Rows.Count - 1
                ' Maps the row's tax name to a one-digit rate code. DevTaxNameSTR(5) gives "4",
                ' index 4 is not tested, and any unmatched name falls back to "0".
                If Dg.Item(5, Ifila).Value = DevTaxNameSTR(0) Then
                    Binr = "0"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(1) Then
                    Binr = "1"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(2) Then
                    Binr = "2"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(3) Then
                    Binr = "3"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(5) Then
                    Binr = "4"
                Else
                    Binr = "0"
                End If

                ' The price is read from column 3 and the quantity from column 0. Their product is
                ' kept only for TotalWorkBs if the item is refused.
                iPrecio = CType(Dg.Item(3, Ifila).Value, Double)

                total = CDbl(iPrecio * CDbl(Dg.Item(0, Ifila).Value))
                Dim DesStr As String = Dg.Item(2, Ifila).Value


                ' With Fis1 on, column 1 is wrapped in bars ahead of the description, e.g. "A1"
                ' and "PAN" give "|A1|PAN".
                If Fis1 = True Then
                    DesStr = "|" + Dg.Item(1, Ifila).Value.ToString + "|" & Dg.Item(2, Ifila).Value
                End If

                ' A row with zero or negative quantity is printed as a plain "@" text line with no
                ' price, and its refusal is not checked.
                If CDbl(Dg.Item(0, Ifila).Value) <= 0 Then
                    '--------------Se manda a Imprimir la decripcion-----------------------------
                    resp = Impr_thfka.SendCmd("@" & Left(DesStr, instPrin))
                Else
                    ' Example voucher: rate "1", price 12.5, quantity 2 and description "PAN" give
                    ' "GF+112.50||2.000||PAN". The decimal separator follows the current culture.
                    Dim STprecio As String = Format(iPrecio, "0.00")
                    Dim stCantidad As String = Format(CDbl(Dg.Item(0, Ifila).Value), "0.000")

                    '-------------------------ARMANDO EL VOUCHER PARA EL PRECIO------------
                    Dim Voucher = "G" & Fpagos & Binr & STprecio & "||" & stCantidad + "||" & Left(ReemP(DesStr), instPrin)
                    Dim i = 0
                    resp = Impr_thfka.SendCmd(Voucher)

                    ' A refused item is sent again after each 60 ms pause, up to 15 times, and
                    ' then the transaction is cancelled below.
                    Do
                        Thread.Sleep(60)
                        i = i + 1
                        If resp = False Then resp = Impr_thfka.SendCmd(Voucher)
                    Loop Until resp = True Or i = 15
                    If i = 15 And resp = False Then
                        ' Leaves the refused line's total in the shared TotalWorkBs before the
                        ' document is cancelled.
                        TotalWorkBs = total

                        BIO_GetReadStatus()
                        '-------------Cierra el puerto-------------------------
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' With Fis3 on, a description longer than 120 characters gets one more "@" line
                ' holding characters 121–240. This applies to text-only rows as well.
                If (Fis3 And DesStr.Length > instPrin) Then
                    resp = Impr_thfka.SendCmd("@" & Mid(DesStr, instPrin + 1, instPrin))
                End If
            Next
            ' "3" is sent once after all rows. Only its result, not the earlier header lines,
            ' decides whether printing goes on.
            resp = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)
            '-------------Se verifica que se envio correctamente
            If resp = False Then

                BIO_CancelTR()
                Return False
            End If

            ' The barcode is built from PedNum and sent only when both flags are on and
            ' BIO_CodigoBarra returns a non-empty command.
            If Fis5 Then
                If SIcodigobarra Then
                    Dim bp As String = BIO_CodigoBarra(PedNum, "y")
                    If bp <> "" Then
                        resp = Impr_thfka.SendCmd(bp)
                    End If
                End If
            End If

            '------------Se mandan los Descuentos Globales---------------------------------------
            Dim Des As Double = prdes
            ' Only a positive amount is sent, e.g. 5 becomes "GP-*5.00". A refusal cancels the
            ' whole document.
            If prdes > 0 Then
                Dim STprecioD As String = Format(Des, "0.00")
                resp = Impr_thfka.SendCmd("GP-*" + STprecioD)
                Thread.Sleep(50)

                If resp = False Then

                    BIO_CancelTR()
                    Return False
                End If
            End If

            '------------Se mandan los Recargos Globales---------------------------------------
            Dim Rec As Double = prRec
            ' Same rule as the discount, with "GP+*"; e.g. 2.5 becomes "GP+*2.50".
            If prRec > 0 Then
                Dim STprecioR As String = Format(Rec, "0.00")
                resp = Impr_thfka.SendCmd("GP+*" + STprecioR)
                Thread.Sleep(50)
                If resp = False Then

                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Pasos2 starts at zero, so this message always goes out as "i01" after the totals,
            ' separate from the header numbering. It can print the same text already placed in the
            ' header.
            If mensajeNuevo.Length > 2 Then
                Pasos2 += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos2, "00") & Left(mensajeNuevo, DImp))
            End If
            '----------Se inicia el proceso de los pagos 
            '---- det_Pago--
            'Efectivo=0 ,
            'ch_MonedaE.Chevrons = 1 ,
            'ch_Cheque1.Chevrons = 2 ,
            'TarjetaCredito = 3 ,
            'Tarjeta = 2


            If Cond_pago = True Then
                ' A credit sale with an IGTF amount still goes through BIO_MediosdePagos. A credit
                ' sale without one sends "109" instead, and a cash sale always uses
                ' BIO_MediosdePagos.
                If NmontoIGTF > 0 Then
                    resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    resp = Impr_thfka.SendCmd("109") 'SI NO HAY PAGO SE MANDA 109
                    Thread.Sleep(50)
                End If

            Else
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If


            '-------------------
            If resp = False Then PFNerror = True
            ' When VlFlag50 is not 1, resp keeps the payment step's result for the check below.
            If VlFlag50 = 1 Then
                'Cierre y Validar el Documento (subtotal + forma de pago)
                resp = Impr_thfka.SendCmd("199")
            End If


            ' A refused payment command or "199" sets PFNerror, which decides the result.
            If resp = False Then PFNerror = True
            ' On success the port is only closed, not cancelled; any earlier PFNerror, including
            ' from this run, skips this branch.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            End If

            '-------------Si el Peersonal1 queda en estado 1 se cancela la transaccion 
            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            End If

            ' Reached when a late step failed; the document is cancelled only if BIO_GetReadStatus
            ' reports it still open.
            Return False

        Catch ex As Exception
            ' Any exception inside the Try shows this message, cancels the document and sets
            ' PFNerror so later code sees the failure.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            '----------------Cancela la Transaccion
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Same flow as ACLPP9_Legal with credit-note changes: the customer is always sent, with "No
    ''' Aplica" filling empty values; invoice number, printer serial and date are sent; and
    ''' transport, boxes, seller and sale type are not. serialprt1 takes the place of Ogrupo.
    ''' </summary>
    Friend Function ACLPP9_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                           ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                           ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                           ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                           ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                           ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                           ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim Pasos As Short
        Dim Pasos2 As Short
        Dim Ifila As Integer
        Dim iPrecio As Double
        Dim total As Double
        Dim Binr As Char
        Dim resp As Boolean
        Dim instPrin As Integer = 120
        ' Credit-note item prefix; it is the only difference in the item command from the invoice.
        Dim Fpagos As String = "C+"

        Dim Dg As DataGridView
        Dg = DirectCast(Obji, DataGridView)

        '---instruccion para el pop para Tanques de impresoras Bio
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then PFNerror = True

        '----------------------Verifica si hay error al abrir el puerto ----------------
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            '-----------Se verifica si existe error o si se conecto la impresora
            BIO_CancelTR()
            ACLPP9_LegNotaCr = False
            Exit Function
        End If
        Try

            Dim DImp As Integer = 48
            ' Empty name or ID is replaced, so both lines are always sent. Unlike the invoice, the
            ' name goes before the ID.
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If
            ' A refused name or ID cancels at once. The next three lines only set PFNerror, which
            ' is checked after the address and phone are sent.
            resp = Impr_thfka.SendCmd("iS*" & Left(clinti, 34))
            If resp = False Then

                BIO_CancelTR()
                Return False
            End If

            resp = Impr_thfka.SendCmd("iR*" & Left(cii, 30)) 'se manda el Rif
            If resp = False Then

                BIO_CancelTR()
                Return False
            End If

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If

            ' At most 15 characters of nota1 are sent; an empty serial was already replaced with
            ' "No Aplica".
            resp = Impr_thfka.SendCmd("iF*" & Left(nota1, 15)) 'se manda Número de Factura
            If resp = False Then
                PFNerror = True
            End If

            resp = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32)) 'se manda Numero de Serial de Impresora
            If resp = False Then
                PFNerror = True
            End If

            ' Joins the first six and last two characters of nota2, e.g. "ABCDEFGHIJ" becomes
            ' "ABCDEFIJ".
            resp = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2)) 'se manda Fecha y Hora
            If resp = False Then
                PFNerror = True
            End If

            '------------Si existe Dirección se envia 
            If diri <> Nothing Then
                ' Pasos starts at zero here, so the address takes "i01" and "i02" and the phone
                ' takes the next slot, as in the invoice.
                Pasos += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left(diri, DImp))
                If diri.Length > DImp Then
                    Pasos += 1
                    resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Mid(diri, DImp + 1, DImp))
                End If
            End If

            If tili <> Nothing Then
                Pasos += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos, "00") & Left("Tlf: " & tili, DImp))
            End If



            '----------------------------------------------
            '----------------------SE MANDAN LOS ITEMS AL PRINT-----------------------
            Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            ' Row handling matches the invoice: tax name to rate code, a text-only line for zero
            ' quantity, priced lines retried, and the Fis3 continuation.
            For Ifila = 0 To Dg.Rows.Count - 1
                If Dg.Item(5, Ifila).Value = DevTaxNameSTR(0) Then
                    Binr = "0"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(1) Then
                    Binr = "1"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(2) Then
                    Binr = "2"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(3) Then
                    Binr = "3"
                ElseIf Dg.Item(5, Ifila).Value = DevTaxNameSTR(5) Then
                    Binr = "4"
                Else
                    Binr = "0"
                End If

                iPrecio = CType(Dg.Item(3, Ifila).Value, Double)

                ' This product is only used to set TotalWorkBs when the line is finally refused.
                total = CDbl(iPrecio * CDbl(Dg.Item(0, Ifila).Value))
                Dim DesStr As String = Dg.Item(2, Ifila).Value

                If Fis1 = True Then
                    DesStr = "|" + Dg.Item(1, Ifila).Value.ToString + "|" & Dg.Item(2, Ifila).Value
                End If

                If CDbl(Dg.Item(0, Ifila).Value) <= 0 Then
                    '--------------Se manda a Imprimir la decripcion-----------------------------
                    resp = Impr_thfka.SendCmd("@" & Left(DesStr, instPrin))
                Else
                    Dim STprecio As String = Format(iPrecio, "0.00")
                    Dim stCantidad As String = Format(CDbl(Dg.Item(0, Ifila).Value), "0.000")

                    '-------------------------ARMANDO EL VOUCHER PARA EL PRECIO------------
                    Dim Voucher = "G" & Fpagos & Binr & STprecio & "||" & stCantidad + "||" & Left(ReemP(DesStr), instPrin)
                    Dim i = 0
                    resp = Impr_thfka.SendCmd(Voucher)

                    ' Even an accepted first send waits one 60 ms pause before the loop exits.
                    ' Counting the first send, at most 16 attempts are made.
                    Do
                        Thread.Sleep(60)
                        i = i + 1
                        If resp = False Then resp = Impr_thfka.SendCmd(Voucher)
                    Loop Until resp = True Or i = 15
                    ' The document fails only if the fifteenth pass still has resp False; a send
                    ' accepted on that pass lets the row through.
                    If i = 15 And resp = False Then
                        TotalWorkBs = total

                        BIO_GetReadStatus()
                        '-------------Cierra el puerto-------------------------
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                If (Fis3 And DesStr.Length > instPrin) Then
                    resp = Impr_thfka.SendCmd("@" & Mid(DesStr, instPrin + 1, instPrin))
                End If
            Next
            ' As in the invoice, a refused "3" cancels the document before any totals or payments
            ' are sent.
            resp = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)
            '-------------Se verifica que se envio correctamente
            If resp = False Then

                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra Then
                    Dim bp As String = BIO_CodigoBarra(PedNum, "y")
                    If bp <> "" Then
                        resp = Impr_thfka.SendCmd(bp)
                    End If
                End If
            End If

            '------------Se mandan los Descuentos Globales---------------------------------------
            Dim Des As Double = prdes
            If prdes > 0 Then
                Dim STprecioD As String = Format(Des, "0.00")
                resp = Impr_thfka.SendCmd("GP-*" + STprecioD)
                Thread.Sleep(50)
                If resp = False Then

                    BIO_CancelTR()
                    Return False
                End If
            End If

            '------------Se mandan los Recargos Globales---------------------------------------
            Dim Rec As Double = prRec
            If prRec > 0 Then
                Dim STprecioR As String = Format(Rec, "0.00")
                resp = Impr_thfka.SendCmd("GP+*" + STprecioR)
                Thread.Sleep(50)
                If resp = False Then

                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Pasos2 starts at zero, so this is always slot "i01", independent of the header
            ' count.
            If mensajeNuevo.Length > 2 Then
                Pasos2 += 1
                resp = Impr_thfka.SendCmd("i" & Format(Pasos2, "00") & Left(mensajeNuevo, DImp))
            End If
            '----------Se inicia el proceso de los pagos 
            '---- det_Pago--
            'Efectivo=0 ,
            'ch_MonedaE.Chevrons = 1 ,
            'ch_Cheque1.Chevrons = 2 ,
            'TarjetaCredito = 3 ,
            'Tarjeta = 2

            If Cond_pago = True Then
                ' Payment routing is the same as the invoice: "109" only for a credit note with no
                ' IGTF amount.
                If NmontoIGTF > 0 Then
                    resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    resp = Impr_thfka.SendCmd("109") 'SI NO HAY PAGO SE MANDA 109
                    Thread.Sleep(50)
                End If
            Else
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If

            '-------------------

            If resp = False Then PFNerror = True
            If VlFlag50 = 1 Then
                'Cierre y Validar el Documento (subtotal + forma de pago)
                resp = Impr_thfka.SendCmd("199")
            End If

            If resp = False Then PFNerror = True
            ' PFNerror may already be True from the invoice-number, serial or date commands, which
            ' then sends this document to the failure path.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            End If

            '-------------Si el Peersonal1 queda en estado 1 se cancela la transaccion 
            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            End If

            Return False

        Catch ex As Exception
            ' Same recovery as the invoice: message, cancel, PFNerror set, False returned.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            '----------------Cancela la Transaccion
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

End Class

' Sends invoices and credit notes to a fiscal printer one command at a time through
' Impr_thfka.SendCmd, reading the items from a DataGridView that is passed in as Object. Both
' functions run the same sequence: BIO_ preparation and a status check, the customer header, one
' command per grid row, the subtotal, an optional barcode, a discount and a surcharge, footer
' lines, payment and an optional closing command. They share the module-level PFNerror flag and
' the Fis1, Fis3, Fis5, Fis8, SIcodigobarra and VlFlag50 settings, which switch optional lines on
' or off. Every early return calls BIO_CancelTR before returning False. The final failure branch
' cancels only when BIO_GetReadStatus returns True, and a finished document ends with
' BIO_Closeport and True.
Imports System.Windows.Forms
Imports Colegios.ModMain
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Prints an invoice. It returns True only when PFNerror is still unset after the document is
    ''' closed. On a pending printer error, a failed send of the customer ID, name, an item or the
    ''' subtotal, or an exception, it cancels the document and returns False.
    ''' </summary>
    Friend Function Pantum_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                 ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                 ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, _
                                 ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                 ByVal nota1 As String, ByVal nota2 As String,
                                 ByVal Ogrupo As Boolean, ByVal NmontoIGTF As Double) As Boolean
        ' The grid columns used are 0 (multiplied by the price and formatted as a quantity), 1
        ' (code), 2 (description), 3 (price) and 5 (tax name), plus 14, 16 and 17 when Ogrupo is
        ' set. Obji must hold a DataGridView or the cast throws before the Try block.
        Dim i As DataGridView = CType(Obji, DataGridView)
        Dim Rw As Integer, ss As Short
        Dim MontoItem As Double
        Dim PrecioItem As Double
        Dim x As Integer, y As String, soloval As Char, p As String, DConcepto As String
        Dim resp As Boolean
        Dim ContaItem As Short
        ' x caps each description piece at 127 characters. y is the fixed part of the item command
        ' that separates this invoice from the credit note, which uses "C+".
        x = 127
        y = "F+"
        Dim NRen As Integer

        ' The preparation order is fixed: start, read status, Checkflagf21, then a 100 ms pause
        ' before PFNerror is checked. Neither function resets PFNerror to False, so a True value
        ' left from an earlier document cancels this one here.
        BIO_Iniciopts()

        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try

            ''Cliente e Items

            NRen = 40
            ' For strings, VB's <> Nothing is also False for "". An empty ID or name therefore
            ' skips the whole customer block, including the address and phone.
            If clinti <> Nothing And cii <> Nothing Then
                resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(82)) & CStr(Chr(42)) & Strings.Left(cii, 30)) ''Envio 30 numeros de la Cedula o RIF del cliente
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
                resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(83)) & CStr(Chr(42)) & Strings.Left(clinti, NRen - 13)) ''Envio 27 letras del nombre del cliente
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Names longer than 27 characters continue on a second line from character 28. For
                ' example, a 35-character name sends 27 characters here and then characters 28 to
                ' 35, in upper case.
                If clinti.Length > NRen - 13 Then
                    resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(48)) & CStr(Chr(48)) & Mid(UCase(clinti), NRen - 13 + 1, NRen))
                End If
                ' ss starts at 0, so the header lines are numbered 01, 02 and so on. An address
                ' gets up to two 40-character lines. For example, a 95-character address sends
                ' characters 1–40 and 41–80, and the rest is dropped.
                If diri <> Nothing Then
                    ss = ss + 1S
                    resp = Impr_thfka.SendCmd("i" & Format(ss, "00") & Strings.Left(diri, NRen))
                    If diri.Length > NRen Then
                        ss = ss + 1S
                        resp = Impr_thfka.SendCmd("i" & Format(ss, "00") & Mid(diri, NRen + 1, NRen))
                    End If
                End If
                If tili <> Nothing Then
                    ss = ss + 1S
                    resp = Impr_thfka.SendCmd("i" & Format(ss, "00") & Strings.Left("Tlf: " & tili, NRen))
                End If
            End If

            ' Results from the second name line, the address and the phone are not checked. Only a
            ' PFNerror already set elsewhere stops the document at this point.
            Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' Each row becomes exactly one printer line, either a priced item or a text-only line,
            ' plus an optional continuation line.
            For Rw = 0 To i.Rows.Count - 1
                ''Indicador IVA

                If i.Item(5, Rw).Value = DevTaxNameSTR(0) Then
                    soloval = CStr(0)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(1) Then
                    soloval = CStr(1)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(2) Then
                    soloval = CStr(2)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(3) Then
                    soloval = CStr(3)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(5) Then
                    soloval = CStr(4)
                Else
                    soloval = CStr(0)
                End If

                ''Monto x Items
                PrecioItem = CDbl(i.Item(3, Rw).Value)
                ' MontoItem is used only to fill TotalWorkBs when an item is finally refused. For
                ' example, a price of 12.5 and a quantity of 2 give 25.
                MontoItem = CDbl(PrecioItem * CDbl(i.Item(0, Rw).Value))

                ''Descripcion del Item
                Dim FmGrupo As String = ""
                'DESCRIPCION COMPLETA
                If Ogrupo = True Then
                    ' With Ogrupo set, the group text is appended to the description before any
                    ' truncation. It can therefore push the description past 127 characters and
                    ' into the Fis3 continuation.
                    FmGrupo = " ID (" & i.Item(14, Rw).Value & ") " & i(16, Rw).Value & " " & i(17, Rw).Value
                End If
                DConcepto = i.Item(2, Rw).Value & FmGrupo
                ''Codigo de Producto (?)
                If Fis1 = True Then DConcepto = "|" & i.Item(1, Rw).Value.ToString & "|" & i.Item(2, Rw).Value & FmGrupo

                ' Rows with a quantity of zero or less are printed as a text line with the Chr(64)
                ' prefix, carry no price, and their send result is not checked.
                If CDbl(i.Item(0, Rw).Value) <= 0 Then
                    resp = Impr_thfka.SendCmd(CStr(Chr(64)) & Left(DConcepto, x))
                Else
                    ''Obtención del Precio y Cantidad
                    p = Format(PrecioItem, "0.00")
                    ' Price and quantity are written with fixed decimals. For example, 12.5 and 2
                    ' become "12.50" and "2.000", separated by pairs of Chr(124) characters. The
                    ' description passes through ReemP before it is cut to 127 characters.
                    Dim p1 = Format(CDbl(i.Item(0, Rw).Value), "0.000")
                    ''Armado del comando de precio
                    Dim comando = CStr(Chr(71)) & CStr(y) & CStr(soloval) & p & CStr(Chr(124)) & CStr(Chr(124)) & _
                    p1 & CStr(Chr(124)) & CStr(Chr(124)) & Left(ReemP(DConcepto), x) ''**
                    ''Envio del comando de precio
                    Dim Progreso As Integer = 0
                    resp = Impr_thfka.SendCmd(comando) 'PAntum OK

                    ' A refused item is sent again after each 60 ms pause, up to 15 times (about
                    ' 0.9 s).
                    Do
                        ' The loop always pauses at least once, so even an item accepted on the
                        ' first send costs 60 ms. The resend made on the 15th pass is still
                        ' checked by the Until, so success on that try continues normally.
                        Thread.Sleep(60)
                        Progreso += 1
                        If resp = False Then resp = Impr_thfka.SendCmd(comando)
                    Loop Until resp = True Or Progreso = 15
                    ' After this cancel the document is abandoned and False is returned.
                    If Progreso = 15 And resp = False Then
                        TotalWorkBs = MontoItem
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3, characters 128 to 254 of the description go out as a separate text
                ' line. Anything beyond that is not printed.
                If Fis3 = True And DConcepto.Length > x Then
                    resp = Impr_thfka.SendCmd(CStr(Chr(64)) & Mid(DConcepto, x + 1, x))
                End If
            Next Rw

            ''Sub Total
            resp = Impr_thfka.SendCmd(CStr(Chr(51)))
            ' The subtotal is the last step that aborts directly. From the barcode on, only the
            ' discount and surcharge sends return early.
            Thread.Sleep(100)
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If

            ' The barcode needs both Fis5 and SIcodigobarra, and it is skipped when
            ' BIO_CodigoBarra returns an empty string. Its send result is not checked.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CB As String = BIO_CodigoBarra(PedNum, "y")
                    If CB <> "" Then
                        resp = Impr_thfka.SendCmd(CB)
                    End If
                End If
            End If

            ''Descuento o Recargo por Pie de Factura
            If prdes > 0 Then
                ' The discount and surcharge commands differ only in the Chr(45) or Chr(43) sign
                ' character. The value is formatted with two decimals, so 5 becomes "5.00". A
                ' value of zero or less sends nothing.
                Dim prxdes As String = Format(prdes, "0.00")
                resp = Impr_thfka.SendCmd(CStr(Chr(71)) & CStr(Chr(80)) & CStr(Chr(45)) & CStr(Chr(42)) & prxdes)
                Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim prxRec As String = Format(prRec, "0.00")
                resp = Impr_thfka.SendCmd(CStr(Chr(71)) & CStr(Chr(80)) & CStr(Chr(43)) & CStr(Chr(42)) & prxRec)
                Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ''Forma de Pago
            DConcepto = "CONTADO"
            ' DConcepto is reused here as the payment-terms text. On credit the due date is cut so
            ' the whole line fits in 40 characters.
            If Cond_pago = True Then
                DConcepto = Strings.Left("CREDITO,Vence: " & FechaVence, NRen)
            End If
            ' ContaItem counts footer lines separately from ss, so the first footer line is
            ' numbered 01 again.
            ContaItem += 1S
            resp = Impr_thfka.SendCmd("i" + Format(ContaItem, "00") & Left(DConcepto, NRen))


            ''Impresion del Conductor y Cajas
            If Transporte.Length > 1 Then
                ContaItem += 1S
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(Transporte, NRen))
            End If
            If CajasBul.Length > 1 Then
                ContaItem += 1S
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(CajasBul, NRen))
            End If
            ''Impresion de Mensaje del Pie
            If mensajeNuevo.Length > 2 Then
                ContaItem += 1S
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(mensajeNuevo.ToUpper, NRen))
            End If
            ''Colocar Tasa de Cambio
            If Fis8 = True Then
                ContaItem += 1S
                ' With Fis8, the line built by ColetillaTasaCambioFiscal from MontoApagar is added
                ' as one more footer line, cut to 40 characters.
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), NRen))
            End If

            ''Forma de Pago segun  pago completo o a credito
            If Cond_pago = True Then ''Pagos al Credito
                ' A credit sale with no IGTF amount sends one fixed command instead of the payment
                ' breakdown. Cash sales, and credit sales with an IGTF amount, go through
                ' BIO_MediosdePagos.
                If NmontoIGTF > 0 Then
                    resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    resp = Impr_thfka.SendCmd(CStr(Chr(49)) & CStr(Chr(48)) & CStr(Chr(57)))
                    Thread.Sleep(50)
                End If
            Else ''Pago de Contado 
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If resp = False Then PFNerror = True

            ''Cerrar Documento: TOTAL 
            If VlFlag50 = 1 Then
                ' When VlFlag50 is not 1, no closing command is sent and resp still holds the
                ' payment result, so the next check repeats the one above.
                resp = Impr_thfka.SendCmd(CStr(Chr(49)) & CStr(Chr(57)) & CStr(Chr(57)))
            End If

            ' A refused payment or closing command sets PFNerror, which decides the result. Footer
            ' sends are not checked one by one.
            If resp = False Then PFNerror = True
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                ' On failure, the document is cancelled only when BIO_GetReadStatus returns True.
                ' Otherwise the function returns False without cancelling and without closing the
                ' port.
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' An exception in any step shows a blocking message box before the cancel. The box
            ' waits for the user, so the cancel and the return come only after it is dismissed.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a credit note in the same order as Pantum_Legal, with these differences: the customer
    ''' block is always sent, three reference lines from nota1, nota2 and serialprt1 are added, only
    ''' 40 characters of the address are used, grouping text is omitted, and the footer starts with
    ''' the order number. It returns True only when PFNerror is still unset at the end, and it
    ''' cancels and returns False on the same early failures.
    ''' </summary>
    Friend Function Pantum_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                 ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                 ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, _
                                 ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                 ByVal nota1 As String, ByVal nota2 As String,
                                 ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim i As DataGridView = CType(Obji, DataGridView)
        Dim Rw As Integer, ss As Short
        Dim MontoItem As Double
        Dim PrecioItem As Double
        Dim x As Integer, y As String, soloval As Char, p As String, DConcepto As String
        Dim resp As Boolean
        Dim ContaItem As Short
        x = 127
        ' "C+" in place of the invoice's "F+" is the only difference between the item commands of
        ' the two functions.
        y = "C+"
        Dim NRen As Integer

        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try

            ''Cliente e Items

            NRen = 40
            ' An empty name or ID is replaced with "No Aplica", so unlike the invoice, the ID and
            ' name commands are always sent.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(82)) & CStr(Chr(42)) & Strings.Left(cii, 30)) ''Envio 30 numeros de la Cedula o RIF del cliente
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If
            resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(83)) & CStr(Chr(42)) & Strings.Left(clinti, NRen - 13)) ''Envio 27 letras del nombre del cliente
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If
            If clinti.Length > NRen - 13 Then
                resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(48)) & CStr(Chr(48)) & Mid(UCase(clinti), NRen - 13 + 1, NRen))
            End If
            ' serialprt1 defaults to "N/A" and is sent after nota1 and nota2.
            If serialprt1 = "" Then serialprt1 = "N/A"
            ' A refusal of any of the three reference lines sets PFNerror instead of returning, so
            ' the address and phone are still sent. The document is then cancelled at the check
            ' after the header.
            resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(70)) & CStr(Chr(42)) & Strings.Left(nota1, 15))

            If Not resp Then
                PFNerror = True
            End If


            ' nota2 is sent as its first 6 characters followed by its last 2. For example,
            ' "ABCDEFGHIJ" is sent as "ABCDEFIJ". A value of 8 characters or fewer can repeat
            ' characters, because Left and Right overlap.
            resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(68)) & CStr(Chr(42)) & Strings.Left(nota2, 6) & Strings.Right(nota2, 2))
            If Not resp Then
                PFNerror = True
            End If

            resp = Impr_thfka.SendCmd(CStr(Chr(105)) & CStr(Chr(73)) & CStr(Chr(42)) & Strings.Left(serialprt1, 32))
            If Not resp Then
                PFNerror = True
            End If


            If diri <> Nothing Then
                ss = ss + 1S
                resp = Impr_thfka.SendCmd("i" & Format(ss, "00") & Strings.Left(diri, NRen))
            End If
            If tili <> Nothing Then
                ss = ss + 1S
                resp = Impr_thfka.SendCmd("i" & Format(ss, "00") & Strings.Left("Tlf: " & tili, NRen))
            End If

            Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            For Rw = 0 To i.Rows.Count - 1
                ''Indicador IVA

                If i.Item(5, Rw).Value = DevTaxNameSTR(0) Then
                    soloval = CStr(0)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(1) Then
                    soloval = CStr(1)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(2) Then
                    soloval = CStr(2)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(3) Then
                    soloval = CStr(3)
                ElseIf i.Item(5, Rw).Value = DevTaxNameSTR(5) Then
                    soloval = CStr(4)
                Else
                    soloval = CStr(0)
                End If

                ''Monto x Items
                PrecioItem = CDbl(i.Item(3, Rw).Value)
                MontoItem = CDbl(PrecioItem * CDbl(i.Item(0, Rw).Value))

                ''Descripcion del Item
                DConcepto = i.Item(2, Rw).Value
                ''Codigo de Producto (?)
                If Fis1 = True Then DConcepto = "|" & i.Item(1, Rw).Value.ToString & "|" & i.Item(2, Rw).Value

                ' This follows the same rules as the invoice loop: a quantity of zero or less
                ' prints text only, priced items retry up to 15 times, and a final refusal stores
                ' MontoItem in TotalWorkBs and cancels.
                If CDbl(i.Item(0, Rw).Value) <= 0 Then
                    resp = Impr_thfka.SendCmd(CStr(Chr(64)) & Left(DConcepto, x))
                Else
                    ''Obtención del Precio y Cantidad
                    p = Format(PrecioItem, "0.00")
                    Dim p1 = Format(CDbl(i.Item(0, Rw).Value), "0.000")
                    ''Armado del comando de precio
                    Dim comando = CStr(Chr(71)) & CStr(y) & CStr(soloval) & p & CStr(Chr(124)) & CStr(Chr(124)) & _
                    p1 & CStr(Chr(124)) & CStr(Chr(124)) & Left(ReemP(DConcepto), x) ''**
                    ''Envio del comando de precio
                    Dim Progreso As Integer = 0
                    resp = Impr_thfka.SendCmd(comando) 'PAntum OK

                    Do
                        Thread.Sleep(60)
                        Progreso += 1
                        If resp = False Then resp = Impr_thfka.SendCmd(comando)
                    Loop Until resp = True Or Progreso = 15
                    If Progreso = 15 And resp = False Then
                        TotalWorkBs = MontoItem
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ''--Impresion del Descrip de otras formatos
                If Fis3 = True And DConcepto.Length > x Then
                    resp = Impr_thfka.SendCmd(CStr(Chr(64)) & Mid(DConcepto, x + 1, x))
                End If
            Next Rw

            ''Sub Total
            resp = Impr_thfka.SendCmd(CStr(Chr(51)))
            Thread.Sleep(100)
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CB As String = BIO_CodigoBarra(PedNum, "y")
                    If CB <> "" Then
                        resp = Impr_thfka.SendCmd(CB)
                    End If
                End If
            End If

            ''Descuento o Recargo por Pie de Factura
            If prdes > 0 Then
                Dim prxdes As String = Format(prdes, "0.00")
                resp = Impr_thfka.SendCmd(CStr(Chr(71)) & CStr(Chr(80)) & CStr(Chr(45)) & CStr(Chr(42)) & prxdes)
                Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim prxRec As String = Format(prRec, "0.00")
                resp = Impr_thfka.SendCmd(CStr(Chr(71)) & CStr(Chr(80)) & CStr(Chr(43)) & CStr(Chr(42)) & prxRec)
                Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ''Forma de Pago
            DConcepto = "CONTADO"
            If Cond_pago = True Then
                DConcepto = Strings.Left("CREDITO,Vence: " & FechaVence, NRen)
            End If
            Dim Pdtos As String = ""
            ' The order number is put before the payment terms and the whole line is cut to 40
            ' characters. For example, order 1234 paid in cash gives "Pedido: 1234 CONTADO ". On
            ' credit, the 13-character prefix leaves 27 characters for the credit text, so the due
            ' date can be cut off.
            Pdtos = "Pedido: " & PedNum & " " & DConcepto & " "

            ContaItem += 1S

            resp = Impr_thfka.SendCmd("i" + Format(ContaItem, "00") & Left(Pdtos, NRen))

            ''Impresion de Mensaje del Pie
            If mensajeNuevo.Length > 2 Then
                ContaItem += 1S
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(mensajeNuevo.ToUpper, NRen))
            End If
            ''Colocar Tasa de Cambio
            If Fis8 = True Then
                ContaItem += 1S
                resp = Impr_thfka.SendCmd("i" & Format(ContaItem, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), NRen))
            End If

            ''Forma de Pago segun  pago completo o a credito
            If Cond_pago = True Then ''Pagos al Credito
                ' The payment and closing steps match Pantum_Legal. A refusal of the payment or
                ' closing command sets PFNerror, which decides between BIO_Closeport with True and
                ' a possible cancel with False.
                If NmontoIGTF > 0 Then
                    resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    resp = Impr_thfka.SendCmd(CStr(Chr(49)) & CStr(Chr(48)) & CStr(Chr(57)))
                    Thread.Sleep(50)
                End If
            Else ''Pago de Contado 
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If resp = False Then PFNerror = True

            ''Cerrar Documento: TOTAL 
            If VlFlag50 = 1 Then
                resp = Impr_thfka.SendCmd(CStr(Chr(49)) & CStr(Chr(57)) & CStr(Chr(57)))
            End If

            If resp = False Then PFNerror = True
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' The exception path matches the invoice: a message box, then BIO_CancelTR and
            ' PFNerror set to True.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function


End Class

' Prints credit and debit notes on a fiscal printer by sending commands through
' Impr_thfka.SendCmd, with one function per document type. The two functions follow the same
' steps: prepare the port and check status, send customer, reference and address header lines,
' send one item command per grid row with an optional line discount and extra text, then a closing
' command, barcode, global discount and surcharge, footer lines and the payment step. The shared
' PFNerror field collects failures that do not stop the document at once. A failure that does stop
' it calls BIO_CancelTR and returns False. Only a run without errors ends with BIO_Closeport and
' True. Header and footer lines are numbered by separate counters that both start at 01.
Partial Public Class FiscalPrinters_TheFactory

    'Variables para los Totales Fiscales '
    ' Impresora Fiscal Modelo 1140: Nota de Credito
    Friend Function Tas1140_LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double,
                        Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                        clinti As String, cii As String, diri As String, tili As String,
                        FechaEmite As String, FechaVence As String, vendedor As String,
                        Transporte As String, CajasBul As String, MontosPagados As Double(),
                        MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String,
                        PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        ' Prints a credit note from the rows of the grid passed as Obji and returns True only when
        ' every step succeeded and the port was closed. The conversion to DataGridView happens
        ' before the Try, so an object that is not a grid raises an exception to the caller
        ' instead of reaching the Catch.
        Dim dgLinDev As DataGridView = Obji
        Dim MtotalLin, precio As Double, IvaAp As Char, Resp As Boolean
        ' AnchoLin cuts item and comment lines to 127 characters; header and footer lines use the
        ' 40-character AnchoLinAlt instead.
        Dim AnchoLin As Integer = 127
        ' Prefix placed after "G" in each item command; the debit note uses "D+" here, which is
        ' the only difference between the item commands of the two functions.
        Dim Nota As String = "C+"

        BIO_Iniciopts()
        ' PFNerror is not cleared in this function, so a value left True before the call also
        ' leads to the cancel below, just like a True read status.
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        ' A failure found here cancels before any document data has been sent.
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            'Factura 40 caracteres por linea Ticket Normal
            Dim AnchoLinAlt As Integer = 40
            Dim Lini As Short
            Dim LinPie As Short
            'Imprime datos del cliente        '

            If clinti = "" Then clinti = "No Aplica"
            ' VB string "=" treats Nothing as empty, so both a null and an empty customer name or
            ' ID print "No Aplica".
            If cii = "" Then cii = "No Aplica"
            ' Customer name and ID are required: a refused command cancels and returns at once.
            ' The three reference commands after them only mark PFNerror, which is checked after
            ' the phone line.
            Resp = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, AnchoLinAlt))
            If Not Resp Then
                BIO_CancelTR()
                Return False
            End If
            Resp = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
            If Not Resp Then
                BIO_CancelTR()
                Return False
            End If
            ' serialprt1 gets the same "No Aplica" default, but nota1 and nota2 are sent as given.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            Resp = Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15))
            If Not Resp Then PFNerror = True
            Resp = Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32))
            If Not Resp Then PFNerror = True

            ' Keeps the first six and last two characters of nota2, so "0123456789" becomes
            ' "01234589". A value of eight characters or fewer overlaps, so "1234" becomes
            ' "123434".
            Resp = Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))
            If Not Resp Then PFNerror = True

            If diri <> Nothing Then
                Lini += 1
                Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Microsoft.VisualBasic.Left(diri, AnchoLinAlt))
                If diri.Length > AnchoLinAlt Then
                    Lini += 1
                    Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Mid(diri, AnchoLinAlt + 1, AnchoLinAlt))
                End If
            End If

            ' Phone and operator share one header line cut to 40 characters. Its number follows
            ' the address lines: it is 01 with no address and 03 after a long address.
            Dim ModelImp As String = ""
            If tili <> Nothing Then ModelImp = ModelImp & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then
                ModelImp = ModelImp & "Operador: " & OperadorDiariodeTurno
            End If
            If ModelImp <> "" Then
                Lini += 1
                Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Microsoft.VisualBasic.Left(ModelImp, AnchoLinAlt))
            End If
            Threading.Thread.Sleep(10)
            ' Any PFNerror set by the reference commands cancels here, before items are printed.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            Dim i As Integer
            ' Columns read in each row: 0 quantity, 2 text, 3 price, 5 tax name, 7 text for the
            ' Garantia line and 16 line discount. Column 1 is read only when Fis1 is set.
            For i = 0 To CInt(dgLinDev.Rows.Count - 1)
                ' The tax name is mapped to a rate digit by its position in DevTaxNameSTR. Entries
                ' 0–3 give "0"–"3" and entry 5 gives "4". Entry 4, or any name that does not
                ' match, falls back to "0".
                If dgLinDev.Item(5, i).Value = DevTaxNameSTR(0) Then
                    IvaAp = "0"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(1) Then
                    IvaAp = "1"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(2) Then
                    IvaAp = "2"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(3) Then
                    IvaAp = "3"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(5) Then
                    IvaAp = "4"
                Else
                    IvaAp = "0"
                End If
                Dim monto50ps As Double = 0
                ' An empty or non-numeric column 16 means the row has no line discount.
                If IsNumeric(dgLinDev.Item(16, i).Value) Then
                    monto50ps = dgLinDev.Item(16, i).Value
                End If
                precio = CDbl(dgLinDev.Item(3, i).Value)
                ' MtotalLin is only stored, into TotalWorkBs, when the item command finally fails.
                MtotalLin = CDbl(precio * CDbl(dgLinDev.Item(0, i).Value))
                Dim TextoFin As String = CStr(dgLinDev.Item(2, i).Value)
                ' With Fis1 the text gets column 1 as a prefix: column 1 "A7" and column 2 "Pan"
                ' give "|A7|Pan".
                If Fis1 = True Then TextoFin = "|" & dgLinDev.Item(1, i).Value.ToString & "|" & dgLinDev.Item(2, i).Value
                ' Rows with zero or negative quantity print only as an "@" comment line, with no
                ' price, no tax and no ReemP.
                If CDbl(dgLinDev.Item(0, i).Value) <= 0 Then
                    Resp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(TextoFin, AnchoLin))
                Else

                    Dim PreStr As String = Format(precio, "0.00")
                    Dim CantStr As String = Format(CDbl(dgLinDev.Item(0, i).Value), "0.000")
                    ' For rate "1", price 12.5, quantity 2 and text "Pan" this builds
                    ' "GC+112.50||2.000||Pan". Price has two decimals and quantity three; the text
                    ' passes through ReemP before the 127-character cut.
                    Dim Comand = "G" & Nota & IvaAp & PreStr & "||" & CantStr & "||" & Microsoft.VisualBasic.Left(ReemP(TextoFin), AnchoLin)
                    Dim ii As Integer = 0
                    Resp = Impr_thfka.SendCmd(Comand)
                    ' A refused command is sent again after each 15 ms sleep. If the command was
                    ' accepted, it sleeps once (15 ms). Otherwise it tries 20 times, 300 ms of
                    ' sleep in all, and then reads status and cancels.
                    Do
                        Threading.Thread.Sleep(15) 'retardo
                        ii = ii + 1
                        If Resp = False Then Resp = Impr_thfka.SendCmd(Comand)
                    Loop Until Resp = True Or ii = 20
                    ' Reached only after all retries are used up. The line total is left in
                    ' TotalWorkBs, status is read and the document is cancelled.
                    If ii = 20 And Resp = False Then
                        TotalWorkBs = MtotalLin
                        BIO_GetReadStatus() : BIO_CancelTR()
                        Return False
                    End If
                End If
                ' The line discount follows its row and is sent for comment-only rows as well. A
                ' refused discount cancels at once.
                If monto50ps > 0 Then
                    Dim monto50Str As String = Format(monto50ps, "0.00")

                    Resp = Impr_thfka.SendCmd("GP-*" & monto50Str)
                    Threading.Thread.Sleep(50)
                    If Resp = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, text longer than 127 characters continues on one comment line holding
                ' characters 128–254.
                If Fis3 = True And TextoFin.Length > AnchoLin Then
                    Resp = Impr_thfka.SendCmd("@" & Mid(TextoFin, AnchoLin + 1, AnchoLin))
                End If
                'Garantia 
                If Fis2 And dgLinDev.Item(7, i).Value <> Nothing Then Resp = Impr_thfka.SendCmd("@ Garantia: " & Microsoft.VisualBasic.Left(dgLinDev.Item(7, i).Value, AnchoLin))
            Next
            ' Command "3" is sent once after all rows and before the barcode, discount and
            ' surcharge; if it is refused, the document is cancelled.
            Resp = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            '''''''' Codigo de barra en Factura '''''''
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    ' The barcode command comes from BIO_CodigoBarra for PedNum and is sent only
                    ' when it is not empty; its reply does not stop the document.
                    Dim Cbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Cbar <> "" Then Resp = Impr_thfka.SendCmd(Cbar)
                End If
            End If
            ' prdes and prRec are sent with two decimals in the same "GP-*" and "GP+*" form as the
            ' line discount. Zero or negative values skip them, and a refusal cancels.
            If prdes > 0 Then
                Dim desStr As String = Format(prdes, "0.00")
                Resp = Impr_thfka.SendCmd("GP-*" & desStr)
                Threading.Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim recStr As String = Format(prRec, "0.00")
                Resp = Impr_thfka.SendCmd("GP+*" & recStr)
                Threading.Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Footer lines use their own counter starting at 01. A message of two characters or
            ' fewer is skipped. A Nothing message throws on .Length and ends in the Catch, which
            ' cancels.
            If mensajeNuevo.Length > 2 Then
                LinPie += 1
                Resp = Impr_thfka.SendCmd("i" & Format(LinPie, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, AnchoLinAlt))
            End If
            If Fis8 = True Then
                LinPie += 1
                Resp = Impr_thfka.SendCmd("i" & Format(LinPie, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), AnchoLinAlt))
            End If

            'Medio de Pago
            If Cond_pago Then
                ' BIO_MediosdePagos handles payment when Cond_pago is set with a positive
                ' NmontoIGTF, and whenever Cond_pago is False. The fixed command "109" is sent
                ' only for Cond_pago without an IGTF amount.
                If NmontoIGTF > 0 Then
                    Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    Resp = Impr_thfka.SendCmd("109")
                    Threading.Thread.Sleep(50)
                End If
            Else
                Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            ' The payment failure is recorded before Resp can be overwritten by command "199",
            ' which is sent only when VlFlag50 equals 1. A refusal of "199" is caught by the
            ' second check.
            If Resp = False Then PFNerror = True
            If VlFlag50 = 1 Then
                Resp = Impr_thfka.SendCmd("199")
            End If
            If Resp = False Then PFNerror = True
            ' Success closes the port and returns True. Otherwise status is read, the document is
            ' cancelled only when that read returns True, and False is returned.
            If PFNerror = False Then
                BIO_Closeport() : Tas1140_LegNotaCr = True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Tas1140_LegNotaCr = False
            End If
        Catch ex As Exception
            ' Any exception inside the Try shows a critical message, cancels the document and sets
            ' PFNerror so the shared flag also reports the failure.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function
    ' Nota de Debito en Impresoras Fiscales 

    ' Impresora Fiscal Modelo 1140: Nota de Debito
    Friend Function Tas1140_LegNotaDebito(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double,
                Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                clinti As String, cii As String, diri As String, tili As String,
                FechaEmite As String, FechaVence As String, vendedor As String,
                Transporte As String, CajasBul As String, MontosPagados As Double(),
                MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String,
                PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean

        ' Prints a debit note with the same steps as Tas1140_LegNotaCr. It uses item prefix "D+",
        ' waits 50 ms instead of 10 ms before the items, and retries refused items for longer.
        ' Obji is converted outside the Try here as well.
        Dim dgLinDev As DataGridView = Obji
        Dim MtotalLin, precio As Double, IvaAp As Char, Resp As Boolean
        Dim AnchoLin As Integer = 127
        Dim Nota As String = "D+"

        BIO_Iniciopts()
        ' As in the credit note, a True read status, or a PFNerror already set before the call,
        ' cancels before anything is sent.
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            'Factura 40 caracteres por linea Ticket Normal
            Dim AnchoLinAlt As Integer = 40
            Dim Lini As Short
            Dim LinPie As Short
            'Imprime datos del cliente        '

            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' The customer name and ID cancel at once when refused. The reference commands below
            ' only set PFNerror, which is checked after the phone line.
            Resp = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, AnchoLinAlt))
            If Not Resp Then
                BIO_CancelTR()
                Return False
            End If
            Resp = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
            If Not Resp Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            Resp = Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15))
            If Not Resp Then PFNerror = True
            Resp = Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32))
            If Not Resp Then PFNerror = True

            ' nota2 is trimmed the same way as in the credit note: its first six characters plus
            ' its last two.
            Resp = Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))
            If Not Resp Then PFNerror = True


            ' The address takes up to two 40-character header lines; the phone and operator line
            ' is numbered after them.
            If diri <> Nothing Then
                Lini += 1
                Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Microsoft.VisualBasic.Left(diri, AnchoLinAlt))
                If diri.Length > AnchoLinAlt Then
                    Lini += 1
                    Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Mid(diri, AnchoLinAlt + 1, AnchoLinAlt))
                End If
            End If
            Dim ModelImp As String = ""
            If tili <> Nothing Then ModelImp = ModelImp & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then
                ModelImp = ModelImp & "Operador: " & OperadorDiariodeTurno
            End If
            If ModelImp <> "" Then
                Lini += 1
                Resp = Impr_thfka.SendCmd("i" & Format(Lini, "00") & Microsoft.VisualBasic.Left(ModelImp, AnchoLinAlt))
            End If
            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            Dim i As Integer
            For i = 0 To CInt(dgLinDev.Rows.Count - 1)
                ' Same tax mapping as the credit note: DevTaxNameSTR(5) gives "4", and entry 4 or
                ' an unknown name gives "0".
                If dgLinDev.Item(5, i).Value = DevTaxNameSTR(0) Then
                    IvaAp = "0"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(1) Then
                    IvaAp = "1"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(2) Then
                    IvaAp = "2"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(3) Then
                    IvaAp = "3"
                ElseIf dgLinDev.Item(5, i).Value = DevTaxNameSTR(5) Then
                    IvaAp = "4"
                Else
                    IvaAp = "0"
                End If
                Dim monto50ps As Double = 0
                If IsNumeric(dgLinDev.Item(16, i).Value) Then
                    monto50ps = dgLinDev.Item(16, i).Value
                End If
                precio = CDbl(dgLinDev.Item(3, i).Value)
                MtotalLin = CDbl(precio * CDbl(dgLinDev.Item(0, i).Value))
                Dim TextoFin As String = CStr(dgLinDev.Item(2, i).Value)
                If Fis1 = True Then TextoFin = "|" & dgLinDev.Item(1, i).Value.ToString & "|" & dgLinDev.Item(2, i).Value
                ' Zero or negative quantities print as plain "@" comment lines instead of items.
                If CDbl(dgLinDev.Item(0, i).Value) <= 0 Then
                    Resp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(TextoFin, AnchoLin))
                Else
                    Dim PreStr As String = Format(precio, "0.00")
                    Dim CantStr As String = Format(CDbl(dgLinDev.Item(0, i).Value), "0.000")
                    Dim Comand = "G" & Nota & IvaAp & PreStr & "||" & CantStr & "||" & Microsoft.VisualBasic.Left(ReemP(TextoFin), AnchoLin)
                    Dim ii As Integer = 0
                    Resp = Impr_thfka.SendCmd(Comand)
                    ' The retry works as in the credit note but is longer. An accepted command
                    ' costs one 60 ms sleep, and a refused one is sent again for 15 sleeps, 900 ms
                    ' in all, before status is read and the document cancelled.
                    Do
                        Threading.Thread.Sleep(60) 'retardo 
                        ii = ii + 1
                        If Resp = False Then Resp = Impr_thfka.SendCmd(Comand)
                    Loop Until Resp = True Or ii = 15 ' un máximo de espera
                    ' Reached only when all 15 retries failed. The line total goes to TotalWorkBs
                    ' before status is read and the document is cancelled.
                    If ii = 15 And Resp = False Then
                        TotalWorkBs = MtotalLin
                        BIO_GetReadStatus() : BIO_CancelTR()
                        Return False
                    End If
                End If

                ''descuento de linea 
                If monto50ps > 0 Then
                    Dim monto50Str As String = Format(monto50ps, "0.00")

                    Resp = Impr_thfka.SendCmd("GP-*" & monto50Str)
                    Threading.Thread.Sleep(50)
                    If Resp = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 = True And TextoFin.Length > AnchoLin Then
                    Resp = Impr_thfka.SendCmd("@" & Mid(TextoFin, AnchoLin + 1, AnchoLin))
                End If
                'Garantia 
                If Fis2 And dgLinDev.Item(7, i).Value <> Nothing Then Resp = Impr_thfka.SendCmd("@ Garantia: " & Microsoft.VisualBasic.Left(dgLinDev.Item(7, i).Value, AnchoLin))
            Next
            ' Command "3" closes the item section. If it is refused, the document is cancelled
            ' before the barcode, discount or surcharge.
            Resp = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If

            '''''''' Codigo de barra en Factura '''''''
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim Cbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Cbar <> "" Then Resp = Impr_thfka.SendCmd(Cbar)
                End If
            End If
            If prdes > 0 Then
                Dim desStr As String = Format(prdes, "0.00")
                Resp = Impr_thfka.SendCmd("GP-*" & desStr)
                Threading.Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim recStr As String = Format(prRec, "0.00")
                Resp = Impr_thfka.SendCmd("GP+*" & recStr)
                Threading.Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Footer numbering restarts at 01, separate from the header counter Lini.
            If mensajeNuevo.Length > 2 Then
                LinPie += 1
                Resp = Impr_thfka.SendCmd("i" & Format(LinPie, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, AnchoLinAlt))
            End If

            If Fis8 = True Then
                LinPie += 1
                Resp = Impr_thfka.SendCmd("i" & Format(LinPie, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), AnchoLinAlt))
            End If
            'Medio de Pago
            If Cond_pago Then
                ' Payment selection is the same as in the credit note: "109" is sent only for
                ' Cond_pago without an IGTF amount.
                If NmontoIGTF > 0 Then
                    Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    Resp = Impr_thfka.SendCmd("109")
                    Threading.Thread.Sleep(50)
                End If
            Else
                Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If Resp = False Then PFNerror = True
            If VlFlag50 = 1 Then
                Resp = Impr_thfka.SendCmd("199")
            End If
            If Resp = False Then PFNerror = True
            If PFNerror = False Then
                ' Setting the function name and then using Exit Function gives the same result as
                ' Return True or Return False in the credit note.
                BIO_Closeport() : Tas1140_LegNotaDebito = True : Exit Function
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Tas1140_LegNotaDebito = False : Exit Function
            End If
        Catch ex As Exception
            ' An exception shows the same message, cancels the document, sets PFNerror and returns
            ' False.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


End Class

' Prints a fiscal sales document on the printer reached through Impr_thfka, sending one text
' command per printed line and reading the items from a DataGridView. Both methods follow the same
' order: BIO_Iniciopts and a status check, numbered "i" header lines for customer data, one
' command per item, the "3" command, an optional percentage discount and surcharge, trailer lines,
' and then either "109" for credit sales or BIO_MediosdePagos for payments. The class-level
' PFNerror flag is read as a precondition and set on failure, and SItamPapel chooses whether extra
' details go in the header (0) or after the totals (1). A failure cancels the open transaction
' with BIO_CancelTR and returns False; success closes the port and returns True.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Prints a sales invoice. Return 0 and Return 1 convert to False and True, and True comes only
    ''' when the final payment or credit command succeeds and PFNerror is still False.
    ''' </summary>
    Friend Function Oki_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, prdes As Double, Tot_Desc As Double,
                             prRec As Double, Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                             ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, Ogrupo As Boolean) As Boolean
        ' Obji must be a DataGridView. The cast and the BIO_ calls run before the Try, so their
        ' exceptions reach the caller instead of the error dialog.
        Dim i As DataGridView = CType(Obji, DataGridView)
        ' impa numbers the header lines and impaC numbers the trailer lines. Each starts at 0 (the
        ' Short default), so each first line is sent as "01".
        Dim impa As Short
        Dim impaC As Short
        BIO_Iniciopts()
        ' A True status from the printer counts as an error. This method never sets PFNerror back
        ' to False, so a value left True by earlier work also cancels the print here.
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return 0
        End If
        Try
            Dim montoimpT As Double
            Dim montoimpU As Double
            Dim tipoI As Char
            Dim marca As Boolean
            Dim cliLargo As Integer
            ' Header text is cut to 40 characters, which leaves 31 for the name after "CLIENTE: ".
            cliLargo = 40
            Dim transpi As String
            ' String comparison with Nothing treats an empty string as equal to it, so the
            ' customer block is skipped when the name or the ID is empty.
            If clinti <> Nothing And cii <> Nothing Then
                impa += 1
                ' The ID line holds idpais, a space and the ID, cut to 30 characters. With impa =
                ' 1 the command begins "i01".
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(idpais.ToString + " " + cii, 30))
                ' Only the first two customer lines have their send result checked. Later header
                ' results are overwritten in marca.
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("CLIENTE: " + Left(UCase(clinti), cliLargo - 9), cliLargo))
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
                ' Example: a 50-character name prints characters 1–31 on the "CLIENTE:" line and
                ' characters 32–50 here, because Mid takes up to 40 characters starting at
                ' position 32.
                If clinti.Length > cliLargo - 9 Then
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Mid(UCase(clinti), cliLargo - 9 + 1, cliLargo))
                End If
                If diri <> Nothing Then
                    transpi = diri + " " + tili
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(transpi, cliLargo))
                    ' The second address line is sent only in layout 0. In layout 1, address text
                    ' past 40 characters is dropped.
                    If transpi.Length > cliLargo And SItamPapel = 0 Then
                        impa += 1
                        marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Mid(transpi, cliLargo + 1, cliLargo))
                    End If
                End If
            End If
            Dim Conda As String
            Conda = "CONTADO"
            If Cond_pago Then Conda = Left("CREDITO,Vence: " + FechaVence, 39)
            Dim msg1 As String
            msg1 = ""
            ' Layout 0 puts transport, packages, seller and the sale condition in the header.
            ' Layout 1 sends transport, packages and the condition after the totals instead. A
            ' Nothing Transporte, CajasBul or vendedor throws at .Length and ends in the Catch.
            If SItamPapel = 0 Then
                If Transporte.Length > 1 Then
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(Transporte, cliLargo))
                End If
                If CajasBul.Length > 1 Then
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(CajasBul, cliLargo))
                End If
                If vendedor.Length > 2 Then
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(vendedor, cliLargo))
                End If
                If impa < 9 Then
                    impa += 1
                    If Cond_pago Then
                        marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("VENTA A CREDITO,Vence: " + FechaVence, cliLargo))
                    Else
                        marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("VENTA DE CONTADO", cliLargo))
                    End If
                End If
            End If
            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return 0
            End If
            Dim cabnum As Integer
            Dim Msg As String
            cabnum = 39
            ' The columns read for each row are 0 quantity, 1 code, 2 description, 3 unit price
            ' and 5 tax label, plus 14, 16 and 17 when Ogrupo is set.
            For FilaI As Integer = 0 To i.Rows.Count - 1
                ' The tax label picks the rate character that leads the item command. Unknown
                ' labels print like EXENTO.
                If i.Item(5, FilaI).Value = "EXENTO" Then
                    tipoI = " "c
                ElseIf i.Item(5, FilaI).Value = "IVA1" Then
                    tipoI = "!"c
                ElseIf i.Item(5, FilaI).Value = "IVA2" Then
                    tipoI = Chr(34)
                ElseIf i.Item(5, FilaI).Value = "IVA3" Then
                    tipoI = "#"c
                Else
                    tipoI = " "c
                End If

                ' montoimpT holds the unit price and montoimpU holds the line total, which is
                ' price × quantity.
                montoimpT = CDbl(i.Item(3, FilaI).Value)
                montoimpU = montoimpT * CDbl(i.Item(0, FilaI).Value)
                Dim codGrupo As String
                codGrupo = ""
                If Ogrupo Then
                    codGrupo = " ID (" & i.Item(14, FilaI).Value & ") " & i.Item(16, FilaI).Value & " " & i.Item(17, FilaI).Value
                End If
                Msg = i.Item(2, FilaI).Value & codGrupo
                If Fis1 Then
                    Msg = i.Item(1, FilaI).Value.ToString & "-" & i.Item(2, FilaI).Value & codGrupo
                End If
                ' A zero or negative quantity prints the description as an "@" text line with no
                ' amount, not as an item.
                If CDbl(i.Item(0, FilaI).Value) <= 0 Then
                    marca = Impr_thfka.SendCmd("@" + Left(Msg, cabnum))
                Else
                    Dim strPrecio As String
                    Dim strCantidades As String
                    ' Both separators are stripped so only digits remain, which makes the price
                    ' width depend on IdBsFormat. Example for the quantity: 2.5 formats as
                    ' "00002.500" and becomes "00002500", always eight digits for quantities below
                    ' 100000.
                    strPrecio = Replace(Replace(Format(montoimpT, IdBsFormat), ",", ""), ".", "")
                    strCantidades = Replace(Replace(Format(CDbl(i.Item(0, FilaI).Value), "00000.000"), ",", ""), ".", "")
                    Dim linfact As String
                    ' The command is laid out as the rate character, the price digits, the eight
                    ' quantity digits, and up to 39 characters of the description after ReemP.
                    linfact = tipoI + strPrecio + strCantidades + Left(ReemP(Msg), cabnum)
                    Dim contt As Integer
                    contt = 0
                    marca = Impr_thfka.SendCmd(linfact)
                    ' A failed send is repeated after each pause. A successful send pauses once for
                    ' 60 ms, and a failed one is tried for 15 × 60 ms = 900 ms.
                    Do
                        Threading.Thread.Sleep(60)
                        contt += 1
                        If Not marca Then marca = Impr_thfka.SendCmd(linfact)
                    Loop Until marca Or contt = 15
                    ' After 15 failed tries, the line total is kept in TotalWorkBs, the status is
                    ' read, and the whole transaction is cancelled.
                    If contt = 15 And Not marca Then
                        TotalWorkBs = montoimpU
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return 0
                    End If
                End If
                ' With Fis3 set, a description longer than 39 characters continues on one "@" text
                ' line holding characters 40–78. Anything beyond that is dropped.
                If Fis3 And Msg.Length > cabnum Then
                    marca = Impr_thfka.SendCmd("@" & Mid(Msg, cabnum + 1, cabnum))
                End If
            Next
            ' "3" is sent once after all items. It must succeed before the discount, surcharge or
            ' payment is sent.
            marca = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If Not marca Then
                BIO_CancelTR()
                Return 0
            End If
            If prdes > 0 Then
                Dim Comd_Arg As String
                ' Both separators are removed, so 5 becomes "05,00" or "05.00" and then "p-0500".
                Comd_Arg = Format(prdes, "00.00")
                marca = Impr_thfka.SendCmd("p-" & Replace(Replace(Comd_Arg, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If
            ' The surcharge uses the same encoding as the discount with "p+". For example, 12.5
            ' gives "p+1250".
            If prRec > 0 Then
                Dim Comd_Arg As String
                Comd_Arg = Format(prRec, "00.00")
                marca = Impr_thfka.SendCmd("p+" & Replace(Replace(Comd_Arg, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If
            ' In layout 1 these trailer lines use impaC, which counts from 01 regardless of how
            ' many header lines were used. The condition line is always sent here, with no
            ' nine-line limit.
            If SItamPapel = 1 Then
                If Transporte.Length > 1 Then
                    impaC += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left(Transporte, cliLargo))
                End If
                If CajasBul.Length > 1 Then
                    impaC += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left(CajasBul, cliLargo))
                End If
                impaC += 1
                If Cond_pago Then
                    marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left("VENTA A CREDITO,Vence: " + FechaVence, cliLargo))
                Else
                    marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left("VENTA DE CONTADO", cliLargo))
                End If
            End If
            ' mensajeNuevo is added in either layout and continues the impaC numbering. It is
            ' "i01" in layout 0 and follows the trailer lines in layout 1.
            If mensajeNuevo.Length > 2 Then
                impaC += 1
                marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left(mensajeNuevo, cliLargo))
            End If
            ' Credit sales close with "109". Cash sales pass the payment arrays and amounts to
            ' BIO_MediosdePagos, whose result decides success.
            If Cond_pago Then
                marca = Impr_thfka.SendCmd("109")
                System.Threading.Thread.Sleep(50)
            Else
                marca = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                System.Threading.Thread.Sleep(50)
            End If
            ' Only this last step's result can mark the print as failed here. On failure, the
            ' transaction is cancelled only when the status read returns True.
            If Not marca Then PFNerror = True
            If Not PFNerror Then
                BIO_Closeport()
                Return 1
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Prints a credit note with the same flow as Oki_Legal, with these differences: header lines
    ''' are 39 characters, each item command carries the "d" prefix and a digit rate code, and the
    ''' affected invoice and printer serial go near the header. There is no group text and no Fis3
    ''' continuation line.
    ''' </summary>
    Friend Function Oki_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, prdes As Double, Tot_Desc As Double,
         prRec As Double, Tot_Recargo As Double,
         ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
         ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
         ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
         MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer,
         nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        Dim i As DataGridView = CType(Obji, DataGridView)
        Dim montoimpU As Double
        Dim montoimpT As Double
        Dim tipoI As Char
        Dim marca As Boolean
        Dim cabnum = 39
        ' pre_Sr is placed in front of the rate digit in every item command.
        Dim pre_Sr = "d"
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return 0
        End If

        Dim impa As Short
        Dim impaC As Short
        Try
            Dim cliLargo As Integer
            ' With 39 characters, the name line holds 30 name characters, and a longer name
            ' continues from character 31.
            cliLargo = 39
            Dim transpi As String
            If clinti <> Nothing And cii <> Nothing Then
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(idpais.ToString + " " + cii, 30))
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("CLIENTE: " + Left(UCase(clinti), cliLargo - 9), cliLargo))
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
                If clinti.Length > cliLargo - 9 Then
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Mid(UCase(clinti), cliLargo - 9 + 1, cliLargo))
                End If
                If diri <> Nothing Then
                    transpi = diri + " " + tili
                    impa += 1
                    marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(transpi, cliLargo))
                    If transpi.Length > cliLargo And SItamPapel = 0 Then
                        impa += 1
                        marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Mid(transpi, cliLargo + 1, cliLargo))
                    End If
                End If
            End If
            Dim Conda As String
            Conda = "CONTADO"
            If Cond_pago Then Conda = Left("CREDITO,Vence: " + FechaVence, 39)
            Dim msg1 As String
            msg1 = ""
            ' Layout 0 spends two header lines on the affected invoice (nota1 and nota2) and on
            ' serialprt1. Layout 1 puts both into one line cut to 39 characters, so a long invoice
            ' text can push the serial off the line.
            If SItamPapel = 0 Then
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("Fact. Afectada: " + nota1 + " del " + nota2, cliLargo))
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left("Serial Maquina: " + serialprt1, cliLargo))
            Else
                msg1 = Left("Fact. Afec: " + nota1 + " del " + nota2 + "Serial #: " + serialprt1, 39)
                impa += 1
                marca = Impr_thfka.SendCmd("i" & Format(impa, "00") & Left(msg1, cliLargo))
            End If

            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return 0
            End If
            Dim Msg As String
            For FilaI As Integer = 0 To i.Rows.Count - 1
                ' Rates here are the digits 0–3, and unknown labels are sent as 0, like EXENTO.
                If i.Item(5, FilaI).Value = "EXENTO" Then
                    tipoI = "0"c
                ElseIf i.Item(5, FilaI).Value = "IVA1" Then
                    tipoI = "1"c
                ElseIf i.Item(5, FilaI).Value = "IVA2" Then
                    tipoI = CChar("2")
                ElseIf i.Item(5, FilaI).Value = "IVA3" Then
                    tipoI = CChar("3")
                Else
                    tipoI = CChar("0")
                End If

                montoimpT = CDbl(i.Item(3, FilaI).Value)
                montoimpU = montoimpT * CDbl(i.Item(0, FilaI).Value)
                Msg = i.Item(2, FilaI).Value
                If Fis1 Then
                    Msg = i.Item(1, FilaI).Value.ToString & "-" & i.Item(2, FilaI).Value
                End If
                If CDbl(i.Item(0, FilaI).Value) <= 0 Then
                    marca = Impr_thfka.SendCmd("@" + Left(Msg, cabnum))
                Else
                    Dim strPrecio As String
                    Dim strCantidades As String
                    strPrecio = Replace(Replace(Format(montoimpT, IdBsFormat), ",", ""), ".", "")
                    strCantidades = Replace(Replace(Format(CDbl(i.Item(0, FilaI).Value), "00000.000"), ",", ""), ".", "")
                    Dim linfact As String
                    ' Example: an IVA1 item starts with "d1", followed by the price digits, the
                    ' eight quantity digits and the description.
                    linfact = pre_Sr & tipoI + strPrecio + strCantidades + Left(ReemP(Msg), cabnum)
                    Dim contt As Integer
                    contt = 0
                    marca = Impr_thfka.SendCmd(linfact)
                    Do
                        Threading.Thread.Sleep(60)
                        contt += 1
                        If Not marca Then marca = Impr_thfka.SendCmd(linfact)
                    Loop Until marca Or contt = 15
                    ' This follows the same cancel path as the invoice after 15 failed sends.
                    If contt = 15 And Not marca Then
                        TotalWorkBs = montoimpU
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return 0
                    End If
                End If
            Next
            marca = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If Not marca Then
                BIO_CancelTR()
                Return 0
            End If

            If prdes > 0 Then
                Dim Comd_Arg As String
                Comd_Arg = Format(prdes, "00.00")
                marca = Impr_thfka.SendCmd("p-" & Replace(Replace(Comd_Arg, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If
            If prRec > 0 Then
                Dim Comd_Arg As String
                Comd_Arg = Format(prRec, "00.00")
                marca = Impr_thfka.SendCmd("p+" & Replace(Replace(Comd_Arg, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If Not marca Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If
            ' Layout 1 prints the order number, the condition (CONTADO or the credit due-date
            ' text), and the seller if the name is over two characters, all cut to 39. In layout 0
            ' a credit note prints no seller, transport or condition line.
            If SItamPapel = 1 Then
                msg1 = "Ped: " & PedNum & " " & Conda & " "
                If vendedor.Length > 2 Then
                    msg1 = msg1 & "Ven: " & vendedor
                End If
                impaC += 1
                marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left(msg1, cliLargo))
            End If
            If mensajeNuevo.Length > 2 Then
                impaC += 1
                marca = Impr_thfka.SendCmd("i" & Format(impaC, "00") & Left(mensajeNuevo, cliLargo))
            End If
            ' The payment close, the result handling and the exception handling are the same as in
            ' Oki_Legal.
            If Cond_pago Then
                marca = Impr_thfka.SendCmd("109")
                System.Threading.Thread.Sleep(50)
            Else
                marca = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                System.Threading.Thread.Sleep(50)
            End If
            If Not marca Then PFNerror = True
            If Not PFNerror Then
                BIO_Closeport()
                Return 1
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return 0
        End Try
    End Function

End Class

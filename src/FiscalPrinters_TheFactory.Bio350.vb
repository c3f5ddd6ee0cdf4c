' Prints a sale invoice or a credit note on a fiscal printer by sending text commands one by one
' through Impr_thfka.SendCmd. Both functions follow the same order: a status check, numbered
' header lines built from the customer data, one command per grid row, the command "3", an
' optional barcode, discount and surcharge commands, a footer line, and then either "109" or the
' payment lines from BIO_MediosdePagos. A failure at a checked step calls BIO_CancelTR and returns
' False. The shared PFNerror flag carries the error state between these calls and the BIO_
' helpers. Items are read from a DataGridView: column 0 holds the quantity, 1 and 2 the code and
' description, 3 the price, and 5 the tax label.
Partial Public Class FiscalPrinters_TheFactory


    '*********************************Biosystems varios modelos ****************************************
    ''' <summary>
    ''' para factura Legal con datos fiscales, nuevo metodo, con envio de todas las lineas de texto a imprimir en legal
    ''' </summary>
    Friend Function BIO_350_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
                           ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                           ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                           ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                           ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                          ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, _
                          ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal Ogrupo As Boolean) As Boolean
        ' The conversion runs before the Try block, so an Obji that is not a DataGridView throws
        ' straight to the caller without cancelling anything on the printer.
        Dim i As DataGridView = Obji
        ' k numbers the header lines and starts at 0, so the first line sent is "i01"; kPie does
        ' the same for the footer.
        Dim k As Short
        Dim kPie As Short
        Dim pret, tot_Lin As Double
        Dim tproduc As String
        Dim siva As Char
        Dim ss, strrecargo, strdescuento As String
        Dim t As Boolean

        ' The preamble sets PFNerror when BIO_GetReadStatus reports True, then waits 100 ms before
        ' testing the flag, so nothing is sent while the printer is already in an error state.
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim qw As Integer
            ' Width of a printed line; every header and footer text is cut to it.
            qw = 56 'cantidad de caracteres que puede imprimir la impresora
            ' In VB an empty string equals Nothing, so the whole customer block is skipped when
            ' either the name or the id is missing or empty.
            If clinti <> Nothing And cii <> Nothing Then
                k = k + 1
                ' The id line is capped at 30 characters, not qw.
                ss = "i" & Format(k, "00") & Left(idpais.ToString & " " & cii, 30)
                t = Impr_thfka.SendCmd(ss)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If

                k = k + 1
                ' "CLIENTE: " is 9 characters, so 47 characters of the name fit on the first line;
                ' a 60-character name sends characters 1-47 here and 48-60 on the next line.
                ss = "i" & Format(k, "00") & Left("CLIENTE: " & Left(UCase(clinti), qw - 9), qw)
                t = Impr_thfka.SendCmd(ss)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > qw - 9 Then
                    k = k + 1
                    ' Mid starts right after the 47 characters already printed; any text past 103
                    ' characters is dropped.
                    ss = "i" & Format(k, "00") & Mid(UCase(clinti), qw - 9 + 1, qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
                ' The address gets at most two lines of 56 characters, so anything after character
                ' 112 is not printed.
                If diri <> Nothing Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Left(diri, qw)
                    t = Impr_thfka.SendCmd(ss)

                    If diri.Length > qw Then
                        k = k + 1
                        ss = "i" & Format(k, "00") & Mid(diri, qw + 1, qw)
                        t = Impr_thfka.SendCmd(ss)
                    End If
                End If
                If tili <> Nothing Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Left("Tlf: " & tili, qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
            End If

            ' Transporte, CajasBul and vendedor must not be Nothing, since .Length would throw
            ' into the Catch; short values (1 or 2 characters) are skipped.
            If Transporte.Length > 1 Then
                k = k + 1
                ss = "i" & Format(k, "00") & Left(Transporte, qw)
                t = Impr_thfka.SendCmd(ss)
            End If

            If CajasBul.Length > 1 Then
                k = k + 1
                ss = "i" & Format(k, "00") & Left(CajasBul, qw)
                t = Impr_thfka.SendCmd(ss)
            End If

            If vendedor.Length > 2 Then
                k = k + 1
                ss = "i" & Format(k, "00") & Left(vendedor, qw)
                t = Impr_thfka.SendCmd(ss)
            End If

            ' The payment-condition line is added only while fewer than 9 header lines have been
            ' used. For example, a long name and a long address with phone, transport, boxes and
            ' seller reach k = 9, and then neither this line nor mensajeNuevo is printed here.
            If k < 9 Then
                k = k + 1
                If Cond_pago = True Then
                    ss = "i" & Format(k, "00") & Left("VENTA A CREDITO,Vence: " & FechaVence, qw)
                    t = Impr_thfka.SendCmd(ss)
                Else
                    ss = "i" & Format(k, "00") & Left("VENTA DE CONTADO", qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
                ' mensajeNuevo may therefore be printed twice: here in the header and again as the
                ' footer line.
                If mensajeNuevo.Length > 2 Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Left(mensajeNuevo, qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
            End If
            Threading.Thread.Sleep(50)
            ' PFNerror is checked again before any item is sent, so the document can still be
            ' cancelled while only header lines exist.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            'producto(salto largo+cod_barra+producto)

            '************************************linea de Productossss****************************************************
            '@ para los otros con codigos largos debe cortarse
            Dim MCarac As Integer
            ' Maximum number of description characters sent with each item line.
            MCarac = 37
            For l = 0 To i.Rows.Count - 1 'de 1ra pag hasta la ultima
                ' Column 5 selects the tax marker that leads the item command; any label other
                ' than IVA1-IVA3 is sent the same way as EXENTO.
                If i.Item(5, l).Value = "EXENTO" Then
                    siva = " "
                ElseIf i.Item(5, l).Value = "IVA1" Then
                    siva = "!"
                ElseIf i.Item(5, l).Value = "IVA2" Then
                    siva = """"
                ElseIf i.Item(5, l).Value = "IVA3" Then
                    siva = "#"
                Else
                    siva = " "
                End If

                pret = i.Item(3, l).Value
                ' tot_Lin is only used to fill TotalWorkBs when an item cannot be sent.
                tot_Lin = pret * CDbl(i.Item(0, l).Value)
                Dim oidpro As String = ""
                ' With Ogrupo, columns 14, 16 and 17 are appended to the description, so a longer
                ' part of it may fall past MCarac.
                If Ogrupo Then oidpro = " ID (" & i.Item(14, l).Value & ") " & i.Item(16, l).Value & " " & i.Item(17, l).Value
                tproduc = i.Item(2, l).Value & oidpro

                If Fis1 = True Then
                    tproduc = i.Item(1, l).Value.ToString & "-" & i.Item(2, l).Value & oidpro
                End If
                ' A row with zero or negative quantity is printed as a plain "@" text line, with
                ' no price and no tax.
                If CDbl(i.Item(0, l).Value) <= 0 Then
                    ss = "@" & Left(tproduc, MCarac)
                    t = Impr_thfka.SendCmd(ss)
                Else

                    Dim TPrecio As String
                    Dim CantProd As String
                    ' The separators are removed so that only digits are sent. For example, a
                    ' quantity of 2.5 formats as 00002.500 and is sent as 00002500; the price
                    ' digits depend on IdBsFormat.
                    TPrecio = Replace(Replace(Format(pret, IdBsFormat), ",", ""), ".", "")
                    CantProd = Replace(Replace(Format(CDbl(i.Item(0, l).Value), "00000.000"), ",", ""), ".", "")
                    Dim Producto As String
                    ' The item command is made of the tax marker, the price digits, the quantity
                    ' digits and at most 37 description characters, with no delimiters, so the
                    ' field widths must not change.
                    Producto = siva & TPrecio & CantProd & Left(ReemP(tproduc), MCarac)
                    Dim j As Integer = 0
                    t = Impr_thfka.SendCmd(Producto)
                    ' The first send happens before the loop. The loop always waits 60 ms at least
                    ' once, then resends only after a failure, for up to 15 tries in about 900 ms.
                    Do
                        Threading.Thread.Sleep(60)
                        j = j + 1
                        If t = False Then t = Impr_thfka.SendCmd(Producto)
                    Loop Until t Or j = 15


                    ' After 15 failed tries, the line total is left in TotalWorkBs, the status is
                    ' read and the document is cancelled.
                    If j = 15 And t = False Then
                        TotalWorkBs = tot_Lin
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3, the description beyond 37 characters (characters 38-74) follows as an
                ' "@" text line; longer text is cut.
                If Fis3 = True And tproduc.Length > MCarac Then
                    ss = "@" & Mid(tproduc, MCarac + 1, MCarac)
                    t = Impr_thfka.SendCmd(ss)
                End If
            Next

            '*****************************************************************
            t = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            ' Nothing after the items is sent unless the command "3" succeeds.
            If t = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 = True Then
                ' The barcode is printed only when both Fis5 and SIcodigobarra are set and
                ' BIO_CodigoBarra returns a non-empty command for PedNum.
                If SIcodigobarra = True Then
                    Dim ff As String = BIO_CodigoBarra(PedNum, "y")
                    If ff <> "" Then
                        t = Impr_thfka.SendCmd(ff)
                    End If
                End If
            End If
            If Tot_Desc > 0 Then
                ' Both separators are removed, as for the item price and quantity; 15.5 formats as
                ' 0000015.50 and is sent as 000001550.
                strdescuento = Format(Tot_Desc, "0000000.00")
                t = Impr_thfka.SendCmd("q-" & Replace(Replace(strdescuento, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Threading.Thread.Sleep(50)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                ' The surcharge is sent from the percentage prRec, not from Tot_Recargo; 5 becomes
                ' 05.00, sent as 0500.
                strrecargo = Format(prRec, "00.00")
                t = Impr_thfka.SendCmd("p" & "+" & Replace(Replace(strrecargo, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Threading.Thread.Sleep(50)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            'Mensaje de pie de Pagina
            If mensajeNuevo.Length > 2 Then
                ' kPie is local and starts at 0, so the footer message is always sent as line
                ' "i01".
                kPie = kPie + 1
                ss = "i" & Format(kPie, "00") & Left(mensajeNuevo, qw)
                t = Impr_thfka.SendCmd(ss)
            End If

            ' A credit sale sends only "109"; a cash sale sends the payment breakdown through
            ' BIO_MediosdePagos.
            If Cond_pago = True Then
                t = Impr_thfka.SendCmd("109")
                Threading.Thread.Sleep(50)
            Else
                t = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            ' Only the last command's result decides success: the port is closed with True, or the
            ' document is cancelled if the status read reports True.
            If t = False Then PFNerror = True
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Any exception, including a bad cell value in CDbl, shows a message, cancels the
            ' document and sets PFNerror.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function
    ''' <summary>
    ''' para Nota de Credito con datos fiscales, nuevo metodo, con envio de todas las lineas de texto a imprimir en legal
    ''' </summary>
    Friend Function BIO_350_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                           ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                           ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                           ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                           ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                          ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                          ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String,
                          ByVal serialprt1 As String) As Boolean
        ' Credit-note version of BIO_350_Legal. It has no transport, boxes, seller or
        ' payment-condition header lines and no Ogrupo id text, and it adds the affected invoice
        ' and the printer serial.
        Dim k As Short
        Dim kPie As Short
        Dim i As DataGridView = Obji
        Dim pret, tot_Lin As Double
        Dim tproduc As String
        Dim ss, strrecargo, strdescuento As String
        Dim t As Boolean
        Dim sncost As Char
        Dim MCarac As Integer = 37
        ' Every item command of the note starts with this prefix, followed by a digit tax code
        ' instead of the invoice's symbol.
        Dim TipoNota As String = "d"

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim qw As Integer
            qw = 56 'cantidad de caracteres que puede imprimir la impresora
            ' The customer block follows the same rules and widths as the invoice: a 30-character
            ' id line, a name wrapped after 47 characters, and up to two address lines.
            If clinti <> Nothing And cii <> Nothing Then
                k = k + 1
                ss = "i" & Format(k, "00") & Left(idpais.ToString & " " & cii, 30)
                t = Impr_thfka.SendCmd(ss)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If

                k = k + 1
                ss = "i" & Format(k, "00") & Left("CLIENTE: " & Left(UCase(clinti), qw - 9), qw)
                t = Impr_thfka.SendCmd(ss)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > qw - 9 Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Mid(UCase(clinti), qw - 9 + 1, qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
                If diri <> Nothing Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Left(diri, qw)
                    t = Impr_thfka.SendCmd(ss)

                    If diri.Length > qw Then
                        k = k + 1
                        ss = "i" & Format(k, "00") & Mid(diri, qw + 1, qw)
                        t = Impr_thfka.SendCmd(ss)
                    End If
                End If
                If tili <> Nothing Then
                    k = k + 1
                    ss = "i" & Format(k, "00") & Left("Tlf: " & tili, qw)
                    t = Impr_thfka.SendCmd(ss)
                End If
            End If

            k = k + 1
            ' The affected-invoice line combines nota1 and nota2 and is cut to 56 characters, so a
            ' long value can lose the date.
            ss = "i" & Format(k, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, qw)
            t = Impr_thfka.SendCmd(ss)

            k = k + 1
            ' serialprt1 is printed as given; this line and the previous one are sent even when
            ' the customer block was skipped.
            ss = "i" & Format(k, "00") & Left("Impresora: " & serialprt1, qw)
            t = Impr_thfka.SendCmd(ss)

            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            'producto(salto largo+cod_barra+producto)

            '************************************linea de Productossss****************************************************
            '@ para los otros con codigos largos debe cortarse

            For l = 0 To i.Rows.Count - 1 'de 1ra pag hasta la ultima
                ' Tax labels map to the digits 0-3; unknown labels are sent as 0, the same as
                ' EXENTO.
                If i.Item(5, l).Value = "EXENTO" Then
                    sncost = "0"
                ElseIf i.Item(5, l).Value = "IVA1" Then
                    sncost = "1"
                ElseIf i.Item(5, l).Value = "IVA2" Then
                    sncost = "2"
                ElseIf i.Item(5, l).Value = "IVA3" Then
                    sncost = "3"
                Else
                    sncost = "0"
                End If

                pret = i.Item(3, l).Value
                tot_Lin = pret * CDbl(i.Item(0, l).Value)
                ' Unlike the invoice, the description here never carries the Ogrupo id text.
                tproduc = i.Item(2, l).Value

                If Fis1 = True Then
                    tproduc = i.Item(1, l).Value.ToString & "-" & i.Item(2, l).Value
                End If
                If CDbl(i.Item(0, l).Value) <= 0 Then
                    ss = "@" & Left(tproduc, MCarac)
                    t = Impr_thfka.SendCmd(ss)
                Else

                    Dim TPrecio As String
                    Dim CantProd As String
                    TPrecio = Replace(Replace(Format(pret, IdBsFormat), ",", ""), ".", "")
                    CantProd = Replace(Replace(Format(CDbl(i.Item(0, l).Value), "00000.000"), ",", ""), ".", "")
                    Dim Producto As String
                    ' For example, an IVA1 row sends "d1", then the price digits, then the 8
                    ' quantity digits, then the description.
                    Producto = TipoNota & sncost & TPrecio & CantProd & Left(ReemP(tproduc), MCarac)
                    Dim j As Integer = 0
                    t = Impr_thfka.SendCmd(Producto)
                    ' Same retry rule as the invoice: up to 15 tries, 60 ms apart.
                    Do
                        Threading.Thread.Sleep(60)
                        j = j + 1
                        If t = False Then t = Impr_thfka.SendCmd(Producto)
                    Loop Until t Or j = 15

                    If j = 15 And t = False Then
                        TotalWorkBs = tot_Lin
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If Fis3 = True And tproduc.Length > MCarac Then
                    ss = "@" & Mid(tproduc, MCarac + 1, MCarac)
                    t = Impr_thfka.SendCmd(ss)
                End If
            Next

            '*****************************************************************
            t = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            If t = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim ff As String = BIO_CodigoBarra(PedNum, "y")
                    If ff <> "" Then
                        t = Impr_thfka.SendCmd(ff)
                    End If
                End If
            End If
            If Tot_Desc > 0 Then
                ' Encoded as in the invoice: 15.5 is sent as q-000001550.
                strdescuento = Format(Tot_Desc, "0000000.00")
                t = Impr_thfka.SendCmd("q-" & Replace(Replace(strdescuento, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Threading.Thread.Sleep(50)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                ' As in the invoice, the surcharge percentage prRec is sent, not Tot_Recargo.
                strrecargo = Format(prRec, "00.00")
                t = Impr_thfka.SendCmd("p" & "+" & Replace(Replace(strrecargo, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Threading.Thread.Sleep(50)
                If t = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            'Mensaje de pie de Pagina
            If mensajeNuevo.Length > 2 Then
                kPie = kPie + 1
                ss = "i" & Format(kPie, "00") & Left(mensajeNuevo, qw)
                t = Impr_thfka.SendCmd(ss)
            End If

            ' The note ends the same way as the invoice, so a credit condition sends "109" and a
            ' cash condition sends the payment lines.
            If Cond_pago = True Then
                t = Impr_thfka.SendCmd("109")
                Threading.Thread.Sleep(50)
            Else
                t = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            If t = False Then PFNerror = True
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Same handling as the invoice: message, cancel, PFNerror set, and False returned.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function
End Class

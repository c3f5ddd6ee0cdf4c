' Prints a fiscal document on a printer through Impr_thfka.SendCmd, building it from the rows of a
' DataGridView. Both methods follow the same order: prepare and check the printer, send customer
' header lines, send one command per grid row, then the subtotal "3", an optional barcode,
' discount and surcharge, a trailing message, and finally either "109" for credit sales or
' BIO_MediosdePagos for payments. They share class state such as PFNerror, TotalWorkBs and the
' Fis1, Fis3, Fis5 and SIcodigobarra flags. Checked failures call BIO_CancelTR and return False,
' while the successful path calls BIO_Closeport and returns True.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only after the payment step succeeds and the port is closed. Grid columns read
    ''' are 0 quantity, 1 (prefixed when Fis1 is set), 2 description, 3 unit price, 5 tax label, and
    ''' 14, 16 and 17 when Ogrupo is set.
    ''' </summary>
    Friend Function BIO_280_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                  ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                  ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                                  ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                  ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                                  ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                                  ByVal MontosPagadosDet() As String,
                                  ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                                  ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String,
                                  ByVal Ogrupo As Boolean) As Boolean
        Dim i As DataGridView = DirectCast(Obji, DataGridView)
        Dim iby As Short
        Dim iby2 As Short
        ' Start-up order matters: the port is prepared, the status is read (a True result marks
        ' PFNerror), BIO_Checkflagf21 runs, and only after a 100 ms pause is PFNerror tested, so
        ' nothing is sent once an error is flagged.
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try

            Dim u As Boolean
            Dim iprec As Double, iprec2 As double
            Dim s As Char
            Dim lmax As Integer = 42
            ' In Visual Basic a String compared with Nothing treats Nothing as "", so this block
            ' runs only when both name and ID are non-empty; if either is empty, the address and
            ' phone lines are skipped as well.
            If clinti <> Nothing And cii <> Nothing Then
                u = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))

                If u = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' The name field takes lmax - 13 = 29 characters; for a 35-character name the
                ' first 29 go here and the remaining 6 are sent uppercased as header line "i00".
                u = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, lmax - 13))

                If u = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > lmax - 13 Then
                    u = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), lmax - 13 + 1, lmax))

                End If
                ' Header lines are numbered by iby through Format(iby, "00"), giving "i01", "i02"
                ' and so on in sending order. The address fills one 42-character line and, if
                ' longer, a second with characters 43 to 84; anything past 84 is dropped.
                If diri <> Nothing Then
                    iby += CShort(1)
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(diri, lmax))
                    If diri.Length > lmax Then
                        iby += CShort(1)
                        u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Mid(diri, lmax + 1, lmax))
                    End If
                End If
                If tili <> Nothing Then
                    iby += CShort(1)
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, lmax))
                End If
            End If
            ' Transporte, CajasBul and vendedor are read with .Length, so a Nothing value raises
            ' an exception that ends in the Catch block. Transporte and CajasBul need at least two
            ' characters, vendedor at least three.
            If Transporte.Length > 1 Then
                iby += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(Transporte, lmax))
            End If
            If CajasBul.Length > 1 Then
                iby += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(CajasBul, lmax))
            End If
            If vendedor.Length > 2 Then
                iby += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(vendedor, lmax))
            End If
            ' The payment-condition line and optional message are only added while fewer than 9
            ' header lines were used. Example: a two-line address, phone, transport, boxes and
            ' seller make iby 6, so the condition becomes "i07" and the message "i08"; with iby at
            ' 9 both are skipped.
            If iby < 9 Then
                iby += CShort(1)
                If Cond_pago = True Then
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO,Vence: " & FechaVence, lmax))
                Else
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", lmax))
                End If
                If mensajeNuevo.Length > 2 Then
                    iby += CShort(1)
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, lmax))
                End If
            End If
            '    ####################################
            '    # Cuerpo de la factura (Items) Comando @
            '    ####################################
            '    <STX> @ <Texto> <TAB> <Cantidad> <TAB> <Precio> <TAB> <Monto> <TAB> <Codigo> <TAB><Alicuota> <TAB> <FlagDepartamento> <CR> etc <ETX>
            '<Texto>     : 40 caracteres
            '<Cantidad>  : entero de 5 dígitos + separador de decimales + 3 decimales (los puntos son tomados como comas).
            '<Precio>    : entero de 10 dígitos + separador de dec + 2 decimales(los puntos son tomados como comas).
            '<Monto>     : entero de 10 dígitos + separador de dec + 2 decimales(los puntos son tomados como comas).
            '            : opcional (enviar ""), máximo 15 caracteres. No es un campo numérico, es solo texto.
            '            : opcional, '0' (cero): asociado al depto 1, '1' (uno): depto 2, etc.
            '<TAB>        : caracter tab (Ascii 9),
            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            Dim mlargo As Integer = 40
            Dim k As Integer
            ' One command per grid row, in row order. The tax label in column 5 picks the prefix
            ' character: "EXENTO" and any unrecognised label give a space, "IVA1" gives "!",
            ' "IVA2" a double quote, "IVA3" "#".
            For k = 0 To i.Rows.Count - 1
                If i.Item(5, k).Value = "EXENTO" Then
                    s = " "c
                ElseIf i.Item(5, k).Value = "IVA1" Then
                    s = "!"c
                ElseIf i.Item(5, k).Value = "IVA2" Then
                    s = """"c
                ElseIf i.Item(5, k).Value = "IVA3" Then
                    s = "#"c
                Else
                    s = " "c
                End If
                ' iprec is the unit price and iprec2 the line total (price × quantity); iprec2 is
                ' only stored, in TotalWorkBs, when the row finally fails.
                iprec = CDbl(i.Item(3, k).Value)
                iprec2 = iprec *
                    CDbl(i.Item(0, k).Value)
                Dim _detalle As String = ""
                ' With Ogrupo set, columns 14, 16 and 17 are appended to the description, which
                ' can push it past the 40 characters printed on the item line.
                If Ogrupo = True Then
                    _detalle = " ID (" & i.Item(14, k).Value & ") " & i.Item(16, k).Value & " " & i.Item(17, k).Value
                End If
                Dim mcoment As String = i.Item(2, k).Value & _detalle
                If Fis1 = True Then mcoment = (i.Item(1, k).Value.ToString & "-") & i.Item(2, k).Value & _detalle
                ' A row whose quantity is zero or negative is printed as a text-only "@" line with
                ' no price or amount.
                If CDbl(i.Item(0, k).Value) <= 0 Then
                    u = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(mcoment, mlargo))
                Else
                    ' Separators are stripped after formatting, so the command carries only digits
                    ' whichever decimal mark the culture uses. For quantity 2.5 the pattern
                    ' "00000.000" gives "00002.500" or "00002,500", and then "00002500".
                    Dim Mdespacho As String = Replace(Replace(Format(iprec, IdBsFormat), ",", ""), ".", "")
                    Dim mcantidad As String = Replace(Replace(Format(CDbl(i.Item(0, k).Value), "00000.000"), ",", ""), ".", "")
                    ' The item command is the tax character, price digits, quantity digits and at
                    ' most 40 characters of the description after ReemP.
                    Dim cms As String = s & Mdespacho & mcantidad & Microsoft.VisualBasic.Left(ReemP(mcoment), mlargo)
                    Dim qq As Integer = 0
                    u = Impr_thfka.SendCmd(cms)
                    ' A rejected line is sent again after each pause: 60 ms after an accepted
                    ' line and at most 900 ms (15 × 60) for a rejected one.
                    Do
                        System.Threading.Thread.Sleep(60)
                        qq += 1
                        If u = False Then u = Impr_thfka.SendCmd(cms)
                    Loop Until (u = True Or qq = 15)
                    ' After 15 rejected attempts the line total is saved in TotalWorkBs, the
                    ' status is read, and the document is cancelled.
                    If qq = 15 And u = False Then
                        TotalWorkBs = iprec2
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3 set, characters 41 to 80 of a longer description go out as an extra
                ' "@" text line and anything beyond 80 is dropped; this also runs after a
                ' zero-quantity row.
                If Fis3 = True And mcoment.Length > mlargo Then
                    u = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(mcoment, mlargo + 1, mlargo))
                End If
            Next

            '    ####################################
            '    # Subtotal
            '    ####################################
            '    <STX> 3 <CR> <ETX>
            u = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            ' A rejected subtotal cancels the document, so no discount, surcharge or payment is
            ' sent.
            If u = False Then
                BIO_CancelTR()
                Return False
            End If
            ' A barcode is only sent when Fis5 and SIcodigobarra are both set and BIO_CodigoBarra
            ' returns a non-empty command for PedNum; its send result does not affect the outcome,
            ' since u is reassigned before it is next checked.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim ccb As String = BIO_CodigoBarra(PedNum, "y")
                    If ccb <> "" Then
                        u = Impr_thfka.SendCmd(ccb)
                    End If
                End If
            End If

            ' The discount is sent as the amount Tot_Desc; prdes and Tot_Recargo are never sent.
            ' Both separators are removed, so 150.5 becomes "000015050".
            If Tot_Desc > 0 Then
                Dim cmsD As String = Format(Tot_Desc, "0000000.00")
                u = Impr_thfka.SendCmd("q-" & Replace(Replace(cmsD, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If u = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The surcharge is taken from prRec with two integer digits. For example, 5 becomes
            ' "05,00" or "05.00" and then "0500".
            If prRec > 0 Then
                Dim cmsd As String = Format(prRec, "00.00")
                u = Impr_thfka.SendCmd("p+" & Replace(Replace(cmsd, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If u = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The message is sent again after the totals, numbered from iby2, which starts at 0,
            ' so it always goes out as line "i01" whatever iby reached in the header.
            If mensajeNuevo.Length > 2 Then
                iby2 += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, lmax))
            End If
            ' MSJ
            '<STX> i <NumeroLinea> <TAB> <Texto> <CR> <ETX>
            '<NumeroLinea> : entre 01 y 10 según el modelo de impresora.
            '<Texto>       : 40 caracteres.
            If Cond_pago = True Then
                ' A credit sale is closed with the fixed command "109"; otherwise
                ' BIO_MediosdePagos sends the payments from MontosPagados and MontosPagadosDet.
                ' Either result decides whether the document succeeds.
                u = Impr_thfka.SendCmd("109")

                Threading.Thread.Sleep(50)
            Else
                u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            '    ####################################
            If u = False Then PFNerror = True
            ' Success closes the port and returns True. On failure the document is cancelled only
            ' when BIO_GetReadStatus returns True, the same result that marks an error at
            ' start-up.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If
        Catch ex As Exception
            ' Any exception in the Try, such as one from a Nothing string or a non-numeric grid
            ' value passed to CDbl, shows a message, cancels the document and leaves PFNerror set.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Follows the same sequence as BIO_280_Legal with these differences: empty name and ID become
    ''' "No Aplica", the name is sent before the ID, three reference fields are added, the header
    ''' has no transport, boxes, seller or payment-condition lines, tax characters are digits, and
    ''' each item command starts with "d".
    ''' </summary>
    Friend Function BIO_280_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                               ByVal prRec As Double,
                                          ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                                          ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                          ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                                          ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                          ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                                          ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim i As DataGridView = DirectCast(Obji, DataGridView)

        Dim iby As Short
        Dim iby2 As Short
        ' largonota fixes the printed description width at 40, while lmax = 42 limits header
        ' lines.
        Dim largonota As Integer = 40
        Dim cms1 As String
        cms1 = "d"
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try

            Dim u As Boolean
            Dim iprec As Double, iprec2 As double
            Dim s As Char
            Dim lmax As Integer = 42
            ' Comparing with "" also matches Nothing in Visual Basic, so a missing name or ID is
            ' sent as "No Aplica" rather than skipping the fields.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            u = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, lmax - 13))
            If u = False Then
                BIO_CancelTR()
                Return False
            End If
            u = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
            If u = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The serial is cut to 32 characters and also becomes "No Aplica" when empty.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' These three reference fields only set PFNerror on rejection instead of returning at
            ' once; the flag is tested after the address and phone lines. The "iD*" field joins
            ' the first 6 and last 2 characters of nota2, so "1234567890" becomes "12345690".
            u = Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15))
            If u = False Then PFNerror = True
            u = Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32))
            If u = False Then PFNerror = True
            u = Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))
            If u = False Then PFNerror = True
            If diri <> Nothing Then
                iby += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left(diri, lmax))
                If diri.Length > lmax Then
                    iby += CShort(1)
                    u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Mid(diri, lmax + 1, lmax))
                End If
            End If

            If tili <> Nothing Then
                iby += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, lmax))
            End If

            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()

                Return False
            End If
            Dim k As Integer
            ' Tax labels map to the digits "0" to "3" here, with unknown labels treated like
            ' "EXENTO".
            For k = 0 To i.Rows.Count - 1
                If i.Item(5, k).Value = "EXENTO" Then
                    s = "0"c
                ElseIf i.Item(5, k).Value = "IVA1" Then
                    s = "1"c
                ElseIf i.Item(5, k).Value = "IVA2" Then
                    s = "2"c
                ElseIf i.Item(5, k).Value = "IVA3" Then
                    s = "3"c
                Else
                    s = "0"c
                End If
                iprec = CDbl(i.Item(3, k).Value)
                iprec2 = iprec *
                    CDbl(i.Item(0, k).Value)
                ' There is no Ogrupo detail here; the description is column 2, preceded by column
                ' 1 and a hyphen when Fis1 is set.
                Dim mcoment As String = i.Item(2, k).Value
                If Fis1 = True Then mcoment = (i.Item(1, k).Value.ToString & "-") & i.Item(2, k).Value
                If CDbl(i.Item(0, k).Value) <= 0 Then
                    u = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(mcoment, largonota))
                Else
                    Dim Mdespacho As String = Replace(Replace(Format(iprec, IdBsFormat), ",", ""), ".", "")
                    Dim mcantidad As String = Replace(Replace(Format(CDbl(i.Item(0, k).Value), "00000.000"), ",", ""), ".", "")
                    ' cms1 = "d" comes first, so an item reads "d", tax digit, price digits,
                    ' quantity digits, then up to 40 description characters; the retry loop below
                    ' behaves as in BIO_280_Legal.
                    Dim cms As String = cms1 & s & Mdespacho & mcantidad & Microsoft.VisualBasic.Left(ReemP(mcoment), largonota)
                    Dim qq As Integer = 0
                    u = Impr_thfka.SendCmd(cms)
                    Do
                        System.Threading.Thread.Sleep(60)
                        qq += 1
                        If u = False Then u = Impr_thfka.SendCmd(cms)
                    Loop Until (u = True Or qq = 15)
                    If qq = 15 And u = False Then
                        TotalWorkBs = iprec2
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 = True And mcoment.Length > largonota Then
                    u = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(mcoment, largonota + 1, largonota))
                End If
            Next

            '    ####################################
            '    # Subtotal
            '    ####################################
            '    <STX> 3 <CR> <ETX>
            u = Impr_thfka.SendCmd("3")
            Threading.Thread.Sleep(50)
            If u = False Then
                BIO_CancelTR()

                Return False
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim ccb As String = BIO_CodigoBarra(PedNum, "y")
                    If ccb <> "" Then
                        u = Impr_thfka.SendCmd(ccb)
                    End If
                End If
            End If

            ' Discount, surcharge, message and payment steps repeat the encoding and failure
            ' handling of BIO_280_Legal.
            If Tot_Desc > 0 Then
                Dim cmsD As String = Format(Tot_Desc, "0000000.00")
                u = Impr_thfka.SendCmd("q-" & Replace(Replace(cmsD, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If u = False Then
                    BIO_CancelTR()

                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim cmsd As String = Format(prRec, "00.00")
                u = Impr_thfka.SendCmd("p+" & Replace(Replace(cmsd, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If u = False Then
                    BIO_CancelTR()

                    Return False
                End If
            End If
            If mensajeNuevo.Length > 2 Then
                iby2 += CShort(1)
                u = Impr_thfka.SendCmd("i" & Microsoft.VisualBasic.Format(iby2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, lmax))
            End If
            ' MSJ
            '<STX> i <NumeroLinea> <TAB> <Texto> <CR> <ETX>
            '<NumeroLinea> : entre 01 y 10 según el modelo de impresora.
            '<Texto>       : 40 caracteres.
            If Cond_pago = True Then
                u = Impr_thfka.SendCmd("109")

                Threading.Thread.Sleep(50)
            Else
                u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            '    ####################################
            If u = False Then PFNerror = True
            ' Only an untouched PFNerror and an accepted payment step close the port and return
            ' True.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If
        Catch ex As Exception
            ' As in BIO_280_Legal, any exception shows the message, cancels the document and
            ' returns False.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class

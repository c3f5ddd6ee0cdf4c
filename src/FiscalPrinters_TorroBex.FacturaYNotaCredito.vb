' Builds fiscal printer commands and sends them over a serial port. Two audit-memory report
' requests, one by number range and one by date range, assemble a raw byte frame, write it and
' turn the printer's reply into an "OK|...|..." or "ER|...|..." string. Two document routines
' print an invoice and a credit note from the rows of a DataGridView. Both run in a fixed order:
' check the printer, open the document, send each row, apply per-tax discounts and the IGTF
' amount, close partially, add footer text lines, then close totally. A failure while items are
' sent, at the partial close or from an exception cancels the open document via RIGCancelDocFiscal
' and sets the shared PFNerror flag.
Imports Colegios.ModMain
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class FiscalPrinters_TorroBex

    ''' <summary>
    ''' Requests the audit-memory report for a range given by two numbers. The frame is STX, SEC,
    ''' command, SEP, first value, SEP, second value, SEP, the Ncle character, ETX, then four check
    ''' bytes from GettheBcc. The result has three pipe-separated fields: status, then two detail
    ''' fields.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxNumero(Nnum1 As String, Nnum2 As String, Ncle As String) As String
        Dim textoNum1() As Byte = DevolverTextoFormateado(Nnum1)
        Dim textoNum2() As Byte = DevolverTextoFormateado(Nnum2)
        Try
            ' &H3D is 61, so mCMD holds the text "61", and assigning it to a Byte element converts
            ' it back to the byte 61.
            Dim mCMD As String = Convert.ToDecimal(&H3D)
            ' These hold the highest index of each formatted array, not its length. The copy loops
            ' below stop one short of it, so each array's last byte is not sent.
            Dim longitud1 As Integer = UBound(textoNum1)
            Dim longitud2 As Integer = UBound(textoNum2)
            ' The size covers the fixed bytes plus both copied values. For example, with UBound 5
            ' and 7 the array has 25 elements, indices 0 to 24.
            Dim intArray(0 To 12 + longitud1 + longitud2) As Byte
            intArray(0) = CByte(STX)
            intArray(1) = CByte(SEC)
            intArray(2) = mCMD
            intArray(3) = CByte(SEP)
            Dim contador As Integer = 4
            For indice As Integer = 0 To longitud1 - 1
                intArray(contador) = textoNum1(indice)
                contador += 1
            Next
            intArray(contador) = CByte(SEP)
            contador += 1
            For indice As Integer = 0 To longitud2 - 1
                intArray(contador) = textoNum2(indice)
                contador += 1
            Next
            intArray(contador) = CByte(SEP)
            contador += 1
            ' Asc takes only the first character of Ncle. An empty Ncle throws inside the Try and
            ' ends in the generic error result.
            intArray(contador) = Asc((Ncle))
            contador += 1
            intArray(contador) = CByte(ETX)
            ' GettheBcc gets the frame after ETX is placed, while the four check-byte slots after
            ' it are still zero.
            Dim bcc() As Byte = GettheBcc(intArray)
            contador += 1
            intArray(contador) = bcc(0)
            contador += 1
            intArray(contador) = bcc(1)
            contador += 1
            intArray(contador) = bcc(2)
            contador += 1
            intArray(contador) = bcc(3)
            ' The whole array is written in one call, and the reply is read synchronously right
            ' after it.
            PuertoFiscalPrinter.Write(intArray, 0, intArray.Length)

            Dim mDatosREcibidos As String = RecibirComando()
            ' The reply is split on character 28. Field 3 must exist, so a reply with fewer than
            ' three separators raises an index error that the Catch turns into the generic error.
            Dim mArrDatos() As String = Split(mDatosREcibidos & Chr(28), Chr(28))
            Dim mArrValid() As String = Split(ValidarRespuestas(mArrDatos(3)), "|")
            ' ValidarRespuestas returns pipe-separated text whose first field is "OK" on success.
            ' Otherwise its second and third fields are passed through as the error detail.
            If mArrValid(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & mArrValid(1) & "|" & mArrValid(2)
            End If
        Catch ex As Exception
            ' Exceptions from DevolverTextoFormateado are raised before the Try, so they reach the
            ' caller instead of this result.
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Same frame layout and reply handling as the number-range request, but it sends two date
    ''' values with command &amp;H3C, which is 60.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxFecha(Nfecha1 As String, Nfecha2 As String, Ncle As String) As String
        Dim textoFecha1() As Byte = DevolverTextoFormateado(Nfecha1)
        Dim textoFecha2() As Byte = DevolverTextoFormateado(Nfecha2)
        Try
            Dim mCMD As String = Convert.ToDecimal(&H3C)
            Dim longitud1 As Integer = UBound(textoFecha1)
            Dim longitud2 As Integer = UBound(textoFecha2)
            Dim intArray(0 To 12 + longitud1 + longitud2) As Byte
            intArray(0) = CByte(STX)
            intArray(1) = CByte(SEC)
            intArray(2) = mCMD
            intArray(3) = CByte(SEP)
            Dim contador As Integer = 4
            For indice As Integer = 0 To longitud1 - 1
                intArray(contador) = textoFecha1(indice)
                contador += 1
            Next
            intArray(contador) = CByte(SEP)
            contador += 1
            For indice As Integer = 0 To longitud2 - 1
                intArray(contador) = textoFecha2(indice)
                contador += 1
            Next
            intArray(contador) = CByte(SEP)
            contador += 1
            intArray(contador) = Asc((Ncle))
            contador += 1
            intArray(contador) = CByte(ETX)
            Dim bcc() As Byte = GettheBcc(intArray)
            contador += 1
            intArray(contador) = bcc(0)
            contador += 1
            intArray(contador) = bcc(1)
            contador += 1
            intArray(contador) = bcc(2)
            contador += 1
            intArray(contador) = bcc(3)
            PuertoFiscalPrinter.Write(intArray, 0, intArray.Length)

            Dim mDatosREcibidos As String = RecibirComando()
            Dim mArrDatos() As String = Split(mDatosREcibidos & Chr(28), Chr(28))
            Dim mArrValid() As String = Split(ValidarRespuestas(mArrDatos(3)), "|")
            If mArrValid(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & mArrValid(1) & "|" & mArrValid(2)
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Prints a fiscal invoice from the grid rows. Returns True only when the total close succeeds,
    ''' with no error on the way. When RIGCheckPrinter fails, no document is opened and the function
    ''' ends without a Return, so it yields the Boolean default False.
    ''' </summary>
    Friend Function RIGLegal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, Ogrupo As Boolean, NmontoIGTF As Double) As Boolean
        ' Obji must be a DataGridView; any other type fails this conversion before anything is
        ' printed.
        Dim Obj As DataGridView = Obji
        Dim micant As Double
        Dim Mtipo As String
        ' The customer name is cut to 50 characters when the document is opened.
        Dim Tamano As Integer = 50

        ' SerialesAdd is shared state. It is emptied here so that content left from an earlier
        ' document cannot trigger the serials sheet printed at the end.
        SerialesAdd.Length = 0

        PFNerror = False
        If RIGCheckPrinter() Then

            PFNerror = False
            ' A missing name or ID turns the buyer into a generic "NO CONTRIBUYENTE" with ID "0".
            ' Either value alone being empty replaces both.
            If clinti = "" Or cii = "" Then
                clinti = "NO CONTRIBUYENTE"
                cii = "0"
            End If

            cii = ToFixRiCustomer(cii) 'para corregir J0000000/G0000000

            ' If the invoice cannot be opened, a cancel is still sent in case the printer left a
            ' document half-open.
            If Not AbrirFactura(ReemP(Left(clinti, Tamano)), ReemP(cii)) Then
                RIGCancelDocFiscal()
                PFNerror = True
                Return False
            Else

                Try
                    ' Column 5 holds the tax name. It is matched against DevTaxNameSTR entries 0,
                    ' 1, 2, 3 and 5 to give the letters E, G, R, A and P; entry 4 is never
                    ' checked. Any name that matches none of them is sent as E.
                    For c As Integer = 0 To Obj.Rows.Count - 1
                        '***Impuesto por linea
                        If Obj.Item(5, c).Value = DevTaxNameSTR(0) Then
                            Mtipo = "E"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(1) Then
                            Mtipo = "G"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(2) Then
                            Mtipo = "R"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(3) Then
                            Mtipo = "A"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(5) Then
                            Mtipo = "P"
                        Else
                            Mtipo = "E"
                        End If
                        '***Fin de Impuesto por linea
                        micant = Obj.Item(3, c).Value
                        ' Column 3 is raised by the prRec percent surcharge before sending: 100
                        ' with prRec 10 goes out as 110.
                        Dim rrec As Double = micant * prRec / 100
                        micant = micant + rrec
                        Dim mopc2 As String = ""
                        ' With grouping on, the row's ID (column 14) and columns 16 and 17 are
                        ' appended to the description.
                        If Ogrupo Then
                            mopc2 = " ID (" & Obj.Item(14, c).Value & ") " & Obj.Item(16, c).Value & " " & Obj.Item(17, c).Value
                        End If
                        Dim midesc As String = Obj.Item(2, c).Value & mopc2
                        ' Fis1 puts the code from column 1 and a dash before the name.
                        If Fis1 = True Then
                            midesc = Obj.Item(1, c).Value.ToString & "-" & Obj.Item(2, c).Value & mopc2 'le agrega el codigo antes del nombre
                        End If

                        Dim longfila As Integer
                        ' 31 is the description width of an item line; footer lines elsewhere use
                        ' 40.
                        longfila = 31

                        ' Fis2 prints the warranty from column 7 as a text line before the item,
                        ' cut to 40 characters after the "Gtia: " prefix.
                        If Fis2 = True And Obj.Item(7, c).Value <> Nothing Then
                            Call RIG_LineaEXFiscal(ReemP("Gtia: " & Left(Obj.Item(7, c).Value, 40)))
                        End If

                        If Fis3 = True Then
                            ' With Fis3, a description longer than 33 characters spills its start
                            ' onto a text line. For a 45-character one, characters 1-40 go on the
                            ' text line and characters 41-45 become the item name. For a
                            ' 36-character one, characters 1-31 go on the text line and 32-36
                            ' remain.
                            If midesc.Length > (longfila + 2) Then
                                If midesc.Length > 41 Then
                                    Call RIG_LineaEXFiscal(Left(ReemP(midesc), 40))
                                    midesc = Mid(midesc, 41, longfila)
                                Else
                                    Call RIG_LineaEXFiscal(Left(ReemP(midesc), longfila))
                                    midesc = Mid(midesc, longfila + 1, longfila)
                                End If

                            End If
                        End If

                        ' Only rows with a positive quantity in column 0 are sold as items. Zero
                        ' or negative rows print just their description as non-fiscal text.
                        If CDbl(Obj.Item(0, c).Value) > 0 Then
                            ' The quantity is zero-padded to five integer and three decimal
                            ' places, with commas removed. Where comma is the decimal separator, 2
                            ' becomes "00002,000" and then "00002000".
                            Dim Can As String = Replace(Format(CDbl(Obj.Item(0, c).Value), "00000.000"), ",", "")
                            Dim mPre As String = Replace(My_Formati(micant, 2, 0), ",", "")
                            ' A rejected item aborts the whole invoice and cancels the open
                            ' document.
                            If Not RIG_ItemProd(Left(ReemP(midesc), longfila), Can, mPre, Mtipo) Then
                                RIGCancelDocFiscal()
                                PFNerror = True
                                Return False
                            End If
                        Else
                            Call RIG_LineaEXFiscal(Left(ReemP(midesc), longfila))
                        End If
                    Next

                    ' The global discount is applied after all items, separately for each tax
                    ' class that has a positive subtotal.
                    If prdes > 0 Then
                        Dim mSubT As String = SubTotal()
                        ' Seven extra pipes make sure indices 1 to 5 exist even if SubTotal
                        ' returns a short or empty reply; missing fields then read as 0 through
                        ' Val.
                        Dim ArrayImp() As String = Split(mSubT & "|||||||", "|")
                        Dim subimp As String = ArrayImp(1) 'impuesto excento
                        ' The reply order used is: field 1 exempt, 2 flat, 3 reduced, 4 general, 5
                        ' additional. DescuentoX is called in that order with the same percentage.
                        If Val(subimp) > 0 Then Call DescuentoX("E", prdes)
                        subimp = ArrayImp(2) 'impuesto Planas
                        If Val(subimp) > 0 Then Call DescuentoX("P", prdes)
                        subimp = ArrayImp(3) 'impuesto  Reducidas
                        If Val(subimp) > 0 Then Call DescuentoX("R", prdes)
                        subimp = ArrayImp(4) 'impuesto General
                        If Val(subimp) > 0 Then Call DescuentoX("G", prdes)
                        subimp = ArrayImp(5) 'impuesto Adicional
                        If Val(subimp) > 0 Then Call DescuentoX("A", prdes)
                    End If

                    ' The result of ImpuestoIGTF is not checked, so a failure there does not stop
                    ' the invoice.
                    If NmontoIGTF > 0 Then
                        ImpuestoIGTF(NmontoIGTF)
                    End If

                    PFNerror = False
                    ' The partial close must succeed before footer text is added. Failure cancels
                    ' the document, just as a rejected item does.
                    If Not RIG_CierreParcial() Then
                        RIGCancelDocFiscal()
                        PFNerror = True
                        Return False
                    End If

                    'Responsable de IVA
                    If diri.Length > 1 Then
                        ' Address lines are added only after the partial close. The address is
                        ' split into 40-character chunks, with at most two chunks printed.
                        Call RIG_LineaEXFiscal("Direccion Fiscal:") '1era linea ok
                        Call RIG_LineaEXFiscal(ReemP(Left(diri, 40))) '2da linea
                        If diri.Length > 28 Then Call RIG_LineaEXFiscal(Mid(ReemP(diri), 41, 40)) '3ra linea
                        If tili.Length > 1 Then Call RIG_LineaEXFiscal(Left("Telefono: " & tili, 40))
                    End If

                    ' Cond_pago False means a paid sale, which prints the payment detail and the
                    ' amount paid in the Mone currency. True means credit, which prints only the
                    ' due date.
                    If Cond_pago = False Then
                        Call RIG_LineaEXFiscal("Forma de Pago: " & ReemP(det_Pago))
                        Call RIG_LineaEXFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
                    Else
                        Call RIG_LineaEXFiscal("Credito,Vence el: " & ReemP(FechaVence))
                    End If

                    ' Discount and surcharge lines print the percentage and the total amount
                    ' passed in, cut to 40 characters.
                    If prdes > 0 Then Call RIG_LineaEXFiscal(Left("** Descuento " & prdes & " % " & Tot_Desc, 40))
                    If prRec > 0 Then Call RIG_LineaEXFiscal(Left("** Recargo   " & prRec & " % " & Tot_Recargo, 40))

                    If PedNum <> 0 Then Call RIG_LineaEXFiscal(Left("Pedido: " & PedNum, 40))

                    If Transporte <> Nothing Then Call RIG_LineaEXFiscal(Left(ReemP(Transporte.ToUpper), 40))
                    If CajasBul <> Nothing Then Call RIG_LineaEXFiscal(Left(CajasBul, 40))
                    If vendedor.Length > 2 Then Call RIG_LineaEXFiscal(Left(ReemP(vendedor), 40))
                    If mensajeNuevo <> Nothing Then Call RIG_LineaEXFiscal(Left(mensajeNuevo, 40))

                    If MensajeEnFacturayNotas.ToString <> Nothing Then Call RIG_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))

                    If Not IsContribuyente Then Call RIG_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

                    ' Up to two 40-character lines of FisMsgDynamic are printed, the second only
                    ' when it is longer than 41 characters.
                    If FisMsgDynamic.Length > 2 Then
                        RIG_LineaEXFiscal(Left(FisMsgDynamic.ToString, 40))
                        If FisMsgDynamic.Length > 41 Then Call RIG_LineaEXFiscal(Mid(FisMsgDynamic.ToString, 41, 40))
                    End If

                    If Fis8 = True Then
                        RIG_LineaEXFiscal(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 40))
                    End If

                    ' A failed total close is not followed by a cancel; it only makes the function
                    ' return False.
                    If Not RIG_CierreTotal() Then PFNerror = True
                    If Not PFNerror Then
                        ' The serials sheet prints only after a good close and only when
                        ' SerialesAdd holds more than one character.
                        If SerialesAdd.Length > 1 Then Call RIG_hojaseriales(Obj, clinti, cii, 40)
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    ' An exception after the document is opened shows this message, cancels the
                    ' open document and returns False.
                    MsgBox("Ocurrió un Error durante la facturación," & "¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
                    RIGCancelDocFiscal()
                    PFNerror = True
                    Return False
                End Try

            End If

        End If

    End Function

    ''' <summary>
    ''' Prints a fiscal credit note with the same row and discount handling as the invoice. It
    ''' differs in these ways: it opens against an original document (nota1), the machine serial and
    ''' a reformatted date; it has no grouping, warranty or Fis3 overflow lines; it has no
    ''' payment-condition, dynamic-message or exchange-rate footer; and it does not print a serials
    ''' sheet. When RIGCheckPrinter fails it also ends with the default False.
    ''' </summary>
    Friend Function RIGLegalNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialMaquina As String, NmontoIGTF As Double) As Boolean
        Dim Obj As DataGridView = Obji
        Dim micant As Double
        Dim Mtipo As String
        Dim Tamano As Integer = 50

        SerialesAdd.Length = 0

        PFNerror = False
        If RIGCheckPrinter() Then

            PFNerror = False
            ' nota2 is rebuilt from characters 1-2, characters 4-5 and its last two characters,
            ' joined with slashes. A ten-character value laid out as two digits, separator, two
            ' digits, separator, four digits becomes eight characters.
            nota2 = Left(nota2, 2) & "/" & Mid(nota2, 4, 2) & "/" & Right(nota2, 2)
            If clinti = "" Or cii = "" Then
                clinti = "NO CONTRIBUYENTE"
                cii = "0"
            End If

            cii = ToFixRiCustomer(cii) 'para corregir J0000000/G0000000

            If Not AbrirNotadeCredito(ReemP(Left(clinti, Tamano)), ReemP(cii), nota1, serialMaquina, nota2, "1200") Then 'abrirnotadeCredito(dev,rif,doc original , serial,Fecha dev.,Condicion de pago de la dev)
                RIGCancelDocFiscal()
                PFNerror = True
                Return False
            Else

                Try
                    For c As Integer = 0 To Obj.Rows.Count - 1
                        '***Impuesto por linea
                        If Obj.Item(5, c).Value = DevTaxNameSTR(0) Then
                            Mtipo = "E"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(1) Then
                            Mtipo = "G"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(2) Then
                            Mtipo = "R"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(3) Then
                            Mtipo = "A"
                        ElseIf Obj.Item(5, c).Value = DevTaxNameSTR(5) Then
                            Mtipo = "P"
                        Else
                            Mtipo = "E"
                        End If
                        '***Fin de Impuesto por linea
                        micant = Obj.Item(3, c).Value
                        Dim rrec As Double = micant * prRec / 100
                        micant = micant + rrec

                        ' Descriptions longer than 31 characters are simply cut off here, since
                        ' there is no overflow text line.
                        Dim midesc As String = Obj.Item(2, c).Value
                        If Fis1 = True Then
                            midesc = Obj.Item(1, c).Value.ToString & "-" & Obj.Item(2, c).Value 'le agrega el codigo antes del nombre
                        End If
                        Dim longfila As Integer
                        longfila = 31

                        If CDbl(Obj.Item(0, c).Value) > 0 Then
                            Dim Can As String = Replace(Format(CDbl(Obj.Item(0, c).Value), "00000.000"), ",", "")
                            Dim mPre As String = Replace(My_Formati(micant, 2, 0), ",", "")
                            If Not RIG_ItemProd(Left(ReemP(midesc), longfila), Can, mPre, Mtipo) Then
                                RIGCancelDocFiscal()
                                PFNerror = True
                                Return False
                            End If
                        Else
                            Call RIG_LineaEXFiscal(Left(ReemP(midesc), longfila))
                        End If
                    Next

                    ' Same per-tax discount pass as the invoice, in the same E, P, R, G, A order.
                    If prdes > 0 Then
                        Dim mSubT As String = SubTotal()
                        Dim ArrayImp() As String = Split(mSubT & "|||||||", "|")
                        Dim subimp As String = ArrayImp(1) 'impuesto excento
                        If Val(subimp) > 0 Then Call DescuentoX("E", prdes)
                        subimp = ArrayImp(2) 'impuesto Planas
                        If Val(subimp) > 0 Then Call DescuentoX("P", prdes)
                        subimp = ArrayImp(3) 'impuesto  Reducidas
                        If Val(subimp) > 0 Then Call DescuentoX("R", prdes)
                        subimp = ArrayImp(4) 'impuesto General
                        If Val(subimp) > 0 Then Call DescuentoX("G", prdes)
                        subimp = ArrayImp(5) 'impuesto Adicional
                        If Val(subimp) > 0 Then Call DescuentoX("A", prdes)
                    End If

                    If NmontoIGTF > 0 Then
                        ImpuestoIGTF(NmontoIGTF)
                    End If

                    PFNerror = False
                    ' As in the invoice, a failed partial close cancels the note, but a failed
                    ' total close later only sets PFNerror.
                    If Not RIG_CierreParcial() Then
                        RIGCancelDocFiscal()
                        PFNerror = True
                        Return False
                    End If

                    'Responsable de IVA
                    If diri.Length > 1 Then
                        RIG_LineaEXFiscal("Direccion Fiscal:") '1era linea ok
                        RIG_LineaEXFiscal(ReemP(Left(diri, 40))) '2da linea
                        If diri.Length > 28 Then Call RIG_LineaEXFiscal(Mid(ReemP(diri), 41, 40)) '3ra linea
                        If tili.Length > 1 Then Call RIG_LineaEXFiscal(Left("Telefono: " & tili, 40))
                    End If
                    If prdes > 0 Then RIG_LineaEXFiscal(ReemP("Descuento Global por  " & prdes & "% "))


                    Dim mpagodev As String = "DEVOLUCION: " & ReemP(det_Pago)

                    ' The order number and the return's payment detail share one line, cut to 40
                    ' characters. This line prints even when PedNum is 0.
                    Call RIG_LineaEXFiscal(Left("Pedido: " & PedNum & " " & mpagodev, 40))

                    If Transporte <> Nothing Then Call RIG_LineaEXFiscal(Left(ReemP(Transporte.ToUpper), 40))
                    If CajasBul <> Nothing Then Call RIG_LineaEXFiscal(Left(CajasBul, 40))
                    If vendedor.Length > 2 Then Call RIG_LineaEXFiscal(Left(ReemP(vendedor), 40))
                    If mensajeNuevo <> Nothing Then Call RIG_LineaEXFiscal(Left(mensajeNuevo, 40))

                    If MensajeEnFacturayNotas.ToString <> Nothing Then Call RIG_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))

                    If Not IsContribuyente Then Call RIG_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

                    If Not RIG_CierreTotal() Then PFNerror = True
                    If Not PFNerror Then
                        ' NCreditoGeneral is shared state. If it is still "0" or empty after the
                        ' close, the user is asked to type the number.
                        If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                            MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", vbExclamation, "Error de comunicación")
                            Dim coento As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento")
                            If coento <> "" Then
                                ' A typed number is kept to 20 characters and copied into
                                ' NControlft as well.
                                NCreditoGeneral = Left(coento, 20)
                                NControlft = NCreditoGeneral
                            Else
                                MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbCrLf & "Se le colocará el Numero (1)", vbExclamation, "Numero de Nota de credito")
                            End If
                        End If
                        ' The note returns True after a good close whether or not a number was
                        ' obtained or entered.
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    MsgBox("Ocurrió un Error durante la facturación," & "¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
                    RIGCancelDocFiscal()
                    PFNerror = True
                    Return False
                End Try

            End If

        End If

    End Function


End Class

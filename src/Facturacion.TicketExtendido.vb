' Draws a single receipt-width page for an invoice, ticket, credit note or debit note by writing
' text line by line onto the print graphics surface. A class-level vertical cursor, Cory, moves
' down by a fixed step after each line. The order is company header, document number and dates,
' customer and student block, item rows from ItemsImpresos through maximoTotal, then totals,
' messages, barcode and bottom spacing, with most blocks switched on or off by Plt_Opciones flags.
' It relies on class-level fields being filled before printing and resets the item counters and
' cursor when it finishes.
Imports MySql.Data.MySqlClient
Imports System.Diagnostics.EventLog
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class Facturacion

    ''' <summary>
    ''' Has the shape of a PrintPage handler. Every line is drawn at x 0, and width limits are
    ''' counted in characters rather than measured, using tamñobarra as the line length.
    ''' HasMorePages is always set to False, so all items go on one page however many there are.
    ''' </summary>
    Private Sub FlegalTicketSF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim letra As String = "Arial"
        Dim printFont As New Font(letra, 8, FontStyle.Regular)
        ' Vertical step between consecutive lines; several steps below use a literal 20, which is
        ' the same value.
        Dim incsum As Integer = 20

        ' Maximum characters per line: tipoTicket 0, 2 and 4 give 40, 1, 3 and 5 give 32, and any
        ' other value keeps the default of 40.
        Dim tamñobarra As Short = 40
        If tipoTicket = 0 Then 'Factura 
            tamñobarra = 40
        ElseIf tipoTicket = 1 Then 'ticket
            tamñobarra = 32
        ElseIf tipoTicket = 2 Then 'Credito
            tamñobarra = 40
        ElseIf tipoTicket = 3 Then 'Credito
            tamñobarra = 32
        ElseIf tipoTicket = 4 Then 'Debito
            tamñobarra = 40
        ElseIf tipoTicket = 5 Then 'Debito
            tamñobarra = 32
        End If

        ' Top offset is Plt_Opciones(17) blank lines of 20 units each, so a setting of 2 starts
        ' drawing at Cory 40; this overwrites whatever Cory held from earlier.
        Cory = Plt_Opciones(17) * 20

        If Plt_Opciones(3) = 1 Then
            ev.Graphics.DrawString(Strings.Left(NombreEmpresa.ToString, tamñobarra), printFont, Brushes.Blue, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(Strings.Left(idpais.ToString & ": " & RifEmpresa.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(Strings.Left(DirEmpresa.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(Strings.Left(TelEmpresa.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            Cory += incsum
        End If

        ' The series line is not cut to tamñobarra, unlike most other lines.
        If Plt_Opciones(0) = 1 Then
            Cory += incsum
            ev.Graphics.DrawString("  " & "Serie " & NserieLocal.ToString, printFont, Brushes.Black, 0, Cory)
        End If

        ' Credit notes print NCreditoGeneral as their number, while debit notes print
        ' NDebitogeneral.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("  " & "Nota de Crédito # " & NCreditoGeneral, tamñobarra), printFont, Brushes.Black, 0, Cory)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("  " & "Nota de Débito # " & NDebitogeneral, tamñobarra), printFont, Brushes.Black, 0, Cory)
            End If
        Else
            ' tipoTicket 0, 1 and any value outside 2 to 5 print DocSTR as the label before
            ' NFacturaGeneral.
            If Plt_Opciones(8) = 1 Then
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("  " & DocSTR.ToString & " " & NFacturaGeneral, tamñobarra), printFont, Brushes.Black, 0, Cory)
            End If
        End If

        Cory += incsum
        ev.Graphics.DrawString(Strings.Left("  " & "Fecha: " & FechaEmite1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
        Cory += incsum

        ' Both note branches draw the same two lines: the linked invoice from OtroLoco1 and its
        ' date from FechaVence1, the field that holds the due date for credit sales below.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & OtroLoco1.ToString, printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString("  De Fecha " & FechaVence1.ToString, printFont, Brushes.Black, 0, Cory)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & OtroLoco1.ToString, printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString("  De Fecha " & FechaVence1.ToString, printFont, Brushes.Black, 0, Cory)
        Else
            ' Cond_pago1 True prints the credit due date; otherwise the sale is printed as cash.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  " & "CREDITO - Vence: " & FechaVence1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString(Strings.Left("  " & "CONTADO", tamñobarra), printFont, Brushes.Black, 0, Cory)
            End If
        End If

        ' Three extra units of gap separate the payment line from the order number.
        Cory += incsum + 3
        ev.Graphics.DrawString("  " & "Pedido # " & PedNum1, printFont, Brushes.Black, 0, Cory)
        Cory += incsum

        ' VB string comparison treats Nothing as an empty string, so the whole customer block is
        ' skipped when clinti1 is empty, including the address and phone lines.
        If clinti1.ToString <> Nothing Then
            ev.Graphics.DrawString(ClienteSTR.ToString, printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(Strings.Left(UCase(clinti1.ToString), tamñobarra), printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(idpais.ToString & " " & UCase(cii1.ToString), printFont, Brushes.Black, 0, Cory)
            Cory += incsum

            If diri1.ToString <> Nothing Then
                ' "DIRECCION: " is 11 characters, so the first address line carries tamñobarra -
                ' 11 address characters; with 40 that is characters 1 to 29.
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Strings.Left(diri1.ToString, (tamñobarra) - 11), tamñobarra), printFont, Brushes.Black, 0, Cory)
                Cory += incsum

                ' The second address line starts at character tamñobarra - 10 (30 when the width
                ' is 40) and takes up to tamñobarra characters, so an address longer than 69
                ' characters loses its tail.
                If Strings.Len(diri1.ToString) > (tamñobarra) - 11 Then
                    ev.Graphics.DrawString(Strings.Mid(diri1.ToString, (tamñobarra) - 10, tamñobarra), printFont, Brushes.Black, 0, Cory)
                    Cory += 20
                End If

            End If

            If tili1.ToString <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
            End If
        End If

        Cory += incsum

        ' OGrupo1 True means several students share the document, and each item line then gets an
        ' "ID:" prefix from column 14.
        If OGrupo1 = False Then
            ev.Graphics.DrawString(Strings.Left("Alumno:" & Alumno1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString(Strings.Left("Grado / Sección:" & GradoSecc1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
        Else
            ev.Graphics.DrawString("OBSERVACION: Varios alumnos agrupados en Factura", printFont, Brushes.Black, 0, Cory)
            Cory += incsum
            ev.Graphics.DrawString("OBSERVACION: ID de alumno especificado al lado del detalle", printFont, Brushes.Black, 0, Cory)
        End If

        Cory += incsum
        ev.Graphics.DrawString(StrDup(tamñobarra, "-"), printFont, Brushes.Black, 0, Cory)
        Cory += incsum

        ' The loop is inclusive: rows ItemsImpresos through maximoTotal are drawn, indexed into
        ' Objtt as (column, row). Column 0 is used as the quantity, 1 as an optional category
        ' prefix, 2 as the description, 3 as the per-unit amount and 4 as the right-hand amount.
        While (Not (ItemsImpresos > maximoTotal))
            Dim hcateg As String = ""
            Dim hart As String = ""
            Dim liner3 As String
            If Plantillado.chk2.CheckState = CheckState.Checked Then
                hcateg = Objtt(1, ItemsImpresos).Value & " "
            End If
            liner3 = hcateg & Objtt(2, ItemsImpresos).Value
            If OGrupo1 = True Then
                liner3 = "ID: " & Objtt(14, ItemsImpresos).Value & " " & hcateg & Objtt(2, ItemsImpresos).Value
            End If
            ' A quantity line is drawn only when the quantity is above 1. Plt_Opciones(30) = 0
            ' drops the unit price from that line.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 1 Then
                    hart = "Cant. " & Objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)
                    If Plt_Opciones(30) = 0 Then
                        hart = "Cantidad " & Objtt(0, ItemsImpresos).Value
                    End If
                    ev.Graphics.DrawString(hart, printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If
            End If
            Dim valarch As Short
            valarch = tamñobarra
            Dim preciom As String = ""
            ' The price column is one space plus the amount right-aligned in 20 characters, which
            ' is 21 characters in all, so the description width shrinks to tamñobarra - 21 (19
            ' when the width is 40).
            If Plt_Opciones(31) = 1 Then
                preciom = " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1), 20)
                valarch = tamñobarra - 21
            End If
            Dim linser1 As String = ""
            Dim linser2 As String = ""
            ' Without a price column the description wraps into at most two lines of valarch
            ' characters; with width 40, characters 81 onward are not printed.
            If preciom = "" Then
                linser1 = Strings.Left(liner3, valarch)
                If liner3.Length > valarch Then
                    linser2 = Strings.Mid(liner3, valarch + 1, valarch)
                End If
            Else
                ' A long description fills the first line at full width with no price. The second
                ' line continues from character tamñobarra + 1, is padded to valarch so the price
                ' stays right-aligned, then gets the price. For a 50-character description at
                ' width 40, the first line has characters 1 to 40 and the second has characters 41
                ' to 50, plus 9 spaces and the price.
                If liner3.Length > valarch Then
                    linser1 = Strings.Left(liner3, tamñobarra)
                    linser2 = Strings.Mid(liner3 & Strings.Space(tamñobarra), tamñobarra + 1, valarch) & preciom
                Else
                    ' A short description is padded to valarch so every price ends in the same
                    ' column.
                    linser1 = Strings.Left(liner3 & Strings.Space(valarch), valarch) & preciom
                End If
            End If
            If linser1 <> "" Then
                ev.Graphics.DrawString(linser1, printFont, Brushes.Black, 0, Cory)
            End If
            If linser2 <> "" Then
                Cory += incsum
                ev.Graphics.DrawString(linser2, printFont, Brushes.Black, 0, Cory)
            End If
            ItemsImpresos = ItemsImpresos + 1
            Cory += incsum
        End While
        ' The loop exits only once ItemsImpresos exceeds maximoTotal, so this test holds whenever
        ' it is reached and the totals section always prints.
        If (ItemsImpresos >= maximoTotal) Then
            ev.Graphics.DrawString(StrDup(tamñobarra, "-"), printFont, Brushes.Black, 0, Cory)
            Cory += incsum

            ' ItemsImpresos is now one past the last row drawn; with rows 0 to 4, maximoTotal is 4
            ' and the count printed is 5. Each font change disposes the previous Font before
            ' replacing it.
            If Plt_Opciones(4) = 1 Then
                printFont.Dispose()
                printFont = New Font(letra, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                printFont.Dispose()
                printFont = New Font(letra, 8, FontStyle.Regular)
            End If

            ' Each totals row has a label padded or cut to tamñobarra - 21 characters, one space,
            ' and the amount right-aligned in 20 characters, so the row is exactly tamñobarra
            ' wide. At 32 that is 11 + 1 + 20. Amounts pass through LTmonedaCH and My_Formati the
            ' same way the item prices do.
            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawString(Strings.Left("SUB TOTAL " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("DESCUENTOS " & prdes1 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("RECARGOS " & prRec1 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum

                ev.Graphics.DrawString(Strings.Left("TOTAL EXENTO" & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva1 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva1 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum

                ' The second, third and fourth rate pairs print only when their base is positive.
                ' The fourth is labelled 0 %, and b5 gets a base row labelled from
                ' DevTaxNameSTR(5) with no tax row.
                If b2 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva2 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva2 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If

                If b3 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva3 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva3 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If

                If b4 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & 0 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & 0 & " % " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i4, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If

                If b5 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & DevTaxNameSTR(5) & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b5, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If

                ' The IGTF base row shows LocalTaxIGTF itself, and the tax row shows
                ' DevCalculoTotalIGTF applied to it. The "03 %" in both labels is fixed text.
                If LocalTaxIGTF > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMP. IGTF AL 03 %" & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Left("IGTF 03 %" & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                End If

                ev.Graphics.DrawString(Strings.Left("TOTAL    " & Strings.Space(tamñobarra), tamñobarra - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), DecTot, 1), 20), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ' The ColetillaTasaCambio text is split over two lines of tamñobarra characters,
                ' so anything past twice that length is not printed. The 7-point font stays in use
                ' for the following lines unless FisMsgDynamic replaces it.
                If Plt_Opciones(56) = 1 Then
                    Dim mtc As String
                    Cory += incsum
                    mtc = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    printFont.Dispose()
                    printFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(Strings.Left(mtc, tamñobarra), printFont, Brushes.Black, 0, Cory)
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Mid(mtc, tamñobarra + 1, tamñobarra), printFont, Brushes.Black, 0, Cory)
                End If

                ' Plt_Opciones(2) also controls the mensajeNuevo1 line further down.
                If Plt_Opciones(2) = 1 Then
                    Cory += incsum
                    ev.Graphics.DrawString(Strings.Left("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), tamñobarra), printFont, Brushes.Black, 0, Cory)
                End If

                ' Payment details print only when etipoDoc is 0.
                If Plt_Opciones(1) = 1 Then
                    If etipoDoc = 0 Then
                        Cory += incsum
                        ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
                    End If
                End If
            End If

            ' The 8-point bold font set here is kept for the message lines that follow.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += incsum

                printFont.Dispose()
                printFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, printFont, Brushes.Black, 0, Cory)
                Cory += incsum
            End If

            If MensajeEnFacturayNotas.ToString <> "" Then
                ev.Graphics.DrawString(Strings.Left(MensajeEnFacturayNotas.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
                Cory += incsum
                ' Lines after the first are cut every tamñobarra characters. lentoh2 counts
                ' characters since the last cut, and a chunk is drawn when the count reaches
                ' tamñobarra - 1 or the last character is reached. With width 40 and a
                ' 100-character message, the lines are characters 1 to 40, 41 to 80 and 81 to 100.
                If MensajeEnFacturayNotas.ToString.Length > tamñobarra Then
                    Dim tothc As Short = 0
                    Dim igflt As Integer
                    Dim lentoh2 As Integer = 0
                    Dim posini As Integer = tamñobarra + 1
                    For igflt = tamñobarra + 1 To MensajeEnFacturayNotas.ToString.Length
                        If lentoh2 = tamñobarra - 1 Or igflt = MensajeEnFacturayNotas.ToString.Length Then
                            tothc = 1
                            lentoh2 = 0
                        Else
                            lentoh2 = lentoh2 + 1
                        End If
                        If tothc = 1 Then
                            ev.Graphics.DrawString(Strings.Mid(MensajeEnFacturayNotas.ToString, posini, tamñobarra), printFont, Brushes.Black, 0, Cory)
                            posini = posini + tamñobarra
                            Cory += incsum
                            tothc = 0
                        End If
                    Next
                End If
            End If

            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += incsum
                ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, tamñobarra), printFont, Brushes.Black, 0, Cory)
            End If

            ' The barcode encodes PedNum1 at 200 by 50 and is centred on half of
            ' MarginBounds.Width plus 60. For a width of 250 that gives x = CorX + 155 - 100 = 55.
            ' Any exception is swallowed, so the receipt prints without the barcode.
            If Plt_Opciones(16) = 1 Then

                Try
                    Cory += incsum

                    Dim iAncho As Short = 200
                    Dim iAlto As Short = 50
                    Dim margenes As Rectangle = ev.MarginBounds
                    Dim incorx3 As Integer = CInt((margenes.Width + 60) / 2 - iAncho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), CorX + incorx3, Cory, iAncho, iAlto)

                Catch ex As Exception

                End Try

            End If

            ' Bottom padding is Plt_Opciones(21) blank lines of 20 units; Val yields 0 when the
            ' setting has no leading number.
            Cory += Val(Plt_Opciones(21)) * 20
            Cory += incsum
            ev.Graphics.DrawString("-", printFont, Brushes.Black, 0, Cory)
            ' Resetting these shared fields makes the next print start at item row 0 with CorX at
            ' 0.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
        End If
        ' This disposes whichever font is current at this point, since the earlier swaps each
        ' disposed the font they replaced.
        printFont.Dispose()
        ev.HasMorePages = False
    End Sub

End Class

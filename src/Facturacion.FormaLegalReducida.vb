' Prints one page of a sales document as two identical copies side by side, both drawn by the k
' loop in FlegalReducidaDoble, with the second copy shifted right. Layout comes from the shared
' Plt_Opciones array (x positions, font sizes and on/off switches) and from the Plantillado check
' boxes. Document data comes from class fields and the rows of Objtt. Paging state lives in class
' fields: ItemsImpresos is the next row to print and carries over between pages, ItemsActuales
' counts the lines used on the current page against maxItems, and maximoTotal is the index of the
' last row. When the rows run out, the footer with totals, messages and barcode is drawn and the
' counters reset; otherwise a continuation note is drawn and HasMorePages requests another call.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports ZXing
Imports System.Drawing.Imaging

Partial Public Class Facturacion

    ''' <summary>
    ''' Draws one printed page. The row position, line counter and pen position are class fields, so
    ''' each call continues from where the previous page stopped.
    ''' </summary>
    Private Sub FlegalReducidaDoble(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim centrado As New StringFormat()
        Dim Font8 As New Font("Arial", 8, FontStyle.Bold)
        ' Each line step is a font size plus padding. Header font option 47 = 8 gives saltoenc 16,
        ' and item font option 48 = 9 gives saltoinfent 16. saltoinpie does the same from the
        ' footer font, option 53.
        Dim saltoenc As Integer = Plt_Opciones(47) + 8
        Dim saltoinfent As Integer = 7 + Plt_Opciones(48)
        Dim saltoinpie As Integer = Plt_Opciones(53) + 7
        ' ajusteTexto is used with layout rectangles: text wraps to the rectangle width and, with NoClip,
        ' is not cut at its edges.
        Dim ajusteTexto As New StringFormat(StringFormatFlags.NoClip)
        ajusteTexto.Alignment = StringAlignment.Near
        ' centrado aligns Far, so text drawn with it ends at the given x. Labels drawn this way
        ' sit right-aligned against the column where their value starts.
        centrado.Alignment = StringAlignment.Far
        ' CorX is the horizontal offset of the copy being drawn: 0 for the first copy. The end of
        ' each pass moves it right for the second copy.
        CorX = 0
        Dim Continua1 As Boolean = False
        ' Row where this page starts. Each copy rewinds ItemsImpresos to it, so both copies print
        ' the same rows.
        Dim inicioPagina As Integer = ItemsImpresos
        ' The item font is built once per page from option 48 and disposed after both copies are
        ' drawn.
        Dim fuenteItem As New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Regular)
        ' Two passes, one per copy. Every pass rebuilds the whole page at its own CorX.
        For k As Integer = 0 To 1
            ItemsImpresos = inicioPagina

            ''encabezado
            Cory = Plt_Opciones(17) * 20
            If Plt_Opciones(3) = 1 Then
                ' TituloFactura draws the title block and returns the y below it, which becomes
                ' the new pen position.
                Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, CShort(Val(Plt_Opciones(9))), CInt(Val(Plt_Opciones(40))), CInt(Val(Plt_Opciones(41))), CByte(Val(Plt_Opciones(44))))

            End If
            Dim posicionActual As Integer = (Cory + 2)
            If Plt_Opciones(0) = 1 Then
                ' The series line is printed only when option 0 = 1, and only then does it take up
                ' a header step.
                Cory += saltoenc
                Font8 = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString("Serie " & NserieLocal.ToString, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)
            End If
            Cory += saltoenc
            Dim tituloDoc As String = ""
            ' The prefix from Plantillado.txtprefijo is appended to the heading only when option
            ' 11 = 1.
            If Plt_Opciones(11) = 1 Then tituloDoc = Plantillado.txtprefijo.Text
            Dim ActualText As String = DocSTR.ToString & " "

            Dim NumText As String = NFacturaGeneral

            ' etipoDoc chooses the heading and the number. 1 gives a credit note with
            ' NCreditoGeneral, 2 gives a debit note with NDebitogeneral, and any other value gives
            ' the DocSTR heading with NFacturaGeneral. Every branch replaces the values set above.
            If etipoDoc = 1 Then
                ActualText = "Nota de Crédito " & tituloDoc
                NumText = NCreditoGeneral
            ElseIf etipoDoc = 2 Then
                ActualText = "Nota de Débito " & tituloDoc
                NumText = NDebitogeneral
            Else
                ActualText = DocSTR.ToString & " " & tituloDoc
                NumText = NFacturaGeneral

            End If

            ' Pads numeric numbers with zeros to option 19 digits: with 6, "42" becomes "000042".
            ' Non-numeric numbers, or option 19 = 0, print unchanged.
            If Plt_Opciones(19) > 0 And IsNumeric(NumText) Then
                NumText = Format(Val(NumText), StrDup(Plt_Opciones(19), "0"))
            End If
            Font8 = New Font("Arial", 12, FontStyle.Bold)
            ' The heading is drawn only when option 8 = 1. The step below happens in every case,
            ' so the rest of the layout keeps its place.
            If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(ActualText & NumText, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)

            ' The extra 5 units leave room for the 12 pt heading, which is taller than the normal
            ' header step.
            Cory += saltoenc + 5
            Font8 = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
            ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)
            Cory += saltoenc
            ' Only regular documents (etipoDoc 0) show the payment condition, chosen by
            ' Cond_pago1. Notes show the document they are linked to instead, built from DocSTR,
            ' OtroLoco1 and FechaVence1.
            If etipoDoc = 0 Then
                If Cond_pago1 = True Then
                    ev.Graphics.DrawString("Condición de Pago: CREDITO,  Vence: " & FechaVence1.ToString, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)
                Else
                    ev.Graphics.DrawString("Condición de Pago: CONTADO,  Vence: " & FechaVence1.ToString, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)
                End If
            Else
                ev.Graphics.DrawString(ActualText & " Vinculada a la " & DocSTR.ToString & " " & OtroLoco1.ToString & ", de Fecha: " & FechaVence1.ToString, Font8, Brushes.Black, Plt_Opciones(23) + CorX, Cory, centrado)

            End If

            Cory += saltoenc
            Font8 = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
            ' In the customer block each label ends at option 22 + 80 through right alignment, and
            ' its bold value starts 5 units further right.
            ev.Graphics.DrawString(ClienteSTR.ToString, Font8, Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
            Font8 = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold)
            ev.Graphics.DrawString(clinti1.ToString, Font8, Brushes.Black, Plt_Opciones(22) + 85 + CorX, Cory)
            Cory += saltoenc
            Font8 = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
            ev.Graphics.DrawString(idpais.ToString + ":", Font8, Brushes.Black, Plt_Opciones(22) + (CorX + 80), Cory, centrado)
            Font8 = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold)
            ev.Graphics.DrawString(cii1.ToString, Font8, Brushes.Black, Plt_Opciones(22) + (CorX + 85), Cory)

            ' The phone is drawn only when tili1 has text. In VB an empty string compares equal to
            ' vbNullString, so a blank value is skipped as well.
            If tili1.ToString = vbNullString Then
            Else
                ev.Graphics.DrawString("Telefono:" & tili1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 180 + CorX, Cory)
            End If
            Cory += saltoenc

            ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
            ' The address box starts 90 units past option 22 and reaches option 23, the x where
            ' the right-aligned header lines end. It is two header font sizes tall, so a long
            ' address wraps to a second line. With option 22 = 20, option 23 = 500 and font 8 the
            ' box is 390 wide and 16 tall. The double step after it leaves room for both lines.
            Dim noem As Rectangle = New Rectangle(Plt_Opciones(22) + 90 + CorX, Cory, CInt(Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90)), Val(Plt_Opciones(47)) * 2)
            ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47)))), Brushes.Black, noem, ajusteTexto)

            Cory += 2 * saltoenc
            ' For one student, the name and the grade are each cut to 150 characters. Grouped
            ' documents print two fixed notes instead, because each item line carries its student
            ' ID there.
            If OGrupo1 = False Then
                ev.Graphics.DrawString("Alumno:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Alumno1.ToString, 150), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90 + CorX, Cory)
                Cory += saltoenc
                ev.Graphics.DrawString("Grado / Sección:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(GradoSecc1.ToString, 150), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90 + CorX, Cory)
            Else
                ev.Graphics.DrawString("OBSERVACION:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
                ev.Graphics.DrawString("Varios alumnos agrupados en Factura. ", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 90 + CorX, Cory)
                Cory += saltoenc
                ev.Graphics.DrawString("OBSERVACION:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80 + CorX, Cory, centrado)
                ev.Graphics.DrawString("ID de alumno especificado al lado del detalle ", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 90 + CorX, Cory)
            End If

            ' Gap before the table: one header font size plus option 18 header steps. With option
            ' 47 = 8, saltoenc 16 and option 18 = 2, the gap is 8 + 32 = 40.
            Cory += Val(Plt_Opciones(47))
            Cory += saltoenc * Plt_Opciones(18)
            ' Column headings appear only when option 69 = 0. With any other value the first item
            ' row starts where the headings would have been.
            If Plt_Opciones(69) = 0 Then
                ev.Graphics.DrawString("Cantidad", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(33) + CorX, Cory, centrado)
                ' Plantillado.chk2 controls the Código column both here and in the item rows, so
                ' heading and values appear together.
                If Plantillado.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString("Código", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(34) + CorX, Cory)
                ev.Graphics.DrawString("Descripción", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString("Garantía", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(36) + CorX, Cory)
                ev.Graphics.DrawString("Precio " & MonedaSe.ToString, New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(37) + CorX, Cory, centrado)
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(38) + CorX, Cory, centrado)
                If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Dcto", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(51) + CorX, Cory)
                If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(39) + CorX, Cory, centrado)
                Cory += saltoinfent
            End If

            'Que el do hasta items impresos maximos
            While ItemsActuales < maxItems
                ' The page fills until maxItems lines are used or the rows run out. maximoTotal is
                ' the last row index, so moving past it ends the loop.
                If ItemsImpresos > maximoTotal Then Exit While

                ' Quantity, price, subtotal and tax are drawn only when column 0 holds a positive
                ' quantity. Rows with 0 or less show only code and description. With option 49 = 1
                ' the unit from column 6 follows the quantity.
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    Dim unidadMedida As String = ""
                    If Plt_Opciones(49) = 1 Then unidadMedida = "  " & Objtt(6, ItemsImpresos).Value
                    ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & unidadMedida, fuenteItem, Brushes.Black, Plt_Opciones(33) + CorX, Cory, centrado)
                End If

                ' The code is cut to option 34 characters, the same value used as its x position.
                If Plantillado.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, Plt_Opciones(34)), fuenteItem, Brushes.Black, Plt_Opciones(34) + CorX, Cory)
                Dim Parte1 As String = Objtt(2, ItemsImpresos).Value
                Dim parte2 As String = ""
                ' Grouped documents add the ID from column 14 and the text of columns 16 and 17
                ' after the description.
                If OGrupo1 Then parte2 = " ID " & "(" & Objtt(14, ItemsImpresos).Value & ") " & Objtt(16, ItemsImpresos).Value & " " & Objtt(17, ItemsImpresos).Value
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Parte1 & parte2, Plt_Opciones(42)), fuenteItem, Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                ' The description is cut to option 42 characters. When the description alone is
                ' longer, a second line shows the next option 42 characters and counts as one more
                ' line against maxItems. Text past twice that length is not printed, and the
                ' grouped suffix never reaches the second line. Example: with a limit of 40, a
                ' 65-character text prints characters 1–40 and then 41–65, and ItemsActuales grows
                ' by 2 for this row. Price and subtotal are drawn after the step, so they land on
                ' the second line.
                If Len(Objtt(2, ItemsImpresos).Value) > Plt_Opciones(42) Then
                    ItemsActuales += 1
                    Cory += saltoinfent

                    ev.Graphics.DrawString(Mid(Parte1, Plt_Opciones(42) + 1, CInt(Plt_Opciones(42))), fuenteItem, Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                End If


                If Objtt(0, ItemsImpresos).Value > 0 Then
                    ' Price (column 3) and subtotal (column 4) pass through LTmonedaCH with
                    ' LocalVmoneda1 and MonedaSe. They are then formatted with grouping and two
                    ' decimals: 1234.5 becomes 1,234.50 in a culture with comma grouping.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItem, Brushes.Black, Plt_Opciones(37) + CorX, Cory, centrado) 'precio
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItem, Brushes.Black, Plt_Opciones(38) + CorX, Cory, centrado) 'stotal
                End If

                ' With option 32 = 1 and a positive quantity, column 5 decides the tax column.
                ' "IVA1", "IVA2" and "IVA3" print Iva1, Iva2 and Iva3; any other code prints (E).
                If Plt_Opciones(32) = 1 Then
                    If Objtt(0, ItemsImpresos).Value > 0 Then
                        If Objtt(5, ItemsImpresos).Value = "IVA1" Then
                            ev.Graphics.DrawString(Iva1, fuenteItem, Brushes.Black, Plt_Opciones(39) + CorX, Cory, centrado)
                        ElseIf Objtt(5, ItemsImpresos).Value = "IVA2" Then
                            ev.Graphics.DrawString(Iva2, fuenteItem, Brushes.Black, Plt_Opciones(39) + CorX, Cory, centrado)
                        ElseIf Objtt(5, ItemsImpresos).Value = "IVA3" Then
                            ev.Graphics.DrawString(Iva3, fuenteItem, Brushes.Black, Plt_Opciones(39) + CorX, Cory, centrado)
                        Else
                            ev.Graphics.DrawString("(E)", fuenteItem, Brushes.Black, Plt_Opciones(39) + CorX, Cory, centrado)

                        End If

                    End If

                End If

                ' Every row, drawn in full or not, advances the row index, the page line count and
                ' the pen by one item step.
                ItemsImpresos += 1
                ItemsActuales += 1
                Cory += saltoinfent
            End While
            'esta en una pag anterior por lo tanto hay que cuadrar el pincel en el ultimo renglon
            If ItemsImpresos > maximoTotal Then

                ' Reached once ItemsImpresos has passed maximoTotal. Skipping the unused item
                ' lines puts the totals at the same height whatever the item count: with maxItems
                ' 20, 12 lines used and saltoinfent 16, the pen moves 8 × 16 = 128 units.
                Cory += (maxItems - ItemsActuales) * saltoinfent
                Font8 = New Font("Arial", 8, FontStyle.Bold)
                ' Top edge of the frame drawn when option 58 = 1. It replaces the value taken
                ' after the header, so the frame encloses only the footer.
                posicionActual = (Cory - 1)
                ' After the loop ItemsImpresos is maximoTotal + 1, which is the row count because
                ' rows start at 0: with maximoTotal 11 it prints 12.
                If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, Font8, Brushes.Black, Plt_Opciones(24) + CorX, Cory)

                ' Option 55 turns the whole totals block on or off. The messages and barcode below
                ' do not depend on it.
                If Plt_Opciones(55) = 1 Then
                    ''agregar los montos pagados

                    If Plt_Opciones(1) = 1 Then
                        Cory += saltoenc
                        ' Payment amounts are printed in 6 pt, wrapped in a box 50 tall whose
                        ' width is 900 minus option 25. The fixed 22-unit step that follows
                        ' assumes they take at most about two or three lines.
                        Dim ata As Rectangle = New Rectangle(Plt_Opciones(24) + CorX, Cory, 800 - Val(Plt_Opciones(25)) + 100, 50)
                        Font8 = New Font("Arial", 6, FontStyle.Regular)
                        ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, Font8, Brushes.Black, ata, ajusteTexto)
                        Cory += 22

                    End If

                    Cory += 2 * saltoenc
                    Dim miregla As Integer = Cory
                    If retIva > 0 Then


                    End If
                    If retIslr > 0 Then


                    End If

                    ' Subtotal and discount rows always appear in this block. Labels start at
                    ' option 54, amounts end at option 25 through right alignment, and each row
                    ' advances saltoinpie.
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("SUB TOTAL ", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)

                    Cory += saltoinpie
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                    Cory += saltoinpie
                    ' RECARGOS

                    If Tot_Recargo1 > 0 Then
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie

                    End If

                    Dim corfecx As Integer
                    ' With option 56 = 1 and MonedaSe equal to Mone, totals in other currencies go
                    ' in the left column, beside the tax rows. They use their own y, corfecx,
                    ' which starts at the current row and steps 15, so Cory does not move. Each
                    ' needs its Plantillado check box and a non-empty currency name. Monex1
                    ' converts with LocalVmoneda1; Monex2 uses the rate from
                    ' DevMonedaValorcambioDeCobroDBL.
                    If Plt_Opciones(56) = 1 Then
                        If MonedaSe.ToString = Mone.ToString Then
                            corfecx = Cory
                            Dim as1 As New Font("Arial", 7, FontStyle.Bold)
                            If Plantillado.chkx5.CheckState = CheckState.Checked And Monex1.ToString <> "" Then
                                ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, Monex1.ToString), DecTot, 1), as1, Brushes.Black, Plt_Opciones(24) + CorX, corfecx)
                                corfecx += 15

                            End If

                            If Plantillado.chkx6.CheckState = CheckState.Checked And Monex2.ToString <> "" Then
                                ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), montoApagar1, Monex2.ToString), DecTot, 1), as1, Brushes.Black, Plt_Opciones(24) + CorX, corfecx)

                            End If

                        End If

                    End If
                    ' From here on, amounts use My_Formati with DecTot decimals instead of the
                    ' fixed two-decimal format used above.
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("TOTAL EXENTO ", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)

                    Cory += saltoinpie
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva1 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)

                    Cory += saltoinpie
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                    Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                    Cory += saltoinpie

                    ' Rows for the second and third rates, and the row named by DevTaxNameSTR(5),
                    ' appear only when their own amount is positive. The first-rate rows always
                    ' print.
                    If b2 > 0 Then
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva2 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)

                        Cory += saltoinpie
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie

                    End If
                    If b3 > 0 Then

                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva3 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie

                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie

                    End If

                    If b5 > 0 Then
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE " & DevTaxNameSTR(5), Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b5, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie
                    End If

                    ' The IGTF rows appear only when LocalTaxIGTF is positive. They show the total
                    ' minus the DevCalculoTotalIGTF result, then LocalTaxIGTF, then that result
                    ' itself. The first of these rows draws in whatever Font8 holds from the row
                    ' before.
                    If LocalTaxIGTF > 0 Then
                        ev.Graphics.DrawString("TOTAL ANTES DEL IGTF 3%" & MonedaSe.ToString, Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("MONTO EN DIVISAS SUJETO AL IGTF 03 %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)

                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Regular)
                        ev.Graphics.DrawString("IGTF 03 %", Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)
                        Font8 = New Font("Arial", CInt(Val(Plt_Opciones(53))), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                        Cory += saltoinpie
                    End If

                    ' The grand total prints in 14 pt bold. Option 60 multiplies the step after
                    ' it, so 0 leaves no gap and 2 leaves two footer steps.
                    Font8 = New Font("Arial", 14, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, Font8, Brushes.Black, Plt_Opciones(54) + CorX, Cory)

                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), "#,##0.00"), Font8, Brushes.Black, Plt_Opciones(25) + CorX, Cory, centrado)
                    Cory += saltoinpie * Val(Plt_Opciones(60))

                    If Plt_Opciones(56) = 1 Then
                        ''colocar tasas de cambio
                        Cory += saltoinpie
                        Dim ata As Rectangle = New Rectangle(Plt_Opciones(24) + CorX, Cory, 800 - Val(Plt_Opciones(25)) + 100, 40)
                        Font8 = New Font("Arial", 7, FontStyle.Regular)
                        ' ColetillaTasaCambio builds the exchange-rate text from the totals. It
                        ' wraps in a box 40 tall, and a fixed 20-unit step follows.
                        ev.Graphics.DrawString(ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF), Font8, Brushes.Black, ata, ajusteTexto)
                        Cory += 20

                    End If

                    If Plt_Opciones(2) = 1 Then
                        Cory += 2 * saltoenc
                        Font8 = New Font("Arial", 10, FontStyle.Regular)
                        ' The amount in words comes from Num2Text on the same converted total
                        ' shown in the TOTAL row.
                        ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), Font8, Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                    End If

                    If Plt_Opciones(57) = 1 Then
                        Cory += 2 * saltoenc
                        Font8 = New Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString("Responsable: _____________________________________________", Font8, Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                    End If

                    ''porque posicionactual es el item anterior
                    If Plt_Opciones(58) = 1 Then
                        ' The frame runs from posicionActual down to the current Cory,
                        ' MarginBounds.Width + 140 wide. It is offset by CorX, so each copy gets
                        ' its own frame.
                        ev.Graphics.DrawRectangle(Pens.Black, CorX + 2, posicionActual, ev.MarginBounds.Width + 140, Cory - posicionActual)
                    End If
                End If


                ' These messages print on the last page whenever they have text, even with option
                ' 55 off.
                If FisMsgDynamic.ToString <> vbNullString Then
                    Cory += 2 * saltoenc
                    Font8 = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(FisMsgDynamic.ToString, Font8, Brushes.Black, Plt_Opciones(24) + CorX, Cory)

                End If

                If mensajeNuevo1.ToString <> vbNullString Then
                    Cory += 2 * saltoenc
                    Font8 = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(mensajeNuevo1.ToString, Font8, Brushes.Black, Plt_Opciones(24) + CorX, Cory)

                End If


                If MensajeEnFacturayNotas.ToString <> vbNullString Then
                    ' The box height defaults to one header step (2 * saltoenc / 2). Above 100
                    ' characters the height is measured with the same 7 pt font wrapped at 760, so
                    ' a long message gets the height it needs and Cory moves past all of it.
                    Dim tamano1 As Integer = 2 * saltoenc / 2
                    Cory += 2 * saltoenc
                    If MensajeEnFacturayNotas.ToString.Length > 100 Then tamano1 = CInt(Math.Ceiling(ev.Graphics.MeasureString(MensajeEnFacturayNotas.ToString, New Font("Arial", 7, FontStyle.Regular), 760).Height))
                    Dim mucho As Rectangle = New Rectangle(Plt_Opciones(24) + CorX, Cory, 760, tamano1)
                    ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, mucho, ajusteTexto)
                    Cory += tamano1
                End If

                If Plt_Opciones(16) = 1 Then
                    Try


                        Cory += 2 * saltoenc


                        ' The barcode is 200 by 50, centred on the margin width plus 60, then
                        ' offset by CorX for the copy. With MarginBounds.Width 700, a2 = 380 - 100
                        ' = 280. Any exception in this block is caught and ignored, so the page
                        ' still prints, without the barcode.
                        Dim width As Int16 = 200
                        Dim height As Int16 = 50
                        Dim a2 As Integer = (ev.MarginBounds.Width + 60) / 2 - (width / 2)
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + a2, Cory, width, height)

                    Catch ex As Exception
                    End Try

                End If
                ' Resetting both counters makes the next document print its items from the first
                ' row. Cory and CorX are set again before use, at the top of the loop and at its
                ' end.
                ItemsImpresos = 0
                ' Resetting ItemsActuales also lets the second copy, which rewinds ItemsImpresos,
                ' count its lines from zero.
                ItemsActuales = 0
                CorX = 0
                Cory = 0
                ' With Continua1 False, this copy ends the print job.
                Continua1 = False
            Else
                ' The continuation note shows ItemsActuales, which counts the lines used on this
                ' page (second description lines included), not the rows.
                If Plt_Opciones(4) = 1 Then
                    Cory += 2 * saltoenc
                    ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                End If

                ' ItemsImpresos is kept, so the next page resumes at the first row not yet
                ' printed. Only the per-page line count restarts.
                ItemsActuales = 0
                Cory = 0
                CorX = 0
                ' Continua1 True asks for another page once both copies are drawn.
                Continua1 = True
            End If

            ' Moves the next copy right, to option 23 plus 20: with option 23 = 500 the second
            ' copy starts at x 520. This overrides the CorX = 0 set in both branches. The next
            ' page starts over at 0 at the top of the method.
            CorX = Plt_Opciones(23) + 20
        Next
        fuenteItem.Dispose()

        ' Both copies cover the same rows, so the second copy's Continua1 decides. True makes the
        ' print system call this method again, resuming at ItemsImpresos; False ends the job.
        If Continua1 = False Then
            ev.HasMorePages = False
        Else
            ev.HasMorePages = True
        End If
    End Sub

End Class

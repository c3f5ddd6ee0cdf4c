' Draws a printed invoice, credit note or debit note one page at a time as a page handler for a
' print job in the Facturacion class. The Plt_Opciones array controls layout: column positions,
' font sizes, row spacing and which sections appear. Customer data, totals and the item grid Objtt
' come from class fields. Each call draws the header and customer block, then as many item rows as
' fit under maxItems. The last page then gets the totals, legends and barcode; any earlier page
' gets a continuation note instead. The fields ItemsImpresos, ItemsActuales, Cory and CorX carry
' the position between calls, and the last page sets them back to zero so the next job starts at
' the first row.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports TfhkaNet.IF.VE

Partial Public Class Facturacion



#Region "Atributos de Imprescion"
    ''' <summary>
    ''' Handles one page per call. ItemsImpresos is the overall row index into Objtt and survives
    ''' across pages. ItemsActuales counts rows used on the current page. Setting ev.HasMorePages to
    ''' True makes the print job call this handler again for the next page, which repeats the full
    ''' header before resuming at the next unprinted row.
    ''' </summary>
    Private Sub Flegal(ByVal sender As Object, ByVal ev As Drawing.Printing.PrintPageEventArgs)
        Dim stringFormat As New StringFormat()
        Dim fnd As Font = New Font("Arial", 8, FontStyle.Bold)
        ' The header row step is option 47 plus 8. Option 47 is also the header font size, so an 8
        ' pt font gives a step of 16 units.
        Dim Inteli As Integer = Plt_Opciones(47) + 8
        ' The item row step is the item font size (option 48) plus 7. For example, a 9 pt item
        ' font gives 16 units per row.
        Dim Inteli1 As Integer = Plt_Opciones(48) + 7
        ' The totals row step is the totals font size (option 53) plus 7.
        Dim Inteli2 As Integer = Plt_Opciones(53) + 7

        ' NoClip with near alignment lets text drawn into a rectangle wrap inside its width
        ' without being clipped at its bottom edge. The address, legends and third-party notes are
        ' drawn this way.
        Dim alltext As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        ' and then if you want to align your text
        alltext.Alignment = StringAlignment.Near


        ' Far alignment right-aligns text, so every x passed together with stringFormat is the
        ' right edge of the text. Labels end there and values drawn without it start a few units
        ' to the right.
        stringFormat.Alignment = StringAlignment.Far
        ' The page starts option 17 × 20 units from the top. For example, 3 gives a starting y of
        ' 60.
        Cory = Plt_Opciones(17) * 20

        ' CorX is recomputed on every page from the margin. It positions the title block, the
        ' optional border and the centred barcode.
        CorX = ev.MarginBounds.Left - 70
        If Plt_Opciones(3) = 1 Then
            ' TituloFactura draws the company title block and returns the y where the next content
            ' should start, so Cory continues below it.
            Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        End If

        Dim ini As Integer = Cory + 2
        ' The series line is drawn only when option 0 is 1, and only then does it consume an extra
        ' header row.
        If Plt_Opciones(0) = 1 Then
            Cory += Inteli
            fnd = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Serie " + NserieLocal.ToString(), fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)

        End If
        Cory += Inteli
        Dim pref As String = ""
        ' When option 11 is 1, the text from Plantillado.txtprefijo is added after the document
        ' type label.
        If Plt_Opciones(11) = 1 Then
            pref = Plantillado.txtprefijo.Text
        End If


        Dim Ntipodoc As String = DocSTR.ToString + " "
        Dim NumeroDoc As String = NFacturaGeneral

        ' etipoDoc chooses the label and the number. A value of 1 gives a credit note with
        ' NCreditoGeneral, 2 gives a debit note with NDebitogeneral, and any other value gives
        ' DocSTR with NFacturaGeneral.
        If etipoDoc = 1 Then
            Ntipodoc = "Nota de Crédito " + pref
            NumeroDoc = NCreditoGeneral
        ElseIf etipoDoc = 2 Then
            Ntipodoc = "Nota de Débito " + pref
            NumeroDoc = NDebitogeneral
        Else
            Ntipodoc = DocSTR.ToString + " " + pref
            NumeroDoc = NFacturaGeneral
        End If
        ' Pads a numeric document number with leading zeros to option 19 digits. With option 19 =
        ' 8, "123" becomes "00000123". A non-numeric number, or option 19 = 0, is left as it is.
        If Plt_Opciones(19) > 0 And IsNumeric(NumeroDoc) Then
            NumeroDoc = Format(Val(NumeroDoc), StrDup(Plt_Opciones(19), "0"))
        End If
        fnd = New Font("Arial", 12, FontStyle.Bold)
        ' The title line is drawn only when option 8 is 1. Cory still advances below it either
        ' way, so the rows after it stay in the same place.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Ntipodoc + NumeroDoc, fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)

        Cory += Inteli + 5
        fnd = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString(), fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)
        Cory += Inteli

        ' Only an invoice (etipoDoc 0) shows the payment condition, chosen by Cond_pago1. A note
        ' instead names the document it is linked to (OtroLoco1) and prints FechaVence1 as that
        ' document's date.
        If etipoDoc = 0 Then
            If Cond_pago1 Then
                ev.Graphics.DrawString("Condición de Pago: " + "CREDITO,  Vence: " + FechaVence1.ToString(), fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)
            Else
                ev.Graphics.DrawString("Condición de Pago: " + "CONTADO,  Vence: " + FechaVence1.ToString(), fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)
            End If
        Else
            ev.Graphics.DrawString(Ntipodoc + " Vinculada a la " + DocSTR.ToString + " " + OtroLoco1.ToString() + ", de Fecha: " + FechaVence1.ToString(), fnd, Brushes.Black, Plt_Opciones(23), Cory, stringFormat)
        End If

        Cory += Inteli
        fnd = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
        ' Label and value form a pair. The label is right-aligned to end at option 22 + 80, and
        ' the value starts at option 22 + 85, so every value in the customer block begins in the
        ' same column.
        ev.Graphics.DrawString(ClienteSTR.ToString(), fnd, Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
        fnd = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold)
        ev.Graphics.DrawString(clinti1.ToString(), fnd, Brushes.Black, Plt_Opciones(22) + 85, Cory)

        Cory += Inteli
        fnd = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular)
        ev.Graphics.DrawString(idpais.ToString() + ":", fnd, Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
        fnd = New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold)
        ev.Graphics.DrawString(cii1.ToString(), fnd, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        ' VB treats Nothing as an empty string in a string comparison, so the phone label and
        ' value are skipped when tili1 is empty.
        If tili1.ToString() <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(tili1.ToString(), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)

        End If

        Cory += Inteli
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
        ' The address box runs from option 22 + 90 to the right edge at option 23. It is two
        ' header font sizes tall, so a long address wraps onto about a second line. Cory still
        ' advances by only one row.
        Dim coord As Rectangle = New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString(), New Font("Arial", CInt(Val(Plt_Opciones(47)))), Brushes.Black, coord, alltext)

        Cory += Inteli
        ' OGrupo1 False means a single student, so the name and grade/section are printed, each
        ' cut to 150 characters. When it is True, two fixed notes are printed instead and each
        ' item row carries its own student ID.
        If OGrupo1 = False Then
            ev.Graphics.DrawString("Alumno:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Alumno1.ToString(), 150), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)

            Cory += Inteli

            ev.Graphics.DrawString("Grado / Sección:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(GradoSecc1.ToString(), 150), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        Else
            ev.Graphics.DrawString("OBSERVACION:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
            ev.Graphics.DrawString("Varios alumnos agrupados en Factura. ", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 90, Cory)
            Cory += Inteli
            ev.Graphics.DrawString("OBSERVACION:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, stringFormat)
            ev.Graphics.DrawString("ID de alumno especificado al lado del detalle ", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 90, Cory)

        End If
        ' Leaves a gap of one font size plus option 18 empty header rows before the item table.
        Cory += Val(Plt_Opciones(47))
        Cory += Inteli * Plt_Opciones(18)
        ' The column header row is drawn only when option 69 is 0. Otherwise the item rows begin
        ' directly at this y.
        If Plt_Opciones(69) = 0 Then
            ev.Graphics.DrawString("Cantidad", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, stringFormat)
            ' The code column depends on the same Plantillado.chk2 checkbox that is tested for
            ' each item row, so the header and the rows stay in step.
            If Plantillado.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString("Código", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString("Garantía", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(36), Cory)
            End If
            ev.Graphics.DrawString("Precio " + MonedaSe.ToString(), New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, stringFormat)
            ev.Graphics.DrawString("Sub Total " + MonedaSe.ToString(), New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, stringFormat)
            If Plt_Opciones(50) = 1 Then
                ' The discount header sits at option 51, and option 50 turns it on. No per-row
                ' discount value is drawn in the loop below.
                ev.Graphics.DrawString("Dcto", New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(51) + 0, Cory)
            End If
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Bold), Brushes.Black, Plt_Opciones(39), Cory, stringFormat)
            Cory += Inteli1
        End If

        ' One font is shared by every item row and disposed after the loop. The header and totals
        ' fonts, by contrast, are created on each draw.
        Dim fuenteItem As New Font("Arial", CInt(Val(Plt_Opciones(48))), FontStyle.Regular)
        ' Stops when this page holds maxItems rows. A wrapped description uses two rows of that
        ' quota, so a page can hold fewer items than maxItems.
        Do While ItemsActuales < maxItems
            ' Rows are read while ItemsImpresos is at most maximoTotal. The test below then treats
            ' passing maximoTotal as the last page.
            If ItemsImpresos > maximoTotal Then Exit Do
            ' Objtt column 0 holds the quantity. A row with quantity 0 or less prints only its
            ' code and description, with no quantity, prices or tax mark, which lets such rows act
            ' as text lines.
            If Objtt(0, ItemsImpresos).Value > 0 Then

                Dim unidadMedida As String = ""
                If Plt_Opciones(49) = 1 Then
                    ' When option 49 is 1, the unit from column 6 is added after the quantity,
                    ' separated by two spaces.
                    unidadMedida = "  " & Objtt(6, ItemsImpresos).Value
                End If

                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & unidadMedida, fuenteItem, Brushes.Black, Plt_Opciones(33), Cory, stringFormat)

            End If
            If Plantillado.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, Plt_Opciones(34)), fuenteItem, Brushes.Black, Plt_Opciones(34), Cory)

            Dim Cade As String = Objtt(2, ItemsImpresos).Value

            Dim alumID As String = ""
            If OGrupo1 = True Then
                ' In a grouped invoice, the student ID (column 14) and columns 16 and 17 are added
                ' after the description. The combined text is then cut to option 42 characters.
                alumID = " ID (" & Objtt(14, ItemsImpresos).Value & ") " & Objtt(16, ItemsImpresos).Value & " " & Objtt(17, ItemsImpresos).Value
            End If

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Cade & alumID, Plt_Opciones(42)), fuenteItem, Brushes.Black, Plt_Opciones(35), Cory)

            ' A description longer than option 42 characters spills onto a second row, which costs
            ' one extra page row. With option 42 = 40, a 95-character description prints
            ' characters 1–40, then 41–80 on the next row. The test uses the description alone,
            ' without the student suffix.
            If Len(Objtt(2, ItemsImpresos).Value) > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += Inteli1
                ev.Graphics.DrawString(Mid(Cade, Plt_Opciones(42) + 1, Plt_Opciones(42)), fuenteItem, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Objtt(0, ItemsImpresos).Value > 0 Then
                ' Unit price (column 3) and line total (column 4) pass through LTmonedaCH with
                ' LocalVmoneda1 for MonedaSe. They are then formatted with thousands grouping and
                ' two decimals, so 1234.5 appears as 1,234.50 under a culture that uses a comma
                ' for grouping.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItem, Brushes.Black, Plt_Opciones(37), Cory, stringFormat)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItem, Brushes.Black, Plt_Opciones(38), Cory, stringFormat)

            End If


            ' When option 32 is 1, the tax code in column 5 selects which rate to show. "IVA1",
            ' "IVA2" and "IVA3" map to Iva1, Iva2 and Iva3, and any other code prints "(E)".
            If Plt_Opciones(32) = 1 Then
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    If Objtt(5, ItemsImpresos).Value = "IVA1" Then
                        ev.Graphics.DrawString(Iva1, fuenteItem, Brushes.Black, Plt_Opciones(39), Cory, stringFormat)
                    ElseIf Objtt(5, ItemsImpresos).Value = "IVA2" Then
                        ev.Graphics.DrawString(Iva2, fuenteItem, Brushes.Black, Plt_Opciones(39), Cory, stringFormat)
                    ElseIf Objtt(5, ItemsImpresos).Value = "IVA3" Then
                        ev.Graphics.DrawString(Iva3, fuenteItem, Brushes.Black, Plt_Opciones(39), Cory, stringFormat)
                    Else
                        ev.Graphics.DrawString("(E)", fuenteItem, Brushes.Black, Plt_Opciones(39), Cory, stringFormat)
                    End If

                End If
            End If

            ' Both counters advance together. ItemsImpresos carries over to the next page, while
            ' ItemsActuales limits this page.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += Inteli1
        Loop
        fuenteItem.Dispose()


        ' Passing maximoTotal means every row has been drawn, so this is the last page and gets
        ' the totals. Otherwise the page filled up and the else branch asks for another page.
        If ItemsImpresos > maximoTotal Then

            ' Moves Cory down past the unused row slots so the totals block lands at the same
            ' height however many items the last page holds. For example, with maxItems 20, 12
            ' rows used and a row step of 15, Cory moves down 120 units.
            Cory += (maxItems - ItemsActuales) * Inteli1
            fnd = New Font("Arial", 8, FontStyle.Bold)
            ' Cory1 records the top of the totals area. The optional border drawn under option 58
            ' runs from here to where the totals end.
            Dim Cory1 As Integer = Cory - 1  'maximo

            ' coryYtotales1 will mark the end of the totals column, coryYtotales2 the running y of
            ' the legends below it, and coryYtotales3 the legend width. The width starts at 800
            ' unless the short-page layout narrows it.
            Dim coryYtotales1 As Integer = 0
            Dim coryYtotales2 As Integer = Cory
            Dim coryYtotales3 As Integer = 800
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, fnd, Brushes.Black, Plt_Opciones(24), Cory)

            ' Option 55 turns on the whole totals block. When it is off, only the legends,
            ' messages and barcode follow the items.
            If Plt_Opciones(55) = 1 Then

                ' Text in the left-hand column (payment methods, third-party notes) is wrapped
                ' within option 54 − 50 units of width, starting at option 24.
                Dim AnchoTota As Integer = Plt_Opciones(54) - 50

                Dim NiX As Integer
                If Plt_Opciones(1) = 1 Then
                    Cory += Inteli
                    Dim Coordtotal As Rectangle = New Rectangle(Plt_Opciones(24), Cory, AnchoTota, 50)
                    fnd = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " + MontosPagos1.ToString(), fnd, Brushes.Black, Coordtotal, alltext)
                End If

                Cory += Inteli
                ' NiX is a separate y cursor for the left-hand column of notes and retentions.
                ' Cory moves down the right-hand totals column from the same starting row.
                NiX = Cory
                ' When part of the sale is on behalf of third parties, a note with that party's
                ' name and ID and the message nmensajeterceros is printed in the left column. Each
                ' item moves NiX down.
                If MontoApagaraTerceros > 0 Then
                    fnd = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
                    Dim cant1 As String = "(**)  Venta por cuenta de Terceros"
                    Dim coord1 As Rectangle = New Rectangle(Plt_Opciones(24), NiX, AnchoTota, NiX)
                    fnd = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(cant1, fnd, Brushes.Black, coord1, alltext)
                    NiX += Inteli
                    fnd = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    Dim coord2 As Rectangle = New Rectangle(Plt_Opciones(24), NiX, AnchoTota, NiX + Inteli)
                    fnd = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(ClienteSTR.ToString() + ": " + clintiTercerosSTR.ToString() + " - " + idpais.ToString + ": " + ciiTercerosStr.ToString(), fnd, Brushes.Black, coord2, alltext)
                    NiX += Inteli * 2
                    fnd = New Font("Arial", 6, FontStyle.Regular)
                    Dim coord3 As Rectangle = New Rectangle(Plt_Opciones(24), NiX, AnchoTota, NiX + Inteli)
                    fnd = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, fnd, Brushes.Black, coord3, alltext)
                    NiX += Inteli * 2

                End If

                ' Retentions are printed in the left column in Mone, with DecTot decimals, only
                ' when they are positive. Each one moves NiX down 18 units.
                If retIva > 0 Then
                    ev.Graphics.DrawString("Retención " + IVApais.ToString + " " + Mone.ToString() + "   " + My_Formati(retIva, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), NiX)
                    NiX += 18
                End If

                If retIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " + Mone.ToString() + "   " + My_Formati(retIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), NiX)
                    NiX += 18
                End If

                ' Totals labels are left-aligned at option 54, and their amounts are right-aligned
                ' to end at option 25.
                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("SUB TOTAL ", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)

                Cory += Inteli2
                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The discount line is printed even when the discount is zero. The surcharge line
                ' below is printed only when Tot_Recargo1 is positive.
                ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)

                Cory += Inteli2
                If Tot_Recargo1 > 0 Then


                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)

                    Cory += Inteli2
                End If

                ' Equivalent totals in other currencies go to the left column, starting on the
                ' same row as the exempt total, and only when the document currency equals Mone.
                ' Monex1 is converted with LocalVmoneda1, and Monex2 with the rate from
                ' DevMonedaValorcambioDeCobroDBL.
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString() Then
                        Dim bbNi As Integer = Cory
                        fnd = New Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex1.ToString + " " + My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, Monex1.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(24), bbNi)
                            bbNi += 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex2.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), montoApagar1, Monex2.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(24), bbNi)

                        End If
                    End If
                End If

                ' The exempt total and the first base and tax pair are printed whatever their
                ' values. The second and third rates, and the fourth tax under its own name from
                ' DevTaxNameSTR(4), appear only when their base is positive, and the fourth has no
                ' separate tax line.
                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("TOTAL EXENTO ", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                Cory += Inteli2
                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva1 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                Cory += Inteli2
                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)

                Cory += Inteli2
                If b2 > 0 Then
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva2 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2


                End If
                If b3 > 0 Then
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva3 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2

                End If

                If b4 > 0 Then
                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2
                End If

                ' With third-party amounts, the first TOTAL excludes both the third-party amount
                ' and the IGTF amount. For example, 1130 due, 100 for third parties and 30 IGTF
                ' give 1000. A rule is drawn, and then the third-party breakdown follows with its
                ' own total.
                If MontoApagaraTerceros > 0 Then
                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString(), fnd, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, (montoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF)), MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2 + 2
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(54), Cory - 4, Plt_Opciones(25), Cory - 4)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                    Cory += Inteli2
                    If Bet > 0 Then
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("TOTAL EXENTO ", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                    End If

                    If B1t > 0 Then
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva1 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                    End If

                    If B2t > 0 Then
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva2 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                    End If
                    If B3t > 0 Then
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("BASE IMPONIBLE AL " & Iva3 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                    End If

                    If B4t > 0 Then
                        fnd = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), fnd, Brushes.Black, Plt_Opciones(54), Cory)

                        fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                        Cory += Inteli2
                    End If

                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString(), fnd, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                    Cory += Inteli2


                End If


                ' The operation total is the amount due less the IGTF amount from
                ' DevCalculoTotalIGTF for the LocalTaxIGTF base. With 1030 due and 30 IGTF, this
                ' prints 1000, and the final line below prints 1030.
                ev.Graphics.DrawString("TOTAL Operación " + MonedaSe.ToString(), fnd, Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, (montoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF)), MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                Cory += Inteli2

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " + My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(54), Cory)

                fnd = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                Cory += Inteli2

                If LocalTaxIGTF > 0 Then


                End If
                ' The amount due is printed 3 points larger than the other totals.
                fnd = New Font("Arial", Plt_Opciones(53) + 3, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL A Pagar " + MonedaSe.ToString(), fnd, Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), "#,##0.00"), fnd, Brushes.Black, Plt_Opciones(25), Cory, stringFormat)
                Cory += Inteli2

                ' coryYtotales1 keeps the y where the totals end. Legends then start option 60
                ' empty totals rows lower.
                coryYtotales1 = Cory
                Cory += Inteli2 * Plt_Opciones(60)
                coryYtotales2 = Cory
                ' On pages with fewer than 12 item slots, the legends move up into the left column
                ' at NiX, limited to the width of the totals labels column, instead of spanning
                ' 800 units below the totals.
                If maxItems < 12 Then
                    coryYtotales3 = Plt_Opciones(54) - 50
                    coryYtotales2 = NiX
                End If

                ' Each legend below first moves coryYtotales2 down and then builds its own
                ' rectangle at that y, so the legends stack in the order written.
                Dim coorRec As Rectangle = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ' The legend from DevolverLeyendaformlIbreVzla is printed only when it is not
                ' empty.
                Dim blanco As String = DevolverLeyendaformlIbreVzla()
                If blanco <> "" Then
                    coryYtotales2 += Inteli
                    coorRec = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                    fnd = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(blanco, fnd, Brushes.Black, coorRec, alltext)
                End If

                If Plt_Opciones(56) = 1 Then
                    coryYtotales2 += Inteli
                    coorRec = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                    fnd = New Font("Arial", 7, FontStyle.Regular)
                    ' With option 56 set, ColetillaTasaCambio builds the exchange-rate note from
                    ' the amount due, the first base and tax, the exempt amount and the IGTF base.
                    ev.Graphics.DrawString(ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF), fnd, Brushes.Black, coorRec, alltext)
                End If

                If Plt_Opciones(2) = 1 Then
                    coryYtotales2 += Inteli
                    coorRec = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                    fnd = New Font("Arial", 8, FontStyle.Regular)
                    ' The amount due is converted and formatted, then passed to Num2Text to print
                    ' the total in words after "Son" and the currency.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString() + " " + Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), DecTot, 0)), fnd, Brushes.Black, coorRec, alltext)
                End If

                If Plt_Opciones(57) = 1 Then
                    ' The signature line leaves two rows of space above it.
                    coryYtotales2 += Inteli * 2
                    fnd = New Font("Arial", 7, FontStyle.Regular)
                    coorRec = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", fnd, Brushes.Black, coorRec, alltext)
                End If

                If Plt_Opciones(58) = 1 Then
                    ' The border spans from Cory1 down to where the totals ended. Its width is the
                    ' margin width plus 140, starting 2 units right of CorX.
                    ev.Graphics.DrawRectangle(Pens.Black, CorX + 2, Cory1, ev.MarginBounds.Width + 140, Cory - Cory1)
                End If

            End If

            ' Once the legends sit below the end of the totals, they get the full 800-unit width
            ' back. In the short-page layout they stay narrow while they are still beside the
            ' totals.
            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800
            Dim coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)

            ' Each optional message (the fiscal message, Cuufe1, mensajeNuevo1 and the two general
            ' messages) is printed two legend rows below the previous one, and only when it is not
            ' empty.
            If FisMsgDynamic.ToString <> Nothing Then
                coryYtotales2 += Inteli * 2
                fnd = New Font("Arial", 7, FontStyle.Regular)
                coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, fnd, Brushes.Black, coorRec22, alltext)
            End If


            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800
            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800
            If Cuufe1 <> "" Then
                coryYtotales2 += Inteli * 2
                fnd = New Font("Arial", 7, FontStyle.Regular)
                coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ev.Graphics.DrawString(Cuufe1, fnd, Brushes.Black, coorRec22, alltext)
            End If
            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800

            If mensajeNuevo1.ToString() <> "" Then
                coryYtotales2 += Inteli * 2
                fnd = New Font("Arial", 7, FontStyle.Regular)
                coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString(), fnd, Brushes.Black, coorRec22, alltext)
            End If

            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800

            If MensajeEnFacturayNotas.ToString <> Nothing Then
                coryYtotales2 += Inteli * 2
                fnd = New Font("Arial", 7, FontStyle.Regular)
                coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, fnd, Brushes.Black, coorRec22, alltext)
            End If

            If coryYtotales2 > coryYtotales1 And coryYtotales3 < 800 Then coryYtotales3 = 800

            If MensajeINAlldocs.ToString <> Nothing Then
                coryYtotales2 += Inteli * 2
                fnd = New Font("Arial", 7, FontStyle.Regular)
                coorRec22 = New Rectangle(Plt_Opciones(24), coryYtotales2, coryYtotales3, coryYtotales2 + Inteli + 3)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString, fnd, Brushes.Black, coorRec22, alltext)
            End If

            ' With option 16 set, a 100 × 50 image from ax.ReturnCodeBarCode128 for PedNum1 is
            ' centred across the margin width. For example, a width of 650 places it 305 units
            ' right of CorX. Any exception is ignored, so the page prints without the image.
            If Plt_Opciones(16) = 1 Then
                Try
                    coryYtotales2 += Inteli * 2
                    Dim coor1 As Int16 = 100
                    Dim cor2 As Int16 = 50
                    Dim TheXCoordinatePrinter As Integer = ((ev.MarginBounds.Width + 60) / 2) - (coor1 / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + TheXCoordinatePrinter, coryYtotales2, coor1, cor2)
                Catch ex As Exception

                End Try
            End If
            Cory = coryYtotales2

            ' Clearing the shared counters lets the next print job start again at the first item
            ' row and at the top of the page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ' Ending the job here means the totals and legends must fit on this page. Nothing from
            ' this branch continues onto another page.
            ev.HasMorePages = False
        Else
            ' With option 4 set, a middle page ends with the number of rows printed on it and a
            ' note that the document continues.
            If Plt_Opciones(4) = 1 Then
                Cory += Inteli
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' ItemsImpresos is kept so the next call resumes at the first unprinted row. The page
            ' counter and y are reset, and the next page redraws the full header.
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If
    End Sub

#End Region

End Class

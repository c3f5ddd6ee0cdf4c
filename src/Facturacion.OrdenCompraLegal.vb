' Prints a purchase order page by page as a PrintPage handler. Each call draws the header block:
' title, order number, date, page, supplier, address, contacts and optional payment terms. It then
' draws grid rows from Objtt until the page fills or the last row is reached. Class-level fields
' carry state between calls: ItemsImpresos, ItemsActuales, Cory, CorX and page1. Because of this,
' a later call resumes at the next unprinted row. Only the call that prints the final row draws
' the totals, tax bands, currency note, amount in words and barcode, then resets the counters and
' ends the job.
Imports System.Text
Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing.Imaging

Partial Public Class Facturacion


#Region "Declaraciones"





#End Region

#Region "Orden de Compra"
    ''' <summary>
    ''' Plt_Opciones supplies every x position, font size, spacing multiplier and on/off flag, so
    ''' the layout is set entirely by that array. Cory is the running vertical cursor, and every
    ''' drawn element advances it by its font height plus a small gap.
    ''' </summary>
    Private Sub OrdendeCompra_leg(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Alineado As New StringFormat()
        Dim fuente As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' NoClip lets wrapped text in the description and address rectangles draw past the
        ' rectangle edges instead of being cut.
        Dim Strfmt As New StringFormat(StringFormatFlags.NoClip)
        Alineado.Alignment = StringAlignment.Far
        Strfmt.Alignment = StringAlignment.Near
        Dim ancho_rect As Single
        Dim Rectdraw As Rectangle

        Cory = 20
        ' The block starts 70 units left of the margin. TituloFactura draws the title area and
        ' returns the y coordinate below it.
        CorX = ev.MarginBounds.Left - 70
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' Spans from 70 left of the margin to 70 past its right edge. It is used as the width of
        ' the header rectangle and as the end x of the separator lines.
        Dim ancho_Sup As Single = ev.MarginBounds.Width + 140
        fuente = New Font("Arial", 12, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ' Alineado is right-aligned, so this string ends at x = Plt_Opciones(23) rather than
            ' starting there. The date and page lines use the same anchor.
            ev.Graphics.DrawString("Orden de Compra # " & PedNum1, fuente, Brushes.Black, Plt_Opciones(23), Cory, Alineado)
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If

        fuente = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, fuente, Brushes.Black, Plt_Opciones(23), Cory, Alineado)
        Cory += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Página: " & page1, fuente, Brushes.Black, Plt_Opciones(23), Cory, Alineado)
        Cory += fuente.GetHeight(ev.Graphics) + 2
        Cory += 2
        CorX = Plt_Opciones(22)
        fuente = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Proveedor", fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(idpais.ToString & ": " & cii1.ToString & " - " & clinti1.ToString, fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2
        CorX = Plt_Opciones(71)
        fuente = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)

        fuente = New Font("Arial", 8, FontStyle.Bold)
        ' The address box is always two 8pt lines tall, whatever the address length. Its width
        ' runs from CorX to 120 past the right margin.
        ancho_rect = Val(fuente.GetHeight(ev.Graphics)) * 2
        Rectdraw = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 120 - CorX, ancho_rect)
        ev.Graphics.DrawString(diri1.ToString.ToUpper, fuente, Brushes.Black, Rectdraw, Strfmt)
        Cory += ancho_rect + 2
        CorX = Plt_Opciones(72)
        fuente = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(tili1.ToString & "    " & vendedor1.ToString, fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        If Plt_Opciones(1) = 1 Then
            CorX = Plt_Opciones(22)
            fuente = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Transportes1.ToString & "    " & CajasBulticos1.ToString & "    " & NdetallesExtras.ToString, fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 8
        End If
        CorX = ev.MarginBounds.Left - 70
        ' Leaves Plt_Opciones(18) blank lines measured in the current font. That font is 10pt bold
        ' when the payment line was drawn, otherwise 9pt bold.
        Cory += fuente.GetHeight(ev.Graphics) * Plt_Opciones(18)
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ancho_Sup, fuente.GetHeight(ev.Graphics) + 2)
        fuente = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)


        ' Column headings are drawn only when Plt_Opciones(69) is 0. Each heading's flag and x
        ' position must match the ones used for the row cells in the loop below, or headings and
        ' values fall out of line.
        If Plt_Opciones(69) = 0 Then
            Cory += 2
            fuente = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawString("Cantidad", fuente, Brushes.Black, Plt_Opciones(33), Cory, Alineado)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", fuente, Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", fuente, Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, fuente, Brushes.Black, Plt_Opciones(39), Cory, Alineado)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString("Prts", fuente, Brushes.Black, Plt_Opciones(36), Cory)
            If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Costo " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(37), Cory, Alineado)
            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(38), Cory, Alineado)
            If Plt_Opciones(45) = 1 Then ev.Graphics.DrawString("Tipo", fuente, Brushes.Black, Plt_Opciones(46), Cory)

            Cory += fuente.GetHeight(ev.Graphics) + 7
        End If


        ' Do...Loop Until runs the body before testing, so every page prints at least one row.
        ' Objtt cells are read as Item(column, row): column 0 is quantity, 1 code, 2 description,
        ' 4 Prts, 5 cost, 6 subtotal, 7 type and 10 the tax percent.
        Do
            fuente = New Font("Arial", 7, FontStyle.Regular)
            Cory += 2
            fuente = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawString(Objtt.Item(0, ItemsImpresos).Value, fuente, Brushes.Black, Plt_Opciones(33), Cory, Alineado)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Objtt.Item(1, ItemsImpresos).Value, fuente, Brushes.Black, Plt_Opciones(34), Cory)

            Dim anchoDescripcion As Single = fuente.GetHeight(ev.Graphics)
            ' The description gets two lines of height when its character count exceeds
            ' Plt_Opciones(42). For example, with a limit of 40, a 55-character text reserves two
            ' 7pt lines, and the row advances by that amount.
            Dim anc_desc As Single = Len(Objtt.Item(2, ItemsImpresos).Value)
            If anc_desc > Plt_Opciones(42) Then
                anchoDescripcion = fuente.GetHeight(ev.Graphics) * 2
            End If
            ' The wrap width is the measured width of Plt_Opciones(42) capital E characters, a
            ' wide glyph. This keeps the box at least as wide as that many typical characters.
            Dim fusi As String = StrDup(Plt_Opciones(42), "E")
            Dim fg As SizeF = ev.Graphics.MeasureString(fusi, fuente)
            Rectdraw = New Rectangle(Plt_Opciones(35), Cory, fg.Width, anchoDescripcion)
            ev.Graphics.DrawString(Objtt.Item(2, ItemsImpresos).Value, fuente, Brushes.Black, Rectdraw, Strfmt)

            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(My_Formati(Objtt.Item(10, ItemsImpresos).Value, DecTot, 1) & " %", fuente, Brushes.Black, Plt_Opciones(39), Cory, Alineado)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt.Item(4, ItemsImpresos).Value, fuente, Brushes.Black, Plt_Opciones(36), Cory)
            If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(Objtt.Item(5, ItemsImpresos).Value, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(37), Cory, Alineado)
            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(Objtt.Item(6, ItemsImpresos).Value, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(38), Cory, Alineado)
            If Plt_Opciones(45) = 1 Then ev.Graphics.DrawString(Objtt.Item(7, ItemsImpresos).Value, fuente, Brushes.Black, Plt_Opciones(46), Cory)
            ' ItemsImpresos is the row index across all pages. ItemsActuales counts only the rows
            ' on this page and is used later for padding.
            ItemsImpresos += 1 : ItemsActuales += 1
            Cory += anchoDescripcion

        Loop Until (Cory >= ev.MarginBounds.Bottom - 85 OrElse ItemsImpresos > maximoTotal)

        ' Reaching this branch means the final row has been printed, so the summary belongs on
        ' this page.
        If ItemsImpresos > maximoTotal Then

            ' Pads down to where maxItems rows would end, keeping the totals at a fixed height.
            ' For example, with maxItems 20 and 12 rows on this page, Cory moves down eight 7pt
            ' row heights.
            Cory += (maxItems - ItemsActuales) * fuente.GetHeight(ev.Graphics)

            CorX = ev.MarginBounds.Left - 70
            If Plt_Opciones(58) = 1 Then ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ancho_Sup, Cory)
            Cory += fuente.GetHeight(ev.Graphics)

            fuente = New Font("Arial", 8, FontStyle.Bold)
            CorX = Plt_Opciones(24)
            ' Remembers the top of the totals block. The right-hand column of amounts restarts at
            ' this y after the left column of counts and retentions is drawn.
            Dim coty As Integer = Cory
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items / Renglones: " & ItemsImpresos, fuente, Brushes.Black, CorX, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 1
            End If
            ev.Graphics.DrawString("Total Productos / Articulos: " & mensajeNuevo1.ToString, fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 1

            ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & ": " & My_Formati(retIva, DecTot, 1), fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & ": " & My_Formati(retIslr, DecTot, 1), fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 1

            Dim mitData As Integer
            ' Shifts CorX by half of the absolute value of Plt_Opciones(23). The separator lines
            ' under the amounts then start at this shifted x.
            mitData = Abs(Plt_Opciones(23)) / 2
            CorX += mitData
            Cory = coty
            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(82), Cory)
            'conviene es en decimal y deacuerdo a si es todos los decimales si hay decimales dentro de los items
            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ' The subtotal value is right-aligned at Plt_Opciones(25), while the other amounts in
            ' this column use Plt_Opciones(84).
            ev.Graphics.DrawString(My_Formati(montoSub, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(25), Cory, Alineado)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(82), Cory)
            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(be, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(84), Cory, Alineado)
            Cory += fuente.GetHeight(ev.Graphics) + 2


            ' Each tax band prints only when its base is positive. Its line shows the rate and
            ' base, and the tax amount is right-aligned beside it.
            If b1 > 0 Then
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(82), Cory)
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i1, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(84), Cory, Alineado)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If
            If b2 > 0 Then
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(82), Cory)
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i2, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(84), Cory, Alineado)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If
            If b3 > 0 Then
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(82), Cory)
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i3, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(84), Cory, Alineado)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If
            If b4 > 0 Then
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The fourth band prints its name and base only. The bold font set next is used
                ' only to measure the line advance.
                ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(b4, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(82), Cory)
                fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If

            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString("RETENIDO " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(82), Cory)
            fuente = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ' The retained total is the sum of the two retention amounts already listed in the
            ' left column.
            ev.Graphics.DrawString(My_Formati(retIva + retIslr, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(84), Cory, Alineado)
            Cory += fuente.GetHeight(ev.Graphics) + 2


            fuente = New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold)
            If Plt_Opciones(58) = 1 Then ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ancho_Sup, Cory)
            ' The total line sits half a line below the separator. Plt_Opciones(60) then sets how
            ' many line heights follow it before the closing separator.
            Cory += fuente.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ORDEN " & MonedaSe.ToString, fuente, Brushes.Black, Plt_Opciones(83), Cory)
            fuente = New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(montoApagar1, DecTot, 1), fuente, Brushes.Black, Plt_Opciones(85), Cory, Alineado)

            Cory += fuente.GetHeight(ev.Graphics) * Plt_Opciones(60)
            If Plt_Opciones(58) = 1 Then ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ancho_Sup, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            CorX = ev.MarginBounds.Left - 70
            fuente = New Font("Arial", 8, FontStyle.Regular)
            If Plt_Opciones(56) = 1 Then


                ' The exchange note appears only when Mone differs from MonedaSe. The rate comes
                ' from Monex1 when MonedaSe equals Monex1, otherwise from Monex2.
                If Mone.ToString <> MonedaSe.ToString Then
                    If MonedaSe.ToString = Monex1.ToString Then
                        ev.Graphics.DrawString("Total General en Moneda Nacional " & MonedaSe.ToString & " " & My_Formati(montoApagar1, DecTot, 1) & " Calculado en Base a " & MonedaSe.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & MonedaSe.ToString, fuente, Brushes.Black, CorX, Cory)

                    Else
                        ev.Graphics.DrawString("Total General en Moneda Nacional " & MonedaSe.ToString & " " & My_Formati(montoApagar1, DecTot, 1) & " Calculado en Base a " & MonedaSe.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & MonedaSe.ToString, fuente, Brushes.Black, CorX, Cory)
                    End If
                    Cory += fuente.GetHeight(ev.Graphics) + 2
                End If
            End If

            If Plt_Opciones(2) = 1 Then
                fuente = New Font("Arial", 9, FontStyle.Bold)
                ' Writes the payable amount in words using Num2Text. This line is controlled by
                ' Plt_Opciones(2).
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(montoApagar1), fuente, Brushes.Black, CorX, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 1
            End If


            If Plt_Opciones(58) = 1 Then ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ancho_Sup, Cory)


            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += fuente.GetHeight(ev.Graphics)
                    Dim anchoCB As Short = 100
                    Dim largoCB As Short = 50
                    ' Centers a 100-by-50 Code 128 image of the order number. For example, a
                    ' margin width of 650 gives (650 + 60) / 2 - 50 = 305, added to CorX.
                    Dim InicioCB As Integer = ((ev.MarginBounds.Width + 60) / 2) - anchoCB / 2
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + InicioCB, Cory, anchoCB, largoCB)
                    ' Any exception while building or drawing the barcode is swallowed. In that
                    ' case the page still finishes without the image and Cory is not advanced.
                    Cory += largoCB

                Catch ex As Exception
                End Try
            End If




            ' Clears the row counters and cursor so a new print job starts from row 0 at the top.
            ItemsImpresos = 0 : ItemsActuales = 0 : CorX = 0 : Cory = 20

            ' Setting HasMorePages to False tells PrintDocument that this is the last page and no
            ' further PrintPage events follow.
            ev.HasMorePages = False
        Else
            ' When the page fills before the last row, a continuation note is drawn at the current
            ' cursor.
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ' ItemsImpresos is kept, so the next PrintPage call resumes at the first unprinted
            ' row. Only the per-page count and the cursor restart.
            ItemsActuales = 0 : Cory = 20
            page1 += 1
            ' Setting HasMorePages to True makes PrintDocument raise PrintPage again, which
            ' re-enters this method for the next page. page1 has already been incremented for that
            ' page's header.
            ev.HasMorePages = True
        End If


    End Sub

#End Region

End Class

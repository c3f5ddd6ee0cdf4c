' Draws a legal-format sales ticket (invoice, credit note or debit note) onto a print page,
' working from values already placed in fields of the partial Facturacion class. The width profile
' comes from tipoTicket, and the Plt_Opciones switches turn blocks on or off. The header, client
' data, student data and column titles are drawn first, then as many detail rows from the Objtt
' grid as fit the page, then the totals and the footer once the last row is done. ItemsImpresos,
' Cory and CorX live outside the handler, so a page break is carried to the next PrintPage call
' through them and through HasMorePages.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Colegios.ModMain
Imports Colegios.Interfaz

Imports System


Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification

Imports TfhkaNet.IF.VE

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.Odbc

Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Web.Script.Serialization
Imports System.IO.Stream
Imports System.Web


Imports DFiscalCOM2Lib
Imports VxResourceAccess
Imports VecAPIProvider.vmaxcomver

Imports DTVeLib

Partial Public Class Facturacion


    ''' <summary>
    ''' Runs once per printed page. Each call redraws the full header, so every page of a long
    ''' ticket repeats it, then resumes the detail rows at the index held in ItemsImpresos. Cory is
    ''' the running vertical position, and every block adds its own line height to it.
    ''' </summary>
    Private Sub FlegalTicket_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim ffamily = "Arial"
        Dim fsize1 = 8
        Dim pfont As New Font(ffamily, fsize1, FontStyle.Bold)
        Dim format1 As New StringFormat
        ' NoClip lets text spill outside the short rectangles used later for separator lines,
        ' where the rectangle only supplies the width to center in.
        Dim formatL As New StringFormat(StringFormatFlags.NoClip)
        Dim formatC As New StringFormat(StringFormatFlags.NoClip)
        formatC.Alignment = StringAlignment.Center
        formatL.Alignment = StringAlignment.Near
        ' With Far alignment, a string drawn at x = limiteH ends at limiteH, so this format
        ' right-aligns numbers and labels against the ticket edge.
        format1.Alignment = StringAlignment.Far
        ' Top margin of the ticket, in steps of 20 drawing units; for example, an option value of
        ' 3 starts drawing at 60.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        ' Limite is the ticket width in characters, used for truncation and dash lines. limiteH is
        ' the same width in drawing units, used for rectangles and right alignment.
        Dim Limite As Integer = 40
        Dim limiteH As Integer = 280
        ' Even tipoTicket values use the wide profile (280 units, 40 characters) and odd values
        ' the narrow one (190, 30). Values outside 0 to 5 keep the wide defaults set above.
        If tipoTicket = 0 Then
            limiteH = 280
            Limite = 40
        ElseIf tipoTicket = 1 Then
            limiteH = 190
            Limite = 30
        ElseIf tipoTicket = 2 Then
            limiteH = 280
            Limite = 40
        ElseIf tipoTicket = 3 Then
            limiteH = 190
            Limite = 30
        ElseIf tipoTicket = 4 Then
            limiteH = 280
            Limite = 40
        ElseIf tipoTicket = 5 Then
            limiteH = 190
            Limite = 30
        End If
        ' The optional title block draws itself and returns the new vertical position, so the rest
        ' of the ticket flows on below it.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, Limite, limiteH, Val(Plt_Opciones(44)))
        End If
        Dim lineCounter As Integer
        Dim printHeight As Integer
        ' Estimates how many lines the message needs, skipping messages of 0 or 1 character. For
        ' 85 characters with Limite 40, the counter closes a line at a = 40 and a = 81, and again
        ' at a = 85 where a equals the length. That gives 3, and the +1 after the loop makes it 4.
        If mensajeNuevo1.Length > 1 Then
            Dim clengthstr As Integer = Len(mensajeNuevo1.ToString())
            For a = 0 To clengthstr
                If lineCounter = Limite Or a = mensajeNuevo1.ToString().Length Then
                    printHeight += 1
                    lineCounter = 0
                Else
                    lineCounter += 1
                End If
            Next
            printHeight += 1
            pfont = New Font("Arial", 9, FontStyle.Regular)
            ' The rectangle height is the estimated line count times the font height, so
            ' DrawString wraps and centers inside it, and Cory moves down by exactly that height.
            Dim rect5 = New Rectangle(CorX, Cory, limiteH, pfont.GetHeight(ev.Graphics) * printHeight)
            ev.Graphics.DrawString(mensajeNuevo1.ToString(), pfont, Brushes.Black, rect5, formatC) : Cory += printHeight * (pfont.GetHeight(ev.Graphics))
        End If

        pfont = New Font(ffamily, 9, FontStyle.Bold)

        'Numero de Factura
        Dim espacio As String
        If Plt_Opciones(0) = 1 Then
            ev.Graphics.DrawString("Serie # " + NserieLocal.ToString(), pfont, Brushes.Black, limiteH, Cory, format1) : Cory += pfont.GetHeight(ev.Graphics)
        End If
        espacio = ""
        ' An invoice prefix taken from the template screen is placed before the document number
        ' only when option 11 is on.
        If Plt_Opciones(11) = 1 Then
            espacio = Plantillado.txtprefijo.Text
        End If
        ' Types 2 and 3 print the credit note number and types 4 and 5 the debit note number; all
        ' other types print DocSTR with the invoice number. Strings.Left cuts the text to Limite
        ' characters.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " + espacio + NCreditoGeneral, Limite), pfont, Brushes.Black, limiteH, Cory, format1)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Dédito # " + espacio + NDebitogeneral, Limite), pfont, Brushes.Black, limiteH, Cory, format1)
            End If
        Else
            If Plt_Opciones(8) = 1 Then

                ev.Graphics.DrawString(Strings.Left(DocSTR.ToString() + " " + espacio + NFacturaGeneral, Limite), pfont, Brushes.Black, limiteH, Cory, format1)

            End If
        End If
        ' The vertical advance happens even when option 8 hides the number, leaving a blank line
        ' in its place.
        Cory += pfont.GetHeight(ev.Graphics) + 2
        'Fecha de Emsion y vencimiento
        pfont = New Font(ffamily, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " + FechaEmite1.ToString(), Limite), pfont, Brushes.Black, limiteH, Cory, format1) : Cory += pfont.GetHeight(ev.Graphics) + 2

        ' Notes show the invoice they are tied to, using FechaVence1 as that invoice's date.
        ' Invoices instead show either the credit due date or CONTADO, depending on Cond_pago1.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " + OtroLoco1.ToString(), pfont, Brushes.Black, limiteH, Cory, format1) : Cory += pfont.GetHeight(ev.Graphics) + 2
            ' No advance follows this line; the shared advance below the If block moves past it.
            ev.Graphics.DrawString("  De Fecha " + FechaVence1.ToString(), pfont, Brushes.Black, limiteH, Cory, format1)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " + OtroLoco1.ToString(), pfont, Brushes.Black, limiteH, Cory, format1) : Cory += pfont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " + FechaVence1.ToString(), pfont, Brushes.Black, limiteH, Cory, format1)
        Else
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " + FechaVence1.ToString(), Limite), pfont, Brushes.Black, limiteH, Cory, format1)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", Limite), pfont, Brushes.Black, limiteH, Cory, format1)
            End If
        End If
        Cory += pfont.GetHeight(ev.Graphics) + 2

        'Datos del Cliente
        If (clinti1.ToString() <> Nothing) Then
            pfont = New Font(ffamily, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
            pfont = New Font(ffamily, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(idpais.ToString() + " " + cii1.ToString().ToUpper(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
            If (diri1.ToString() <> Nothing) Then
                pfont = New Font(ffamily, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " + diri1.ToString(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
                ' The first address line holds "DIRECCION: " (11 characters) plus up to Limite -
                ' 11 characters. With Limite 40 that is characters 1 to 29, and Mid then prints
                ' characters 30 to 69 on a second line. Anything past that is not printed.
                If Len(diri1.ToString()) > (Limite - 11) Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), Limite - 10, Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics)
                End If
            End If
            If (tili1.ToString() <> Nothing) Then
                pfont = New Font(ffamily, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " + tili1.ToString(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
            End If
        End If

        'Alumno
        If OGrupo1 = False Then
            ' The font here is whatever the client block last set: 8 regular after a phone line,
            ' or 7 regular when only the address was printed.
            ev.Graphics.DrawString(Strings.Left("Alumno:" + Alumno1.ToString(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(Strings.Left("Grado / Sección:" + GradoSecc1.ToString(), Limite), pfont, Brushes.Black, 0, Cory)
        Else 'Cuando es transmitido un grupo
            ev.Graphics.DrawString("OBSERVACION: Varios alumnos agrupados en Factura", pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("OBSERVACION: ID de alumno especificado al lado del detalle", pfont, Brushes.Black, 0, Cory)
        End If

        'Pedido o Interno
        Cory += pfont.GetHeight(ev.Graphics) + 2
        pfont = New Font(ffamily, 7, FontStyle.Bold)

        ' Document type 0 labels the reference as an order number; any other type labels it as
        ' internal.
        If etipoDoc = 0 Then
            ev.Graphics.DrawString("Pedido # " & PedNum1, pfont, Brushes.Black, 0, Cory)
        Else
            ev.Graphics.DrawString("Interno " & PedNum1, pfont, Brushes.Black, 0, Cory)
        End If
        Cory += pfont.GetHeight(ev.Graphics) + 2


        'Vendedor
        pfont = New Font(ffamily, 8, FontStyle.Regular)
        If vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " + vendedor1.ToString(), Limite), pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics) + 2
        End If
        ' The 5-unit-high rectangle only gives a width to center the dash line in; NoClip keeps
        ' the text visible beyond that height.
        Dim rect1 = New Rectangle(0, Cory, limiteH, 5)
        ev.Graphics.DrawString(StrDup(Limite, "-"), pfont, Brushes.Black, rect1, formatC) : Cory += pfont.GetHeight(ev.Graphics)
        'detalle principianio
        pfont = New Font(ffamily, 7, FontStyle.Bold)
        Dim DescripcionSTR As String = "DESCRIPCION"
        ev.Graphics.DrawString(DescripcionSTR, pfont, Brushes.Black, 0, Cory)
        ' The price column header appears only when option 31 is on, matching the price values
        ' drawn per row below.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString(), pfont, Brushes.Black, limiteH, Cory, format1)
        End If

        Cory += pfont.GetHeight(ev.Graphics)
        pfont = New Font(ffamily, 8, FontStyle.Regular)


        rect1 = New Rectangle(0, Cory, limiteH, 5)
        ev.Graphics.DrawString(StrDup(Limite, "-"), pfont, Brushes.Black, rect1, formatC) : Cory += pfont.GetHeight(ev.Graphics)
        Dim item, producto, precio5, cantDEC As String
        Dim anchoDesc As Short
        ' ItemsImpresos is the row index into Objtt and is kept between pages. maximoTotal is the
        ' last valid index, so the top check stops at once when nothing is left, for example when
        ' there are no rows.
        Do
            If ItemsImpresos > maximoTotal Then Exit Do
            item = ""
            ' When the template checkbox is checked, column 1 (the item code) is placed before the
            ' description from column 2.
            If Plantillado.chk2.CheckState = CheckState.Checked Then
                item = Objtt(1, ItemsImpresos).Value & " "
            End If

            producto = item & Objtt(2, ItemsImpresos).Value
            ' For grouped invoices, the student ID from column 14 is added in front so each row
            ' shows which student it belongs to.
            If OGrupo1 = True Then
                producto = "ID: " & Objtt(14, ItemsImpresos).Value & " " & item & Objtt(2, ItemsImpresos).Value
            End If
            ' A quantity line is printed above the description only for positive quantities. It
            ' shows quantity times the column 3 unit price, converted to the selected currency and
            ' formatted with DecTot decimals.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                cantDEC = "Cant. " & Objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)
                ev.Graphics.DrawString(cantDEC, pfont, Brushes.Black, 0, Cory) : Cory += pfont.GetHeight(ev.Graphics)
            End If
            ' Reserves 21 characters on the right for the amount. With Limite 40, descriptions get
            ' 19 characters; with 30, they get 9. Padding with spaces and then cutting with Left
            ' gives a string of exactly that width.
            anchoDesc = Limite - 21
            precio5 = Strings.Left(producto + Space(anchoDesc), anchoDesc)
            ev.Graphics.DrawString(precio5, pfont, Brushes.Black, 0, Cory)

            If Plt_Opciones(31) = 1 Then
                ' The row amount comes from column 4 and goes through the same currency conversion
                ' and formatting as every other amount on the ticket.
                Dim Total4 As String = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)
                ev.Graphics.DrawString(Total4, pfont, Brushes.Black, limiteH, Cory, format1)
            End If

            ' A long description continues on one extra line from position anchoDesc + 1. With
            ' Limite 40 that covers characters 20 to 59, and the rest is not printed.
            If (producto.Length > anchoDesc) Then
                Cory += pfont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(producto, anchoDesc + 1, Limite), pfont, Brushes.Black, 0, Cory)
            End If
            Cory += pfont.GetHeight(ev.Graphics)
            ItemsImpresos += 1
        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal

        'Si ya termino de imprimir todos los items pasa a lo siguiente
        If ItemsImpresos > maximoTotal Then
            If Plt_Opciones(4) = 1 Then
                pfont = New Font(ffamily, 6, FontStyle.Bold)
                ' At this point ItemsImpresos equals maximoTotal + 1, which is the row count when
                ' rows are indexed from zero.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, pfont, Brushes.Black, 0, Cory)
                Cory = Cory + pfont.GetHeight(ev.Graphics)
                pfont = New Font(ffamily, 8, FontStyle.Regular)
            End If
            'Imprimirmos Cupon si tiene producto con Cupon adjunto
            If CuponDesco.ToString() <> "" Then
                ' The coupon text is cut at 90 characters rather than Limite, so on narrow tickets
                ' it can run past the printable width.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString(), 90), pfont, Brushes.Black, 0, Cory)
                Cory = Cory + pfont.GetHeight(ev.Graphics)
            End If

            ' Option 55 controls the whole totals block, including the amount in words, the
            ' payment line and the exchange-rate legend.
            If Plt_Opciones(55) = 1 Then
                'detalle de totales
                rect1 = New Rectangle(0, Cory, limiteH, 5) ''agrego linea separadora antes de totales
                ev.Graphics.DrawString(StrDup(Limite, "-"), pfont, Brushes.Black, rect1, formatC) : Cory += pfont.GetHeight(ev.Graphics)
                ' Adds an extra blank line between the separator and the subtotal.
                Cory += pfont.GetHeight(ev.Graphics)
                pfont = New Font(ffamily, 7, FontStyle.Bold)
                ev.Graphics.DrawString("SUB TOTAL " & Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                pfont = New Font(ffamily, 8, FontStyle.Regular)
                ' Each totals row pairs a bold 7-point label on the left with an 8-point amount
                ' right-aligned at limiteH. Every amount is converted by LTmonedaCH into MonedaSe
                ' before it is formatted.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                Cory += pfont.GetHeight(ev.Graphics)

                ' Discount and surcharge rows appear only when their totals are positive, and
                ' their labels show the matching percentage.
                If Tot_Desc1 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % " & Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                If Tot_Recargo1 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % " & Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                If be > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL EXENTO " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                ' Each of the three tax rates gets two rows, the taxable base (b1, b2, b3) and the
                ' tax itself (i1, i2, i3). Both rows are printed only when that rate's tax amount
                ' is positive.
                If i1 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                    'Agrego el nombre del impuesto del pais
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva1 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                If i2 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)

                    'Agrego el nombre del impuesto del pais
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva2 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                If i3 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)

                    'Agrego el nombre del impuesto del pais
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva3 & " % " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If

                ' This base is labeled with the name DevTaxNameSTR(5) returns, and unlike the
                ' three rates above it has no tax amount row.
                If b5 > 0 Then
                    pfont = New Font(ffamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(5) & " " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                    pfont = New Font(ffamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b5, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)

                End If

                ' When there is an IGTF base, it is printed along with the tax DevCalculoTotalIGTF
                ' computes from it. These rows use fixed labels and a bold amount style that
                ' differs from the other totals.
                If LocalTaxIGTF > 0 Then
                    pfont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMP. IGTF AL 03 %", pfont, Brushes.Black, 0, Cory)
                    pfont = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                    pfont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF 03 %", pfont, Brushes.Black, 0, Cory)
                    pfont = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                    Cory += pfont.GetHeight(ev.Graphics)
                End If
                pfont = New Font(ffamily, 7, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " + Mone.ToString(), pfont, Brushes.Black, 0, Cory)
                pfont = New Font(ffamily, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString()), DecTot, 1), pfont, Brushes.Black, limiteH, Cory, format1)
                Cory += pfont.GetHeight(ev.Graphics)


                'Codigo Nuevo para Vertical
                rect1 = New Rectangle(0, Cory, limiteH, 5)
                ' A line of "=" marks the end of the totals section before the optional legends.
                ev.Graphics.DrawString(StrDup(Limite, "="), pfont, Brushes.Black, rect1, formatC) : Cory += pfont.GetHeight(ev.Graphics)

                ' The amount in words is drawn in a rectangle two lines high, so it wraps to at
                ' most two visible lines within the ticket width.
                If Plt_Opciones(2) = 1 Then
                    pfont = New Font(ffamily, 7, FontStyle.Regular)
                    Dim rect2 As New Rectangle(CorX, Cory, limiteH, pfont.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawString("Son " + Mone.ToString() + " " + Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString())), pfont, Brushes.Black, rect2, formatL)
                    Cory += pfont.GetHeight(ev.Graphics) * 2
                End If

                ' The payment breakdown is printed only for document type 0, even when option 1 is
                ' on.
                If Plt_Opciones(1) = 1 Then
                    If etipoDoc = 0 Then
                        Dim rect3 As New Rectangle(CorX, Cory, limiteH, pfont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString("Pagado en: " + MontosPagos1.ToString(), pfont, Brushes.Black, rect3, formatL)
                        Cory += pfont.GetHeight(ev.Graphics)
                    End If


                End If
                'Leyenda con tasa de cambio activar or Factura
                If Plt_Opciones(56) = 1 Then
                    ' The legend box height depends on text length: 20 units, 40 above 60
                    ' characters, and 60 above 80. Cory moves down by the height minus 20, on top
                    ' of the line added first. For example, a 70-character legend gets a 40-unit
                    ' box and an extra advance of 20.
                    Cory += pfont.GetHeight(ev.Graphics)
                    Dim coletillaTasac = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    Dim cantidadLineas = 20
                    If coletillaTasac.Length > 60 Then
                        cantidadLineas = 40
                    End If
                    If coletillaTasac.Length > 80 Then
                        cantidadLineas = 60
                    End If
                    Dim rectx = New Rectangle(0, Cory, limiteH, cantidadLineas)
                    pfont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(coletillaTasac, pfont, Brushes.Black, rectx, formatC)
                    Cory += cantidadLineas - 20
                End If
            End If
            ' Cory is not advanced after this message; each later block adds a line height before
            ' it draws.
            If FisMsgDynamic.ToString() <> Nothing Then
                Cory += pfont.GetHeight(ev.Graphics)
                pfont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), pfont, Brushes.Black, 0, Cory)
            End If

            ' The legend returned by DevolverLeyendaformlIbreVzla is drawn only when it is not
            ' empty, as one line from the left edge.
            Dim leyenda1 = DevolverLeyendaformlIbreVzla()
            If leyenda1 <> "" Then
                Cory += pfont.GetHeight(ev.Graphics)
                pfont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(leyenda1, pfont, Brushes.Black, CorX, Cory)
            End If

            ' Uses the same line-count estimate as the opening message to size a centered
            ' rectangle for the closing message.
            If MensajeEnFacturayNotas.ToString() <> "" Then

                Dim clengthstr As Integer = Len(MensajeEnFacturayNotas.ToString())
                Dim lineCounterMsg As Integer
                Dim printHeightMsg As Integer
                For a = 0 To clengthstr
                    If lineCounterMsg = Limite Or a = MensajeEnFacturayNotas.ToString().Length Then
                        printHeightMsg += 1
                        lineCounterMsg = 0
                    Else
                        lineCounterMsg += 1
                    End If
                Next
                printHeightMsg += 1
                pfont = New Font("Arial", 9, FontStyle.Regular)
                Dim rect5 = New Rectangle(CorX, Cory, limiteH, pfont.GetHeight(ev.Graphics) * printHeightMsg)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString(), pfont, Brushes.Black, rect5, formatC) : Cory += printHeightMsg * (pfont.GetHeight(ev.Graphics))
            End If
            ' Draws a 200 by 50 Code 128 barcode of PedNum1, centered on half of the margin width
            ' plus 60. Any exception is caught so the ticket still finishes without the barcode.
            ' Cory is not advanced past the image here.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += pfont.GetHeight(ev.Graphics)
                    Dim picWidth As Int16 = 200, picHeight As Int16 = 50
                    Dim CenterPos As Integer = (((ev.MarginBounds.Width + 60) / 2) - (picWidth / 2))
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CenterPos, Cory, picWidth, picHeight)
                Catch ex As Exception
                End Try
            End If

            ' Option 21 adds that many blank lines, then a "-" is printed so the final content is
            ' pushed past the cutter or tear bar.
            Cory += Val(Plt_Opciones(21)) * (pfont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString("-", pfont, Brushes.Black, 0, Cory)
            ' Resetting the row index and coordinates lets the next print job start again from the
            ' first row at the top.
            ItemsImpresos = 0 '' Reseteamos para el siguiente ticket

            CorX = 0
            Cory = 0
            ' Ends the print job once the footer is drawn.
            ev.HasMorePages = False ' esto debe ir al final del Sub cuando no se manda ticket a PosPrint
        Else
            ' More rows remain, so Cory goes back to the top margin and HasMorePages makes the
            ' framework call this handler again. That call redraws the header and continues from
            ' ItemsImpresos.
            pfont = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = (Plt_Opciones(17) * 20)
            ev.HasMorePages = True
        End If
    End Sub


End Class

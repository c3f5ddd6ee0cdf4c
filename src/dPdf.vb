Imports System.IO
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports MySql.Data.MySqlClient

''' <summary>
''' Builds each printable document as a PDF by placing text and boxes at absolute positions. Each
''' method writes a complete file and reports success with True or False.
''' </summary>
Public Class dPdf
    Private maxItems As Integer
    ' The iTextSharp port closes only its own wrapper on Document.Close, not the file stream, so
    ' each PDF closes it here; otherwise the file stays locked for this process.
    Private fsPdf As FileStream

    ''' <summary>
    ''' Opens NombreArchivo for writing (fsPdf) and returns the writer of doc on it.
    ''' </summary>
    Private Function AbrirPdf(ByVal doc As iTextSharp.text.Document, ByVal NombreArchivo As String) As PdfWriter
        ' The stream is kept in the field fsPdf rather than in a local so that CerrarArchivoPdf,
        ' which every build method calls from its Finally block, can dispose it once the document
        ' is closed. There is only one field, so one build must reach its Finally before the next
        ' build opens another file, or the reference to the first stream is replaced.
        fsPdf = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
        ' GetInstance ties the writer to doc and to this stream. Each caller runs doc.Open only
        ' after this call, and reads pw.DirectContent only after Open, so every drawing call lands
        ' on pages that this writer produces.
        Return PdfWriter.GetInstance(doc, fsPdf)
    End Function

    ''' <summary>
    ''' Disposing and then clearing the field turns any later call into a no-op. The Catch blocks of
    ''' PDFDocFiscal and ListadosFiles may call this before their Finally blocks call it again, so
    ''' the second call must do nothing.
    ''' </summary>
    Private Sub CerrarArchivoPdf()
        If fsPdf IsNot Nothing Then fsPdf.Dispose()
        fsPdf = Nothing
    End Sub

    ''' <summary>
    ''' These texts print verbatim on the withholding vouchers. Law_ret_IVA is split at 208
    ''' characters, and the other two print on a single line.
    ''' </summary>
    Private Const Tit_ret_IVA As String = "COMPROBANTE DE RETENCIÓN DE IMPUESTO AL VALOR AGREGADO I.V.A."
    Private Const Law_ret_IVA As String = "Ley IVA - Articulo 11: La administración Tributaria podrá designar como responsables del pago del impuesto, en calidad de agentes de retención, a quienes por sus funciones públicas o por razón de sus actividades privadas intervengan en operaciones gravadas con el impuesto establecido en este decreto con Rango, Valor y Fuerza de Ley."
    Private Const Law_ret_prov As String = "Este comprobante se emite cumpliendo con lo establecido en el Articulo N°. 16 de la providencia de Administrativa SNAT/2025/000054, de fecha 02 de Julio 2025, Publicada en Gaceta Oficial N° 43.171 del 16 de julio de 2025"
    Private Const Law_ret_mcpal As String = "Ley Orgánica de Coordinación y Armonización de las Potestades Tributarias de los estados y municipios, publicada en Gaceta Oficial No. 6.755 Extraordinario del 10 de agosto de 2023"

    ''' <summary>
    ''' Writes an invoice or credit, debit or delivery note from the item grid in Obji. eltip
    ''' selects the title: 1 credit, 2 debit, 3 delivery, anything else invoice. Returns False after
    ''' any failure inside the Try, after removing the partial file.
    ''' </summary>
    Friend Function PDFDocFiscal(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal Ncontrol As String, ByVal eltip As Integer, _
                   ByVal Obji As Object, ByVal SubTotal As Double, ByVal ElGranTotal As Double, ByVal TotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                   ByVal CajasBul As String, ByVal MontosPagados() As Double, _
                   ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                   ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, _
                   ByVal moned As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean
        ' Fila is the row counter of the item loop. It is read again after the loop, where its
        ' final value is printed as the item count.
        Dim Fila As Integer
        Dim Columnas As Integer

        ' All four margins are zero. Everything is placed with absolute coordinates in points,
        ' measured from the bottom-left corner of the page.
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte

        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim baseFont_normal As iTextSharp.text.pdf.BaseFont

        ' TextPos is the left x in points for left-aligned header text, 15 from the page edge. It
        ' moves 5 points left while a full-width box is drawn and moves back right afterwards, so
        ' text and boxes keep a fixed offset.
        Dim TextPos As Integer
        ' Nps is the current baseline height in points. It starts near the top of the page and
        ' only goes down as lines are written, except where it is reset for a new page or set to
        ' 140 for the totals block.
        Dim Nps As Integer
        ' rpts is the page number printed in each header. It starts at 1 and rises by one at every
        ' page break in the item loop.
        Dim rpts As Integer = 1
        ' k_Opciones supplies Plt_Opciones, the numeric layout table. This method reads entries 2,
        ' 4, 22, 24, 27, 29 to 39, 42 and 49 to 51. Positions go through calcularmed, flags are
        ' compared with 1, and entry 42 is used as a character count.
        Dim k_Opciones As New Facturacion

        ' gr is the item grid. Every cell read below goes through gr.Item(column, row), with the
        ' column index first.
        Dim gr As DataGridView

        ' The cast and the configuration load both run before the Try. A non-grid Obji or a load
        ' failure throws to the caller instead of returning False.
        gr = Obji
        ' Loads the layout options read through Plt_Opciones for the rest of the document. This
        ' must run before any position or column flag is used.
        k_Opciones.CargarConfDoc("LE" & ImpFact.ToString)

        ' Every step from opening the file to closing the document sits inside this Try. A failure
        ' at any point leads to the Catch, which removes the partial file and makes the function
        ' return False.
        Try
            ' FileMode.Create overwrites an existing file of the same name. FileShare.None keeps
            ' every other reader out until the document is closed.
            pw = AbrirPdf(doc, NombreArchivo)
            ' Open must follow GetInstance, which registered the writer, and must come before
            ' DirectContent is read or anything is drawn.
            doc.Open()
            ' cb draws straight onto the page at absolute coordinates, outside the document's own
            ' flowing layout. Only the logo image goes through doc.Add; all text, lines and boxes
            ' go through cb.
            cb = pw.DirectContent
            doc.NewPage()

            ' ShowTextAligned must run between BeginText and EndText. The page break inside the
            ' item loop ends this block before NewPage and opens a new one after it, and the
            ' EndText near the end closes the last block before the document is closed.
            cb.BeginText()
            TextPos = 15
            ' A4 is 595 by 842 points, so the first line sits at 782. Right-aligned header text
            ' ends at 575 without a logo and at 505 with one (595 - ImSz).
            Nps = PageSize.A4.Height
            Nps = Nps - 60
            Dim heightPage As Integer = PageSize.A4.Height
            ' WidthPage is 595, the A4 width. It is the reference for every right edge: header
            ' text ends at WidthPage - ImSz, and totals amounts end at WidthPage - 30, which is
            ' 565.
            Dim WidthPage As Integer = PageSize.A4.Width

            ' FontFactory returns a Font, and BaseFont extracts the underlying Helvetica. The size
            ' 12 passed here does not carry over, because every write sets its own size with
            ' SetFontAndSize. Style 0 is regular and style 1 is bold.
            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()
            ' baseFont_normal is requested with style 1, the same as baseFont_bold, so text in
            ' either font prints bold.
            baseFont_normal = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            ' The company name is the only blue text. The fill colour goes back to black before
            ' the next line, so every later line on this page prints in black.
            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.SetFontAndSize(baseFont_normal, 14)
            ' The company name goes at x 15, y 782, in 14-point text, as the top line of the page.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)
            ' ImSz is inferred as Integer. It is the gap kept at the right edge for right-aligned
            ' header text, and it is widened only when the logo is actually drawn.
            Dim ImSz = 20
            ' The logo is drawn only when ImpPres is not "Tipo 1" and logo.png exists in the
            ' company's Servicios folder. A missing file silently keeps the narrower right margin.
            If ImpPres.ToString <> "Tipo 1" Then
                ' The path is RutaMain followed directly by EmpFolder and then
                ' "Servicios\logo.png", with no separator added between the parts, so the joined
                ' value must already end in a folder separator.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ' The logo occupies 510 to 580 horizontally and 722 to 792 vertically. ImSz is
                    ' raised to 90 so right-aligned header text stops before it.
                    logo.SetAbsolutePosition(WidthPage - 85, Nps - 60)
                    ' Height and width are both forced to 70 points, so a logo that is not square
                    ' is stretched into a square.
                    logo.ScaleAbsoluteHeight(70)
                    logo.ScaleAbsoluteWidth(70)
                    ' Adding an image that has an absolute position places it on the current page
                    ' at that position, independent of the text flow.
                    doc.Add(logo)
                    ImSz = 90
                End If
            End If


            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(baseFont, 8)
            ' With Nps at 782, the identification line goes to 772, the address to 764 and the
            ' phone to 757. With none of the three optional messages printed, the document title
            ' then lands at 747.
            Nps = (Nps - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
            Nps = (Nps - 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)
            ' Each optional message prints only when it is longer than one character. Every
            ' printed one pushes the document title 7 points lower.
            If MensajeInAlldocsFiscales.ToString.Length > 1 Then
                Nps = (Nps - 7)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeInAlldocsFiscales.ToString, TextPos, Nps, 0)
            End If
            If mensajeOtro.ToString.Length > 1 Then
                Nps = (Nps - 7)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mensajeOtro.ToString, TextPos, Nps, 0)
            End If

            If MensajeINAlldocs.ToString.Length > 1 Then
                Nps = (Nps - 7)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeINAlldocs.ToString, TextPos, Nps, 0)
            End If

            Nps = (Nps - 10)

            Dim TitD As String = "Factura "
            If eltip = 1 Then
                TitD = "Nota de Crédito "
            ElseIf eltip = 2 Then
                TitD = "Nota de Débito "
            ElseIf eltip = 3 Then
                TitD = "Nota de Entrega "
            Else
                TitD = "Factura "
            End If
            cb.SetFontAndSize(baseFont_normal, 12)
            ' TitD already ends with a space and another one is added here, so the document type
            ' and the number Ndoc1 are separated by two spaces.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, TitD & " " & Ndoc1, WidthPage - ImSz, Nps, 0)
            Nps = (Nps - 10)
            ' Whether the control-number line appears depends on the shared value NControlft,
            ' while the number printed is the Ncontrol parameter. When NControlft is empty, the
            ' line and its 8-point step are both skipped, so the date moves up into its place.
            If NControlft <> "" Then
                cb.SetFontAndSize(baseFont_normal, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control N. " & Ncontrol, WidthPage - ImSz, Nps, 0)
                Nps = (Nps - 8)
            End If
            cb.SetFontAndSize(baseFont, 8)
            ' One more right-aligned line follows the date: the linked invoice for credit and
            ' debit notes, or the payment condition for the other types.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, WidthPage - ImSz, Nps, 0)
            Nps = (Nps - 10)

            ' Types 1 and 2 print nota1 as the linked invoice number and nota2 as that invoice's
            ' date. Any other value, including 3 and 0, prints the payment condition instead.
            If eltip = 1 Or eltip = 2 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, TitD & " Vinculada a la Factura " & nota1 & ", de Fecha: " & nota2, WidthPage - ImSz, Nps, 0)
            Else
                ' Cond_pago True prints CREDITO and False prints CONTADO. The due date FechaVence
                ' follows in both cases, even for a cash sale.
                If Cond_pago Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, WidthPage - ImSz, Nps, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, WidthPage - ImSz, Nps, 0)
                End If
            End If


            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 6)
            ' The page counter is joined with no space after the colon, so page 2 prints as
            ' "Pagina:2".
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & rpts, WidthPage - ImSz, Nps, 0)
            ' A 20-point gap separates the right-aligned header lines from the client block below.
            Nps = (Nps - 20)

            cb.SetFontAndSize(baseFont, 7)
            ' Labels are right-aligned ending at option 22 + 75 and values start at option 22 +
            ' 80. After scaling, that leaves roughly four points between label and value.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 7)
            ' The identification label is the text in idpais followed by a colon, right-aligned on
            ' the same column where the other labels end.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, idpais.ToString & ":", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)

            ' In Visual Basic a string compared with Nothing treats Nothing as "", so an empty
            ' seller name skips this block as well.
            If vendedor <> Nothing Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(k_Opciones.Plt_Opciones(22) + 250), Nps, 0)
                cb.SetFontAndSize(baseFont, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(k_Opciones.Plt_Opciones(22) + 213), Nps, 0)
            End If

            ' The address and phone lines follow 10 points apart, with the same label and value
            ' columns as the name, so all four client lines share one left edge for values.
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
            cb.SetFontAndSize(baseFont, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
            cb.SetFontAndSize(baseFont, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)

            ' Together these two steps leave 25 points between the phone line and the column
            ' titles.
            Nps = (Nps - 5)
            Nps = (Nps - 20)

            cb.SetFontAndSize(baseFont_bold, 7)
            ' The quantity title and values are right-aligned at option 33, so quantities of
            ' different lengths line up on their last digit.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(k_Opciones.Plt_Opciones(33)), Nps, 0)

            ' Each optional column has an on/off flag and a position: 27 with 34 for the code, 30
            ' with 37 for the price, 50 with 51 for the discount, 31 with 38 for the subtotal and
            ' 32 with 39 for the tax. The item rows test the same flags, so each title appears
            ' over the values it labels.
            If k_Opciones.Plt_Opciones(27) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(k_Opciones.Plt_Opciones(34)), Nps, 0)
            End If
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(k_Opciones.Plt_Opciones(35)), Nps, 0)
            If k_Opciones.Plt_Opciones(30) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(k_Opciones.Plt_Opciones(37)), Nps, 0)
            End If
            If k_Opciones.Plt_Opciones(50) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(k_Opciones.Plt_Opciones(51)), Nps, 0)
            End If

            If k_Opciones.Plt_Opciones(31) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(k_Opciones.Plt_Opciones(38)), Nps, 0)
            End If
            If k_Opciones.Plt_Opciones(32) = 1 Then
                ' The tax column title is the text held in IVApais rather than a fixed word.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, (IVApais.ToString), calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
            End If


            Nps = (Nps - 5)
            ' The header box and the subtotal and grand-total boxes use 1-point lines, while each
            ' line of the totals breakdown uses 0.5.
            cb.SetLineWidth(1.0F)
            ' The header box runs from 5 points below the header baseline to 10 above it, and
            ' spans x 15 to 580.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 15)
            cb.Stroke()
            ' The first item row sits 15 points below the header baseline: 5 points down to the
            ' box bottom, then 10 more.
            Nps = (Nps - 10)
            ' Item rows print at size 7. The discount text switches to 5 and comes back to 7
            ' inside the same row.
            cb.SetFontAndSize(baseFont, 7)
            ' RowCount also counts the new-row placeholder of an editable grid. Every counted row
            ' is printed, and the columns read are 0-7, 16 and 18-21; column 21 also marks the
            ' third-party lines.
            For Fila = 0 To gr.RowCount - 1
                ' el_th is cleared for every row, so the third-party marker never carries from one
                ' row into the next.
                Dim el_th As String = ""
                ' The "(**) " marker goes in front of the quantity only when the document carries
                ' third-party amounts and column 21 is 1. The matching legend is printed once
                ' after the last row.
                If TotalThirds > 0 Then
                    ' Val turns an empty or non-numeric cell into 0, which never equals 1, so such
                    ' rows get no marker.
                    If Val(gr.Item(21, Fila).Value) = 1 Then
                        el_th = "(**) "
                    End If
                End If

                ' With option 49 set, the text of column 6 is appended after the quantity with two
                ' spaces. Because the column is right-aligned, that text ends at the column edge
                ' and the quantity moves left by its width.
                Dim EnSc As String = ""
                If k_Opciones.Plt_Opciones(49) = 1 Then
                    EnSc = "  " & gr.Item(6, Fila).Value
                End If
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, el_th & gr.Item(0, Fila).Value & EnSc, calcularmed(k_Opciones.Plt_Opciones(33)), Nps, 0)
                If k_Opciones.Plt_Opciones(27) = 1 Then
                    ' Codes are cut to 15 characters so they stay within the code column.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Item(1, Fila).Value, 15), calcularmed(k_Opciones.Plt_Opciones(34)), Nps, 0)
                End If
                ' InfC collects the optional lot, size and colour details, which print on one
                ' extra line under the row.
                Dim InfC = ""
                ' Lot information needs both columns 18 and 19 filled. CStr turns a null cell into
                ' "", which counts as empty.
                If Not CStr(gr.Item(18, Fila).Value) = "" And Not CStr(gr.Item(19, Fila).Value) = "" Then
                    ' For example, columns 18 and 19 holding "A" and "7" give "Lote # A-7".
                    ' Without a lot, InfC stays empty and any size and colour text added below
                    ' begins with a space.
                    InfC = "Lote # " & gr.Item(18, Fila).Value & "-" & gr.Item(19, Fila).Value
                End If
                ' Val returns 0 for text that does not start with a number. Size and colour print
                ' only when columns 20 and 21 both hold non-zero numeric values.
                If Not Val(gr.Item(20, Fila).Value) = 0 And Not Val(gr.Item(21, Fila).Value) = 0 Then InfC &= " Talla " & gr.Item(20, Fila).Value & ", Color " & gr.Item(21, Fila).Value
                ' An empty description cell breaks the whole document: a Nothing value reaches the
                ' Length test below and throws there, and a DBNull value fails this conversion, so
                ' both end in the Catch and a False result.
                Dim Itemd As String = gr.Item(2, Fila).Value
                ' The description wraps at Plt_Opciones(42) characters onto at most one extra
                ' line. With a width of 40, a 95-character text prints characters 1-40 and 41-80,
                ' and drops 81-95.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Itemd, k_Opciones.Plt_Opciones(42)), calcularmed(k_Opciones.Plt_Opciones(35)), Nps, 0)
                If Itemd.Length > k_Opciones.Plt_Opciones(42) Then
                    Nps = (Nps - 10)
                    ' Mid starts right after the first line and takes at most one more line's
                    ' worth. The extra line lowers Nps by 10, so later columns of this row print
                    ' at the lower height.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Itemd, k_Opciones.Plt_Opciones(42) + 1, k_Opciones.Plt_Opciones(42)), calcularmed(k_Opciones.Plt_Opciones(35)), Nps, 0)
                End If

                ' Option 29 prints column 7 at the x of option 36. Unlike the other optional
                ' columns, it has no title in the header row.
                If k_Opciones.Plt_Opciones(29) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, gr.Item(7, Fila).Value, calcularmed(k_Opciones.Plt_Opciones(36)), Nps, 0)
                End If

                ' Price, discount and line subtotal print only for rows with a quantity above
                ' zero. Rows with zero or negative quantity show quantity, code, description and
                ' tax only. CDbl throws on a non-numeric quantity, which ends in the Catch and a
                ' False result.
                If CDbl(gr.Item(0, Fila).Value) > 0 Then
                    If k_Opciones.Plt_Opciones(30) = 1 Then
                        ' The price comes from column 3, passes through LTmonedaCH with the
                        ' exchange rate and the currency, and prints with two decimals and
                        ' thousands separators.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(LTmonedaCH(MoneTCambio, gr.Item(3, Fila).Value, moned), "#,##0.00"), calcularmed(k_Opciones.Plt_Opciones(37)), Nps, 0)
                    End If

                    ' preci keeps the grid price as it is, presuvez starts as that same price, and
                    ' cToti starts as the grid's own line total, so a row without a discount
                    ' prints column 4 unchanged.
                    Dim preci As Double = gr.Item(3, Fila).Value
                    Dim presuvez As Double = preci
                    Dim cToti As Double = gr.Item(4, Fila).Value
                    ' The IsNumeric test guards the CDbl on the next condition. That condition
                    ' uses And, which evaluates both sides, so CDbl runs even when option 50 is
                    ' off and would throw on text without this guard.
                    If IsNumeric(gr.Item(16, Fila).Value) Then
                        ' The discount applies only when option 50 enables the discount column and
                        ' column 16 holds a positive number. Otherwise cToti keeps the grid's own
                        ' line total from column 4.
                        If k_Opciones.Plt_Opciones(50) = 1 And CDbl(gr.Item(16, Fila).Value) > 0 Then
                            Dim prD As Double = gr.Item(16, Fila).Value
                            ' Discount per unit is rounded to DecTot decimals before it is
                            ' subtracted. For example, price 100 at 10 % gives montoD 10, so the
                            ' unit price becomes 90 and three units give 270. My_Formati with mode
                            ' 0 is used here as a number, and with mode 1 as display text.
                            Dim montoD As Double = My_Formati((preci * prD) / 100, DecTot, 0)
                            ' presuvez is the discounted unit price rounded to DecTot decimals. It
                            ' is used only in the discount text, not in the line total.
                            presuvez = My_Formati(LTmonedaCH(MoneTCambio, preci - montoD, moned), DecTot, 0)
                            ' ObTxt shows the discount percentage, then three spaces, then the
                            ' discounted unit price, both formatted by My_Formati with DecTot
                            ' decimals.
                            Dim ObTxt As String = My_Formati(gr.Item(16, Fila).Value, DecTot, 1) & "%   " & My_Formati(presuvez, DecTot, 1)
                            cb.SetFontAndSize(baseFont, 5)
                            ' cToti is built from preci - montoD without LTmonedaCH, and the one
                            ' conversion happens when it is printed below, so the line total is
                            ' not converted twice.
                            cToti = My_Formati((preci - montoD) * CDbl(gr.Item(0, Fila).Value), DecTot, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, ObTxt, calcularmed(k_Opciones.Plt_Opciones(51)), Nps, 0)
                            ' Size 7 is restored so the subtotal and the tax that follow print at
                            ' the same size as the other columns of the row.
                            cb.SetFontAndSize(baseFont, 7)
                        End If
                    End If
                    If k_Opciones.Plt_Opciones(31) = 1 Then
                        ' The subtotal uses the same conversion and the same two-decimal format as
                        ' the price column.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(LTmonedaCH(MoneTCambio, cToti, moned), "#,##0.00"), calcularmed(k_Opciones.Plt_Opciones(38)), Nps, 0)
                    End If


                End If
                If k_Opciones.Plt_Opciones(32) = 1 Then
                    ' Column 5 is matched against the three tax names to print Iva1, Iva2 or Iva3.
                    ' Any other value prints DevTaxNameSTR(0) itself.
                    If gr.Item(5, Fila).Value = DevTaxNameSTR(1) Then
                        ' Iva1, Iva2 and Iva3 are printed as they are, with no percent sign added.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva1, calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
                    ElseIf gr.Item(5, Fila).Value = DevTaxNameSTR(2) Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva2, calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
                    ElseIf gr.Item(5, Fila).Value = DevTaxNameSTR(3) Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva3, calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, DevTaxNameSTR(0), calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
                    End If
                End If
                If InfC <> "" Then
                    Nps = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(InfC, 90), calcularmed(k_Opciones.Plt_Opciones(35)), Nps, 0)
                End If
                ' The break test runs only after the whole row, with its extra description and
                ' detail lines, has been drawn, so one row is never split across two pages.
                If Nps <= 140 Then
                    Nps = (Nps - 30)

                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    ' Today.Date is joined as text, so the date prints in the machine's short date
                    ' format. Its time part is midnight, which that conversion leaves out.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios 1.0.58, Impreso el " & Today.Date, TextPos, Nps, 0)
                    ' The text block is closed before NewPage and reopened after it, because
                    ' BeginText and EndText must be balanced within each page.
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    ' rpts rises here, before the new header is written, so the new page shows the
                    ' next number.
                    rpts = rpts + 1

                    TextPos = 15
                    ' The continuation header repeats the first page's header line by line with
                    ' the same steps. Changing the spacing or the content of one copy without the
                    ' other makes continuation pages look different from page one.
                    Nps = PageSize.A4.Height
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    Nps = Nps - 60
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
                    cb.SetFontAndSize(baseFont_normal, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)
                    ' The logo test is repeated here, but ImSz keeps the value set on page one, so
                    ' the right margin of the header text on this page does not depend on this
                    ' second test.
                    If ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                            Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                            logo.SetAbsolutePosition(WidthPage - 85, Nps - 60)
                            logo.ScaleAbsoluteHeight(70)
                            logo.ScaleAbsoluteWidth(70)
                            doc.Add(logo)
                        End If
                    End If

                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(baseFont, 8)
                    Nps = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
                    Nps = (Nps - 8)
                    cb.SetFontAndSize(baseFont, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
                    Nps = (Nps - 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)
                    If MensajeInAlldocsFiscales.ToString.Length > 1 Then
                        Nps = (Nps - 7)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeInAlldocsFiscales.ToString, TextPos, Nps, 0)
                    End If
                    If mensajeOtro.ToString.Length > 1 Then
                        Nps = (Nps - 7)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mensajeOtro.ToString, TextPos, Nps, 0)
                    End If
                    If MensajeINAlldocs.ToString.Length > 1 Then
                        Nps = (Nps - 7)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeINAlldocs.ToString, TextPos, Nps, 0)
                    End If
                    Nps = (Nps - 10)

                    cb.SetFontAndSize(baseFont_normal, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, TitD & " " & Ndoc1, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 10)
                    If NControlft <> "" Then
                        cb.SetFontAndSize(baseFont_normal, 10)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control N. " & Ncontrol, WidthPage - ImSz, Nps, 0)
                        Nps = (Nps - 8)
                    End If
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 10)

                    ' On continuation pages only eltip 0 prints the payment condition, and every
                    ' other eltip, 3 included, prints the linked-invoice line. The first page
                    ' decides this by eltip 1 or 2 instead.
                    If eltip = 0 Then
                        If Cond_pago Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, WidthPage - ImSz, Nps, 0)
                        Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, WidthPage - ImSz, Nps, 0)
                        End If
                    Else

                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, TitD & " Vinculada a la Factura " & nota1 & ", de Fecha: " & nota2, WidthPage - ImSz, Nps, 0)
                    End If
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & rpts, WidthPage - ImSz, Nps, 0)
                    ' As on page one, the client block starts 20 points below the page counter.
                    Nps = (Nps - 20)

                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
                    cb.SetFontAndSize(baseFont_bold, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, idpais.ToString & ":", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
                    cb.SetFontAndSize(baseFont_bold, 9)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)

                    If vendedor <> Nothing Then
                        cb.SetFontAndSize(baseFont_bold, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(k_Opciones.Plt_Opciones(22) + 250), Nps, 0)
                        cb.SetFontAndSize(baseFont, 9)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(k_Opciones.Plt_Opciones(22) + 213), Nps, 0)
                    End If

                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(k_Opciones.Plt_Opciones(22) + 75), Nps, 0)
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(k_Opciones.Plt_Opciones(22) + 80), Nps, 0)

                    Nps = (Nps - 5)
                    Nps = (Nps - 20)

                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(k_Opciones.Plt_Opciones(33)), Nps, 0)

                    If k_Opciones.Plt_Opciones(27) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(k_Opciones.Plt_Opciones(34)), Nps, 0)
                    End If
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(k_Opciones.Plt_Opciones(35)), Nps, 0)
                    If k_Opciones.Plt_Opciones(30) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(k_Opciones.Plt_Opciones(37)), Nps, 0)
                    End If

                    ' The titles are written here in a different order than on page one, but each
                    ' is placed by its own option, so the headings end up in the same positions.
                    If k_Opciones.Plt_Opciones(31) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(k_Opciones.Plt_Opciones(38)), Nps, 0)
                    End If
                    If k_Opciones.Plt_Opciones(50) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(k_Opciones.Plt_Opciones(51)), Nps, 0)
                    End If

                    If k_Opciones.Plt_Opciones(32) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, (IVApais.ToString), calcularmed(k_Opciones.Plt_Opciones(39)), Nps, 0)
                    End If
                    Nps = (Nps - 5)
                    cb.SetLineWidth(1.0F)
                    cb.Rectangle(TextPos, Nps, WidthPage - 30, 15)
                    cb.Stroke()

                    ' No step follows the box here. The 10-point step at the end of the loop puts
                    ' the next row 15 points below the header baseline, the same distance as the
                    ' first row on page one.
                    cb.SetFontAndSize(baseFont, 7)

                End If
                ' Every row, including any extra description or detail lines it added, is followed
                ' by this 10-point step.
                Nps = (Nps - 10)
            Next
            ' Nota_Thrids is the legend for the "(**)" marker that third-party rows carry in front
            ' of their quantity.
            Dim Nota_Thrids As String = "(**)  Operación realizada por cuenta de terceros"
            ' The legend explaining "(**)" appears only when third-party amounts exist, which is
            ' the same condition that adds the marker to rows.
            If TotalThirds > 0 Then
                ' The legend starts at the quantity column's x, which is where the right-aligned
                ' quantities end.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Nota_Thrids, calcularmed(k_Opciones.Plt_Opciones(33)), Nps, 0)
                Nps = (Nps - 10)
            End If

            ' The totals block always starts at the fixed height 140, wherever the last item row
            ' ended. 140 is also the height at which the item loop starts a new page, so raising
            ' either value without the other lets rows and totals meet.
            Nps = 140
            ' Option 4 turns on the item count, printed at the x of option 24, the same x that the
            ' currency note and the closing message use.
            If k_Opciones.Plt_Opciones(4) = 1 Then
                cb.SetFontAndSize(baseFont, 6)
                ' After a For loop ends, the counter sits one past its last value. Fila therefore
                ' equals gr.RowCount here, and it is 0 when the grid is empty. Moving this line
                ' before the loop, or reusing Fila, would change the printed count.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items " & Fila, calcularmed(k_Opciones.Plt_Opciones(24)), Nps, 0)
                Nps = (Nps - 10)
            End If

            ' 595 / 2 = 297.5, and assigning it to an Integer rounds to the even neighbour, 298.
            ' All labels in the totals block start there.
            Dim medi As Integer = WidthPage / 2
            'Comienzo la escritura marginal en bloque,
            cb.SetFontAndSize(baseFont, 9)
            ' The subtotal label goes at x 298 and its amount ends at 565, with the baseline 140
            ' points from the bottom.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, medi, Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, SubTotal, moned), DecTot, 1), WidthPage - 30, Nps, 0)
            ' The subtotal box runs from 137 to 151 and spans the full width, unlike the boxes of
            ' the lines below, which cover only the right half.
            Nps = (Nps - 3)
            cb.SetLineWidth(1.0F)
            TextPos = TextPos - 5
            ' TextPos drops by 5 so the box starts at x = 10 and spans 565 points, ending at 575
            ' like the totals boxes. The next step restores TextPos for text.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 14)
            cb.Stroke()
            Nps = (Nps - 12)
            TextPos = TextPos + 5
            cb.SetFontAndSize(baseFont_bold, 8)
            ' prdes is joined as a Double in its default text form, so a value of 10 prints as
            ' "10" with no decimals.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DESCUENTOS " & prdes & " %", medi, Nps, 0)
            cb.SetFontAndSize(baseFont, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, Tot_Desc, moned), DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 2)
            cb.SetLineWidth(0.5F)
            ' The box starts at medi - 6 = 292 and is 595 - 298 - 14 = 283 wide, so it ends at
            ' 575. The amounts right-aligned at 565 fall inside it.
            cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
            cb.Stroke()
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RECARGOS " & prRec & " %", medi, Nps, 0)
            cb.SetFontAndSize(baseFont, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, Tot_Recargo, moned), DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 2)
            cb.SetLineWidth(0.5F)
            cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
            cb.Stroke()
            Nps = (Nps - 10)

            ' BasesImpo and TaxAmount are indexed 0-2 for the three rates, 3 for the taxed total
            ' and 4 for exempt. Exempt prints first even though it is the last index, so BasesImpo
            ' needs at least five entries.
            Dim ij As Byte = 4 ' Total Exento
            ' Each breakdown line prints only when its base is positive, so zero and negative
            ' bases are both left out and the following lines move up into the gap.
            If BasesImpo(ij) > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, BasesImpo(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If

            ' Rate lines show the rate and the base inside the label and the tax amount at the
            ' right edge, so index 0 pairs BasesImpo(0) with TaxAmount(0) and the rate Iva1.
            ij = 0 'IVA 1
            If BasesImpo(ij) > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpo(ij), moned), DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmount(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            ij = 1 'IVA 2
            If BasesImpo(ij) > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpo(ij), moned), DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmount(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            ij = 2 'IVA 3
            If BasesImpo(ij) > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpo(ij), moned), DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmount(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If

            ' Index 3, the taxed total, uses DevTaxNameSTR(4) in its label and has no tax amount
            ' beside it; the amount at the right edge is the base itself.
            ij = 3 'Total Gravable con IVA 
            If BasesImpo(ij) > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & DevTaxNameSTR(4), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, BasesImpo(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If

            ' The third-party block first shows ElGranTotal on its own, then repeats the per-rate
            ' breakdown from BasesImpoThrids and TaxAmountThirds. Those arrays are read only when
            ' TotalThirds is positive.
            If TotalThirds > 0 Then
                ' The third-party block is set smaller than the main breakdown: 6-point headings
                ' with 9-point steps, and 7-point lines with 10-point steps, against 8-point lines
                ' with 12-point steps above.
                cb.SetFontAndSize(baseFont_bold, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total " & My_Formati(LTmonedaCH(MoneTCambio, ElGranTotal, moned), DecTot, 1), medi, Nps, 0)
                Nps = (Nps - 9)
                ij = 4 ' Total Exento
                If BasesImpoThrids(ij) > 0 Then
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", medi, Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, BasesImpoThrids(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                    Nps = (Nps - 2)
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                    cb.Stroke()
                    Nps = (Nps - 8)
                End If

                ij = 0 'IVA 1
                If BasesImpoThrids(ij) > 0 Then
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpoThrids(ij), moned), DecTot, 1), medi, Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmountThirds(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                    Nps = (Nps - 2)
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                    cb.Stroke()
                    Nps = (Nps - 8)
                End If
                ij = 1 'IVA 2
                If BasesImpoThrids(ij) > 0 Then
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpoThrids(ij), moned), DecTot, 1), medi, Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmountThirds(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                    Nps = (Nps - 2)
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                    cb.Stroke()
                    Nps = (Nps - 8)
                End If
                ij = 2 'IVA 3
                If BasesImpoThrids(ij) > 0 Then
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, BasesImpoThrids(ij), moned), DecTot, 1), medi, Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, TaxAmountThirds(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                    Nps = (Nps - 2)
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                    cb.Stroke()
                    Nps = (Nps - 8)
                End If

                ij = 3 'Total Gravable con IVA 
                If BasesImpoThrids(ij) > 0 Then
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & DevTaxNameSTR(4), medi, Nps, 0)
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, BasesImpoThrids(ij), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                    Nps = (Nps - 2)
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                    cb.Stroke()
                    Nps = (Nps - 8)
                End If

                cb.SetFontAndSize(baseFont_bold, 6)
                ' The third-party total closes the block. It is the same amount that is added to
                ' ElGranTotal for the grand total further down.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total por cuenta de Terceros " & My_Formati(LTmonedaCH(MoneTCambio, TotalThirds, moned), DecTot, 1), medi, Nps, 0)
                Nps = (Nps - 9)
            End If

            ' The IGTF line prints only for a positive NmontoIGTF. That amount is shown as the
            ' base, and the result of DevCalculoTotalIGTF applied to it is shown at the right
            ' edge.
            If NmontoIGTF > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "IGTF 3% % Sobre B.I. " & My_Formati(LTmonedaCH(MoneTCambio, NmontoIGTF, moned), DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, DevCalculoTotalIGTF(NmontoIGTF), moned), DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If

            ' A 3-point gap sets the grand total apart from the breakdown above it.
            Nps = (Nps - 3)
            cb.SetFontAndSize(baseFont_bold, 12)
            ' The grand total prints at 12 points, the largest size in the totals block.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL GENERAL " & moned, medi, Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 12)
            ' The grand total includes third-party amounts, while the line above the third-party
            ' block showed ElGranTotal alone.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(LTmonedaCH(MoneTCambio, ElGranTotal + TotalThirds, moned), DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 3)
            cb.SetLineWidth(1.0F)
            ' This box is 14 tall from 3 below the baseline, like the subtotal box, but it covers
            ' only the right half of the page.
            cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 14)
            Nps = (Nps - 12)
            ' Stroke paints the rectangle already added to the path, so changing Nps between the
            ' two calls has no effect on the box.
            cb.Stroke()
            Nps = (Nps - 2)

            ' When the document currency differs from the national one, ElGranTotal + TotalThirds
            ' is printed unconverted as the national-currency total. That makes these parameters
            ' national-currency amounts that LTmonedaCH converts for display.
            If moned <> Mone.ToString Then
                Nps = (Nps - 6)
                cb.SetFontAndSize(baseFont_bold, 6)

                ' The rate quoted is Monex1's when the document is in Monex1. Any other foreign
                ' currency is quoted with Monex2's rate.
                If moned = Monex1.ToString Then
                    ' The rate returned by DevMonedaValorcambioInternaDBL is joined as text in its
                    ' default form, not through Format, so it keeps all its decimals.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " & Format(ElGranTotal + TotalThirds, "#,##0.00") & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & moned, calcularmed(k_Opciones.Plt_Opciones(24)), Nps, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " & Format(ElGranTotal + TotalThirds, "#,##0.00") & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & moned, calcularmed(k_Opciones.Plt_Opciones(24)), Nps, 0)

                End If
            End If
            ' Option 2 adds the amount in words, built by Num2Text from the same converted grand
            ' total printed on the line above.
            If k_Opciones.Plt_Opciones(2) = 1 Then
                cb.SetFontAndSize(baseFont, 7)
                ' The words start at x 20, 5 points inside the box that the following lines draw
                ' from x 10.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(LTmonedaCH(MoneTCambio, ElGranTotal + TotalThirds, moned)), TextPos + 5, Nps, 0)
                Nps = (Nps - 3)
                cb.SetLineWidth(0.5F)
                TextPos = TextPos - 5
                ' The box is 12 tall, from 3 below the words, and spans 565 points, from x 10 to
                ' 575.
                cb.Rectangle(TextPos, Nps, WidthPage - 30, 12)
                cb.Stroke()
                Nps = (Nps - 8)
                TextPos = TextPos + 5
            End If

            ' Comparing with Nothing treats an empty message like a missing one, so nothing prints
            ' for "".
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                cb.SetFontAndSize(baseFont, 8)
                ' The message starts at the x of option 24, the same as the currency note and the
                ' item count.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(MensajeEnFacturayNotas.ToString, 115), calcularmed(k_Opciones.Plt_Opciones(24)), Nps, 0)
                ' The message prints as two lines of 115 characters. Characters past 230 are not
                ' shown.
                If MensajeEnFacturayNotas.Length > 115 Then
                    Nps = (Nps - 8)
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(MensajeEnFacturayNotas.ToString, 116, 115), calcularmed(k_Opciones.Plt_Opciones(24)), Nps, 0)
                End If
            End If


            TextPos = 0
            Nps = 20
            ' The last text block must be closed here, before doc.Close finishes the page.
            cb.EndText()
            ' Flush pushes any output the writer still holds to the stream before the document is
            ' closed.
            pw.Flush()
            ' Close writes the cross-reference table and trailer that make the file readable. The
            ' stream itself is released in the Finally.
            doc.Close()
            ' Assigning to the function name sets the return value without leaving the function,
            ' so the Finally still runs afterwards.
            PDFDocFiscal = True

        Catch ex As Exception
            ' The writer keeps the file open with FileShare.None, so the document is closed before
            ' the half-written file is deleted. A close that fails (an exception inside the open
            ' text block leaves it unbalanced) releases the file instead. A failed delete is
            ' swallowed, so the function still returns False.
            If File.Exists(NombreArchivo) Then
                Try
                    If doc.IsOpen Then doc.Close()
                Catch exx As Exception
                    CerrarArchivoPdf()
                End Try
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            ' Whatever the cleanup above managed to do, the result is False.
            PDFDocFiscal = False
        Finally
            ' The Finally runs after success and after failure alike, so the file handle is
            ' released on every path through the function.
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Scales a layout position by the factor 0.74375 and returns whole points. Every configurable
    ''' column position in PDFDocFiscal and every fixed column in PDFOrdenCompra goes through here.
    ''' Changing the factor moves all of those columns at once.
    ''' </summary>
    Private Function calcularmed(ByVal lico As Integer) As Integer

        Dim numero As Double
        Dim valor2 As Integer

        ' The factor maps an 800-unit layout scale onto the page: 800 times 0.74375 is exactly
        ' 595, the A4 width in points. Option values and fixed column values are therefore
        ' positions on that 800-wide scale.
        numero = lico * 0.7437500

        ' Assigning the Double to an Integer rounds to the nearest whole number, with ties going
        ' to the even neighbour, rather than truncating. So 80 gives 59.5 and becomes 60, 58.5
        ' becomes 58, 75 gives 55.78 and becomes 56, and 95 gives 70.66 and becomes 71.
        valor2 = numero

        Return valor2

    End Function

    ''' <summary>
    ''' Prints the grid columns listed in matrices as a paged table. msizes caps the characters per
    ''' cell, maligment chooses alignment (0 left, otherwise right) and mcurrent gives the spacing
    ''' before each column.
    ''' </summary>
    Friend Function ListadosFiles(ByVal NombreArchivo As String, ByVal Obji As Object, ByVal ititulo As String, ByVal ititulo1 As String, ByVal matrices() As Integer, ByVal msizes() As Integer, ByVal maligment() As Integer, ByVal mcurrent() As Integer) As Boolean
        Dim currentX As Integer
        ' rowX walks the grid rows and colI the selected columns. margX is rebuilt from 0 for
        ' every row and for every heading line.
        Dim rowX As Integer
        Dim colI As Integer
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim baseFont_normal As iTextSharp.text.pdf.BaseFont

        Dim TextPos As Integer
        Dim Nps As Integer
        Dim rpts As Integer = 1
        Dim rows As Integer = 0
        ' cols holds the highest index of matrices, not the count. The column loops run from 0 to
        ' cols inclusive, and an empty array gives -1, so no column prints.
        Dim cols As Integer = 0
        Dim margX As Integer = 0

        Dim gr As DataGridView

        ' The cast happens outside the Try, so a non-grid Obji throws to the caller.
        gr = Obji
        ' As in PDFDocFiscal, every step from opening the file to closing the document sits inside
        ' this Try.
        Try
            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent
            doc.NewPage()

            cb.BeginText()
            TextPos = 15
            Nps = PageSize.A4.Height
            Nps = Nps - 60
            Dim heightPage As Integer = PageSize.A4.Height
            Dim WidthPage As Integer = PageSize.A4.Width

            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()
            baseFont_normal = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.SetFontAndSize(baseFont_normal, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)

            ' The right margin is 40 points without a logo and 100 with one. The logo sits 10
            ' points further left here than on the fiscal documents.
            Dim ImSz = 40
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    logo.SetAbsolutePosition(WidthPage - 95, Nps - 60)
                    logo.ScaleAbsoluteHeight(70)
                    logo.ScaleAbsoluteWidth(70)
                    doc.Add(logo)
                    ImSz = 100
                End If
            End If
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(baseFont, 8)
            ' The company header follows the fiscal documents' layout: name at 782, identification
            ' at 772, address at 764 and phone at 757.
            Nps = (Nps - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
            Nps = (Nps - 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)


            ' The page number shares the phone line's baseline at 757 and ends at WidthPage -
            ' ImSz.
            cb.SetFontAndSize(baseFont, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & rpts, WidthPage - ImSz, Nps, 0)
            Nps = (Nps - 8)
            ' The date printed is whatever text the main form's LblFecaja label holds when the
            ' listing is built.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Main.LblFecaja.Text, WidthPage - ImSz, Nps, 0)
            ' 20 points lower, at 729, the title is centred on 297.5, half of the page width.
            Nps = (Nps - 20)
            cb.SetFontAndSize(baseFont_normal, 10)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, WidthPage / 2, Nps, 0)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            ' The column headings go another 20 points lower, at 709.
            Nps = (Nps - 20)

            ' UBound of matrices sets the column count. msizes, maligment and mcurrent must have
            ' at least as many entries, or the index throws and the function returns False.
            cols = UBound(matrices, 1)
            cb.SetFontAndSize(baseFont_bold, 7)
            margX = 0
            For colI = 0 To cols
                ' Column x positions accumulate: each column sits at the running sum of
                ' mcurrent(i) + 3 up to and including itself. For example, widths 40 and 100 place
                ' columns at 43 and 146. Right-aligned text ends at that x and left-aligned text
                ' starts there.
                margX += mcurrent(colI) + 3
                If maligment(colI) = 0 Then
                    ' Headings use the selected column's HeaderText and are cut with Left to the
                    ' same msizes limit as the cell values.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Columns(matrices(colI)).HeaderText, msizes(colI)), margX, Nps, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(gr.Columns(matrices(colI)).HeaderText, msizes(colI)), margX, Nps, 0)
                End If
            Next
            ' The first data row goes 10 points under the headings.
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 7)
            ' RowCount includes the new-row placeholder of an editable grid, so that row is
            ' printed too.
            For rowX = 0 To gr.RowCount - 1
                margX = 0
                For colI = 0 To cols
                    margX += mcurrent(colI) + 3
                    If maligment(colI) = 0 Then
                        ' Left turns the cell value into text before cutting it, so numbers print
                        ' in their default string form, without the thousands separators used on
                        ' the fiscal documents.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Item(matrices(colI), rowX).Value, msizes(colI)), margX, Nps, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(gr.Item(matrices(colI), rowX).Value, msizes(colI)), margX, Nps, 0)
                    End If
                Next
                ' The row step is a fixed 10 points with no wrapping; text longer than the msizes
                ' limit is cut rather than continued.
                Nps = (Nps - 10)
                ' Listings break below 120 points, which leaves room for the two footer lines at
                ' 100 and 92. Each new page repeats the company header, title and column headings.
                If Nps <= 120 Then
                    Nps = (Nps - 20)
                    margX = 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", margX, Nps, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", margX, Nps - 8, 0)
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    ' rpts rises before the new header is drawn, so that header shows the next
                    ' page number.
                    rpts = rpts + 1
                    ' The new page's header is a copy of the first page's, including the title and
                    ' the column headings, so both copies must change together.
                    Nps = PageSize.A4.Height
                    Nps = Nps - 60
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
                    cb.SetFontAndSize(baseFont_normal, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)

                    If ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                            Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                            logo.SetAbsolutePosition(WidthPage - 95, Nps - 60)
                            logo.ScaleAbsoluteHeight(70)
                            logo.ScaleAbsoluteWidth(70)
                            doc.Add(logo)
                            ImSz = 100
                        End If
                    End If

                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(baseFont, 8)
                    Nps = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
                    Nps = (Nps - 8)
                    cb.SetFontAndSize(baseFont, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
                    Nps = (Nps - 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)

                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & rpts, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Main.LblFecaja.Text, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 20)
                    cb.SetFontAndSize(baseFont_normal, 10)
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, WidthPage / 2, Nps, 0)
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    Nps = (Nps - 20)

                    cb.SetFontAndSize(baseFont_bold, 7)
                    margX = 0
                    For colI = 0 To cols
                        margX += mcurrent(colI) + 3
                        If maligment(colI) = 0 Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Columns(matrices(colI)).HeaderText, msizes(colI)), margX, Nps, 0)
                        Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(gr.Columns(matrices(colI)).HeaderText, msizes(colI)), margX, Nps, 0)
                        End If
                    Next
                    Nps = (Nps - 10)
                    ' Rows go on at regular size 7 after the bold headings.
                    cb.SetFontAndSize(baseFont, 7)


                End If
            Next
            ' After the last row, the closing rule and the footer text start at x 15.
            margX = 15
            ' SetColorFill changes the colour of text and filled shapes, not the stroke colour
            ' that Stroke uses. The rule below keeps the current stroke colour.
            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.SetLineWidth(1.0F)
            ' A 1-point-tall rectangle from x 15 spanning 555 points serves as a rule under the
            ' last row, ending at 570.
            cb.Rectangle(margX, Nps, WidthPage - 40, 1)
            cb.Stroke()
            ' The footer text goes 10 points under that rule.
            Nps = Nps - 10
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", margX, Nps, 0)
            cb.EndText()
            pw.Flush()
            doc.Close()

            ListadosFiles = True
        Catch ex As Exception
            ' As in PDFDocFiscal: a close that fails on the open text block releases the file, and
            ' a failed delete is swallowed, so the function still returns False.
            If File.Exists(NombreArchivo) Then
                Try
                    If doc.IsOpen Then doc.Close()
                Catch exx As Exception
                    CerrarArchivoPdf()
                End Try
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            ListadosFiles = False
        Finally
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Writes a purchase order from the grid in Obji with fixed column positions. Totals, tax bases
    ''' (b1a-b4a, bea) and retentions come in as parameters and are not recalculated.
    ''' </summary>
    Friend Function PDFOrdenCompra(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal email As String, _
                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal MedioPagoA As String, ByVal Nrefpago As String, ByVal DetalleExtrapago As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                   ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal moned As String, ByVal retIva As Double, ByVal retislr As Double) As Boolean

        ' Fila counts grid rows and is read after the loop as the number of lines.
        Dim Fila As Integer
        Dim Columnas As Integer
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte


        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim baseFont_normal As iTextSharp.text.pdf.BaseFont

        Dim TextPos As Integer
        Dim Nps As Integer
        Dim rpts As Integer = 1
        Dim gr As DataGridView

        ' Outside the Try, a non-grid Obji throws to the caller rather than producing a False
        ' result.
        gr = Obji
        ' The whole build sits inside this Try, and any failure ends in the Catch, which tries to
        ' remove the partial file.
        Try

            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent
            doc.NewPage()
            cb.BeginText()
            TextPos = 15
            Nps = PageSize.A4.Height
            Nps = Nps - 60
            Dim heightPage As Integer = PageSize.A4.Height
            Dim WidthPage As Integer = PageSize.A4.Width

            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()
            baseFont_normal = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.SetFontAndSize(baseFont_normal, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)
            Dim ImSz = 20
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    logo.SetAbsolutePosition(WidthPage - 85, Nps - 60)
                    logo.ScaleAbsoluteHeight(70)
                    logo.ScaleAbsoluteWidth(70)
                    doc.Add(logo)
                    ImSz = 90
                End If
            End If

            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(baseFont, 8)
            Nps = (Nps - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
            Nps = (Nps - 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)

            ' The title, date and page lines are right-aligned at WidthPage - ImSz and, below the
            ' phone line at 757, fall at 747, 737 and 727.
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_normal, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra # " & Ndoc1, WidthPage - ImSz, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, WidthPage - ImSz, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & rpts, WidthPage - ImSz, Nps, 0)
            ' "Proveedor" goes 15 points lower, at 712, and the supplier lines are indented to x
            ' 20.
            Nps = (Nps - 15)
            TextPos = TextPos + 5
            cb.SetFontAndSize(baseFont, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 10)
            ' The identification label, the cii value and the clinti name are joined on one bold
            ' line.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & ": " & cii & " - " & clinti, TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 10)
            ' The phone text in tili and the vendedor text share one line, separated by "  /////
            ' ".
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", TextPos, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 8)
            ' Payment method, reference and extra detail are joined on one line with "  ///  ", so
            ' an empty part still leaves its separators.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MedioPagoA & "  ///  " & Nrefpago & "  ///  " & DetalleExtrapago, TextPos, Nps, 0)
            Nps = (Nps - 5)
            TextPos = 15
            cb.SetLineWidth(1.0F)
            ' The box is 81 points tall, with its bottom 73 below the "Proveedor" baseline and its
            ' top 8 above it. That encloses the eight supplier lines, so adding a line means
            ' enlarging it.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 81)
            cb.Stroke()
            ' Column titles go 20 points under the box bottom, at 619 on the first page.
            Nps = (Nps - 20)
            cb.SetFontAndSize(baseFont_bold, 7)
            TextPos = 80
            ' Column positions accumulate through TextPos before scaling: 80, 95, 185, 515, 525,
            ' 625, 725 and 735 become 60, 71, 138, 383, 390, 465, 539 and 547 points. The rows
            ' reuse the same sequence, so header and row steps must change together.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 15
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 90
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 330
            ' The tax title is the text in IVApais, right-aligned at 383 points.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, (IVApais.ToString), calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Prts", calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Costo" & moned, calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(TextPos), Nps, 0)
            TextPos = TextPos + 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Tipo", calcularmed(TextPos), Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 7)
            ' The loop runs over RowCount, which counts the new-row placeholder of an editable
            ' grid as well.
            For Fila = 0 To gr.RowCount - 1
                ' TextPos restarts at 80 for each row and then takes the same increments as the
                ' titles.
                TextPos = 80
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gr.Item(0, Fila).Value, calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 15
                ' Code, tax and price-type values are cut to 18 characters to stay within their
                ' columns.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Item(1, Fila).Value, 18), calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 90
                Dim Itemd As String = gr.Item(2, Fila).Value
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Itemd, 50), calcularmed(TextPos), Nps, 0)
                ' Nps12 stays 0 unless a second description line is drawn, and the row step at the
                ' end of the loop reads it.
                Dim Nps12 As Integer = 0
                ' Descriptions longer than 50 characters get a second line, 10 points lower, with
                ' characters 51-100. Anything past 100 is not shown.
                If Itemd.Length > 50 Then
                    Nps12 = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Itemd, 51, 50), calcularmed(TextPos), Nps12, 0)
                End If
                TextPos = TextPos + 330
                ' Grid columns map to printed columns as 0 quantity, 1 code, 2 description, 10
                ' tax, 4 the "Prts" column, 5 cost, 6 subtotal and 7 type. Columns 3, 8 and 9 are
                ' not read.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(gr.Item(10, Fila).Value, 18), calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 10
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(gr.Item(4, Fila).Value, 18), calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 100
                ' Cost and subtotal go through My_Formati with DecTot decimals, while the quantity
                ' and the type print as the raw cell values.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(gr.Item(5, Fila).Value, DecTot, 1), calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 100
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(gr.Item(6, Fila).Value, DecTot, 1), calcularmed(TextPos), Nps, 0)
                TextPos = TextPos + 10
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, gr.Item(7, Fila).Value, calcularmed(TextPos), Nps, 0)



                ' The break test comes after the row is drawn and before the row step, with a
                ' threshold of 150, 10 points higher than on the fiscal documents.
                If Nps <= 150 Then
                    Nps = (Nps - 30)

                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", 15, Nps, 0)
                    Nps = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios 1.0.58, Impreso el " & Today.Date, 15, Nps, 0)
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    rpts = rpts + 1
                    TextPos = 15
                    Nps = PageSize.A4.Height
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    ' Continuation pages start 40 below the top, at 802, where the first page
                    ' starts at 782, so their header and logo sit 20 points higher.
                    Nps = Nps - 40
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
                    cb.SetFontAndSize(baseFont_normal, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)
                    ' ImSz is reset and then set again by the logo test on each new page.
                    ImSz = 20
                    If ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                            Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                            logo.SetAbsolutePosition(WidthPage - 85, Nps - 60)
                            logo.ScaleAbsoluteHeight(70)
                            logo.ScaleAbsoluteWidth(70)
                            doc.Add(logo)
                            ImSz = 90
                        End If
                    End If

                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(baseFont, 8)
                    Nps = (Nps - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
                    Nps = (Nps - 8)
                    cb.SetFontAndSize(baseFont, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
                    Nps = (Nps - 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)

                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_normal, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra # " & Ndoc1, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & rpts, WidthPage - ImSz, Nps, 0)
                    Nps = (Nps - 15)
                    TextPos = TextPos + 5
                    cb.SetFontAndSize(baseFont, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & cii & " - " & clinti, TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", TextPos, Nps, 0)
                    Nps = (Nps - 8)
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", TextPos, Nps, 0)
                    Nps = (Nps - 10)
                    cb.SetFontAndSize(baseFont, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MedioPagoA & "  ///  " & Nrefpago & "  ///  " & DetalleExtrapago, TextPos, Nps, 0)
                    Nps = (Nps - 5)
                    TextPos = 15
                    cb.SetLineWidth(1.0F)
                    cb.Rectangle(TextPos, Nps, WidthPage - 30, 81)
                    cb.Stroke()
                    Nps = (Nps - 20)
                    cb.SetFontAndSize(baseFont_bold, 7)
                    TextPos = 80
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 90
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 330
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, (IVApais.ToString), calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Prts", calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Costo" & moned, calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(TextPos), Nps, 0)
                    TextPos = TextPos + 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Tipo", calcularmed(TextPos), Nps, 0)
                    Nps = (Nps - 10)
                    ' Rows after a page break print at size 8, where the first page's rows use
                    ' size 7.
                    cb.SetFontAndSize(baseFont, 8)
                End If

                ' The row step is 10 points, or 20 when a second description line was drawn so the
                ' next row clears it. Because this step also runs after a page break, the first
                ' row on a new page lands 20 or 30 points under the column titles.
                Nps = (Nps - (10 + If(Nps12 > 0, 10, 0)))
            Next
            ' TextPos goes back to 15 for the notes and boxes of the totals area.
            TextPos = 15

            Nps = 150
            ' 150 is a fixed height, matching the page-break threshold of the item loop. The notes
            ' below run at 140, 132, 124 and 116.
            Dim is_Nps = Nps
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont, 6)
            ' Fila has run one past the last row index, so it holds the number of grid rows. An
            ' empty grid prints 0.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items / Renglones: " & Fila, TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            ' The product count is the text passed in mensajeNuevo, printed as it is.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Productos / Articulos: " & mensajeNuevo, TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            ' Both retention lines name the national currency Mone, and the amounts print through
            ' My_Formati with no conversion.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto " & IVApais.ToString & " a Retener " & Mone.ToString & ": " & My_Formati(retIva, DecTot, 1), TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto ISLR a Retener " & Mone.ToString & ": " & My_Formati(retislr, DecTot, 1), TextPos, Nps, 0)
            Nps = (Nps - 3)


            ' medi is 298, the value 297.5 rounded to the even neighbour, and is the left edge of
            ' every totals label.
            Dim medi As Integer = WidthPage / 2
            'Comienzo la escritura marginal en bloque,
            Nps = is_Nps
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, medi, Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 9)
            ' Unlike PDFDocFiscal, amounts here print without LTmonedaCH, exactly as the figures
            ' are passed in.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(SubTotal, DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 3)
            cb.SetLineWidth(1.0F)
            TextPos = TextPos - 5
            ' The subtotal box spans the full width from x 10, starting 3 points under the
            ' baseline and 14 tall.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 14)
            cb.Stroke()
            Nps = (Nps - 12)
            TextPos = TextPos + 5

            ' Exempt, three rate lines and a fourth base follow. Each prints only when its base is
            ' positive and each sits 12 points below the one before.
            If bea > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(bea, DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If

            If b1a > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1a, DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i1a, DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            If b2a > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2a, DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i2a, DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            If b3a > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3a, DecTot, 1), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i3a, DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            ' The fourth base uses DevTaxNameSTR(5) as its label and has no matching tax amount.
            If b4a > 0 Then
                cb.SetFontAndSize(baseFont_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "B.I. " & DevTaxNameSTR(5), medi, Nps, 0)
                cb.SetFontAndSize(baseFont, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(b4a, DecTot, 1), WidthPage - 30, Nps, 0)
                Nps = (Nps - 2)
                cb.SetLineWidth(0.5F)
                cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
                cb.Stroke()
                Nps = (Nps - 10)
            End If
            cb.SetFontAndSize(baseFont, 8)
            ' The retained line always prints, even when both retentions are zero.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RETENIDO " & moned.ToString, medi, Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 9)
            ' The retained amount shown is VAT retention plus income-tax retention. The TOTAL
            ' below is MontoApagar as passed, not recomputed from these figures.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(retIva + retislr, DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 2)
            cb.SetLineWidth(0.5F)
            cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 12)
            cb.Stroke()
            ' The total goes 14 points down, a wider gap than the 12 points between the lines
            ' above.
            Nps = (Nps - 14)

            cb.SetFontAndSize(baseFont_bold, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, medi, Nps, 0)
            cb.SetFontAndSize(baseFont_bold, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(MontoApagar, DecTot, 1), WidthPage - 30, Nps, 0)
            Nps = (Nps - 3)
            cb.SetLineWidth(1.0F)
            cb.Rectangle(medi - 6, Nps, WidthPage - medi - 14, 14)
            Nps = (Nps - 12)
            cb.Stroke()
            Nps = (Nps - 2)
            cb.SetFontAndSize(baseFont, 7)
            ' Num2Text receives MontoApagar as passed. The words start at x 20, inside the box
            ' drawn next.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), TextPos + 5, Nps, 0)
            Nps = (Nps - 3)
            cb.SetLineWidth(0.5F)
            TextPos = TextPos - 5
            ' The box starts at x 10, 3 points below the words, and is 12 tall.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 12)
            cb.Stroke()
            TextPos = TextPos + 5

            TextPos = 0
            Nps = 20
            cb.EndText()
            pw.Flush()
            doc.Close()
            PDFOrdenCompra = True
        Catch ex As Exception
            If File.Exists(NombreArchivo) Then
                Try
                    If doc.IsOpen Then doc.Close()
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            ' On any failure the result is False, whether or not the partial file could be
            ' removed.
            PDFOrdenCompra = False

        Finally
            ' The Finally disposes the stream whether the build succeeded or failed.
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes a one-page payment receipt from the tab-separated fields in DetPago. There is no page
    ''' break, so all content must fit on one page.
    ''' </summary>
    Friend Function PDFReciboPago(ByVal NombreArchivo As String, ByVal DetPago As String, ByVal NroRecibo As Integer) As Boolean
        Dim Fila As Integer

        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte

        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim baseFont_normal As iTextSharp.text.pdf.BaseFont
        Dim gr As DataGridView

        Dim TextPos As Integer
        Dim Nps As Integer
        Dim rpts As Integer = 1
        Dim k_Opciones As New Facturacion
        ' The whole receipt is built inside this Try.
        Try
            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent

            doc.NewPage()

            cb.BeginText()
            TextPos = 15
            Nps = PageSize.A4.Height

            Nps = Nps - 60
            Dim heightPage As Integer = PageSize.A4.Height
            Dim WidthPage As Integer = PageSize.A4.Width

            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()
            baseFont_normal = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()


            cb.SetColorFill(iTextSharp.text.BaseColor.BLUE)
            cb.SetFontAndSize(baseFont_normal, 14)
            ' The company header sits at 782, then identification, address and phone at 772, 764
            ' and 757, as in the other documents.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), TextPos, Nps, 0)
            Dim ImSz = 20
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    logo.SetAbsolutePosition(WidthPage - 85, Nps - 60)
                    logo.ScaleAbsoluteHeight(70)
                    logo.ScaleAbsoluteWidth(70)
                    doc.Add(logo)
                    ImSz = 90
                End If
            End If

            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(baseFont, 8)
            Nps = (Nps - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & " " & RifEmpresa.ToString & "", TextPos, Nps, 0)
            Nps = (Nps - 8)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), TextPos, Nps, 0)
            Nps = (Nps - 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString(), TextPos, Nps, 0)

            ' These two steps lower Nps by 50 in all, to 707, where the date is printed.
            Nps = (Nps - 10)

            Nps = (Nps - 40)

            Dim txt() As String
            ReDim txt(12)

            ' DetPago is tab-separated. Field 0 is the concept, 2 the client, 3 the
            ' identification, 4 the document number, 5 the initial debt, 6 the date, 7 the current
            ' debt, 8 the amount paid and 9 the payment form. Fewer than ten fields throws and the
            ' function returns False.
            txt = Split(DetPago, vbTab)

            cb.SetFontAndSize(baseFont, 8)
            ' The date comes from the main form's LblFecaja label, right-aligned at 565.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & Main.LblFecaja.Text, WidthPage - 30, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 12)
            ' The number comes from NroRecibo and is padded to six digits, so 42 prints as 000042.
            ' Val turns a non-numeric value into 0.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Recibo  # " & Format(Val(NroRecibo), "000000"), TextPos, Nps, 0)

            ' The client block starts 40 points under the receipt number.
            Nps = (Nps - 40)

            cb.SetFontAndSize(baseFont_bold, 10)
            ' ClienteSTR supplies the label text. Labels start at x 35 and values at x 115.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, ClienteSTR.ToString & ": ", TextPos + 20, Nps, 0)
            cb.SetFontAndSize(baseFont, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt(2), TextPos + 100, Nps, 0)
            Nps = (Nps - 10)
            cb.SetFontAndSize(baseFont_bold, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, idpais.ToString & ":", TextPos + 20, Nps, 0)
            cb.SetFontAndSize(baseFont, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt(3), TextPos + 100, Nps, 0)

            Nps = (Nps - 10)
            cb.SetLineWidth(1.0F)
            ' With the number at 697, the client at 657 and the identification at 647, this box
            ' from 637 up 40 points to 677 encloses both client lines.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 40)
            cb.Stroke()
            Nps = (Nps - 30)
            cb.SetFontAndSize(baseFont_bold, 7)
            ' The concept heading sits 30 points under the box bottom, at 607, and the concept
            ' text another 30 lower.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "POR CONCEPTO DE: ", TextPos, Nps, 0)
            Nps = (Nps - 30)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt(0), TextPos, Nps, 0)
            Nps = (Nps - 20)
            ' Field 6 supplies the main date and field 4 the document number, both on one line.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "De fecha principal  " & txt(6) & "   Documento # " & txt(4), TextPos, Nps, 0)
            Nps = (Nps - 20)
            Dim DeudaIn As Double = 0
            ' Non-numeric debt fields are treated as 0 instead of throwing, and a zero initial
            ' debt hides its line.
            If IsNumeric(txt(5)) Then DeudaIn = txt(5)
            If DeudaIn > 0 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL DEUDA INICIAL " & Mone.ToString & " " & My_Formati(DeudaIn, DecTot, 1), TextPos, Nps, 0)
                Nps = (Nps - 20)
            End If
            Dim DeudaAct As Double = 0
            Dim Deudapago As Double = 0
            ' The same guard applies to the current debt and the amount paid: non-numeric text
            ' leaves them at 0.
            If IsNumeric(txt(7)) Then DeudaAct = txt(7)
            If IsNumeric(txt(8)) Then Deudapago = txt(8)

            If DeudaAct > 0 Then
                ' The printed current debt is the balance after this payment. For example, 500
                ' owed and 200 paid prints 300. It appears only when field 7 is positive.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL DEUDA ACTUAL " & Mone.ToString & " " & My_Formati(DeudaAct - Deudapago, DecTot, 0), TextPos, Nps, 0)
                Nps = (Nps - 20)
            End If

            ' ToUpper prints the payment form in capitals.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Forma de Pago: " & txt(9).ToUpper, TextPos, Nps, 0)
            Nps = (Nps - 10)


            Nps = (Nps - 30)
            cb.SetFontAndSize(baseFont_bold, 12)
            ' The receipt total is the amount paid from field 8, not one of the debt figures.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, " Total Recibo Por " & Mone.ToString & " " & My_Formati(Deudapago, DecTot, 1), TextPos + 20, Nps, 0)

            cb.SetFontAndSize(baseFont, 7)

            Nps = (Nps - 30)
            cb.SetLineWidth(1.0F)
            ' A 1-point-tall rectangle across the page serves as a rule between the total and the
            ' footer.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 1)
            cb.Stroke()

            Nps = (Nps - 30)
            cb.SetFontAndSize(baseFont, 6)
            ' The footer repeats the company name, identification, address and phone on one
            ' 6-point line.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString() & " - " & RifEmpresa.ToString & "  " & DirEmpresa.ToString & " - " & TelEmpresa.ToString, TextPos, Nps, 0)

            Nps = (Nps - 15)

            cb.SetFontAndSize(baseFont, 5)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.0.58", TextPos, Nps, 0)

            Nps = (Nps - 15)
            cb.SetFontAndSize(baseFont, 7)
            cb.SetLineWidth(1.0F)
            ' A second rule closes the footer 15 points below the version line.
            cb.Rectangle(TextPos, Nps, WidthPage - 30, 1)
            cb.Stroke()

            Nps = 20

            cb.SetFontAndSize(baseFont, 7)
            TextPos = 0
            Nps = 20
            ' The text block must be closed here, before doc.Close finishes the page.
            cb.EndText()
            pw.Flush()
            doc.Close()
            PDFReciboPago = True

        Catch ex As Exception
            If File.Exists(NombreArchivo) Then
                If doc.IsOpen Then doc.Close()
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            PDFReciboPago = False

        Finally
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try

    End Function
    ''' <summary>
    ''' There is no As clause, so with Option Strict Off the function returns Object holding True on
    ''' success and False after any exception. The same holds for RetencionISLR_PDF and
    ''' RetencionMCPal_PDF.
    ''' </summary>
    Friend Function RetencionIVA_PDF(ByVal NombreArchivo As String, ByVal T_titulo As String, ByVal T_Totales() As Double, ByVal Obji As Object)
        ' Rotate turns A4 to landscape, 842 wide and 595 high. Every x and y value in this method
        ' is a fixed point on that page.
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4.Rotate(), 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim CurrentX As Integer
        ' TextPos is the current baseline height here, not an x position as in the portrait
        ' documents.
        Dim TextPos As Integer
        Dim rpts As Integer = 1

        Try
            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent
            doc.NewPage()
            cb.BeginText()
            ' Cargar datos del Item --------------------------------------
            'Nos posicionamos en el tope del eje Y
            Dim rowX As Integer
            CurrentX = 0
            ' TextPos starts at 595, the top edge of the landscape page.
            TextPos = PageSize.A4.Rotate().Height
            Dim maxI As Integer
            ' CI is the row index and also the basis of the row number printed; it counts across
            ' all pages.
            Dim CI As Integer = 0

            ' Obji is late-bound, so it must expose Rows.Count and Item(column, row), as a
            ' DataGridView does. maxI is the index of the last row.
            maxI = Obji.Rows.Count - 1

            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            ' Size 16 bold applies to the banner and the title; smaller sizes are set after them.
            cb.SetFontAndSize(baseFont_bold, 16)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)

            ' The first line sits at 575.
            TextPos = TextPos - 20

            Dim matris() As String
            ' T_titulo is tab-separated. Fields 0, 1, 2, 13, 18, 19, 20 and 21 are read, so at
            ' least 22 fields must be present.
            matris = Split(T_titulo, vbTab)

            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ' With TextPos at 575, the logo goes from x 730 to 830 and from y 495 to 595,
                ' reaching the top edge. Unlike the portrait documents, there is no ImpPres test
                ' here.
                logo.SetAbsolutePosition(730, TextPos - 80)
                logo.ScaleAbsoluteHeight(100)
                logo.ScaleAbsoluteWidth(100)
                doc.Add(logo)
            End If
            ' Not binds more loosely than =, so the second test reads Not (LdemoX = 2). The demo
            ' banner prints unless Ltrue is set or LdemoX equals 2.
            If Not Ltrue And Not LdemoX = 2 Then
                ' The banner goes at x 50 and moves everything below it 20 points down.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Versión demostrativa Sistemas DordaBex - Colegios ", 50, TextPos, 0)
                TextPos = (TextPos - 20)
            End If

            ' The title goes at x 40, still in 16-point bold.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Tit_ret_IVA, 40, TextPos, 0)
            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont, 6)
            ' The legal text is cut into two lines of 208 characters. Characters past 416 are not
            ' printed, so a longer text needs a third line here.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Law_ret_IVA, 208), 40, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Law_ret_IVA, 209, 208), 40, TextPos, 0)
            cb.SetFontAndSize(baseFont_bold, 9)
            TextPos = (TextPos - 35)
            ' Marg is the x of the current header column and Marg6 the spacing added before each
            ' later column.
            Dim Marg6 = 230
            Dim Marg = 100
            Dim hasSerial = False
            ' A control number in field 21 longer than three characters adds a column and narrows
            ' the spacing from 230 to 150. Without it, the columns start at 100, 330 and 560. With
            ' it, they start at 100, 250, 400 and 550.
            If matris(21) <> "" Then
                If matris(21).Length > 3 Then
                    hasSerial = True
                    Marg6 = 150
                End If
            End If


            cb.SetFontAndSize(baseFont_bold, 9)
            ' Header titles and their values are placed by the same sequence of steps, so adding
            ' or removing a column means changing both sequences.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Comprobante", Marg, TextPos, 0)
            If hasSerial Then
                Marg = Marg + Marg6
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Control Digital", Marg, TextPos, 0)
            End If
            Marg = Marg + Marg6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Emisión", Marg, TextPos, 0)

            Marg = Marg + Marg6
            cb.SetFontAndSize(baseFont_bold, 6)
            ' The delivery-date title prints at size 6 so its long text fits its column.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Entrega (Si es Diferente a la de emisión)", Marg, TextPos, 0)

            TextPos = (TextPos - 10)
            Marg = 100
            cb.SetFontAndSize(baseFont, 9)
            ' Replace removes every hyphen from the voucher number in field 0, so "12-345" prints
            ' as "12345".
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Replace(matris(0), "-", ""), Marg, TextPos, 0)
            If hasSerial Then
                Marg = Marg + Marg6
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(21), Marg, TextPos, 0)
            End If
            Marg = Marg + Marg6
            ' Field 18 is printed as the date of emission.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(18), Marg, TextPos, 0)

            cb.SetFontAndSize(baseFont_bold, 6)

            Marg = Marg + Marg6
            ' The delivery date is left as a blank line of underscores to be filled in by hand.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "______/______/__________", Marg, TextPos, 0)

            TextPos = (TextPos - 30)


            cb.SetFontAndSize(baseFont_bold, 9)
            ' The agent and subject blocks use fixed x positions: names at 20, identification at
            ' 540 and the period at 700.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Agente de Retención ", 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Agente de Retención ", 540, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Periodo Fiscal", 700, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, RifEmpresa.ToString(), 540, TextPos, 0)
            ' Field 19 holds the fiscal period. The first four characters print as the year and
            ' everything from the sixth character on prints as the month, so one separator at
            ' position five is skipped.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Año: " & Left(matris(19), 4) & "     Mes: " & Mid(matris(19), 6), 700, TextPos, 0)

            TextPos = (TextPos - 15)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Agente de Retención", 20, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), 20, TextPos, 0)

            TextPos = (TextPos - 30)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Sujeto Retenido ", 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Sujeto Retenido ", 540, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            ' Field 2 gives the subject's name and field 1 its identification.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(2), 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(1), 540, TextPos, 0)

            TextPos = (TextPos - 15)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Sujeto Retenido ", 20, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            ' Field 20 gives the subject's fiscal address.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(20), 20, TextPos, 0)

            TextPos = (TextPos - 20)
            ' A negative height draws the box downward, from TextPos to 22 points below it. That
            ' encloses the three header lines placed 7, 13 and 19 points lower.
            cb.Rectangle(20, TextPos, 815, -22)
            cb.Stroke()
            cb.SetFontAndSize(baseFont_bold, 6)
            TextPos = TextPos - 7
            'Primera Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 150, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 220, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 275, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 370, TextPos, 0)
            TextPos = TextPos - 6
            'segunda Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Oper.", 23, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de", 45, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 90, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Control de", 150, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nota de", 220, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nota de", 275, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Tipo de", 330, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Factura", 370, TextPos, 0)
            ' Amount titles are right-aligned on the same x values, 470 to 820 in steps of 70,
            ' that the row amounts use.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total compra", 470, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total compra", 540, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Base", 610, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA Retenido", 820, TextPos, 0)
            TextPos = TextPos - 6
            'Tercera Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nª", 23, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 45, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Factura", 90, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 150, TextPos, 0) 'Documento
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Debito", 220, TextPos, 0) 'Debito
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Crédito", 275, TextPos, 0) 'Credito
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Transacc.", 330, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Afectada", 370, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "con el IVA", 470, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "sin el IVA", 540, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Imponible", 610, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Alicuota %", 680, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Impuesto IVA", 750, TextPos, 0)
            ' The last column's title ends with field 13 followed by " %".
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, matris(13) & " %", 820, TextPos, 0)
            TextPos = (TextPos - 10)
            ' Rows print at size 6.
            cb.SetFontAndSize(baseFont, 6)


            '--------------------
            Dim Nano As String
            Dim Mes As String
            Dim IVAOP As String
            ' Do...Loop Until runs its body once before testing. An empty grid (maxI = -1) still
            ' reads row 0, that read throws, and the function returns False. Callers must pass at
            ' least one row.
            Do
                ' Each row box spans from 3 below to 8 above TextPos. The text is placed 1 point
                ' lower, so it sits inside the box, which runs from x 20 to 835.
                cb.Rectangle(20, TextPos - 3, 815, 11)
                cb.Stroke()
                ' The text goes 1 point lower than the box reference so it sits inside its box.
                TextPos = TextPos - 1
                ' Nano, Mes and IVAOP are cleared on every row, so a number never carries into the
                ' next row's columns.
                Nano = ""
                Mes = ""
                IVAOP = ""

                ' The first two characters of column 4 choose which of three columns receives the
                ' number in column 6. "01" fills the Numero de Factura column, "02" the debit-note
                ' column and "03" the credit-note column. Val followed by Format "00" turns "1" or
                ' "1-" into "01" as well. Any other prefix leaves all three columns blank.
                If Format(Val(Left(Obji.Item(4, CI).Value, 2)), "00") = "01" Then
                    Nano = Obji.Item(6, CI).Value
                ElseIf Format(Val(Left(Obji.Item(4, CI).Value, 2)), "00") = "02" Then
                    Mes = Obji.Item(6, CI).Value
                ElseIf Format(Val(Left(Obji.Item(4, CI).Value, 2)), "00") = "03" Then
                    IVAOP = Obji.Item(6, CI).Value
                End If


                ' Rows are numbered from 1 and count across pages, because CI is never reset.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CI + 1, 25, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Obji.Item(2, CI).Value, 45, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Nano, 90, TextPos, 0)
                ' Column 7 is cut to 12 characters and column 3 to 15, so each stays in its
                ' column.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Obji.Item(7, CI).Value, 12), 150, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mes, 220, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVAOP, 275, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Obji.Item(3, CI).Value, 15), 330, TextPos, 0)
                ' Column 8 prints in the affected-invoice column.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Obji.Item(8, CI).Value, 370, TextPos, 0)

                ' Amount columns come from grid columns 9 to 13 and 15. Column 14 is not printed.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(9, CI).Value, DecTot, 1), 470, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(10, CI).Value, DecTot, 1), 540, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(11, CI).Value, DecTot, 1), 610, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(12, CI).Value, DecTot, 1), 680, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(13, CI).Value, DecTot, 1), 750, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(15, CI).Value, DecTot, 1), 820, TextPos, 0)
                ' Each row takes 11 points in all, 1 for the text offset and 10 here, the same as
                ' the box height, so each box's bottom edge is the next box's top edge.
                TextPos = TextPos - 10
                CI = CI + 1
                ' Below 60 points the page ends with the continuation note, product line and
                ' licence line. The new page starts 12 points from the top with no voucher header
                ' and no column titles.
                If TextPos <= 60 Then
                    TextPos = TextPos - 12
                    ' CurrentX is 0, so the continuation note starts at the very left edge of the
                    ' page.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", CurrentX, TextPos, 0)
                    TextPos = (TextPos - 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, TextPos, 0)
                    TextPos = (TextPos - 10)
                    ' The licence line joins the company name, identification, address and phone
                    ' inside parentheses.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, TextPos, 0)
                    rpts = rpts + 1
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    CurrentX = 0
                    ' The new page starts 12 points from the top, at 583, and goes straight on
                    ' with rows.
                    TextPos = PageSize.A4.Rotate().Height
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    TextPos = TextPos - 12
                End If
            Loop Until CI >= maxI + 1
            cb.SetFontAndSize(baseFont_bold, 10)
            ' The totals line goes 25 points below the last row.
            TextPos = (TextPos - 25)
            ' Two boxes are drawn: x 20 to 220 around the total paid, and x 290 to 835 around the
            ' totals row.
            cb.Rectangle(20, TextPos - 5, 200, 18)
            cb.Rectangle(290, TextPos - 5, 545, 18)
            cb.Stroke()
            TextPos = TextPos - 1
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Pagado " & Mone.ToString, 25, TextPos, 0)

            ' Total paid equals purchase total with VAT minus VAT retained. For example, 1160 with
            ' 87 retained gives 1073.
            Dim Ttotal As Double = T_Totales(0) - T_Totales(5)

            cb.SetFontAndSize(baseFont_bold, 10)
            ' Totals use Format "0.00" with no thousands separator, unlike the row amounts printed
            ' through My_Formati.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Format(Ttotal, "0.00"), 150, TextPos, 0)
            cb.SetFontAndSize(baseFont_bold, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Totales", 300, TextPos, 0)

            cb.SetFontAndSize(baseFont_bold, 7)
            ' T_Totales(0) goes under the total with VAT, the sum of 2 and 3 under the total
            ' without VAT, 1 under the base, 4 under the tax and 5 under the retained amount.
            ' Nothing prints under the rate column at 680.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(0), "0.00"), 470, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(2) + T_Totales(3), "0.00"), 540, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(1), "0.00"), 610, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(4), "0.00"), 750, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(5), "0.00"), 820, TextPos, 0)
            ' A rectangle of zero height strokes a plain 200-point line, used here as a signature
            ' line above each caption.
            cb.Rectangle(150, 90, 200, 0)
            cb.Rectangle(540, 90, 200, 0)
            ' Captions sit 10 points below their signature lines, at y 80.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Agente de Retención", 150, 80, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Sujeto Retenido", 540, 80, 0)

            ' This one Stroke paints both signature lines.
            cb.Stroke()
            ' The stamp image is looked for in the same folder as the logo.
            Dim fsf As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"

            If My.Computer.FileSystem.FileExists(fsf) Then
                Dim FS As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(fsf)
                ' The stamp-and-signature image is placed at its natural size with its lower-left
                ' corner at (120, 120). A larger image can cover the signature captions.
                FS.SetAbsolutePosition(120, 120)
                doc.Add(FS)
            End If

            cb.SetFontAndSize(baseFont_bold, 7)
            ' Law_ret_prov prints at the fixed height 40, between the version line at 50 and the
            ' licence line at 30.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Law_ret_prov, 20, 40, 0)

            cb.SetFontAndSize(baseFont_bold, 6)
            TextPos = (TextPos - 10)
            ' The footer lines use fixed heights, so they stay at the bottom of the last page
            ' wherever TextPos ended.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, 50, 0)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, 30, 0)

            cb.EndText()

            pw.Flush()
            doc.Close()
            RetencionIVA_PDF = True
        Catch ex As Exception
            If File.Exists(NombreArchivo) Then
                If doc.IsOpen Then doc.Close()
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            RetencionIVA_PDF = False
        Finally
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the income-tax withholding voucher from the tab-separated header fields and the grid
    ''' in Obji. Rows that do not fit continue on new pages, which carry no repeated header.
    ''' </summary>
    Friend Function RetencionISLR_PDF(ByVal NombreArchivo As String, ByVal T_titulo As String, ByVal T_Totales() As Double, ByVal Obji As Object)
        ' This voucher uses the same landscape page, 842 by 595, as the VAT voucher.
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4.Rotate(), 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim CurrentX As Integer
        Dim TextPos As Integer
        Dim rpts As Integer = 1

        Try
            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent
            doc.NewPage()
            cb.BeginText()
            ' Cargar datos del Item --------------------------------------
            'Nos posicionamos en el tope del eje Y
            Dim rowX As Integer
            CurrentX = 0
            TextPos = PageSize.A4.Rotate().Height
            Dim maxI As Integer
            Dim CI As Integer = 0

            ' maxI is the index of the last row. As on the VAT voucher, the Do loop reads row 0
            ' before testing, so an empty grid throws and the result is False.
            maxI = Obji.Rows.Count - 1

            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            cb.SetFontAndSize(baseFont_bold, 16)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)

            TextPos = TextPos - 20

            Dim matris() As String
            ' Fields 0, 1, 2, 16, 17, 18 and 19 are read, so at least 20 tab-separated fields are
            ' required.
            matris = Split(T_titulo, vbTab)

            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ' The logo is placed as on the VAT voucher, from x 730 to 830 and from y 495 to
                ' 595.
                logo.SetAbsolutePosition(730, TextPos - 80)
                logo.ScaleAbsoluteHeight(100)
                logo.ScaleAbsoluteWidth(100)
                doc.Add(logo)
            End If
            If Not Ltrue And Not LdemoX = 2 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Versión demostrativa Sistemas DordaBex - Colegios ", 50, TextPos, 0)
                ' Here the banner moves the rest 30 points down, against 20 on the VAT voucher.
                TextPos = (TextPos - 30)
            End If
            ' The title goes at x 280 in 16-point bold, with no legal text under it.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "COMPROBANTE DE RETENCIÓN ISLR", 280, TextPos, 0)
            TextPos = (TextPos - 30)
            Dim Marg6 = 230
            Dim Marg = 100
            Dim hasSerial = False

            ' The ISLR voucher takes its control number from field 19, where the IVA voucher uses
            ' 21. The spacing rule is the same.
            If matris(19) <> "" Then
                If matris(19).Length > 3 Then
                    hasSerial = True
                    Marg6 = 150
                End If
            End If

            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Comprobante", Marg, TextPos, 0)
            If hasSerial Then
                Marg = Marg + Marg6
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Control Digital", Marg, TextPos, 0)
            End If
            Marg = Marg + Marg6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Emisión", Marg, TextPos, 0)

            cb.SetFontAndSize(baseFont_bold, 6)
            Marg = Marg + Marg6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Entrega (Si es Diferente a la de emisión)", Marg, TextPos, 0)

            TextPos = (TextPos - 10)
            Marg = 100
            cb.SetFontAndSize(baseFont, 9)
            ' Field 0 is the voucher number with every hyphen removed.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Replace(matris(0), "-", ""), Marg, TextPos, 0)
            If hasSerial Then
                Marg = Marg + Marg6
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(19), Marg, TextPos, 0)
            End If
            Marg = Marg + Marg6
            ' Field 16 is printed as the date of emission.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(16), Marg, TextPos, 0)

            cb.SetFontAndSize(baseFont_bold, 6)

            Marg = Marg + Marg6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "______/______/__________", Marg, TextPos, 0)
            TextPos = (TextPos - 30)

            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Agente de Retención ", 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Agente de Retención ", 540, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Periodo Fiscal", 700, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, RifEmpresa.ToString(), 540, TextPos, 0)
            ' Field 17 holds the fiscal period, split as on the VAT voucher: the first four
            ' characters as the year and from the sixth on as the month.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Año: " & Left(matris(17), 4) & "     Mes: " & Mid(matris(17), 6), 700, TextPos, 0)

            TextPos = (TextPos - 15)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Agente de Retención", 20, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), 20, TextPos, 0)

            TextPos = (TextPos - 30)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Sujeto Retenido ", 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Sujeto Retenido ", 540, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            ' Field 2 gives the subject's name, field 1 its identification and field 18 its
            ' address.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(2), 20, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(1), 540, TextPos, 0)

            TextPos = (TextPos - 15)
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Sujeto Retenido", 20, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(18), 20, TextPos, 0)


            TextPos = (TextPos - 20)
            ' The box is the same downward one as on the VAT voucher, reaching 22 points below
            ' TextPos and enclosing the three title lines.
            cb.Rectangle(20, TextPos, 815, -22)
            cb.Stroke()
            cb.SetFontAndSize(baseFont_bold, 6)
            TextPos = TextPos - 7

            'Primera Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 150, TextPos, 0)
            TextPos = (TextPos - 6)

            'segunda Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Oper.", 23, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de", 45, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 90, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Control de", 150, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Detalle del", 220, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Monto Sujeto", 680, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total %", 750, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total Monto", 820, TextPos, 0)
            TextPos = TextPos - 6
            'Tercera Linea
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nª", 23, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 45, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Factura", 90, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 150, TextPos, 0) 'Documento
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Concepto de Retención ISLR", 220, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "a Retención", 680, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "a Retener", 750, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Retenido", 820, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 6)

            '--------------------
            Do
                cb.Rectangle(20, TextPos - 3, 815, 11)
                cb.Stroke()
                TextPos = TextPos - 1
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CI + 1, 25, TextPos, 0)
                ' Row columns 3, 4 and 5 give the date, the invoice number and the control number.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Obji.Item(3, CI).Value, 45, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Obji.Item(4, CI).Value, 90, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Obji.Item(5, CI).Value, 150, TextPos, 0)
                ' Concept code and description are joined with "-" and cut to 200 characters. Long
                ' text can run past the amount columns.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Obji.Item(6, CI).Value & "-" & Obji.Item(7, CI).Value, 200), 220, TextPos, 0)
                ' Columns 8, 9 and 10 print as raw cell values, without My_Formati, unlike the
                ' amounts on the VAT voucher.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Obji.Item(8, CI).Value, 680, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Obji.Item(9, CI).Value, 750, TextPos, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Obji.Item(10, CI).Value, 820, TextPos, 0)
                ' Rows step 11 points in all, so their boxes share edges, as on the VAT voucher.
                TextPos = TextPos - 10
                CI = CI + 1
                ' The page break works as on the VAT voucher: below 60, three footer lines, then a
                ' new page starting at 583 with no header.
                If TextPos <= 60 Then
                    TextPos = TextPos - 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", CurrentX, TextPos, 0)
                    TextPos = (TextPos - 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, TextPos, 0)
                    TextPos = (TextPos - 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, TextPos, 0)

                    rpts = rpts + 1
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    CurrentX = 0
                    TextPos = PageSize.A4.Rotate().Height
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    TextPos = TextPos - 12
                End If
            Loop Until CI >= maxI + 1
            cb.SetFontAndSize(baseFont_bold, 10)
            TextPos = (TextPos - 25)
            cb.Rectangle(20, TextPos - 5, 200, 18)
            cb.Rectangle(290, TextPos - 5, 545, 18)
            cb.Stroke()
            TextPos = TextPos - 1
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Pagado " & Mone.ToString, 25, TextPos, 0)
            cb.SetFontAndSize(baseFont_bold, 10)
            ' Same rule as the VAT voucher: T_Totales(0) minus T_Totales(5). T_Totales must hold
            ' at least six entries.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Format(T_Totales(0) - T_Totales(5), "0.00"), 150, TextPos, 0)
            cb.SetFontAndSize(baseFont_bold, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Totales", 300, TextPos, 0)

            cb.SetFontAndSize(baseFont_bold, 7)
            ' Only T_Totales(1), under the subject amount, and T_Totales(5), under the retained
            ' total, print in the totals row.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(1), "0.00"), 680, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(5), "0.00"), 820, TextPos, 0)

            ' The signature lines here sit at 80 with captions at 70, 10 points lower than on the
            ' VAT voucher.
            cb.Rectangle(150, 80, 200, 0)
            cb.Rectangle(540, 80, 200, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Agente de Retención", 150, 70, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Sujeto Retenido", 540, 70, 0)

            cb.Stroke()
            Dim fsf As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"

            If My.Computer.FileSystem.FileExists(fsf) Then
                Dim FS As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(fsf)
                ' The stamp goes at (120, 120) at its natural size.
                FS.SetAbsolutePosition(120, 120)
                doc.Add(FS)
            End If
            cb.SetFontAndSize(baseFont_bold, 7)
            ' The version line sits at 40 and the licence line at 30, both at fixed heights.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, 40, 0)
            cb.SetFontAndSize(baseFont_bold, 6)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, 30, 0)
            cb.EndText()
            pw.Flush()
            doc.Close()
            RetencionISLR_PDF = True

        Catch ex As Exception
            If File.Exists(NombreArchivo) Then
                If doc.IsOpen Then doc.Close()
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            RetencionISLR_PDF = False

        Finally
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Writes the one-page municipal withholding voucher entirely from the pipe-separated fields in
    ''' T_titulo, with no grid.
    ''' </summary>
    Friend Function RetencionMCPal_PDF(ByVal NombreArchivo As String, ByVal T_titulo As String)
        ' This voucher uses the same landscape page as the other two vouchers.
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4.Rotate(), 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pw As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim baseFont As iTextSharp.text.pdf.BaseFont
        Dim baseFont_bold As iTextSharp.text.pdf.BaseFont
        Dim CurrentX As Integer
        Dim TextPos As Integer
        Dim rpts As Integer = 1

        Try
            pw = AbrirPdf(doc, NombreArchivo)
            doc.Open()
            cb = pw.DirectContent
            doc.NewPage()
            cb.BeginText()
            'Nos posicionamos en el tope del eje Y
            Dim rowX As Integer
            CurrentX = 0
            TextPos = PageSize.A4.Rotate().Height
            Dim maxI As Integer = 1
            Dim CI As Integer = 0


            baseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont()
            baseFont_bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont()

            cb.SetFontAndSize(baseFont_bold, 16)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)

            TextPos = TextPos - 20

            Dim matris() As String
            ' This voucher's data is pipe-separated, unlike the tab-separated IVA and ISLR
            ' vouchers. Fields 0 through 13 are read.
            matris = Split(T_titulo, "|")

            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                logo.SetAbsolutePosition(730, TextPos - 80)
                logo.ScaleAbsoluteHeight(100)
                logo.ScaleAbsoluteWidth(100)
                doc.Add(logo)
            End If
            If Not Ltrue And Not LdemoX = 2 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Versión demostrativa Sistemas DordaBex - Colegios ", 50, TextPos, 0)
                TextPos = (TextPos - 30)
            End If

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "COMPROBANTE DE RETENCIÓN DE IMPUESTOS MUNICIPALES", 150, TextPos, 0)

            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Law_ret_mcpal, 40, TextPos, 0)
            TextPos = (TextPos - 30)
            Dim Marg = 100
            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Emisión", Marg, TextPos, 0)
            ' The voucher number from field 0 is printed inside its own title text, not on the
            ' value line below.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Número Comprobante " & matris(0), Marg + 200, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Entrega", Marg + 400, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            ' Field 4 is the emission date and field 13 the delivery date; the middle column has
            ' no value on this line.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(4), Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(13), Marg + 400, TextPos, 0)
            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont_bold, 6)

            ' ALIGN_CENTER centres the section title on x = 100, so half of it extends left of the
            ' column where the labels start.
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "DATOS DEL AGENTE DE RETENCIÓN", Marg, TextPos, 0)
            TextPos = (TextPos - 20)

            cb.SetFontAndSize(baseFont_bold, 9)
            ' Labels and values start at x 100, with the identification at 600 (Marg + 500).
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Agente de Retención ", Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Agente de Retención ", Marg + 500, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, RifEmpresa.ToString(), Marg + 500, TextPos, 0)

            TextPos = (TextPos - 10)
            ' The address label prints in regular 9-point text, like the values, because the size
            ' is not changed back to bold before it.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Agente de Retención", Marg, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), Marg, TextPos, 0)


            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont_bold, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "DATOS DEL SUJETO RETENIDO", Marg, TextPos, 0)
            TextPos = (TextPos - 20)

            cb.SetFontAndSize(baseFont_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Sujeto Retenido", Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Sujeto Retenido ", Marg + 500, TextPos, 0)
            TextPos = (TextPos - 10)
            ' Field 2 gives the subject's name, field 1 its identification and field 3 its
            ' address. These values print in bold, since the font set for the titles is not
            ' changed before them.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(2), Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(1), Marg + 500, TextPos, 0)

            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Sujeto Retenido", Marg, TextPos, 0)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(3), Marg, TextPos, 0)


            TextPos = TextPos - 20

            ' M10 is the retained amount from field 12, M7 the document total from field 8 and M8
            ' the base from field 9. Field 11 is not read, and the highest index read is 13, so
            ' T_titulo needs at least 14 fields.
            Dim M10 As Double = 0
            ' Amount fields that are not numeric count as 0, so the totals below still print.
            If IsNumeric(matris(12)) Then M10 = matris(12)

            Dim M7 As Double = 0
            If IsNumeric(matris(8)) Then M7 = matris(8)


            Dim M8 As Double = 0
            If IsNumeric(matris(9)) Then M8 = matris(9)

            cb.SetFontAndSize(baseFont_bold, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "DATOS DEL DOCUMENTO", Marg, TextPos, 0)
            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont_bold, 9)
            ' The four columns of this section sit at x 100, 300, 500 and 700.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Documento", Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Número de Documento", Marg + 200, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Número de Control", Marg + 400, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Documento ", Marg + 600, TextPos, 0)
            TextPos = (TextPos - 10)
            ' Fields 5, 6 and 7 give the document's date, number and control number.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(5), Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(6), Marg + 200, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(7), Marg + 400, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My_Formati(M7, DecTot, 1), Marg + 600, TextPos, 0)


            TextPos = (TextPos - 10)
            cb.SetFontAndSize(baseFont_bold, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "DATOS DE LA RETENCIÓN SOBRE DOCUMENTO", Marg, TextPos, 0)
            TextPos = (TextPos - 20)
            cb.SetFontAndSize(baseFont_bold, 9)

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Base Imponible de Retención ", Marg, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Porcentaje de Retención", Marg + 200, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total a Retener " & Mone.ToString, Marg + 400, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total a Pagar " & Mone.ToString, Marg + 600, TextPos, 0)

            TextPos = (TextPos - 10)

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My_Formati(M8, DecTot, 1), Marg, TextPos, 0)
            ' Field 10 is printed as text with " %" appended, not converted to a number.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, matris(10) & " %", Marg + 200, TextPos, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My_Formati(M10, DecTot, 1), Marg + 400, TextPos, 0)
            ' Amount payable equals document total minus retained amount. For example, a document
            ' of 1000 with 50 retained prints 950.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My_Formati(M7 - M10, DecTot, 1), Marg + 600, TextPos, 0)
            TextPos = (TextPos - 40)
            cb.Stroke()
            ' The retained amount is repeated at size 20 at x 150, 40 points below the retention
            ' line.
            cb.SetFontAndSize(baseFont_bold, 20)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total a Retener " & Mone.ToString & " " & My_Formati(M10, DecTot, 1), 150, TextPos, 0)
            cb.SetFontAndSize(baseFont_bold, 7)
            ' The signature lines sit at y 80 with captions at 70, as on the ISLR voucher.
            cb.Rectangle(150, 80, 200, 0)
            cb.Rectangle(540, 80, 200, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Agente de Retención", 150, 70, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Sujeto Retenido", 540, 70, 0)

            cb.Stroke()
            Dim fsf As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"

            If My.Computer.FileSystem.FileExists(fsf) Then
                Dim FS As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(fsf)
                FS.SetAbsolutePosition(120, 120)
                doc.Add(FS)
            End If
            cb.SetFontAndSize(baseFont_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, 40, 0)
            cb.SetFontAndSize(baseFont_bold, 6)
            TextPos = (TextPos - 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, 30, 0)

            cb.EndText()

            pw.Flush()
            doc.Close()

            RetencionMCPal_PDF = True

        Catch ex As Exception
            If File.Exists(NombreArchivo) Then
                If doc.IsOpen Then doc.Close()
                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            RetencionMCPal_PDF = False

        Finally
            CerrarArchivoPdf()
            cb = Nothing
            pw = Nothing
            doc = Nothing
        End Try
    End Function

End Class

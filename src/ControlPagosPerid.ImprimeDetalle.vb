' Prints a student's account statement and sends the other print jobs to their page handlers.
' ImprimirOrdenes takes a selector and creates a new PrintDocument. It shows it in a print dialog
' and, only on OK, attaches one PrintPage handler before printing. Selector 0 uses
' Imprime_Detalle. Selectors 1, 2 and 3 use Imprime_Aviso, Imprime_Externo and Imprime_Interno.
' Imprime_Detalle draws a single page from the form's labels and text boxes, the month array
' Datainterna and the class values PeriodoIniciaEn, MonedaProcesos and DecTot. When it finishes,
' it resets the print counters ItemsImpresos and maximoTotal that the class shares.
Imports System.Data.SqlClient
Imports Colegios.ModMain
Imports System.Drawing.Printing

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selector values: 0 is the statement, 1 is the payment notice, 2 is the external receipt and
    ''' 3 is the internal receipt. Any other value builds the dialog and returns without printing
    ''' anything.
    ''' </summary>
    Private Sub ImprimirOrdenes(i As Short)

        'aviso de cobro
        ' recibo externo
        ' recibo interno
        Dim pageset As New Printing.PageSettings
        Dim Pdialog As New Windows.Forms.PrintDialog
        Dim mResult As DialogResult

        ' Asks for the newer-style Windows print dialog instead of the legacy one.
        Pdialog.UseEXDialog = True

        ' Each branch builds its own PrintDocument, so a repeated call never adds a second
        ' PrintPage handler to the same document.
        If i = 0 Then
            Dim docmto As New System.Drawing.Printing.PrintDocument
            Try
                ' Every branch starts from a fresh, default PageSettings object and lets the
                ' dialog change the printer on top of it.
                docmto.DefaultPageSettings = pageset
                Pdialog.Document = docmto
                mResult = Pdialog.ShowDialog()
                If mResult = Windows.Forms.DialogResult.OK Then
                    ' The handler is attached only after OK, so a cancelled dialog leaves the
                    ' document unused and nothing is drawn.
                    AddHandler docmto.PrintPage, AddressOf Imprime_Detalle
                    ' Forces portrait after the dialog closes, overriding any orientation the user
                    ' picked there.
                    docmto.DefaultPageSettings.Landscape = False
                    ' StandardPrintController sends the job straight to the printer without the
                    ' print-progress window.
                    docmto.PrintController = New System.Drawing.Printing.StandardPrintController
                    docmto.Print()
                End If
            Catch ex As Exception
                ' Errors from the dialog or from drawing the page are shown as a message box and
                ' not rethrown, so the caller carries on.
                MessageBox.Show(ex.Message)
            End Try
        ElseIf i = 1 Then
            'Aviso de cobro
            Dim docmto As New System.Drawing.Printing.PrintDocument
            ' This branch has no Try, so an exception from the dialog or from Imprime_Aviso goes
            ' up to the caller instead of into a message box.
            docmto.DefaultPageSettings = pageset
            Pdialog.Document = docmto
            mResult = Pdialog.ShowDialog()
            If mResult = Windows.Forms.DialogResult.OK Then
                AddHandler docmto.PrintPage, AddressOf Imprime_Aviso
                docmto.DefaultPageSettings.Landscape = False
                docmto.PrintController = New System.Drawing.Printing.StandardPrintController
                docmto.Print()
            End If
        ElseIf i = 2 Then
            'recibo pago externo
            Dim docmto As New System.Drawing.Printing.PrintDocument
            Try
                docmto.DefaultPageSettings = pageset
                Pdialog.Document = docmto
                mResult = Pdialog.ShowDialog()
                If mResult = Windows.Forms.DialogResult.OK Then
                    AddHandler docmto.PrintPage, AddressOf Imprime_Externo
                    docmto.DefaultPageSettings.Landscape = False
                    docmto.PrintController = New System.Drawing.Printing.StandardPrintController
                    docmto.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf i = 3 Then
            Dim docmto As New System.Drawing.Printing.PrintDocument
            Try
                docmto.DefaultPageSettings = pageset
                Pdialog.Document = docmto
                mResult = Pdialog.ShowDialog()
                If mResult = Windows.Forms.DialogResult.OK Then
                    AddHandler docmto.PrintPage, AddressOf Imprime_Interno
                    docmto.DefaultPageSettings.Landscape = False
                    docmto.PrintController = New System.Drawing.Printing.StandardPrintController
                    docmto.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub


#Region "Imprime Detalles"
    ''' <summary>
    ''' PrintPage handler for the statement. It lays everything out on one page by moving Top
    ''' downward after each line and never asks for a second page.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim printFont7 As New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' Starts 70 units above the top margin so that the header returned by TituloReportes sits
        ' high on the sheet.
        Dim Top As Single = ev.MarginBounds.Top - 70
        Dim Left As Single = 20
        Dim StringF As New StringFormat
        Dim StringCntr As New StringFormat(StringFormatFlags.NoClip)
        Dim StringSF As New StringFormat(StringFormatFlags.NoClip)
        StringCntr.Alignment = StringAlignment.Center
        StringSF.Alignment = StringAlignment.Near
        ' StringF is far-aligned, so each field label drawn at Left+150 ends at that x. The value
        ' starts at Left+160, and the gray vertical rule at Left+155 separates the two columns.
        StringF.Alignment = StringAlignment.Far

        Dim aa As New Facturacion
        ' TituloReportes draws the common report header and returns the y just below it; 10 is
        ' added as spacing.
        Top = aa.TituloReportes(ev, Top, Left, 0, 0, 0, page1, 1) + 10

        ' The title box is 160 units wider than the margin width, so the centered title is
        ' centered over that wider band rather than over the margins.
        Dim Rectangle As New System.Drawing.Rectangle(Left, Top, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("ESTADO DE CUENTA ALUMNO # " & Lblidcl.Text, printFont, System.Drawing.Brushes.Blue, Rectangle, StringCntr)
        Top += printFont.GetHeight(ev.Graphics) + 10

        ''--logo
        If pbpicture.Image IsNot Nothing Then ev.Graphics.DrawImage(pbpicture.Image, CSng(ev.MarginBounds.Width + 100), Top, 100, 100)

        ' printFont7 is reassigned many times. Section headings use 10 pt bold, labels 8 pt
        ' regular and values 9 pt bold. Each row advances by the value font's height plus 5.
        printFont7 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Datos del Alumno", printFont7, System.Drawing.Brushes.Black, Left, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5
        ' The rule has a fixed length of 165 units, which fits the nine student rows that follow.
        ' Adding or removing rows means changing this length.
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, Left + 155, Top, Left + 155, Top + 165)

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ' Every row follows the same pattern: a right-aligned label at Left+150, then a bold value
        ' at Left+160, then Top moves down.
        ev.Graphics.DrawString("Nombre", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' The student name is printed in upper case, and the other values are printed exactly as
        ' the labels show them.
        ev.Graphics.DrawString(UCase(lblgalumno.Text), printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Cédula", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(UCase(lblrifalumno.Text), printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("ID", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(Lblidcl.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Grado", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(Lblgrado.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Aula", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lblaula.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Sección", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lblsecc.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Profesor", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lblprofesor.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5


        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Periodo Escolar", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(LblPeriodoActual.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Inscripción", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lbldesdef.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Datos del Representante", printFont7, System.Drawing.Brushes.Black, Left, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5
        ' A fixed 80-unit rule for the five representative rows below. The billing section further
        ' down reuses the same length.
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, Left + 155, Top, Left + 155, Top + 80)

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Representante", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lblrepresentante.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Cédula", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lblci.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(txtdir.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(txttel.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Correo Electrónico", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(txtemail.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Información de Facturación y Deuda", printFont7, System.Drawing.Brushes.Black, Left, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, Left + 155, Top, Left + 155, Top + 80)

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Facturar Siempre a", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' The invoice holder's name and its tax id are joined with a space on a single line.
        ev.Graphics.DrawString(lblnombreaquienfacturo.Text & " " & lblrifaquienfacturo.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 7

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Costo de Mensualidad Actual", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' This row always prints fixed text, not an amount.
        ev.Graphics.DrawString("Ver control de Pago", printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Total Pagado " & DevMonedaSTR(MonedaProcesos), printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' lblpagado.Text must convert with CDbl, otherwise the conversion throws and the page
        ' stops here. The number goes through PriceInDifMoneyDownS with the value
        ' DevMonedaValorcambioInternaDBL returns for DevMonedaSTR(MonedaProcesos). It is then
        ' formatted by My_Formati to DecTot decimals.
        ev.Graphics.DrawString(My_Formati(PriceInDifMoneyDownS(CDbl(lblpagado.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1), printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Total deuda Pendiente " & DevMonedaSTR(MonedaProcesos), printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' Same conversion chain as the paid total, applied to lbldeuda.Text.
        ev.Graphics.DrawString(My_Formati(PriceInDifMoneyDownS(CDbl(lbldeuda.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1), printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 5

        printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Ultimo Pago Recibido", printFont7, System.Drawing.Brushes.Black, Left + 150, Top, StringF)
        printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(lbldetpago.Text, printFont7, System.Drawing.Brushes.Black, Left + 160, Top)
        ' Leaves a gap of two line heights before the monthly grid, instead of the usual +5.
        Top = Top + printFont7.GetHeight(ev.Graphics) * 2

        printFont7 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Estado actual de mensualidades", printFont7, System.Drawing.Brushes.Black, Left, Top)
        Top += printFont7.GetHeight(ev.Graphics) + 10

        ''imprimir pagos
        Left = ev.MarginBounds.Left - 70
        ' Each month box is 120 by 100 units, and boxes are spaced 3 units apart in both
        ' directions.
        Dim anchocaja As Integer = 120
        Dim altocaja As Integer = 100
        Dim cont As Short
        ' por is the month index (1 to 12) shown in the current box. It starts at PeriodoIniciaEn
        ' and wraps from 12 to 1, so with 9 the boxes read 9, 10, 11, 12, 1, and so on up to 8.
        Dim por As Integer = PeriodoIniciaEn
        ' Always draws exactly 12 boxes, one for each month of the school year.
        For i = 1 To 12
            ev.Graphics.DrawRectangle(System.Drawing.Pens.Gray, Left, Top, anchocaja, altocaja)
            Dim por1 As Integer = Top + 5
            printFont7 = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            ' The month-name box takes its height from the 12 pt printFont, which leaves room
            ' above the status line.
            Dim Rectangle1 As New System.Drawing.Rectangle((Left + 5), por1, anchocaja - 10, printFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dev_Mes(por), printFont7, System.Drawing.Brushes.Blue, Rectangle1, StringSF)
            por1 += printFont7.GetHeight(ev.Graphics) + 5

            Dim montot As Double = 0
            Dim monPagado As Double = 0
            ' Column 0 of Datainterna is the month total and column 1 is the amount paid, both
            ' read at row por. Datainterna must therefore accept indexes 1 to 12. A non-numeric
            ' cell counts as 0.
            If IsNumeric(Datainterna(por, 0)) Then montot = CDbl(Datainterna(por, 0))
            If IsNumeric(Datainterna(por, 1)) Then monPagado = CDbl(Datainterna(por, 1))

            Rectangle1 = New System.Drawing.Rectangle((Left + 5), por1, anchocaja - 10, altocaja - 20)
            printFont7 = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold)
            ' Statuses are worked out only when ci1.Tag is "1"; otherwise every month prints as
            ' PENDIENTE whatever its amounts. The order of the tests matters. A total of 0,
            ' including a missing value, gives EXONERADO. With a total of 100, a payment of 0
            ' gives PENDIENTE, 40 gives ABONADO, and 100 or 120 gives PAGADO.
            If ci1.Tag = "1" Then
                If montot = 0 Then
                    ev.Graphics.DrawImage(My.Resources.exonerar, Left + 5, por1, 20, 20)
                    ev.Graphics.DrawString("EXONERADO", printFont7, System.Drawing.Brushes.Black, Left + 30, por1)
                ElseIf monPagado <= 0 Then
                    ev.Graphics.DrawImage(My.Resources.prohido, Left + 5, por1, 20, 20)
                    ev.Graphics.DrawString("PENDIENTE", printFont7, System.Drawing.Brushes.Black, Left + 30, por1)
                ElseIf monPagado < montot Then
                    ev.Graphics.DrawImage(My.Resources.asterist, Left + 5, por1, 20, 20)
                    ev.Graphics.DrawString("ABONADO", printFont7, System.Drawing.Brushes.Black, Left + 30, por1)
                Else
                    ev.Graphics.DrawImage(My.Resources.accept, Left + 5, por1, 20, 20)
                    ev.Graphics.DrawString("PAGADO", printFont7, System.Drawing.Brushes.Black, Left + 30, por1)
                End If
            Else
                ev.Graphics.DrawImage(My.Resources.prohido, Left + 5, por1, 20, 20)
                ev.Graphics.DrawString("PENDIENTE", printFont7, System.Drawing.Brushes.Black, Left + 30, por1)
            End If


            ' Moves below the 20-unit status icon before the amount lines.
            por1 += printFont7.GetHeight(ev.Graphics) + 15

            ''imprimir monto
            printFont7 = New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Regular)
            ' Amount labels are far-aligned to Left+50, and the figures start at Left+55.
            ev.Graphics.DrawString("Total " & DevMonedaSTR(MonedaProcesos), printFont7, System.Drawing.Brushes.Black, Left + 50, por1, StringF)
            ev.Graphics.DrawString(My_Formati(montot, DecTot, 1), printFont7, System.Drawing.Brushes.Black, Left + 55, por1)
            por1 += printFont7.GetHeight(ev.Graphics) + 2

            'pagado
            ev.Graphics.DrawString("Pagado " & DevMonedaSTR(MonedaProcesos), printFont7, System.Drawing.Brushes.Black, Left + 50, por1, StringF)
            ' Shows the raw amount from Datainterna. Unlike the summary totals above, it does not
            ' go through PriceInDifMoneyDownS.
            ev.Graphics.DrawString(My_Formati(monPagado, DecTot, 1), printFont7, System.Drawing.Brushes.Black, Left + 55, por1)
            por1 += printFont7.GetHeight(ev.Graphics) + 2

            'falta
            ev.Graphics.DrawString("Falta " & DevMonedaSTR(MonedaProcesos), printFont7, System.Drawing.Brushes.Black, Left + 50, por1, StringF)
            ' The remaining amount is clamped at zero. A total of 100 with 40 paid shows 60, and
            ' with 120 paid it shows 0, not a negative number.
            Dim diferencia As Double = 0
            If montot > monPagado Then
                diferencia = montot - monPagado
            End If
            ev.Graphics.DrawString(My_Formati(diferencia, DecTot, 1), printFont7, System.Drawing.Brushes.Black, Left + 55, por1)


            ' cont counts the boxes already placed in the current row and starts at 0. After the
            ' sixth box (cont = 5), the next box starts a new row, so the 12 months form two rows
            ' of six.
            If cont = 5 Then
                Top += altocaja + 3
                Left = ev.MarginBounds.Left - 70
                cont = 0
            Else
                cont += 1
                Left += anchocaja + 3
            End If

            ' Wraps the month from December back to January so that a school year starting
            ' mid-calendar covers all 12 months.
            If por = 12 Then
                por = 1
            Else
                por = por + 1
            End If
        Next

        ' Footer with the program caption and today's date, drawn 20 units below the bottom
        ' margin.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 20, ev.MarginBounds.Bottom + 20)

        ' Clears the counters that other print handlers in the class share, so the next print job
        ' starts from zero.
        ItemsImpresos = 0
        Left = 0
        Top = 20
        maximoTotal = 0
        ' The statement is always a single page.
        ev.HasMorePages = False
    End Sub
#End Region


End Class

' Prints two single-page reports built from the values already shown on this form's labels and
' list view: a course detail and contract sheet, and a payment notice. ImprimirOrdenes resets the
' shared counters page1 and ItemsImpresos, shows a print dialog, and only when the user confirms
' attaches one of the two PrintPage handlers and prints. Both handlers start with the
' Facturacion.TituloReportes header, then draw a right-aligned label and value block, then a grid
' of boxes, then a footer. Both end with HasMorePages set to False, so each job is one page. The
' contract text comes from a file read by LeerContrato, and the menu click handler checks client,
' balance and course before starting the detail print.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class ControlPagoCursos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the page handler from i: 0 prints Imprime_Detalle and 1 prints Imprime_Aviso. Any
    ''' other value only resets page1 and ItemsImpresos and prints nothing. Errors raised while
    ''' showing the dialog or printing are shown in a message box and not rethrown.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal i As Short)


        Dim pagesetup As New PageSettings()
        Dim dlgPrint As New PrintDialog
        dlgPrint.UseEXDialog = True
        ' page1 must be 1 before each job because both handlers pass it to TituloReportes for the
        ' header.
        page1 = 1
        ItemsImpresos = 0

        ' Each branch builds a new PrintDocument, so handlers attached in earlier calls never
        ' stack up on the document used now.
        If i = 0 Then
            Dim prtdoc As New Printing.PrintDocument()
            Try
                prtdoc.DefaultPageSettings = pagesetup
                dlgPrint.Document = prtdoc
                Dim drOk As DialogResult = dlgPrint.ShowDialog()

                If drOk = Windows.Forms.DialogResult.OK Then
                    ' The handler is attached only after OK, so cancelling the dialog leaves the
                    ' document without a page handler and nothing is printed.
                    AddHandler prtdoc.PrintPage, AddressOf Me.Imprime_Detalle

                    prtdoc.DefaultPageSettings.Landscape = False
                    ' StandardPrintController sends the pages straight to the printer chosen in
                    ' the dialog, without a preview.
                    prtdoc.PrintController = New StandardPrintController

                    prtdoc.Print()

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf i = 1 Then
            Dim prtdoc As New Printing.PrintDocument()
            Try
                prtdoc.DefaultPageSettings = pagesetup
                dlgPrint.Document = prtdoc
                Dim drOk As DialogResult = dlgPrint.ShowDialog()

                If drOk = Windows.Forms.DialogResult.OK Then
                    AddHandler prtdoc.PrintPage, AddressOf Me.Imprime_Aviso

                    prtdoc.DefaultPageSettings.Landscape = False
                    prtdoc.PrintController = New StandardPrintController

                    prtdoc.Print()

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Draws the course detail and contract page. The header comes first, then the student and
    ''' course fields, then a grid of up to 56 instalment boxes with their due dates, then the
    ''' contract clauses and a signature strip. Everything is placed by hand with a running y
    ''' coordinate.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim f10 As New Font("Arial", 12, FontStyle.Bold)
        Dim f16 As New Font("Arial", 8, FontStyle.Bold)


        ' Starting 70 units above the top margin lets the header use part of the top margin area.
        Dim y As Single = ev.MarginBounds.Top - 70 ' espacio arriba ojo
        Dim left As Single = 20
        Dim s As New StringFormat()
        Dim Ls As New StringFormat(StringFormatFlags.NoClip)
        Dim Lc As New StringFormat(StringFormatFlags.NoClip)

        Ls.Alignment = StringAlignment.Center
        Lc.Alignment = StringAlignment.Near


        ' With right alignment the labels end at left+150 and the values start at left+160, which
        ' leaves a 10-unit gap centred on the gray divider drawn at left+155.
        s.Alignment = StringAlignment.Far

        Dim fact As New Facturacion
        y = fact.TituloReportes(ev, y, left, 0, 0, 0, page1, 1) + 10

        ' The title rectangle is 160 units wider than the margin area because the page content
        ' starts at x=20 rather than at the left margin.
        Dim rc As New Rectangle(left, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DETALLE DE CURSO - CONTRATO", f10, Brushes.Blue, rc, Ls)
        y += f10.GetHeight(ev.Graphics) + 7

        ev.Graphics.DrawLine(Pens.Gray, left + 155, y, left + 155, y + 135)

        '---Lado
        Dim f6 As New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString("Código Alumno", f6, Brushes.Black, left + 150, y, s)
        ' f16 is only used to measure the row height here; the value itself is drawn with an
        ' 8-point bold font, so changing f16 changes the spacing, not the text size.
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblidcl.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Representante", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblrepresentante.Text.ToUpper + " " + lblci.Text.ToUpper, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Alumno", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblgalumno.Text.ToUpper + " " + lblrifalumno.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono/Email", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lbltel.Text.ToUpper + " " + lblmail.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics)


        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Curso", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblncurso.Text.ToUpper + " " + lblcodecurso.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics)


        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Inscripción", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblinicia.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)

        ' From this row on each line holds two fields. The second column uses the same pattern
        ' shifted to a divider at left+505, with labels ending at left+500 and values starting at
        ' left+510. y does not move between the two fields of a row.
        ev.Graphics.DrawLine(Pens.Gray, left + 505, y, left + 505, y + 60)


        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Ultima fecha de Pago", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblfechapag.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 510, y)

        y = y + f16.GetHeight(ev.Graphics)
        '-----------2DO
        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Cuotas", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lbltotalc.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Pendientes", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpend.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 510, y)

        y = y + f16.GetHeight(ev.Graphics)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Vencidas", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblvenc.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Pagadas", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpag.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 510, y)
        y = y + f16.GetHeight(ev.Graphics)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Costo de Cuota " + Mone.ToString, f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblcostocuota.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Pagado " + Mone.ToString, f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpagpcurso.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, left + 510, y)


        y += f16.GetHeight(ev.Graphics) + 10
        '-----------------------------
        Dim n As Integer = Val(lbltotalc.Text)
        Dim mens As String = ""
        Dim f As Short
        If n > 56 Then
            n = 56
            Dim falt As Short = Val(lbltotalc.Text) - 56
            mens = CStr(falt) & " Cuotas adicionales No mostradas en documento..."
        End If
        ' The grid starts 70 units left of the margin so that 8 boxes fit across the page.
        left = ev.MarginBounds.Left - 70

        ' Each box is 93 wide and is followed by a 3-unit gap, so 8 boxes span 8 × 96 = 768 units.
        ' That roughly matches the 765-wide strips drawn below the grid.
        Dim anc As Integer = 93
        Dim alt As Integer = 45
        Dim fechax As Date

        ' The first due date is the enrolment date taken from lblinicia. If that text does not
        ' convert to a Date, the date in Main.LblFecaja is used instead.
        Try
            fechax = lblinicia.Text
        Catch ex As Exception
            fechax = Main.LblFecaja.Text
        End Try

        ' All 56 boxes are always outlined; only the first n get an instalment number and date. f
        ' counts the column from 0 to 7, starting at 0 because a Short defaults to zero.
        For i = 0 To 55


            ev.Graphics.DrawRectangle(Pens.Gray, left, y - 5, anc, alt)

            If n > i Then
                f16 = New Font("Arial", 6, FontStyle.Bold)
                ev.Graphics.DrawString("Cuota " & CStr(i + 1), f16, Brushes.Black, left + 5, y)
                '---
                f16 = New Font("Arial", 6, FontStyle.Regular)
                ev.Graphics.DrawString("Fecha " & CStr(fechax), f16, Brushes.Black, left + 5, y + f16.GetHeight(ev.Graphics) + 2)
                ' Each filled box shows the current date and then moves it forward through
                ' Createdate. The period type comes from lbltipoperi.Tag and the pause fields are
                ' passed along, so box i+1 gets the date that follows box i.
                fechax = Createdate(Val(lbltipoperi.Tag), fechax, lblfechapause.Text, lblnumpause.Text)
            End If

            ' After the eighth column the grid returns to the left edge and moves down. The step
            ' is f16's height plus 35, so it depends on the last font given to f16, which is the
            ' 6-point font once any instalment has been drawn.
            If f = 7 Then
                y = y + f16.GetHeight(ev.Graphics) + 35
                left = ev.MarginBounds.Left - 70
                f = 0
            Else
                f = f + 1
                left = left + anc + 3
            End If


        Next

        ' The overflow note appears only when more than 56 instalments were requested; it is
        ' placed one grid row below the last row.
        If mens.Length > 0 Then
            y = y + f16.GetHeight(ev.Graphics) + 35
            left = ev.MarginBounds.Left - 70
            f16 = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawString(mens, f16, Brushes.Black, left, y)
            y = y + f16.GetHeight(ev.Graphics) + 2
        End If


        '-----------------------------
        f16 = New Font("Arial", 8, FontStyle.Bold)
        ' The "Otros Conceptos" line prints underscores as blanks to be filled in by hand, inside
        ' a gray strip 765 wide.
        ev.Graphics.DrawRectangle(Pens.Gray, left, y - 2, 765, 17)
        ev.Graphics.DrawString("Otros Conceptos especificados " + Mone.ToString + " ____________________________________________________  Total a Pagar " + Mone.ToString + "________________", f16, Brushes.Black, left, y)
        y = y + f16.GetHeight(ev.Graphics) + 6

        ev.Graphics.DrawString("IMPORTANTE: CLAUSULAS QUE RIGEN EL ACUERDO Y/O CONTRATO:", f16, Brushes.Black, left, y)
        y = y + f16.GetHeight(ev.Graphics) + 2

        f16 = New Font("Arial", 7, FontStyle.Regular)
        ' LeerContrato returns an empty string for a missing file, an empty file or a read error.
        ' All three cases print the instruction text that names the expected file instead of
        ' clauses.
        Dim contra As String = LeerContrato()
        If contra = "" Then
            contra = "Contrato y/o Clausulas No Disponible (colocar Archivo de Nombre 'contrato.txt'" & " dentro de la ruta: " & "'...DordaBex Colegios\Base\Servicios\') "
        End If

        ' The clauses wrap inside a box 350 high, and y then moves down a fixed 350 whatever the
        ' length of the text, so the signature strip always lands at the same height.
        Dim rc1 As New Rectangle(left, y, ev.MarginBounds.Width + 160, 350)
        ev.Graphics.DrawString(contra, f16, Brushes.Black, rc1, Lc)
        y = y + 350
        '---
        f16 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawRectangle(Pens.Gray, left, y - 2, 765, 20)
        ev.Graphics.DrawString("FIRMA  |", f16, Brushes.Black, left, y)
        ' idpais appears at the right of the signature strip, after a vertical bar that separates
        ' it from the signature area.
        ev.Graphics.DrawString(idpais.ToString + "  |", f16, Brushes.Black, left + 500, y)

        f16 = New Font("Arial", 10, FontStyle.Regular)
        ' The footer is placed 30 units below the bottom margin, so it prints inside the bottom
        ' margin area and not after the running y position.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, left, ev.MarginBounds.Bottom + 30)
        ItemsImpresos = 0
        ' Setting HasMorePages to False ends the job after this page; instalments past the 56th
        ' are covered only by the overflow note.
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Reads contrato.txt from the Servicios folder under RutaMain and EmpFolder as UTF-8. Each
    ''' line is rejoined with CRLF, so the result ends with a line break whenever the file has any
    ''' lines. A missing file or any exception gives an empty string.
    ''' </summary>
    Private Function LeerContrato() As String
        Dim direccion As String = RutaMain.ToString + EmpFolder + "Servicios\contrato.txt"
        Dim file As String = ""
        If My.Computer.FileSystem.FileExists(direccion) = False Then
            Return file
        End If
        Try
            Dim listado As StreamReader
            listado = New IO.StreamReader(direccion, System.Text.Encoding.UTF8)

            Dim rl As String = ""

            Do
                rl = listado.ReadLine
                ' ReadLine returns Nothing only at the end of the file; blank lines come back as
                ' empty strings and are kept as empty lines.
                If rl Is Nothing = False Then
                    file = file & rl & vbCrLf
                End If
            Loop Until rl Is Nothing

            listado.Close()
            listado.Dispose()
            Return file

        Catch eg As Exception
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Draws the payment notice. The header and field block match the detail page, except that
    ''' values use 10-point bold and rows have 5 extra units of spacing. The grid is then built from
    ''' the rows of LVw1, with an icon marking overdue entries.
    ''' </summary>
    Private Sub Imprime_Aviso(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim f10 As New Font("Arial", 12, FontStyle.Bold)
        Dim f16 As New Font("Arial", 8, FontStyle.Bold)


        Dim y As Single = ev.MarginBounds.Top - 70 ' espacio arriba ojo
        Dim left As Single = 20
        Dim s As New StringFormat()
        Dim Ls As New StringFormat(StringFormatFlags.NoClip)
        Dim Lc As New StringFormat(StringFormatFlags.NoClip)

        Ls.Alignment = StringAlignment.Center
        Lc.Alignment = StringAlignment.Near


        s.Alignment = StringAlignment.Far

        Dim fact As New Facturacion
        y = fact.TituloReportes(ev, y, left, 0, 0, 0, page1, 1) + 10

        Dim rc As New Rectangle(left, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("AVISO DE COBRO", f10, Brushes.Blue, rc, Ls)
        y += f10.GetHeight(ev.Graphics) + 10

        ' The divider is taller than on the detail page (160 against 135) because the extra 5
        ' units per row make the block taller.
        ev.Graphics.DrawLine(Pens.Gray, left + 155, y, left + 155, y + 160)

        '---Lado
        Dim f6 As New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString("Código Alumno", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblidcl.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Representante", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblrepresentante.Text.ToUpper + " " + lblci.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Alumno", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblgalumno.Text.ToUpper + " " + lblrifalumno.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Curso", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblncurso.Text.ToUpper + " " + lblcodecurso.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)
        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Inscripción", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblinicia.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)

        ev.Graphics.DrawLine(Pens.Gray, left + 505, y, left + 505, y + 80)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Ultima fecha de Pago", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblfechapag.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 510, y)
        y = y + f16.GetHeight(ev.Graphics) + 5
        '-----------2DO
        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Cuotas", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lbltotalc.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Pendientes", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpend.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 510, y)

        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Vencidas", f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblvenc.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cuotas Pagadas", f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpag.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 510, y)
        y = y + f16.GetHeight(ev.Graphics) + 5

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Costo de Cuota " + Mone.ToString, f6, Brushes.Black, left + 150, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblcostocuota.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 160, y)

        f6 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Pagado " + Mone.ToString, f6, Brushes.Black, left + 500, y, s)
        f16 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblpagpcurso.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, left + 510, y)


        '------------------------------------
        y += f16.GetHeight(ev.Graphics) + 5

        Dim f6c As New Font("Arial", 8, FontStyle.Regular)
        ' An extra 8-point line of space goes before the section title, which is drawn with the
        ' same centred format as the page title.
        y += f6c.GetHeight(ev.Graphics)
        Dim rcc As New Rectangle(left, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Pago / Deuda", f10, Brushes.Blue, rcc, Ls)
        '---------Detalle
        f6 = New Font("Arial", 9, FontStyle.Bold)

        y = y + f10.GetHeight(ev.Graphics) + 15
        ' n is the last index, not a count. An empty list gives -1 and the loop draws nothing. The
        ' cap allows indexes 0 to 20, which is 21 entries: with 25 rows, n = 24, so falt = 24 - 20
        ' = 4, and exactly those 4 rows are not drawn.
        Dim n As Integer = LVw1.Items.Count - 1
        Dim mens As String = ""
        Dim f As Short
        If n > 20 Then
            n = 20
            Dim falt As Short = Val(LVw1.Items.Count - 1) - 20
            mens = CStr(falt) & " Cuotas adicionales mas pendientes por pagar..."
        End If
        left = ev.MarginBounds.Left - 70

        For i = 0 To n

            ev.Graphics.DrawRectangle(Pens.Gray, left, y - 10, 360, 50)

            f6 = New Font("Arial", 10, FontStyle.Regular)

            ' Each row needs at least three subitems; the status text in SubItems(2) picks the
            ' icon, and only the exact text "Vencida" selects ivenc.
            If LVw1.Items(i).SubItems(2).Text = "Vencida" Then
                ev.Graphics.DrawImage(ivenc.Image, left + 5, y, 30, 30)
            Else
                ev.Graphics.DrawImage(ino.Image, left + 5, y, 30, 30)
            End If


            ev.Graphics.DrawString(LVw1.Items(i).Text, f6, Brushes.Black, left + 40, y)
            ev.Graphics.DrawString(LVw1.Items(i).SubItems(2).Text, f6, Brushes.Black, left + 40, y + f6.GetHeight(ev.Graphics) + 2)


            ' Entries are laid out two per row: f toggles between 0 and 1, and the second column
            ' sits at the absolute x of 400, not at an offset from the margin. Each box is 360
            ' wide and 50 high.
            If f = 1 Then
                y = y + f6.GetHeight(ev.Graphics) + 40
                left = ev.MarginBounds.Left - 70
                f = 0
            Else
                f = f + 1
                left = 400

            End If


        Next
        ' The note counts the rows that were left out and is placed one grid row below the last
        ' entry.
        If mens.Length > 0 Then
            y = y + f6.GetHeight(ev.Graphics) + 40
            left = ev.MarginBounds.Left - 70
            f16 = New Font("Arial", 12, FontStyle.Regular)
            ev.Graphics.DrawString(mens, f16, Brushes.Black, left, y)
        End If

        f16 = New Font("Arial", 10, FontStyle.Regular)
        ' This footer sits 20 units below the bottom margin, 10 units higher than on the detail
        ' page.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, left, ev.MarginBounds.Bottom + 20)
        ItemsImpresos = 0
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' The detail sheet is printed only for a loaded client with a nonzero numeric id, when lbltotf
    ''' (implicitly converted to a number) is not above zero, and when a course code is present.
    ''' </summary>
    Private Sub ClienteActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClienteActualToolStripMenuItem.Click

        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        If lblcodecurso.Text = "" Then Exit Sub

        ImprimirOrdenes(0)

    End Sub


    Private Sub btnemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnemail.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then


        End If
    End Sub

End Class

' Prints three reports from the course form and filters typing in two amount boxes.
' ImprimirOrdenes resets the shared counters, shows the print dialog and, if the user confirms,
' attaches one of three PrintPage handlers chosen by its argument, then prints. The course listing
' and the student report draw grid rows starting at ItemsImpresos and stop at the page bottom or
' at maximoTotal, so that counter carries their position from one page to the next. The course
' detail always fits its output on one page. The two KeyPress handlers allow only digits,
' separators, Backspace and Enter, and on Enter move focus down the chain of amount fields.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO.StringWriter
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Printing
Imports System.Drawing.Printing

Partial Public Class Cursos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the next grid row to draw. It keeps its value between PrintPage events, so a new
    ''' page resumes where the last one stopped. It is reset to 0 when a job starts and when a
    ''' report finishes.
    ''' </summary>
    Private ItemsImpresos As Integer
    ''' <summary>
    ''' Page number passed to TituloReportes for the page header. It is set to 1 before each print
    ''' job.
    ''' </summary>
    Private page1 As Integer

    ''' <summary>
    ''' The argument chooses the report: 0 is the course listing in portrait, 1 is the course detail
    ''' in portrait, 2 is the student report in landscape. With any other value, confirming the
    ''' dialog prints nothing.
    ''' </summary>
    Private Sub ImprimirOrdenes(i As Short)
        Dim pagina As New PageSettings
        Dim parametros As New PrintDialog
        Dim prnDocumento As New PrintDocument

        Try
            ' Resetting both counters here means a new job starts at the first row, even if an
            ' earlier job ended partway through the grid.
            page1 = 1
            ItemsImpresos = 0
            ' The PageSettings object set here is the one that the later Landscape assignments
            ' change, so orientation is decided per branch below.
            prnDocumento.DefaultPageSettings = pagina

            parametros.Document = prnDocumento
            Dim result As DialogResult = parametros.ShowDialog()
            ' Nothing is printed unless the user confirms the dialog. Cancelling leaves the
            ' counters reset and attaches no handler.
            If result = DialogResult.OK Then
                If i = 0 Then
                    prnDocumento.DefaultPageSettings.Landscape = False
                    AddHandler prnDocumento.PrintPage, AddressOf Imprime_Listado_Simple
                    ' StandardPrintController sends pages straight to the printer without the
                    ' progress window that the default controller shows.
                    prnDocumento.PrintController = New StandardPrintController()
                    ' Print raises PrintPage once per page, and keeps raising it for as long as
                    ' the handler sets HasMorePages to True.
                    prnDocumento.Print()
                ElseIf i = 1 Then
                    prnDocumento.DefaultPageSettings.Landscape = False
                    AddHandler prnDocumento.PrintPage, AddressOf Imprime_Detalle_Curso
                    prnDocumento.PrintController = New StandardPrintController()
                    prnDocumento.Print()
                ElseIf i = 2 Then
                    prnDocumento.DefaultPageSettings.Landscape = True
                    AddHandler prnDocumento.PrintPage, AddressOf Imprime_Detalle_Alumnos
                    prnDocumento.PrintController = New StandardPrintController()
                    prnDocumento.Print()
                End If
            End If
        Catch ex As Exception
            ' Any failure from the dialog or from a page handler is shown as a message box and is
            ' not thrown further.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the course listing: the shared page header, a centred title, six column
    ''' headings taken from db1's header text, and as many db1 rows as fit on the page.
    ''' </summary>
    Private Sub Imprime_Listado_Simple(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fuente As New Font("Arial", 12, FontStyle.Bold)
        Dim fuente1 As New Font("Arial", 8, FontStyle.Bold)

        '*****************************
        ' *CUERPO DEL LISTADO
        '*****************************

        Dim ypos As Single = ev.MarginBounds.Top - 70
        ' Horizontal start for the title band. The column positions below are fixed numbers, not
        ' offsets from this value.
        Dim leftMargin As Single = 20
        Dim centrar As New StringFormat
        Dim alinearCen As New StringFormat(StringFormatFlags.NoClip)
        Dim alinearizq As New StringFormat(StringFormatFlags.NoClip)
        alinearCen.Alignment = StringAlignment.Center
        alinearizq.Alignment = StringAlignment.Near
        ' "centrar" is Far-aligned, so text drawn with it at a point ends at that x instead of
        ' starting there.
        centrar.Alignment = StringAlignment.Far
        Dim txtClass As New Facturacion

        ' TituloReportes draws the header starting 70 units above the top margin and returns the y
        ' position below it. A 10-unit gap is added before the title.
        ypos = txtClass.TituloReportes(ev, ypos, leftMargin, 0, 0, 0, page1, 1) + 10 'nombre del condominio, numero de pagina y titulos
        ' The band starts at x 20 and is 160 wider than the margin area, so centring places the
        ' title over the full printed width, not just the margin box.
        Dim anchoTexto As New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("LISTADO DE CURSOS", fuente, Brushes.Blue, anchoTexto, alinearCen)
        ypos += fuente.GetHeight(ev.Graphics) + 7

        Dim arialBN As New Font("Arial", 8, FontStyle.Bold)
        ' The heading x positions 20, 70, 350, 450, 550 and 650 must match the row positions in
        ' the loop below. Changing one set alone misaligns the columns.
        ev.Graphics.DrawString(db1.Columns(0).HeaderText, arialBN, Brushes.Black, 20, ypos) 'codigo
        ev.Graphics.DrawString(db1.Columns(1).HeaderText, arialBN, Brushes.Black, 70, ypos) 'titulo
        ev.Graphics.DrawString(db1.Columns(2).HeaderText, arialBN, Brushes.Black, 350, ypos) 'periodo
        ev.Graphics.DrawString(db1.Columns(3).HeaderText, arialBN, Brushes.Black, 450, ypos) 'duracion
        ev.Graphics.DrawString(db1.Columns(4).HeaderText, arialBN, Brushes.Black, 550, ypos) 'estatus
        ev.Graphics.DrawString(db1.Columns(5).HeaderText, arialBN, Brushes.Black, 650, ypos) 'unidades

        ypos += arialBN.GetHeight + 1

        Dim regnew As New Font("Arial", 8, FontStyle.Regular)

        ' The exit test comes after drawing, so every page gets at least one row before space or
        ' rows are checked.
        Do

            ' Text is cut to keep each column clear of the next one: code to 15 characters, title
            ' 50, period 60, status 25. Columns 3 and 5 are printed whole.
            ev.Graphics.DrawString(Strings.Left(db1.Item(0, ItemsImpresos).Value, 15), regnew, Brushes.Black, 20, ypos)
            ev.Graphics.DrawString(Strings.Left(db1.Item(1, ItemsImpresos).Value, 50), regnew, Brushes.Black, 70, ypos)
            ev.Graphics.DrawString(Strings.Left(db1.Item(2, ItemsImpresos).Value, 60), regnew, Brushes.Black, 350, ypos)
            ev.Graphics.DrawString(db1.Item(3, ItemsImpresos).Value, regnew, Brushes.Black, 450, ypos)
            ev.Graphics.DrawString(Strings.Left(db1.Item(4, ItemsImpresos).Value, 25), regnew, Brushes.Black, 550, ypos)
            ev.Graphics.DrawString(db1.Item(5, ItemsImpresos).Value, regnew, Brushes.Black, 650, ypos)


            ' Moves the shared cursor forward. The next page starts from this value if the loop
            ' stops at the page bottom.
            ItemsImpresos += 1
            ypos += regnew.GetHeight + 1

        Loop While ypos < ev.MarginBounds.Bottom And ItemsImpresos <= maximoTotal
        ' Once the cursor reaches maximoTotal the report is complete: the footer is drawn 20 units
        ' below the bottom margin, the cursor returns to 0 and printing stops.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, regnew, Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            ' Otherwise the cursor keeps its value. For example, if the page fills after row 39
            ' and maximoTotal is 100, ItemsImpresos is 40, so the next PrintPage call starts at
            ' row 40 beneath a new header.
            ypos += regnew.GetHeight + 1
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", regnew, Brushes.Black, 20, ypos)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, regnew, Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Draws the course detail on a single page from the values currently in the form controls. It
    ''' has three sections of label/value pairs, and each section has a vertical gray rule between
    ''' its labels and its values.
    ''' </summary>
    Private Sub Imprime_Detalle_Curso(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fuente As New Font("Arial", 12, FontStyle.Bold)
        Dim fuente1 As New Font("Arial", 8, FontStyle.Bold)

        '*****************************
        ' *CUERPO DEL LISTADO
        '*****************************

        Dim ypos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = 20
        ' Labels are drawn with this Far alignment at leftMargin+150, so they end there. Values
        ' start at +160, and the divider sits at +155 between them.
        Dim centrar As New StringFormat
        Dim alinearCen As New StringFormat(StringFormatFlags.NoClip)
        Dim alinearizq As New StringFormat(StringFormatFlags.NoClip)
        alinearCen.Alignment = StringAlignment.Center
        alinearizq.Alignment = StringAlignment.Near
        centrar.Alignment = StringAlignment.Far
        Dim txtClass As New Facturacion

        ypos = txtClass.TituloReportes(ev, ypos, leftMargin, 0, 0, 0, page1, 1) + 10 'nombre del condominio, numero de pagina y titulos
        Dim anchoTexto As New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("CURSO " & txtcod.Text & " " & txttitulo.Text, fuente, Brushes.Blue, anchoTexto, alinearCen)
        ypos += fuente.GetHeight(ev.Graphics) + 7

        ' fuente1 is switched to 10-point bold only to size the row step. Values are drawn in
        ' 8-point bold, but each row advances by the 10-point height plus 5.
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        anchoTexto = New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles especificos", fuente1, Brushes.Gray, anchoTexto, alinearCen)
        ' The step after each section caption uses the 12-point title font height, which leaves
        ' more room than the caption's own 10-point size.
        ypos += fuente.GetHeight(ev.Graphics) + 7

        ' Records the section's top edge, so that the divider drawn after the last row spans the
        ' whole section. Because it is an Integer, the Single ypos is rounded when stored.
        Dim bottomY As Integer = ypos

        'texto
        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Descripción del Curso", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtdescri.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Status Actual del Curso", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(cmbstatus.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Periodos del Curso", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(cmbperiodo.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5
        '***************************

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Duración", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(nudur.Value, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5


        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Vencido despues de", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(nuvence.Value & " Días", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Máximos Cupos", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(nucupos.Value, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Curso Creado el", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(lbldates.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Alumnos Inscritos hasta hoy", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(lblalumnos.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ' The last row of a section adds only the font height, with no 5-unit gap, so the divider
        ' ends just under that row. The gap is added after the line is drawn.
        ypos += fuente1.GetHeight(ev.Graphics)


        ' Vertical gray rule from the section top to the current y, separating the label column
        ' from the value column.
        ev.Graphics.DrawLine(Pens.Gray, leftMargin + 155, bottomY, leftMargin + 155, (ypos))

        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        anchoTexto = New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Profesor / Instructor a Cargo", fuente1, Brushes.Gray, anchoTexto, alinearCen)
        ypos += fuente.GetHeight(ev.Graphics) + 7

        ' Starts the instructor section's divider at this section's first row.
        bottomY = ypos

        'texto
        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre del Responsable", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtprof.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Código de Identificación ID", fuente1, Brushes.Black, leftMargin + 150, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtidprof.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 160, ypos)
        ypos += fuente1.GetHeight(ev.Graphics)

        ev.Graphics.DrawLine(Pens.Gray, leftMargin + 155, bottomY, leftMargin + 155, (ypos))

        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        anchoTexto = New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Costos y Planes", fuente1, Brushes.Gray, anchoTexto, alinearCen)
        ypos += fuente.GetHeight(ev.Graphics) + 7

        ' The cost labels are longer, so this section moves the label end to +220, the value start
        ' to +230 and the divider to +225.
        bottomY = ypos

        'texto
        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        ' Each cost label has Mone appended through ToString.
        ev.Graphics.DrawString("Costo de Inscripción " & Mone.ToString, fuente1, Brushes.Black, leftMargin + 220, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtinscribe.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 230, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Monto de Cuota Estandar " & Mone.ToString, fuente1, Brushes.Black, leftMargin + 220, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtcuota.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 230, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Monto de Cuota Régimen " & Mone.ToString, fuente1, Brushes.Black, leftMargin + 220, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtcuotaregi.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 230, ypos)
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = New Font("Arial", 8, FontStyle.Regular)
        'texto
        ev.Graphics.DrawString("Porcentaje asignado de Comisión a Profesor %", fuente1, Brushes.Black, leftMargin + 220, ypos, centrar)
        fuente1 = New Font("Arial", 10, FontStyle.Bold)
        'valor
        ev.Graphics.DrawString(txtprforf.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, leftMargin + 230, ypos)
        ypos += fuente1.GetHeight(ev.Graphics)

        ev.Graphics.DrawLine(Pens.Gray, leftMargin + 225, bottomY, leftMargin + 225, (ypos))

        '*********************************** 
        ypos += fuente1.GetHeight(ev.Graphics) + 5

        Dim rundev As New Font("Arial", 10, FontStyle.Regular)

        '*********************************** 
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
        ' This report always ends after one page. Content that runs past the bottom margin is not
        ' carried onto another page.
        ItemsImpresos = 0
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Draws one landscape page of the student report from db2. Each student row also shows quota
    ''' counts derived from the background colours of that row's quota cells.
    ''' </summary>
    Private Sub Imprime_Detalle_Alumnos(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fuente As New Font("Arial", 12, FontStyle.Bold)
        Dim fuente1 As New Font("Arial", 8, FontStyle.Bold)

        '*****************************
        ' *CUERPO DEL LISTADO
        '*****************************
        Dim ypos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = 20
        Dim centrar As New StringFormat
        Dim alinearCen As New StringFormat(StringFormatFlags.NoClip)
        Dim alinearizq As New StringFormat(StringFormatFlags.NoClip)
        alinearCen.Alignment = StringAlignment.Center
        alinearizq.Alignment = StringAlignment.Near
        centrar.Alignment = StringAlignment.Far
        Dim txtClass As New Facturacion

        ypos = txtClass.TituloReportes(ev, ypos, leftMargin, 0, 0, 0, page1, 1) + 10 'nombre del condominio, numero de pagina y titulos
        Dim anchoTexto As New Rectangle((leftMargin), ypos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("INFORME DE ALUMNOS Y Pago DEL CURSO " & txtcod.Text & " " & Strings.Left(txttitulo.Text, 30) & "...", fuente, Brushes.Blue, anchoTexto, alinearCen)
        ypos += fuente.GetHeight(ev.Graphics) + 7

        fuente1 = New Font("Arial", 8, FontStyle.Bold)

        ' leftMargin is reused here as a moving x cursor. Headings and rows step by the same
        ' amounts, giving column positions 30, 40, 290, 390, 400, 480, 560, 640, 720 and 800,
        ' which need the landscape width.
        leftMargin = 30

        ev.Graphics.DrawString("ID", fuente1, Brushes.Black, leftMargin, ypos, centrar)
        leftMargin += 10

        ev.Graphics.DrawString("Nombre de Alumno(a)", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 250

        ' The third heading is the text of ModMain.idpais rather than a fixed caption.
        ev.Graphics.DrawString(ModMain.idpais.ToString, fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 100

        ev.Graphics.DrawString("Status", fuente1, Brushes.Black, leftMargin, ypos, centrar)
        leftMargin += 10

        ev.Graphics.DrawString("Fecha Inicio", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 80

        ev.Graphics.DrawString("C. Pagadas", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 80

        ev.Graphics.DrawString("C. Pendientes", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 80

        ev.Graphics.DrawString("C. Vencidas", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 80

        ev.Graphics.DrawString("C.Pag a Prof", fuente1, Brushes.Black, leftMargin, ypos)
        leftMargin += 80

        ev.Graphics.DrawString("Fecha de Cuotas Vencidas", fuente1, Brushes.Black, leftMargin, ypos)

        ypos += fuente1.GetHeight + 1

        Dim regnew As New Font("Arial", 8, FontStyle.Regular)

        Do

            ' The cursor is reset at the start of each row so every row uses the same column
            ' positions as the headings.
            leftMargin = 30


            ev.Graphics.DrawString(Strings.Left(db2.Item(0, ItemsImpresos).Value, 15), regnew, Brushes.Black, leftMargin, ypos, centrar)
            leftMargin += 10

            ' The name is drawn into a box 240 wide and one line high, so a long name is cut off
            ' instead of running into the column at 290.
            anchoTexto = New Rectangle(leftMargin, ypos, 240, regnew.GetHeight)

            ev.Graphics.DrawString(Strings.Left(db2.Item(1, ItemsImpresos).Value, 50), regnew, Brushes.Black, anchoTexto, alinearizq)
            leftMargin += 250

            ev.Graphics.DrawString(Strings.Left(db2.Item(2, ItemsImpresos).Value, 60), regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 100

            ' db2 column 3 is not printed. Column 4 is drawn Far-aligned so that it ends at x 390,
            ' under "Status".
            ev.Graphics.DrawString(db2.Item(4, ItemsImpresos).Value, regnew, Brushes.Black, leftMargin, ypos, centrar)
            leftMargin += 10

            ev.Graphics.DrawString(Strings.Left(db2.Item(5, ItemsImpresos).Value, 25), regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80

            Dim columna As Integer
            ' These totals are declared with initial values inside the loop, so they restart at
            ' zero for every student row.
            Dim totxpa As Integer = 0
            Dim totxpe As Integer = 0
            Dim totxve As Integer = 0
            Dim totxpago As Integer = 0
            Dim totxfechas As String = ""

            ' Scans columns 6 through ColumnCount-2, leaving out the last column. ForestGreen
            ' counts as paid and paid-to-teacher, Lime as paid, MediumTurquoise as pending, and
            ' Red as pending and overdue, with the cell value added to the date list. For example,
            ' ForestGreen, Lime, Red and MediumTurquoise give paid 2, pending 2, overdue 1,
            ' teacher 1. Any other colour is not counted.
            For columna = 6 To db2.ColumnCount - 2

                If db2.Item(columna, ItemsImpresos).Style.BackColor = Color.ForestGreen Then
                    totxpa += 1
                    totxpago += 1
                End If
                If db2.Item(columna, ItemsImpresos).Style.BackColor = Color.Lime Then totxpa += 1
                If db2.Item(columna, ItemsImpresos).Style.BackColor = Color.MediumTurquoise Then totxpe += 1
                If db2.Item(columna, ItemsImpresos).Style.BackColor = Color.Red Then
                    totxpe += 1
                    totxve += 1
                    totxfechas &= db2.Item(columna, ItemsImpresos).Value & " - "
                End If

            Next
            ev.Graphics.DrawString(totxpa, regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80
            ev.Graphics.DrawString(totxpe, regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80
            ev.Graphics.DrawString(totxve, regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80
            ev.Graphics.DrawString(totxpago, regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80
            ' The overdue-date list is cut to 56 characters, so the last date in it can be
            ' partial.
            ev.Graphics.DrawString(Strings.Left(totxfechas, 56), regnew, Brushes.Black, leftMargin, ypos)
            leftMargin += 80

            ItemsImpresos += 1
            ypos += regnew.GetHeight + 1

        Loop While ypos < ev.MarginBounds.Bottom And ItemsImpresos <= maximoTotal
        ' When all rows are printed, a gray rule from x 20 to 800 is drawn, followed by totals
        ' read from the form's labels rather than added up from the printed rows. The cursor is
        ' then reset and printing ends.
        If ItemsImpresos >= maximoTotal Then

            leftMargin = 30

            ypos += regnew.GetHeight + 1
            ev.Graphics.DrawLine(System.Drawing.Pens.Gray, 20, ypos, 800, ypos)
            ypos += regnew.GetHeight + 3

            ev.Graphics.DrawString("Total Alumnos en Curso: " & lblalumnoto.Text, regnew, Brushes.Black, leftMargin, ypos)
            ev.Graphics.DrawString("Total Cuotas Vencidas: " & lblcuotasven.Text, regnew, Brushes.Black, leftMargin + 400, ypos)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, regnew, Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            ' The cursor is left unchanged so the next page continues from the first row not yet
            ' printed.
            ypos += regnew.GetHeight + 1
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", regnew, Brushes.Black, 20, ypos)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, regnew, Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Runs on each key typed into the standard quota box. A period or comma is first replaced by
    ''' the character that Cambiadecimales returns, and the result must then pass the allowed list.
    ''' </summary>
    Private Sub txtcuota_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcuota.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            ' Allowed keys are digits, Backspace, Enter, comma and period. Minus signs, letters
            ' and spaces fall into Case Else, whose KeyChar overwrite is what stops them being
            ' typed.
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select

        ' Enter moves the cursor to the regime quota box, so amounts are entered in the order
        ' txtcuota, txtcuotaregi, txtprforf.
        If e.KeyChar = Chr(13) Then
            txtcuotaregi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same separator swap and key filter to the regime quota box. Enter moves focus on
    ''' to the teacher commission field.
    ''' </summary>
    Private Sub txtcuotaregi_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcuotaregi.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = Chr(13) Then
            txtprforf.Focus()
        End If
    End Sub

End Class

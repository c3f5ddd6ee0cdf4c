' Draws payment receipts for ticket printers as GDI+ PrintPage handlers on the Facturacion class,
' and starts a print job for them. RecibosTicketBest uses Arial, with line heights measured from
' each font and a layout of centered, right-aligned and three-column text. RecibosTicketSF uses
' monospaced Consolas with a fixed 15-unit line step and wraps payment lines by character count.
' Both draw a header through a helper, take the caption text from a new ReciboDatos and the value
' text from the shared TemporalObject, and advance the shared Y position Cory. ReciboPos puts the
' detail text in the shared VarIstrD builder and prints synchronously through ReciboPosV, so
' TemporalObject, NreciboX and VarIstrD must be filled before printing.
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Drawing

Partial Public Class Facturacion

    ''' <summary>
    ''' PrintPage handler for the proportional layout. The width and column come from tipoTicket,
    ''' and every Y step is derived from the current font's GetHeight, so changing a font size moves
    ''' everything below it.
    ''' </summary>
    Private Sub RecibosTicketBest(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        ' lbCPF is a single font variable that each block disposes and recreates. Whichever font
        ' was set last also decides later spacing calls that use lbCPF.GetHeight.
        Dim lbCPF As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim lbTitulo As New System.Drawing.Font("Arial", 8, FontStyle.Bold)

        ' A Far alignment at a point makes the text end at that x. Captions drawn with sf
        ' therefore sit right-aligned, just left of the column where their value starts.
        Dim sf As New StringFormat()
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        sf1.Alignment = StringAlignment.Center
        sf2.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' The starting Y is option 17 of Plt_Opciones scaled by 20. The header helper at the next
        ' call then continues from there.
        Cory = Plt_Opciones(17) * 20
        CorX = 0

        Dim corColm1 As Integer = 40
        Dim lbWidth As Integer = 280
        ' Any non-zero tipoTicket selects the narrow ticket, 190 wide with a 30 column. Zero keeps
        ' 280 and 40.
        If tipoTicket = 0 Then
            lbWidth = 280
            corColm1 = 40
        Else
            lbWidth = 190
            corColm1 = 30
        End If

        ' The helper draws the header and returns the Y where the receipt body must begin.
        Cory = TituloReportesTicket_Best(ev, Cory, CorX, corColm1, lbWidth, 1)

        ' tmpdr is only read for its caption strings. The matching values always come from
        ' TemporalObject.
        Dim tmpdr As New ReciboDatos

        '=========================================================================================================================================
        'inicio del recibo
        Dim rectf2 As New Rectangle(CorX, Cory, lbWidth, lbCPF.GetHeight(ev.Graphics))
        ' Val turns NreciboX into a number, and Format pads it to six digits, so "42" prints as
        ' "000042" and non-numeric text prints as "000000". The result is centered across the full
        ' width.
        ev.Graphics.DrawString(tmpdr.reciboNro & Format(Val(ModMain.NreciboX), "000000"), lbCPF, Brushes.Black, rectf2, sf1)
        ' Leaves one empty line of the 12-point height below the number.
        Cory += lbCPF.GetHeight(ev.Graphics) * 2

        '========================================================
        'inicio de impresion del cuerpo del recibo

        Dim corColm2 As Integer = 0

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ' In each of the next pairs, the caption is drawn at the left margin and the value goes on
        ' the following line, indented 20 in a bold font.
        ev.Graphics.DrawString(tmpdr.nombre, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.rifCedula, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.concepto, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) * 2

        ' This is the split between caption and value for the two-column rows. 280 / 2 gives 140,
        ' and 190 / 2 gives 95.
        corColm2 = lbWidth / 2

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' With sf, the caption ends at corColm2 while the value starts 20 to its right on the same
        ' Y. Only the value's height moves Cory.
        ev.Graphics.DrawString(tmpdr.fechaEmite, lbCPF, Brushes.Black, corColm2, Cory, sf)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.horaEmite, lbCPF, Brushes.Black, corColm2, Cory, sf)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' These two fields use stacked lines instead of columns. The caption is at CorX and the
        ' value at a fixed x of 20.
        ev.Graphics.DrawString(tmpdr.ambitoDocumento, lbCPF, Brushes.Black, CorX, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, lbCPF, Brushes.Black, 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.numeroDocumento, lbCPF, Brushes.Black, CorX, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, lbCPF, Brushes.Black, 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.monedaDoc, lbCPF, Brushes.Black, corColm2, Cory, sf)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.tasaCambioMoneda, lbCPF, Brushes.Black, corColm2, Cory, sf)
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) + 5

        ' The optional rows below print only when their TemporalObject value is non-empty. A
        ' Nothing string compares equal to "" in VB, so it is skipped as well.
        If TemporalObject.fechaInicio <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.fechaInicio, lbCPF, Brushes.Black, corColm2, Cory, sf)
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, lbCPF, Brushes.Black, corColm2 + 20, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
        End If

        If TemporalObject.totalDeudaInicial <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalDeudaInicial, lbCPF, Brushes.Black, corColm2, Cory, sf)
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, lbCPF, Brushes.Black, corColm2 + 20, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
        End If


        ' This row and the remaining-debt row use smaller 8/10-point fonts, so they take less
        ' height than the 10/11-point rows.
        If TemporalObject.totalPagosPrevios <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalPagosPrevios, lbCPF, Brushes.Black, corColm2, Cory, sf)
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, lbCPF, Brushes.Black, corColm2 + 20, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
        End If


        If TemporalObject.totalRecibo <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalRecibo, lbCPF, Brushes.Black, corColm2, Cory, sf)
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, lbCPF, Brushes.Black, corColm2 + 20, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
        End If

        If TemporalObject.totalDeuda <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalDeuda, lbCPF, Brushes.Black, corColm2, Cory, sf)
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, lbCPF, Brushes.Black, corColm2 + 20, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
        End If

        ' The encoded payment list is printed under a title, each entry laid out as a grid of
        ' three centered columns.
        If TemporalObject.listadoPagosCodif <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 11, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.titulodeMediosPagosCobros, lbCPF, Brushes.Black, CorX, Cory)
            Cory += lbCPF.GetHeight(ev.Graphics) + 5
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Bold)

            ' Entries are separated by " -!>" and the fields within an entry by "|". A list
            ' without a separator yields a single entry.
            Dim parte1() As String = Split(TemporalObject.listadoPagosCodif, " -!>")
            For j As Integer = 0 To UBound(parte1)
                Dim parte2() As String = Split(parte1(j), "|")
                Dim columna As Integer = CorX
                ' Each cell is a third of the width. Integer assignment gives 93 for 280 and 63
                ' for 190.
                Dim corMedio As Integer = lbWidth / 3
                Dim ncolumna As Integer = 0

                For i As Integer = 0 To UBound(parte2)
                    Dim lbCPF2 As System.Drawing.Rectangle = New System.Drawing.Rectangle(columna, Cory, corMedio, lbCPF.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(parte2(i), lbCPF, Brushes.Black, lbCPF2, sf1)
                    columna = columna + corMedio
                    ' After the third field, x returns to 0 and Y moves down one line. For
                    ' "A|B|C|D", A, B and C share a row and D starts the next row in the first
                    ' cell.
                    If ncolumna = 2 Then
                        ncolumna = 0
                        columna = 0
                        Cory += lbCPF.GetHeight(ev.Graphics)
                    Else
                        ncolumna += 1
                    End If
                Next
                ' Only the first entry is drawn in 10-point bold. The font then switches to
                ' regular for every later entry, which keeps the first entry visually distinct.
                If j = 0 Then
                    lbCPF.Dispose()
                    lbCPF = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
                End If
                ' Gap after each entry. When an entry has a multiple of three fields, this adds to
                ' the line advance already made inside the loop.
                Cory += lbCPF.GetHeight(ev.Graphics) + 5
            Next
        End If

        '=================================================
        'Informacion del monto total del recibo

        corColm2 = 0
        ' A rule across the full width separates the body from the total.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, lbWidth, Cory)
        ' This gap uses whatever font lbCPF holds at this point, which depends on which optional
        ' blocks ran above.
        Cory += lbCPF.GetHeight(ev.Graphics) + 10

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
        ' The total caption and value are repeated in 14 point, stacked, with the value indented
        ' 20.
        ev.Graphics.DrawString(tmpdr.totalRecibo, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, lbCPF, Brushes.Black, corColm2 + 20, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics) * 2
        '=================================================

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, lbWidth, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        ' Footer in 6-point gray with the company name and RIF taken from ModMain.
        ev.Graphics.DrawString(ModMain.NombreEmpresa.ToString & " - " & ModMain.RifEmpresa.ToString, lbCPF, Brushes.Gray, CorX, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        ' The second footer line is fixed text in the same small gray font.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example 1.0.58", lbCPF, Brushes.Gray, CorX, Cory)
        Cory += lbCPF.GetHeight(ev.Graphics)
        lbCPF.Dispose()
        lbTitulo.Dispose()
        ' Leaves the shared Cory at 20 once the page is finished.
        Cory = 20
        ' The receipt is always a single page, so anything drawn below the printable area does not
        ' continue onto another page.
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' PrintPage handler for the monospaced layout. Lines advance by a constant lbSpace instead of
    ''' font heights, and most caption/value pairs are joined on one line.
    ''' </summary>
    Private Sub RecibosTicketSF(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        ' A fixed-width font makes the character counts used for wrapping map to a constant line
        ' width.
        Dim LetraA As String = "Consolas"
        Dim lbCPF As New System.Drawing.Font(LetraA, 10, FontStyle.Bold)

        ' Each text line advances Y by 15, and + 5 adds separation between fields.
        Dim lbSpace As Integer = 15

        Cory = Plt_Opciones(17) * 20

        Dim corColm1 As Integer = 40
        ' Here corColm1 is also the number of characters per wrapped payment line: 40 for
        ' tipoTicket 0, 30 otherwise.
        If tipoTicket = 0 Then
            corColm1 = 40
        Else
            corColm1 = 30
        End If

        Dim parte1(12) As String
        parte1 = Split(VarIstrD.ToString, vbTab)
        ' The header always starts at Y 20 in this layout, because this assignment replaces the
        ' value computed from Plt_Opciones.
        Cory = 20
        CorX = 0
        ' This header helper takes the fixed line step rather than a width, matching this layout.
        Cory = TituloReportesTicket(ev, Cory, CorX, corColm1, lbSpace)
        Dim tmpdr As New ReciboDatos

        '=========================================================================================================================================
        'inicio del recibo

        ev.Graphics.DrawString(tmpdr.reciboNro & Format(Val(ModMain.NreciboX), "000000"), lbCPF, Brushes.Black, CorX, Cory)
        Cory += lbSpace

        '========================================================
        'inicio de impresion del cuerpo del recibo

        Dim corColm2 As Integer = 0

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.nombre, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbSpace
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.rifCedula, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbSpace
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.concepto, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbSpace
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace + 5

        corColm2 = 0
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ' From here on, most captions and values are concatenated with a space and drawn as one
        ' line.
        ev.Graphics.DrawString(tmpdr.fechaEmite & " " & TemporalObject.fechaEmite, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.horaEmite & " " & TemporalObject.horaEmite, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.ambitoDocumento, lbCPF, Brushes.Black, CorX, Cory)
        Cory += lbSpace
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, lbCPF, Brushes.Black, 20, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.numeroDocumento, lbCPF, Brushes.Black, CorX, Cory)
        Cory += lbSpace
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, lbCPF, Brushes.Black, 20, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.monedaDoc & " " & TemporalObject.monedaDoc, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace + 5

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
        ev.Graphics.DrawString(tmpdr.tasaCambioMoneda & " " & TemporalObject.tasaCambioMoneda, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace + 5

        ' As in the proportional layout, the optional rows print only when their TemporalObject
        ' value is non-empty.
        If TemporalObject.fechaInicio <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.fechaInicio & " " & TemporalObject.fechaInicio, lbCPF, Brushes.Black, corColm2 + 10, Cory)
            Cory += lbSpace + 5
        End If

        If TemporalObject.totalDeudaInicial <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalDeudaInicial & " " & TemporalObject.totalDeudaInicial, lbCPF, Brushes.Black, corColm2 + 10, Cory)
            Cory += lbSpace + 5
        End If

        If TemporalObject.totalPagosPrevios <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 8, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalPagosPrevios & " " & TemporalObject.totalPagosPrevios, lbCPF, Brushes.Black, corColm2 + 10, Cory)
            Cory += lbSpace + 5
        End If

        If TemporalObject.totalRecibo <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalRecibo & " " & TemporalObject.totalRecibo, lbCPF, Brushes.Black, corColm2 + 10, Cory)
            Cory += lbSpace + 5
        End If

        If TemporalObject.totalDeuda <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 8, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.totalDeuda & " " & TemporalObject.totalDeuda, lbCPF, Brushes.Black, corColm2 + 10, Cory)
            Cory += lbSpace + 5
        End If

        If TemporalObject.listadoPagosCodif <> "" Then
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)
            ev.Graphics.DrawString(tmpdr.titulodeMediosPagosCobros, lbCPF, Brushes.Black, CorX, Cory)
            Cory += lbSpace + 5
            lbCPF.Dispose()
            lbCPF = New System.Drawing.Font(LetraA, 10, FontStyle.Bold)

            ' Uses the same encoding as the proportional layout: entries split on " -!>", fields
            ' split on "|".
            Dim pagos() As String = Split(TemporalObject.listadoPagosCodif, " -!>")
            For j As Integer = 0 To UBound(pagos)
                Dim parte2() As String = Split(pagos(j), "|")
                Dim columna As Integer = CorX
                Dim ncolumna As Integer = 0
                Dim ncaracter As Integer
                Dim anexo As String = ""
                For i As Integer = 0 To UBound(parte2)
                    ' Each field is followed by a dash, so "X|Y" becomes "X-Y-" and any non-empty
                    ' entry ends in "-".
                    anexo += parte2(i) & "-"
                Next
                If anexo <> "" Then
                    ' The first line takes the leftmost corColm1 characters. Left returns the
                    ' whole string when it is shorter.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(anexo, corColm1), lbCPF, Brushes.Black, 0, Cory)
                    Cory += lbSpace
                    ' The characters after the first line are emitted in slices of corColm1. With
                    ' 40 and a length of 95, the first line holds chars 1-40, and the loop then
                    ' prints 41-80 and 81-95.
                    If anexo.Length > corColm1 Then
                        Dim inicio As Integer = corColm1 + 1
                        For k As Integer = corColm1 + 1 To anexo.Length
                            Dim sarta As Integer
                            ' A slice is flushed after corColm1 characters have been counted, or
                            ' at the last character. ncaracter is reset at that moment, so it
                            ' starts at 0 for the next entry.
                            If ncaracter = corColm1 - 1 Or k = anexo.Length Then
                                sarta = 1
                                ncaracter = 0
                            Else
                                ncaracter += 1
                            End If
                            If sarta = 1 Then
                                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(anexo, inicio, corColm1), lbCPF, Brushes.Black, 0, Cory)
                                inicio += corColm1
                                Cory += lbSpace
                                sarta = 0
                            End If
                        Next
                    End If
                End If
                ' A blank line follows each payment entry.
                Cory += lbSpace
            Next
        End If

        '=================================================
        'Informacion del monto total del recibo

        corColm2 = 0

        ' Extra space before the large total. Its 14-point lines still advance only by lbSpace.
        Cory += lbSpace + 10
        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 14, FontStyle.Regular)
        ev.Graphics.DrawString(tmpdr.totalRecibo, lbCPF, Brushes.Black, corColm2, Cory)
        Cory += lbSpace

        lbCPF.Dispose()
        lbCPF = New System.Drawing.Font(LetraA, 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, lbCPF, Brushes.Black, corColm2 + 10, Cory)
        Cory += lbSpace * 2
        '=================================================

        lbCPF.Dispose()
        ' The footer in this layout has only the company name and RIF line, with a blank line of
        ' space above it.
        lbCPF = New System.Drawing.Font(LetraA, 6, FontStyle.Regular)
        Cory += lbSpace
        ev.Graphics.DrawString(ModMain.NombreEmpresa.ToString & " - " & ModMain.RifEmpresa.ToString, lbCPF, Brushes.Gray, CorX, Cory)
        lbCPF.Dispose()

        ' Like the proportional handler, this leaves Cory at 20 and prints a single page.
        Cory = 20
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Prints DETPAGO through the ReciboPosV handler. Returns 1 when Print completes and 0 after
    ''' any exception, which is reported to the user rather than rethrown.
    ''' </summary>
    Function ReciboPos(ImpresoraAsignada As String, DETPAGO As String) As Integer
        ' Clears the shared builder before appending, so only this call's detail text is stored
        ' for the handler to read.
        VarIstrD.Length = 0
        VarIstrD.Append(DETPAGO)
        Try
            Dim doc As New System.Drawing.Printing.PrintDocument()
            ' The handler runs during doc.Print, so VarIstrD must not be changed until Print
            ' returns.
            AddHandler doc.PrintPage, AddressOf ReciboPosV
            ' The printer name is set only when ValPrinter accepts it. Otherwise the document
            ' keeps the system default printer.
            If ValPrinter(ImpresoraAsignada) = True Then
                doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            ' StandardPrintController prints with no status window.
            doc.PrintController = New System.Drawing.Printing.StandardPrintController()
            ' Print is synchronous: the PrintPage handler runs and the page is sent before the
            ' function returns 1.
            doc.Print()
            Return 1
        Catch ex As Exception
            ' Any failure, such as a bad printer or an error inside the handler, shows the full
            ' exception text and makes the function return 0.
            MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return 0
        End Try
    End Function
End Class

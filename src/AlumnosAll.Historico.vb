' Loads a person's sales-document history from the ventas table into grid dbg1, totals it by
' document type, prints it page by page and opens a selected document. Historico_Docs rebuilds the
' grid columns, filters rows by customer id and a date window chosen from cmbmoving, and converts
' amounts into the chosen currency. It then calls SumarHistoricos, which reads the grid back to
' fill the label pairs lg1 to lg5. ImprimeDetallesHistoricos draws those grid rows and labels,
' carrying its position across pages in ItemsImpresos and Page1. Click and KeyUp store the
' selected row in Slrow1, which Proceder reads on double-click or Enter.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the five caption/value label pairs, then scans every grid row and adds column 6 to a
    ''' bucket chosen by the type in column 1 and, for FCT, the condition in column 5. The captions
    ''' embed LblMoneda, so Historico_Docs updates that label before calling here.
    ''' </summary>
    Private Sub SumarHistoricos()
        Me.Label66.Text = "T. Compras Contado " & Me.LblMoneda.Text
        Me.lg1.Text = 0
        Me.lf2.Text = "T. Compras Crédito " & Me.LblMoneda.Text
        Me.lg2.Text = 0
        Me.lf3.Text = "T. Anulado NCD " & Me.LblMoneda.Text
        Me.lg3.Text = 0
        Me.lf4.Text = "T. Pago Deudas " & Me.LblMoneda.Text
        Me.lg4.Text = 0
        ' The fifth caption is left blank even though lg5 receives the PAG total below.
        Me.lf5.Text = ""
        Me.lg5.Text = 0
        ' An empty grid stops here with every value at 0, which is why the first call in
        ' Historico_Docs, made right after the rows are cleared, acts as a pure reset.
        If Me.dbg1.RowCount = 0 Then Exit Sub
        ' Only slots 0 to 4 are used; slot 4 holds NCD, which is displayed in lg3.
        Dim i As Int32, Totales(10) As Double
        For i = 0 To Me.dbg1.Rows.Count - 1
            If Me.dbg1.Item(1, i).Value = "FCT" And Me.dbg1.Item(5, i).Value = "CONTADO" Then
                ' Column 6 holds text already formatted by My_Formati, so IsNumeric guards CDbl
                ' and a non-numeric cell is skipped rather than throwing. For example, two FCT
                ' CONTADO rows of 100 and 50 give Totales(0) = 150.
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(0) = Totales(0) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If

            ' An FCT row whose condition is neither CONTADO nor CREDITO lands in no bucket.
            If Me.dbg1.Item(1, i).Value = "FCT" And (Me.dbg1.Item(5, i).Value = "CREDITO") Then
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(1) = Totales(1) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If

            ' NDB amounts go into the same credit bucket as FCT CREDITO, so lg2 shows their
            ' combined sum.
            If Me.dbg1.Item(1, i).Value = "NDB" Then
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(1) = Totales(1) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If
            If Me.dbg1.Item(1, i).Value = "NCD" Then
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(4) = Totales(4) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If

            ' COB and PAG go to slots 2 and 3, shown in lg4 and lg5; types not tested here, such
            ' as NTE, are not totalled.
            If Me.dbg1.Item(1, i).Value = "COB" Then
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(2) = Totales(2) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If
            If Me.dbg1.Item(1, i).Value = "PAG" Then
                If IsNumeric(Me.dbg1.Item(6, i).Value) Then
                    Totales(3) = Totales(3) + CDbl(Me.dbg1.Item(6, i).Value)
                End If
            End If
        Next
        ' The bucket-to-label mapping is not in slot order: slot 4 goes to lg3, slots 2 and 3 to
        ' lg4 and lg5.
        Me.lg1.Text = My_Formati(Totales(0), DecTot, 1)
        Me.lg2.Text = My_Formati(Totales(1), DecTot, 1)
        Me.lg3.Text = My_Formati(Totales(4), DecTot, 1)

        Me.lg4.Text = My_Formati(Totales(2), DecTot, 1)
        Me.lg5.Text = My_Formati(Totales(3), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Returns True only when the query ran and returned at least one row; returns False for a
    ''' failed connection, pid 0, no rows, or an exception while filling or converting. Works
    ''' through the shared MyCommand, MyAdapter, MyData and CoN.
    ''' </summary>
    Private Function Historico_Docs(ByVal pid As Int32, ByVal fecha1 As String, ByVal fecha2 As String,
                                    ByVal Nmoneda As String) As Boolean
        ' Columns are recreated on every call so the Total header carries the currency name; the
        ' positions 0 to 13 are what SumarHistoricos, the print routine and Proceder read by
        ' index.
        Me.dbg1.Columns.Clear()
        Me.dbg1.Columns.Add(0, "Fecha")
        Me.dbg1.Columns.Add(1, "Tipo")
        Me.dbg1.Columns.Add(2, "Pedido")
        Me.dbg1.Columns.Add(3, "N. Documento")
        Me.dbg1.Columns.Add(4, "Hora")
        Me.dbg1.Columns.Add(5, "Condición")
        Me.dbg1.Columns.Add(6, "Total " & Nmoneda)
        Me.dbg1.Columns.Add(7, "Equipo")
        Me.dbg1.Columns.Add(8, "ID Vend")
        Me.dbg1.Columns.Add(9, "Vendedor")
        Me.dbg1.Columns.Add(10, "Caducidad")
        Me.dbg1.Columns.Add(11, "Cobros")
        Me.dbg1.Columns.Add(12, "T.Cambio A " & Mone.ToString)
        Me.dbg1.Columns.Add(13, "T.Cambio B " & Mone.ToString)
        ' Columns 7 to 11 are hidden but still filled; the print routine reads the vendor name
        ' from column 9.
        Me.dbg1.Columns(7).Visible = False
        Me.dbg1.Columns(8).Visible = False
        Me.dbg1.Columns(9).Visible = False
        Me.dbg1.Columns(10).Visible = False
        Me.dbg1.Columns(11).Visible = False
        Me.dbg1.Rows.Clear()
        If Me.LblMoneda.Text <> Nmoneda Then Me.LblMoneda.Text = Nmoneda
        ' Clearing the totals now means a failure below does not leave the previous person's
        ' totals on screen.
        SumarHistoricos()
        ' On a failed connection the grid stays empty with zeroed totals.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        ' With no person id the connection is closed before returning.
        If pid = 0 Then CN_Close(CoN) : Return False

        Me.dbg1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        ' When EF_fechas accepts the sample string the date column switches to month-first
        ' display; otherwise it stays day-first.
        If EF_fechas("28/01/2013") Then Me.dbg1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"

        Me.dbg1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbg1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbg1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbg1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbg1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbg1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Export stays disabled until at least one row is loaded.
        Me.CmdExport.Enabled = False

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim WHERE As String
        ' These conversions happen outside the Try, so a date string CDate cannot parse raises to
        ' the caller instead of returning False.
        Dim dFecha1 As Date = CDate(fecha1)
        Dim dFecha2 As Date = CDate(fecha2)

        ' Builds the fdate condition appended after the customer-id filter. Month periods run from
        ' the first of fecha1's month to what Fin_del_Mes returns for fecha2, e.g. fecha1 on day
        ' 15 of month 3 gives a start of 01/03 of that year. Year periods run from 01/01 of
        ' fecha1's year to what Fin_del_Mes returns for 01/12 of fecha2's year. POR RANGO uses
        ' both dates as given.
        Select Case Me.cmbmoving.Text
            Case "MES ACTUAL", "MES ANTERIOR", "MES"
                Dim fdesde As String = "01/" & Format(dFecha1.Month, "00") & "/" & dFecha1.Year
                Dim fhasta As String = Fin_del_Mes(Format(dFecha2.Day, "00") & "/" & Format(dFecha2.Month, "00") & "/" & dFecha2.Year)
                WHERE = " and fdate BETWEEN '" & FechaFormatedYMD(fdesde) & "' and '" & FechaFormatedYMD(fhasta) & "'"
            Case "AÑO ACTUAL", "AÑO ANTERIOR"
                Dim fdesde As String = "01/01/" & dFecha1.Year
                Dim fhasta As String = Fin_del_Mes("01/12/" & dFecha2.Year)
                WHERE = " and fdate BETWEEN '" & FechaFormatedYMD(fdesde) & "' and '" & FechaFormatedYMD(fhasta) & "'"
            Case "POR RANGO"
                WHERE = " and fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
            ' Any other text, including HOY, filters on fecha1 alone; a blank selector is set to
            ' HOY so the printed header shows a period name.
            Case Else
                If cmbmoving.Text = "" Then
                    cmbmoving.Text = "HOY"
                End If
                WHERE = " and fdate='" & FechaFormatedYMD(fecha1) & "'"
        End Select


        ' The customer id is concatenated as a number, followed by the date condition; rows come
        ' back newest first and are sorted again in the grid after loading.
        MyCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid,fotr, " &
            "fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, " &
            "fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, " &
            "fefe, ftr1, ftr2, fche, fotr, fncd, fpco,fameri, fcondicion, " &
            "fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, " &
            "ffctcontrol, fempty, fcobros, fretiva, fretisrl " &
            "from ventas WHERE fclienteid=" & pid & WHERE & " Order By fdate DESC;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' ok becomes True only when at least one row was read.
            Dim ok As Boolean = False
            Dim Np As Int32
            Dim Nt As Double, Ncb As Double, vam As Double, vatr As Double
            Me.dbg1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For Np = 0 To MyData.Rows.Count - 1
                    ' Each amount is read as text and converted implicitly to Double; a NULL
                    ' column gives an empty string, the conversion throws and the Catch returns
                    ' False.
                    Nt = MyData.Rows(Np).Item("ftotal").ToString
                    Ncb = MyData.Rows(Np).Item("fcobros").ToString
                    vam = MyData.Rows(Np).Item("fameri").ToString
                    vatr = MyData.Rows(Np).Item("fotr").ToString
                    ' When the display currency differs from Mone, amounts are divided by a
                    ' per-document rate: fameri by default, fotr when the target is Monex2, and
                    ' DevMonedaValorcambioInternaDBL when the stored rate is 0. For example,
                    ' ftotal 500 with fameri 25 gives 20, rounded to DecTot decimals.
                    If Nmoneda <> Mone.ToString Then
                        Dim vCambio As Double = vam
                        If Nmoneda = Monex2.ToString Then vCambio = vatr
                        If vCambio = 0 Then vCambio = DevMonedaValorcambioInternaDBL(Nmoneda)
                        If Nt <> 0 Then Nt = My_Formati(Nt / vCambio, DecTot, 0)
                        If Ncb <> 0 Then Ncb = My_Formati(Ncb / vCambio, DecTot, 0)
                    End If
                    ' Column 0 stores a real Date so the later sort is chronological rather than
                    ' textual; columns 12 and 13 always show the stored rates, unconverted.
                    Me.dbg1.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(Np).Item("fdate").ToString)), MyData.Rows(Np).Item("ftipo").ToString, MyData.Rows(Np).Item("fpedid").ToString, MyData.Rows(Np).Item("fnumero").ToString, MyData.Rows(Np).Item("fhora").ToString, MyData.Rows(Np).Item("fcondicion").ToString, My_Formati(Nt, DecTot, 1), MyData.Rows(Np).Item("fequipo").ToString, MyData.Rows(Np).Item("fidvende").ToString, MyData.Rows(Np).Item("fvende").ToString, MyData.Rows(Np).Item("fvencimiento").ToString, My_Formati(Ncb, DecTot, 1), My_Formati(vam, DecTot, 1), My_Formati(vatr, DecTot, 1))
                Next
                ok = True
            End If
            ' The connection can close here because sorting and totalling work only on the grid.
            CN_Close(CoN)
            If Me.dbg1.RowCount > 0 Then
                ' Re-sorts by the Date values in column 0 and enables export once rows exist.
                Me.dbg1.Sort(dbg1.Columns(0), ListSortDirection.Descending)
                Me.CmdExport.Enabled = True
            End If
            ' Totals are recomputed from the grid, so they reflect the converted, formatted
            ' amounts.
            SumarHistoricos()
            Return ok
        Catch ex As Exception
            ' Rows added before the failure remain in the grid, while the totals keep the zeros
            ' set by the earlier reset.
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' PrintPage handler that draws the header, column titles and as many grid rows as fit,
    ''' starting at row ItemsImpresos. Page1 is passed to TituloReportes and advanced when another
    ''' page follows; ItemsImpresos is set back to 0 only after the last page, so it must be 0 when
    ''' a print job starts.
    ''' </summary>
    Private Sub ImprimeDetallesHistoricos(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim fuenteTitulo As New Font("Arial", 12, FontStyle.Bold)
        Dim fuenteTitulo2 As New Font("Arial", 8, FontStyle.Bold)
        Dim y As Single = ev.MarginBounds.Top - 70
        Dim x As Single = ev.MarginBounds.Left - 70

        Dim formatoDerecha As New StringFormat()
        Dim formatoCentro As New StringFormat(StringFormatFlags.NoClip)

        formatoCentro.Alignment = StringAlignment.Center
        formatoDerecha.Alignment = StringAlignment.Far
        Dim vVent As New Facturacion

        ' TituloReportes draws the common report header and returns the y where drawing continues;
        ' 10 units of spacing are added.
        y = vVent.TituloReportes(ev, y, x, 0, 0, 0, Page1, 1) + 10


        Dim rectTitulo As New Rectangle(x, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DETALLES HISTORICOS DE (" & Me.txtAluNombre.Text & ", " & Me.txtAlurif.Text, fuenteTitulo,
                                Brushes.Blue, rectTitulo, formatoCentro)
        y = y + fuenteTitulo.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawString(Me.cmbmoving.Text & " " & Me.date1.Text & "  -  " & Me.date2.Text, New Font("Arial", 8, FontStyle.Regular),
                                Brushes.Black, 20, y)
        y = y + fuenteTitulo.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawString("Fecha", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 20, y)
        ev.Graphics.DrawString("Tipo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 100, y)
        ev.Graphics.DrawString("Pedido", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 200, y)
        ev.Graphics.DrawString("N. Doc.", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 300, y)
        ev.Graphics.DrawString("Hora", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 400, y)
        ev.Graphics.DrawString("Condición", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 500, y)
        ' formatoDerecha right-aligns at x=700, so the Total header and amounts end at 700 while
        ' the vendor column starts at 720.
        ev.Graphics.DrawString("Total " & Me.LblMoneda.Text, New Font("Arial", 7, FontStyle.Bold),
                                    Brushes.Black, 700, y, formatoDerecha)
        ev.Graphics.DrawString("Vendedor", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 720, y)

        y = y + 20


        Dim fuenteFila As New Font("Arial", 7, FontStyle.Regular)
        Dim fuenteFila2 As New Font("Arial", 8, FontStyle.Regular)
        ' Do...Loop While draws at least one row per page even if the header already reached the
        ' bottom margin, so each page advances the cursor. It stops when y passes the bottom
        ' margin or ItemsImpresos exceeds MaximoTotal.
        Do

            ' Each text field is cut with Left to a fixed character count to fit its column; only
            ' the total is reformatted instead.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(0, Me.ItemsImpresos).Value, 12), fuenteFila,
                                       Brushes.Black, 20, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(1, Me.ItemsImpresos).Value, 5), fuenteFila, Brushes.Black, 100, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(2, Me.ItemsImpresos).Value, 8), fuenteFila, Brushes.Black, 200, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(3, Me.ItemsImpresos).Value, 20), fuenteFila, Brushes.Black, 300, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(4, Me.ItemsImpresos).Value, 8), fuenteFila, Brushes.Black, 400, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(5, Me.ItemsImpresos).Value, 10), fuenteFila, Brushes.Black, 500, y)
            ev.Graphics.DrawString(My_Formati(dbg1.Item(6, Me.ItemsImpresos).Value, DecTot, 1), fuenteFila2,
                                   Brushes.Black, 700, y, formatoDerecha)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(9, Me.ItemsImpresos).Value, 10), fuenteFila, Brushes.Black, 720, y)
            Me.ItemsImpresos = Me.ItemsImpresos + 1
            ' Rows advance by the height of the 8-point bold font, a little taller than the
            ' 7-point row text.
            y = y + fuenteTitulo2.GetHeight(ev.Graphics)
        Loop While y < ev.MarginBounds.Bottom AndAlso Me.ItemsImpresos <= MaximoTotal
        fuenteFila.Dispose()
        fuenteFila2.Dispose()

        'Totales 1
        If Me.ItemsImpresos > MaximoTotal Then

            ' Runs only on the page where the row cursor has passed MaximoTotal; it prints the
            ' on-screen total labels, so the printed totals are whatever SumarHistoricos last
            ' produced.
            y = y + 15
            ev.Graphics.DrawLine(Pens.Gray, 20, y, 800, y)
            y = y + 5

            ev.Graphics.DrawString("Totales " & Me.LblMoneda.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, y)

            ev.Graphics.DrawString(Me.Label66.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 350, y, formatoDerecha)
            ev.Graphics.DrawString(Me.lg1.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 370, y)

            ev.Graphics.DrawString(Me.lf2.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 630, y, formatoDerecha)
            ev.Graphics.DrawString(Me.lg2.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 650, y)

            y = y + 20

            ev.Graphics.DrawString(Me.lf3.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 160, y, formatoDerecha)
            ev.Graphics.DrawString(Me.lg3.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 180, y)

            ev.Graphics.DrawString(Me.lf4.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 350, y, formatoDerecha)
            ev.Graphics.DrawString(Me.lg4.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 370, y)

            ev.Graphics.DrawString(Me.lf5.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 630, y, formatoDerecha)
            ev.Graphics.DrawString(Me.lg5.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 650, y)

            y = y + 20

            ev.Graphics.DrawLine(Pens.Gray, 20, y, 800, y)
            y = y + 15

            ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black,
                                        x, ev.MarginBounds.Bottom + 20)
            ' Resetting the cursor lets the next print job start from the first row.
            Me.ItemsImpresos = 0
            ev.HasMorePages = False
        Else

            ' Rows remain, so a continuation note is drawn, Page1 is incremented for the next
            ' header, and HasMorePages makes the print system call this handler again.
            y = y + fuenteTitulo2.GetHeight(ev.Graphics)

            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", fuenteTitulo2, Brushes.Black, x, y)

            y = y + fuenteTitulo2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black,
                                        x, ev.MarginBounds.Bottom + 20)
            Page1 += 1
            ev.HasMorePages = True
        End If

    End Sub


    ''' <summary>
    ''' Records the current row so Proceder knows which document to open.
    ''' </summary>
    Private Sub dbg1_Click(sender As Object, e As EventArgs) Handles dbg1.Click
        If Me.dbg1.Rows.Count < 1 Then Exit Sub
        Me.Slrow1 = Me.dbg1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Opens the document in Slrow1, the row stored by the last Click or KeyUp.
    ''' </summary>
    Private Sub dbg1_DoubleClick(sender As Object, e As EventArgs) Handles dbg1.DoubleClick
        If Me.dbg1.Rows.Count < 1 Then Exit Sub
        Me.Proceder()
    End Sub

    Private Sub dbg1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbg1.KeyPress
        If Me.dbg1.Rows.Count < 1 Then Exit Sub
        ' Enter (character 13) opens the selected document the same way as a double-click.
        If e.KeyChar = Chr(13) Then
            Me.Proceder()
        End If
    End Sub

    ''' <summary>
    ''' Keeps Slrow1 in step when the selection is moved with the keyboard.
    ''' </summary>
    Private Sub dbg1_KeyUp(sender As Object, e As KeyEventArgs) Handles dbg1.KeyUp
        If Me.dbg1.Rows.Count < 1 Then Exit Sub
        Me.Slrow1 = Me.dbg1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' For types FCT, NTE, NCD and NDB, passes the row's order number, document number, type and
    ''' date to MostrarMyDocumento; when it returns True the Emisiones form is shown modally,
    ''' otherwise a not-found message appears. Any other type, such as COB or PAG, only gets a
    ''' message.
    ''' </summary>
    Private Sub Proceder()
        If Me.dbg1.Rows.Count < 1 Then Exit Sub
        If Me.dbg1.Item(1, Me.Slrow1).Value = "FCT" Then
            If MostrarMyDocumento(Me.dbg1.Item(2, Me.Slrow1).Value, Me.dbg1.Item(3, Me.Slrow1).Value, "FCT", Me.dbg1.Item(0, Me.Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Factura seleccionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf Me.dbg1.Item(1, Me.Slrow1).Value = "NTE" Then
            If MostrarMyDocumento(Me.dbg1.Item(2, Me.Slrow1).Value, Me.dbg1.Item(3, Me.Slrow1).Value, "NTE", Me.dbg1.Item(0, Me.Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Entrega selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf Me.dbg1.Item(1, Me.Slrow1).Value = "NCD" Then
            If MostrarMyDocumento(Me.dbg1.Item(2, Me.Slrow1).Value, Me.dbg1.Item(3, Me.Slrow1).Value, "NCD", Me.dbg1.Item(0, Me.Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf Me.dbg1.Item(1, Me.Slrow1).Value = "NDB" Then
            If MostrarMyDocumento(Me.dbg1.Item(2, Me.Slrow1).Value, Me.dbg1.Item(3, Me.Slrow1).Value, "NDB", Me.dbg1.Item(0, Me.Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            MsgBox("¡No se puede mostrar este tipo de documentos!", MsgBoxStyle.Exclamation, "Datos no encontrados")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without a person id in txtAlurif or while TlSave is enabled; otherwise it only
    ''' shows an informational message.
    ''' </summary>
    Private Sub CmdConsult_Click(sender As Object, e As EventArgs) Handles CmdConsult.Click
        If Me.txtAlurif.Text = "" Then Exit Sub
        If Me.TlSave.Enabled Then Exit Sub
        MsgBox("¡Modulo en desarrollo!", MsgBoxStyle.Information, "Modulo en desarrollo")
    End Sub

End Class

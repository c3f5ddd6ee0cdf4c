' Loads, shows, prints and exports one client's sales-document history in the dbg1 grid.
' Historico_Clientes builds a fixed 14-column layout, queries the ventas table for the client
' within the period picked in cmbmoving, converts totals and collections into the chosen currency,
' and fills the grid, calling SumarHistoricos before and after the fill. Grid click and key-up
' handlers keep Slrow1 on the current row, and Proceder reads it to open FCT, NTE, NCD or NDB
' documents. TLImprimir_Click resets the shared counters Page1, ItemsImpresos and MaximoTotal, and
' ImprimeDetallesHistoricos reads and advances them to print one page per call.
Partial Public Class Representantes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query returned at least one row. It returns False when the
    ''' connection fails, on any exception while filling, and for pid 0, where Exit Function leaves
    ''' the default False.
    ''' </summary>
    Private Function Historico_Clientes(ByVal pid As Integer, ByVal fecha1 As String, ByVal fecha2 As String, ByVal Nmoneda As String) As Boolean
        ' The columns are rebuilt on every call. Proceder, the print routine and the export all
        ' address cells by these positions, so their order must not change. The integer first
        ' argument becomes the column name, so the names are "0" to "13".
        dbg1.Columns.Clear()
        dbg1.Columns.Add(0, "Fecha") '0
        dbg1.Columns.Add(1, "Tipo") '1
        dbg1.Columns.Add(2, "Pedido") '2
        dbg1.Columns.Add(3, "N. Documento") '3
        dbg1.Columns.Add(4, "Hora") '4
        dbg1.Columns.Add(5, "Condición") '5
        dbg1.Columns.Add(6, "Total " & Nmoneda) '6
        dbg1.Columns.Add(7, "Equipo") '7
        dbg1.Columns.Add(8, "ID Vend") '8
        dbg1.Columns.Add(9, "Vendedor") '9
        dbg1.Columns.Add(10, "Caducidad") '10
        dbg1.Columns.Add(11, "Cobros") '11
        dbg1.Columns.Add(12, "T.Cambio A " & Mone.ToString)
        dbg1.Columns.Add(13, "T.Cambio B " & Mone.ToString)
        ' Hidden columns still hold their values, and the print routine reads the vendor name from
        ' hidden column 9.
        dbg1.Columns(7).Visible = False
        dbg1.Columns(8).Visible = False
        dbg1.Columns(9).Visible = False
        dbg1.Columns(10).Visible = False
        dbg1.Columns(11).Visible = False
        dbg1.Rows.Clear()
        If LblMoneda.Text <> Nmoneda Then
            LblMoneda.Text = Nmoneda
        End If
        ' Runs with the grid already emptied, before any query, so whatever it shows reflects no
        ' rows if the load then stops early.
        SumarHistoricos()
        ' If the connection fails, the grid is left with headers only.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        ' Closes the connection just opened before leaving, so pid 0 shows an empty grid and
        ' returns False.
        If pid = 0 Then CN_Close(CoN) : Exit Function
        dbg1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        ' When EF_fechas returns True for this sample date string, the date column is displayed
        ' month-first.
        If EF_fechas("28/01/2013") Then
            dbg1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        End If
        dbg1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Export stays disabled until rows are actually loaded, further down.
        CmdExport.Enabled = False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Msql As String, ghost As String, X As String
        ghost = cmbmoving.Text
        ' Converts the strings to Date using the current culture. This happens outside the Try, so
        ' unparsable text throws to the caller.
        Dim fech1 As Date = fecha1
        Dim fech2 As Date = fecha2
        ' Month presets widen the period to whole months: the start becomes day 01 of fech1's
        ' month and the end is whatever Fin_del_Mes returns for fech2's date. For example, a fech1
        ' in month 3 starts at 01/03 of its year.
        If ghost = "MES ACTUAL" Or ghost = "MES ANTERIOR" Or ghost = "MES" Then
            Dim fech11 As String = "01/" & Format(fech1.Month, "00") & "/" & fech1.Year
            Dim fech22 As String = Fin_del_Mes(Format(fech2.Day, "00") & "/" & Format(fech2.Month, "00") & "/" & fech2.Year)
            Msql = " and fdate BETWEEN '" & FechaFormatedYMD(fech11) & "' and '" & FechaFormatedYMD(fech22) & "'"
        ElseIf ghost = "AÑO ACTUAL" Or ghost = "AÑO ANTERIOR" Then
            ' Year presets run from January 1 of fech1's year to Fin_del_Mes of December of
            ' fech2's year.
            Dim fech11 As String = "01/01/" & fech1.Year
            Dim fech22 As String = Fin_del_Mes("01/12/" & fech2.Year)
            Msql = " and fdate BETWEEN '" & FechaFormatedYMD(fech11) & "' and '" & FechaFormatedYMD(fech22) & "'"
        ElseIf ghost = "POR RANGO" Then
            ' Only the range option passes both raw strings through unchanged.
            Msql = " and fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Else
            ' Any other preset text, including an empty box (which is relabelled HOY), filters to
            ' the single day fecha1, and fecha2 is ignored.
            If cmbmoving.Text = "" Then cmbmoving.Text = "HOY"
            Msql = " and fdate='" & FechaFormatedYMD(fecha1) & "'"
        End If
        ' The period clause is appended after the client filter, and rows come back newest first.
        MyCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid,fotr, fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, fefe, ftr1, ftr2, fche, fotr, fncd, fpco,fameri, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, ffctcontrol, fempty, fcobros, fretiva, fretisrl from ventas WHERE fclienteid=" & pid & Msql & " Order By fdate DESC;"
        MyAdapter.SelectCommand = MyCommand
        Try
            ' Fills the DataTable created fresh above, so no rows from an earlier call are carried
            ' over.
            MyAdapter.Fill(MyData)
            Dim I As Integer
            dbg1.Rows.Clear()
            Dim Found As Boolean = False
            If MyData.Rows.Count > 0 Then
                For I = 0 To MyData.Rows.Count - 1
                    X = MyData.Rows(I).Item("ftotal").ToString
                    Dim Tot As Double, Tco1 As Double, Tco2 As Double, Tco3 As Double
                    ' Implicit String-to-Double conversions: an empty field text throws, and the
                    ' Catch then returns False with the rows added so far still in the grid.
                    Tot = X
                    Tco1 = MyData.Rows(I).Item("fcobros").ToString
                    Tco2 = MyData.Rows(I).Item("fameri").ToString
                    Tco3 = MyData.Rows(I).Item("fotr").ToString
                    ' Amounts are stored in the base currency Mone. The divisor is the row's own
                    ' rate fameri, or fotr when the target is Monex2. Only if that stored rate is
                    ' 0 does it fall back to DevMonedaValorcambioInternaDBL. For example, ftotal
                    ' 1000 with fameri 40 becomes 1000 / 40 = 25.
                    If Nmoneda <> Mone.ToString Then
                        Dim Fac As Double = Tco2
                        If Nmoneda = Monex2.ToString Then Fac = Tco3
                        If Fac = 0 Then Fac = DevMonedaValorcambioInternaDBL(Nmoneda)
                        Dim tmp As Double = Tot
                        ' Zero amounts skip the division and stay 0, even when Fac is still 0 and
                        ' 0/0 would otherwise give NaN.
                        If tmp <> 0 Then
                            Tot = My_Formati(tmp / Fac, DecTot, 0)
                        End If
                        tmp = Tco1
                        If tmp <> 0 Then Tco1 = My_Formati(tmp / Fac, DecTot, 0)
                    End If
                    ' Cell order must match the column indexes. The date is re-parsed with CDate
                    ' so column 0 holds Date values, which lets the format string and the date
                    ' sort below apply. The rate columns 12 and 13 show the stored rates
                    ' unconverted.
                    dbg1.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(I).Item("fdate").ToString)), MyData.Rows(I).Item("ftipo").ToString, MyData.Rows(I).Item("fpedid").ToString, MyData.Rows(I).Item("fnumero").ToString, MyData.Rows(I).Item("fhora").ToString, MyData.Rows(I).Item("fcondicion").ToString, My_Formati(Tot, DecTot, 1), MyData.Rows(I).Item("fequipo").ToString, MyData.Rows(I).Item("fidvende").ToString, MyData.Rows(I).Item("fvende").ToString, MyData.Rows(I).Item("fvencimiento").ToString, My_Formati(Tco1, DecTot, 1), My_Formati(Tco2, DecTot, 1), My_Formati(Tco3, DecTot, 1))
                Next
                Found = True
            End If
            ' The connection is closed on both the success path and the failure path.
            CN_Close(CoN)
            If dbg1.RowCount > 0 Then
                ' Sorts on the Date values in column 0, newest first, before enabling export.
                dbg1.Sort(dbg1.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                CmdExport.Enabled = True
            End If
            ' Second call, now seeing the filled grid.
            SumarHistoricos()
            Return Found
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' PrintPage handler that draws one page per call. ItemsImpresos is the next grid row to print,
    ''' MaximoTotal is the last row index, and Page1 is the page number; TLImprimir_Click sets all
    ''' three before printing starts. HasMorePages tells the print engine whether to call again.
    ''' </summary>
    Private Sub ImprimeDetallesHistoricos(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TitBold As New Font("Arial", 12, FontStyle.Bold)
        Dim SubTitBold As New Font("Arial", 8, FontStyle.Bold)
        Dim vMargen As Single
        Dim hMargen As Single
        ' Shifts the drawing origin 70 units above and left of the margin bounds.
        vMargen = ev.MarginBounds.Top - 70
        hMargen = ev.MarginBounds.Left - 70
        Dim EsDerecha As New StringFormat()
        Dim EsCentradoCon As New StringFormat(StringFormatFlags.NoClip)
        Dim p1 As Double, X As Double
        EsCentradoCon.Alignment = StringAlignment.Center
        EsDerecha.Alignment = StringAlignment.Far

        Dim Facturar As New Facturacion
        ' TituloReportes draws the report heading for page Page1 and returns the next free y
        ' position, and 10 units of spacing are added after it.
        vMargen = Facturar.TituloReportes(ev, vMargen, hMargen, 0, 0, 0, Page1, 1) + 10

        Dim rect As New Rectangle(hMargen, vMargen, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DETALLES HISTORICOS DE (" & txtMomNombre.Text & ", " & txtMomCi.Text, TitBold, Brushes.Blue, rect, EsCentradoCon)
        vMargen += TitBold.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString(cmbmoving.Text & " " & date1.Text & "  -  " & date2.Text, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, vMargen)
        ' Advances by the 12-point title font height even though this line is drawn at 8 points.
        vMargen += TitBold.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString("Fecha", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 20, vMargen)
        ev.Graphics.DrawString("Tipo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 100, vMargen)
        ev.Graphics.DrawString("Pedido", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 200, vMargen)
        ev.Graphics.DrawString("N. Doc.", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 300, vMargen)
        ev.Graphics.DrawString("Hora", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 400, vMargen)
        ev.Graphics.DrawString("Condición", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 500, vMargen)
        ' Far alignment makes x=700 the right edge of the totals column, so the vendor column
        ' starts just after it, at 720.
        ev.Graphics.DrawString("Total " & LblMoneda.Text, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, vMargen, EsDerecha)
        ev.Graphics.DrawString("Vendedor", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 720, vMargen)
        vMargen += 20
        Dim FilaFont As New Font("Arial", 7, FontStyle.Regular)
        Dim FilaFont2 As New Font("Arial", 8, FontStyle.Regular)
        ' The Do...Loop draws at least one row before testing, so each page needs at least one
        ' remaining row; TLImprimir_Click refuses to print an empty grid.
        Do
            ' Each cell is cut to a fixed number of characters so it fits before the next column's
            ' x position.
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(0, ItemsImpresos).Value, 12), FilaFont, Brushes.Black, 20, vMargen)
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(1, ItemsImpresos).Value, 5), FilaFont, Brushes.Black, 100, vMargen)
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(2, ItemsImpresos).Value, 8), FilaFont, Brushes.Black, 200, vMargen)
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(3, ItemsImpresos).Value, 20), FilaFont, Brushes.Black, 300, vMargen)
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(4, ItemsImpresos).Value, 8), FilaFont, Brushes.Black, 400, vMargen)
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(5, ItemsImpresos).Value, 10), FilaFont, Brushes.Black, 500, vMargen)
            ' The total cell holds text already formatted by My_Formati; it is converted back to
            ' Double and formatted again for printing.
            p1 = dbg1.Item(6, ItemsImpresos).Value
            X = p1
            ev.Graphics.DrawString(My_Formati(X, DecTot, 1), FilaFont2, Brushes.Black, 700, vMargen, EsDerecha)
            ' Column 9 is hidden in the grid but still printed.
            ev.Graphics.DrawString(Strings.Left(dbg1.Item(9, ItemsImpresos).Value, 10), FilaFont, Brushes.Black, 720, vMargen)
            ItemsImpresos += 1
            vMargen = vMargen + SubTitBold.GetHeight(ev.Graphics)
        Loop While vMargen < ev.MarginBounds.Bottom AndAlso ItemsImpresos <= MaximoTotal
        FilaFont.Dispose()
        FilaFont2.Dispose()
        ' True once every row is printed: the totals block and footer are drawn and the job ends.
        ' Otherwise a continuation note is drawn and another page is requested.
        If Not (ItemsImpresos <= MaximoTotal) Then
            vMargen += 15
            ev.Graphics.DrawLine(Pens.Gray, 20, vMargen, 800, vMargen)
            vMargen += 5
            ev.Graphics.DrawString("Totales " & LblMoneda.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, vMargen)
            ' Each lf/lg pair is drawn as a value right-aligned at one x position and its label
            ' starting 20 units to the right.
            ev.Graphics.DrawString(lf1.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 350, vMargen, EsDerecha)
            ev.Graphics.DrawString(lg1.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 370, vMargen)
            ev.Graphics.DrawString(lf2.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 630, vMargen, EsDerecha)
            ev.Graphics.DrawString(lg2.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 650, vMargen)
            vMargen += 20
            ev.Graphics.DrawString(lf3.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 160, vMargen, EsDerecha)
            ev.Graphics.DrawString(lg3.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 180, vMargen)
            ev.Graphics.DrawString(lf4.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 350, vMargen, EsDerecha)
            ev.Graphics.DrawString(lg4.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 370, vMargen)
            ev.Graphics.DrawString(lf5.Text, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 630, vMargen, EsDerecha)
            ev.Graphics.DrawString(lg5.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 650, vMargen)

            vMargen += 20
            ev.Graphics.DrawLine(Pens.Gray, 20, vMargen, 800, vMargen)
            vMargen += 15
            ' The footer is drawn 20 units below the margin bounds, inside the page's bottom
            ' margin, wherever the totals block ended.
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, hMargen, ev.MarginBounds.Bottom + 20)
            ' Resets the row counter so any later print run starts again from the first row.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            vMargen = vMargen + SubTitBold.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", SubTitBold, Brushes.Black, hMargen, vMargen)
            vMargen = vMargen + SubTitBold.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, hMargen, ev.MarginBounds.Bottom + 20)
            ' The next call passes this new page number to TituloReportes.
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps Slrow1 on the current row; Proceder relies on it instead of reading CurrentRow itself.
    ''' </summary>
    Private Sub dbg1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbg1.Click
        If dbg1.Rows.Count < 1 Then Exit Sub
        Slrow1 = dbg1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' A double-click opens the document of the row last stored in Slrow1.
    ''' </summary>
    Private Sub dbg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbg1.DoubleClick
        If dbg1.Rows.Count < 1 Then Exit Sub
        Proceder()
    End Sub

    Private Sub dbg1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbg1.KeyPress
        If dbg1.Rows.Count < 1 Then Exit Sub
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then Proceder()
    End Sub

    Private Sub dbg1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbg1.KeyUp
        If dbg1.Rows.Count < 1 Then Exit Sub
        Slrow1 = dbg1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Chooses by the Tipo cell (column 1). It passes Pedido (column 2), N. Documento (column 3),
    ''' the type code and the date (column 0) to MostrarMyDocumento, and shows Emisiones modally
    ''' only when that call returns True. Slrow1 must be a valid row index.
    ''' </summary>
    Private Sub Proceder()
        If dbg1.Rows.Count < 1 Then Exit Sub
        If dbg1.Item(1, Slrow1).Value = "FCT" Then
            If MostrarMyDocumento(dbg1.Item(2, Slrow1).Value, dbg1.Item(3, Slrow1).Value, "FCT", dbg1.Item(0, Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Factura seleccionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf dbg1.Item(1, Slrow1).Value = "NTE" Then
            If MostrarMyDocumento(dbg1.Item(2, Slrow1).Value, dbg1.Item(3, Slrow1).Value, "NTE", dbg1.Item(0, Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Entrega selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf dbg1.Item(1, Slrow1).Value = "NCD" Then
            If MostrarMyDocumento(dbg1.Item(2, Slrow1).Value, dbg1.Item(3, Slrow1).Value, "NCD", dbg1.Item(0, Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf dbg1.Item(1, Slrow1).Value = "NDB" Then
            If MostrarMyDocumento(dbg1.Item(2, Slrow1).Value, dbg1.Item(3, Slrow1).Value, "NDB", dbg1.Item(0, Slrow1).Value, False) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            MsgBox("¡No se puede mostrar este tipo de documentos!", MsgBoxStyle.Exclamation, "Datos no encontrados")
        End If
    End Sub

    Private Sub CmdConsult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdConsult.Click
        If txtMomCi.Text = "" Then Exit Sub
        If TlSave.Enabled = True Then Exit Sub
        MsgBox("¡Modulo en desarrollo!", MsgBoxStyle.Information, "Modulo en desarrollo")
    End Sub

    Private Sub CmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExport.Click
        ' Does nothing for an empty grid or while TlSave is enabled.
        If dbg1.RowCount = 0 Then Exit Sub
        If TlSave.Enabled = True Then Exit Sub
        Dim savedialog As New SaveFileDialog
        savedialog.Title = "Exportar Informe "
        savedialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            If savedialog.ShowDialog() = DialogResult.OK Then
                ' The trailing text adds two tab-delimited lines, each beginning with five empty
                ' fields: the first holds lf1 to lf5 and the second holds lg1 to lg5. A failed
                ' export shows the message, and exceptions are swallowed by the empty Catch.
                If ExportarReporteS(dbg1, "Historico de Docuemntos (" & txtMomNombre.Text & ", " & txtMomCi.Text & ")", savedialog.FileName, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & lf1.Text & vbTab & lf2.Text & vbTab & lf3.Text & vbTab & lf4.Text & vbTab & lf5.Text & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & lg1.Text & vbTab & lg2.Text & vbTab & lg3.Text & vbTab & lg4.Text & vbTab & lg5.Text, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Printing is blocked while TlSave is enabled, when LblMomID does not evaluate to a nonzero
    ''' number, or when the grid is empty.
    ''' </summary>
    Private Sub TLImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLImprimir.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblMomID.Text) = 0 Then Exit Sub
        If dbg1.Rows.Count = 0 Then Exit Sub
        Page1 = 1
        ItemsImpresos = 0
        ' MaximoTotal is the last row index, not the row count, which matches the loop test in
        ' ImprimeDetallesHistoricos.
        MaximoTotal = dbg1.Rows.Count - 1
        ImprimirOrdenes(2)
    End Sub
    ''' <summary>
    ''' Resets the currency buttons to the base currency Mone and the two alternates Monex1 and
    ''' Monex2. An alternate is hidden when its name is empty or DevMonedaValorcambioDeCobroDBL
    ''' returns 0 for it. LblMoneda is reset to Mone, and Historico_Clientes compares it with the
    ''' requested currency.
    ''' </summary>
    Public Sub InicioKitMonedas()
        tlmonea.Text = Mone.ToString
        LblMoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then tlmoneb.Visible = False
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then tlmonec.Visible = False
        ' Currency selection stays disabled unless PvpEnOtraMOneda is set.
        If Not PvpEnOtraMOneda Then
            Tlmonsel.Enabled = False
        End If
    End Sub
End Class

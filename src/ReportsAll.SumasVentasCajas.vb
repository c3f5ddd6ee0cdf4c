' Totals the numeric columns of the Lreports.Dbh grid for two report layouts and writes the sums
' into the summary label pairs on Lreports. In each pair, lblN holds a caption and the matching
' lblpN holds the formatted amount. Both routines run in the same order: clear the summary through
' Lreports.BorrarAqui, stop if the grid has no rows, add each column into a Double array across
' all rows, then set captions and values. Cells that IsNumeric rejects, such as empty or DBNull
' cells, add nothing instead of raising an error. Captions are built from the currency names in
' Mone, Monex1 and Monex2 and the tax name in IVApais, and amounts are formatted through
' My_Formati.
Partial Public Class ReportsAll

    ''' <summary>
    ''' Sums five grid columns into fixed slots of VecT: column 7 into slot 0, 8 into 1, 9 into 2,
    ''' 18 into 4 and 19 into 5, so the other slots stay zero.
    ''' </summary>
    Private Sub SumaProductosvendidos()
        Dim VecT(18) As Double
        Dim jj As Integer
        ' BorrarAqui is called before the empty-grid exit, so an empty grid leaves the summary
        ' labels blank rather than showing the previous report's.
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        ' The loop bound uses Rows.Count while the guard above tests RowCount; for a DataGridView
        ' both give the same number of rows.
        For jj = 0 To Lreports.Dbh.Rows.Count - 1
            ' Each column is checked on its own, so a non-numeric cell is skipped only for its
            ' column and the row's other columns still count.
            If IsNumeric(Lreports.Dbh.Item(7, jj).Value) Then
                VecT(0) += CDbl(Lreports.Dbh.Item(7, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(8, jj).Value) Then
                VecT(1) += CDbl(Lreports.Dbh.Item(8, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, jj).Value) Then
                VecT(2) += CDbl(Lreports.Dbh.Item(9, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(18, jj).Value) Then
                VecT(4) += CDbl(Lreports.Dbh.Item(18, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(19, jj).Value) Then
                VecT(5) += CDbl(Lreports.Dbh.Item(19, jj).Value)
            End If
        Next
        Lreports.lbl1.Text = "Salidas Prd."
        ' lbl2 and lblp2 are both blanked, so the second label pair shows nothing in this layout.
        Lreports.lbl2.Text = ""
        Lreports.lbl3.Text = "Total Costo " & Mone.ToString
        Lreports.lbl4.Text = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl6.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl7.Text = "Total Comisiones " & Mone.ToString
        ' The first amount is formatted with arguments 3 and 0 instead of DecTot and 1, which
        ' makes it the one value here whose formatting does not depend on DecTot.
        Lreports.lblp1.Text = My_Formati(VecT(0), 3, 0)
        Lreports.lblp2.Text = ""
        ' The display order differs from the column order: lblp3 shows column 9 (slot 2), while
        ' lblp4 shows column 8 (slot 1).
        Lreports.lblp3.Text = My_Formati(VecT(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(VecT(1), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(VecT(5), DecTot, 1)
        ' The combined total is column 8 plus column 19. For example, column 8 values 100 and 50
        ' with column 19 values 16 and 8 give lblp4 150, lblp5 24 and lblp6 174.
        Lreports.lblp6.Text = My_Formati(VecT(1) + VecT(5), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(VecT(4), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Sums every grid column from 3 through 25 into VecT at index column minus 3, so column 3
    ''' lands in slot 0 and column 25 in slot 22.
    ''' </summary>
    Private Sub SumaRepTrMoney()
        Dim VecT(23) As Double
        Dim jj As Integer
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        For jj = 0 To Lreports.Dbh.Rows.Count - 1
            ' Every block adds one column independently, so a non-numeric cell contributes nothing
            ' to its own slot only and the row's other columns are still summed.
            If IsNumeric(Lreports.Dbh.Item(3, jj).Value) Then
                VecT(0) += CDbl(Lreports.Dbh.Item(3, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(4, jj).Value) Then
                VecT(1) += CDbl(Lreports.Dbh.Item(4, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(5, jj).Value) Then
                VecT(2) += CDbl(Lreports.Dbh.Item(5, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(6, jj).Value) Then
                VecT(3) += CDbl(Lreports.Dbh.Item(6, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(7, jj).Value) Then
                VecT(4) += CDbl(Lreports.Dbh.Item(7, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(8, jj).Value) Then
                VecT(5) += CDbl(Lreports.Dbh.Item(8, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, jj).Value) Then
                VecT(6) += CDbl(Lreports.Dbh.Item(9, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(10, jj).Value) Then
                VecT(7) += CDbl(Lreports.Dbh.Item(10, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(11, jj).Value) Then
                VecT(8) += CDbl(Lreports.Dbh.Item(11, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(12, jj).Value) Then
                VecT(9) += CDbl(Lreports.Dbh.Item(12, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(13, jj).Value) Then
                VecT(10) += CDbl(Lreports.Dbh.Item(13, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(14, jj).Value) Then
                VecT(11) += CDbl(Lreports.Dbh.Item(14, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(15, jj).Value) Then
                VecT(12) += CDbl(Lreports.Dbh.Item(15, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(16, jj).Value) Then
                VecT(13) += CDbl(Lreports.Dbh.Item(16, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(17, jj).Value) Then
                VecT(14) += CDbl(Lreports.Dbh.Item(17, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(18, jj).Value) Then
                VecT(15) += CDbl(Lreports.Dbh.Item(18, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(19, jj).Value) Then
                VecT(16) += CDbl(Lreports.Dbh.Item(19, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(20, jj).Value) Then
                VecT(17) += CDbl(Lreports.Dbh.Item(20, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(21, jj).Value) Then
                VecT(18) += CDbl(Lreports.Dbh.Item(21, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(22, jj).Value) Then
                VecT(19) += CDbl(Lreports.Dbh.Item(22, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(23, jj).Value) Then
                VecT(20) += CDbl(Lreports.Dbh.Item(23, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(24, jj).Value) Then
                VecT(21) += CDbl(Lreports.Dbh.Item(24, jj).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(25, jj).Value) Then
                VecT(22) += CDbl(Lreports.Dbh.Item(25, jj).Value)
            End If
        Next
        ' Captions 1 to 18 come in threes, one per currency in the order Mone, Monex1, Monex2,
        ' across six payment groups. This lines them up with grid columns 3 to 20 in that same
        ' currency order.
        Lreports.lbl1.Text = "Fondo Caja " & Mone.ToString
        Lreports.lbl2.Text = "Fondo Caja " & Monex1.ToString
        Lreports.lbl3.Text = "Fondo Caja " & Monex2.ToString
        Lreports.lbl4.Text = "Efectivo " & Mone.ToString
        Lreports.lbl5.Text = "Efectivo " & Monex1.ToString
        Lreports.lbl6.Text = "Efectivo " & Monex2.ToString
        Lreports.lbl7.Text = "T. Debito" & Mone.ToString
        Lreports.lbl8.Text = "T. Debito" & Monex1.ToString
        Lreports.lbl9.Text = "T. Debito" & Monex2.ToString
        Lreports.lbl10.Text = "T. Crédito" & Mone.ToString
        Lreports.lbl11.Text = "T. Crédito" & Monex1.ToString
        Lreports.lbl12.Text = "T. Crédito" & Monex2.ToString
        Lreports.lbl13.Text = "Transferencias " & Mone.ToString
        Lreports.lbl14.Text = "Transferencias " & Monex1.ToString
        Lreports.lbl15.Text = "Transferencias " & Monex2.ToString
        Lreports.lbl16.Text = "Pago Movil " & Mone.ToString
        Lreports.lbl17.Text = "Pago Movil " & Monex1.ToString
        Lreports.lbl18.Text = "Pago Movil " & Monex2.ToString
        ' Captions 19 to 22 carry only the Mone currency and correspond to grid columns 21 to 24.
        Lreports.lbl19.Text = "Por Cobrar " & Mone.ToString
        Lreports.lbl20.Text = "Notas de Crédito " & Mone.ToString
        Lreports.lbl21.Text = "Cheques " & Mone.ToString
        Lreports.lbl22.Text = "Retenciones " & Mone.ToString
        ' lblpN shows VecT(N-1), which is grid column N+2. For example, lblp19 shows the total of
        ' column 21.
        Lreports.lblp1.Text = My_Formati(VecT(0), DecTot, 1)
        Lreports.lblp2.Text = My_Formati(VecT(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(VecT(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(VecT(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(VecT(4), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(VecT(5), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(VecT(6), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(VecT(7), DecTot, 1)
        Lreports.lblp9.Text = My_Formati(VecT(8), DecTot, 1)
        Lreports.lblp10.Text = My_Formati(VecT(9), DecTot, 1)
        Lreports.lblp11.Text = My_Formati(VecT(10), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(VecT(11), DecTot, 1)
        Lreports.lblp13.Text = My_Formati(VecT(12), DecTot, 1)
        Lreports.lblp14.Text = My_Formati(VecT(13), DecTot, 1)
        Lreports.lblp15.Text = My_Formati(VecT(14), DecTot, 1)
        Lreports.lblp16.Text = My_Formati(VecT(15), DecTot, 1)
        Lreports.lblp17.Text = My_Formati(VecT(16), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(VecT(17), DecTot, 1)
        Lreports.lblp19.Text = My_Formati(VecT(18), DecTot, 1)
        Lreports.lblp20.Text = My_Formati(VecT(19), DecTot, 1)
        Lreports.lblp21.Text = My_Formati(VecT(20), DecTot, 1)
        ' All 22 amounts here use DecTot and 1, unlike the first amount of the product report.
        Lreports.lblp22.Text = My_Formati(VecT(21), DecTot, 1)
    End Sub

End Class

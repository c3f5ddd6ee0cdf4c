' Adds up the report grid's rows into signed totals for each column and shows them on the report's
' caption and value labels. SumaRepMoneyVitacora first clears the report. It then walks every row
' of Lreports.Dbh, reads column 22 as that row's sign, and adds or subtracts each numeric amount
' cell into a slot of a local sum array. It then writes the caption labels lbl1 to lbl22 from
' Mone, Monex1 and Monex2, and writes the formatted sums into lblp1 to lblp22 through My_Formati
' with DecTot. The sums are local, so each call recomputes them from the grid's current rows.
Partial Public Class ReportsAll

#Region "SumaRepMoneyVitacora"
    ''' <summary>
    ''' Columns 2 to 21 feed sum(0) to sum(19), two places lower. Columns 23 to 25 feed sum(20) to
    ''' sum(22), three places lower, because column 22 holds the sign and is never summed. An amount
    ''' column added to the grid needs its own block in the loop, a slot here and a label pair
    ''' below, or it is silently left out.
    ''' </summary>
    Private Sub SumaRepMoneyVitacora()
        ' Clearing happens before the empty-grid return and before the totals are written, so the
        ' labels only ever show this run's sums, or nothing.
        Lreports.BorrarAqui()
        ' With no rows the method returns right after clearing, so neither the caption labels nor
        ' the value labels are rewritten on this run.
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim r As Integer
        ' Every slot starts at zero, so a column with no numeric cells in any row reports 0 rather
        ' than being blank.
        Dim sum(23) As Double
        ' In Visual Basic the upper bound is evaluated once, when the loop starts, and every
        ' column is tested separately for each row.
        For r = 0 To Lreports.Dbh.Rows.Count - 1
            ' Only the exact text "+" counts as an addition. A "-", a blank, Nothing or any other
            ' value makes the whole row subtract. For example, if column 2 holds 100 on a "+" row
            ' and 30 on a "-" row, sum(0) ends at 70.
            Dim P As String = Lreports.Dbh.Item(22, r).Value
            ' Cells that are empty or not numeric are skipped rather than converted, so they leave
            ' the total unchanged and never reach CDbl.
            If IsNumeric(Lreports.Dbh.Item(2, r).Value) Then
                If P = "+" Then sum(0) += CDbl(Lreports.Dbh.Item(2, r).Value) Else sum(0) -= CDbl(Lreports.Dbh.Item(2, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(3, r).Value) Then
                If P = "+" Then sum(1) += CDbl(Lreports.Dbh.Item(3, r).Value) Else sum(1) -= CDbl(Lreports.Dbh.Item(3, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(4, r).Value) Then
                If P = "+" Then sum(2) += CDbl(Lreports.Dbh.Item(4, r).Value) Else sum(2) -= CDbl(Lreports.Dbh.Item(4, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(5, r).Value) Then
                If P = "+" Then sum(3) += CDbl(Lreports.Dbh.Item(5, r).Value) Else sum(3) -= CDbl(Lreports.Dbh.Item(5, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(6, r).Value) Then
                If P = "+" Then sum(4) += CDbl(Lreports.Dbh.Item(6, r).Value) Else sum(4) -= CDbl(Lreports.Dbh.Item(6, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(7, r).Value) Then
                If P = "+" Then sum(5) += CDbl(Lreports.Dbh.Item(7, r).Value) Else sum(5) -= CDbl(Lreports.Dbh.Item(7, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(8, r).Value) Then
                If P = "+" Then sum(6) += CDbl(Lreports.Dbh.Item(8, r).Value) Else sum(6) -= CDbl(Lreports.Dbh.Item(8, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, r).Value) Then
                If P = "+" Then sum(7) += CDbl(Lreports.Dbh.Item(9, r).Value) Else sum(7) -= CDbl(Lreports.Dbh.Item(9, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(10, r).Value) Then
                If P = "+" Then sum(8) += CDbl(Lreports.Dbh.Item(10, r).Value) Else sum(8) -= CDbl(Lreports.Dbh.Item(10, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(11, r).Value) Then
                If P = "+" Then sum(9) += CDbl(Lreports.Dbh.Item(11, r).Value) Else sum(9) -= CDbl(Lreports.Dbh.Item(11, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(12, r).Value) Then
                If P = "+" Then sum(10) += CDbl(Lreports.Dbh.Item(12, r).Value) Else sum(10) -= CDbl(Lreports.Dbh.Item(12, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(13, r).Value) Then
                If P = "+" Then sum(11) += CDbl(Lreports.Dbh.Item(13, r).Value) Else sum(11) -= CDbl(Lreports.Dbh.Item(13, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(14, r).Value) Then
                If P = "+" Then sum(12) += CDbl(Lreports.Dbh.Item(14, r).Value) Else sum(12) -= CDbl(Lreports.Dbh.Item(14, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(15, r).Value) Then
                If P = "+" Then sum(13) += CDbl(Lreports.Dbh.Item(15, r).Value) Else sum(13) -= CDbl(Lreports.Dbh.Item(15, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(16, r).Value) Then
                If P = "+" Then sum(14) += CDbl(Lreports.Dbh.Item(16, r).Value) Else sum(14) -= CDbl(Lreports.Dbh.Item(16, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(17, r).Value) Then
                If P = "+" Then sum(15) += CDbl(Lreports.Dbh.Item(17, r).Value) Else sum(15) -= CDbl(Lreports.Dbh.Item(17, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(18, r).Value) Then
                If P = "+" Then sum(16) += CDbl(Lreports.Dbh.Item(18, r).Value) Else sum(16) -= CDbl(Lreports.Dbh.Item(18, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(19, r).Value) Then
                If P = "+" Then sum(17) += CDbl(Lreports.Dbh.Item(19, r).Value) Else sum(17) -= CDbl(Lreports.Dbh.Item(19, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(20, r).Value) Then
                If P = "+" Then sum(18) += CDbl(Lreports.Dbh.Item(20, r).Value) Else sum(18) -= CDbl(Lreports.Dbh.Item(20, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(21, r).Value) Then
                If P = "+" Then sum(19) += CDbl(Lreports.Dbh.Item(21, r).Value) Else sum(19) -= CDbl(Lreports.Dbh.Item(21, r).Value)
            End If
            ' Column 22 is missing from this run of checks because it is the sign already read
            ' into P. That is why column 23 lands in sum(20), not sum(21).
            If IsNumeric(Lreports.Dbh.Item(23, r).Value) Then
                If P = "+" Then sum(20) += CDbl(Lreports.Dbh.Item(23, r).Value) Else sum(20) -= CDbl(Lreports.Dbh.Item(23, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(24, r).Value) Then
                If P = "+" Then sum(21) += CDbl(Lreports.Dbh.Item(24, r).Value) Else sum(21) -= CDbl(Lreports.Dbh.Item(24, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(25, r).Value) Then
                If P = "+" Then sum(22) += CDbl(Lreports.Dbh.Item(25, r).Value) Else sum(22) -= CDbl(Lreports.Dbh.Item(25, r).Value)
            End If
        Next
        ' Captions are written only after every row has been summed. The Fondo Caja, Efectivo, T.
        ' Debito and T. Credito captions each come in three, suffixed in turn with Mone, Monex1
        ' and Monex2.
        Lreports.lbl1.Text = "Fondo Caja " & Mone.ToString
        Lreports.lbl2.Text = "Fondo Caja " & Monex1.ToString
        Lreports.lbl3.Text = "Fondo Caja " & Monex2.ToString
        Lreports.lbl4.Text = "Efectivo " & Mone.ToString
        Lreports.lbl5.Text = "Efectivo " & Monex1.ToString
        Lreports.lbl6.Text = "Efectivo " & Monex2.ToString
        Lreports.lbl7.Text = "T. Debito " & Mone.ToString
        Lreports.lbl8.Text = "T. Debito " & Monex1.ToString
        Lreports.lbl9.Text = "T. Debito " & Monex2.ToString
        Lreports.lbl10.Text = "T. Credito " & Mone.ToString
        Lreports.lbl11.Text = "T. Credito " & Monex1.ToString
        Lreports.lbl12.Text = "T. Credito " & Monex2.ToString
        Lreports.lbl13.Text = "Transferencias " & Mone.ToString
        Lreports.lbl14.Text = "Transferencias " & Monex1.ToString
        Lreports.lbl15.Text = "Transferencias " & Monex2.ToString
        Lreports.lbl16.Text = "Por Cobrar " & Mone.ToString
        ' From Por Cobrar through Retenciones there is one caption per kind, with only the Mone
        ' suffix. Pago Movil then returns to three.
        Lreports.lbl17.Text = "Notas de Crédito " & Mone.ToString
        Lreports.lbl18.Text = "Cheques " & Mone.ToString
        Lreports.lbl19.Text = "Retenciones " & Mone.ToString
        Lreports.lbl20.Text = "Pago Movil " & Mone.ToString
        Lreports.lbl21.Text = "Pago Movil " & Monex1.ToString
        Lreports.lbl22.Text = "Pago Movil " & Monex2.ToString

        ' lblp1 to lblp19 show sum(N - 1) beside caption lblN. sum(19) ("No definido") has no
        ' caption, so the Pago Movil labels lblp20 to lblp22 show sum(20) to sum(22).
        Lreports.lblp1.Text = My_Formati(sum(0), DecTot, 1)
        ' Every value label goes through the same My_Formati call with DecTot and 1, so all totals
        ' on the report share one format.
        Lreports.lblp2.Text = My_Formati(sum(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(sum(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(sum(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(sum(4), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(sum(5), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(sum(6), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(sum(7), DecTot, 1)
        Lreports.lblp9.Text = My_Formati(sum(8), DecTot, 1)
        Lreports.lblp10.Text = My_Formati(sum(9), DecTot, 1)
        Lreports.lblp11.Text = My_Formati(sum(10), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(sum(11), DecTot, 1)
        Lreports.lblp13.Text = My_Formati(sum(12), DecTot, 1)
        Lreports.lblp14.Text = My_Formati(sum(13), DecTot, 1)
        Lreports.lblp15.Text = My_Formati(sum(14), DecTot, 1)
        Lreports.lblp16.Text = My_Formati(sum(15), DecTot, 1)
        Lreports.lblp17.Text = My_Formati(sum(16), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(sum(17), DecTot, 1)
        Lreports.lblp19.Text = My_Formati(sum(18), DecTot, 1)
        Lreports.lblp20.Text = My_Formati(sum(20), DecTot, 1)
        Lreports.lblp21.Text = My_Formati(sum(21), DecTot, 1)
        Lreports.lblp22.Text = My_Formati(sum(22), DecTot, 1)
    End Sub
#End Region

End Class

' Each routine totals fixed columns of the grid Lreports.Dbh and writes captions into the lbl
' labels and results into the matching lblp labels. All of them follow the same order: BorrarAqui,
' an early exit when the grid has no rows, one pass that adds up values in a local Double array,
' then captions built from Mone or IVApais and values formatted with My_Formati and DecTot. Column
' positions are hard-coded per report, so the grid's layout must match the routine that totals it.
' Suma_AlumnosTodos also writes back into the grid while it counts.
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll


    ''' <summary>
    ''' Totals column 7 (document amount) and column 8 (IGTF base), with NCD rows counted as
    ''' negatives; Nmoneda only labels the captions.
    ''' </summary>
    Private Sub Suma_DIGTF(Nmoneda As String)
        ' BorrarAqui runs before the empty-grid exit, so no label keeps what it showed before.
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim s, r As Double
        Dim I As Integer
        Dim Mdo(3) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            s = 0
            r = 0
            If IsNumeric(Lreports.Dbh(7, I).Value) Then s = Lreports.Dbh(7, I).Value
            If IsNumeric(Lreports.Dbh(8, I).Value) Then r = Lreports.Dbh(8, I).Value
            ' A column 2 value of "NCD" makes both amounts subtract: 100 becomes -100, while a
            ' value that is already negative stays as it is, so it is never turned positive.
            If Lreports.Dbh(2, I).Value = "NCD" Then
                If s > 0 Then s = -s
                If r > 0 Then r = -r
            End If
            Mdo(0) += s
            Mdo(1) += r
        Next
        Lreports.lbl1.Text = "Nro. Operaciones"
        Lreports.lbl3.Text = "Total Documentos " & Nmoneda
        Lreports.lbl4.Text = "Total Base Imp. IGTF " & Nmoneda
        Lreports.lbl5.Text = "Total IGTF " & Nmoneda

        Lreports.lblp1.Text = I
        Lreports.lblp3.Text = My_Formati(Mdo(0), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Mdo(1), DecTot, 1)
        ' The IGTF figure is 3% of the base total and not a column sum: a base of 1000 shows 30.
        Lreports.lblp5.Text = My_Formati(Mdo(1) * 0.03, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Splits the rows by the sign in column 5: "+" counts as an entry, and any other value counts
    ''' as an exit. Column 2 holds the currency amount and column 4 holds its converted amount.
    ''' </summary>
    Private Sub Suma_Especial()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim s, r As Double
        Dim I As Integer
        Dim Mdo(7) As Double
        Dim promJ As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            s = 0
            r = 0
            If IsNumeric(Lreports.Dbh(2, I).Value) Then s = Lreports.Dbh(2, I).Value
            If IsNumeric(Lreports.Dbh(4, I).Value) Then r = Lreports.Dbh(4, I).Value
            ' Slots 0 to 2 collect the entry amount, the converted amount and the count, and slots
            ' 3 to 5 do the same for exits.
            If Lreports.Dbh(5, I).Value = "+" Then
                Mdo(0) += s
                Mdo(1) += r
                Mdo(2) += 1
            Else
                Mdo(3) += s
                Mdo(4) += r
                Mdo(5) += 1
            End If
        Next

        Lreports.lbl1.Text = "Ingresos"
        Lreports.lbl2.Text = "Total Moneda Entradas "
        Lreports.lbl3.Text = "Total al Cambio " & Mone.ToString
        Lreports.lbl4.Text = "Cambio Promedio " & Mone.ToString
        Lreports.lbl6.Text = "Egresos"
        Lreports.lbl7.Text = "Total Moneda Salidas"
        Lreports.lbl8.Text = "Total al Cambio " & Mone.ToString
        Lreports.lbl9.Text = "Cambio Promedio " & Mone.ToString
        Lreports.lbl10.Text = "Operaciones"
        Lreports.lbl11.Text = "Total Moneda Sumado "
        Lreports.lbl12.Text = "Total al Cambio " & Mone.ToString
        Lreports.lbl13.Text = "Cambio Promedio " & Mone.ToString


        ' The counts are Doubles, so they are turned into text without My_Formati.
        Lreports.lblp1.Text = (Mdo(2))
        Lreports.lblp2.Text = My_Formati(Mdo(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati((Mdo(1)), DecTot, 1)
        ' The average rate is the converted total divided by the currency total, so each rate is
        ' weighted by its amount: 200 entered and 7000 converted gives 35. A zero currency total
        ' shows 0.
        promJ = If(Mdo(0) <> 0, Mdo(1) / Mdo(0), 0)
        Lreports.lblp4.Text = My_Formati(promJ, DecTot, 1)

        Lreports.lblp6.Text = (Mdo(5))
        Lreports.lblp7.Text = My_Formati(Mdo(3), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(Mdo(4), DecTot, 1)
        promJ = If(Mdo(3) <> 0, Mdo(4) / Mdo(3), 0)
        Lreports.lblp9.Text = My_Formati(promJ, DecTot, 1)

        ' The operation count adds entries and exits, but the money figures below are net, entries
        ' minus exits.
        Lreports.lblp10.Text = (Mdo(2) + Mdo(5))
        Lreports.lblp11.Text = My_Formati(Mdo(0) - Mdo(3), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(Mdo(1) - Mdo(4), DecTot, 1)
        promJ = (Mdo(1) - Mdo(4)) / (Mdo(0) - Mdo(3))
        Lreports.lblp13.Text = My_Formati(promJ, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Column 4 holds units, column 5 cost without tax, column 6 total, and column 7 tax. Only
    ''' column 7 may be blank or non-numeric.
    ''' </summary>
    Private Sub sumaInformeServicios()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim Mdo(18) As Double
        Dim I As Integer
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            ' CDbl runs without an IsNumeric check on columns 4 to 6, so every row must hold a
            ' number in these columns.
            Mdo(0) += CDbl(Lreports.Dbh(4, I).Value)
            Mdo(1) += CDbl(Lreports.Dbh(5, I).Value)
            Mdo(2) += CDbl(Lreports.Dbh(6, I).Value)
            If IsNumeric(Lreports.Dbh(7, I).Value) Then
                Mdo(3) += CDbl(Lreports.Dbh(7, I).Value)
            End If
        Next
        Lreports.lbl1.Text = "Salidas Uni."
        Lreports.lbl2.Text = "Costo Salidas Sin/" & IVApais.ToString & Mone.ToString
        Lreports.lbl3.Text = "Total Salidas " & Mone.ToString
        Lreports.lbl4.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString

        ' Units use a fixed 3 as the second argument to My_Formati and 0 as the third, unlike the
        ' money figures, which use DecTot and 1.
        Lreports.lblp1.Text = My_Formati(Mdo(0), 3, 0)
        Lreports.lblp2.Text = My_Formati(Mdo(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Mdo(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Mdo(3), DecTot, 1)
        ' The final figure is the total plus the tax: 100 plus 16 shows 116.
        Lreports.lblp5.Text = My_Formati(Mdo(2) + Mdo(3), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Adds the quantity in column 2 and the amount in column 6, skipping cells that are not
    ''' numeric.
    ''' </summary>
    Private Sub SumaInformeRemovidosVenta()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Mdo(18) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh(2, I).Value) Then
                Mdo(0) += CDbl(Lreports.Dbh(2, I).Value)
            End If
            If IsNumeric(Lreports.Dbh(6, I).Value) Then
                Mdo(1) += CDbl(Lreports.Dbh(6, I).Value)
            End If
        Next
        Lreports.lbl1.Text = "Cantidades"
        Lreports.lbl2.Text = "Total " & Mone.ToString
        Lreports.lblp1.Text = My_Formati(Mdo(0), 3, 0)
        Lreports.lblp2.Text = My_Formati(Mdo(1), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Column 7 decides the group: Val reads its leading number, so "1" goes to the returned slots
    ''' 3 to 5, and anything else, including an empty cell, which gives 0, goes to the outgoing
    ''' slots 0 to 2.
    ''' </summary>
    Private Sub SumaServiciosCTRLS()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Mdo(7) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            If Val(Lreports.Dbh(7, I).Value) = 1 Then
                If IsNumeric(Lreports.Dbh(4, I).Value) Then
                    Mdo(3) += CDbl(Lreports.Dbh(4, I).Value)
                End If
                If IsNumeric(Lreports.Dbh(5, I).Value) Then
                    Mdo(4) += CDbl(Lreports.Dbh(5, I).Value)
                End If
                If IsNumeric(Lreports.Dbh(6, I).Value) Then
                    Mdo(5) += CDbl(Lreports.Dbh(6, I).Value)
                End If
            Else
                If IsNumeric(Lreports.Dbh(4, I).Value) Then
                    Mdo(0) += CDbl(Lreports.Dbh(4, I).Value)
                End If
                If IsNumeric(Lreports.Dbh(5, I).Value) Then
                    Mdo(1) += CDbl(Lreports.Dbh(5, I).Value)
                End If
                If IsNumeric(Lreports.Dbh(6, I).Value) Then
                    Mdo(2) += CDbl(Lreports.Dbh(6, I).Value)
                End If
            End If

        Next
        Lreports.lbl1.Text = "Salidas"
        Lreports.lbl2.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl3.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        ' Label slot 4 is set to blank so it leaves a gap between the outgoing and returned
        ' blocks.
        Lreports.lbl4.Text = ""
        Lreports.lbl5.Text = "Devuelto"
        Lreports.lbl6.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl7.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl16.Text = "Tot. Salidas"
        Lreports.lbl17.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl18.Text = "Total " & IVApais.ToString & " " & Mone.ToString

        Lreports.lblp1.Text = My_Formati(Mdo(0), 3, 1)
        Lreports.lblp2.Text = My_Formati(Mdo(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Mdo(2), DecTot, 1)
        Lreports.lblp4.Text = ""
        Lreports.lblp5.Text = My_Formati(Mdo(3), 3, 1)
        Lreports.lblp6.Text = My_Formati(Mdo(4), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(Mdo(5), DecTot, 1)
        ' The net lines subtract returned from outgoing: 10 units out and 3 returned shows 7.
        Lreports.lblp16.Text = My_Formati(Mdo(0) - Mdo(3), 3, 1)
        Lreports.lblp17.Text = My_Formati(Mdo(1) - Mdo(4), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(Mdo(2) - Mdo(5), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Counts one row per student and adds debt (column 8), paid (column 9) and pending (column
    ''' 10). Pending is read from its column and is not worked out from the other two.
    ''' </summary>
    Private Sub Suma_Report_deudasPerio()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Msuma(18) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            Msuma(0) += 1
            If IsNumeric(Lreports.Dbh(8, I).Value) Then
                Msuma(1) += CDbl(Lreports.Dbh(8, I).Value)
            End If
            If IsNumeric(Lreports.Dbh(9, I).Value) Then
                Msuma(2) += CDbl(Lreports.Dbh(9, I).Value)
            End If
            If IsNumeric(Lreports.Dbh(10, I).Value) Then
                Msuma(3) += CDbl(Lreports.Dbh(10, I).Value)
            End If
        Next
        Lreports.lbl1.Text = "Alumnos"
        Lreports.lbl2.Text = "Total Deuda " & Mone.ToString
        Lreports.lbl3.Text = "Total Pagado " & Mone.ToString
        Lreports.lbl4.Text = "Total Pendiente " & Mone.ToString

        Lreports.lblp1.Text = Msuma(0)
        Lreports.lblp2.Text = My_Formati(Msuma(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Msuma(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Msuma(3), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Counts the rows and adds column 4.
    ''' </summary>
    Private Sub Suma_Report_Reservas()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Msuma(2) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            Msuma(0) += 1
            If IsNumeric(Lreports.Dbh(4, I).Value) Then
                Msuma(1) += CDbl(Lreports.Dbh(4, I).Value)
            End If
        Next
        Lreports.lbl1.Text = "Reservas"
        Lreports.lbl2.Text = "Total Reservas " & Mone.ToString

        Lreports.lblp1.Text = (Msuma(0))
        ' The sum goes straight into the label without My_Formati, so it keeps the default Double
        ' text with no fixed decimals.
        Lreports.lblp2.Text = (Msuma(1))

    End Sub
    ''' <summary>
    ''' Uses the same captions as Suma_Report_deudasPerio but reads columns 30 to 32, so the grid
    ''' needs at least 33 columns.
    ''' </summary>
    Private Sub Suma_Report_PagosPerio()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Msuma(5) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            Msuma(0) += 1
            If IsNumeric(Lreports.Dbh(30, I).Value) Then
                Msuma(1) += CDbl(Lreports.Dbh(30, I).Value)
            End If
            If IsNumeric(Lreports.Dbh(31, I).Value) Then
                Msuma(2) += CDbl(Lreports.Dbh(31, I).Value)
            End If
            If IsNumeric(Lreports.Dbh(32, I).Value) Then
                Msuma(3) += CDbl(Lreports.Dbh(32, I).Value)
            End If
        Next

        Lreports.lbl1.Text = "Alumnos"
        Lreports.lbl2.Text = "Total Deuda " & Mone.ToString
        Lreports.lbl3.Text = "Total Pagado " & Mone.ToString
        Lreports.lbl4.Text = "Total Pendiente " & Mone.ToString

        Lreports.lblp1.Text = Msuma(0)
        Lreports.lblp2.Text = My_Formati(Msuma(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Msuma(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Msuma(3), DecTot, 1)
    End Sub
    Private Sub Suma_AlumnosTodos()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim I As Integer, Msuma(2) As Double
        For I = 0 To Lreports.Dbh.Rows.Count - 1
            Msuma(0) += 1
            ' When column 9 is empty and column 10 is not, column 9 is filled in the grid itself
            ' from GetRepresentantes, using column 10. Rows that already have column 9 set make no
            ' lookup.
            If Lreports.Dbh(9, I).Value = "" And Lreports.Dbh(10, I).Value <> "" Then
                Lreports.Dbh(9, I).Value = GetRepresentantes(Lreports.Dbh(10, I).Value)
            End If
            ' Only column 11, the balance in favour, is added, and non-numeric cells are skipped.
            If IsNumeric(Lreports.Dbh(11, I).Value) Then
                Msuma(1) += CDbl(Lreports.Dbh(11, I).Value)
            End If
        Next

        Lreports.lbl1.Text = "Alumnos"
        Lreports.lbl2.Text = "T. Saldo a Favor " & Mone.ToString
        Lreports.lblp1.Text = (Msuma(0))
        Lreports.lblp2.Text = My_Formati(Msuma(1), DecTot, 1)
    End Sub

End Class

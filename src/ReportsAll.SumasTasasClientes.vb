' These routines total columns of the grid Lreports.Dbh and write each result into Lreports as a
' caption label lblN paired with a value label lblpN. Every routine calls Lreports.BorrarAqui()
' before checking for rows, so that call runs even on an empty grid, and then returns at once if
' there are no rows. Each loop adds a cell only when IsNumeric accepts it, so blank or text cells
' add nothing but the row still counts in Num. Values are formatted by My_Formati, and captions
' name currencies from Mone, Monex1, Monex2 or the caller.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing

Partial Public Class ReportsAll


    ''' <summary>
    ''' Adds up ten columns in pairs (3 and 4, 6 and 7, 9 and 10, 12 and 13, 15 and 16) into
    ''' SumArray(0) to SumArray(9), then shows each sum divided by the row count as an average.
    ''' </summary>
    Private Sub SumaRepTasasChangue()

        Lreports.BorrarAqui()
        ' Returning here keeps Num from staying 0, which would make every average below a division
        ' by zero.
        If Lreports.Dbh.RowCount = 0 Then Exit Sub


        Dim Num As Integer

        ' The array has 13 slots (0 to 12), but only indices 0 to 9 are filled and read.
        Dim SumArray(12) As Double

        ' When a VB For loop finishes, its counter is left one past the last value, so Num ends
        ' equal to the row count; with 4 rows the loop runs 0 to 3 and Num ends at 4, which is why
        ' Num is used as the count and the divisor below.
        For Num = 0 To Lreports.Dbh.Rows.Count - 1
            ' A cell that fails IsNumeric is skipped but its row still counts in Num, so the
            ' average is over all rows: values 10, blank and 20 give 30 / 3 = 10, not 15.
            If IsNumeric(Lreports.Dbh.Item(3, Num).Value) Then
                SumArray(0) += Lreports.Dbh.Item(3, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(4, Num).Value) Then
                SumArray(1) += Lreports.Dbh.Item(4, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(6, Num).Value) Then
                SumArray(2) += Lreports.Dbh.Item(6, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(7, Num).Value) Then
                SumArray(3) += Lreports.Dbh.Item(7, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(9, Num).Value) Then
                SumArray(4) += Lreports.Dbh.Item(9, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(10, Num).Value) Then
                SumArray(5) += Lreports.Dbh.Item(10, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(12, Num).Value) Then
                SumArray(6) += Lreports.Dbh.Item(12, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(13, Num).Value) Then
                SumArray(7) += Lreports.Dbh.Item(13, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(15, Num).Value) Then
                SumArray(8) += Lreports.Dbh.Item(15, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(16, Num).Value) Then
                SumArray(9) += Lreports.Dbh.Item(16, Num).Value
            End If

        Next
        Lreports.lbl1.Text = "Cambios efectuados "

        Lreports.lbl3.Text = "Promedio Moneda A (1) " & Mone.ToString
        Lreports.lbl4.Text = "Promedio Moneda A (2) " & Mone.ToString
        Lreports.lbl5.Text = "Promedio Moneda B (1) " & Mone.ToString
        Lreports.lbl6.Text = "Promedio Moneda B (2) " & Mone.ToString
        Lreports.lbl7.Text = "Promedio Moneda C (1) " & Mone.ToString
        Lreports.lbl8.Text = "Promedio Moneda C (2) " & Mone.ToString
        Lreports.lbl9.Text = "Promedio Moneda D (1) " & Mone.ToString
        Lreports.lbl10.Text = "Promedio Moneda D (2) " & Mone.ToString
        Lreports.lbl11.Text = "Promedio Moneda E (1) " & Mone.ToString
        Lreports.lbl12.Text = "Promedio Moneda E (2) " & Mone.ToString
        ' Num here is the total number of rows, shown as the count of exchanges.
        Lreports.lblp1.Text = Num
        Lreports.lblp3.Text = My_Formati(SumArray(0) / Num, DecTot, 1)
        Lreports.lblp4.Text = My_Formati(SumArray(1) / Num, DecTot, 1)
        Lreports.lblp5.Text = My_Formati(SumArray(2) / Num, DecTot, 1)
        Lreports.lblp6.Text = My_Formati(SumArray(3) / Num, DecTot, 1)
        Lreports.lblp7.Text = My_Formati(SumArray(4) / Num, DecTot, 1)
        Lreports.lblp8.Text = My_Formati(SumArray(5) / Num, DecTot, 1)
        Lreports.lblp9.Text = My_Formati(SumArray(6) / Num, DecTot, 1)
        Lreports.lblp10.Text = My_Formati(SumArray(7) / Num, DecTot, 1)
        Lreports.lblp11.Text = My_Formati(SumArray(8) / Num, DecTot, 1)
        Lreports.lblp12.Text = My_Formati(SumArray(9) / Num, DecTot, 1)

    End Sub

    ''' <summary>
    ''' Totals columns 7, 9 and 11 as plain sums rather than averages; only SumArray(0) to
    ''' SumArray(2) of the eleven slots are used.
    ''' </summary>
    Private Sub Suma_DctsGral()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub


        Dim Num As Integer

        Dim SumArray(10) As Double
        For Num = 0 To Lreports.Dbh.Rows.Count - 1

            If IsNumeric(Lreports.Dbh.Item(7, Num).Value) Then
                SumArray(0) += Lreports.Dbh.Item(7, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(9, Num).Value) Then
                SumArray(1) += Lreports.Dbh.Item(9, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(11, Num).Value) Then
                SumArray(2) += Lreports.Dbh.Item(11, Num).Value
            End If

        Next
        Lreports.lbl1.Text = "Documentos."
        Lreports.lbl2.Text = "Total Docs -Dcto+Rec " & Mone.ToString
        Lreports.lbl3.Text = "Total Descuentos " & Mone.ToString
        Lreports.lbl4.Text = "Total Recargos " & Mone.ToString
        ' After the loop Num equals the row count, as in the routine above.
        Lreports.lblp1.Text = Num
        Lreports.lblp2.Text = My_Formati(SumArray(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(SumArray(1), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(SumArray(2), DecTot, 1)

    End Sub

    ''' <summary>
    ''' Splits rows into income and expense by column 2, then splits each side again by the currency
    ''' name in column 8's companion column 7, and separately totals column 10 for each side.
    ''' </summary>
    Private Sub SumaRepPayListUser()
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        Dim IngresosDS As Double = 0
        Dim EgresosDS As Double = 0

        Dim IngresosMx1 As Double = 0
        Dim EgresosMx1 As Double = 0

        Dim IngresosMx2 As Double = 0
        Dim EgresosMx2 As Double = 0



        Dim Num As Integer

        ' Counters are Double, so they go through My_Formati with DecTot decimals like the money
        ' values.
        Dim ContadorIngresos, ContadorEgresos As Double

        Dim TotalIng1 As Double = 0
        Dim TotalEgre1 As Double = 0

        For Num = 0 To Lreports.Dbh.Rows.Count - 1
            Dim Op As String = Lreports.Dbh.Item(2, Num).Value
            ' cam is reset to 0 for every row, so a non-numeric amount in column 8 adds nothing
            ' while the row is still counted.
            Dim cam As Double = 0
            Dim OpMoney As String = Lreports.Dbh.Item(7, Num).Value
            If IsNumeric(Lreports.Dbh.Item(8, Num).Value) Then
                cam = Lreports.Dbh.Item(8, Num).Value
            End If
            ' Only the exact text "Ingreso" counts as income; any other value in column 2 goes to
            ' the expense branch.
            If Op = "Ingreso" Then

                ' Monex1 is compared first, so if Monex1 and Monex2 had the same text, the Monex2
                ' bucket would never be reached; a name matching neither goes to the main-currency
                ' bucket. Example: an "Ingreso" row with Monex2's name and amount 50 adds 50 to
                ' IngresosMx2 and 1 to ContadorIngresos.
                If OpMoney = Monex1.ToString Then
                    IngresosMx1 += cam
                ElseIf OpMoney = Monex2.ToString Then
                    IngresosMx2 += cam
                Else
                    IngresosDS += cam
                End If
                ContadorIngresos += 1
                ' Column 10 is summed whatever the row's currency, and is shown below as a total
                ' in Mone.
                If IsNumeric(Lreports.Dbh.Item(10, Num).Value) Then
                    TotalIng1 += Lreports.Dbh.Item(10, Num).Value
                End If


            Else
                ' Same currency split as the income branch, applied to every row whose column 2 is
                ' not "Ingreso".
                If OpMoney = Monex1.ToString Then
                    EgresosMx1 += cam
                ElseIf OpMoney = Monex2.ToString Then
                    EgresosMx2 += cam
                Else
                    EgresosDS += cam
                End If

                ContadorEgresos += 1
                If IsNumeric(Lreports.Dbh.Item(10, Num).Value) Then
                    TotalEgre1 += Lreports.Dbh.Item(10, Num).Value
                End If

            End If

        Next
        ' Only label pairs 1 to 8, 10 and 11 are set; pair 9 is left as BorrarAqui leaves it.
        Lreports.lbl1.Text = "Ingresos"
        Lreports.lbl2.Text = "Egresos"
        Lreports.lbl3.Text = "Ingresos en " & Mone.ToString
        Lreports.lbl4.Text = "Ingresos en " & Monex1.ToString
        Lreports.lbl5.Text = "Ingresos en  " & Monex2.ToString
        Lreports.lbl6.Text = "Egresos en " & Mone.ToString
        Lreports.lbl7.Text = "Egresos en " & Monex1.ToString
        Lreports.lbl8.Text = "Egresos en  " & Monex2.ToString
        Lreports.lbl10.Text = "Total de Ingresos en " & Mone.ToString
        Lreports.lbl11.Text = "Total de Egresos en " & Mone.ToString


        Lreports.lblp1.Text = My_Formati(ContadorIngresos, DecTot, 1)
        Lreports.lblp2.Text = My_Formati(ContadorEgresos, DecTot, 1)
        Lreports.lblp3.Text = My_Formati(IngresosDS, DecTot, 1)
        Lreports.lblp4.Text = My_Formati(IngresosMx1, DecTot, 1)
        Lreports.lblp5.Text = My_Formati(IngresosMx2, DecTot, 1)
        Lreports.lblp6.Text = My_Formati(EgresosDS, DecTot, 1)
        Lreports.lblp7.Text = My_Formati(EgresosMx1, DecTot, 1)
        Lreports.lblp8.Text = My_Formati(EgresosMx2, DecTot, 1)

        Lreports.lblp10.Text = My_Formati(TotalIng1, DecTot, 1)
        Lreports.lblp11.Text = My_Formati(TotalEgre1, DecTot, 1)

    End Sub

    ''' <summary>
    ''' Sums client balance (column 5) and debt (column 6) in the main currency, then shows each
    ''' one converted into the secondary currencies.
    ''' </summary>
    Private Sub SumaRepClientesAll()
        ' Only SumArray(0) (column 5) and SumArray(2) (column 6) are filled; slots 1, 3 and 4 are
        ' unused.
        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        Dim Num As Integer

        Dim SumArray(4) As Double
        For Num = 0 To Lreports.Dbh.Rows.Count - 1

            If IsNumeric(Lreports.Dbh.Item(5, Num).Value) Then
                SumArray(0) += Lreports.Dbh.Item(5, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(6, Num).Value) Then
                SumArray(2) += Lreports.Dbh.Item(6, Num).Value
            End If

        Next
        Lreports.lbl1.Text = "Total Saldo a Favor " & Mone.ToString
        ' Secondary-currency captions and values are written only when that currency's name is not
        ' empty, so for an unset Monex2 its label pair stays untouched.
        If Monex1.ToString <> "" Then Lreports.lbl2.Text = "Total Saldo a Favor " & Monex1.ToString
        If Monex2.ToString <> "" Then Lreports.lbl3.Text = "Total Saldo a Favor " & Monex2.ToString


        Lreports.lbl7.Text = "Total Deuda " & Mone.ToString
        If Monex1.ToString <> "" Then Lreports.lbl8.Text = "Total Deuda " & Monex1.ToString
        If Monex2.ToString <> "" Then Lreports.lbl9.Text = "Total Deuda " & Monex2.ToString

        Lreports.lblp1.Text = My_Formati(SumArray(0), DecTot, 1)
        ' The secondary figures are not taken from separate columns; they are the main-currency
        ' total passed to PriceInDifMoneyDownS together with the rate returned by
        ' DevMonedaValorcambioDeCobroDBL for that currency name.
        If Monex1.ToString <> "" Then Lreports.lblp2.Text = My_Formati(PriceInDifMoneyDownS(SumArray(0), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        If Monex2.ToString <> "" Then Lreports.lblp3.Text = My_Formati(PriceInDifMoneyDownS(SumArray(0), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1)


        Lreports.lblp7.Text = My_Formati(SumArray(2), DecTot, 1)
        If Monex1.ToString <> "" Then Lreports.lblp8.Text = My_Formati(PriceInDifMoneyDownS(SumArray(2), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        If Monex2.ToString <> "" Then Lreports.lblp9.Text = My_Formati(PriceInDifMoneyDownS(SumArray(2), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1)

    End Sub

    ''' <summary>
    ''' Totals columns 3, 8, 10, 11, 13 and 14 into SumArray(0) to SumArray(5); Nmoneda is the
    ''' currency name the caller wants shown in the captions.
    ''' </summary>
    Friend Sub Suma_Inf_ProdVendidosEnRangoX2(ByVal Nmoneda As String)

        Lreports.BorrarAqui()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        Dim Num As Integer

        Dim SumArray(8) As Double

        Dim total As Double = 0
        Dim Dctoi As Double = 0
        Dim Igvi As Double = 0
        Dim Total2 As Double = 0
        Dim Dig As Double = 0


        For Num = 0 To Lreports.Dbh.Rows.Count - 1

            ' Column 3 holds the quantities, which are formatted below with a fixed 3 decimals
            ' instead of DecTot.
            If IsNumeric(Lreports.Dbh.Item(3, Num).Value) Then SumArray(0) += Lreports.Dbh.Item(3, Num).Value

            If IsNumeric(Lreports.Dbh.Item(8, Num).Value) Then
                SumArray(1) += Lreports.Dbh.Item(8, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(10, Num).Value) Then
                SumArray(2) += Lreports.Dbh.Item(10, Num).Value
            End If

            If IsNumeric(Lreports.Dbh.Item(11, Num).Value) Then
                SumArray(3) += Lreports.Dbh.Item(11, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(13, Num).Value) Then
                SumArray(4) += Lreports.Dbh.Item(13, Num).Value
            End If


            If IsNumeric(Lreports.Dbh.Item(14, Num).Value) Then
                SumArray(5) += Lreports.Dbh.Item(14, Num).Value
            End If

        Next
        Lreports.lbl1.Text = "T. Cantidades"
        Lreports.lbl2.Text = "Sub Total " & Nmoneda
        Lreports.lbl3.Text = "Dcto Global " & Nmoneda
        Lreports.lbl4.Text = "Sub Total - Dcto Global " & Nmoneda
        ' The tax captions use IVApais as their text, so the tax name comes from that value rather
        ' than a fixed word.
        Lreports.lbl5.Text = IVApais.ToString & " " & Nmoneda
        Lreports.lbl6.Text = "Total General + " & IVApais.ToString & " " & Nmoneda

        ' If any My_Formati call throws, the exception is caught and discarded: the labels already
        ' written keep their text and the rest stay as BorrarAqui left them, with no error
        ' reaching the caller.
        Try

            Lreports.lblp1.Text = My_Formati(SumArray(0), 3, 1)
            Lreports.lblp2.Text = My_Formati(SumArray(1), DecTot, 1)
            Lreports.lblp3.Text = My_Formati(SumArray(2), DecTot, 1)
            Lreports.lblp4.Text = My_Formati(SumArray(3), DecTot, 1)
            Lreports.lblp5.Text = My_Formati(SumArray(4), DecTot, 1)
            Lreports.lblp6.Text = My_Formati(SumArray(5), DecTot, 1)

        Catch ex As Exception


        End Try

    End Sub

End Class

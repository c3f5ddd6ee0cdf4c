' Builds a monthly management summary in the three-column grid Lreports.Dbh for the month of a
' given date. It drives two other forms: it sets RventasNew's controls and calls CargarRepDocs,
' then copies that form's row count and its nonzero title/value label pairs. Next it runs Libros's
' criterion, display and execution steps and copies its sales-book and purchase-book labels into
' two more sections. Both forms are closed and disposed once their labels are read. The function
' returns True when every row is written and False on a non-date input or any exception.
Partial Public Class ReportsAll

    ''' <summary>
    ''' The string must pass IsDate and CDate. It is also passed whole to Libros's date pickers,
    ''' while RventasNew gets a reformatted copy.
    ''' </summary>
    Public Function Inf_PreparaGerenAdmin(ByVal idate As String) As Boolean
        ' Rejecting here returns before BorrarAqui or any grid change, so a bad input leaves
        ' Lreports as it was.
        If Not IsDate(idate) Then Return False
        Dim mifecha As Date = CDate(idate)
        Lreports.BorrarAqui()

        ' Columns are rebuilt on each call, and rows are filled by position: description, value,
        ' percentage. Rows given only two values leave the percentage cell empty.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(CStr(0), "Descripción")
        Lreports.Dbh.Columns.Add(CStr(1), "Valor " & Mone.ToString)
        Lreports.Dbh.Columns.Add(CStr(2), "Porcentaje")

        Lreports.Dbh.Columns(0).Width = 300
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Lreports.Dbh.Rows.Clear()

        Try
            ' Both bounds are the same day, zero-padded as day/month/year. For example, 5 March
            ' 2024 gives "05/03/2024" for each. CDate later reads these strings back under the
            ' current culture.
            Dim midate1 As String = Format(mifecha.Day, "00") & "/" & Format(mifecha.Month, "00") & "/" & mifecha.Year
            Dim midate2 As String = Format(mifecha.Day, "00") & "/" & Format(mifecha.Month, "00") & "/" & mifecha.Year

            ' For the same date the title reads "Reporte de Ventas del mes 03-2024".
            RventasNew.Text = "Reporte de Ventas del mes " & Format(mifecha.Month, "00") & "-" & mifecha.Year

            RventasNew.CmbMoving.Enabled = False
            ' InicioReporte runs before the combo, criterion label and dates are set. This order
            ' makes the values written below the ones in place when CargarRepDocs is called.
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Text = "MES"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = CDate(midate1)
            RventasNew.Date2.Value = CDate(midate2)

            ' The arguments are taken from the controls just set. If this returns False, the
            ' OPERACIONES section is skipped and RventasNew is not closed here, but the Libros
            ' sections below still run.
            If RventasNew.CargarRepDocs("Todos", "", midate1, midate2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then

                Lreports.Dbh.Rows.Add("OPERACIONES", "", "")
                ' The operation count is the number of rows in RventasNew.Db1 after loading.
                Lreports.Dbh.Rows.Add("Total de Operaciones", RventasNew.Db1.RowCount)

                ' Val reads only the leading number of the label, so empty or non-numeric text
                ' gives 0 and the row is skipped. "12.5" gives 12.5 and is kept, while a negative
                ' value is skipped. The original label text, not the parsed number, goes into the
                ' grid.
                If Val(RventasNew.LblCampo1.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit1.Text, RventasNew.LblCampo1.Text)
                End If
                If Val(RventasNew.LblCampo2.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit2.Text, RventasNew.LblCampo2.Text)
                End If
                If Val(RventasNew.LblCampo3.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit3.Text, RventasNew.LblCampo3.Text)
                End If
                If Val(RventasNew.LblCampo4.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit4.Text, RventasNew.LblCampo4.Text)
                End If
                If Val(RventasNew.LblCampo5.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit5.Text, RventasNew.LblCampo5.Text)
                End If
                If Val(RventasNew.LblCampo6.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit6.Text, RventasNew.LblCampo6.Text)
                End If
                If Val(RventasNew.LblCampo7.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit7.Text, RventasNew.LblCampo7.Text)
                End If
                If Val(RventasNew.LblCampo8.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit8.Text, RventasNew.LblCampo8.Text)
                End If
                If Val(RventasNew.LblCampo9.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit9.Text, RventasNew.LblCampo9.Text)
                End If
                If Val(RventasNew.LblCampo10.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit10.Text, RventasNew.LblCampo10.Text)
                End If
                If Val(RventasNew.LblCampo11.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit11.Text, RventasNew.LblCampo11.Text)
                End If
                If Val(RventasNew.LblCampo12.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit12.Text, RventasNew.LblCampo12.Text)
                End If
                If Val(RventasNew.LblCampo13.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit13.Text, RventasNew.LblCampo13.Text)
                End If
                If Val(RventasNew.LblCampo14.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit14.Text, RventasNew.LblCampo14.Text)
                End If
                If Val(RventasNew.LblCampo15.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit15.Text, RventasNew.LblCampo15.Text)
                End If
                If Val(RventasNew.LblCampo16.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit16.Text, RventasNew.LblCampo16.Text)
                End If
                If Val(RventasNew.LblCampo17.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit17.Text, RventasNew.LblCampo17.Text)
                End If
                If Val(RventasNew.LblCampo18.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit18.Text, RventasNew.LblCampo18.Text)
                End If
                If Val(RventasNew.LblCampo19.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit19.Text, RventasNew.LblCampo19.Text)
                End If
                If Val(RventasNew.LblCampo20.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit20.Text, RventasNew.LblCampo20.Text)
                End If
                If Val(RventasNew.LblCampo21.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit21.Text, RventasNew.LblCampo21.Text)
                End If
                If Val(RventasNew.LblCampo22.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit22.Text, RventasNew.LblCampo22.Text)
                End If
                If Val(RventasNew.LblCampo23.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit23.Text, RventasNew.LblCampo23.Text)
                End If
                If Val(RventasNew.LblCampo24.Text) > 0 Then
                    Lreports.Dbh.Rows.Add(RventasNew.LblTit24.Text, RventasNew.LblCampo24.Text)
                End If

                ' RventasNew is released only after all 24 label pairs have been copied.
                RventasNew.Close()
                RventasNew.Dispose()
            End If
            ' Libros is configured for a monthly, complete run on the input date. Tag marks the
            ' run as "Reporte remoto".
            Libros.cmbmoving.Text = "Mes"
            Libros.Tag = "Reporte remoto"
            Libros.date1.Value = CDate(idate)
            Libros.date2.Value = CDate(idate)
            Libros.cmbmodo.Text = "Completo"

            ' The three calls run in this order, each receiving the "Mes" period text. The totals
            ' copied below are read from Libros's labels after EjecutarOrdenes.
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)
            Libros.EjecutarOrdenes()

            Dim micampo4 As String = CStr(Val(Left(CStr(mifecha.Month), 2)))
            Libros.lbldondeE.Text = Dev_Mes(mifecha.Month) & "-" & mifecha.Year


            ' A row with empty text serves as a visual separator between sections.
            Lreports.Dbh.Rows.Add("", "")

            Lreports.Dbh.Rows.Add("VENTAS LEGALES SEGUN LIBRO", "")
            Lreports.Dbh.Rows.Add("Total Exento " & Mone.ToString, Libros.lblp2.Text, "")
            ' Each of the three rates Iva1, Iva2 and Iva3 gets a base row followed by a tax row.
            ' Their labels come from lblp3 to lblp8 in pairs.
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.lblp3.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva1 & " % " & Mone.ToString, Libros.lblp4.Text, "")
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.lblp5.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva2 & " % " & Mone.ToString, Libros.lblp6.Text, "")
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.lblp7.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva3 & " % " & Mone.ToString, Libros.lblp8.Text, "")
            Lreports.Dbh.Rows.Add("Total Facturado mas " & IVApais.ToString & " " & Mone.ToString, Libros.lblp1.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " Retenido por el Comprador " & Mone.ToString, Libros.lblp9.Text, "")
            Lreports.Dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Jurídicos " & Mone.ToString, Libros.lblp13.Text, "")
            Lreports.Dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Naturales " & Mone.ToString, Libros.lblp14.Text, "")
            ' Tax payable is the sum of the three tax labels minus the retained tax. For example,
            ' 160 + 80 + 0 - 120 = 120. CDbl throws on an empty or non-numeric label, which sends
            ' control to the Catch block.
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " por pagar VENTAS " & Mone.ToString, CDbl(Libros.lblp4.Text) + CDbl(Libros.lblp6.Text) + CDbl(Libros.lblp8.Text) - CDbl(Libros.lblp9.Text), "")
            ' The value is converted with CDbl, so the same exception path applies as for the row
            ' above.
            Lreports.Dbh.Rows.Add("Total IGTF percibido 3% " & Mone.ToString, CDbl(Libros.lblp20.Text), "")

            Lreports.Dbh.Rows.Add("", "")

            ' The purchase section mirrors the sales layout using the elblp labels, copied as text
            ' without conversion.
            Lreports.Dbh.Rows.Add("COMPRAS LEGALES SEGUN LIBROS", "")
            Lreports.Dbh.Rows.Add("Total Compras mas " & IVApais.ToString & " " & Mone.ToString, Libros.elblp1.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras Exentas " & Mone.ToString, Libros.elblp2.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.elblp3.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva1 & " % " & Mone.ToString, Libros.elblp4.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.elblp5.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva2 & " % " & Mone.ToString, Libros.elblp6.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.elblp7.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva3 & " % " & Mone.ToString, Libros.elblp8.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " Retenido al Vendedor " & Mone.ToString, Libros.elblp9.Text, "")


            ' Libros is released only after every purchase label has been read.
            Libros.Close()
            Libros.Dispose()

            Return True
        Catch ex As Exception
            ' Any exception, including the CDbl conversions above, lands here. Rows already added
            ' remain in the grid, because Dbh is not cleared before returning False.
            Libros.Close()
            Libros.Dispose()
            RventasNew.Close()
            RventasNew.Dispose()
            Return False
        End Try

    End Function


End Class

' Builds a management balance report in the Lreports grid with three sections (sales, inventory
' and expenses), each amount shown in the Mone column and again, converted through
' PriceInDifMoneyDownS, in the Monex1 column. The date range is either the single day given or a
' month range capped at the cash date in Main.LblFecaja. Each section opens its own connection
' with ConectaLe, reuses the shared MyData, MyCommand and MyAdapter, and closes CoN on both the
' success and the exception path. Exceptions are swallowed per section, so one failing query
' leaves the later sections running. The inventory section runs before expenses because the rate
' it leaves in dolar_cambio is the expenses fallback.
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll


    ''' <summary>
    ''' Returns False only when idate is not a date, in which case the grid is left untouched; once
    ''' the date parses it returns True even if every query fails. ntipo 0 selects the month view
    ''' with inventory movement detail, and any other value gives a one-day view.
    ''' </summary>
    Function Inf_PreparaGerenAdmiSaldos(ntipo As Short, idate As String) As Boolean
        Dim detras As String

        ' Exit Function leaves the implicit result at its default, False.
        If Not IsDate(idate) Then
            Exit Function
        End If

        Dim Fecha_Factual As Date
        Dim Fecha_Fin As Date
        Fecha_Factual = CType(idate, Date)
        Fecha_Fin = Fecha_Factual

        ' With ntipo 0 the start becomes what Inicio_del_Mes returns for the given date and the
        ' end what Fin_del_Mes returns for that start; for other values start and end stay equal,
        ' and since BETWEEN is inclusive the queries cover just that day.
        If ntipo = 0 Then
            Fecha_Factual = Inicio_del_Mes(CStr(Fecha_Factual))
            Fecha_Fin = Fin_del_Mes(CStr(Fecha_Factual))
            ' Caps the end at the cash date, so a month still in progress only reaches the current
            ' cash day.
            If Fecha_Fin > CDate(Main.LblFecaja.Text) Then
                Fecha_Fin = CDate(Main.LblFecaja.Text)
            End If
        End If


        ' The grid's rows and columns are rebuilt from scratch on every call, so a previous report
        ' never mixes with this one.
        With Lreports
            .BorrarAqui()
            .Dbh.Columns.Clear()
            .Dbh.Rows.Clear()
            .Dbh.Columns.Add(CStr(0), "Descripción")
            .Dbh.Columns.Add(CStr(1), "Total en " + Mone.ToString())
            .Dbh.Columns.Add(CStr(2), "Total en " + Monex1.ToString())

            .Dbh.Columns(0).Width = 300
            .Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Dbh.Rows.Clear()
            .Dbh.Rows.Add(New String() {"VENTAS", "", ""})
            ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightGray)

            ' If the connection fails, the sales section shows only its header, with no "no sales"
            ' row.
            If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
                Try
                    ' Both dates go into the SQL text as formatted strings, and the range includes
                    ' both end days.
                    detras = "fdate BETWEEN '" + FechaFormatedYMD(CStr(Fecha_Factual)) + "' and '" + FechaFormatedYMD(CStr(Fecha_Fin)) + "'"
                    MyData = New DataTable
                    MyCommand.Connection = CoN
                    MyCommand.CommandText = "select ftipo,fcondicion,fexento,fbase1,fbase2,fbase3,fbase4,ftr2,fcobros,fameri from ventas where " + detras + " Order By fdate asc;"
                    MyAdapter.SelectCommand = MyCommand
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Dim J As Integer
                        Dim ColVenContado As Double = 0
                        Dim ColVenCredito As Double = 0
                        Dim ColVenContadoDif As Double = 0
                        Dim ColVenCreditoDif As Double = 0
                        ' Only FCT, NCD and NDB rows are counted. If every row in range has
                        ' another type, the three totals print as zeros rather than the "no sales"
                        ' message.
                        For J = 0 To MyData.Rows.Count - 1
                            Dim tipofactura As String = MyData.Rows(J).Item("ftipo").ToString()
                            If tipofactura = "FCT" Or tipofactura = "NCD" Or tipofactura = "NDB" Then
                                Dim fexcento As Double = CDbl(MyData.Rows(J).Item("fexento").ToString())
                                Dim fsolo1 As Double = CDbl(MyData.Rows(J).Item("fbase1").ToString())
                                Dim fsolo2 As Double = CDbl(MyData.Rows(J).Item("fbase2").ToString())
                                Dim fsolo3 As Double = CDbl(MyData.Rows(J).Item("fbase3").ToString())
                                Dim fsolo4 As Double = CDbl(MyData.Rows(J).Item("fbase4").ToString())
                                Dim fsolo5 As Double = CDbl(MyData.Rows(J).Item("ftr2").ToString())
                                Dim famerivalue As Double = CDbl(MyData.Rows(J).Item("fameri").ToString())
                                ' Gross is the four base columns plus ftr2, e.g. 100 + 50 + 0 + 0
                                ' + 10 = 160.
                                Dim fbruto As Double = fsolo1 + fsolo2 + fsolo3 + fsolo4 + fsolo5
                                ' Any condition other than exactly "CONTADO", including an empty
                                ' one, is counted as credit.
                                If MyData.Rows(J).Item("fcondicion").ToString() = "CONTADO" Then
                                    ColVenContado += fbruto
                                    ' Each invoice is converted with its own fameri rate, so the
                                    ' second column is a sum of per-invoice conversions rather
                                    ' than one total converted at a single rate.
                                    ColVenContadoDif += PriceInDifMoneyDownS(fbruto, famerivalue)
                                Else
                                    ColVenCredito += fbruto
                                    ColVenCreditoDif += PriceInDifMoneyDownS(fbruto, famerivalue)
                                End If
                            End If
                        Next
                        .Dbh.Rows.Add(New String() {"Ventas de Contado", My_Formati(ColVenContado, DecTot, 1), My_Formati(ColVenContadoDif, DecTot, 1)})
                        .Dbh.Rows.Add(New String() {"Ventas a Crédito", My_Formati(ColVenCredito, DecTot, 1), My_Formati(ColVenCreditoDif, DecTot, 1)})
                        ' The gross total row is simply credit plus cash in each currency column.
                        .Dbh.Rows.Add(New String() {"Total Ventas Brutas", My_Formati(ColVenCredito + ColVenContado, DecTot, 1), My_Formati(ColVenCreditoDif + ColVenContadoDif, DecTot, 1)})
                    Else
                        .Dbh.Rows.Add(New String() {"No hay ventas registradas en la fecha", "", ""})
                    End If
                    ' The connection is closed here on success and in the Catch on failure; a
                    ' failure mid-loop leaves whatever rows were already added to the grid.
                    CN_Close(CoN)
                Catch ex As Exception
                    CN_Close(CoN)
                    Exit Try
                End Try
            End If

            ' In all three sections this flag means "data was found", not "an error occurred"; it
            ' is reset before each section.
            Dim errordeinv As Boolean = False

            .Dbh.Rows.Add(New String() {"INVENTARIOS", "", ""})
            ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightGray)

            ' Accumulators start at zero as Double defaults and the movement fields are summed
            ' with +=, so they only hold values from this call.
            Dim istarinvd, istarinv_qty, ifinalinv, ifinalinv_qty, iininv, iininv_qty, ioutvinv, ioutvinv_qty, ioutajinv, ioutajinv_qty, iinprodinv, iinprodinv_qty, ioutprodinv, ioutprodinv_qty, isendsuc, isendsuc_qty As Double
            ' Default rate for Monex1; the inventory loop overwrites it whenever inventory rows
            ' exist, and the expenses section falls back to whichever value it ends with.
            Dim dolar_cambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString())

            errordeinv = False
            If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
                MyData = New DataTable
                MyCommand.Connection = CoN
                detras = " idate BETWEEN '" + FechaFormatedYMD(CStr(Fecha_Factual)) + "' and '" + FechaFormatedYMD(CStr(Fecha_Fin)) + "'"
                MyCommand.CommandText = "select * from iestainvent where" + detras + " Order By idate Desc;"
                Try
                    MyAdapter.SelectCommand = MyCommand
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Dim irecor As Integer = 0
                        For irecor = 0 To MyData.Rows.Count - 1
                            ' Each row overwrites the opening values and the rate. After the loop
                            ' they hold the last row read, which with idate descending is the
                            ' earliest date in the range. The closing values come from the first
                            ' row, the latest date, and the movements are summed over all rows.
                            ' The rate used below and in the expenses fallback comes from the
                            ' earliest row as well.
                            dolar_cambio = CDbl(MyData.Rows(irecor).Item("itasacambio").ToString())
                            istarinvd = CDbl(MyData.Rows(irecor).Item("istarinv").ToString())
                            istarinv_qty = CDbl(MyData.Rows(irecor).Item("istarinv_qty").ToString())
                            ' Closing figures are taken only from the first row, which has the
                            ' latest date.
                            If irecor = 0 Then
                                ifinalinv = CDbl(MyData.Rows(irecor).Item("ifinalinv").ToString())
                                ifinalinv_qty = CDbl(MyData.Rows(irecor).Item("ifinalinv_qty").ToString())
                            End If
                            iininv += CDbl(MyData.Rows(irecor).Item("iininv").ToString())
                            iininv_qty += CDbl(MyData.Rows(irecor).Item("iininv_qty").ToString())
                            ioutvinv += CDbl(MyData.Rows(irecor).Item("ioutvinv").ToString())
                            ioutvinv_qty += CDbl(MyData.Rows(irecor).Item("ioutvinv_qty").ToString())
                            ioutajinv += CDbl(MyData.Rows(irecor).Item("ioutajinv").ToString())
                            ioutajinv_qty += CDbl(MyData.Rows(irecor).Item("ioutajinv_qty").ToString())
                            iinprodinv += CDbl(MyData.Rows(irecor).Item("iinprodinv").ToString())
                            iinprodinv_qty += CDbl(MyData.Rows(irecor).Item("iinprodinv_qty").ToString())
                            ioutprodinv += CDbl(MyData.Rows(irecor).Item("ioutprodinv").ToString())
                            ioutprodinv_qty += CDbl(MyData.Rows(irecor).Item("ioutprodinv_qty").ToString())
                            isendsuc += CDbl(MyData.Rows(irecor).Item("isendsuc").ToString())
                            isendsuc_qty += CDbl(MyData.Rows(irecor).Item("isendsuc_qty").ToString())
                        Next
                        ' Set only when rows were read, so an empty result or an exception leads
                        ' to the "not found" row.
                        errordeinv = True
                    End If
                    CN_Close(CoN)
                Catch ex As Exception
                    CN_Close(CoN)
                    Exit Try
                End Try
            End If

            ' Every inventory conversion uses the single dolar_cambio left by the loop, not each
            ' row's own rate.
            If errordeinv Then
                Dim ValueD As Double
                Dim ValueD_QTY As Double
                ValueD = istarinvd
                ' Opening inventory is converted even when it is zero, but it is shown only in the
                ' month view.
                ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                If ntipo = 0 Then
                    .Dbh.Rows.Add(New String() {"Costo de Inventario Inicial", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                End If
                ValueD = iininv
                ' Movement rows appear only for positive totals, so zero or negative sums are
                ' hidden, and with ntipo other than 0 none of them appear at all.
                If ValueD > 0 Then
                    ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                    If ntipo = 0 Then
                        .Dbh.Rows.Add(New String() {"Costo de Ingresos por Compras y Ajustes", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                    End If
                End If
                ValueD = ioutvinv
                If ValueD > 0 Then
                    ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                    If ntipo = 0 Then
                        .Dbh.Rows.Add(New String() {"Costo de Salidas por Ventas", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                    End If
                End If
                ValueD = ioutajinv
                If ValueD > 0 Then
                    ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                    If ntipo = 0 Then
                        .Dbh.Rows.Add(New String() {"Costo de Salidas por Ajustes", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                    End If
                End If
                ValueD = ioutprodinv
                If ValueD > 0 Then
                    ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                    If ntipo = 0 Then
                        .Dbh.Rows.Add(New String() {"Costo de Salidas por Producción", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                    End If
                End If
                ValueD = isendsuc
                If ValueD > 0 Then
                    ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                    If ntipo = 0 Then
                        .Dbh.Rows.Add(New String() {"Costo de Salidas por Envíos a Sucursales", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
                    End If
                End If
                ' The closing inventory row is always shown when data exists, whatever the value
                ' of ntipo.
                ValueD = ifinalinv
                ValueD_QTY = PriceInDifMoneyDownS(ValueD, dolar_cambio)
                .Dbh.Rows.Add(New String() {"Costo de Inventario Final", My_Formati(ValueD, DecTot, 1), My_Formati(ValueD_QTY, DecTot, 1)})
            Else
                .Dbh.Rows.Add(New String() {"No encontrado el reporte de inventarios", "", ""})
            End If

            .Dbh.Rows.Add(New String() {"GASTOS", "", ""})
            ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightGray)

            ' Declared outside the Try because they are filled inside the loop and read when
            ' building the total row.
            Dim ValueD_GASTOS As Double
            Dim ValueD_GASTOS_QTY As Double
            errordeinv = False
            If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
                MyData = New DataTable
                MyCommand.Connection = CoN
                detras = " gfecha BETWEEN '" + FechaFormatedYMD(CStr(Fecha_Factual)) + "' and '" + FechaFormatedYMD(CStr(Fecha_Fin)) + "'"
                MyCommand.CommandText = "select * from lista_gastos where" + detras
                Try
                    MyAdapter.SelectCommand = MyCommand
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Dim irecor As Integer = 0
                        ValueD_GASTOS = 0
                        ValueD_GASTOS_QTY = 0
                        Dim dolar_cambioD As Double
                        For irecor = 0 To MyData.Rows.Count - 1
                            ' Each expense uses its own gtasacambio. A zero rate falls back to
                            ' dolar_cambio, e.g. gbtotal 200 with gtasacambio 0 after an inventory
                            ' rate of 40 is converted at 40.
                            dolar_cambioD = CDbl(MyData.Rows(irecor).Item("gtasacambio").ToString())
                            Dim gastoLinea As Double = CDbl(MyData.Rows(irecor).Item("gbtotal").ToString())
                            ValueD_GASTOS += gastoLinea
                            If dolar_cambioD = 0 Then
                                dolar_cambioD = dolar_cambio
                            End If
                            ValueD_GASTOS_QTY += PriceInDifMoneyDownS(gastoLinea, dolar_cambioD)
                        Next
                        ' The local total adds raw gbtotal values, while the second column adds
                        ' each line already converted.
                        .Dbh.Rows.Add(New String() {"Total de gastos registrados", My_Formati(ValueD_GASTOS, DecTot, 1), My_Formati(ValueD_GASTOS_QTY, DecTot, 1)})
                        errordeinv = True
                    End If
                    CN_Close(CoN)
                Catch ex As Exception
                    CN_Close(CoN)
                    Exit Try
                End Try
            End If
            ' A failed connection, a failed query or an empty result all produce the same "no
            ' expenses" row.
            If Not errordeinv Then
                .Dbh.Rows.Add(New String() {"No hay gastos registrados en la fecha", "", ""})
            End If

        End With

        ' Reached for any valid date; failures inside the sections do not change the result.
        Inf_PreparaGerenAdmiSaldos = True
    End Function
End Class

' Builds customer and sales reports by querying MySQL through the shared connection, command,
' adapter and DataTable (CoN, MyCommand, MyAdapter, MyData), then rebuilding the columns and rows
' of the Lreports.Dbh grid. Each report opens the connection with ConectaLe and fills MyData. It
' then replaces Dbh's headers, adds one formatted row per record and calls CN_Close on both the
' success and the exception path. The sold-products report works in two stages: it copies matching
' sales headers into a hidden grid and closes the connection, then calls the per-document function
' for each header. That function reconnects, appends detail lines to Dbh and returns how many it
' read, and a totals routine runs last.
Imports MySql.Data.MySqlClient
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Partial Public Class ReportsAll
    ''' <summary>
    ''' Grid that is never placed on a form, used as a scratch table whose columns
    ''' PreparaVirtualGrid rebuilds.
    ''' </summary>
    Dim VirtualGrid As New DataGridView
    Dim slrow As Integer
    Dim istodaymismo As Boolean = False
    ''' <summary>
    ''' The loop runs from 0 to ilo inclusive, so ilo = 3 gives four columns named "0" to "3" with
    ''' headers list0 to list3.
    ''' </summary>
    Sub PreparaVirtualGrid(ByVal ilo As Integer)
        VirtualGrid.Columns.Clear()
        Dim i As Integer
        For i = 0 To 0 + ilo
            VirtualGrid.Columns.Add(CStr(i), "list" & CStr(i))
        Next
        VirtualGrid.Rows.Clear()
        ' Without the new-row placeholder, Rows.Count equals the number of data rows added.
        VirtualGrid.AllowUserToAddRows = False
    End Sub
    Function Rep_ClientesCtasPorCobrar_List(ByVal todos As Integer) As Boolean
        ' Exit Function here leaves the Boolean result at its default, False.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim sql As String = "select ljdoc,ljfecha,ljfechavence,ljotros,ljdebe,ljTototr1 from lugarprod"
        Dim sql2 As String = ""

        ' The query text is the same for 0 and 1; the overdue filter for 1 is applied row by row
        ' below. Any other value leaves sql2 empty, so every lugarprod row is read unordered.
        If todos = 0 Then
            sql2 = "  where ljclave='FCT' or ljclave='NDB' or ljclave='NTE' order by ljfechavence asc;"
        ElseIf todos = 1 Then
            sql2 = "  where ljclave='FCT' or ljclave='NDB' or ljclave='NTE' order by ljfechavence asc;"
        End If
        Try
            MyCommand.CommandText = sql + sql2
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Headers are rebuilt on each call so they carry the current currency names in Mone
            ' and Monex1.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(CStr(0), "Vencimiento")
            Lreports.Dbh.Columns.Add(CStr(1), "Emisión")
            Lreports.Dbh.Columns.Add(CStr(2), "Cliente")
            Lreports.Dbh.Columns.Add(CStr(3), "Deuda " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(4), "Documento")
            Lreports.Dbh.Columns.Add(CStr(5), "Total en " & Monex1.ToString)
            Lreports.Dbh.Columns.Add(CStr(6), "Tasa de Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(7), "Status")
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim alreadar As Boolean = False
            Dim i As Integer
            For i = 0 To MyData.Rows.Count - 1
                Dim add As Boolean = True
                If todos = 1 Then
                    add = False
                    Dim asd As String = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("ljfechavence").ToString)
                    If IsDate(asd) Then
                        If CDate(asd) < CDate(eformatTime(Main.LblFecaja.Text)) Then
                            add = True
                        End If
                    End If
                End If

                ' Due date earlier than the cash date gives "Vencida"; equal dates stay "A
                ' Tiempo". A CDate failure here jumps to the Catch, and the whole report returns
                ' False.
                Dim astatus As String = "A Tiempo"
                If CDate(Main.LblFecaja.Text) > CDate(MyData.Rows(i).Item("ljfechavence").ToString) Then
                    astatus = "Vencida"
                End If
                Dim aux As Double = Reemplazardecimales(MyData.Rows(i).Item("ljdebe").ToString) 'convierte a decimales segun el pais
                Dim aux2 As Double = Reemplazardecimales(MyData.Rows(i).Item("ljTototr1").ToString) 'convierte a decimales segun el pais
                ' aux3 is the debt divided by the row's own rate in ljTototr1, rounded to DecTot;
                ' for example, debt 500 at rate 25 gives 20. A zero or negative rate gives 0
                ' instead of dividing.
                Dim aux3 As Double = aux
                If aux2 > 0 Then
                    aux3 = My_Formati(aux / aux2, DecTot, 0)
                Else
                    aux3 = 0
                End If
                If add Then
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("ljfechavence").ToString), FechaFormatedCustomFromYMD(MyData.Rows(i).Item("ljfecha").ToString), MyData.Rows(i).Item("ljotros").ToString, My_Formati(aux, DecTot, 1), MyData.Rows(i).Item("ljdoc").ToString, My_Formati(aux3, DecTot, 1), My_Formati(aux2, DecTot, 1), astatus)
                End If
            Next
            ' Closed before returning; the Catch closes it as well, so the connection never stays
            ' open after this function.
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Function Rep_ClientesAll_List(ByVal todos As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' The query sums, per client, debt minus paid only for debt rows whose rounded debt
        ' exceeds rounded paid. Grouping by every client column yields one row per client, and a
        ' client with no debt rows gets 0 from the CASE.
        Dim sql As String = ""
        Dim CO As String = ""

        '1(Clientes con Deudas)
        If todos = 1 Then
            ' Comparing values rounded to two decimals keeps sub-cent remainders from counting as
            ' debt; only debt rows with type 0 and status 0 qualify. Because this WHERE tests d
            ' columns, clients with no debt rows drop out in modes 1 and 3.
            CO = "WHERE round(d.ltotaldeuda,2) > round(d.ltotalpagado,2)  AND d.lidtipodeuda = 0 AND d.lstatus = 0"

            '2(Clientes con Saldo a Favor)
        ElseIf todos = 2 Then
            CO = "WHERE (c.ciafavor + c.ciafavor1 + c.ciafavor2) > 0"

            '3(Clientes con Deudas y Saldo a Favor)
        ElseIf todos = 3 Then
            CO = "WHERE round(d.ltotaldeuda,2) > round(d.ltotalpagado,2) " &
        " AND d.lidtipodeuda = 0 AND d.lstatus = 0 and (c.ciafavor + c.ciafavor1 + c.ciafavor2) > 0"
        End If

        'Consulta base optimizada
        sql = "SELECT c.cid,c.crif,c.cnombre,c.cdireccion,c.ctelefono,SUM(CASE WHEN round(d.ltotaldeuda,2) > round(d.ltotalpagado,2) THEN d.ltotaldeuda - d.ltotalpagado ELSE 0 END) AS totaldeuda,
    c.ciafavor,c.ciafavor1,c.ciafavor2,c.cigrupo FROM clientes AS c LEFT JOIN deudacustomerlist AS d ON c.cid = d.lidcliente " & CO & " GROUP BY c.cid,c.crif,c.cnombre,c.cdireccion,c.ctelefono,c.ciafavor,c.ciafavor1,c.ciafavor2,c.cigrupo"

        ' If the query returns no rows, Dbh is not cleared and keeps whatever the previous report
        ' left in it.
        Dim returnval As Boolean = False
        Try
            MyCommand.CommandText = sql
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns.Add(CStr(0), "Código")
                Lreports.Dbh.Columns.Add(CStr(1), "Nombre de Cliente")
                Lreports.Dbh.Columns.Add(CStr(2), idpais.ToString)
                Lreports.Dbh.Columns.Add(CStr(3), "Teléfono")
                Lreports.Dbh.Columns.Add(CStr(4), "Dirección")
                Lreports.Dbh.Columns.Add(CStr(5), "Saldo a Favor " & DevMonedaSTR(CuentasEnDivisasShort))
                Lreports.Dbh.Columns.Add(CStr(6), "Deuda " & DevMonedaSTR(CuentasEnDivisasShort))

                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Dim anticipodeuda0 As Boolean = False
                Dim i As Integer


                Dim afavor, afavor1, afavor2, Tafavor, totaldeuda As Double
                For i = 0 To MyData.Rows.Count - 1
                    ' A null credit column becomes an empty string, which CDbl cannot convert; the
                    ' Catch then returns False for the whole report.
                    afavor = CDbl(MyData.Rows(i).Item("ciafavor").ToString) 'en divisa 1
                    afavor1 = CDbl(MyData.Rows(i).Item("ciafavor1").ToString) 'en divisa 2
                    afavor2 = CDbl(MyData.Rows(i).Item("ciafavor2").ToString) 'en bs
                    ' Tafavor adds afavor to the results of PriceInDifMoneyUPS for afavor1 and
                    ' afavor2, each using the collection rate looked up for Monex1 or Monex2
                    ' respectively.
                    Tafavor = afavor + PriceInDifMoneyUPS(afavor1, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)) + PriceInDifMoneyUPS(afavor2, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                    totaldeuda = CDbl(MyData.Rows(i).Item("totaldeuda").ToString)
                    ' Only a positive total credit is passed through PriceInDifMoneyDownS with the
                    ' Monex1 rate, and only when CuentasEnDivisasShort is positive.
                    If CuentasEnDivisasShort > 0 And Tafavor > 0 Then
                        Tafavor = PriceInDifMoneyDownS(Tafavor, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    End If
                    Lreports.Dbh.Rows.Add(MyData.Rows(i).Item("cid").ToString, MyData.Rows(i).Item("cnombre").ToString, MyData.Rows(i).Item("crif").ToString, MyData.Rows(i).Item("ctelefono").ToString, MyData.Rows(i).Item("cdireccion").ToString, My_Formati(Tafavor, DecTot, 1), My_Formati(totaldeuda, DecTot, 1))
                Next

                If Lreports.Dbh.Rows.Count > 0 Then
                    returnval = True
                End If
                ' Runs only after the grid has been filled from a non-empty result.
                SumaRepClientesAll()
            End If
            CN_Close(CoN)
            Return returnval
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Lists every product line of the sales dated between Fecha1 and Fecha2, optionally for one
    ''' client tax id, with prices expressed in the currency named by Nmoneda.
    ''' </summary>
    Friend Function Rep_ReportedeProductosAndServicesVendidosInDoc(ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal NIDCliente As String, ByVal Nmoneda As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        Dim returnvalsum As Integer
        ' 22 columns (0 to 21) are created to match the 22-element array that
        ' Inf_ProductosAndServiciosVendidosInDoc adds per line.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(CStr(0), "Codigo")
        Lreports.Dbh.Columns.Add(CStr(1), "Producto")
        Lreports.Dbh.Columns.Add(CStr(2), "Departamento")
        Lreports.Dbh.Columns.Add(CStr(3), "Cantidad")
        Lreports.Dbh.Columns.Add(CStr(4), "Precio Uni. " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(5), "% Dcto x Producto")
        Lreports.Dbh.Columns.Add(CStr(6), "Total Dcto x Producto " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(7), "Total Precio Uni Ajustado " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(8), "Sub-Total " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(9), "% Dcto Global")
        Lreports.Dbh.Columns.Add(CStr(10), "Total Dcto Global " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(11), "Total - Dcto Global " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(12), IVApais.ToString)
        Lreports.Dbh.Columns.Add(CStr(13), "Total " & IVApais.ToString & " " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(14), "Total + " & IVApais.ToString & " " & Nmoneda)
        Lreports.Dbh.Columns.Add(CStr(15), "Tipo Unidad")
        Lreports.Dbh.Columns.Add(CStr(16), "Tipo Producto")
        Lreports.Dbh.Columns.Add(CStr(17), "Pedido Nro.")
        Lreports.Dbh.Columns.Add(CStr(18), "Fecha Documento")
        Lreports.Dbh.Columns.Add(CStr(19), "Cliente")
        Lreports.Dbh.Columns.Add(CStr(20), idpais.ToString)
        Lreports.Dbh.Columns.Add(CStr(21), "Vendedor")
        ' Column 12 holds the tax name, so it keeps the default alignment.
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' Buffers the sales headers so the connection can be closed before each per-document call
        ' opens its own.
        Dim slectList1 As New DataGridView
        slectList1.Columns.Clear()
        Dim i As Integer
        For i = 0 To 0 + 8
            slectList1.Columns.Add(CStr(i), "list" & CStr(i))
        Next

        slectList1.Rows.Clear()
        slectList1.AllowUserToAddRows = False
        ' Both dates are rewritten as year-month-day; BETWEEN includes both ends of the range.
        Dim DateRank1 As String = "fdate BETWEEN '" & FechaFormatedYMD(Fecha1) & "' and '" & FechaFormatedYMD(Fecha2) & "'"
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim hayDatos As Boolean = False
        Dim NcodeCliente As String = ""
        ' MyCommand is shared between calls, so parameters from an earlier query would otherwise
        ' stay attached.
        MyCommand.Parameters.Clear()
        If NIDCliente <> "" Then
            ' Dashes and dots are stripped on both sides, so an entered "J-123.45" matches a
            ' stored "J12345".
            NcodeCliente = " and replace(replace(fclienterif,'-',''),'.','') = @rifcliente"
            MyCommand.Parameters.AddWithValue("@rifcliente", Trim(Replace(Replace(NIDCliente, "-", ""), ".", "")))
        End If
        ' Sales whose client name is 'Anulado' are excluded; newest dates come first.
        MyCommand.CommandText = "select fpedid, fdate, ftipo, fpdesc,fche,fameri,fclienten,fclienterif,fvende from ventas where " & DateRank1 & NcodeCliente & " and fclienten<>'Anulado'" & " Order By fdate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Buffer column order is 0 date, 1 ftipo, 2 fpedid, 3 fpdesc, 4 fche, 5
                    ' fameri, 6 client name, 7 tax id, 8 seller; the loop below reads by these
                    ' positions.
                    slectList1.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString)), MyData.Rows(i).Item("ftipo").ToString, MyData.Rows(i).Item("fpedid").ToString, CDbl(Reemplazardecimales(MyData.Rows(i).Item("fpdesc").ToString)), CDbl(Reemplazardecimales(MyData.Rows(i).Item("fche").ToString)), CDbl(Reemplazardecimales(MyData.Rows(i).Item("fameri").ToString)), MyData.Rows(i).Item("fclienten").ToString, MyData.Rows(i).Item("fclienterif").ToString, MyData.Rows(i).Item("fvende").ToString)
                Next
            End If
            CN_Close(CoN)
            If slectList1.Rows.Count > 0 Then hayDatos = True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        If Not hayDatos Then
            Return False
        Else
            For i = 0 To slectList1.Rows.Count - 1
                ' Val turns a non-numeric order number into 0.
                Dim orden As Integer = Val(slectList1.Item(2, i).Value)
                ' The cell holds the Date produced by CDate, so assigning it to a String formats
                ' it with the current culture before FechaFormatedYMD rewrites it.
                Dim Ndate As String = slectList1.Item(0, i).Value
                Dim NcodeX As String = slectList1.Item(1, i).Value
                Dim GlobalDescuento As Double = slectList1.Item(3, i).Value
                Dim NtasaA As Double = slectList1.Item(4, i).Value
                Dim NtasaB As Double = slectList1.Item(5, i).Value
                Dim nCliente As String = slectList1.Item(6, i).Value
                Dim nRifcliente As String = slectList1.Item(7, i).Value
                Dim nVendedorx As String = slectList1.Item(8, i).Value
                ' Each call returns the number of detail lines it read; a document whose lookup
                ' fails adds 0 and the loop continues.
                returnvalsum += Inf_ProductosAndServiciosVendidosInDoc(orden, GlobalDescuento, NtasaA, NtasaB, Nmoneda, Ndate, nCliente, nVendedorx, nRifcliente)
            Next
            ' Totals run whenever headers were found, even if no detail lines were added. True is
            ' returned only when at least one line was added.
            Suma_Inf_ProdVendidosEnRangoX2(Nmoneda)
            If returnvalsum > 0 Then
                Return True
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reads the detail lines of one sale, matched by order number and sale date, and appends one
    ''' computed row per line to Dbh. Returns the number of lines read, or 0 on connection or query
    ''' failure.
    ''' </summary>
    Friend Function Inf_ProductosAndServiciosVendidosInDoc(ByVal NPedido As Integer, ByVal GlobalDescuento As Double, ByVal NtasaA As Double, ByVal NtasaB As Double, ByVal Nmoneda As String, ByVal Ndate As String, ByVal nCliente As String, ByVal nVendedorx As String, ByVal nRifcliente As String) As Integer

        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        Dim pest As String = ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Matching on both order number and date keeps orders that share a number on different
        ' dates apart.
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & CStr(NPedido) & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim Nfact As String = ""
            Dim inTaxid As Integer
            If MyData.Rows.Count > 0 Then
                Dim x As Integer
                For x = 0 To MyData.Rows.Count - 1
                    Dim Nproduct(21) As String
                    Dim Numdev As Short = Val(MyData.Rows(x).Item("dv_freenow").ToString) 'Para ver la devolucion
                    ' dv_freenow = 1 marks a returned item: the "-" prefix makes the quantity text
                    ' and the unit price negative.
                    If Numdev = 1 Then
                        pest = "-"
                    Else
                        pest = ""
                    End If
                    Dim cantNow As Double = Reemplazardecimales(MyData.Rows(x).Item("dv_qty").ToString)
                    Nproduct(0) = MyData.Rows(x).Item("dv_code").ToString
                    Nproduct(1) = MyData.Rows(x).Item("dv_details").ToString
                    Dim strDeparta As String = MyData.Rows(x).Item("dv_departamento").ToString
                    Nproduct(2) = strDeparta
                    Nproduct(3) = pest & CStr(cantNow)
                    Dim NebPriceunit As Double = Reemplazardecimales(MyData.Rows(x).Item("dv_priceunit").ToString)
                    ' The stored price is divided by the sale's own rate only when Nmoneda names
                    ' Monex1 or Monex2 and that rate is positive; for example, 100 at NtasaA 4
                    ' becomes 25. Any other name leaves the stored price unchanged.
                    If Nmoneda = Monex1.ToString Then
                        If NtasaA > 0 Then
                            NebPriceunit = NebPriceunit / NtasaA
                        End If
                    ElseIf Nmoneda = Monex2.ToString Then
                        If NtasaB > 0 Then
                            NebPriceunit = NebPriceunit / NtasaB
                        End If
                    End If


                    ' String concatenation gives "-25" for a return, which converts back to -25,
                    ' so Subtotal and every later amount on that line come out negative while
                    ' cantNow stays positive.
                    Dim strNebPriceunit As Double = pest & NebPriceunit
                    Nproduct(4) = My_Formati(strNebPriceunit, DecTot, 1)
                    ' The per-line discount is fixed at 0, so columns 5 and 6 show zero and the
                    ' adjusted price equals the unit price.
                    Dim strDescuentoPorlinearPerInt As Double = 0
                    Nproduct(5) = My_Formati(strDescuentoPorlinearPerInt, DecTot, 1)
                    Dim DcountTotalXproduct As Double = strNebPriceunit * strDescuentoPorlinearPerInt / 100
                    Nproduct(6) = My_Formati(DcountTotalXproduct, DecTot, 1)


                    Dim totalPrecioaunit As Double = strNebPriceunit - DcountTotalXproduct
                    Nproduct(7) = My_Formati(totalPrecioaunit, DecTot, 1)
                    Dim Subtotal As Double = totalPrecioaunit * cantNow
                    Nproduct(8) = My_Formati(Subtotal, DecTot, 1)


                    '''''''RealTimeGlobalDesc
                    Nproduct(9) = My_Formati(GlobalDescuento, DecTot, 1)

                    ' The sale-wide discount percentage applies to the line subtotal: subtotal 200
                    ' at 10 gives 20 off, leaving 180.
                    Dim TotalDcountXGlob As Double = Subtotal * GlobalDescuento / 100
                    Nproduct(10) = My_Formati(TotalDcountXGlob, DecTot, 1)
                    Dim TotalDcountAtSubTotal As Double = Subtotal - TotalDcountXGlob
                    Nproduct(11) = My_Formati(TotalDcountAtSubTotal, DecTot, 1)

                    inTaxid = Val(MyData.Rows(x).Item("dv_taxid").ToString)
                    Nproduct(12) = DevTaxNameSTR(inTaxid)
                    ' The rate is looked up by the tax name just stored; at a rate of 16, 180
                    ' gives 28.8 tax and 208.8 in total.
                    Dim MontoIva As Double = TotalDcountAtSubTotal * DevTaxNowValorDbl(Nproduct(12)) / 100
                    Nproduct(13) = My_Formati(MontoIva, DecTot, 1)
                    Dim SubtotalIncorporaTax As Double = TotalDcountAtSubTotal + MontoIva
                    Nproduct(14) = My_Formati(SubtotalIncorporaTax, DecTot, 1)




                    Dim NUnMedida As Integer = Val(MyData.Rows(x).Item("dv_medida").ToString)
                    Nproduct(15) = DevUniMedidaStr(NUnMedida)
                    ' Val followed by CStr normalizes numeric text, so "007" is shown as "7".
                    Nproduct(16) = CStr(Val(MyData.Rows(x).Item("dv_cce").ToString))
                    Nproduct(17) = CStr(Val(MyData.Rows(x).Item("dv_idpedido").ToString))
                    Nproduct(18) = FechaFormatedCustomFromYMD(MyData.Rows(x).Item("dv_dateseals").ToString)
                    Nproduct(19) = nCliente
                    Nproduct(20) = nRifcliente
                    Nproduct(21) = nVendedorx
                    Lreports.Dbh.Rows.Add(Nproduct)
                Next
            End If
            ' Every row read is added to Dbh, so this count equals the number of lines appended.
            Dim rets As Integer = MyData.Rows.Count
            CN_Close(CoN)
            Return rets
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

End Class

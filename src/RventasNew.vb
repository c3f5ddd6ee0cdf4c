Imports MySql.Data.MySqlClient

''' <summary>
''' Documents of ventas by date range and criterion. Reportes, ReportsAll, Espreports and Main fill
''' it through InicioReporte/SetDatosIniciales and CargarRepDocs, often without showing it, so the
''' grid columns and total labels are set up in the constructor and nothing depends on Load.
''' Db1 columns: 0 fecha, 1 tipo, 2 pedido, 3 documento, 4 hora, 5 cliente, 6 RIF, 7 condición,
''' 8 total (Mone), 9 costo, 10 usuario, 11 equipo. LblCampo1..24 count the documents by kind,
''' lte1..16 add the payments of the documents by currency (1-6) and by card (11-16).
''' </summary>
Public Class RventasNew
    Private mUsuario As String = "Todos"
    Private mEquipo As String = ""
    ''' <summary>
    ''' Holds the rows of the last query. The profit report reads this table rather than Db1, so it
    ''' always shows whatever CargarRepDocs loaded last.
    ''' </summary>
    Private mDatos As New DataTable

    ''' <summary>
    ''' The columns are built before InicioReporte, so callers can run CargarRepDocs on a window
    ''' that was never shown. CargarRepDocs renames column 8 and would fail if Db1 had no columns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        PrepararColumnas()
        InicioReporte()
    End Sub

    Private Sub PrepararColumnas()
        Db1.Columns.Clear()
        Db1.Columns.Add("0", "Fecha")
        Db1.Columns.Add("1", "Tipo")
        Db1.Columns.Add("2", "Pedido")
        Db1.Columns.Add("3", "Documento")
        Db1.Columns.Add("4", "Hora")
        Db1.Columns.Add("5", "Cliente")
        ' The RIF column takes its header from idpais, so the caption follows the configured
        ' country label.
        Db1.Columns.Add("6", idpais.ToString)
        Db1.Columns.Add("7", "Condición")
        Db1.Columns.Add("8", "Total")
        Db1.Columns.Add("9", "Costo")
        Db1.Columns.Add("10", "Usuario")
        Db1.Columns.Add("11", "Equipo")
        Db1.Columns(0).Width = 75
        Db1.Columns(1).Width = 45
        Db1.Columns(2).Width = 60
        Db1.Columns(5).Width = 220
        Db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Empties the grid and puts every count and currency total back to 0 with its caption.
    ''' </summary>
    Public Sub InicioReporte()
        Db1.Rows.Clear()
        ' A fresh table is needed because Fill appends to an existing one. Reusing mDatos would
        ' stack each load on top of the previous one.
        mDatos = New DataTable
        Dim titulos() As String = {"Facturas", "Notas de Débito", "Notas de Crédito", "Cobros", "Anulados", "Operaciones con Error",
            "Proformas", "Proformas Facturadas", "Documentos a Crédito", "Ventas No Fiscales", "Devoluciones No Fiscales",
            "Notas de Crédito No Fiscales", "Notas de Entrega", "Notas de Entrega Anuladas", "Ordenes de Compra", "Predespacho",
            "Apartados", "Apartados Pagados", "Reservaciones", "Reservaciones Parciales", "Reservaciones Pagadas",
            "Reservaciones Facturadas", "Notas de Servicio", "Participaciones"}
        ' The controls are looked up by name inside FlowOperaciones. Each of LblTit1..24 and
        ' LblCampo1..24 must exist there, or Controls() returns Nothing and the assignment throws.
        For i As Integer = 1 To 24
            FlowOperaciones.Controls("LblTit" & i).Text = titulos(i - 1)
            FlowOperaciones.Controls("LblCampo" & i).Text = "0"
        Next
        ' All 16 slots are blanked first. Only 1-6 and 11-16 get captions below, so slots 7-10
        ' stay empty.
        For i As Integer = 1 To 16
            FlowFiscal.Controls("lt" & i).Text = ""
            FlowFiscal.Controls("lte" & i).Text = "0"
        Next
        ' Currency index i feeds two slots, cash in lt(i+1) and cards in lt(i+11). For example,
        ' currency 0 labels lt1 and lt11. CargarRepDocs fills lte with the same pairing.
        For i As Integer = 0 To 5
            FlowFiscal.Controls("lt" & (i + 1)).Text = "Cobrado en " & DevMonedaSTR(i)
            FlowFiscal.Controls("lt" & (i + 11)).Text = "Tarjetas en " & DevMonedaSTR(i)
        Next
    End Sub

    ''' <summary>
    ''' Sets the window up from the menu (today's documents of every user) and loads them.
    ''' </summary>
    Public Sub SetDatosIniciales(ByVal nusuario As String, ByVal nequipo As String, ByVal fecha1 As String, ByVal fecha2 As String, ByVal titulo As String, ByVal criterio As String, ByVal datacriterio As String, ByVal moneda As String, ByVal modo As Integer)
        Me.Text = titulo
        If nusuario = "" Then nusuario = "Todos"
        If criterio = "" Then criterio = "Todos"
        mUsuario = nusuario
        mEquipo = nequipo
        lblCriterio.Text = criterio
        TxtCriterio.Text = datacriterio
        ' A string that is not a date leaves the picker at its current value.
        If IsDate(fecha1) Then Date1.Value = CDate(fecha1)
        If IsDate(fecha2) Then Date2.Value = CDate(fecha2)
        ' modo 1 and 2 map to the exact texts that CargarRepDocs compares against. Any other
        ' number gives a free range.
        If modo = 1 Then
            CmbMoving.Text = "EL DIA"
        ElseIf modo = 2 Then
            CmbMoving.Text = "MES"
        Else
            CmbMoving.Text = "POR RANGO"
        End If
        CmbMoving.Enabled = True
        ' The raw date strings are passed rather than the picker values. If fecha1 is not a date,
        ' the load returns False with the grid already emptied.
        CargarRepDocs(mUsuario, mEquipo, fecha1, fecha2, CmbMoving.Text, lblCriterio.Text, True, False, moneda, 0)
    End Sub

    ''' <summary>
    ''' Loads the documents of ventas for the period into Db1 and fills the counts and totals.
    ''' modo "EL DIA" takes fecha1 only, "MES" the whole month of fecha1, anything else fecha1 to
    ''' fecha2. nusuario other than "Todos"/"" keeps that operator's documents, nequipo that
    ''' station's. A criterion other than "Todos" keeps the documents whose client, RIF or number
    ''' holds TxtCriterio. Returns True when the query ran, even with no rows.
    ''' </summary>
    Public Function CargarRepDocs(ByVal nusuario As String, ByVal nequipo As String, ByVal fecha1 As String, ByVal fecha2 As String, ByVal modo As String, ByVal criterio As String, ByVal conTotales As Boolean, ByVal soloFiscales As Boolean, ByVal moneda As String, ByVal nopcion As Integer) As Boolean
        ' The report is reset before any check, so a failed load shows an empty report rather than
        ' stale rows.
        InicioReporte()
        Lblmoneda.Text = moneda
        Db1.Columns(8).HeaderText = "Total " & moneda
        If Not IsDate(fecha1) Then Return False
        ' An invalid fecha2 turns the request into a single day.
        If Not IsDate(fecha2) Then fecha2 = fecha1
        Dim desde As Date = CDate(fecha1).Date
        Dim hasta As Date = CDate(fecha2).Date
        ' For "MES", fecha1 on day 17 of a 30-day month gives day 1 through day 30. If a range has
        ' fecha2 before fecha1, the between test matches nothing.
        If modo = "EL DIA" Then
            hasta = desde
        ElseIf modo = "MES" Then
            desde = New Date(desde.Year, desde.Month, 1)
            hasta = desde.AddMonths(1).AddDays(-1)
        End If
        mUsuario = nusuario
        mEquipo = nequipo

        ' If ConectaLe reports failure, nothing is queried and the method returns False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim sql As String = "select fpedid,fnumero,fdate,ftipo,fhora,fclienten,fclienterif,fcondicion,ftotal,fcostot,fexento,fbase1,fbase2,fbase3,fbase4,fuser,fequipo from ventas where fdate between @d1 and @d2"
        Dim cmd As New MySqlCommand()
        cmd.Connection = CoN
        cmd.Parameters.AddWithValue("@d1", desde)
        cmd.Parameters.AddWithValue("@d2", hasta)
        If nusuario <> "" And nusuario <> "Todos" Then
            sql &= " and fuser=@us"
            cmd.Parameters.AddWithValue("@us", nusuario)
        End If
        If nequipo <> "" Then
            sql &= " and fequipo=@eq"
            cmd.Parameters.AddWithValue("@eq", nequipo)
        End If
        ' The one @cr pattern is tested against three columns. For example, "123" keeps any
        ' document whose client name, RIF or number contains 123.
        If criterio <> "Todos" And criterio <> "" And TxtCriterio.Text.Trim <> "" Then
            sql &= " and (fclienten like @cr or fclienterif like @cr or fnumero like @cr)"
            cmd.Parameters.AddWithValue("@cr", "%" & TxtCriterio.Text.Trim & "%")
        End If
        cmd.CommandText = sql & " order by fdate asc, fpedid asc"
        Dim pagos As New DataTable
        Try
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(mDatos)
            If mDatos.Rows.Count > 0 Then
                ' This query runs only when documents were found. Its subquery repeats the date
                ' range and drops annulled documents, but it does not apply the user, station or
                ' criterion filters. Any extra payments it returns are discarded by the pedidos
                ' lookup below.
                Dim cmdp As New MySqlCommand("select i.sidped,i.stipodoc,i.stipopago,i.smoneda,i.smontob from ispagos i where i.sidped>0 and i.sidped in (select fpedid from ventas where fdate between @d1 and @d2 and fclienten<>'Anulado')", CoN)
                cmdp.Parameters.AddWithValue("@d1", desde)
                cmdp.Parameters.AddWithValue("@d2", hasta)
                Dim dap As New MySqlDataAdapter(cmdp)
                dap.Fill(pagos)
            End If
            ' The connection is closed on both the success and the failure path.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

        ' Indexes 1..24 map to LblCampo1..24, and index 0 is unused. Only 1, 2, 3, 4, 5, 9, 13 and
        ' 14 are incremented here, so the other labels always show 0.
        Dim cuenta(24) As Integer
        Dim pedidos As New Dictionary(Of String, Boolean)
        For Each r As DataRow In mDatos.Rows
            Dim tipo As String = r("ftipo").ToString
            ' A document counts as annulled only when its client name is exactly "Anulado".
            Dim anulado As Boolean = (r("fclienten").ToString = "Anulado")
            Db1.Rows.Add(CDate(r("fdate")).ToShortDateString, tipo, r("fpedid").ToString, r("fnumero").ToString, r("fhora").ToString, r("fclienten").ToString, r("fclienterif").ToString, r("fcondicion").ToString, My_Formati(CDbl(r("ftotal")), 2), My_Formati(CDbl(r("fcostot")), 2), r("fuser").ToString, r("fequipo").ToString)
            If anulado Then
                ' An annulled NTE counts in slot 14, and any other annulled document in slot 5.
                ' The row stays in the grid, grayed out. Because Continue skips the rest of the
                ' loop, it counts toward no type or credit, and its payments are never summed.
                If tipo = "NTE" Then cuenta(14) += 1 Else cuenta(5) += 1
                Db1.Rows(Db1.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
                Continue For
            End If
            Select Case tipo
                Case "FCT" : cuenta(1) += 1
                Case "NDB" : cuenta(2) += 1
                Case "NCD" : cuenta(3) += 1
                Case "COB" : cuenta(4) += 1
                Case "NTE" : cuenta(13) += 1
            End Select
            ' The condition is matched on its first four letters after upper-casing. For example,
            ' "credito 30" counts as a credit document.
            If r("fcondicion").ToString.ToUpper.StartsWith("CRED") Then cuenta(9) += 1
            ' The key joins the order number with the official type code. A payment is summed only
            ' when both its sidped and its stipodoc match a loaded, non-annulled document.
            pedidos(r("fpedid").ToString & "|" & DevTipoDocsOficialByte(tipo)) = True
        Next
        For i As Integer = 1 To 24
            FlowOperaciones.Controls("LblCampo" & i).Text = cuenta(i).ToString
        Next

        ' Payments belong to a document by order number and document type; cards are the debit
        ' and credit categories (2 and 3).
        Dim efectivo(5) As Double
        Dim tarjetas(5) As Double
        For Each p As DataRow In pagos.Rows
            If Not pedidos.ContainsKey(p("sidped").ToString & "|" & p("stipodoc").ToString) Then Continue For
            ' Val gives 0 for non-numeric text, so such a payment lands in currency 0. Values
            ' outside 0-5 are skipped.
            Dim nmon As Integer = CInt(Val(p("smoneda").ToString))
            If nmon < 0 Or nmon > 5 Then Continue For
            ' Categories 2 and 3 go to cards. Every other value, including a non-numeric one that
            ' reads as 0, counts as cash.
            Dim cat As Integer = CInt(Val(p("stipopago").ToString))
            If cat = 2 Or cat = 3 Then
                tarjetas(nmon) += CDbl(p("smontob"))
            Else
                efectivo(nmon) += CDbl(p("smontob"))
            End If
        Next
        For i As Integer = 0 To 5
            FlowFiscal.Controls("lte" & (i + 1)).Text = My_Formati(efectivo(i), 2)
            FlowFiscal.Controls("lte" & (i + 11)).Text = My_Formati(tarjetas(i), 2)
        Next
        Return True
    End Function

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        If TxtCriterio.Text.Trim = "" Then lblCriterio.Text = "Todos" Else lblCriterio.Text = "Cliente o Documento"
        ' This run uses the picker dates and the current Mone, not the values that
        ' SetDatosIniciales received.
        If Not CargarRepDocs(mUsuario, mEquipo, Date1.Value.ToShortDateString, Date2.Value.ToShortDateString, CmbMoving.Text, lblCriterio.Text, True, False, Mone.ToString, 0) Then
            MsgBox("No se pudo cargar el reporte", MsgBoxStyle.Exclamation, "Reporte de Documentos")
        End If
    End Sub

    ''' <summary>
    ''' Profit of the loaded documents (sale without taxes minus cost) in Lreports. Credit notes
    ''' subtract; annulled documents and receipts do not count.
    ''' </summary>
    Private Sub ReporteDeUtilidadOGananciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeUtilidadOGananciaToolStripMenuItem.Click
        ' Lreports is one shared form. Its grid and columns are rebuilt each time, so a previous
        ' report's layout does not carry over.
        Lreports.BorrarAqui()
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add("0", "Fecha")
        Lreports.Dbh.Columns.Add("1", "Tipo")
        Lreports.Dbh.Columns.Add("2", "Documento")
        Lreports.Dbh.Columns.Add("3", "Cliente")
        Lreports.Dbh.Columns.Add("4", "Venta S/" & IVApais.ToString & " " & Mone.ToString)
        Lreports.Dbh.Columns.Add("5", "Costo " & Mone.ToString)
        Lreports.Dbh.Columns.Add("6", "Utilidad " & Mone.ToString)
        Lreports.Dbh.Columns.Add("7", "% Utilidad")
        Lreports.Dbh.Columns(3).Width = 220
        For c As Integer = 4 To 7
            Lreports.Dbh.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Dim tventa As Double = 0
        Dim tcosto As Double = 0
        For Each r As DataRow In mDatos.Rows
            Dim tipo As String = r("ftipo").ToString
            If r("fclienten").ToString = "Anulado" Then Continue For
            ' Only FCT, NDB, NCD and NTE count. Receipts and any other type are skipped.
            If tipo <> "FCT" And tipo <> "NDB" And tipo <> "NCD" And tipo <> "NTE" Then Continue For
            ' For example, an NCD whose bases total 100 with a cost of 60 yields sale -100, cost
            ' -60 and profit -40. Its percentage is (-100 - -60) / -100 * 100 = 40.
            Dim signo As Double = If(tipo = "NCD", -1, 1)
            ' The sale amount is the exempt part plus the four taxable bases, so taxes are left
            ' out.
            Dim venta As Double = signo * (CDbl(r("fexento")) + CDbl(r("fbase1")) + CDbl(r("fbase2")) + CDbl(r("fbase3")) + CDbl(r("fbase4")))
            Dim costo As Double = signo * CDbl(r("fcostot"))
            Dim porcen As Double = 0
            ' A zero sale shows 0% instead of dividing by zero. For example, a sale of 200 with a
            ' cost of 150 gives 25.
            If venta <> 0 Then porcen = (venta - costo) / venta * 100
            Lreports.Dbh.Rows.Add(CDate(r("fdate")).ToShortDateString, tipo, r("fnumero").ToString, r("fclienten").ToString, My_Formati(venta, 2, 1), My_Formati(costo, 2, 1), My_Formati(venta - costo, 2, 1), My_Formati(porcen, 2))
            tventa += venta
            tcosto += costo
        Next
        Lreports.lbl1.Text = "Total Ventas:"
        Lreports.lblp1.Text = My_Formati(tventa, 2, 1)
        Lreports.lbl2.Text = "Total Costos:"
        Lreports.lblp2.Text = My_Formati(tcosto, 2, 1)
        Lreports.lbl3.Text = "Utilidad:"
        Lreports.lblp3.Text = My_Formati(tventa - tcosto, 2, 1)
        Lreports.lbltitulor.Text = "Reporte de Utilidad o Ganancia (" & Me.Text & ")"
        Lreports.Label1.Text = "45"
        ' The report opens as an MDI child of Main and is brought to the front when it is already
        ' open.
        Lreports.MdiParent = Main
        Lreports.Show()
        Lreports.BringToFront()
    End Sub

    Private Sub SorteoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SorteoToolStripMenuItem.Click
        ' The draw needs at least one loaded row. It receives only the row count.
        If Db1.RowCount = 0 Then Exit Sub
        SorteoLocal.lbltotalfilas.Text = Db1.RowCount.ToString
        SorteoLocal.ShowDialog()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Sales book (ventas: FCT, NDB, NCD), purchase book (lbcompras) and their summary. Callers set
''' date1/date2, cmbmoving ("Mes"/"Rango") and cmbmodo, then PreparoCriterio and Mostrardato fill the
''' sales book and lblp*; EjecutarOrdenes fills the purchase book, elblp* and the summary. With Tag
''' "Reporte remoto" the caller has already done the first two and Load leaves them alone.
''' The totals hold plain numbers (no group separators): ReportsAll.Gerencial reads them with CDbl.
''' </summary>
Public Class Libros
    ''' <summary>
    ''' Period bounds shared by both queries; PreparoCriterio sets them, so until it runs both hold
    ''' the current day.
    ''' </summary>
    Private fDesde As Date = Today
    Private fHasta As Date = Today

    Public Sub New()
        InitializeComponent()
        cmbmoving.Text = "Mes"
        cmbmodo.Text = "Completo"
        ' Headers are built once here from IVApais, idpais and the rates Iva1 to Iva3, so later
        ' changes to those values do not reach the column titles.
        Dim cv() As String = {"Fecha", "Tipo", "Documento", "Control", "Doc. Afectado", idpais.ToString, "Nombre o Razón Social", "Total con " & IVApais.ToString, "Exento", "Base Imp. " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base Imp. " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%", "Base Imp. " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", IVApais.ToString & " Retenido", "IGTF"}
        Dim cc() As String = {"Fecha", "Tipo", "Factura", "Nota de Crédito", "Control", "Doc. Afectado", idpais.ToString, "Proveedor", "Total con " & IVApais.ToString, "Exento", "Base Imp. " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base Imp. " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%", "Base Imp. " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", IVApais.ToString & " Retenido"}
        ' The third argument is the first right-aligned column: "Total con" onwards in each book,
        ' and both money columns in the summary.
        ArmarColumnas(dbv, cv, 7)
        ArmarColumnas(dbc, cc, 8)
        ArmarColumnas(dbr, {"Concepto", "Base Imponible " & Mone.ToString, IVApais.ToString & " " & Mone.ToString}, 1)
        dbr.Columns(0).Width = 320
    End Sub

    ''' <summary>
    ''' Columns are named by their index as text ("0", "1", ...), so they can be addressed by number
    ''' or by that name.
    ''' </summary>
    Private Sub ArmarColumnas(ByVal gr As DataGridView, ByVal titulos() As String, ByVal desdeMonto As Integer)
        gr.Columns.Clear()
        For i As Integer = 0 To titulos.Length - 1
            gr.Columns.Add(CStr(i), titulos(i))
            If i >= desdeMonto Then gr.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' "Mes" covers the month of date1, anything else date1 to date2.
    ''' </summary>
    Public Sub PreparoCriterio(ByVal modo As String)
        If modo = "Mes" Then
            ' For a date1 on day 17 of a 30-day month, fDesde is the 1st and fHasta the 30th, one
            ' day before the 1st of the next month.
            fDesde = New Date(date1.Value.Year, date1.Value.Month, 1)
            fHasta = fDesde.AddMonths(1).AddDays(-1)
            ' date2 is overwritten so the picker shows the month end actually used.
            date2.Value = fHasta
            lbldondeE.Text = Dev_Mes(fDesde.Month) & "-" & fDesde.Year
        Else
            fDesde = date1.Value.Date
            fHasta = date2.Value.Date
            ' An inverted range collapses to the single day fDesde.
            If fHasta < fDesde Then fHasta = fDesde
            lbldondeE.Text = fDesde.ToShortDateString & " - " & fHasta.ToShortDateString
        End If
    End Sub

    Private Function Fm(ByVal v As Double) As String
        Return My_Formati(v, 2)
    End Function

    ''' <summary>
    ''' Sales book: fiscal documents of the period, credit notes with negative amounts, annulled
    ''' documents listed with zero amounts. "Resumido" gives one line per day instead.
    ''' </summary>
    Public Sub Mostrardato(ByVal modo As String)
        dbv.Rows.Clear()
        ' Totals by slot: 1 to 9 follow the amount columns from total through retained tax, 13 and
        ' 14 split the total by customer ID, 20 holds IGTF; other slots stay zero and are never
        ' shown.
        Dim t(20) As Double
        Dim dt As DataTable = DatosVentana.Tabla("select fdate,ftipo,fnumero,fnfact2,fnafec,fclienterif,fclienten,ftotal,fexento,fbase1,fiva1,fbase2,fiva2,fbase3,fiva3,fretiva,fespec from ventas where fdate between @p0 and @p1 and ftipo in ('FCT','NDB','NCD') order by fdate asc, fnumero asc", fDesde, fHasta)
        Dim resumen As New SortedDictionary(Of Date, Double())
        For Each r As DataRow In dt.Rows
            ' Credit notes enter as negatives and annulled documents as zero, so a note of 100
            ' against a sale of 100 nets to 0 in every total.
            Dim signo As Double = If(r("ftipo").ToString = "NCD", -1, 1)
            If r("fclienten").ToString = "Anulado" Then signo = 0
            Dim m(9) As Double
            Dim campos() As String = {"ftotal", "fexento", "fbase1", "fiva1", "fbase2", "fiva2", "fbase3", "fiva3", "fretiva", "fespec"}
            For k As Integer = 0 To 9
                m(k) = signo * CDbl(r(campos(k)))
            Next
            For k As Integer = 0 To 8
                t(k + 1) += m(k)
            Next
            t(20) += m(9)
            Dim rif As String = r("fclienterif").ToString.ToUpper
            ' IDs starting with J or G go to lblp13, all others to lblp14; a 50 total for a J
            ' customer adds 50 to t(13).
            If rif.StartsWith("J") Or rif.StartsWith("G") Then t(13) += m(0) Else t(14) += m(0)
            Dim fecha As Date = CDate(r("fdate"))
            ' In Resumido mode rows are only accumulated per date; they reach the grid after the
            ' loop, in date order because the SortedDictionary keeps its keys sorted.
            If cmbmodo.Text = "Resumido" Then
                If Not resumen.ContainsKey(fecha) Then
                    Dim nuevo(9) As Double
                    resumen(fecha) = nuevo
                End If
                For k As Integer = 0 To 9
                    resumen(fecha)(k) += m(k)
                Next
            Else
                dbv.Rows.Add(fecha.ToShortDateString, r("ftipo").ToString, r("fnumero").ToString, r("fnfact2").ToString, r("fnafec").ToString, rif, r("fclienten").ToString, Fm(m(0)), Fm(m(1)), Fm(m(2)), Fm(m(3)), Fm(m(4)), Fm(m(5)), Fm(m(6)), Fm(m(7)), Fm(m(8)), Fm(m(9)))
            End If
        Next
        For Each par As KeyValuePair(Of Date, Double()) In resumen
            Dim m() As Double = par.Value
            dbv.Rows.Add(par.Key.ToShortDateString, "RES", "", "", "", "", "Resumen del día", Fm(m(0)), Fm(m(1)), Fm(m(2)), Fm(m(3)), Fm(m(4)), Fm(m(5)), Fm(m(6)), Fm(m(7)), Fm(m(8)), Fm(m(9)))
        Next
        ' Labels are found by name inside FlowVentas; EjecutarOrdenes later reads lblp1 to lblp9
        ' back from this text, so this step has to run before it.
        For Each i As Integer In New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 13, 14, 20}
            FlowVentas.Controls("lblp" & i).Text = Fm(t(i))
        Next
    End Sub

    ''' <summary>
    ''' Purchase book of the period and the summary of tax charged on sales against tax paid on
    ''' purchases. A row with a credit-note number subtracts; an annulled row counts zero.
    ''' </summary>
    Public Sub EjecutarOrdenes()
        dbc.Rows.Clear()
        Dim t(9) As Double
        Dim dt As DataTable = DatosVentana.Tabla("select lbfecha,lbtipo,lbnfac,lbnnc,lbctrl,lbnafec,lbrif,lbnombre,lbanula,lbtotal,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbreten from lbcompras where lbfecha between @p0 and @p1 order by lbfecha asc", fDesde, fHasta)
        For Each r As DataRow In dt.Rows
            ' Any non-empty credit-note number makes the row negative; an lbanula whose numeric
            ' value is non-zero makes it count zero.
            Dim signo As Double = If(r("lbnnc").ToString <> "", -1, 1)
            If Val(r("lbanula").ToString) <> 0 Then signo = 0
            Dim m(8) As Double
            Dim campos() As String = {"lbtotal", "lbexento", "lbbase1", "lbiva1", "lbbase2", "lbiva2", "lbbase3", "lbiva3", "lbreten"}
            For k As Integer = 0 To 8
                m(k) = signo * CDbl(r(campos(k)))
                t(k + 1) += m(k)
            Next
            dbc.Rows.Add(CDate(r("lbfecha")).ToShortDateString, r("lbtipo").ToString, r("lbnfac").ToString, r("lbnnc").ToString, r("lbctrl").ToString, r("lbnafec").ToString, r("lbrif").ToString, r("lbnombre").ToString, Fm(m(0)), Fm(m(1)), Fm(m(2)), Fm(m(3)), Fm(m(4)), Fm(m(5)), Fm(m(6)), Fm(m(7)), Fm(m(8)))
        Next
        For i As Integer = 1 To 9
            FlowCompras.Controls("elblp" & i).Text = Fm(t(i))
        Next

        dbr.Rows.Clear()
        Dim v(20) As Double
        For Each i As Integer In New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9}
            ' Sales totals come back from the text Mostrardato left in the labels, so Fm has to
            ' keep producing text CDbl can parse, or this step throws.
            v(i) = CDbl(FlowVentas.Controls("lblp" & i).Text)
        Next
        dbr.Rows.Add("DÉBITOS FISCALES (VENTAS)", "", "")
        dbr.Rows.Add("Ventas Exentas", Fm(v(2)), Fm(0))
        dbr.Rows.Add("Ventas Alícuota " & Iva1 & "%", Fm(v(3)), Fm(v(4)))
        dbr.Rows.Add("Ventas Alícuota " & Iva2 & "%", Fm(v(5)), Fm(v(6)))
        dbr.Rows.Add("Ventas Alícuota " & Iva3 & "%", Fm(v(7)), Fm(v(8)))
        ' Debits add the three bases and the three taxes; exempt sales are listed but left out of
        ' the totals.
        dbr.Rows.Add("Total Débitos Fiscales", Fm(v(3) + v(5) + v(7)), Fm(v(4) + v(6) + v(8)))
        dbr.Rows.Add("CRÉDITOS FISCALES (COMPRAS)", "", "")
        dbr.Rows.Add("Compras Exentas", Fm(t(2)), Fm(0))
        dbr.Rows.Add("Compras Alícuota " & Iva1 & "%", Fm(t(3)), Fm(t(4)))
        dbr.Rows.Add("Compras Alícuota " & Iva2 & "%", Fm(t(5)), Fm(t(6)))
        dbr.Rows.Add("Compras Alícuota " & Iva3 & "%", Fm(t(7)), Fm(t(8)))
        dbr.Rows.Add("Total Créditos Fiscales", Fm(t(3) + t(5) + t(7)), Fm(t(4) + t(6) + t(8)))
        dbr.Rows.Add("", "", "")
        dbr.Rows.Add(IVApais.ToString & " Retenido por Compradores", "", Fm(v(9)))
        dbr.Rows.Add(IVApais.ToString & " Retenido a Vendedores", "", Fm(t(9)))
        ' Sales tax minus purchase tax minus tax retained by buyers: 1600 charged, 900 paid and
        ' 200 retained give 500. The retention made to sellers, t(9), is listed above but not
        ' subtracted.
        dbr.Rows.Add("Cuota Tributaria del Período", "", Fm((v(4) + v(6) + v(8)) - (t(4) + t(6) + t(8)) - v(9)))
    End Sub

    Private Sub Libros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the remote tag the sales labels are already filled, so only the purchase book and
        ' the summary are rebuilt from them.
        If CStr(Me.Tag) <> "Reporte remoto" Then
            PreparoCriterio(cmbmoving.Text)
            Mostrardato(cmbmoving.Text)
        End If
        EjecutarOrdenes()
        ' date2 is editable only in Rango mode; in Mes it is derived from date1.
        date2.Enabled = (cmbmoving.Text = "Rango")
    End Sub

    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        date2.Enabled = (cmbmoving.Text = "Rango")
    End Sub

    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles BtnConsultar.Click
        ' Order matters: the period first, then the sales labels, then the purchase book and
        ' summary that read them.
        PreparoCriterio(cmbmoving.Text)
        Mostrardato(cmbmoving.Text)
        EjecutarOrdenes()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class

Imports MySql.Data.MySqlClient

''' <summary>
''' Administrative balance of the month of date1 up to the cash date: column A income (sales less
''' credit notes), column B outgoings (purchases and expenses), both in Mone (amounts in other
''' currencies already converted). lbla/lblb hold the column totals. Espreports calls
''' preparartodo and reads db1 without showing the window.
''' </summary>
Public Class BalanceEmpresa

    ''' <summary>
    ''' Columns are built here so their headers carry the currency Mone: column 1 is income (A) and
    ''' column 2 is outgoings (B), both right-aligned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        db1.Columns.Clear()
        db1.Columns.Add("0", "Descripción")
        db1.Columns.Add("1", "Monto A " & Mone.ToString)
        db1.Columns.Add("2", "Monto B " & Mone.ToString)
        db1.Columns(0).Width = 360
        db1.Columns(1).Width = 150
        db1.Columns(2).Width = 150
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The period starts from Main's cash date when it parses as a date; otherwise the picker
        ' keeps its default value.
        If IsDate(Main.LblFecaja.Text) Then date1.Value = CDate(Main.LblFecaja.Text)
    End Sub

    Private Function Sumar(ByVal sql As String, ByVal d1 As Date, ByVal d2 As Date) As Double
        Dim cmd As New MySqlCommand(sql, CoN)
        cmd.Parameters.AddWithValue("@d1", d1)
        cmd.Parameters.AddWithValue("@d2", d2)
        Dim v As Object = cmd.ExecuteScalar()
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return CDbl(v)
    End Function

    Public Sub preparartodo()
        ' Grid and totals are reset first, so a failed connection or query shows a zero balance
        ' instead of the previous figures.
        db1.Rows.Clear()
        lbla.Text = "0"
        lblb.Text = "0"
        ' desde is the 1st of date1's month and hasta its last day: for a February date,
        ' AddMonths(1) gives the 1st of March and AddDays(-1) the 28th or 29th.
        Dim desde As New Date(date1.Value.Year, date1.Value.Month, 1)
        Dim hasta As Date = desde.AddMonths(1).AddDays(-1)
        If IsDate(Main.LblFecaja.Text) Then
            ' While the month is still running, the range stops at the cash date, so later-dated
            ' documents are not counted.
            If hasta > CDate(Main.LblFecaja.Text) Then hasta = CDate(Main.LblFecaja.Text)
        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Dim ta As Double = 0
        Dim tb As Double = 0
        Try
            ' Credit notes (NCD) subtract, so an FCT of 100 and an NCD of 30 give 70; documents
            ' whose client is 'Anulado' are left out.
            Dim ventas As Double = Sumar("select sum(case when ftipo='NCD' then -ftotal else ftotal end) from ventas where fdate between @d1 and @d2 and ftipo in ('FCT','NDB','NCD','NTE') and fclienten<>'Anulado'", desde, hasta)
            ' Rows with lbnnc filled count negative, so 200 and a note of 50 give 150; cancelled
            ' rows and rows with lgasto set are excluded, which leaves expenses to lista_gastos.
            Dim compras As Double = Sumar("select sum(case when lbnnc<>'' then -lbtotal else lbtotal end) from lbcompras where lbanula=0 and lgasto=0 and lbfecha between @d1 and @d2", desde, hasta)
            Dim gastos As Double = Sumar("select sum(gbtotal) from lista_gastos where gfecha between @d1 and @d2", desde, hasta)
            CN_Close(CoN)
            db1.Rows.Add("Ventas del período (" & desde.ToShortDateString & " - " & hasta.ToShortDateString & ")", My_Formati(ventas, 2, 1), "")
            db1.Rows.Add("Compras del período", "", My_Formati(compras, 2, 1))
            db1.Rows.Add("Gastos del período", "", My_Formati(gastos, 2, 1))
            ' Totals are taken only after all three queries succeed; any exception leaves ta and
            ' tb at 0.
            ta = ventas
            tb = compras + gastos
        Catch ex As Exception
            CN_Close(CoN)
        End Try
        lbla.Text = My_Formati(ta, 2, 1)
        lblb.Text = My_Formati(tb, 2, 1)
    End Sub

    Private Sub BalanceEmpresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        preparartodo()
    End Sub

    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles BtnConsultar.Click
        preparartodo()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class

Imports MySql.Data.MySqlClient

''' <summary>
''' Service picker: lists services whose code or description matches the search, priced in the
''' display currency, and hands the chosen one to the form named in lblllamada.
''' </summary>
Public Class Listados

    Private Sub Listados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Db1.Columns.Clear()
        Db1.Columns.Add("0", "Código")
        Db1.Columns.Add("1", "Descripción")
        Db1.Columns.Add("2", "Precio " & Mone.ToString)
        Db1.Columns.Add("3", "Impuesto")
        Db1.Columns(0).Width = 110
        Db1.Columns(1).Width = 380
        Db1.Columns(2).Width = 110
        Db1.Columns(3).Width = 90
        Db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Sin destino (listado desde el menú) no hay nada que seleccionar.
        btnseleccionar.Enabled = (lblllamada.Text <> "")
        ' A quantity applies only when the choice goes to Pago or inscribir; Productos de Servicio
        ' passes the code alone.
        nucant.Enabled = (lblllamada.Text = "Mensualidades" Or lblllamada.Text = "Inscripciones")
        ListarServicios("")
    End Sub

    Private Sub Listados_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtbuscar.Focus()
    End Sub

    Private Sub ListarServicios(ByVal bfind As String)
        Db1.Rows.Clear()
        ' When the connection fails the grid stays empty and lbltotal keeps its previous text.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select scode,sdescribe,sventa1,siva from servicios where scode like @b or sdescribe like @b order by sdescribe asc"
        ' The same pattern is matched against code and description; an empty search gives "%%",
        ' which lists every service.
        MyCommand.Parameters.AddWithValue("@b", "%" & bfind & "%")
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' The exchange rate is looked up once per search and applied to every row.
            Dim TasaProceso As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' sventa1 se guarda en la moneda de procesos con el impuesto incluido.
                Dim Precio As Double = PriceInDifMoneyUPS(CDbl(MyData.Rows(i).Item("sventa1").ToString), TasaProceso)
                ' The price cell holds formatted text; Seleccionar turns it back into a number
                ' with CDbl, so the value handed on is the converted, rounded one.
                Db1.Rows.Add(MyData.Rows(i).Item("scode").ToString, MyData.Rows(i).Item("sdescribe").ToString, My_Formati(Precio, DecTot, 1), DevTaxNameSTR(CInt(Val(MyData.Rows(i).Item("siva").ToString))))
            Next
            lbltotal.Text = Db1.RowCount & " Servicios"
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub txtbuscar_TextChanged(sender As Object, e As EventArgs) Handles txtbuscar.TextChanged
        ' Every keystroke reruns the query against the database.
        ListarServicios(Trim(txtbuscar.Text))
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Seleccionar()
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        Seleccionar()
    End Sub

    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Seleccionar()
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Entrega el servicio elegido al formulario que abrió el listado, según lblllamada.
    ''' </summary>
    Private Sub Seleccionar()
        If Db1.RowCount = 0 Or Db1.CurrentRow Is Nothing Then Exit Sub
        Dim fila As Integer = Db1.CurrentRow.Index
        Dim ncodigo As String = Db1.Item(0, fila).Value
        Dim ndescribe As String = Db1.Item(1, fila).Value
        Dim nprecio As Double = CDbl(Db1.Item(2, fila).Value)
        Dim ntasa As String = Db1.Item(3, fila).Value
        Dim ncant As Double = CDbl(nucant.Value)
        ' An empty or unknown lblllamada matches no case, so nothing is handed on and the window
        ' stays open.
        Select Case lblllamada.Text
            Case "Mensualidades"
                Pago.Addotros(ncant, ncodigo, ndescribe, nprecio, ntasa)
                CerrarLuego()
            Case "Inscripciones"
                inscribir.Addotros(ncant, ncodigo, ndescribe, nprecio, ntasa)
                CerrarLuego()
            Case "Productos de Servicio"
                iServicios.FindServicio(ncodigo)
                CerrarLuego()
        End Select
    End Sub

    ''' <summary>
    ''' Cierra después de terminar el evento en curso (el doble clic de la grilla sigue usando la grilla
    ''' después del manejador).
    ''' </summary>
    Private Sub CerrarLuego()
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub

    Private Sub Listados_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing here releases the form as it closes, so the next use of the default instance
        ' starts with a fresh form.
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Dialog for a withholding document used as a payment method. It computes the amount as base times
''' percentage, requires a voucher number, and sends the amount, category and chosen date to
''' MediosPagosAdd. SetInfoData fills the fields and calls CalcularRetencion once. After that, the
''' amount is recomputed only while the user types in the base or percentage box. Closing without
''' Accept reports a zero amount dated with the cash date label, not dtfecha.
''' </summary>
Public Class Tpay_Docs
    Dim Aceptado As Boolean = False
    Dim MonedaLocal As String = ""
    Dim CategoriaLocal As String = ""

    Friend Sub SetInfoData(ByVal ntitulo As String, ByVal ntitulo2 As String, ByVal ncategoria As String, ByVal nmoneda As String, ByVal nmontobase As Double, ByVal nporcentaje As Double, ByVal nCajaAbierta As Boolean)
        Aceptado = False
        Me.Text = ntitulo2
        lbltitulo.Text = ntitulo
        CategoriaLocal = ncategoria
        MonedaLocal = nmoneda
        lblcategoria.Text = ncategoria & "   Moneda: " & nmoneda
        ' Un monto base negativo indica que la retención no se calcula sobre una base.
        If nmontobase < 0 Then nmontobase = 0
        txtbase.Text = My_Formati(nmontobase, DecTot, 0)
        txtporc.Text = nporcentaje
        txtref.Text = ""
        ' If the cash date label does not parse as a date, dtfecha keeps the value it already had.
        If IsDate(Main.LblFecaja.Text) Then dtfecha.Value = CDate(Main.LblFecaja.Text)
        ' Needed because the TextChanged handler ignores the assignments above, which happen while
        ' neither box has focus.
        CalcularRetencion()
    End Sub

    Private Sub CalcularRetencion()
        Dim nbase As Double = 0
        Dim nporc As Double = 0
        If IsNumeric(txtbase.Text) Then nbase = CDbl(txtbase.Text)
        If IsNumeric(txtporc.Text) Then nporc = CDbl(txtporc.Text)
        ' Non-numeric inputs count as 0. For example, a base of 1000 and a percentage of 75 give
        ' 1000 * 75 / 100 = 750 before formatting with DecTot.
        txtmonto.Text = My_Formati(nbase * nporc / 100, DecTot, 0)
    End Sub

    Private Sub txtbase_TextChanged(sender As Object, e As EventArgs) Handles txtbase.TextChanged, txtporc.TextChanged
        ' Only typing in either box recalculates, so a hand edit of txtmonto stays until the base
        ' or percentage changes again.
        If txtbase.Focused Or txtporc.Focused Then CalcularRetencion()
    End Sub

    Private Sub Numeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbase.KeyPress, txtporc.KeyPress, txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtmonto.Text) = False Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Documento")
            Exit Sub
        End If
        Dim nmonto As Double = My_Formati(CDbl(txtmonto.Text), DecTot, 0)
        If nmonto <= 0 Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Documento")
            Exit Sub
        End If
        ' The voucher number is checked only after the amount has passed its checks.
        If Trim(txtref.Text) = "" Then
            MsgBox("¡Debe especificar el número del comprobante!", MsgBoxStyle.Exclamation, "Documento")
            txtref.Focus()
            Exit Sub
        End If
        Aceptado = True
        ' The same amount goes as both values with a rate of 0, and the date is the picker value
        ' formatted as dd/MM/yyyy.
        MediosPagosAdd.GetRecibeValoresFrom(nmonto, nmonto, MonedaLocal, 0, Trim(txtref.Text), CategoriaLocal, 0, 0, dtfecha.Value.ToString("dd/MM/yyyy"))
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_Docs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Aceptado = False Then
            MediosPagosAdd.GetRecibeValoresFrom(0, 0, MonedaLocal, 0, "", "", 0, 0, Main.LblFecaja.Text)
        End If
    End Sub

    Private Sub Tpay_Docs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

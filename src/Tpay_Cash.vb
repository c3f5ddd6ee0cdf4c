''' <summary>
''' Dialog that takes one payment amount and reference in a single currency and reports it to
''' MediosPagosAdd through GetRecibeValoresFrom. SetInfoData must run first to fill the labels and
''' amount and to store the currency and IGTF flag. Accept validates the amount, sets Aceptado and
''' passes the amount on. FormClosing reports a zero amount whenever that flag is not set, so each
''' close of the dialog carries one report.
''' </summary>
Public Class Tpay_Cash
    Dim Aceptado As Boolean = False
    Dim MonedaLocal As String = ""
    Dim SicobraIgtfLocal As Byte = 0

    Friend Sub SetInfoData(ByVal ntipo As Byte, ByVal ntitulo As String, ByVal nlblmonto As String, ByVal nlblref As String, ByVal nmoneda As String, ByVal nmonto As Double, ByVal nreferencia As String, ByVal nCajaAbierta As Boolean, ByVal EsEfectivo As Boolean, ByVal nsicobraIgtf As Byte)
        ' Reset so that FormClosing sends the zero report unless Accept succeeds after this call.
        Aceptado = False
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo
        lblmonto.Text = nlblmonto
        lblref.Text = nlblref
        MonedaLocal = nmoneda
        lblmoneda.Text = "Moneda: " & nmoneda
        txtmonto.Text = My_Formati(nmonto, DecTot, 0)
        ' When nCajaAbierta is True, the suggested amount cannot be edited, only accepted or
        ' cancelled.
        txtmonto.ReadOnly = nCajaAbierta
        txtref.Text = nreferencia
        SicobraIgtfLocal = nsicobraIgtf
        lbligtf.Visible = (nsicobraIgtf = 1)
    End Sub

    Private Sub Tpay_Cash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtmonto.Focus()
        txtmonto.SelectAll()
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        ' Either decimal mark is replaced by the character code Cambiadecimales returns, before
        ' the filter below judges it.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then txtref.Focus()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtmonto.Text) = False Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Monto del pago")
            txtmonto.Focus()
            Exit Sub
        End If
        ' The check below runs on the value after My_Formati with DecTot, not on the raw text.
        Dim nmonto As Double = My_Formati(CDbl(txtmonto.Text), DecTot, 0)
        If nmonto <= 0 Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Monto del pago")
            txtmonto.Focus()
            Exit Sub
        End If
        ' Set before Close so that FormClosing does not send its zero report after this one.
        Aceptado = True
        ' The same value goes as both amounts, with a rate of 0.
        MediosPagosAdd.GetRecibeValoresFrom(nmonto, nmonto, MonedaLocal, 0, Trim(txtref.Text), "", 0, SicobraIgtfLocal, Main.LblFecaja.Text)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_Cash_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Sin Aceptar el monto devuelto es 0: MediosPagosAdd no registra el pago.
        If Aceptado = False Then
            MediosPagosAdd.GetRecibeValoresFrom(0, 0, MonedaLocal, 0, "", "", 0, 0, Main.LblFecaja.Text)
        End If
    End Sub

    Private Sub Tpay_Cash_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

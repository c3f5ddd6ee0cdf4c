''' <summary>
''' Dialog for a cash payment in another currency at a given exchange rate. SetInfoData converts the
''' amount owed with the rate, pre-fills the result as the amount to receive and shows both totals.
''' While the user types, Equivalente keeps lblequivale showing the entered amount passed through
''' PriceInDifMoneyUPS with TasaLocal. Accept sends both values, with currency and rate, to
''' MediosPagosAdd, and closing without Accept sends zeros with the same currency and rate.
''' </summary>
Public Class Tpay_CashOtra
    Dim Aceptado As Boolean = False
    Dim MonedaLocal As String = ""
    Dim TasaLocal As Double = 0
    Dim SicobraIgtfLocal As Byte = 0

    Friend Sub SetInfoData(ByVal ntitulo As String, ByVal nlblmonto As String, ByVal nmoneda As String, ByVal nmonto As Double, ByVal ntasa As Double, ByVal nCajaAbierta As Boolean, ByVal nflag As Boolean, ByVal nsicobraIgtf As Byte)
        Aceptado = False
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo
        lblmonto.Text = nlblmonto & " " & nmoneda
        MonedaLocal = nmoneda
        ' TasaLocal must be stored before txtmonto.Text is set below, because that assignment
        ' fires TextChanged and Equivalente reads the rate.
        TasaLocal = ntasa
        lblmoneda.Text = "Moneda: " & nmoneda & "   Tasa de Cambio: " & My_Formati(ntasa, DecTot, 1)
        Dim EnOtra As Double = PriceInDifMoneyDownS(nmonto, ntasa)
        lbldebe.Text = "Total a Pagar: " & Mone.ToString & " " & My_Formati(nmonto, DecTot, 1) & " = " & nmoneda & " " & My_Formati(EnOtra, DecTot, 1)
        txtmonto.Text = My_Formati(EnOtra, DecTot, 0)
        txtmonto.ReadOnly = nCajaAbierta
        txtref.Text = ""
        SicobraIgtfLocal = nsicobraIgtf
        lbligtf.Visible = (nsicobraIgtf = 1)
        ' Called explicitly because TextChanged does not fire when the new text equals the old
        ' one, which would leave lblequivale unset.
        Equivalente()
    End Sub

    Private Sub Equivalente()
        Dim nmonto As Double = 0
        ' Empty or non-numeric text counts as 0, so the label shows a zero equivalent instead of
        ' failing in CDbl.
        If IsNumeric(txtmonto.Text) Then nmonto = CDbl(txtmonto.Text)
        lblequivale.Text = "Equivale a " & Mone.ToString & " " & My_Formati(PriceInDifMoneyUPS(nmonto, TasaLocal), DecTot, 1)
    End Sub

    Private Sub txtmonto_TextChanged(sender As Object, e As EventArgs) Handles txtmonto.TextChanged
        Equivalente()
    End Sub

    Private Sub Tpay_CashOtra_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtmonto.Focus()
        txtmonto.SelectAll()
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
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
            Exit Sub
        End If
        Dim nOtra As Double = My_Formati(CDbl(txtmonto.Text), DecTot, 0)
        If nOtra <= 0 Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Monto del pago")
            Exit Sub
        End If
        ' This is the same conversion Equivalente shows in lblequivale, so the sent local value
        ' matches what the user saw.
        Dim nLocal As Double = PriceInDifMoneyUPS(nOtra, TasaLocal)
        Aceptado = True
        ' Unlike Tpay_Cash, the two amounts differ here: the converted value first, then the
        ' entered amount in MonedaLocal, with TasaLocal as the rate.
        MediosPagosAdd.GetRecibeValoresFrom(nLocal, nOtra, MonedaLocal, TasaLocal, Trim(txtref.Text), "", 0, SicobraIgtfLocal, Main.LblFecaja.Text)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_CashOtra_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Aceptado = False Then
            MediosPagosAdd.GetRecibeValoresFrom(0, 0, MonedaLocal, TasaLocal, "", "", 0, 0, Main.LblFecaja.Text)
        End If
    End Sub

    Private Sub Tpay_CashOtra_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

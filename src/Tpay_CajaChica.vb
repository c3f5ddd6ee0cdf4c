''' <summary>
''' Records a payment from petty cash and reports it to MediosPagosAdd.GetRecibeValoresFrom.
''' SetInfoData reads the balance from the first pipe field of TraerSaldoCajaChicaTodos, with "||"
''' appended before splitting. A non-numeric field leaves the balance at 0, and then every amount is
''' rejected. The reference defaults to "Pedido" plus the order number. Accept needs a numeric
''' amount, after My_Formati, that is above zero and not above the balance; for example, a balance
''' of 100 takes 100 but not 120. The payment is sent in currency Mone, labelled CAJA CHICA, with
''' bank and IGTF set to 0. Closing without accepting sends a zero amount.
''' </summary>
Public Class Tpay_CajaChica
    Dim Aceptado As Boolean = False
    Dim SaldoCaja As Double = 0

    Friend Sub SetInfoData(ByVal ntitulo As String, ByVal nmonto As Double, ByVal nCajaAbierta As Boolean, ByVal npedido As Integer)
        Aceptado = False
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo
        SaldoCaja = 0
        ' TraerSaldoCajaChicaTodos devuelve "saldo principal|saldo moneda 1|saldo moneda 2".
        Dim porCajaCh() As String = Split(TraerSaldoCajaChicaTodos() & "||", "|")
        If IsNumeric(porCajaCh(0)) Then SaldoCaja = CDbl(porCajaCh(0))
        lblsaldo.Text = "Saldo en Caja Chica: " & Mone.ToString & " " & My_Formati(SaldoCaja, DecTot, 1)
        txtmonto.Text = My_Formati(nmonto, DecTot, 0)
        txtmonto.ReadOnly = nCajaAbierta
        txtref.Text = "Pedido " & npedido
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtmonto.Text) = False Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Caja Chica")
            Exit Sub
        End If
        Dim nmonto As Double = My_Formati(CDbl(txtmonto.Text), DecTot, 0)
        If nmonto <= 0 Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Caja Chica")
            Exit Sub
        End If
        If nmonto > SaldoCaja Then
            MsgBox("¡El monto supera el saldo de la Caja Chica!", MsgBoxStyle.Exclamation, "Caja Chica")
            Exit Sub
        End If
        Aceptado = True
        MediosPagosAdd.GetRecibeValoresFrom(nmonto, nmonto, Mone.ToString, 0, Trim(txtref.Text), "CAJA CHICA", 0, 0, Main.LblFecaja.Text)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_CajaChica_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Aceptado = False Then
            MediosPagosAdd.GetRecibeValoresFrom(0, 0, Mone.ToString, 0, "", "", 0, 0, Main.LblFecaja.Text)
        End If
    End Sub

    Private Sub Tpay_CajaChica_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

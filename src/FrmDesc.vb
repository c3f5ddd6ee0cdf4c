''' <summary>
''' Shows a discount dialog in which the user gives either a percentage or an amount of the
''' subtotal, and the two boxes are kept in step. PrepareDescRecarg must be called first: it sets
''' the type, the maximum percentage and the subtotal that both conversions and the Accept checks
''' use. Each TextChanged handler acts only while its own box has focus, so the value it writes into
''' the other box does not echo back. On Accept, a valid percentage is written to Pago.lblprd, but
''' only for type 1.
''' </summary>
Public Class FrmDesc
    Dim TipoLocal As Byte = 1
    ''' <summary>
    ''' Until PrepareDescRecarg sets it, a maximum of 0 makes Accept reject any positive percentage.
    ''' </summary>
    Dim MaximoLocal As Double = 0
    Dim SubTotalLocal As Double = 0

    ''' <summary>
    ''' ntipo 1 = descuento sobre el sub total de Pago, limitado a nmaximo por ciento.
    ''' </summary>
    Friend Sub PrepareDescRecarg(ByVal ntipo As Byte, ByVal nmaximo As Double, ByVal nporcentaje As Double, ByVal nidmoneda As Integer, ByVal nsubtotal As Double, ByVal nmontodesc As Double)
        TipoLocal = ntipo
        MaximoLocal = nmaximo
        SubTotalLocal = nsubtotal
        lblsubtotal.Text = "Sub Total: " & DevMonedaSTR(nidmoneda) & " " & My_Formati(nsubtotal, DecTot, 1)
        lblmax.Text = "Máximo permitido: " & nmaximo & " %"
        txtporcent.Text = nporcentaje
        txtbsespecific.Text = My_Formati(nmontodesc, DecTot, 0)
    End Sub

    Private Sub txtporcent_TextChanged(sender As Object, e As EventArgs) Handles txtporcent.TextChanged
        ' Stops the feedback loop: this handler writes txtbsespecific, and that box's handler
        ' exits because it does not have focus.
        If txtporcent.Focused = False Then Exit Sub
        If IsNumeric(txtporcent.Text) Then
            ' Example: a subtotal of 200 at 15 % gives an amount of 30.
            txtbsespecific.Text = My_Formati(SubTotalLocal * CDbl(txtporcent.Text) / 100, DecTot, 0)
        End If
    End Sub

    Private Sub txtbsespecific_TextChanged(sender As Object, e As EventArgs) Handles txtbsespecific.TextChanged
        If txtbsespecific.Focused = False Then Exit Sub
        If IsNumeric(txtbsespecific.Text) And SubTotalLocal > 0 Then
            ' Example: 30 of 200 gives 15. The value is formatted to six decimals and read back,
            ' so the percentage is rounded to six places.
            txtporcent.Text = CDbl(Format(CDbl(txtbsespecific.Text) / SubTotalLocal * 100, "00.000000"))
        End If
    End Sub

    Private Sub Numeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtporcent.KeyPress, txtbsespecific.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Accepts digits, Backspace, Enter and both separators. Any other key is replaced by
            ' ChrW(0) and is dropped.
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtporcent.Text) = False Then
            MsgBox("¡Porcentaje incorrecto!", MsgBoxStyle.Exclamation, "Descuento")
            Exit Sub
        End If
        Dim nporc As Double = CDbl(txtporcent.Text)
        If nporc < 0 Then
            MsgBox("¡Porcentaje incorrecto!", MsgBoxStyle.Exclamation, "Descuento")
            Exit Sub
        End If
        ' A percentage equal to the maximum passes. With a maximum of 10, 12 is rejected.
        If nporc > MaximoLocal Then
            MsgBox("¡El descuento supera el máximo permitido de " & MaximoLocal & " %!", MsgBoxStyle.Exclamation, "Descuento no permitido")
            Exit Sub
        End If
        If TipoLocal = 1 Then
            Pago.lblprd.Text = CDbl(Format(nporc, "00.000000"))
        End If
        ' For any type other than 1, the dialog closes without writing anything.
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub FrmDesc_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

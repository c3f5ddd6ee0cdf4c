''' <summary>
''' Collects a partial payment against a debt total and hands it to Pago.AbonarAjuste. SetInfoData
''' is called before the form is shown: it sets the titles, labels and currency, and stores the
''' total in TotalLocal for the later limit check. It pre-fills the amount with npagado when that is
''' above zero, otherwise with the full total. The key filter maps a typed point or comma through
''' Cambiadecimales and discards anything but digits, separators, Backspace and Enter. On accept the
''' text must be numeric and, after My_Formati with DecTot, lie above zero and at or below the
''' total; for example, a total of 50 rejects both 0 and 60.
''' </summary>
Public Class TdeudaAjuste
    Dim TotalLocal As Double = 0

    Friend Sub SetInfoData(ByVal ntipo As Byte, ByVal nn As Integer, ByVal ntitulo As String, ByVal nlbl1 As String, ByVal nlbl2 As String, ByVal nmoneda As String, ByVal ntotal As Double, ByVal npagado As Double, ByVal nflagA As Boolean, ByVal nflagB As Boolean, ByVal nn2 As Integer)
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo
        Label1.Text = nlbl1
        Label2.Text = nlbl2
        lblmoneda.Text = "Moneda: " & nmoneda
        TotalLocal = ntotal
        lbltotal.Text = My_Formati(ntotal, DecTot, 1)
        If npagado > 0 Then
            txtabono.Text = My_Formati(npagado, DecTot, 0)
        Else
            txtabono.Text = My_Formati(ntotal, DecTot, 0)
        End If
    End Sub

    Private Sub TdeudaAjuste_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtabono.Focus()
        txtabono.SelectAll()
    End Sub

    Private Sub txtabono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtabono.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtabono.Text) = False Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Abono por Ajuste")
            Exit Sub
        End If
        Dim nabono As Double = My_Formati(CDbl(txtabono.Text), DecTot, 0)
        If nabono <= 0 Or nabono > TotalLocal Then
            MsgBox("¡El abono debe ser mayor a cero y no superar " & My_Formati(TotalLocal, DecTot, 1) & "!", MsgBoxStyle.Exclamation, "Abono por Ajuste")
            Exit Sub
        End If
        Pago.AbonarAjuste(nabono)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub TdeudaAjuste_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Abono (pago parcial) de la única mensualidad seleccionada en ControlPagosPerid: el monto
''' reemplaza el de la selección y se factura por FacturarAqui(1) ("ABONO A MENSUALIDAD"); ListoMes
''' lo suma al mes, que queda con abono pendiente.
''' </summary>
Public Class abono

    Friend Sub Get_Abono(ByVal total As String)
        lbltotal.Text = total
        txtabono.Text = ""
        lblmes.Text = ""
        If ControlPagosPerid.dbpl1.Rows.Count > 0 Then lblmes.Text = ControlPagosPerid.dbpl1.Item(0, 0).Value
    End Sub

    Private Sub abono_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "Total de la Mensualidad " & Mone.ToString
        Label2.Text = "Monto a Abonar " & Mone.ToString
    End Sub

    Private Sub txtabono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtabono.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ControlPagosPerid.dbpl1.Rows.Count <> 1 Then Exit Sub
        If Not IsNumeric(txtabono.Text) OrElse CDbl(txtabono.Text) <= 0 Then
            MsgBox("¡Debe indicar el monto a abonar!", MsgBoxStyle.Exclamation, "Abono a Mensualidad")
            txtabono.Focus()
            Exit Sub
        End If
        If CDbl(txtabono.Text) >= CDbl(lbltotal.Text) Then
            MsgBox("¡El abono debe ser menor al total de la mensualidad, para pagarla completa use Facturar Selección!", MsgBoxStyle.Exclamation, "Abono a Mensualidad")
            txtabono.Focus()
            Exit Sub
        End If
        Dim Abonado As Double = CDbl(My_Formati(CDbl(txtabono.Text), DecTot, 0))
        Dim Original As Object = ControlPagosPerid.dbpl1.Item(2, 0).Value
        ControlPagosPerid.dbpl1.Item(2, 0).Value = Abonado
        ControlPagosPerid.Lbltotf.Text = My_Formati(Abonado, DecTot, 1)
        ControlPagosPerid.FacturarAqui(1)
        ' Sin factura la selección sigue en pantalla: vuelve al total del mes.
        If ControlPagosPerid.dbpl1.Rows.Count > 0 Then
            ControlPagosPerid.dbpl1.Item(2, 0).Value = Original
            ControlPagosPerid.Lbltotf.Text = lbltotal.Text
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Reserva la inscripción con un abono (ControlPagosPerid, Reservar): deja el monto y el grado en
''' ControlPagosPerid y factura por FacturarAqui(3); Pago llama luego a ListoAbonoInscribe.
''' </summary>
Public Class Reserva

    Private Sub Reserva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = "Abono por Reserva " & Mone.ToString
        Label3.Text = "Costo de Inscripción " & Mone.ToString
    End Sub

    Private Sub txtgr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtgr.SelectedIndexChanged
        lblinscribe.Text = 0
        If txtgr.Text = "" Then Exit Sub
        Dim datos() As String = Split(GetGradoDataByName(txtgr.Text) & "||||", "|")
        lblinscribe.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Reemplazardecimales(datos(1))), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        txtmonto.Text = My_Formati(CDbl(lblinscribe.Text), DecTot, 0)
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtgr.Text = "" Then
            MsgBox("¡Debe escoger un Grado!", MsgBoxStyle.Exclamation, "Reserva de inscripción")
            Exit Sub
        End If
        If Not IsNumeric(txtmonto.Text) OrElse CDbl(txtmonto.Text) <= 0 Then
            MsgBox("¡Debe indicar el monto del abono!", MsgBoxStyle.Exclamation, "Reserva de inscripción")
            txtmonto.Focus()
            Exit Sub
        End If
        Dim Monto As Double = CDbl(txtmonto.Text)
        ' AddenCuenta(3) toma el abono de lblreserva.Tag y ListoAbonoInscribe el grado de Lblgrado.Tag.
        ControlPagosPerid.lblreserva.Tag = My_Formati(Monto, DecTot, 0)
        ControlPagosPerid.Lblgrado.Tag = txtgr.Text
        ControlPagosPerid.Lbltotf.Text = My_Formati(Monto, DecTot, 1)
        ControlPagosPerid.FacturarAqui(3)
        ' Sin selección de meses el total vuelve a 0, se haya facturado o no.
        If ControlPagosPerid.dbpl1.Rows.Count = 0 Then ControlPagosPerid.Lbltotf.Text = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

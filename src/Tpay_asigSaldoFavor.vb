''' <summary>
''' Dialog that decides in which currency an excess payment becomes credit balance. PrepararDatos
''' fills the labels and radio buttons. Accept writes the choice as a delimited line into Pago;
''' Cancel, or an amount of zero or less, leaves that line as it was.
''' </summary>
Public Class Tpay_asigSaldoFavor
    Dim MontoLocal As Double = 0
    Dim RifLocal As String = ""

    ''' <summary>
    ''' Deja en Pago.LblLineaSaldoaFavor la línea "rif|moneda (0 principal, 1 secundaria)|monto|monto IGTF|tasa"
    ''' que Pago muestra como pago negativo y que al facturar se abona al saldo a favor.
    ''' </summary>
    Friend Sub PrepararDatos(ByVal ntipo As Byte, ByVal nmonto As Double, ByVal npedido As Integer, ByVal nrif As String)
        MontoLocal = My_Formati(nmonto, DecTot, 0)
        RifLocal = nrif
        Me.Text = "Asignar Saldo a Favor - Pedido " & npedido
        lblmonto.Text = "Excedente: " & Mone.ToString & " " & My_Formati(MontoLocal, DecTot, 1)
        lblrif.Text = "Cliente: " & nrif
        rbprincipal.Text = "Saldo a favor en " & Mone.ToString
        rbsecundario.Text = "Saldo a favor en " & Monex1.ToString
        ' With Monex1 empty, the secondary option cannot be chosen.
        rbsecundario.Enabled = (Monex1.ToString <> "")
        rbprincipal.Checked = True
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If MontoLocal <= 0 Then
            Me.Close()
            Exit Sub
        End If
        Dim pornde As Byte = 0
        If rbsecundario.Checked Then pornde = 1
        ' For example, client V1234 with the secondary option and amount 25 gives V1234|1|25|0|
        ' followed by the Monex1 rate. The rate is written even when the principal option is
        ' chosen.
        Pago.LblLineaSaldoaFavor.Text = RifLocal & "|" & pornde & "|" & MontoLocal & "|" & 0 & "|" & DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_asigSaldoFavor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Retenciones de ISLR - Recepción: ventana que Main abre; el primer código no trae lógica propia para ella.
''' </summary>
Public Class RetenidoISLR

    Private Sub RetenidoISLR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
    End Sub

    Private Sub RetenidoISLR_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

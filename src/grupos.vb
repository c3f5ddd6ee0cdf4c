''' <summary>
''' Grupo de clientes: ventana que Main abre; el primer código no trae lógica propia para ella.
''' </summary>
Public Class grupos

    Private Sub grupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
    End Sub

    Private Sub grupos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Aviso breve mientras se reintenta una operación (Inst_int_Ventas): se cierra solo.
''' </summary>
Public Class ErrorProcesos
    Friend Sub DibujarProceso(ByVal nproceso As Integer, ByVal ntexto As String)
        lblproceso.Text = ntexto
    End Sub

    Private Sub ErrorProcesos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub ErrorProcesos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Fingerprint dialog that Seguro opens instead of Password when fingerprints are configured
''' (fijos.hse10 &gt; 0): Tag holds the action code and LblAccion.Tag its description. It needs the
''' fingerprint reader; without one connected it refuses the action and says so.
''' </summary>
Public Class HuellaReader

    Private Lector As Global.DPFP.Capture.Capture

    Private Sub HuellaReader_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        LblAccion.Text = Convert.ToString(LblAccion.Tag)
        Lector = New Global.DPFP.Capture.Capture
        If Lector.ReadersCount = 0 Then
            lblestado.Text = "Lector de huellas no disponible"
            Me.BeginInvoke(New MethodInvoker(AddressOf SinLector))
            Exit Sub
        End If
        lblestado.Text = "Coloque su dedo en el lector"
        Lector.StartCapture()
    End Sub

    Private Sub SinLector()
        MsgBox("¡No se detecta el lector de huellas digitales, acceso denegado!", MsgBoxStyle.Exclamation, "Lector de Huellas")
        Me.Close()
    End Sub

    Private Sub HuellaReader_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Lector IsNot Nothing Then Lector.StopCapture()
    End Sub

End Class

''' <summary>
''' Lets the user pick one of ten consecutive periods, going back from the current Now_periodo, and
''' hands the choice to Reportes.ValorElegido. On load it parses the period's years and fills the
''' list, and the label mirrors each selection. The button copies the label text out.
''' </summary>
Public Class PeriodoChangeSet
    Private Sub PeriodoChangeSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim napex As String = Now_periodo.ToString
        Dim nap_px As Integer
        ' Start and end years come from the first and last four characters, so years N and M give
        ' N-M down to (N-9)-(M-9); Val yields 0 for non-numeric text.
        Dim nap_inicioI As String = Strings.Left(Now_periodo.ToString, 4)
        Dim nap_fin As String = Strings.Right(Now_periodo.ToString, 4)
        Dim añoInicio As Integer = Val(nap_inicioI)
        Dim añoFin As Integer = Val(nap_fin)
        Cmbperiodos.Items.Clear()
        For nap_px = 1 To 10
            Dim nepados As String = añoInicio.ToString + "-" + añoFin.ToString
            Cmbperiodos.Items.Add(nepados)
            añoInicio = añoInicio - 1
            añoFin = añoFin - 1
        Next
        Cmbperiodos.Text = Now_periodo.ToString
        lblelperiodo1.Text = Cmbperiodos.Text
    End Sub

    Private Sub Cmbperiodos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmbperiodos.SelectedIndexChanged
        lblelperiodo1.Text = Cmbperiodos.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The label, set on load or selection, supplies the value.
        Reportes.ValorElegido = lblelperiodo1.Text
        Me.Close()
        Me.Dispose()
    End Sub
End Class

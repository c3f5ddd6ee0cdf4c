''' <summary>
''' Collects a credit term in days and a flag, then passes both to Pago.AdjudicarCredito. The radio
''' buttons only set Nu1, and every change to Nu1 recomputes the due date from Main.LblFecaja. The
''' flag checkbox is visible only when MyCodeCountry is 862. The form disposes itself when closed.
''' </summary>
Public Class SellToCredit
    Private Sub SellToCredit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkigtf.Visible = (MyCodeCountry = 862)
        MostrarVence()
    End Sub

    Private Sub MostrarVence()
        If IsDate(Main.LblFecaja.Text) Then
            ' Nu1 days are added to the caja date. If LblFecaja does not read as a date, the label
            ' keeps its previous text.
            lblvence.Text = "Vence el: " & DateAdd(DateInterval.Day, CDbl(Nu1.Value), CDate(Main.LblFecaja.Text)).ToString("dd/MM/yyyy")
        End If
    End Sub

    Private Sub Nu1_ValueChanged(sender As Object, e As EventArgs) Handles Nu1.ValueChanged
        MostrarVence()
    End Sub

    Private Sub rb10_CheckedChanged(sender As Object, e As EventArgs) Handles rb10.CheckedChanged, rb15.CheckedChanged, rb30.CheckedChanged
        If rb10.Checked Then Nu1.Value = 10
        If rb15.Checked Then Nu1.Value = 15
        If rb30.Checked Then Nu1.Value = 30
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim siigtf As Byte = 0
        If chkigtf.Checked Then siigtf = 1
        ' The term is sent as a Short and the flag as 0 or 1. The dialog then closes regardless of
        ' what the call does.
        Pago.AdjudicarCredito(CShort(Nu1.Value), siigtf)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub SellToCredit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

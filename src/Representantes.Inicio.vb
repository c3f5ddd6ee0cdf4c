Partial Public Class Representantes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing is refused while TlSave is enabled, which this form treats as edits still pending.
    ''' Once TlSave is disabled, the close goes through.
    ''' </summary>
    Private Sub Representantes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.TlSave.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Representantes")
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The sex combo is filled with DevSexoSTR codes 1 and 2, and code 1 is preselected so the
    ''' picture matches from the start. Civil status is listed as codes 1 to 6 with code 0 last. Db1
    ''' is rebuilt with four columns whose header for column 1 is the idpais text.
    ''' </summary>
    Private Sub Representantes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel2.BackColor = MyColorD3xD
        Location = New Point(2, 3)
        CmbManorLady.Items.Clear()
        CmbManorLady.Items.Add(DevSexoSTR(1))
        CmbManorLady.Items.Add(DevSexoSTR(2))
        CmbManorLady.Text = DevSexoSTR(1)
        Picturesele(CmbManorLady.Text)
        cmbMomedoCivil.Items.Clear()
        cmbMomedoCivil.Items.Add(DevCivilSTR(1))
        cmbMomedoCivil.Items.Add(DevCivilSTR(2))
        cmbMomedoCivil.Items.Add(DevCivilSTR(3))
        cmbMomedoCivil.Items.Add(DevCivilSTR(4))
        cmbMomedoCivil.Items.Add(DevCivilSTR(5))
        cmbMomedoCivil.Items.Add(DevCivilSTR(6))
        cmbMomedoCivil.Items.Add(DevCivilSTR(0))
        Db1.Rows.Clear()
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Nombre")
        Db1.Columns.Add(CStr(1), idpais.ToString())
        Db1.Columns.Add(CStr(2), "Codigo")
        Db1.Columns.Add(CStr(3), "Deuda")
        Db1.Columns(0).Width = 300
    End Sub

    ''' <summary>
    ''' Only text equal to DevSexoSTR(2) shows the mon image. Any other text, including an empty
    ''' one, shows dad.
    ''' </summary>
    Private Sub Picturesele(cmblo As String)
        If cmblo = DevSexoSTR(2) Then
            PictureBox3.Image = My.Resources.mon
        Else
            PictureBox3.Image = My.Resources.dad
        End If
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' Close raises FormClosing first. If TlSave is still enabled, that close was cancelled, so
        ' Dispose is skipped and the form keeps its pending edits.
        If Me.TlSave.Enabled = False Then MyBase.Dispose()
    End Sub
End Class

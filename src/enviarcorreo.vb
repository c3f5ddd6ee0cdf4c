''' <summary>
''' Compose and send a mail through Correo (the mail settings of the configuration). Callers fill
''' txtrecip (";"-joined addresses), TextBox1 (subject), TextBox2 (attachment, a file path) and
''' TextBox3 (message) and show it modally; Main opens it empty.
''' </summary>
Public Class enviarcorreo

    Private Sub enviarcorreo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
    End Sub

    Private Sub enviarcorreo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnadjunto_Click(sender As Object, e As EventArgs) Handles btnadjunto.Click
        Dim dlg As New OpenFileDialog
        dlg.Title = "Archivo Adjunto"
        If dlg.ShowDialog() = DialogResult.OK Then TextBox2.Text = dlg.FileName
    End Sub

    Private Sub btnenviar_Click(sender As Object, e As EventArgs) Handles btnenviar.Click
        If Trim(Replace(txtrecip.Text, ";", "")) = "" Then
            MsgBox("¡Debe escribir la dirección de correo del destinatario!", MsgBoxStyle.Exclamation, "Enviar Correo")
            txtrecip.Focus()
            Exit Sub
        End If
        If TextBox2.Text <> "" AndAlso Not My.Computer.FileSystem.FileExists(TextBox2.Text) Then
            MsgBox("¡No se encuentra el archivo adjunto!", MsgBoxStyle.Exclamation, "Enviar Correo")
            TextBox2.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Empty entries (a student without e-mail) are left out of the address list, and the
        ' typed text becomes the HTML body Correo sends.
        Dim destinos As New List(Of String)
        For Each d As String In Split(txtrecip.Text, ";")
            If Trim(d) <> "" Then destinos.Add(Trim(d))
        Next
        Dim cuerpo As String = Replace(System.Net.WebUtility.HtmlEncode(TextBox3.Text), vbCrLf, "<br />")
        cuerpo = Replace(cuerpo, vbLf, "<br />")
        Dim das As New Correo
        Dim enviado As Boolean = das.Enviar_correo(String.Join(";", destinos), TextBox1.Text, cuerpo, TextBox2.Text, "")
        Me.Cursor = Cursors.Default
        If enviado Then
            MsgBox("¡Correo enviado Satisfactoriamente!", MsgBoxStyle.Information, "Enviar Correo")
            Me.Close()
        Else
            MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Enviar Correo")
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

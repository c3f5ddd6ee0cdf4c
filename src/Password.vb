''' <summary>
''' Password dialog that Seguro opens for a protected action: Tag holds the action code and
''' lblpasw.Tag its description. The right password sets the user and closes with OK, and Seguro
''' then hands the action to Seguridad, which sets HRespA or opens the action's window; a wrong or
''' empty password refuses (the dialog closes with Cancel).
''' </summary>
Public Class Password

    ''' <summary>
    ''' Looks the password up in usuarios, where it is stored as SHA2 hex. On a match Quien_es is
    ''' the role (logsg) followed by the permission flags, as ValidarPrivilegios reads them, and
    ''' UsuarioEnMemoriaTemporal the user name. An empty or unknown password returns False.
    ''' </summary>
    Friend Function ValidarClave(ByVal clave As String) As Boolean
        If clave = "" Then Return False
        Dim Lcifra As New Correo
        Dim usuario As DataTable = DatosVentana.Tabla("select usuario,logsg,permisos from usuarios where password=@p0 limit 1", Lcifra.ObtenerHashSHA256(clave))
        If usuario.Rows.Count = 0 Then Return False
        Quien_es = usuario.Rows(0).Item("logsg").ToString & usuario.Rows(0).Item("permisos").ToString
        UsuarioEnMemoriaTemporal = usuario.Rows(0).Item("usuario").ToString
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtpasword.Text = "" Then
            MsgBox("¡Debe escribir su contraseña!", MsgBoxStyle.Exclamation, "Contraseña")
            txtpasword.Focus()
            Exit Sub
        End If
        If ValidarClave(txtpasword.Text) = False Then
            txtpasword.Text = ""
            lblpasw.Text = "Contraseña inválida"
            MsgBox("¡Contraseña incorrecta, acceso denegado!", MsgBoxStyle.Critical, "Usuario no Autorizado")
            txtpasword.Focus()
            Exit Sub
        End If
        txtpasword.Text = ""
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Password_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Password_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            txtpasword.Text = ""
            lblpasw.Text = Convert.ToString(lblpasw.Tag)
            txtpasword.Focus()
        End If
    End Sub

End Class

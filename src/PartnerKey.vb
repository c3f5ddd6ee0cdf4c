''' <summary>
''' Gates a partner-only area behind a user name and password that
''' ParamOnlyDordaBex.CheckValidatePartnerKey checks. On success it sets the shared flag
''' SopDeclneNot, writes an audit entry and closes the form. On failure it counts the attempt, shows
''' it out of three, audits it and appends a tab-separated line to a log file. Enter moves from the
''' user box to the password box and then submits, while Escape in either box closes the form.
''' </summary>
Public Class PartnerKey
    ''' <summary>
    ''' Failed-attempt count for this form instance; it starts at 0 and only ever grows, so a newly
    ''' opened form starts counting again.
    ''' </summary>
    Private ncunrtr1 As Integer = 0
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Empty password or user name returns silently, without counting an attempt or writing any
        ' audit.
        If txtpasword.Text = "" Then
            Exit Sub
        End If
        If txtUser.Text = "" Then
            Exit Sub
        End If
        Dim paramonly As ParamOnlyDordaBex = New ParamOnlyDordaBex()

        ' The user name is lowercased before checking, while the password is passed exactly as
        ' typed.
        If paramonly.CheckValidatePartnerKey(txtUser.Text.ToLower(), txtpasword.Text) = True Then
            SopDeclneNot = True
            MsgBox("¡Bienvendio Partner Autorizado!", MsgBoxStyle.Information, "Acceso concedido")
            lblpasw.Text = "Acceso permitido"
            AuditoriadeCambiosMakes("Modulo de Partner|Satisfactorio|Configuración de Datos Privados")
            Me.Close()
            Me.Dispose()
        Else
            ' Incrementing before the message makes the first failure read as attempt 1 of 3.
            ncunrtr1 += 1
            Dim AuditoriaSet_ As String
            MsgBox("¡Datos de Partner Invalidos, Intento (" + ncunrtr1.ToString + " de 3) al tercer intento se bloqueará el programa y se enviará notificación de auditoría!", MsgBoxStyle.Critical, "Datos Incorrectos")
            lblpasw.Text = "Datos invalidos de acceso"
            AuditoriaSet_ = "Modulo de Partner|fallido|Intento de intromisión en módulo de partner, intentos (" & ncunrtr1.ToString & " de 3) "
            AuditoriadeCambiosMakes(AuditoriaSet_)
            ' If LblFecaja holds dd/MM/yyyy, Mid from position 4 keeps MM/yyyy and removing the
            ' slashes gives MMyyyy, so entries go to one log per month.
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\Log" + Replace(Mid(Main.LblFecaja.Text, 4), "/", "") + ".log", Main.LblFecaja.Text + vbTab + TimeOfDay + vbTab + UsuarioEnMemoriaTemporal + vbTab + OperadorDiariodeTurno + vbTab + YoSoy + vbTab + "Intento de intrusión al Módulo de Segruridad de Partners)" + vbTab + UsuarioWin + vbTab)
            If ncunrtr1 = 3 Then
            End If
        End If
    End Sub

    Private Sub PartnerKey_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblpasw.Text = "Introduzca sus Datos de acceso"
    End Sub

    Private Sub txtUser_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUser.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
            Me.Dispose()
        End If
        If e.KeyChar = vbCr Then
            txtpasword.Focus()
        End If
    End Sub

    Private Sub txtpasword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpasword.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
            Me.Dispose()
        End If
        If e.KeyChar = vbCr Then
            ' Enter in the password box runs the same validation as clicking the button.
            Button1.PerformClick()
        End If
    End Sub

    Private Sub PartnerKey_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class

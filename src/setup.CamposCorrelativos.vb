' This part of the setup form holds three groups of code: digit-only key filters for the numbering
' text boxes with an Enter-key focus chain between them, support buttons that reopen a finished
' day or step the database version back, and a button that opens the purchase-order template.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only digits, Backspace and Enter, swallows any other key, and on Enter moves focus
    ''' to txtrecibefn.
    ''' </summary>
    Private Sub Txtpedidos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpedidos.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' The empty Then branch is the allowed case: a key passes when it is a digit 48–57,
        ' Backspace 8 or Enter 13. For "a" (97) the inner test is True, Not turns it False, and 97
        ' is not 13, so control reaches Else. For "5" (53) the inner test is False, Not turns it
        ' True, and the key passes.
        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            ' Setting KeyChar to Chr(0) makes the text box ignore the keystroke, so letters,
            ' punctuation and spaces never reach the text.
            e.KeyChar = Chr(0)
        End If

        ' Enter is let through by the filter above, so this test still sees Chr(13), which is the
        ' value of Keys.Enter, and can move focus on to the next box.
        If e.KeyChar = Chr(Keys.Enter) Then
            txtrecibefn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter as above. This box is a link in the chain txtpagoprof, txtventafn,
    ''' txttiquetepos, txttrasfn, txtajustafn, txtordencfn, txthojaserfn, txtlistadespfn,
    ''' txtinternofn, butsavec, where each Enter steps focus one place forward.
    ''' </summary>
    Private Sub Txtventafn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtventafn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txttiquetepos.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to txttiquetepos, the box after txtventafn in the chain, and Enter
    ''' passes focus on to txttrasfn.
    ''' </summary>
    Private Sub TxtpresIfn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttiquetepos.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txttrasfn.Focus()
        End If
    End Sub

    Private Sub Txttrasfn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttrasfn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtajustafn.Focus()
        End If
    End Sub

    Private Sub Txtajustafn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtajustafn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtordencfn.Focus()
        End If
    End Sub

    Private Sub Txtordenc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtordencfn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txthojaserfn.Focus()
        End If
    End Sub

    Private Sub Txthojaserfn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txthojaserfn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtlistadespfn.Focus()
        End If
    End Sub

    Private Sub Txtlistadepfn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtlistadespfn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtinternofn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Last box of the main chain: Enter hands focus to the butsavec button, so a further Enter on
    ''' the focused button clicks it.
    ''' </summary>
    Private Sub Txtinternofn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtinternofn.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            butsavec.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to txtguiadespacho, the start of a short second chain that runs
    ''' txtguiadespacho, then txtrecepcionmercancia, then butsavec.
    ''' </summary>
    Private Sub Txtempty1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtguiadespacho.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtrecepcionmercancia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to txtpagoprof, and Enter leads into txtventafn, which makes
    ''' txtpagoprof the entry point of the main chain.
    ''' </summary>
    Private Sub Txtempty2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpagoprof.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            txtventafn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' txtrecepcionmercancia closes the second chain by sending focus to butsavec.
    ''' </summary>
    Private Sub Txtempty3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrecepcionmercancia.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            butsavec.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TxtSecuencia1 to TxtSecuencia7 form their own chain. Each of the first six applies the same
    ''' digit filter and moves focus to the next numbered box on Enter.
    ''' </summary>
    Private Sub TxtSecuencia1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia1.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia2.Focus()
        End If
    End Sub

    Private Sub TxtSecuencia2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia2.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia3.Focus()
        End If
    End Sub

    Private Sub TxtSecuencia3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia3.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia4.Focus()
        End If
    End Sub

    Private Sub TxtSecuencia4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia4.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia5.Focus()
        End If
    End Sub

    Private Sub TxtSecuencia5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia5.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia6.Focus()
        End If
    End Sub

    Private Sub TxtSecuencia6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia6.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If Not ((KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8) OrElse KeyAscii = 13 Then
        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.TxtSecuencia7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The last sequence box uses the same filter written in positive form with an early Return.
    ''' Enter is let through here but moves focus nowhere.
    ''' </summary>
    Private Sub TxtSecuencia7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSecuencia7.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' Return leaves KeyChar untouched for digits, Backspace and Enter, and every other key
        ' falls through to be blanked.
        If (KeyAscii >= 48 AndAlso KeyAscii <= 57) OrElse KeyAscii = 8 OrElse KeyAscii = 13 Then Return

        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Reopens a day that was finalized. Only when Main's status label is not "Iniciado" does it
    ''' ask the user to confirm and then call SoportePrivAction.RsetearFecha with the date shown in
    ''' Main.LblFecaja.
    ''' </summary>
    Private Sub cmdFixDate_Click(sender As Object, e As EventArgs) Handles cmdFixDate.Click
        ' A status of "Iniciado" means the day is still open, so there is nothing to undo and the
        ' handler only warns.
        If Main.lblestado.Text = "Iniciado" Then
            MsgBox("¡El día No está finalizado, no se ha detectado ningún problema!", vbOKOnly + vbExclamation, "Solución de Problemas")
        Else
            Main.UpdateHeres()
            MsgBox("¡Esta función solo permite deshacer la inicialización incorrecta del día antes de tiempo, no sirve para cambiar la fecha a otra distinta a la finalziada!", vbOKOnly + vbCritical, "Solucionar error de finalización de fecha antes de tiempo")
            ' Only the No answer exits. Yes matches an empty Case, leaves the Select and lets the
            ' reset go ahead.
            Select Case MsgBox("¿Confirme que desea Iniciar el dia previamente finalizado?", vbYesNo + vbQuestion, "Reapertura forzada del día")
                Case vbYes
                Case vbNo : Exit Sub
            End Select
            Dim oSopAction As New SoportePrivAction
            If oSopAction.RsetearFecha(Main.LblFecaja.Text) Then
                ' Appends one tab-separated record to a log file under RutaMain, EmpFolder and
                ' "Cuentas\". For a date in dd/MM/yyyy form, Mid from position 4 drops the day and
                ' Replace strips the slash, so the file is named Log plus MMyyyy, one per month.
                ' The fields are the date, TimeOfDay, UsuarioEnMemoriaTemporal,
                ' OperadorDiariodeTurno, YoSoy, a fixed description, UsuarioWin and a trailing
                ' empty field.
                GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")
                MsgBox("Reaperura del día realizado Satisfactoriamente", vbOKOnly + vbInformation, "Dia reiniciado")
                ' Main.UpdateHeres runs again only after a successful reset, so Main is refreshed
                ' once the change is made.
                Main.UpdateHeres()
            Else
                ' When RsetearFecha returns False, no log record is written.
                MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps every database version level back to the initial version through
    ''' SoportePrivAction.UpGradeAllLevels, and logs the repair only on success.
    ''' </summary>
    Private Sub cmdStrasarTodoDB_Click(sender As Object, e As EventArgs) Handles cmdStrasarTodoDB.Click
        Dim Respuesta As Object = MsgBox("¿Esta seguro que desea atrasar todos los niveles de la versión de la Base de Datos hasta la versión inicial?", vbYesNo + vbQuestion, "Atrasar Versión Base de Datos")
        ' The question is asked before this check, so when SopDeclneNot is False the user still
        ' sees the prompt, but nothing happens whatever they answer.
        If SopDeclneNot = False Then Exit Sub
        ' Respuesta is an Object holding the MsgBox result, and any answer other than No
        ' continues.
        If Respuesta = vbNo Then Exit Sub
        Dim oSopAction As New SoportePrivAction
        If oSopAction.UpGradeAllLevels Then
            ' Writes the same monthly log record as the day reopening, with the same fixed
            ' description text.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Base de Datos atrasada al nivel Inicial de versión Satisfactoriamente", vbOKOnly + vbInformation, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' PreparaEntornoPlantilla must run before ShowDialog, which blocks until the Plantillado form
    ''' closes. It receives the template kind "Orden de Compra" and the text chosen in
    ''' CmbOrdenCompra.
    ''' </summary>
    Private Sub BtnOrdenCompra_Click(sender As Object, e As EventArgs) Handles BtnOrdenCompra.Click
        Plantillado.PreparaEntornoPlantilla("Orden de Compra", CmbOrdenCompra.Text)
        Plantillado.ShowDialog()
    End Sub
End Class

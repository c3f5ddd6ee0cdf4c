''' <summary>
''' On-screen keyboard that types into the focused control of another open form, found by its title.
''' PrepararKeyBoard must be called first to set the target title and the case. Every key then goes
''' through ControlDestino, which finds the form by Text and walks down nested containers to the
''' innermost active control, and Escribir, which replaces that control's current selection. Because
''' this window is shown without activation, the target form keeps focus while keys are clicked, so
''' its active control and caret stay where the user left them.
''' </summary>
Public Class KeyboardNew
    Dim FormularioDestino As String = ""
    Dim Mayusculas As Boolean = False

    ''' <summary>
    ''' Teclado en pantalla: escribe en el control activo de la ventana cuyo título es ntitulo.
    ''' </summary>
    Friend Sub PrepararKeyBoard(ByVal nmayusculas As Boolean, ByVal ntitulo As String)
        Mayusculas = nmayusculas
        FormularioDestino = ntitulo
    End Sub

    ''' <summary>
    ''' Returning True keeps the target form active when this window appears, so its ActiveControl
    ''' still points at the field being edited.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when no open form other than this one has the title FormularioDestino; if
    ''' several forms share the title, the first one found wins.
    ''' </summary>
    Private Function ControlDestino() As Control
        For Each fr As Form In My.Application.OpenForms
            If fr IsNot Me And fr.Text = FormularioDestino Then
                Dim ctl As Control = fr.ActiveControl
                ' A UserControl or similar is itself a ContainerControl, so the loop keeps
                ' descending until the control has no active child of its own.
                While TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
                    ctl = CType(ctl, ContainerControl).ActiveControl
                End While
                Return ctl
            End If
        Next
        Return Nothing
    End Function

    Private Sub Escribir(ByVal texto As String)
        Dim ctl As Control = ControlDestino()
        If TypeOf ctl Is TextBoxBase Then
            Dim tb As TextBoxBase = ctl
            ' SelectedText replaces the selection, or inserts at the caret when nothing is
            ' selected, so typed text lands where the cursor was left.
            If tb.ReadOnly = False Then tb.SelectedText = texto
        ElseIf TypeOf ctl Is ComboBox Then
            Dim cb As ComboBox = ctl
            ' A DropDownList combo has no editable text, so nothing is written to it; other
            ' control types are ignored.
            If cb.DropDownStyle <> ComboBoxStyle.DropDownList Then cb.SelectedText = texto
        End If
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs) Handles btnK1.Click, btnK2.Click, btnK3.Click, btnK4.Click, btnK5.Click, btnK6.Click, btnK7.Click, btnK8.Click, btnK9.Click, btnK0.Click,
        btnKQ.Click, btnKW.Click, btnKE.Click, btnKR.Click, btnKT.Click, btnKY.Click, btnKU.Click, btnKI.Click, btnKO.Click, btnKP.Click,
        btnKA.Click, btnKS.Click, btnKD.Click, btnKF.Click, btnKG.Click, btnKH.Click, btnKJ.Click, btnKK.Click, btnKL.Click, btnKGuion.Click,
        btnKZ.Click, btnKX.Click, btnKC.Click, btnKV.Click, btnKB.Click, btnKN.Click, btnKM.Click, btnKPunto.Click, btnKComa.Click, btnKArroba.Click
        ' Each key's Tag holds its character; it is lowered unless Mayusculas is set, so Tag "Q"
        ' writes "q".
        Dim letra As String = CStr(CType(sender, Button).Tag)
        If Mayusculas = False Then letra = letra.ToLower
        Escribir(letra)
    End Sub

    Private Sub btnEspacio_Click(sender As Object, e As EventArgs) Handles btnEspacio.Click
        Escribir(" ")
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        Dim ctl As Control = ControlDestino()
        If TypeOf ctl Is TextBoxBase Then
            Dim tb As TextBoxBase = ctl
            If tb.ReadOnly Then Exit Sub
            ' With nothing selected, the character left of the caret is selected and then cleared,
            ' like Backspace; at position 0 with no selection the empty replace changes nothing.
            If tb.SelectionLength = 0 And tb.SelectionStart > 0 Then tb.SelectionStart -= 1 : tb.SelectionLength = 1
            tb.SelectedText = ""
        End If
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        For Each fr As Form In My.Application.OpenForms
            If fr IsNot Me And fr.Text = FormularioDestino Then
                ' SendKeys goes to the foreground window, so the target form is activated first.
                fr.Activate()
                SendKeys.SendWait("{ENTER}")
                Exit For
            End If
        Next
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class

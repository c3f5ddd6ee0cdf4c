''' <summary>
''' Agrega o edita la deuda por ajuste del alumno (alumnos.aajuste, en la moneda interna) desde
''' ControlPagosPerid, Editar > Deuda por Ajuste (Colegios.Set_UpdateAjuste).
''' </summary>
Public Class ajustedeuda

    Private Sub ajustedeuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both captions end with the currency name that DevMonedaSTR gives for MonedaProcesos, so
        ' the current and the new amounts are read in the process currency.
        Label3.Text = "Ajuste Actual " & DevMonedaSTR(MonedaProcesos)
        Label4.Text = "Nuevo Ajuste " & DevMonedaSTR(MonedaProcesos)
        ' The new amount starts as whatever lblmonth holds when the form loads.
        txtajuste.Text = lblmonth.Text
    End Sub

    Private Sub txtajuste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtajuste.KeyPress
        ' Either separator key is replaced by the character Cambiadecimales returns, so the user
        ' can press "." or "," alike.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Backspace, Enter, comma, period and digits pass; any other key becomes Chr(0), which
            ' the text box drops. A minus sign can still arrive by pasting, which the check below
            ' rejects.
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Enter only moves the focus to Button1; it does not save.
        If e.KeyChar = Chr(13) Then Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(txtajuste.Text) Then
            MsgBox("¡Debe indicar un monto válido!", MsgBoxStyle.Exclamation, "Deuda por Ajuste")
            txtajuste.Focus()
            Exit Sub
        End If
        If CDbl(txtajuste.Text) < 0 Then
            MsgBox("¡El ajuste no puede ser negativo!", MsgBoxStyle.Exclamation, "Deuda por Ajuste")
            txtajuste.Focus()
            Exit Sub
        End If
        Dim Cx As New Colegios
        ' The amount is rounded to DecTot decimals by My_Formati and turned back into a Double
        ' before it is stored. If the update fails, the form stays open with the typed value.
        If Cx.Set_UpdateAjuste(lblidcl.Text, CDbl(My_Formati(CDbl(txtajuste.Text), DecTot, 0))) Then
            MsgBox("¡Deuda por Ajuste actualizada Satisfactoriamente!", MsgBoxStyle.Information, "Deuda por Ajuste")
            ' The student id is copied from this form, and the period and grade from
            ' ControlPagosPerid, before Close and Dispose, so the refresh below has them.
            Dim Elalumno As String = lblidcl.Text
            Dim Elperiodo As String = ControlPagosPerid.Lgperiodo.Text
            Dim Elgrado As Integer = CInt(Val(ControlPagosPerid.lblIDgrado.Text))
            Me.Close()
            Me.Dispose()
            ControlPagosPerid.BuscarAlumno(Elalumno, 0)
            ControlPagosPerid.MostrarPeriodos(CInt(Val(Elalumno)), Elperiodo, Elgrado)
        Else
            MsgBox("¡No se realizó el cambio solicitado!", MsgBoxStyle.Exclamation, "Deuda por Ajuste")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

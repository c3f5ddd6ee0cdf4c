''' <summary>
''' Pausa, reanuda o finaliza el curso del alumno (ControlPagoCursos, botón Pausar): lp1 trae la
''' acción; instituto.Set_Pausar guarda la pausa (estado 1) o el fin (estado 2) y
''' instituto.Des_Pausar la reanuda (estado 0) conservando la fecha y los periodos pausados.
''' </summary>
Public Class pausar

    ''' <summary>
    ''' lp1 carries the chosen action ("Pausar Curso", "Despausar Curso" or "Finalizar Curso").
    ''' Button1_Click compares the same text to pick its branch.
    ''' </summary>
    Private Sub pausar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button1.Text = lp1.Text
        ProximaFecha()
    End Sub

    ''' <summary>
    ''' Runs only in pause mode and only with a valid date. It shows what Createdate gives for the
    ''' plan type in lbltipoplan, the chosen date and nudur periods. Changing the date or the period
    ''' count recomputes it.
    ''' </summary>
    Private Sub ProximaFecha()
        If lp1.Text <> "Pausar Curso" Then Exit Sub
        If Not IsDate(cmbfechas.Text) Then Exit Sub
        lblproximafecha.Text = Createdate(CShort(Val(lbltipoplan.Text)), CDate(cmbfechas.Text), cmbfechas.Text, CInt(nudur.Value))
    End Sub

    Private Sub cmbfechas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfechas.SelectedIndexChanged
        ProximaFecha()
    End Sub

    Private Sub nudur_ValueChanged(sender As Object, e As EventArgs) Handles nudur.ValueChanged
        ProximaFecha()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim eInst As New instituto
        Dim Hecho As Boolean = False
        If lp1.Text = "Pausar Curso" Then
            If Not IsDate(cmbfechas.Text) Then
                MsgBox("¡Debe escoger la fecha de la pausa!", MsgBoxStyle.Exclamation, "Pausado en Cursos")
                Exit Sub
            End If
            ' A pause needs at least one period, so zero or less is rejected.
            If nudur.Value <= 0 Then
                MsgBox("¡Debe indicar los periodos en pausa!", MsgBoxStyle.Exclamation, "Pausado en Cursos")
                Exit Sub
            End If
            Hecho = eInst.Set_Pausar(lblidcl.Text, lblidcurso.Text, 1, cmbfechas.Text, CShort(nudur.Value))
        ElseIf lp1.Text = "Despausar Curso" Then
            Dim Lafecha As String = cmbfechas.Text
            ' Resuming without a valid date falls back to the date in Main.LblFecaja.
            If Not IsDate(Lafecha) Then Lafecha = Main.LblFecaja.Text
            Hecho = eInst.Des_Pausar(lblidcl.Text, lblidcurso.Text, 0, Lafecha, CShort(nudur.Value))
        ElseIf lp1.Text = "Finalizar Curso" Then
            ' La pausa anterior se conserva: el calendario de cuotas pagadas sigue contándola.
            Dim Lafecha As String = ControlPagoCursos.lblfechapause.Text
            ' The date and the period count come from ControlPagoCursos' current pause labels,
            ' with the same fallback to Main.LblFecaja when that date is invalid.
            If Not IsDate(Lafecha) Then Lafecha = Main.LblFecaja.Text
            Hecho = eInst.Set_Pausar(lblidcl.Text, lblidcurso.Text, 2, Lafecha, CShort(Val(ControlPagoCursos.lblnumpause.Text)))
        End If
        If Hecho Then
            MsgBox("¡Operación realizada Satisfactoriamente!", MsgBoxStyle.Information, lp1.Text)
            ' The ids are copied before Close and Dispose, so the reload of ControlPagoCursos does
            ' not read this form's labels after disposal.
            Dim Elalumno As String = lblidcl.Text
            Dim Elcurso As String = lblidcurso.Text
            Me.Close()
            Me.Dispose()
            ControlPagoCursos.FindPlanCurso(Elalumno, Elcurso, 0, False)
        Else
            ' On failure the dialog stays open with its inputs, so the user can retry.
            MsgBox("¡No se realizó el cambio solicitado!", MsgBoxStyle.Exclamation, "Pausado en Cursos")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

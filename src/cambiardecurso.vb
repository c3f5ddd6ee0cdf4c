''' <summary>
''' Cambia al alumno de ControlPagoCursos a otro curso: su fila de curso_deuda pasa al curso
''' escogido con sus cuotas y pagos (instituto.Set_CambiarCurso).
''' </summary>
Public Class cambiardecurso

    ''' <summary>
    ''' Codigos and Titulos run parallel to the cmbcursos items by index; ListarCursos clears and
    ''' fills all three together.
    ''' </summary>
    Dim Codigos As New List(Of String)
    Dim Titulos As New List(Of String)

    Private Sub cambiardecurso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcursoactual.Text = ControlPagoCursos.lblncurso.Text
        ListarCursos()
    End Sub

    Private Sub ListarCursos()
        cmbcursos.Items.Clear() : Codigos.Clear() : Titulos.Clear()
        ' Los cursos finalizados (cstatus 1) no reciben alumnos.
        For Each r As DataRow In DatosVentana.Tabla("select codcurso,ctitulo from cursos where cstatus <> 1 and codcurso <> @p0 order by ctitulo asc;", ControlPagoCursos.lblcodecurso.Text).Rows
            ' The current course is left out through @p0, so the student cannot be moved to the
            ' same course.
            Codigos.Add(r("codcurso").ToString)
            Titulos.Add(r("ctitulo").ToString)
            cmbcursos.Items.Add(r("codcurso").ToString & "-" & r("ctitulo").ToString)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If cmbcursos.SelectedIndex < 0 Then
            MsgBox("¡Debe escoger el nuevo curso!", MsgBoxStyle.Exclamation, "Cambio de Cursos")
            Exit Sub
        End If
        Dim Elalumno As String = ControlPagoCursos.lblidcl.Text
        ' The code is taken by index from Codigos instead of parsing the combo text, so a title
        ' containing "-" does no harm.
        Dim Nuevo As String = Codigos(cmbcursos.SelectedIndex)
        Dim R As Short = MsgBox("¿Desea cambiar al alumno del curso " & lblcursoactual.Text & " al curso " & cmbcursos.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cambio de Cursos")
        ' Choosing No leaves the student's course unchanged.
        If R = vbNo Then Exit Sub
        Dim eInst As New instituto
        ' The old and new course codes and the new title go to Set_CambiarCurso. If it fails, this
        ' form stays open.
        If eInst.Set_CambiarCurso(Elalumno, ControlPagoCursos.lblcodecurso.Text, Nuevo, Titulos(cmbcursos.SelectedIndex)) Then
            MsgBox("¡Cambio de Curso realizado Satisfactoriamente!", MsgBoxStyle.Information, "Cambio de Cursos")
            Me.Close()
            Me.Dispose()
            ' After this form closes, ControlPagoCursos reloads the student's plan under the new
            ' course code.
            ControlPagoCursos.FindPlanCurso(Elalumno, Nuevo, 0, False)
        Else
            MsgBox("¡No se pudo cambiar de curso, el alumno ya puede estar inscrito en él!", MsgBoxStyle.Exclamation, "Cambio de Cursos")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

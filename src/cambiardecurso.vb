Imports MySql.Data.MySqlClient

''' <summary>
''' Cambia al alumno de ControlPagoCursos a otro curso: su fila de curso_deuda pasa al curso
''' escogido con sus cuotas y pagos (instituto.Set_CambiarCurso).
''' </summary>
Public Class cambiardecurso

    Dim Codigos As New List(Of String)
    Dim Titulos As New List(Of String)

    Private Sub cambiardecurso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcursoactual.Text = ControlPagoCursos.lblncurso.Text
        ListarCursos()
    End Sub

    Private Sub ListarCursos()
        cmbcursos.Items.Clear() : Codigos.Clear() : Titulos.Clear()
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        ' Los cursos finalizados (cstatus 1) no reciben alumnos.
        MyCommand.CommandText = "select codcurso,ctitulo from cursos where cstatus <> 1 and codcurso <> @actual order by ctitulo asc;"
        MyCommand.Parameters.AddWithValue("@actual", ControlPagoCursos.lblcodecurso.Text)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            For i As Integer = 0 To MyData.Rows.Count - 1
                Codigos.Add(MyData.Rows(i).Item("codcurso").ToString)
                Titulos.Add(MyData.Rows(i).Item("ctitulo").ToString)
                cmbcursos.Items.Add(MyData.Rows(i).Item("codcurso").ToString & "-" & MyData.Rows(i).Item("ctitulo").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If cmbcursos.SelectedIndex < 0 Then
            MsgBox("¡Debe escoger el nuevo curso!", MsgBoxStyle.Exclamation, "Cambio de Cursos")
            Exit Sub
        End If
        Dim Elalumno As String = ControlPagoCursos.lblidcl.Text
        Dim Nuevo As String = Codigos(cmbcursos.SelectedIndex)
        Dim R As Short = MsgBox("¿Desea cambiar al alumno del curso " & lblcursoactual.Text & " al curso " & cmbcursos.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cambio de Cursos")
        If R = vbNo Then Exit Sub
        Dim eInst As New instituto
        If eInst.Set_CambiarCurso(Elalumno, ControlPagoCursos.lblcodecurso.Text, Nuevo, Titulos(cmbcursos.SelectedIndex)) Then
            MsgBox("¡Cambio de Curso realizado Satisfactoriamente!", MsgBoxStyle.Information, "Cambio de Cursos")
            Me.Close()
            Me.Dispose()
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

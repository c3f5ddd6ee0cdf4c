''' <summary>
''' Busca un alumno por ID, cédula o nombre (Procesos > Control de Pago (Cursos)) y abre su control
''' de cursos con el mismo camino que AlumnosAll.cmdcontrolcursos.
''' </summary>
Public Class BuscaAlum

    Private Sub BuscaAlum_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtbuscar.Focus()
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Buscar()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Buscar()
    End Sub

    Private Sub Buscar()
        db1.Rows.Clear()
        If Trim(txtbuscar.Text) = "" Then Exit Sub
        For Each r As DataRow In DatosVentana.Tabla("select aid,anombre,arif from alumnos where aid=@p0 or arif like @p1 or anombre like @p1 order by anombre asc limit 500;",
                                                    CInt(Val(txtbuscar.Text)), "%" & Trim(txtbuscar.Text) & "%").Rows
            db1.Rows.Add(r("aid").ToString, r("anombre").ToString.ToUpper, r("arif").ToString)
        Next
        If db1.Rows.Count = 0 Then MsgBox("¡No Existe " & Strings.Left(txtbuscar.Text, 20) & "...!", MsgBoxStyle.Exclamation, "Buscar Alumno")
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        Button1.PerformClick()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim Elalumno As Integer = CInt(Val(db1.CurrentRow.Cells(0).Value))
        If Elalumno = 0 Then Exit Sub
        If CStr(Me.Tag) = "Cursos" Then AbrirCursos(Elalumno)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' BUSCAR_Cursos da el número de cursos abiertos del alumno: sin ninguno se abre el control con
    ''' el alumno cargado (para inscribirlo en un curso), con uno se abre su plan y con varios se
    ''' escoge en ListadeCursos.
    ''' </summary>
    Private Sub AbrirCursos(ByVal Elalumno As Integer)
        Dim elim As Short = BUSCAR_Cursos(Elalumno)
        If elim = 0 Then
            ControlPagoCursos.lblidcl.Text = Elalumno
            ControlPagoCursos.FindAlumnos(Elalumno, 0)
            ControlPagoCursos.FindPlanCurso(Elalumno, 0, 1, True)
            ControlPagoCursos.MdiParent = Main
            ControlPagoCursos.Show()
        ElseIf elim = 1 Then
            ControlPagoCursos.FindPlanCurso(Elalumno, 0, 1, True)
            ControlPagoCursos.lblidcl.Text = Elalumno
            ControlPagoCursos.MdiParent = Main
            ControlPagoCursos.Show()
        Else
            ListadeCursos.BTNACCION.Tag = "cursos"
            ListadeCursos.lblidcl.Text = Elalumno
            ListadeCursos.eListarMisCursos(Elalumno, 0)
            ListadeCursos.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

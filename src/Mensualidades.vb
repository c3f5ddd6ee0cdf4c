Imports MySql.Data.MySqlClient

''' <summary>
''' Grades and their fees (Grados_todos: gins enrolment, gmes1-3 the monthly fee of Plan 1-3).
''' The caption picks the mode: "Seleccionar Grado en Alumnos" writes the grade id into
''' ControlPagosPerid.lblIDgrado.Tag, "... en Matricula" into Matricular.txtidgradito/txtgradito,
''' "... en Reporte de Deudas" into Reportes.lblanswer (.Text id, .Tag name); any other caption is
''' the grade list opened from Main (Seguridad 66), where grades are created, edited and deleted
''' and new monthly fees can be applied to the students enrolled in the current period
''' (Colegios.Set_ModificarMensualidadesTodas).
''' </summary>
Public Class Mensualidades

    ''' <summary>
    ''' All three selection captions share these first 16 characters. A different caption with the
    ''' same prefix shows the select button, but Seleccionar ignores it because it compares full
    ''' captions.
    ''' </summary>
    Private Function ModoSeleccion() As Boolean
        Return Microsoft.VisualBasic.Left(Me.Text, 16) = "Seleccionar Grad"
    End Function

    Private Sub Mensualidades_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        ' In selection mode GroupBox1 is hidden and the select button is shown. Otherwise the
        ' caption is replaced, which also makes later ModoSeleccion calls return False.
        If ModoSeleccion() Then
            lp1.Text = Me.Text
            GroupBox1.Visible = False
            btnseleccionar.Visible = True
        Else
            Me.Text = "Grados y Costos de Mensualidades"
            lp1.Text = Me.Text
            btnseleccionar.Visible = False
        End If
        Label3.Text = "Inscripción " & Mone.ToString
        cmbmes.Items.Clear()
        ' Lists twelve months starting at PeriodoIniciaEn and wraps past 12: with PeriodoIniciaEn
        ' 9, the months are 9 to 12, then 1 to 8 (13 - 12 = 1).
        For i As Integer = 0 To 11
            Dim m As Integer = PeriodoIniciaEn + i
            If m > 12 Then m = m - 12
            cmbmes.Items.Add(Dev_Mes(m))
        Next
        ' Preselects the month of the cash-register date shown on Main.
        cmbmes.Text = Dev_Mes(Month(CDate(Main.LblFecaja.Text)))
        ' btnaplicar passes this period to Set_ModificarMensualidadesTodas.
        lblperiodo.Text = Now_periodo.ToString
        LimpiarGrado()
        ListarGrados()
    End Sub

    Private Sub Mensualidades_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarGrados() As Integer
        db1.Rows.Clear()
        ' The amounts are normalised with Reemplazardecimales and formatted to DecTot decimals.
        ' The grid columns are, in order: id, grade, enrolment, plan 1 to 3, other.
        For Each r As DataRow In DatosVentana.Tabla("select gid,ggrado,gotro,gstatus,gins,gmes1,gmes2,gmes3 from Grados_todos order by ggrado asc;").Rows
            db1.Rows.Add(r("gid").ToString, r("ggrado").ToString,
                         My_Formati(Reemplazardecimales(r("gins").ToString), DecTot, 0),
                         My_Formati(Reemplazardecimales(r("gmes1").ToString), DecTot, 0),
                         My_Formati(Reemplazardecimales(r("gmes2").ToString), DecTot, 0),
                         My_Formati(Reemplazardecimales(r("gmes3").ToString), DecTot, 0),
                         r("gotro").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Grados"
        ' Returns the number of grades listed, which is also shown in lblcuenta.
        Return db1.Rows.Count
    End Function

    Private Sub LimpiarGrado()
        ' "0" marks a new grade, so btnsave inserts instead of updating.
        lblgid.Text = "0"
        txtgrado.Text = ""
        txtins.Text = "0"
        txtmes1.Text = "0"
        txtmes2.Text = "0"
        txtmes3.Text = "0"
        txtotro.Text = ""
    End Sub

    Private Sub MostrarFila()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        ' Copies the formatted grid text into the editors. btnsave checks it again with IsNumeric
        ' before converting it.
        lblgid.Text = db1.Item(0, r).Value
        txtgrado.Text = db1.Item(1, r).Value
        txtins.Text = db1.Item(2, r).Value
        txtmes1.Text = db1.Item(3, r).Value
        txtmes2.Text = db1.Item(4, r).Value
        txtmes3.Text = db1.Item(5, r).Value
        txtotro.Text = db1.Item(6, r).Value
    End Sub

    Private Sub Seleccionar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        Dim gid As String = db1.Item(0, r).Value
        Dim grado As String = db1.Item(1, r).Value
        ' The grade id is written into a control of another form, chosen by the exact caption; the
        ' form closes only after one of these writes.
        If Me.Text = "Seleccionar Grado en Alumnos" Then
            ControlPagosPerid.lblIDgrado.Tag = Val(gid)
        ElseIf Me.Text = "Seleccionar Grado en Matricula" Then
            Matricular.txtidgradito.Text = gid
            Matricular.txtgradito.Text = grado
        ElseIf Me.Text = "Seleccionar Grado en Reporte de Deudas" Then
            Reportes.lblanswer.Text = gid
            Reportes.lblanswer.Tag = grado
        Else
            ' A caption that matches none of the three leaves the form open and writes nothing.
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.Rows.Count = 0 Then Exit Sub
        MostrarFila()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' In selection mode a double-click picks the grade. Otherwise it only loads the row for
        ' editing.
        If ModoSeleccion() Then Seleccionar() Else MostrarFila()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from moving to the next row on Enter, so the
            ' current row is the one used.
            e.Handled = True
            If ModoSeleccion() Then Seleccionar() Else MostrarFila()
        End If
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtins.KeyPress, txtmes1.KeyPress, txtmes2.KeyPress, txtmes3.KeyPress
        ' A typed "." or "," is passed through Cambiadecimales before the filter below, which
        ' accepts either separator.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ",", "."
            Case vbBack, vbCr, Chr(Keys.Delete)
            Case "0" To "9"
            Case Else
                ' Chr(0) discards every other key, so only digits, separators, Backspace, Enter
                ' and Delete reach the box.
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarGrado()
        txtgrado.Focus()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        If Trim(txtgrado.Text) = "" Then
            MsgBox("¡Debe escribir el nombre del Grado!", MsgBoxStyle.Exclamation, "Grados")
            txtgrado.Focus()
            Exit Sub
        End If
        ' All four amounts must be numeric before connecting, so the CDbl calls below receive
        ' numbers.
        For Each t As TextBox In New TextBox() {txtins, txtmes1, txtmes2, txtmes3}
            If Not IsNumeric(t.Text) Then
                MsgBox("¡Especifique un monto válido en " & Mone.ToString & "!", MsgBoxStyle.Exclamation, "Grados")
                t.Focus()
                Exit Sub
            End If
        Next
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            MyCommand.Connection = CoN
            ' MyCommand is shared, so its parameters are cleared before these are added, and again
            ' after both success and failure.
            MyCommand.Parameters.Clear()
            ' Grade names are stored trimmed and in upper case.
            MyCommand.Parameters.AddWithValue("@grado", Trim(txtgrado.Text).ToUpper)
            MyCommand.Parameters.AddWithValue("@otro", txtotro.Text)
            MyCommand.Parameters.AddWithValue("@ins", CDbl(txtins.Text))
            MyCommand.Parameters.AddWithValue("@m1", CDbl(txtmes1.Text))
            MyCommand.Parameters.AddWithValue("@m2", CDbl(txtmes2.Text))
            MyCommand.Parameters.AddWithValue("@m3", CDbl(txtmes3.Text))
            MyCommand.Parameters.AddWithValue("@gid", Val(lblgid.Text))
            If Val(lblgid.Text) = 0 Then
                ' New grades are stored with gstatus 0. The UPDATE below does not change gstatus.
                MyCommand.CommandText = "insert into Grados_todos(ggrado,gotro,gstatus,gins,gmes1,gmes2,gmes3) values(@grado,@otro,0,@ins,@m1,@m2,@m3);"
                MyCommand.ExecuteNonQuery()
                ' Keeping the new id makes later saves update this grade and lets the row be found
                ' again after relisting.
                lblgid.Text = MyCommand.LastInsertedId
                MsgBox("¡Grado creado satisfactoriamente!", MsgBoxStyle.Information, "Grados")
            Else
                MyCommand.CommandText = "update Grados_todos set ggrado=@grado,gotro=@otro,gins=@ins,gmes1=@m1,gmes2=@m2,gmes3=@m3 where gid=@gid;"
                MyCommand.ExecuteNonQuery()
                MsgBox("¡Grado modificado satisfactoriamente!", MsgBoxStyle.Information, "Grados")
            End If
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Grados")
            Exit Sub
        End Try
        ' After relisting, the row with the saved id is selected and loaded again into the
        ' editors.
        Dim elid As String = lblgid.Text
        ListarGrados()
        For i As Integer = 0 To db1.Rows.Count - 1
            If db1.Item(0, i).Value = elid Then db1.CurrentCell = db1.Item(1, i) : MostrarFila()
        Next
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        If Val(lblgid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea Eliminar este Grado (" & txtgrado.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Grado") = MsgBoxResult.No Then Exit Sub
        ' Seguro with permission 34 sets HRespA. If HRespA is False, the grade is not deleted.
        Seguro(34, "Eliminar Grado " & txtgrado.Text)
        If HRespA = False Then Exit Sub
        If CrearVariosParam("delete from Grados_todos where gid=@p0;", "@p0", Val(lblgid.Text)) Then
            MsgBox("¡Grado Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Grados")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Grados")
        End If
        LimpiarGrado()
        ' Clears the editor and relists whether or not the delete succeeded.
        ListarGrados()
    End Sub

    ''' <summary>
    ''' Applies the grade's fees to its students enrolled in the current period, from the month in
    ''' cmbmes onward (Colegios.Set_ModificarMensualidadesTodas). Needs permission 85.
    ''' </summary>
    Private Sub btnaplicar_Click(sender As Object, e As EventArgs) Handles btnaplicar.Click
        If Val(lblgid.Text) = 0 Then Exit Sub
        If cmbmes.Text = "" Then Exit Sub
        ' Any non-numeric amount cancels the operation with no message.
        If Not IsNumeric(txtins.Text) Or Not IsNumeric(txtmes1.Text) Or Not IsNumeric(txtmes2.Text) Or Not IsNumeric(txtmes3.Text) Then Exit Sub
        If MsgBox("¿Desea aplicar las mensualidades del grado " & txtgrado.Text & " a los alumnos inscritos en el periodo " & lblperiodo.Text & " desde el mes de " & cmbmes.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar Costo de Mensualidad") = MsgBoxResult.No Then Exit Sub
        Seguro(85, "Modificar Costo de Mensualidad " & txtgrado.Text)
        If HRespA = False Then Exit Sub
        ' Arguments are, in order: period, grade id, plan 1 to 3 fees, month name and enrolment.
        ' Only a return value of 3 is reported as success.
        Dim setG As New Colegios
        If setG.Set_ModificarMensualidadesTodas(lblperiodo.Text, Val(lblgid.Text), CDbl(txtmes1.Text), CDbl(txtmes2.Text), CDbl(txtmes3.Text), cmbmes.Text, CDbl(txtins.Text)) = 3 Then
            MsgBox("¡Mensualidades aplicadas satisfactoriamente!", MsgBoxStyle.Information, "Modificar Costo de Mensualidad")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Modificar Costo de Mensualidad")
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

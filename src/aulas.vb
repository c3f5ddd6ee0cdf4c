Imports MySql.Data.MySqlClient

''' <summary>
''' Classrooms (table aulas). lblaccion picks the mode: "1" (Matricular.btnaula) writes the pick
''' into Matricular's classroom fields, "2" and "3" (Reportes) write its code into
''' Reportes.lblanswer; any other value is the classroom list opened from Main (Seguridad 52),
''' where classrooms are created, edited and deleted.
''' </summary>
Public Class aulas

    ''' <summary>
    ''' Val of the text must lie between 1 and 3; for example "2" gives True, and an empty label
    ''' gives 0, which is the editing list.
    ''' </summary>
    Private Function ModoSeleccion() As Boolean
        Return Val(lblaccion.Text) >= 1 And Val(lblaccion.Text) <= 3
    End Function

    Private Sub aulas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        ' The teacher combo is filled before any grid row is loaded, because MostrarFila looks up
        ' the teacher among its items.
        ListarProfesoresCombo()
        LimpiarAula()
        ListarAulas()
    End Sub

    ''' <summary>
    ''' Matricular may set the mode while the list is already open from Main.
    ''' </summary>
    Private Sub lblaccion_TextChanged(sender As Object, e As EventArgs) Handles lblaccion.TextChanged
        btnseleccionar.Visible = ModoSeleccion()
        ' Only the selection modes show btnseleccionar and the "Seleccionar Aula" title.
        If ModoSeleccion() Then lp1.Text = "Seleccionar Aula" Else lp1.Text = "Secciones y Aulas"
    End Sub

    Private Sub aulas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The grid columns are codaula, seccion, detalle, profid, profesor and mcupos in that order.
    ''' MostrarFila and Seleccionar read them by index 0 to 5.
    ''' </summary>
    Friend Function ListarAulas() As Integer
        db1.Rows.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select codaula,seccion,detalle,profid,profesor,mcupos from aulas order by codaula asc;").Rows
            db1.Rows.Add(r("codaula").ToString, r("seccion").ToString, r("detalle").ToString, r("profid").ToString, r("profesor").ToString, r("mcupos").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Aulas"
        Return db1.Rows.Count
    End Function

    ''' <summary>
    ''' Fills cmbprofesor with "id-name" of every teacher.
    ''' </summary>
    Private Sub ListarProfesoresCombo()
        cmbprofesor.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select profid,pnombre from profesores order by pnombre asc;").Rows
            ' The "id-name" form is what btnsave_Click splits: for "7-ABC", Val gives 7 and the
            ' text after the first "-" gives "ABC".
            cmbprofesor.Items.Add(r("profid").ToString & "-" & r("pnombre").ToString)
        Next
    End Sub

    Private Sub LimpiarAula()
        ' A code of "0" marks a classroom not yet saved, so btnsave inserts instead of updating.
        lblcodaula.Text = "0"
        txtseccion.Text = ""
        txtdetalle.Text = ""
        cmbprofesor.SelectedIndex = -1
        nucupos.Value = 0
    End Sub

    Private Sub MostrarFila()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        lblcodaula.Text = db1.Item(0, r).Value
        txtseccion.Text = db1.Item(1, r).Value
        txtdetalle.Text = db1.Item(2, r).Value
        ' The combo text is rebuilt as "profid-profesor"; when no item matches, FindStringExact
        ' returns -1 and the combo is left empty.
        cmbprofesor.SelectedIndex = cmbprofesor.FindStringExact(db1.Item(3, r).Value & "-" & db1.Item(4, r).Value)
        ' The cap count is clamped to 0..Maximum because assigning a NumericUpDown a value outside
        ' its range throws. For example, if Maximum were 100, a stored 500 would show as 100.
        nucupos.Value = Math.Min(nucupos.Maximum, Math.Max(0, Val(db1.Item(5, r).Value)))
    End Sub

    Private Sub Seleccionar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        ' Mode 1 copies the code, section, teacher name and cap count, which are columns 0, 1, 4
        ' and 5.
        If lblaccion.Text = "1" Then
            Matricular.txtidaula.Text = db1.Item(0, r).Value
            Matricular.txtseccion.Text = db1.Item(1, r).Value
            Matricular.txtprofesor.Text = db1.Item(4, r).Value
            Matricular.TextBox3.Text = db1.Item(5, r).Value
        ElseIf lblaccion.Text = "2" Or lblaccion.Text = "3" Then
            Reportes.lblanswer.Text = db1.Item(0, r).Value
        Else
            ' Any other mode leaves the form open.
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
        ' In a selection mode a double-click picks the row and closes the form; otherwise it only
        ' loads the row for editing.
        If ModoSeleccion() Then Seleccionar() Else MostrarFila()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the grid from also acting on Enter.
            e.Handled = True
            If ModoSeleccion() Then Seleccionar() Else MostrarFila()
        End If
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarAula()
        txtseccion.Focus()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' A section is required; it is stored trimmed and in upper case.
        If Trim(txtseccion.Text) = "" Then
            MsgBox("¡Debe escribir la Sección del Aula!", MsgBoxStyle.Exclamation, "Aulas")
            txtseccion.Focus()
            Exit Sub
        End If
        Dim idprof As Integer = 0
        Dim nprof As String = ""
        ' With no teacher chosen, the classroom is saved with profid 0 and an empty name.
        If cmbprofesor.SelectedIndex >= 0 Then
            idprof = Val(cmbprofesor.Text)
            nprof = Mid(cmbprofesor.Text, InStr(cmbprofesor.Text, "-") + 1)
        End If
        ' If the connection fails, the save ends here with no message.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@seccion", Trim(txtseccion.Text).ToUpper)
            MyCommand.Parameters.AddWithValue("@detalle", txtdetalle.Text)
            MyCommand.Parameters.AddWithValue("@profid", idprof)
            MyCommand.Parameters.AddWithValue("@profesor", nprof)
            MyCommand.Parameters.AddWithValue("@cupos", CInt(nucupos.Value))
            ' @cod is added on both paths; the insert text does not use it.
            MyCommand.Parameters.AddWithValue("@cod", Val(lblcodaula.Text))
            If Val(lblcodaula.Text) = 0 Then
                MyCommand.CommandText = "insert into aulas(seccion,detalle,profid,profesor,mcupos) values(@seccion,@detalle,@profid,@profesor,@cupos);"
                MyCommand.ExecuteNonQuery()
                ' The new code is kept in lblcodaula, so a second save updates this row instead of
                ' inserting another.
                lblcodaula.Text = MyCommand.LastInsertedId
                MsgBox("¡Aula creada satisfactoriamente!", MsgBoxStyle.Information, "Aulas")
            Else
                MyCommand.CommandText = "update aulas set seccion=@seccion,detalle=@detalle,profid=@profid,profesor=@profesor,mcupos=@cupos where codaula=@cod;"
                MyCommand.ExecuteNonQuery()
                MsgBox("¡Aula modificada satisfactoriamente!", MsgBoxStyle.Information, "Aulas")
            End If
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        Catch ex As Exception
            ' On an error the fields keep what was typed and the grid is not reloaded.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Aulas")
            Exit Sub
        End Try
        ' After the reload, the saved classroom is found by its code, compared as text with the
        ' grid's first column, and shown again.
        Dim elid As String = lblcodaula.Text
        ListarAulas()
        For i As Integer = 0 To db1.Rows.Count - 1
            If db1.Item(0, i).Value = elid Then db1.CurrentCell = db1.Item(1, i) : MostrarFila()
        Next
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        ' A classroom not yet saved has nothing to delete.
        If Val(lblcodaula.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea Eliminar esta Aula (" & lblcodaula.Text & " " & txtseccion.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Aula") = MsgBoxResult.No Then Exit Sub
        ' Seguro is asked with code 36 and answers through HRespA; the delete runs only when
        ' HRespA is True.
        Seguro(36, "Eliminar Aula " & lblcodaula.Text)
        If HRespA = False Then Exit Sub
        If CrearVariosParam("delete from aulas where codaula=@p0;", "@p0", Val(lblcodaula.Text)) Then
            MsgBox("¡Aula Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Aulas")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Aulas")
        End If
        ' Fields are cleared and the list reloaded whether or not the delete succeeded.
        LimpiarAula()
        ListarAulas()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

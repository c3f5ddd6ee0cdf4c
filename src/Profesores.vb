Imports MySql.Data.MySqlClient

''' <summary>
''' Teachers (table profesores). Opened by Main as the teachers window (Seguridad 84) and by
''' Cursos.Button1 as the teacher picker: lblaccion "2" writes the pick into Cursos.txtidprof and
''' Cursos.txtprof and closes.
''' </summary>
Public Class Profesores

    ''' <summary>
    ''' On load, picker mode (lblaccion "2") shows the select button and retitles the header. Val
    ''' turns any non-numeric lblaccion into 0, which gives the plain teachers window. The form
    ''' always starts with a blank record and the full list.
    ''' </summary>
    Private Sub Profesores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        btnseleccionar.Visible = (Val(lblaccion.Text) = 2)
        If Val(lblaccion.Text) = 2 Then lp1.Text = "Seleccionar Profesor para el Curso"
        LimpiarProfesor()
        ListarProfesores("")
    End Sub

    Private Sub Profesores_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarProfesores(ByVal bfind As String) As Integer
        db1.Rows.Clear()
        ' The search text is wrapped in % on both sides and matched against both name and ID, so
        ' "ram" finds any teacher whose name or ID contains it, and an empty bfind ("%%") lists
        ' every teacher.
        For Each r As DataRow In DatosVentana.Tabla("select profid,pnombre,prif,ptel,pemail,pdir from profesores where pnombre like @p0 or prif like @p0 order by pnombre asc;", "%" & bfind & "%").Rows
            db1.Rows.Add(r("profid").ToString, r("pnombre").ToString, r("prif").ToString, r("ptel").ToString, r("pemail").ToString, r("pdir").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Profesores Encontrados"
        ' The grid columns follow the selected fields in order, because MostrarFila and the save
        ' step read them by position: 0 id, 1 name, 2 ID, 3 phone, 4 email, 5 address.
        Return db1.Rows.Count
    End Function

    Private Sub LimpiarProfesor()
        ' lblid "0" marks an unsaved record. btnsave inserts when it is 0 and updates otherwise,
        ' and Seleccionar and btneliminar do nothing while it is 0.
        lblid.Text = "0"
        txtnombre.Text = ""
        txtrif.Text = ""
        txttel.Text = ""
        txtemail.Text = ""
        txtdir.Text = ""
    End Sub

    Private Sub MostrarFila()
        ' With no current row the fields keep what they held.
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        lblid.Text = db1.Item(0, r).Value
        txtnombre.Text = db1.Item(1, r).Value
        txtrif.Text = db1.Item(2, r).Value
        txttel.Text = db1.Item(3, r).Value
        txtemail.Text = db1.Item(4, r).Value
        txtdir.Text = db1.Item(5, r).Value
    End Sub

    Private Sub Seleccionar()
        ' Only a saved teacher can be picked, and only in picker mode; any other case leaves the
        ' form open and Cursos untouched.
        If Val(lblid.Text) = 0 Then Exit Sub
        If Val(lblaccion.Text) <> 2 Then Exit Sub
        Cursos.txtidprof.Text = lblid.Text
        Cursos.txtprof.Text = txtnombre.Text
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter (character 13) in the search box runs the same search as btnbuscar.
        If e.KeyChar = Chr(13) Then ListarProfesores(TextBox1.Text)
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        ListarProfesores(TextBox1.Text)
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.Rows.Count = 0 Then Exit Sub
        MostrarFila()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' The row is copied into the fields first, so Seleccionar reads the clicked teacher rather
        ' than whatever was shown before.
        If db1.Rows.Count = 0 Then Exit Sub
        MostrarFila()
        Seleccionar()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the grid from also acting on Enter before the row is
            ' read.
            e.Handled = True
            MostrarFila()
            Seleccionar()
        End If
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarProfesor()
        txtnombre.Focus()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' Name and ID are required; phone, email and address may be left empty.
        If txtnombre.Text = "" Then
            MsgBox("¡Debe escribir el Nombre del Profesor!", MsgBoxStyle.Exclamation, "Profesores")
            txtnombre.Focus()
            Exit Sub
        ElseIf txtrif.Text = "" Then
            MsgBox("¡Debe escribir la Cédula del Profesor!", MsgBoxStyle.Exclamation, "Profesores")
            txtrif.Focus()
            Exit Sub
        End If
        ' If the connection fails, the save is dropped without any message.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            ' Name and ID are stored uppercased and the email lowercased; phone and address go in
            ' as typed.
            MyCommand.Parameters.AddWithValue("@nombre", txtnombre.Text.ToUpper)
            MyCommand.Parameters.AddWithValue("@rif", txtrif.Text.ToUpper)
            MyCommand.Parameters.AddWithValue("@tel", txttel.Text)
            MyCommand.Parameters.AddWithValue("@email", txtemail.Text.ToLower)
            MyCommand.Parameters.AddWithValue("@dir", txtdir.Text)
            ' @id is added in both branches, though only the update text uses it.
            MyCommand.Parameters.AddWithValue("@id", Val(lblid.Text))
            If Val(lblid.Text) = 0 Then
                MyCommand.CommandText = "insert into profesores(pnombre,prif,ptel,pemail,pdir) values(@nombre,@rif,@tel,@email,@dir);"
                MyCommand.ExecuteNonQuery()
                ' The insert hands its new key to lblid, so saving the same form again updates
                ' that row instead of inserting a duplicate.
                lblid.Text = MyCommand.LastInsertedId
                MsgBox("¡Profesor creado satisfactoriamente!", MsgBoxStyle.Information, "Profesores")
            Else
                MyCommand.CommandText = "update profesores set pnombre=@nombre,prif=@rif,ptel=@tel,pemail=@email,pdir=@dir where profid=@id;"
                MyCommand.ExecuteNonQuery()
                MsgBox("¡Profesor modificado satisfactoriamente!", MsgBoxStyle.Information, "Profesores")
            End If
            ' The shared command's parameters are cleared and the connection closed on success and
            ' on failure alike.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Profesores")
            Exit Sub
        End Try
        ' After reloading the full list, the saved row is found by its id and made current, so a
        ' new teacher with id 15 appears selected with its fields refilled.
        Dim elid As String = lblid.Text
        ListarProfesores("")
        For i As Integer = 0 To db1.Rows.Count - 1
            If db1.Item(0, i).Value = elid Then db1.CurrentCell = db1.Item(1, i) : MostrarFila()
        Next
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        If Val(lblid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea Eliminar este Profesor (" & txtnombre.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Profesor") = MsgBoxResult.No Then Exit Sub
        ' The delete goes ahead only if Seguro(45, ...) leaves HRespA True.
        Seguro(45, "Eliminar Profesor " & txtnombre.Text)
        If HRespA = False Then Exit Sub
        If CrearVariosParam("delete from profesores where profid=@p0;", "@p0", Val(lblid.Text)) Then
            MsgBox("¡Profesor Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Profesores")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Profesores")
        End If
        ' Whether or not the delete succeeded, the fields are cleared and the full list reloaded.
        LimpiarProfesor()
        ListarProfesores("")
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

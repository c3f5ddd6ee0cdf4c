''' <summary>
''' Lista de usuarios (tabla usuarios), abierta por Seguridad 3. Cada usuario guarda su contraseña
''' como SHA2 hexadecimal (la que busca el diálogo Password), su nivel en logsg (25 Admin ... 19
''' Operador, el prefijo de Quien_es) y sus permisos como la cadena de '0'/'1' que lee
''' ValidarPrivilegios con CalcPrivilegios.
''' </summary>
Public Class usuariosf

    ''' <summary>
    ''' The first two characters of each entry match a logsg value, so the list converts stored
    ''' numbers to labels and back.
    ''' </summary>
    Private ReadOnly Niveles As String() = {"25 - Admin", "24 - Clientes CRM", "23 - CRM", "22 - CVH", "20 - INFO", "19 - Operador"}

    Private Sub usuariosf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        cmbnivel.Items.Clear()
        ' Items must be loaded before LimpiarUsuario, which selects the last item.
        cmbnivel.Items.AddRange(Niveles)
        LimpiarUsuario()
        ListarUsuarios()
    End Sub

    Private Sub usuariosf_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarUsuarios() As Integer
        db1.Rows.Clear()
        ' Rows are listed by user name; their column order of user, level and permissions is what
        ' the cell click reads back by index.
        For Each r As DataRow In DatosVentana.Tabla("select usuario,logsg,permisos from usuarios order by usuario asc").Rows
            Dim nivel As String = r("logsg").ToString
            For Each n As String In Niveles
                ' The stored number is compared with each two-character prefix, so 22 becomes "22
                ' - CVH"; a value with no match stays as the bare number.
                If Strings.Left(n, 2) = nivel Then nivel = n
            Next
            db1.Rows.Add(r("usuario").ToString, nivel, r("permisos").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Usuarios"
        Return db1.Rows.Count
    End Function

    Private Sub LimpiarUsuario()
        lblusuario.Text = ""
        txtusuario.Text = "" : txtclave.Text = "" : txtclave2.Text = ""
        ' The last item is "19 - Operador", so a new user starts at the lowest level.
        cmbnivel.SelectedIndex = cmbnivel.Items.Count - 1
        ' A new user starts with 200 permission characters, all '1'.
        txtpermisos.Text = StrDup(200, "1")
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        ' lblusuario keeps the name as loaded, so a rename can still find the row and the
        ' duplicate checks can exclude it.
        lblusuario.Text = db1.Item(0, r).Value
        txtusuario.Text = db1.Item(0, r).Value
        txtclave.Text = "" : txtclave2.Text = ""
        ' A level shown as a bare number has no exact match, so the index becomes -1 and saving is
        ' refused until a level is picked.
        cmbnivel.SelectedIndex = cmbnivel.FindStringExact(db1.Item(1, r).Value)
        txtpermisos.Text = db1.Item(2, r).Value
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarUsuario()
        txtusuario.Focus()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        ' An empty lblusuario means no row was chosen, so this save inserts.
        Dim Nuevo As Boolean = (lblusuario.Text = "")
        If Trim(txtusuario.Text) = "" Or cmbnivel.SelectedIndex < 0 Then
            MsgBox("¡Debe indicar el Usuario y su Nivel!", MsgBoxStyle.Exclamation, "Usuarios")
            Exit Sub
        End If
        ' A new user must give a password; an existing user needs one only if txtclave is filled,
        ' and then both boxes must match.
        If (Nuevo Or txtclave.Text <> "") And (txtclave.Text = "" Or txtclave.Text <> txtclave2.Text) Then
            MsgBox("¡La contraseña y su confirmación deben coincidir!", MsgBoxStyle.Exclamation, "Usuarios")
            Exit Sub
        End If
        Dim Lcifra As New Correo
        ' For an existing user an empty Clave keeps the stored hash, because the update writes
        ' password only when @p3 is not empty.
        Dim Clave As String = If(txtclave.Text = "", "", Lcifra.ObtenerHashSHA256(txtclave.Text))
        ' El diálogo Password reconoce al usuario solo por su contraseña: no puede repetirse.
        If Clave <> "" AndAlso DatosVentana.Tabla("select usuario from usuarios where password=@p0 and usuario<>@p1", Clave, lblusuario.Text).Rows.Count > 0 Then
            MsgBox("¡Esa contraseña ya pertenece a otro usuario!", MsgBoxStyle.Exclamation, "Usuarios")
            Exit Sub
        End If
        ' Excluding lblusuario lets a user be saved under their own name while still blocking a
        ' rename onto another user.
        If DatosVentana.Tabla("select usuario from usuarios where usuario=@p0 and usuario<>@p1", Trim(txtusuario.Text), lblusuario.Text).Rows.Count > 0 Then
            MsgBox("¡Ese usuario ya existe!", MsgBoxStyle.Exclamation, "Usuarios")
            Exit Sub
        End If
        ' The level number is the first two characters of the chosen label, such as 19 from "19 -
        ' Operador".
        Dim Nivel As Integer = CInt(Strings.Left(cmbnivel.Text, 2))
        Dim Hecho As Boolean
        If Nuevo Then
            Hecho = CrearVariosParam("insert into usuarios(usuario,logsg,password,permisos) values(@p0,@p1,@p2,@p3)", "@p0", Trim(txtusuario.Text), "@p1", Nivel, "@p2", Clave, "@p3", txtpermisos.Text)
        Else
            Hecho = CrearVariosParam("update usuarios set usuario=@p0,logsg=@p1,permisos=@p2,password=if(@p3='',password,@p3) where usuario=@p4",
                                     "@p0", Trim(txtusuario.Text), "@p1", Nivel, "@p2", txtpermisos.Text, "@p3", Clave, "@p4", lblusuario.Text)
        End If
        If Hecho Then
            MsgBox("¡Usuario guardado satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            ' After a save the editor is cleared and the list reloaded so the grid shows the
            ' stored row.
            LimpiarUsuario()
            ListarUsuarios()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Usuarios")
        End If
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        If lblusuario.Text = "" Then Exit Sub
        If MsgBox("¿Desea eliminar el usuario " & lblusuario.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Usuario") = MsgBoxResult.No Then Exit Sub
        If CrearVariosParam("delete from usuarios where usuario=@p0", "@p0", lblusuario.Text) Then
            LimpiarUsuario()
            ListarUsuarios()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Usuarios")
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

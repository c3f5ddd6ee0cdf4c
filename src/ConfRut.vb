''' <summary>
''' Datos del Servidor: writes the active block of Center\eLoad.ini. At the first start (the splash
''' finds no file and sets btnexit to "Salir") it also loads the globals through LeerInicio, since
''' the start does not read the file again.
''' </summary>
Partial Public Class ConfRut

    Dim BloquesLocal As New List(Of String())
    Dim ActivaLocal As Integer = -1

    Private Sub ConfRut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbtipo.Items.Clear()
        cmbtipo.Items.Add("Local")
        cmbtipo.Items.Add("Remoto")
        BloquesLocal = LeerBloquesIni()
        If BloquesLocal.Count > 0 Then
            ActivaLocal = BloqueActivoIni(BloquesLocal)
            Dim datos As String() = BloquesLocal(ActivaLocal)
            Dim Claves As New Correo
            txtnombre.Text = datos(1)
            If Val(datos(2)) = 2 Then cmbtipo.SelectedIndex = 1 Else cmbtipo.SelectedIndex = 0
            txtservidor.Text = datos(3)
            txtbase.Text = datos(4)
            txtrutamain.Text = datos(6)
            txtrutabackup.Text = datos(7)
            txtrutamysql.Text = datos(8)
            txtnumdb.Text = datos(10)
            txtcarpeta.Text = datos(11)
            txtrutacloud.Text = datos(12)
            chkinstancias.Checked = Val(datos(13)) > 0
            If datos(14) <> "" Then txtusuario.Text = Claves.DesEncriptarCadena(datos(14))
            If datos(15) <> "" Then txtclave.Text = Claves.DesEncriptarCadena(datos(15))
        Else
            ActivaLocal = -1
            ' The program's own defaults (ModMain) until the file exists.
            txtnombre.Text = fantasia.ToString
            cmbtipo.SelectedIndex = 0
            txtservidor.Text = Ser_localHost
            txtbase.Text = DBGlobal
            txtnumdb.Text = ""
            txtcarpeta.Text = ""
            txtrutamain.Text = RutaLocal.ToString
            txtrutabackup.Text = RutaLocal.ToString & "Respaldos\"
            txtrutamysql.Text = RutaMysqlS.ToString
            txtrutacloud.Text = ""
            chkinstancias.Checked = False
            txtusuario.Text = UserDordaBexRoot
            txtclave.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds the block from the boxes and stores it in place of the active one (or as the only
    ''' one), then makes the institution's folders when they do not exist yet.
    ''' </summary>
    Friend Function GuardarDatosServidor() As Boolean
        Dim Claves As New Correo
        Dim datos(16) As String
        For k As Integer = 0 To 16
            datos(k) = ""
            If ActivaLocal >= 0 Then datos(k) = BloquesLocal(ActivaLocal)(k)
        Next
        datos(0) = "[EMP]"
        datos(1) = Trim(txtnombre.Text)
        datos(2) = If(cmbtipo.SelectedIndex = 1, "2", "1")
        datos(3) = Trim(txtservidor.Text)
        datos(4) = Trim(txtbase.Text)
        datos(6) = Trim(txtrutamain.Text)
        datos(7) = Trim(txtrutabackup.Text)
        datos(8) = Trim(txtrutamysql.Text)
        If ActivaLocal < 0 Then datos(9) = "1"
        datos(10) = Trim(txtnumdb.Text)
        datos(11) = Trim(txtcarpeta.Text)
        datos(12) = Trim(txtrutacloud.Text)
        datos(13) = If(chkinstancias.Checked, "1", "0")
        datos(14) = If(txtusuario.Text = "", "", Claves.EncriptarCadena(txtusuario.Text))
        datos(15) = If(txtclave.Text = "", "", Claves.EncriptarCadena(txtclave.Text))
        If ActivaLocal >= 0 Then
            BloquesLocal(ActivaLocal) = datos
        Else
            BloquesLocal.Add(datos)
            ActivaLocal = BloquesLocal.Count - 1
        End If
        If Not GuardarBloquesIni(BloquesLocal) Then Return False
        Dim RutaSede As String = datos(6)
        If Strings.Right(RutaSede, 1) <> "\" And Strings.Right(RutaSede, 1) <> "/" Then RutaSede &= "\"
        RutaSede &= TnFold & datos(11)
        If My.Computer.FileSystem.DirectoryExists(RutaSede) = False Then MakeFoldersVersion(RutaSede)
        Return True
    End Function

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtservidor.Text) = "" Or Trim(txtbase.Text) = "" Or Trim(txtrutamain.Text) = "" Then
            MsgBox("¡Debe especificar el Servidor, la Base de Datos y la Ruta Principal!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If Not GuardarDatosServidor() Then
            MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Datos del Servidor")
            Exit Sub
        End If
        If btnexit.Text = "Salir" Then
            ' First start: the splash continues with the globals of the file just written.
            LeerInicio()
            MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Datos del Servidor")
        Else
            MsgBox("¡Configuración almacenada Satisfactoriamente!" & vbNewLine &
                   "Debe cerrar y Abrir nuevamente el programa,para aplicar la configuración", MsgBoxStyle.Information, "Datos del Servidor")
        End If
        Me.Close()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        ' At the first start there is nothing to run without the server data.
        If btnexit.Text = "Salir" Then End
        Me.Close()
    End Sub
End Class

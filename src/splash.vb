''' <summary>
''' Splash form that runs the startup sequence from its Shown handler: a single-instance check,
''' local path and configuration loading, a database version check, setup values, local
''' configuration, then a licence check before showing Main. Between steps, Mustradatos updates the
''' status labels and pauses so each message stays visible. A failed database or setup step ends the
''' process with End, so Main is never shown.
''' </summary>
Public NotInheritable Class splash

    Private Sub App_Previntanc()
        Dim myProcess() As System.Diagnostics.Process

        ' Pero antes, verificar si esta aplicación ya se está ejecutando.
        ' (Aquí puede que un loop del tipo For sea más indicado)
        If NroInstancias Then

            'esto para Multiinstancia
            UsuarioWin = Environment.UserName.ToString
        Else
            'estoy evitando la multiinstancia
            myProcess = System.Diagnostics.Process.GetProcessesByName(Application.ProductName.ToString)
            ' The running process is among those returned, so a count above one means another copy
            ' is already open under the same product name.
            If myProcess.Length > 1 Then
                MsgBox("Ya se está ejecutando una instancia de Sistemas DordaBex - Colegios ", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, "Sistemas DordaBex - Colegios ")
                Application.Exit()
                End
            End If
        End If
    End Sub
    Private Sub Mustradatos(ByVal etitulo As String, ByVal eexplica As String, ByVal tim1 As Integer)

        lbltitle.Text = etitulo
        lblexplica.Text = eexplica
        ' Refresh repaints the labels before Sleep blocks the UI thread; without it the new text
        ' would not appear during the pause.
        Me.Refresh()
        ' tim1 is in milliseconds, so 200 holds the message for a fifth of a second.
        System.Threading.Thread.Sleep(tim1)

    End Sub
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configurar la versión de la aplicación
        lblVersion.Text = "Versión: 1.0.58"
        MyColorDordaBex = Color.Indigo
        lblCopyright.Text = "© 2025 Sistemas DordaBex. Reservados todos los derechos"

    End Sub
    Private Sub Ifail()
        Dim pardatosd3 As New ParamOnlyDordaBex

        ' A true result shows the company name and activated text; any other result leaves the app
        ' labelled as demo.
        If pardatosd3.YesIniciarParamDataD3All(RifEmpresa.ToString, False) Then
            lblstuck.Text = NombreEmpresa.ToString
            lblfecha.Text = "¡Licencia Activada!"

            Mustradatos("Licencia Validada", "Revisado Satisfactoriamente!....", 20)

        Else
            lblstuck.Text = "Licencia sin Activar"
            lblfecha.Text = "¡DEMO!"

            Mustradatos("Licencia sin Validar", "Modo demostrativo!....", 20)

        End If

    End Sub
    Private Sub SIniciar()

        ' Setting Length to 0 empties the builder before it is refilled.
        RutaLocal.Length = 0

        RutaLocal.Append(My.Application.Info.DirectoryPath)
        ' A trailing backslash is added so file names can be joined straight onto the path.
        If Microsoft.VisualBasic.Right(RutaLocal.ToString, 1) <> "\" Then RutaLocal.Append("\")
        YoSoy = My.Computer.Name.ToUpper

        'Ruta Programas MySql
        RutaMysqlS.Length = 0
        ' Dropping " (x86)" turns "C:\Program Files (x86)" into "C:\Program Files" before the
        ' MySQL folder is appended.
        RutaMysqlS.Append(ApropiateMysqlVersions(Replace(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, " (x86)", "") & "\MySQL\"))

        If Not LeerInicio() Then

            ' The splash is hidden while the modal route dialog is open and shown again once it
            ' closes.
            Visible = False
            'si no hay configuración de rutas, se abre el formulario para cargarla
            ConfRut.btnexit.Text = "Salir"
            ConfRut.ShowDialog()

            Visible = True
        End If


    End Sub

    Private Sub Splash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        Mustradatos("Iniciando Verificación de Instancia", "Revisando....>", 200)

        ' The instance check runs first, so a second copy exits before any configuration or
        ' database work.
        App_Previntanc()
        Mustradatos("Abriendo Configuración de Punto", "Iniciando....>", 100)

        SIniciar()
        Mustradatos("Probando Base de Datos", "Iniciando....>", 100)
        Mustradatos("Validando Base de Datos", "Conectando e Iniciando....>", 100)

        If VerificarVerDB() Then


            Mustradatos("Preparando Servidor", "Iniciando....>", 100)

            If CargarSetupValues() Then
                Mustradatos("Cargando Configuración Local", "Iniciando Configuración....>", 100)

                Conf_Local_OPEN()

                Mustradatos("Revisando Licenciamiento", "Chequeando....>", 200)
                Ifail()

                Main.Show()
            Else
                MsgBox("¡Existe un error en la tabla principal de la base de Datos!", MsgBoxStyle.Exclamation, "Verifique la versión de la base de datos")
                End
            End If

        Else
            Mustradatos("Cancelando Requerimiento de Servidor", "Reintentando....>", 100)

            End
        End If

    End Sub
End Class

' Main window of an MDI application: it runs startup, the daily open and close cycle, and the menu
' commands. Main_Load paints the form, reads the day record through UpdateHeres, decides whether
' to lock the system, opens a fiscal printer if one is configured, and may show a notice. The day
' record in dailydat with ddecovi=10 is the shared state. UpdateHeres copies its state, date and
' extra field into lblestado, LblFecaja and lblhora.Tag, and the open and close handlers read
' those labels, write the record, then reload it. Many menu handlers call Seguro with a numeric
' code and then test the shared HRespA flag before showing a form, so Seguro must set HRespA
' before that test.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closing follows a fixed order. cerrarporquesi=1 skips every prompt, and app_previntance sets
    ''' it before exiting. While toton is set the close is refused. Otherwise the user must confirm,
    ''' and if Main_Load opened a fiscal printer its ports are closed before the form is allowed to
    ''' close.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cerrarporquesi = 1 Then
            Exit Sub
        End If
        If toton Then
            MsgBox("¡No puede cerrar,hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir del Programa")
            e.Cancel = True
        Else
            ' MsgBox returns a MsgBoxResult, which is stored here as its numeric text. The
            ' comparison with vbYes converts it back, so only the Yes button (6) lets the program
            ' exit.
            Dim Preguntar As String = MsgBox("¿Desea Salir del Programa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cerrar Programa")
            If Preguntar = vbYes Then
                If Pfiscal Then
                    Dim CierraP As New Fiscales
                    CierraP.Set_CerrarPuertos(ImpFact.ToString)
                End If
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The process list includes this process, so a count above one means another copy is already
    ''' running. Setting cerrarporquesi first makes the FormClosing handler let Application.Exit
    ''' through without asking.
    ''' </summary>
    Private Sub app_previntance()
        Dim proc() As Process

        proc = System.Diagnostics.Process.GetProcessesByName(Application.ProductName.ToString)
        If proc.Length > 1 Then
            MsgBox("Ya se está ejecutando una instancia de Sistemas DordaBex - Colegios ", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Sistemas DordaBex - Colegios ")
            cerrarporquesi = 1
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' mnuactivarSofware_Click branches on this exact caption text, so the two strings here and the
    ''' one compared there must stay identical.
    ''' </summary>
    Friend Sub Check_()
        If Ltrue Or LdemoX = 2 Then
            mnuactivarSofware.Text = "Acerca de.."
        Else
            mnuactivarSofware.Text = "Activar Programa"
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. The day record is loaded before Check_ and the menu setup, and the
    ''' splash screen closes only after the data and path work is done.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Refresh()
        Panel1.BackColor = MyColorDordaBex
        stup1.BackColor = MyColorDordaBex
        MainMenu1.BackColor = MyColorDordaBex
        ToolStrip1.BackColor = MyColorDordaBex

        lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Lblfecat.Text = Today.Date
        MyFondoImagen()
        UpdateHeres()
        Me.Refresh()
        Check_()

        ' When the configured path stops at the bare server folder, the subfolder is appended.
        ' ApropiateMysqlVersions returns a full path, and Mid skips the characters already
        ' present, so only the new suffix is added. For example, an 11-character path
        ' "C:\X\MySQL\" with a result "C:\X\MySQL\sub\bin\" appends "sub\bin\". mnusavedcopy_Click
        ' later looks for the dump tool in this extended path.
        If Strings.Right(RutaMysqlS.ToString, 7) = "\MySQL\" Then
            RutaMysqlS.Append(Mid(ApropiateMysqlVersions(RutaMysqlS.ToString), RutaMysqlS.Length + 1))
        End If

        Splash.Close()
        Splash.Dispose()
        HideLMenus(False)
        ' The path and network check decides whether to lock. LoclAllSystesms below locks again
        ' even when that check passed, so either condition alone leaves the system locked.
        If VerificarPermisosdeRutasyRed() Then
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If

        If LoclAllSystesms Then
            DeteneryBloquear(True)
        End If

        ' A fiscal printer is detected only by the first 16 characters of ImpFact. Pfiscal is set
        ' only here, and the close handler, mnufiscal and mnucerrar depend on it.
        If Strings.Left(ImpFact.ToString, 16) = "Impresora Fiscal" Then
            Dim IniciaP As New Fiscales
            IniciaP.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        End If

        Cobremos()
        DisplayLCD(" Ver. 1.0.58", "Sistemas DordaBex - Colegios ")

        SetMsgMainTitle()
        IniciaFlagData()
        ' The notice report runs when NotAliniciar is set or when Ltrue is false; either condition
        ' is enough.
        If NotAliniciar Or Ltrue = False Then
            Dim Noticiad3x As New Espreports
            Noticiad3x.RepNoticiasfind()
        End If
        ' In developer mode the title bar is replaced, and the warning appears on every start.
        If ModoDeveloper Then
            MsgBox("¡Modo Desarrollador Activado!", MsgBoxStyle.Exclamation, "Programa en Modo de Pruebas")
            Me.Text = "Sistemas DordaBex - Colegios  Ver. " + " " + "1.0.58" + "  Modo Desarrollador Activado " + " "
        End If
    End Sub

    ''' <summary>
    ''' Prepares TMRENVOCA with a Tag of 150 and a 100 ms interval, and shows the current
    ''' institution name cut to 80 characters. tmrtime hides lblconfiguration once TMRENVOCA is no
    ''' longer enabled.
    ''' </summary>
    Friend Sub IniciaFlagData()
        TMRENVOCA.Tag = 150
        lblconfiguration.Text = "Institución Actual: " + Strings.Left(fantasia.ToString, 80)
        TMRENVOCA.Interval = 100
        TMRENVOCA.Enabled = True
    End Sub
    ''' <summary>
    ''' If the connection fails, the method returns silently and the labels and menus keep their
    ''' previous values. Otherwise it reads the first day record. A destadodia of 1 shows
    ''' "Finalizado" and any other value shows "Iniciado". dotros is kept in lblhora.Tag for
    ''' mnucerrar_Click. The open and close menu items are then enabled opposite to each other, so
    ''' only one of them is ever enabled.
    ''' </summary>
    Friend Sub UpdateHeres()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        Dim Turno As String
        Dim VtasE As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM dailydat where ddecovi=10;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then

                lblhora.Tag = Trim(MyData.Rows(0).Item("dotros").ToString)
                Turno = "Iniciado"
                If Val(MyData.Rows(0).Item("destadodia").ToString) = 1 Then
                    Turno = "Finalizado"
                End If
                lblestado.Text = Turno

                LblFecaja.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("dfecha1").ToString)

                ' The exchange rate comes from Vmonexa1, not from the record. A zero or negative
                ' rate blanks both labels instead of showing 0.
                VtasE = Vmonexa1

                If VtasE > 0 Then
                    LblVtasades.Text = "Tasa Cambio " & Mone.ToString
                    LblTasaMain.Text = My_Formati(VtasE, DecTot, 1)
                Else
                    LblVtasades.Text = ""
                    LblTasaMain.Text = ""
                End If
            End If
            CN_Close(CoN)
            ' This runs even when no record was found. In that case lblestado keeps its earlier
            ' text, which at first start is not "Iniciado", so opening the day is enabled.
            If lblestado.Text = "Iniciado" Then
                mnuabrir.Enabled = False
                mnucerrar.Enabled = True
            Else
                mnuabrir.Enabled = True
                mnucerrar.Enabled = False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            ' Error 5 shows a connection message and returns, leaving the program running. Error
            ' 13, the type-mismatch error usually raised by date text in the wrong regional
            ' format, and every other error show a message and then End, which stops the whole
            ' application.
            If Err.Number = 5 Then
                MsgBox("¡Error en la conexión de Base de Datos" & vbCrLf & Err.Description,
                      vbSystemModal + vbCritical,
                      "Error de MySQL Nro. " & Err.Number)
                Exit Sub
            ElseIf Err.Number = 13 Then
                MsgBox("¡La Configuración de Region de Fecha en el Sistema Operativo es incorrecta" & vbCrLf & "¡Debe Personalizar la Fecha en Formato (dd/MM/yyyy)",
                      vbCritical,
                      "Configuración Regional de Fecha")
            Else
                MsgBox("¡Ha ocurrido un Error grave en la estructura básica de la Base de Datos!" & vbCrLf & Err.Description,
                      vbSystemModal + vbCritical,
                      "Error de MySQL Nro. " & Err.Number)
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a fresh day record with state 0 and today's date. If that insert fails, it retries
    ''' once with a fixed date, and the result of that second insert is returned.
    ''' </summary>
    Private Function Fixstartday() As Boolean
        Dim diadehoy As String = Today.Date
        Dim estado As Integer = 0
        Dim result As Boolean = False
        ' FechaFormatedYMD turns today's date into the year/month/day text the date column stores.
        If CrearVarios("INSERT INTO dailydat(ddecovi,destadodia,dfecha1,dstranscc,dotros) VALUES(10," & estado & ",'" & FechaFormatedYMD(diadehoy) & "','','');", 0) Then
            result = True
        Else
            result = CrearVarios("INSERT INTO dailydat(ddecovi,destadodia,dfecha1,dstranscc,dotros) VALUES(10,0,'2019/12/31','','');", 0)
        End If
        Return result
    End Function
    Private Sub mnusalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
    End Sub

    Private Sub DatosDelServidorToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosDelServidorToolStripMenuItem.Click
        If toton Then
            Exit Sub
        End If
        Seguro(6, "")
    End Sub

    Private Sub UsuariosToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click
        Seguro(3, "")
    End Sub

    ''' <summary>
    ''' Keeps the clock and date labels current and counts ticks in actuakli, which drives the timed
    ''' reloads below.
    ''' </summary>
    Private Sub tmrtime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrtime.Tick
        lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Lblfecat.Text = Today.Date
        actuakli += 1
        ' From the ninth tick on, each tick checks the listed times; a match refreshes and starts
        ' the count again, so one listed minute refreshes once.
        If actuakli >= 9 Then
            If Strings.Left(lblhora.Text, 5) = "09:27" Or
                Strings.Left(lblhora.Text, 5) = "12:01" Or
                Strings.Left(lblhora.Text, 5) = "12:02" Or
                Strings.Left(lblhora.Text, 5) = "12:05" Or
                Strings.Left(lblhora.Text, 5) = "01:01" Or
                Strings.Left(lblhora.Text, 5) = "04:01" Then
                UpdateHeres()
                actuakli = 0
            End If
        End If
        ' lblconfiguration stays visible only while TMRENVOCA runs and disappears on the first
        ' tick after that timer stops.
        If lblconfiguration.Visible And TMRENVOCA.Enabled = False Then
            lblconfiguration.Visible = False
        End If

        ' A non-empty message blinks by switching between white and green-yellow on each tick.
        ' Clearing the text stops the blinking in whatever color was last set.
        If Not lblelmensaje.Text = Nothing Then
            If lblelmensaje.ForeColor = Color.White Then
                lblelmensaje.ForeColor = Color.GreenYellow
            Else
                lblelmensaje.ForeColor = Color.White
            End If
        End If
    End Sub

    Private Sub mnuparametros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuparametros.Click
        If toton Then
            Exit Sub
        End If

        ' OpenForms includes Main itself, so a count above one means some other window is still
        ' open.
        Dim openForms As Short = My.Application.OpenForms.Count
        If openForms > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Ingresar a Configuración!", MsgBoxStyle.Exclamation, "Configuración")
        Else
            Seguro(1, "Configuración general")
            If HRespA = False Then Exit Sub
            setup.MdiParent = Me
            setup.Show()
        End If
    End Sub

    Private Sub mnusavedcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusavedcopy.Click
        ' Backups need the dump tool inside RutaMysqlS, which must end with a backslash, as the
        ' subfolder step in Main_Load ensures when it runs.
        If Not My.Computer.FileSystem.FileExists(RutaMysqlS.ToString & "mysqldump.exe") Then
            MsgBox("¡No existe Acceso a la Carpeta de MySQL Server para realizar copias de seguridad!",
                   MsgBoxStyle.Critical,
                   "Verifique la ruta de MySQL Server en este equipo")
            MsgBox("¡Ingrese a: Datos del servidor y asegurese de que la ruta de MySQL Server esté Correcta!",
                   MsgBoxStyle.Critical,
                   "Problemas con la Ruta INEXISTENTE del Servidor")
            Exit Sub
        End If
        Seguro(57, "")
        If HRespA = False Then Exit Sub
        backup.ShowDialog()
    End Sub

    ''' <summary>
    ''' UpdateHeres runs first so LblFecaja holds the date stored in the database, not a stale
    ''' value, before the checks below compare it with today.
    ''' </summary>
    Private Sub mnuabrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuabrir.Click
        UpdateHeres()
        Dim openForms As Short = My.Application.OpenForms.Count
        If openForms > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Iniciar el día!", MsgBoxStyle.Exclamation, "Preparando día")
            Exit Sub
        End If
        If Not claveBeginDay Then
            MsgBox("Función no permitida para: [" & YoSoy & "]", MsgBoxStyle.Exclamation, "Acceso limitado")
            Exit Sub
        End If

        ' The label text is converted to a date using the regional settings. A stored date later
        ' than today is rejected here and an equal date just below, so only an earlier stored day
        ' continues; a day one day before today passes both checks.
        If Me.LblFecaja.Text > Today.Date Then
            MsgBox("No puede Inicar el día  " & Today.Date & "  ¡Este día es anterior a: " & LblFecaja.Text & vbCrLf &
                   "Verifique la fecha de su computador antes de Iniciar el Día", MsgBoxStyle.Critical, "Error de inicio de día")
            Exit Sub
        End If

        If Me.LblFecaja.Text = Today.Date Then
            MsgBox("No puede iniciar el día  " & Today.Date & "  ¡Este día ya existe!", MsgBoxStyle.Critical, "Error de apertura de Caja")
            Exit Sub
        End If

        ' The previous day is kept before StarDayInit writes the new one, so the month comparison
        ' below still sees the old month.
        Dim diadehoy As Date = Me.LblFecaja.Text
        Dim ahora As Date = Today.Date

        If EnvMail And EnvMail1 Then
            Dim RangeMail As New Espreports
            RangeMail.PrepararCorreoaEnviar()
        End If

        ' If StarDayInit fails, nothing else runs: no LCD message, no backup and no reload.
        If StarDayInit(Today.Date) = False Then
            MsgBox("Imposible Iniciar el dia", MsgBoxStyle.Exclamation, "Error al ejecutar el Inicio")
            Exit Sub
        End If

        ' The form stays disabled through the slow steps and is enabled again only at the end.
        Me.Enabled = False
        MsgBox("¡Por favor,Espere un poquito mientras el sistema Inicia el día y prepara todos los procesos", MsgBoxStyle.Information, "Tenga un poquito de paciencia")
        Dim NBackFullYes As Boolean = False

        ' Only the first opened day of a new month can require a full backup, and only when
        ' NBackFullYesHere1 is set.
        If Not (diadehoy.Month) = Today.Month Then
            Dim de As Short
            If de > 0 Then
                MsgBox("¡Se ha Preparado (" & de & ") del mes satisfactoriamente!", MsgBoxStyle.Information, "Informes mensuales")
            End If
            If NBackFullYesHere1 Then
                NBackFullYes = True
            End If
        End If
        If OperaStar Then
            PausarTodosLosOperadores()
        End If
        ' The backup dialog is preset with the backup folder plus a trailing backslash. The
        ' restore option is disabled and the start button enabled, so it opens ready to make a
        ' copy.
        If NBackFullYes Then
            MsgBox("¡Hoy corresponde realizar una copia de seguridad completa!", MsgBoxStyle.Information, "Copia de Seguridad Automatica")
            backup.Tx2.Text = RutaBackup.ToString
            If Strings.Right(backup.Tx2.Text, 1) <> "\" Then
                backup.Tx2.Text = backup.Tx2.Text & "\"
            End If
            backup.rbrestaura.Enabled = False
            backup.BtnIniciar.Enabled = True
            backup.ShowDialog()
            Threading.Thread.Sleep(1000)
        End If
        DisplayLCD(NombreEmpresa.ToString, "** Dia Iniciado **")
        ' Reloading after the write shows "Iniciado" and flips the open and close menu items.
        UpdateHeres()
        MakeAccionBackup("", DBGlobal, RifEmpresa.ToString)
        Me.Enabled = True
    End Sub

    Private Sub mnucerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucerrar.Click
        UpdateHeres()
        Dim openForms As Short = My.Application.OpenForms.Count
        If openForms > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Finalizar el día y ademas detener las operaciones en todos los demas equipos de la Red!", MsgBoxStyle.Exclamation, "Finalizando el día")
            Exit Sub
        End If
        ' Conf_Local_OPEN runs before the permission check on claveBeginDay.
        Conf_Local_OPEN()
        If Not claveBeginDay Then
            MsgBox("Función no permitida para: [" & YoSoy & "]", MsgBoxStyle.Exclamation, "Acceso limitado")
            Exit Sub
        End If

        If lblestado.Text = "Finalizado" Then
            MsgBox("El día ya está finalizado", MsgBoxStyle.Critical, "Error de Inicio de Día")
            UpdateHeres()
            Exit Sub
        End If

        ' Finishing on the same calendar day is allowed but warned about, because the next open
        ' then needs a later date.
        If Me.LblFecaja.Text = Today.Date Then
            MsgBox("La fecha del programa es: " & LblFecaja.Text & vbCrLf &
                   "Fecha de computador: " & Today.Date & vbCrLf &
                   "Si Finaliza el día no podrá iniciarlo hasta mañana", MsgBoxStyle.Critical, "Finalizar día")
        End If
        Dim quierecerrar As Short
        quierecerrar = MsgBox("¿Confirme que desea Finalizar el día  " & Me.LblFecaja.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar dia")
        ' 7 is the No result; 6, tested later for the Z report, is Yes.
        If quierecerrar = 7 Then
            Exit Sub
        End If
        ' HRespA is reset before Seguro(76), so a true value left by an earlier prompt cannot
        ' approve ending the day.
        If claveendday Then
            HRespA = False
            Seguro(76, "")
            If HRespA = False Then Exit Sub
        End If

        ' Refusing the Z report, or getting no answer from the printer, does not stop the day from
        ' being finished.
        If Pfiscal Then
            quierecerrar = MsgBox("¿Desea imprimir un CIERRE Z?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cierre Fiscal")
            If quierecerrar = 6 Then
                Dim CierreZ1 As New Fiscales
                If Not CierreZ1.Set_CierreZ(ImpFact.ToString) Then
                    MsgBox("¡No se ha recibido respuesta desde la Impresora fiscal!", MsgBoxStyle.Critical, "Imposible determinar la respuesta de la impresora")
                End If
            End If

        End If
        If EnvMail And EnvMail2 Then
            Dim Rangeu As New Espreports
            Rangeu.PrepararCorreoaEnviar()
        End If

        ChcekMark_Abuse(LblFecaja.Text, LblFecaja.Text)
        ' Only a successful update of destadodia to 1 reloads the labels. The reload refreshes
        ' lblhora.Tag from dotros, so the "1c" test uses the stored value.
        If CrearVarios("UPDATE dailydat SET destadodia=1 where ddecovi=10;", 0) Then
            UpdateHeres()
            DisplayLCD(NombreEmpresa.ToString, "** Dia Finalizado **")
            If lblhora.Tag = "1c" Then
                EjecutarTareasFinales()
            End If
            MsgBox("Dia Finalizado Satisfactoriamente", MsgBoxStyle.Information, "Día finalizado")
        End If
    End Sub

    ''' <summary>
    ''' The caption set by Check_ picks the action: the about box, or activation, which needs local
    ''' administrator rights.
    ''' </summary>
    Private Sub mnuactivarSofware_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuactivarSofware.Click
        If mnuactivarSofware.Text = "Acerca de.." Then
            about.ShowDialog()
            Exit Sub
        End If
        If Not Working_Local() Then
            MsgBox("¡Este programa debe Ejecutarse como Administrador!", MsgBoxStyle.Exclamation, "Permisos denegados ")
            Exit Sub
        End If
        RperoMain.ShowDialog()
    End Sub


    Private Sub mnuprovee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If toton Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        Seguro(7, "")
    End Sub

    Private Sub mnufiscal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufiscal.Click
        If Pfiscal = False Then
            MsgBox("¡Función no disponible sin impresora Fiscal!", MsgBoxStyle.Exclamation, "Impresora Fiscal")
            Exit Sub
        End If
        FiscalInf.ShowDialog()
    End Sub

    Private Sub mnudetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudetalles.Click
        Seguro(37, "Históricos Reportes")
        If HRespA = False Then Exit Sub
        Reportes.MdiParent = Me
        Reportes.Show()
    End Sub

    Private Sub mnudatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudatabase.Click
        If toton Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        Seguro(27, "")
    End Sub

    Private Sub mnucalculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucalculadora.Click
        Try
            ' Style 2 starts the calculator minimized with focus; any failure to start it is
            ' ignored.
            Shell("Calc.exe", 2)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NavegadorWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        web1.Tlt1.Text = "http:\\www.dordabex.example"
        web1.wbro1.Navigate("http:\\www.dordabex.example")
        web1.MdiParent = Me
        web1.Show()
    End Sub

    ''' <summary>
    ''' Client search and student search share the same default listaAlumnos instance and differ
    ''' only in the captions set here, so a second click shows the same window with the captions
    ''' changed.
    ''' </summary>
    Private Sub BuscarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscaclientes.Click
        listaAlumnos.lp1.Text = "Busqueda de Clientes"
        listaAlumnos.chkopcion.Text = "Listado de clientes"
        listaAlumnos.TextBox1.Focus()
        listaAlumnos.MdiParent = Me
        listaAlumnos.Show()
    End Sub

    Private Sub mnucotiza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuperiodos.Click
        Seguro(20, "")
    End Sub

    Private Sub mnucheqdep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheqdep.Click
        Seguro(53, "Ingresar a Bancos,Cuentas y Conciliaciones")
    End Sub

    Private Sub mnusendcorreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusendcorreo.Click
        enviarcorreo.ShowDialog()
    End Sub

    Private Sub FichaDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnualumnos.Click
        Seguro(19, "Alumnos")
        If HRespA = False Then Exit Sub

        AlumnosAll.MdiParent = Me
        AlumnosAll.Show()
    End Sub

    Private Sub mnuBuscarHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuscarHelp.Click
        Try
            ' Opens the manual with the system's default handler; if no handler opens it, only an
            ' informational message is shown.
            System.Diagnostics.Process.Start("https://sistemasd3xd.example/productos/p1/manuales/manual_producto.pdf")
        Catch ex As Exception
            MsgBox("¡Visite nuestra pagina web: www.dordabex.example!", MsgBoxStyle.Information, "Ayuda en linea")
        End Try
    End Sub

    Private Sub OrdenDeCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuordencompra.Click
        Seguro(112, "Ingreso a Ordenes de compras")
        If HRespA = False Then Exit Sub
        OrdenC.MdiParent = Me
        OrdenC.Show()
    End Sub

    Private Sub mnugastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugastos.Click
        Gastos.MdiParent = Me
        Gastos.Show()
    End Sub

    Private Sub BuscarProductosDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscaalumnos.Click
        listaAlumnos.lp1.Text = "Busqueda de Alumnos"
        listaAlumnos.chkopcion.Text = "Listado de Alumnos"
        listaAlumnos.TextBox1.Focus()
        listaAlumnos.MdiParent = Me
        listaAlumnos.Show()
    End Sub

    Private Sub mnucompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Seguro(38, "")
    End Sub

    Private Sub FichaDeProfesoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprofsores.Click
        Seguro(84, "")
    End Sub

    ''' <summary>
    ''' lblllamada is cleared so Listados opens without a value left over from an earlier caller.
    ''' </summary>
    Private Sub ListarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscaotros.Click
        Listados.lblllamada.Text = ""
        Listados.MdiParent = Me
        Listados.Show()
    End Sub

End Class

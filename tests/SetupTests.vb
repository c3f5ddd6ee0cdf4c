Imports System.IO
Imports System.Reflection
Imports Colegios

''' <summary>
''' The configuration window (setup) and its dialogs. Every test leaves the database rows and the
''' local files it changed as it found them.
''' </summary>
Public Class SetupTests

#Region "Ayudas"

    ''' <summary>Opens the window as Main.mnuparametros does after Seguro(1).</summary>
    Private Shared Function AbrirSetup() As setup
        ' Takes the setup form from Ui.F and makes Main its MDI parent before showing it, so it
        ' opens as a child window of the main form and not as a free window.
        Dim s = Ui.F.setup
        s.MdiParent = Ui.F.Main
        s.Show()
        Return s
    End Function

    Private Shared Sub CerrarSetup()
        ' ToList copies the matching forms first, because each Close removes a form from
        ' Application.OpenForms and would otherwise change the collection while it is being
        ' enumerated. Every open setup window is closed, including any that an earlier step left
        ' open.
        For Each f In Application.OpenForms.OfType(Of setup)().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Runs a private event handler of the form, as a click on its control would.</summary>
    Private Shared Sub Invocar(objeto As Object, metodo As String)
        ' Finds the handler by name among the non-public instance methods and passes Nothing as
        ' both sender and event args, so it only suits handlers that read neither. A misspelled
        ' name makes GetMethod return Nothing and the call then fails with a
        ' NullReferenceException.
        objeto.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, New Object() {Nothing, Nothing})
    End Sub

    ''' <summary>The unlocked window with the fields the save checks filled validly.</summary>
    Private Shared Function SetupListoParaGuardar() As setup
        Dim s = AbrirSetup()
        ' Clicks tlmodif first so the fields are open for editing before they are filled.
        s.tlmodif.PerformClick()
        ' Uses a period in the year-dash-year form that the save accepts.
        ' NoGuardaConPeriodoIncorrecto shows that "2025" and "2025 a 2026" are refused.
        s.txtperiodo.Text = "2025-2026"
        ' Picks the first contribuyente type only when the list has items, because setting
        ' SelectedIndex to 0 on an empty combo throws.
        If s.cmbuseriva.Items.Count > 0 Then s.cmbuseriva.SelectedIndex = 0
        ' A free-form invoice and no alternate, whatever other tests left in the local file.
        s.cmfacturaaqui.Text = s.cmfacturaaqui.Items.Cast(Of Object)().Select(Function(o) o.ToString()).First(Function(t) t.StartsWith("Forma Libre"))
        ' Index -1 clears the alternate method, so neither pair check (the same method twice, or
        ' two free forms) can refuse the save.
        s.cmfacturaaquiAlterna.SelectedIndex = -1
        ' Both boxes are cleared so that the outcome of a save does not depend on how earlier
        ' tests left them.
        s.ChkCaptahuella.Checked = False
        s.chkSiPvpOtra.Checked = False
        Return s
    End Function

    ''' <summary>
    ''' Keeps fijos, the local ini, nfopt.dat and correlos, and puts them back (with the globals)
    ''' when disposed.
    ''' </summary>
    Private NotInheritable Class Instantanea
        Implements IDisposable
        ''' <summary>
        ''' Holds a copy of the fijos row with hdecov=10, read once when the object is built.
        ''' Reponer writes back only its first row.
        ''' </summary>
        Private ReadOnly Fijos As DataTable = TestDb.Table("select * from fijos where hdecov=10")
        ''' <summary>
        ''' Reads the whole of correlos, but Dispose restores it with an empty WHERE clause, so
        ''' every row of the table gets the values of the first saved row.
        ''' </summary>
        Private ReadOnly Correlos As DataTable = TestDb.Table("select * from correlos")
        ''' <summary>
        ''' Maps each file path to its bytes, or to Nothing when the file did not exist at snapshot
        ''' time. Dispose deletes the files that had Nothing instead of writing them.
        ''' </summary>
        Private ReadOnly Archivos As New Dictionary(Of String, Byte())

        ''' <summary>
        ''' Builds the local ini path from ModMain.YoSoy on each access, so the file it names
        ''' follows the current value of YoSoy.
        ''' </summary>
        Friend Shared ReadOnly Property IniLocal As String
            Get
                Return Path.Combine(TestDb.DataFolder, "Base1", "Data", ModMain.YoSoy & "_con.ini")
            End Get
        End Property

        ''' <summary>
        ''' nfopt.dat sits under ProgramFolder, while the local ini sits under DataFolder.
        ''' </summary>
        Friend Shared ReadOnly Property Nfopt As String
            Get
                Return Path.Combine(TestDb.ProgramFolder, "Base1", "Data", "nfopt.dat")
            End Get
        End Property

        Sub New()
            ' Reads both files fully into memory in the constructor, so the snapshot holds their
            ' state before the test body inside the Using runs.
            For Each f In {IniLocal, Nfopt}
                Archivos(f) = If(File.Exists(f), File.ReadAllBytes(f), Nothing)
            Next
        End Sub

        Private Shared Sub Reponer(tabla As String, t As DataTable, donde As String)
            Dim cols = t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
            ' The backticks quote each column name for MySQL, so columns whose names are reserved
            ' words still work. The where text is appended as given and must start with a space.
            Dim sql = "UPDATE " & tabla & " SET " & String.Join(",", cols.Select(Function(n, i) "`" & n & "`=@p" & i)) & donde
            TestDb.Exec(sql, cols.Select(Function(n) t.Rows(0)(n)).ToArray())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closes any setup window on the UI thread before the rows and files are written back,
            ' so no setup window is left open once the state is restored.
            Ui.Run(Sub() CerrarSetup())
            ' Restores fijos by its hdecov key first, then correlos.
            Reponer("fijos", Fijos, " WHERE hdecov=10")
            Reponer("correlos", Correlos, "")
            For Each kv In Archivos
                ' A file that did not exist before the test is removed if the test created it.
                ' Otherwise the saved bytes overwrite whatever the test wrote.
                If kv.Value Is Nothing Then
                    If File.Exists(kv.Key) Then File.Delete(kv.Key)
                Else
                    File.WriteAllBytes(kv.Key, kv.Value)
                End If
            Next
            ' Reloads the program's globals from the restored table and then from the restored
            ' local ini, so later tests see the original settings and not the ones this test
            ' saved.
            Ui.Run(Sub()
                       ModMain.CargarSetupValues()
                       ModMain.Conf_Local_OPEN()
                   End Sub)
        End Sub
    End Class

#End Region

    <Fact>
    Public Sub AbreLaConfiguracionConLosDatosGuardados()
        ' Every test starts the program with Programa.Iniciar before it touches forms, globals or
        ' the database.
        Programa.Iniciar()
        Using New Instantanea()
            ' Writes the address straight to the table before the window opens, so the assertion
            ' proves that the form reads fijos when it loads.
            TestDb.Exec("UPDATE fijos SET hdireccion=@p0 WHERE hdecov=10", "Calle Los Mangos 12")
            ' Form code runs through Ui.Run, while the database checks stay outside it.
            Ui.Run(Sub()
                       Dim s = AbrirSetup()
                       Assert.True(s.Visible)
                       Assert.Equal("Calle Los Mangos 12", s.txtdireccione.Text)
                       ' The partner tools stay hidden until the partner login.
                       Assert.False(s.Gpp1.Visible)
                       Assert.False(s.Gpp2.Visible)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GuardaUnCambioYLoLeeTrasRecargar()
        Programa.Iniciar()
        Using New Instantanea()
            Ui.Run(Sub()
                       Dim s = SetupListoParaGuardar()
                       s.txtdireccione.Text = "Av. Principal 45"
                       ' TxtKitcurso is read back below from hdbl4 as the number 12.0, so the save
                       ' stores this text as a numeric value.
                       s.TxtKitcurso.Text = "12"
                       s.GuardarConfiguracion()
                   End Sub)
            ' Ui.Mensajes gathers the messages shown during the run. The success text shows the
            ' save passed every check.
            Assert.Contains("satisfactoriamente", Ui.Mensajes())
            Assert.Equal("Av. Principal 45", TestDb.Scalar("select hdireccion from fijos where hdecov=10"))
            ' The period typed by SetupListoParaGuardar is stored in hamensaje3.
            Assert.Equal("2025-2026", TestDb.Scalar("select hamensaje3 from fijos where hdecov=10"))
            Assert.Equal(12.0, CDbl(TestDb.Scalar("select hdbl4 from fijos where hdecov=10")))
            ' ReinicioEmpresa reloaded the globals from the table.
            Assert.Equal("Av. Principal 45", ModMain.DirEmpresa.ToString)
            Ui.Run(Sub()
                       ' A successful save closes the window, which is why none is open here. A
                       ' fresh window is opened to prove the values load back from storage.
                       Assert.Empty(Application.OpenForms.OfType(Of setup)())
                       Dim s = AbrirSetup()
                       Assert.Equal("Av. Principal 45", s.txtdireccione.Text)
                       Assert.Equal("2025-2026", s.txtperiodo.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NoGuardaSinTipoDeContribuyente()
        Programa.Iniciar()
        Using New Instantanea()
            Ui.Run(Sub()
                       Dim s = SetupListoParaGuardar()
                       s.txtdireccione.Text = "No debe guardarse"
                       ' Clearing both the index and the text empties the combo. The save reports
                       ' this as a missing contribuyente type and stops before writing.
                       s.cmbuseriva.SelectedIndex = -1
                       s.cmbuseriva.Text = ""
                       s.GuardarConfiguracion()
                   End Sub)
            Assert.Contains("Falta seleccionar el tipo de contribuyente", Ui.LastMessage())
            ' The address typed before the refused save must not reach the table, which shows the
            ' check runs before any write.
            Assert.NotEqual("No debe guardarse", TestDb.Scalar("select hdireccion from fijos where hdecov=10"))
        End Using
    End Sub

    ''' <summary>
    ''' Two refused periods: a single year gives the "must specify" message, and two years joined by
    ''' " a " instead of a dash give the format message.
    ''' </summary>
    <Theory>
    <InlineData("2025", "Debe Especificar el Periodo Escolar")>
    <InlineData("2025 a 2026", "formato correcto del Periodo Escolar")>
    Public Sub NoGuardaConPeriodoIncorrecto(periodo As String, aviso As String)
        Programa.Iniciar()
        Using New Instantanea()
            Ui.Run(Sub()
                       Dim s = SetupListoParaGuardar()
                       s.txtdireccione.Text = "No debe guardarse"
                       s.txtperiodo.Text = periodo
                       s.GuardarConfiguracion()
                       ' The window shows the Periodo tab.
                       Assert.Equal(4, s.TabGlobal.SelectedIndex)
                   End Sub)
            Assert.Contains(aviso, Ui.LastMessage())
            Assert.NotEqual("No debe guardarse", TestDb.Scalar("select hdireccion from fijos where hdecov=10"))
        End Using
    End Sub

    <Fact>
    Public Sub SoloAceptaParesValidosDeMetodosDeFacturacion()
        Programa.Iniciar()
        Using New Instantanea()
            Ui.Run(Sub()
                       Dim s = SetupListoParaGuardar()
                       ' Collects every Forma Libre entry. At least two are needed to try a pair
                       ' of different free forms.
                       Dim libres = s.cmfacturaaqui.Items.Cast(Of Object)().Select(Function(o) o.ToString()).Where(Function(t) t.StartsWith("Forma Libre")).ToList()
                       ' Takes the first Impresora Fiscal entry in the alternate list. First
                       ' throws if there is none.
                       Dim fiscal = s.cmfacturaaquiAlterna.Items.Cast(Of Object)().Select(Function(o) o.ToString()).First(Function(t) t.StartsWith("Impresora Fiscal"))
                       Assert.True(libres.Count >= 2)
                       ' The same method twice.
                       s.cmfacturaaqui.Text = libres(0)
                       ' Putting the same text in both combos trips the equality check.
                       s.cmfacturaaquiAlterna.Text = libres(0)
                       s.txtdireccione.Text = "No debe guardarse"
                       s.GuardarConfiguracion()
                       Assert.Contains("No pueden ser iguales", Ui.LastMessage())
                       ' Two free forms.
                       s.cmfacturaaquiAlterna.Text = libres(1)
                       s.GuardarConfiguracion()
                       Assert.Contains("conflicto con el metodo secundario", Ui.LastMessage())
                       ' Neither refused save wrote the address.
                       Assert.NotEqual("No debe guardarse", TestDb.Scalar("select hdireccion from fijos where hdecov=10"))
                       ' A free form with a fiscal printer as the alternate is allowed.
                       s.cmfacturaaquiAlterna.Text = fiscal
                       s.txtdireccione.Text = "Par valido"
                       ' With a free form as the primary method and a fiscal printer as the
                       ' alternate, the save passes and closes the window.
                       s.GuardarConfiguracion()
                   End Sub)
            Assert.Equal("Par valido", TestDb.Scalar("select hdireccion from fijos where hdecov=10"))
            ' The accepted save also writes the primary method to the local ini, where the stored
            ' values carry the Ü prefix.
            Assert.Contains("ÜForma Libre", File.ReadAllText(Instantanea.IniLocal))
        End Using
    End Sub

    <Fact>
    Public Sub ElPuertoElegidoSeGuardaYSeRelee()
        Programa.Iniciar()
        Using New Instantanea()
            Ui.Run(Sub()
                       Dim s = SetupListoParaGuardar()
                       ' PuertosT.AsignarPuerto routes the port by the device named in lbldiposi,
                       ' so the label is set before each call. The Gaveta call fills
                       ' txtpuertogaveta, and the Impresora Fiscal call fills Txtpuertoprinter and
                       ' the IP field.
                       Ui.F.PuertosT.lbldiposi.Text = "Gaveta"
                       Ui.F.PuertosT.AsignarPuerto("COM3", "")
                       Ui.F.PuertosT.lbldiposi.Text = "Impresora Fiscal"
                       Ui.F.PuertosT.AsignarPuerto("IP", "127.0.0.1")
                       ' The open setup window shows the assigned ports right away, before any
                       ' save.
                       Assert.Equal("COM3", s.txtpuertogaveta.Text)
                       Assert.Equal("IP", s.Txtpuertoprinter.Text)
                       s.GuardarConfiguracion()
                   End Sub)
            ' The ini is positional. The drawer port is on its ninth line, the printer port on its
            ' twelfth and the fiscal IP on its nineteenth, which are indexes 8, 11 and 18 counted
            ' from zero.
            Dim lineas = File.ReadAllLines(Instantanea.IniLocal)
            Assert.Equal("ÜCOM3", lineas(8))
            Assert.Equal("ÜIP", lineas(11))
            Assert.Equal("Ü127.0.0.1", lineas(18))
            Ui.Run(Sub()
                       ' A fresh window must read all three values back from the ini.
                       Dim s = AbrirSetup()
                       Assert.Equal("COM3", s.txtpuertogaveta.Text)
                       Assert.Equal("IP", s.Txtpuertoprinter.Text)
                       Assert.Equal("127.0.0.1", s.TxtfiscalIP.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GuardaLaConfiguracionDeCorreo()
        Programa.Iniciar()
        ' Keeps the stored mail settings, as Open_Correo returns them, so the Finally block can
        ' put them back. An empty result is taken to mean there was no settings file.
        Dim anterior As String = Ui.Run(Function() New Correo().Open_Correo())
        ' The save writes the mail header page when missing; it goes with the test (its accented
        ' text would change the encoding of every later mail).
        Dim encabezado = Path.Combine(TestDb.DataFolder, "Base1", "Resources", "1.php")
        ' Records whether the header page existed, so that cleanup removes it only when this test
        ' created it.
        Dim habia = File.Exists(encabezado)
        Try
            Ui.Run(Sub()
                       Dim s = AbrirSetup()
                       s.txtstmp.Text = "smtp.colegio.test"
                       s.txtmailport.Text = "587"
                       s.txthostuser.Text = "caja@colegio.test"
                       s.txthostpassword.Text = "clave-correo"
                       s.txtrecip.Text = "direccion@colegio.test"
                       ' The mail settings are saved by the link handler, so it is run directly
                       ' through reflection rather than through a click.
                       Invocar(s, "LinkLabel2_LinkClicked")
                   End Sub)
            Assert.Contains("Configuración almacenada Satisfactoriamente", Ui.Mensajes())
            ' Open_Correo reads the stored settings back as one string, which must now hold the
            ' new server.
            Assert.Contains("smtp.colegio.test", Ui.Run(Function() New Correo().Open_Correo()))
            Ui.Run(Sub()
                       ' Closes the window that did the save, so the one opened next loads its
                       ' fields from storage.
                       CerrarSetup()
                       Dim s = AbrirSetup()
                       Assert.Equal("smtp.colegio.test", s.txtstmp.Text)
                       Assert.Equal("587", s.txtmailport.Text)
                       Assert.Equal("direccion@colegio.test", s.txtrecip.Text)
                       CerrarSetup()
                   End Sub)
        Finally
            ' If nothing was stored before, mcorreo.dat is deleted instead of writing an empty
            ' string back.
            If anterior <> "" Then
                Ui.Run(Sub() Call New Correo().Save_Correo(anterior))
            Else
                File.Delete(Path.Combine(TestDb.DataFolder, "Base1", "Data", "mcorreo.dat"))
            End If
            If Not habia AndAlso File.Exists(encabezado) Then File.Delete(encabezado)
        End Try
    End Sub

    <Fact>
    Public Sub DefineMonedasYTasasDeCambio()
        Programa.Iniciar()
        ' Keeps the otrmoney row with vdecov=10 so the Finally block can restore it column by
        ' column.
        Dim antes = TestDb.Table("select * from otrmoney where vdecov=10")
        Try
            Dim elegidas As String() = Nothing
            Ui.Run(Sub()
                       Dim m = Ui.F.MoneyAllsType
                       ' With argument 1 the dialog is driven through its two currency combos.
                       ' With 0, further down, it is driven through its rate grid.
                       m.SeriedeAcciLocales(1)
                       ' OnShown runs the callback once the modal dialog is up. The save click is
                       ' posted with BeginInvoke so it runs after the callback returns, inside the
                       ' modal loop that ShowDialog started.
                       Ui.OnShown(Of MoneyAllsType)(Sub(f)
                                                        f.cmbmonedaa.SelectedIndex = 1
                                                        f.cmbmonedab.SelectedIndex = 2
                                                        ' Captures the names shown at indexes 1 and 2,
                                                        ' because the test does not fix which currencies
                                                        ' those entries hold.
                                                        elegidas = {f.cmbmonedaa.Text, f.cmbmonedab.Text}
                                                        f.BeginInvoke(New MethodInvoker(Sub() f.btnguardar.PerformClick()))
                                                    End Sub)
                       m.ShowDialog()
                   End Sub)
            ' vnomb1 and vnomb2 hold the two chosen names, and ModMain.Monex1 is updated from the
            ' first one.
            Assert.Equal(elegidas(0), TestDb.Scalar("select vnomb1 from otrmoney where vdecov=10"))
            Assert.Equal(elegidas(1), TestDb.Scalar("select vnomb2 from otrmoney where vdecov=10"))
            Assert.Equal(elegidas(0), ModMain.Monex1.ToString)
            Ui.Run(Sub()
                       Dim m = Ui.F.MoneyAllsType
                       m.SeriedeAcciLocales(0)
                       Ui.OnShown(Of MoneyAllsType)(Sub(f)
                                                        ' Cells 1 and 2 of the first grid row are read back
                                                        ' from vcambioa1 and vcambiob1 as 36.5 and 35.25.
                                                        f.Db1.Rows(0).Cells(1).Value = 36.5
                                                        f.Db1.Rows(0).Cells(2).Value = 35.25
                                                        f.BeginInvoke(New MethodInvoker(Sub() f.btnguardar.PerformClick()))
                                                    End Sub)
                       m.ShowDialog()
                   End Sub)
            Assert.Contains("Tasas de cambio almacenadas", Ui.Mensajes())
            Assert.Equal(36.5, CDbl(TestDb.Scalar("select vcambioa1 from otrmoney where vdecov=10")))
            Assert.Equal(35.25, CDbl(TestDb.Scalar("select vcambiob1 from otrmoney where vdecov=10")))
            ' The rates survive a reload from the table.
            Ui.Run(Sub() ModMain.ReCargarTasasdeCambio())
            Assert.Equal(36.5, ModMain.Vmonexa1)
        Finally
            ' Uses the same column-by-column restore as Instantanea.Reponer, written inline
            ' because otrmoney is not part of that snapshot. The rates are then reloaded so the
            ' globals match the restored row.
            Dim cols = antes.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
            TestDb.Exec("UPDATE otrmoney SET " & String.Join(",", cols.Select(Function(n, i) "`" & n & "`=@p" & i)) & " WHERE vdecov=10",
                        cols.Select(Function(n) antes.Rows(0)(n)).ToArray())
            Ui.Run(Sub() ModMain.ReCargarTasasdeCambio())
        End Try
    End Sub

    <Fact>
    Public Sub CambiaLosCorrelativosConElPartner()
        Programa.Iniciar()
        Using New Instantanea()
            Try
                ' With SopDeclneNot set to True the support tools act, as the next test shows they
                ' refuse when it is False. The Finally block resets it so later tests start
                ' without it.
                ModMain.SopDeclneNot = True
                Ui.Run(Sub()
                           Dim s = AbrirSetup()
                           ' Tab index 2 holds the Gpp panels. Gpp2 is shown by hand so its button
                           ' can be clicked.
                           s.TabMain.SelectTab(2)
                           s.Gpp2.Visible = True
                           ' BtnCorrlativoFix unlocks the counter fields, which is checked through
                           ' txtfacn.Enabled.
                           s.BtnCorrlativoFix.PerformClick()
                           Assert.True(s.txtfacn.Enabled)
                           ' Per the checks after the save, txtfacn is stored in corre1 and
                           ' TxtNumcompras in corre6.
                           s.txtfacn.Text = "150"
                           s.TxtNumcompras.Text = "7"
                           ' The order counter may not go below an active order other tests left.
                           s.txtpedidos.Text = Math.Max(Val(s.txtpedidos.Text), Val(ModMain.VerificarEstabilidadCorre("pedido")))
                           Invocar(s, "butsavec_LinkClicked")
                           ' A disabled save link means the save went through. Ui.Mensajes is
                           ' passed as the failure text, so a refusal shows its message.
                           Assert.False(s.butsavec.Enabled, Ui.Mensajes())
                       End Sub)
                Assert.Equal(150, CInt(TestDb.Scalar("select corre1 from correlos")))
                Assert.Equal(7, CInt(TestDb.Scalar("select corre6 from correlos")))
                Ui.Run(Sub()
                           CerrarSetup()
                           Assert.Equal("150", AbrirSetup().txtfacn.Text)
                       End Sub)
            Finally
                ModMain.SopDeclneNot = False
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LasHerramientasDeSoporteRechazanSinPartner()
        Programa.Iniciar()
        Using New Instantanea()
            ' Deletes any leftover row first so only one test user exists. The permisos value tags
            ' the row for cleanup.
            TestDb.Exec("DELETE FROM usuarios WHERE permisos='prueba-setup'")
            ' The user's password starts as 'x' and must still be 'x' at the end, showing
            ' BtnResetKets did not change it.
            TestDb.Exec("INSERT INTO usuarios (logsg,password,permisos) VALUES (20,'x','prueba-setup')")
            Try
                ModMain.SopDeclneNot = False
                Ui.Run(Sub()
                           Dim s = AbrirSetup()
                           ' The partner dialog refuses (licence stand-in), so the tools stay hidden.
                           Ui.OnShown(Of PartnerKey)(Sub(f) f.Close())
                           s.tlsoporte.PerformClick()
                           Assert.False(s.Gpp1.Visible)
                           ' Even when reached, every tool checks the partner login.
                           s.TabMain.SelectTab(2)
                           ' The panels are forced visible to reach their buttons. Each handler
                           ' must then refuse on its own.
                           s.Gpp1.Visible = True
                           s.Gpp2.Visible = True
                           s.BtnResetKets.PerformClick()
                           s.btnAtrasar1.PerformClick()
                           s.btnAtrasar10.PerformClick()
                           s.cmdStrasarTodoDB.PerformClick()
                           s.BtnCorrlativoFix.PerformClick()
                           ' txtfacn staying disabled shows that BtnCorrlativoFix refused.
                           Assert.False(s.txtfacn.Enabled)
                       End Sub)
                Assert.Equal("x", TestDb.Scalar("select password from usuarios where permisos='prueba-setup'"))
                ' hdbmysqlversion must keep its value of 93 after the three Atrasar buttons were
                ' refused. In the next test, one accepted btnAtrasar1 click leaves 92.
                Assert.Equal(93, CInt(TestDb.Scalar("select hdbmysqlversion from fijos where hdecov=10")))
            Finally
                TestDb.Exec("DELETE FROM usuarios WHERE permisos='prueba-setup'")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConElPartnerAtrasaLaVersionYGrabaElControlDeCobro()
        Programa.Iniciar()
        ' GrabarControlCobro writes fxm2124.cts in the Ventas folder. It is deleted in the Finally
        ' block because Instantanea does not cover it.
        Dim archivo = Path.Combine(TestDb.DataFolder, "Base1", "Ventas", "fxm2124.cts")
        Using New Instantanea()
            Try
                ModMain.SopDeclneNot = True
                Ui.Run(Sub()
                           Dim s = AbrirSetup()
                           s.TabMain.SelectTab(2)
                           s.Gpp1.Visible = True
                           ' With the partner flag set, one click of btnAtrasar1 lowers
                           ' hdbmysqlversion by one, from 93 to the 92 asserted below.
                           s.btnAtrasar1.PerformClick()
                           ' GrabarControlCobro returns True when it has written its record.
                           Assert.True(s.GrabarControlCobro("31/12/2099", "CLAVE-7", "Soporte 555"))
                       End Sub)
                Assert.Equal(92, CInt(TestDb.Scalar("select hdbmysqlversion from fijos where hdecov=10")))
                ' The file's first line, decrypted with Correo.DesEncriptarCadena, must equal the
                ' three arguments joined by tabs.
                Dim linea = Ui.Run(Function() New Correo().DesEncriptarCadena(File.ReadAllLines(archivo)(0)))
                Assert.Equal("31/12/2099" & vbTab & "CLAVE-7" & vbTab & "Soporte 555", linea)
            Finally
                ModMain.SopDeclneNot = False
                If File.Exists(archivo) Then File.Delete(archivo)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AbreEstacionYOperador()
        Programa.Iniciar()
        Try
            Ui.Run(Sub()
                       ' Every step runs in one posted call after the dialog shows: add the
                       ' station, add the operator with key 1234, select both, open the shift,
                       ' then close so that ShowDialog returns.
                       Ui.OnShown(Of CajaInfp)(Sub(f)
                                                   f.BeginInvoke(New MethodInvoker(Sub()
                                                                                       f.txtestacion.Text = "CAJA PRUEBA"
                                                                                       f.btnaddest.PerformClick()
                                                                                       f.txtoperador.Text = "ANA PRUEBA"
                                                                                       f.txtclaveop.Text = "1234"
                                                                                       f.btnaddop.PerformClick()
                                                                                       ' Selecting by item text relies on the adds above
                                                                                       ' having put these exact strings into the combos.
                                                                                       f.cmbestacion.SelectedItem = "CAJA PRUEBA"
                                                                                       f.cmboperador.SelectedItem = "ANA PRUEBA"
                                                                                       f.txtclaveturno.Text = "1234"
                                                                                       f.btnabrir.PerformClick()
                                                                                       f.Close()
                                                                                   End Sub))
                                               End Sub)
                       Ui.F.CajaInfp.ShowDialog()
                   End Sub)
            ' Exactly one station row shows that the add did not insert a duplicate.
            Assert.Equal(1L, CLng(TestDb.Scalar("select count(*) from stations where nequipo='CAJA PRUEBA'")))
            ' oestado is 1 while the shift is open and goes back to 0 after TerminarTurno.
            Assert.Equal(1, CInt(TestDb.Scalar("select oestado from operadores where onombre='ANA PRUEBA'")))
            Assert.Equal("CAJA PRUEBA", TestDb.Scalar("select oestacion from operadores where onombre='ANA PRUEBA'"))
            Assert.Equal("ANA PRUEBA", ModMain.OperadorDiariodeTurno)
            Assert.Equal("CAJA PRUEBA", ModMain.EstacionDiarioTurno)
            ' A wrong key opens nothing.
            Assert.False(Ui.Run(Function() Ui.F.CajaInfp.AbrirTurno("CAJA PRUEBA", "ANA PRUEBA", "9999")))
            ' TerminarTurno(0) returns True, clears OperadorDiariodeTurno and sets the operator
            ' row back to 0.
            Assert.True(Ui.Run(Function() Ui.F.CajaInfp.TerminarTurno(0)))
            Assert.Equal("", ModMain.OperadorDiariodeTurno)
            Assert.Equal(0, CInt(TestDb.Scalar("select oestado from operadores where onombre='ANA PRUEBA'")))
        Finally
            ' The shift globals are cleared even if an assertion failed, so a later test does not
            ' find this operator on duty.
            ModMain.OperadorDiariodeTurno = "" : ModMain.EstacionDiarioTurno = "" : ModMain.Quien_esDiarioOper = ""
            TestDb.Exec("DELETE FROM operadores WHERE onombre='ANA PRUEBA'")
            TestDb.Exec("DELETE FROM stations WHERE nequipo='CAJA PRUEBA'")
        End Try
    End Sub

    <Fact>
    Public Sub AgregaUnMedioDePago()
        Programa.Iniciar()
        Try
            ' DevCategoriaMedioPagoSTR(4) gives the category text for type 4, so the saved row is
            ' expected to have mptipo 4.
            Dim categoria As String = Ui.Run(Function() New Prod_listados().DevCategoriaMedioPagoSTR(4))
            Ui.Run(Sub()
                       Ui.OnShown(Of MediosPagosConf)(Sub(f)
                                                          f.BeginInvoke(New MethodInvoker(Sub()
                                                                                              f.txtnombre.Text = "Transferencia Prueba"
                                                                                              f.cmbcategoria.Text = categoria
                                                                                              ' chkigtf is read back as mpigtf = 1.
                                                                                              f.chkigtf.Checked = True
                                                                                              f.btnguardar.PerformClick()
                                                                                              f.Close()
                                                                                          End Sub))
                                                      End Sub)
                       Ui.F.MediosPagosConf.ShowDialog()
                   End Sub)
            Dim t = TestDb.Table("select mptipo, mpigtf, mpvisible from fmediospagos where mpnombre='Transferencia Prueba'")
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(4, CInt(t.Rows(0)("mptipo")))
            Assert.Equal(1, CInt(t.Rows(0)("mpigtf")))
            ' The new payment method is stored with mpvisible 0.
            Assert.Equal(0, CInt(t.Rows(0)("mpvisible")))
        Finally
            TestDb.Exec("DELETE FROM fmediospagos WHERE mpnombre='Transferencia Prueba'")
        End Try
    End Sub

    <Fact>
    Public Sub EscribeYRestauraUnaCopiaDeSeguridad()
        Programa.Iniciar()
        ' Names the backup folder after the test database, and removes any leftover so that
        ' exactly one .sql file is found afterwards.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "colegios-respaldo-" & TestDb.Name)
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        ' The original hotros value is the marker that the restore must bring back, and the
        ' Finally block writes it back in any case.
        Dim original = CStr(TestDb.Scalar("select hotros from fijos where hdecov=10"))
        Try
            Ui.Run(Sub()
                       Ui.OnShown(Of backup)(Sub(f)
                                                 f.BeginInvoke(New MethodInvoker(Sub()
                                                                                     ' The target folder is given with a trailing slash,
                                                                                     ' and the dump is written inside it.
                                                                                     f.Tx2.Text = carpeta & "/"
                                                                                     f.BtnIniciar.PerformClick()
                                                                                     f.Close()
                                                                                 End Sub))
                                             End Sub)
                       Ui.F.backup.ShowDialog()
                   End Sub)
            Dim copias = Directory.GetFiles(carpeta, "*.sql")
            Assert.Equal(1, copias.Length)
            Assert.Contains("CREATE TABLE `fijos`", File.ReadAllText(copias(0)))
            ' Changes hotros after the dump, so the restore can be seen to bring back the original
            ' value.
            TestDb.Exec("UPDATE fijos SET hotros='CAMBIADO DESPUES' WHERE hdecov=10")
            Ui.Run(Sub()
                       Ui.OnShown(Of backup)(Sub(f)
                                                 f.BeginInvoke(New MethodInvoker(Sub()
                                                                                     ' rbrestaura switches the dialog to restore mode,
                                                                                     ' and Tx2 then points at the dump file instead of a
                                                                                     ' folder.
                                                                                     f.rbrestaura.Checked = True
                                                                                     f.Tx2.Text = copias(0)
                                                                                     f.BtnIniciar.PerformClick()
                                                                                     f.Close()
                                                                                 End Sub))
                                             End Sub)
                       Ui.F.backup.ShowDialog()
                   End Sub)
            Assert.Contains("restaurada Satisfactoriamente", Ui.Mensajes())
            Assert.Equal(original, TestDb.Scalar("select hotros from fijos where hdecov=10"))
        Finally
            TestDb.Exec("UPDATE fijos SET hotros=@p0 WHERE hdecov=10", original)
            If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub DatosDelServidorEscribeElIniYCargaLosDatosAlPrimerInicio()
        Programa.Iniciar()
        Dim ini = Path.Combine(TestDb.ProgramFolder, "Center", "eLoad.ini")
        ' Keeps eLoad.ini as bytes and deletes it, so the server dialog runs as it would on a
        ' first start.
        Dim guardado = File.ReadAllBytes(ini)
        Try
            File.Delete(ini)
            ' DBGlobal is set to another name, so the check below proves it was reloaded from the
            ' new file.
            ModMain.DBGlobal = "OTRA"
            Ui.Run(Sub()
                       Dim c = Ui.F.ConfRut
                       c.btnexit.Text = "Salir"
                       Ui.OnShown(Of ConfRut)(Sub(f)
                                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                                      f.txtnombre.Text = "Colegio de Prueba"
                                                                                      f.txtservidor.Text = TestDb.Server
                                                                                      f.txtbase.Text = TestDb.Name
                                                                                      ' With an empty txtnumdb and txtcarpeta set to 1,
                                                                                      ' the result is EmpFolder "Base1\" and a PREF=1 line
                                                                                      ' in the ini.
                                                                                      f.txtnumdb.Text = ""
                                                                                      f.txtcarpeta.Text = "1"
                                                                                      f.txtusuario.Text = TestDb.User
                                                                                      f.txtclave.Text = TestDb.Password
                                                                                      f.txtrutamain.Text = TestDb.DataFolder & "/"
                                                                                      f.txtrutamysql.Text = "/usr/bin/"
                                                                                      f.btnguardar.PerformClick()
                                                                                  End Sub))
                                              End Sub)
                       c.ShowDialog()
                   End Sub)
            Assert.True(File.Exists(ini))
            ' The globals come from the file just written (LeerInicio).
            Assert.Equal(TestDb.Name, ModMain.DBGlobal)
            Assert.Equal(TestDb.User, ModMain.UserDordaBexRoot)
            Assert.Equal(TestDb.Password, ModMain.PassDordaBexRoot)
            Assert.Equal("Base1\", ModMain.EmpFolder)
            ' The credentials are stored encrypted.
            Dim lineas = File.ReadAllLines(ini).Select(Function(l) l.Trim()).ToList()
            ' No line may hold the password in clear text after the PSDBM= key.
            Assert.DoesNotContain("ÜPSDBM=" & TestDb.Password, lineas)
            Assert.Contains("ÜPREF=1", lineas)
        Finally
            ' Writes the saved bytes back before LeerInicio, so the globals reload from the
            ' original file.
            File.WriteAllBytes(ini, guardado)
            Ui.Run(Sub() ModMain.LeerInicio())
        End Try
    End Sub

    <Fact>
    Public Sub CreaUnaNuevaSedeYLaSelecciona()
        Programa.Iniciar()
        Dim ini = Path.Combine(TestDb.ProgramFolder, "Center", "eLoad.ini")
        Dim guardado = File.ReadAllBytes(ini)
        ' The new site's database is the test database name with 7 appended, taken from the number
        ' passed to CrearSede.
        Dim nueva = TestDb.Name & "7"
        Try
            Assert.True(Ui.Run(Function() Ui.F.EmpresaNew.CrearSede("Sede Siete", 7)))
            ' LeerBloquesIni now finds two blocks in eLoad.ini: the original site and the new one.
            Assert.Equal(2, Ui.Run(Function() ConfRut.LeerBloquesIni().Count))
            Assert.True(Directory.Exists(Path.Combine(TestDb.DataFolder, "Base7", "Data")))
            ' SeleccionarEmpresa(1) switches to the second block, which changes DBGlobal and
            ' EmpFolder.
            Ui.Run(Sub() Assert.True(Ui.F.EmpresaS.SeleccionarEmpresa(1)))
            Assert.Equal(nueva, ModMain.DBGlobal)
            Assert.Equal("Base7\", ModMain.EmpFolder)
            ' The new database's fijos stores the site name in upper case.
            Assert.Equal("SEDE SIETE", TestDb.Table("select hempresaf from `" & nueva & "`.fijos").Rows(0)(0))
            Ui.Run(Sub() Assert.True(Ui.F.EmpresaS.SeleccionarEmpresa(0)))
            Assert.Equal(TestDb.Name, ModMain.DBGlobal)
        Finally
            ' Drops the new database, restores the ini and reloads the globals before the Base7
            ' folder is removed.
            TestDb.Exec("DROP DATABASE IF EXISTS `" & nueva & "`")
            File.WriteAllBytes(ini, guardado)
            Ui.Run(Sub() ModMain.LeerInicio())
            If Directory.Exists(Path.Combine(TestDb.DataFolder, "Base7")) Then Directory.Delete(Path.Combine(TestDb.DataFolder, "Base7"), True)
        End Try
    End Sub

End Class

Imports System.Diagnostics
Imports System.Drawing
Imports System.IO
Imports Colegios
Imports M = Colegios.ModMain

''' <summary>
''' The shared classes: the lookup lists, the cipher pair and the hash, the HTML and bar code
''' writers, the password dialog behind Seguro, and the licence stand-in that always refuses.
''' </summary>
Public Class SharedTests

    ''' <summary>
    ''' The two plaintext passwords. CrearUsuarios stores only their SHA2-256 digest, which the
    ''' database computes. The Seguro tests type these same strings into the password dialog, so a
    ''' change here has to hold for both uses.
    ''' </summary>
    Private Const ClaveAdmin As String = "clave-admin-prueba"
    Private Const ClaveLimitada As String = "clave-limitada-prueba"

    ''' <summary>Two users: an administrator (role 25) and a role-22 user with every flag off.</summary>
    Private Shared Sub CrearUsuarios()
        ' Deleting both test users first lets the fixture run again and again without duplicate
        ' rows, whatever a previous run left behind.
        TestDb.Exec("DELETE FROM usuarios WHERE usuario IN ('prueba-admin','prueba-limitado')")
        ' The administrator's permisos column gets 200 "1" characters.
        ' PasswordConcedeYNiegaPorSeguro later expects Quien_es to read "25" followed by exactly
        ' this string, which is the role number put in front of the flags.
        TestDb.Exec("INSERT INTO usuarios (usuario,logsg,password,permisos) VALUES ('prueba-admin',25,SHA2(@p0,256),@p1)", ClaveAdmin, StrDup(200, "1"))
        ' All-zero flags give a user whose password is right but whom Seguridad turns away. This
        ' is the case behind "Acceso denegado a este usuario".
        TestDb.Exec("INSERT INTO usuarios (usuario,logsg,password,permisos) VALUES ('prueba-limitado',22,SHA2(@p0,256),@p1)", ClaveLimitada, StrDup(200, "0"))
    End Sub

    <Fact>
    Public Sub CategoriasDePagoIdaYVuelta()
        Dim l As New Prod_listados
        Dim nombres As New List(Of String)
        ' Each code from 0 through 12 must give a non-empty name that converts back to the same
        ' byte. Thirteen distinct names then show that no two codes share a label.
        For i As Integer = 0 To 12
            Dim s = l.DevCategoriaMedioPagoSTR(i)
            Assert.NotEqual("", s)
            Assert.Equal(CByte(i), l.DevCategoriaMedioPagoBYTE(s))
            nombres.Add(s)
        Next
        Assert.Equal(13, nombres.Distinct().Count())
        Assert.Equal("Efectivo", l.DevCategoriaMedioPagoSTR(1))
        ' An unknown name comes back as 255, and the first code past the range (13) comes back as
        ' an empty string. Neither case collides with a real code or name.
        Assert.Equal(CByte(255), l.DevCategoriaMedioPagoBYTE("no es un medio"))
        Assert.Equal("", l.DevCategoriaMedioPagoSTR(13))
    End Sub

    <Fact>
    Public Sub PaisesIdaYVuelta()
        Ui.Run(Sub()
                   Dim l As New Prod_listados
                   Dim cmb As New ComboBox
                   ' The same combo is filled twice and still holds three items, so the method
                   ' does not append duplicates on a repeated call.
                   l.Country_list_integred(cmb)
                   l.Country_list_integred(cmb)
                   Assert.Equal(3, cmb.Items.Count)
                   Dim codigos As New List(Of Integer)
                   For Each nombre As String In cmb.Items
                       ' Each listed name is turned into its numeric code and back into its data
                       ' record. The record's name must equal the listed name, and its code text
                       ' must give the same number (through Val and CInt), so the name list and
                       ' the data lookup agree.
                       Dim c = l.Dev_Code_Countries_IntegratedINT(nombre)
                       Dim d = l.Dev_Data_Integrated_Countries(c)
                       Assert.Equal(nombre, d.nombrPaisSTR)
                       Assert.Equal(c, CInt(Val(d.codigoNumPaisSTR)))
                       codigos.Add(c)
                   Next
                   Assert.Contains(862, codigos)
                   Assert.Contains(170, codigos)
                   ' Each country record carries its own tax-id label: code 862 reports "RIF" and
                   ' code 170 reports "NIT".
                   Assert.Equal("RIF", l.Dev_Data_Integrated_Countries(862).nombreIdentificaPaisRifNitSTR)
                   Assert.Equal("NIT", l.Dev_Data_Integrated_Countries(170).nombreIdentificaPaisRifNitSTR)
                   ' A name that is not in the list yields 0 instead of an error.
                   Assert.Equal(0, l.Dev_Code_Countries_IntegratedINT("Atlantida"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ListasDeConfiguracion()
        Ui.Run(Sub()
                   Dim l As New Prod_listados
                   Dim cmb As New ComboBox
                   For Each pais In {862, 170, 32}
                       ' For each country code, filling twice must leave the same count. Every
                       ' model must also start with one of the four family prefixes checked below.
                       l.Dev_printerInvoice_integred(cmb, pais)
                       Dim n = cmb.Items.Count
                       l.Dev_printerInvoice_integred(cmb, pais)
                       Assert.Equal(n, cmb.Items.Count)
                       For Each modelo As String In cmb.Items
                           Assert.True(modelo.StartsWith("Impresora Fiscal") OrElse modelo.StartsWith("Forma Libre") OrElse
                                       modelo.StartsWith("Factura Digital") OrElse modelo.StartsWith("Ticket Extendido"), modelo)
                       Next
                   Next
                   ' The lists differ by country: only the 170 list is checked for the Dfacture
                   ' model, and only the 862 list for the HKA 80 model.
                   l.Dev_printerInvoice_integred(cmb, 170)
                   Assert.Contains("Factura Digital Dfacture", cmb.Items.Cast(Of String))
                   l.Dev_printerInvoice_integred(cmb, 862)
                   Assert.Contains("Impresora Fiscal HKA 80", cmb.Items.Cast(Of String))
                   l.Dev_HuellaDigitalIntegreted(cmb)
                   Assert.Contains("No Definido", cmb.Items.Cast(Of String))
                   l.MerchantServ_list_integred(cmb)
                   ' The round trip index → name → index must hold for every provider, and name i
                   ' must equal combo item i. This keeps a combo position usable as a provider
                   ' code.
                   For i = 0 To cmb.Items.Count - 1
                       Assert.Equal(i, l.DevMerchanProvidersINT(l.DevMerchanProvidersSTR(i)))
                       Assert.Equal(cmb.Items(i).ToString, l.DevMerchanProvidersSTR(i))
                   Next
                   ' "No Determinado" is expected to map to 0.
                   Assert.Equal(0, l.DevMerchanProvidersINT("No Determinado"))
                   Assert.Equal("Retención IVA", l.DevTiporetenSTR(1))
                   Assert.Equal("Persona Jurídica", l.DevJuridicoSTR(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub CifradoIdaYVueltaYComoOpenssl()
        Dim c As New Correo
        ' The samples cover plain ASCII, hyphens, accented letters and "ñ" next to "|" and ","
        ' separators, and a 100-character string that spans several 16-byte blocks of the AES-128
        ' cipher checked below.
        For Each t In {"root_g3c_01", "J-12345678-9", "Ñandú áéí 2025|15,30|x", StrDup(100, "z")}
            Dim cifrado = c.EncriptarCadena(t)
            Assert.NotEqual(t, cifrado)
            Assert.Equal(t, c.DesEncriptarCadena(cifrado))
        Next
        ' Empty input gives empty output in both directions. Text that is not valid ciphertext
        ' decrypts to "" instead of throwing.
        Assert.Equal("", c.EncriptarCadena(""))
        Assert.Equal("", c.DesEncriptarCadena(""))
        Assert.Equal("", c.DesEncriptarCadena("esto no es cifrado"))
        ' The README's start script writes eLoad.ini credentials with openssl: same key, IV and text.
        Dim campo = c.GetType().GetField("LlaveHex", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' LlaveHex and VectorHex are private shared fields, read by reflection. Their values are
        ' passed to openssl enc -aes-128-cbc as the hex key and IV, with -base64 -A (single-line
        ' Base64). A match therefore pins Correo to that cipher, key, IV and output form.
        Dim iv = c.GetType().GetField("VectorHex", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim psi As New ProcessStartInfo("openssl", "enc -aes-128-cbc -K " & campo.GetValue(Nothing).ToString & " -iv " & iv.GetValue(Nothing).ToString & " -base64 -A") With {
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .UseShellExecute = False}
        Using p = Process.Start(psi)
            ' UTF8Encoding(False) writes no byte-order mark, which would otherwise become part of
            ' the plaintext. For "ñ" to match, EncriptarCadena must also encode the text as UTF-8
            ' without a BOM.
            Dim entrada As New StreamWriter(p.StandardInput.BaseStream, New System.Text.UTF8Encoding(False))
            entrada.Write("Contraseña 123")
            ' Closing standard input ends the plaintext, and openssl writes its result only after
            ' that. Calling ReadToEnd before Close would wait indefinitely.
            entrada.Close()
            Dim salida = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
            ' Both directions are checked: Correo's ciphertext equals openssl's, and Correo
            ' decrypts openssl's output.
            Assert.Equal(salida, c.EncriptarCadena("Contraseña 123"))
            Assert.Equal("Contraseña 123", c.DesEncriptarCadena(salida))
        End Using
    End Sub

    <Fact>
    Public Sub HashComoSha2DeMariaDB()
        Programa.Iniciar()
        Dim c As New Correo
        For Each t In {"", "0", "1024_150.5", "0" & "2025-03-05" & "1", "Ñandú"}
            ' The database's SHA2(...,256) string is the expected value. ObtenerHashSHA256 must
            ' therefore give the same hex text, letter case included, for empty, digit, mixed and
            ' non-ASCII input.
            Assert.Equal(CStr(TestDb.Scalar("select SHA2(@p0,256)", t)), c.ObtenerHashSHA256(t))
        Next
    End Sub

    ''' <summary>A one-message SMTP server on this machine that records what it receives.</summary>
    Private Shared Function ServidorSmtp(listener As System.Net.Sockets.TcpListener, recibido As System.Text.StringBuilder) As System.Threading.Thread
        ' The server runs on a background thread and serves a single connection. It greets with
        ' 220 and answers EHLO/HELO with 250. After DATA it stays in data mode until a lone "."
        ' line. It stops on QUIT or when the client closes (ReadLine returns Nothing), and answers
        ' any other command with 250 OK.
        Dim t As New System.Threading.Thread(Sub()
                                          Using cliente = listener.AcceptTcpClient(), flujo = cliente.GetStream(),
                                                lector As New StreamReader(flujo), escritor As New StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
                                              escritor.WriteLine("220 prueba")
                                              Dim enDatos = False
                                              Do
                                                  Dim linea = lector.ReadLine()
                                                  If linea Is Nothing Then Exit Do
                                                  ' The builder is shared with the test thread, so
                                                  ' each append takes its lock.
                                                  SyncLock recibido
                                                      recibido.AppendLine(linea)
                                                  End SyncLock
                                                  ' In data mode, every line, including headers such
                                                  ' as Subject, is recorded but not answered. Only the
                                                  ' closing "." gets 250.
                                                  If enDatos Then
                                                      If linea = "." Then
                                                          enDatos = False
                                                          escritor.WriteLine("250 OK")
                                                      End If
                                                  ElseIf linea.StartsWith("EHLO") OrElse linea.StartsWith("HELO") Then
                                                      escritor.WriteLine("250 prueba")
                                                  ElseIf linea.StartsWith("DATA") Then
                                                      enDatos = True
                                                      escritor.WriteLine("354 fin con .")
                                                  ElseIf linea.StartsWith("QUIT") Then
                                                      escritor.WriteLine("221 adios")
                                                      Exit Do
                                                  Else
                                                      escritor.WriteLine("250 OK")
                                                  End If
                                              Loop
                                          End Using
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub CorreoGuardaLaConfiguracionYEnviaAlServidor()
        Programa.Iniciar()
        Dim c As New Correo
        ' The current settings are read first so the Finally block can restore them, or delete the
        ' file when there were none.
        Dim anterior As String = Ui.Run(Function() c.Open_Correo())
        Dim archivo = Path.Combine(TestDb.DataFolder, "Base1", "Data", "mcorreo.dat")
        ' Port 0 lets the system pick a free loopback port, which is read back from LocalEndpoint
        ' and written into the settings string.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim puerto = CType(listener.LocalEndpoint, System.Net.IPEndPoint).Port
        Try
            ' Nine fields are joined with ChrW(166): the sender, the host, the port, two empty
            ' fields, the default recipient and three "0" fields. Open_Correo must return this
            ' exact string, so Save_Correo keeps the field order unchanged.
            Dim conf = "colegio@prueba.test" & ChrW(166) & "127.0.0.1" & ChrW(166) & puerto & ChrW(166) & "" & ChrW(166) & "" & ChrW(166) &
                       "director@prueba.test" & ChrW(166) & "0" & ChrW(166) & "0" & ChrW(166) & "0"
            Assert.True(Ui.Run(Function() c.Save_Correo(conf)))
            Assert.Equal(conf, Ui.Run(Function() c.Open_Correo()))
            ' Kept encrypted: the file does not show the settings.
            Assert.DoesNotContain("127.0.0.1", File.ReadAllText(archivo))
            ' An empty recipient goes to the stored one.
            Dim recibido As New System.Text.StringBuilder
            Dim hilo = ServidorSmtp(listener, recibido)
            ' With an empty recipient, MAIL FROM carries the stored sender and RCPT TO carries the
            ' stored default recipient.
            Assert.True(Ui.Run(Function() c.Enviar_correo("", "Informe de prueba", "<p>Cuerpo</p>", "", "")))
            ' The join is capped at ten seconds, so a client that never sends QUIT cannot hang the
            ' test.
            hilo.Join(10000)
            Dim texto = recibido.ToString()
            Assert.Contains("MAIL FROM:<colegio@prueba.test>", texto)
            Assert.Contains("RCPT TO:<director@prueba.test>", texto)
            Assert.Contains("Subject: Informe de prueba", texto)
            ' ";"-joined recipients with empty entries, as the mail dialog passes them.
            recibido.Clear()
            ' Each server thread accepts only one connection, so every message needs a new thread.
            ' The listener itself stays open between messages.
            hilo = ServidorSmtp(listener, recibido)
            ' Empty entries between ";" separators must be skipped. Each non-empty address must
            ' still arrive as its own RCPT TO.
            Assert.True(Ui.Run(Function() c.Enviar_correo("alu@prueba.test;;mama@prueba.test", "Aviso", "Texto", "", "")))
            hilo.Join(10000)
            Assert.Contains("RCPT TO:<alu@prueba.test>", recibido.ToString())
            Assert.Contains("RCPT TO:<mama@prueba.test>", recibido.ToString())
            ' Nobody listening: False.
            listener.Stop()
            ' With the listener stopped, nothing accepts the connection. Enviar_correo reports
            ' this as False instead of throwing.
            Assert.False(Ui.Run(Function() c.Enviar_correo("", "Sin servidor", "Texto", "", "")))
        Finally
            listener.Stop()
            If anterior <> "" Then
                Ui.Run(Sub() c.Save_Correo(anterior))
            Else
                File.Delete(archivo)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub PaginaHtml()
        Dim archivo = Path.Combine(Path.GetTempPath(), "colegios-htm", "prueba.htm")
        Dim n As New HTM_print
        ' StarHTM opens the page, each PrintHTM appends to it, and EndtHTM closes the document.
        ' The file is read only after EndtHTM.
        Assert.True(n.StarHTM(archivo))
        ' Traced: tag "span" with size 1 gives class 'f1', True wraps the text in strong, and "<br
        ' />" follows the closing tag. The next call, with an empty tag, writes its text
        ' unchanged.
        n.PrintHTM("Titulo", "span", 1, True, "<br />")
        n.PrintHTM("<table><tr><td>1</td></tr></table>", "", 0, False, "")
        Assert.True(n.EndtHTM())
        Dim texto = File.ReadAllText(archivo)
        Assert.Contains("<span class='f1'><strong>Titulo</strong></span><br />", texto)
        Assert.Contains("<table><tr><td>1</td></tr></table>", texto)
        Assert.EndsWith("</html>", texto.Trim())
    End Sub

    <Fact>
    Public Sub CodigoDeBarras128()
        Dim b As New CodigosBarraAll
        Dim a = CType(b.ReturnCodeBarCode128("1024", False), Bitmap)
        Dim z = CType(b.ReturnCodeBarCode128("98765", False), Bitmap)
        Assert.True(a.Width > 0 AndAlso a.Height > 0)
        ' Bars: the first row holds both black and white pixels, and another code draws other bars.
        Dim negros = Enumerable.Range(0, a.Width).Count(Function(x) a.GetPixel(x, 0).R < 128)
        Assert.InRange(negros, 1, a.Width - 1)
        ' The comparison runs only over the narrower width, because the two codes may give bitmaps
        ' of different widths.
        Dim distintos = Enumerable.Range(0, Math.Min(a.Width, z.Width)).Count(Function(x) a.GetPixel(x, 0).R <> z.GetPixel(x, 0).R)
        Assert.True(distintos > 0)
    End Sub

    <Fact>
    Public Sub PasswordConcedeYNiegaPorSeguro()
        Programa.Iniciar()
        CrearUsuarios()
        ' Seguro overwrites Quien_es and UsuarioEnMemoriaTemporal, which are module-wide state.
        ' They are saved here and put back in Finally for later tests.
        Dim antes = Ui.Run(Function() {M.Quien_es, M.UsuarioEnMemoriaTemporal})
        Try
            Ui.Run(Sub()
                       ' These settings route Seguro through the password dialog.
                       ' HuellaSinLectorNiega uses the fingerprint setting instead.
                       M.WhitOutSafe = False
                       M.UsarBiometricFingerKey = 0
                   End Sub)
            ' The dialog closes with OK on a right password and Cancel on a wrong one.
            Ui.ResponderClave(ClaveAdmin)
            ' Each ResponderClave supplies the answer for the next dialog. ShowDialog alone
            ' returns OK or Cancel according to the password check.
            Assert.Equal(DialogResult.OK, Ui.Run(Function() Ui.F.Password.ShowDialog()))
            Ui.ResponderClave("no-es-la-clave")
            Assert.Equal(DialogResult.Cancel, Ui.Run(Function() Ui.F.Password.ShowDialog()))
            Ui.Reset()
            ' The administrator's password: Seguridad(2) grants.
            Ui.ResponderClave(ClaveAdmin)
            ' Seguro returns its verdict through M.HRespA. On success, Quien_es becomes the role
            ' plus the flags and UsuarioEnMemoriaTemporal becomes the user name.
            Ui.Run(Sub() M.Seguro(2, "Saldo a Favor"))
            Assert.True(Ui.Run(Function() M.HRespA), Ui.Mensajes())
            Assert.Equal("25" & StrDup(200, "1"), Ui.Run(Function() M.Quien_es))
            Assert.Equal("prueba-admin", Ui.Run(Function() M.UsuarioEnMemoriaTemporal))
            ' A wrong password refuses and says so.
            Ui.Reset()
            Ui.ResponderClave("no-es-la-clave")
            Ui.Run(Sub() M.Seguro(2, "Saldo a Favor"))
            Assert.False(Ui.Run(Function() M.HRespA))
            Assert.Contains("Contraseña incorrecta", Ui.Mensajes())
            ' An empty password refuses.
            Ui.Reset()
            Ui.ResponderClave("")
            Ui.Run(Sub() M.Seguro(2, "Saldo a Favor"))
            Assert.False(Ui.Run(Function() M.HRespA))
            Assert.Contains("Debe escribir su contraseña", Ui.Mensajes())
            ' A right password of a user whose flags deny the action: Seguridad refuses.
            Ui.Reset()
            Ui.ResponderClave(ClaveLimitada)
            Ui.Run(Sub() M.Seguro(2, "Saldo a Favor"))
            Assert.False(Ui.Run(Function() M.HRespA))
            ' The matched user is recorded even though the flags refuse the action, so the
            ' password check comes before the permission check.
            Assert.Equal("prueba-limitado", Ui.Run(Function() M.UsuarioEnMemoriaTemporal))
            Assert.Contains("Acceso denegado a este usuario", Ui.Mensajes())
        Finally
            Ui.Run(Sub()
                       M.Quien_es = antes(0)
                       M.UsuarioEnMemoriaTemporal = antes(1)
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub HuellaSinLectorNiega()
        Programa.Iniciar()
        Try
            Ui.Run(Sub()
                       M.WhitOutSafe = False
                       M.NoBiometricHere = False
                       ' UsarBiometricFingerKey 1, with NoBiometricHere False, selects the
                       ' fingerprint path. With no reader present, Seguro refuses and names the
                       ' reader. The loop shows that a second call after a failure refuses the
                       ' same way.
                       M.UsarBiometricFingerKey = 1
                   End Sub)
            For vez = 1 To 2
                Ui.Reset()
                Ui.Run(Sub() M.Seguro(2, "Saldo a Favor"))
                Assert.False(Ui.Run(Function() M.HRespA))
                Assert.Contains("lector de huellas", Ui.Mensajes())
            Next
        Finally
            ' The setting goes back to 0 so later tests reach the password dialog.
            Ui.Run(Sub() M.UsarBiometricFingerKey = 0)
        End Try
    End Sub

    <Fact>
    Public Sub MenuProtegidoDeMainPideLaClave()
        Programa.Iniciar()
        CrearUsuarios()
        ' The menu action counts as opened only if some AlumnosAll form is visible.
        Dim abierta = Function() Application.OpenForms.OfType(Of AlumnosAll)().Any(Function(f) f.Visible)
        Ui.Run(Sub()
                   M.WhitOutSafe = False
                   M.UsarBiometricFingerKey = 0
               End Sub)
        Try
            Ui.ResponderClave("")
            ' The menu click passes through the password check, and each click uses one queued
            ' answer. The empty and the wrong answers refuse; only the administrator's password
            ' opens the form.
            Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
            Assert.False(Ui.Run(abierta), Ui.Mensajes())
            Ui.ResponderClave("otra-clave")
            Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
            Assert.False(Ui.Run(abierta), Ui.Mensajes())
            Ui.ResponderClave(ClaveAdmin)
            Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
            Assert.True(Ui.Run(abierta), Ui.Mensajes())
        Finally
            Ui.Run(Sub()
                       ' ToList copies the forms before closing them, because closing a form
                       ' removes it from OpenForms during the loop.
                       For Each f In Application.OpenForms.OfType(Of AlumnosAll)().ToList()
                           f.Close()
                       Next
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub LicenciaSiempreNiega()
        Programa.Iniciar()
        Dim p As New ParamOnlyDordaBex
        ' Every licence entry point called here returns False, while Ltrue stays False and LdemoX
        ' stays 0.
        Assert.False(p.YesIniciarParamDataD3All("J-12345678-9", True))
        Assert.False(p.CheckValidatePartnerKey("partner", "clave"))
        Assert.False(p.EliminarActivaciones())
        Assert.False(Ui.Run(Function() M.Ltrue))
        Assert.Equal(CByte(0), Ui.Run(Function() M.LdemoX))
        Dim activacion = False
        ' The handler fires when RperoMain is shown and closes it at once, so the modal form does
        ' not block Legaliza. The flag proves that Legaliza showed the activation form.
        Ui.OnShown(Of RperoMain)(Sub(f)
                                     activacion = True
                                     f.Close()
                                 End Sub)
        Assert.False(Ui.Run(Function() M.Legaliza()))
        Assert.True(activacion)
        Assert.Contains("Función No disponible hasta activar el Programa", Ui.Mensajes())
    End Sub

End Class

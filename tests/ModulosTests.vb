Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports M = Colegios.ModMain

''' <summary>
''' The rules the shared module members hold: numbers and amounts, month names, the document
''' counters, the station file setup writes, the cipher pair, the hashes and the schema upkeep.
''' </summary>
Public Class ModulosTests
    Implements IDisposable

    ''' <summary>
    ''' Decimal separator of the current culture, read once when the class loads. The expected
    ''' strings in the decimal tests are built from it, so they hold in any culture: with "," as the
    ''' separator the expected text for "150.5" is "150,5".
    ''' </summary>
    Private Shared ReadOnly Sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    ' What each test may change and puts back afterwards, so the other tests of the run see the
    ' program as the start left it: the module's settings, this station's file and the day row.
    Private ReadOnly EstadoModulo As New Dictionary(Of FieldInfo, Object)
    ''' <summary>
    ''' Path of this station's settings file. ConfLocal keeps its bytes, or stays Nothing when the
    ''' file did not exist. Dispose uses that difference to decide between writing the bytes back
    ''' and deleting whatever a test created.
    ''' </summary>
    Private ReadOnly ArchivoLocal As String
    Private ReadOnly ConfLocal As Byte()
    ''' <summary>
    ''' The dailydat row with ddecovi=10, holding the four columns the day tests overwrite. Rows(0)
    ''' throws if the test database has no such row. Dispose writes these values back.
    ''' </summary>
    Private ReadOnly Diario As DataRow

    ''' <summary>
    ''' xUnit builds a new instance for every test and disposes it afterwards. So this constructor
    ''' takes the snapshot just before each test, and Dispose puts it back just after.
    ''' </summary>
    Public Sub New()
        ' The program is started first, so the snapshot holds the values a started program has,
        ' not the fields' initial values.
        Programa.Iniciar()
        ' Every static field of ModMain, public or private, is considered. Constants and ReadOnly
        ' fields are skipped, because SetValue is not used to reassign them.
        For Each f In GetType(M).GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If f.IsLiteral OrElse f.IsInitOnly Then Continue For
            Dim v = f.GetValue(Nothing)
            ' StringBuilder fields are shared objects that tests change in place, as Reinicio does
            ' with RutaMysqlS. Keeping the reference would only keep the already-changed object,
            ' so its text is stored instead.
            If TypeOf v Is StringBuilder Then
                EstadoModulo(f) = v.ToString
            ElseIf v Is Nothing OrElse TypeOf v Is String OrElse v.GetType().IsValueType Then
                EstadoModulo(f) = v
            End If
        Next
        ' Same formula as in ConfiguracionLocalLeeElArchivoDeSetup. RutaMain ends in a backslash,
        ' as the startup test asserts, and EmpFolder is "Base1\", so the result is
        ' "<RutaMain>Base1\Data\<YoSoy>_con.ini".
        ArchivoLocal = M.RutaMain.ToString & M.EmpFolder & "Data\" & M.YoSoy & "_con.ini"
        If File.Exists(ArchivoLocal) Then ConfLocal = File.ReadAllBytes(ArchivoLocal)
        Diario = TestDb.Table("select destadodia,dfecha1,dstranscc,dotros from dailydat where ddecovi=10").Rows(0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' If no file existed before the test, any file the test wrote is removed. Otherwise the
        ' original bytes are written back.
        If ConfLocal Is Nothing Then
            If File.Exists(ArchivoLocal) Then File.Delete(ArchivoLocal)
        Else
            File.WriteAllBytes(ArchivoLocal, ConfLocal)
        End If
        ' The parameters bind to @p0..@p3 in the order given, so the argument order must match the
        ' SET list.
        TestDb.Exec("UPDATE dailydat SET destadodia=@p0,dfecha1=@p1,dstranscc=@p2,dotros=@p3 WHERE ddecovi=10",
                    Diario("destadodia"), Diario("dfecha1"), Diario("dstranscc"), Diario("dotros"))
        For Each kv In EstadoModulo
            Dim actual = kv.Key.GetValue(Nothing)
            ' A StringBuilder is emptied and refilled rather than replaced. Code holding a
            ' reference to the same object then sees the restored text.
            If TypeOf actual Is StringBuilder Then
                CType(actual, StringBuilder).Length = 0
                CType(actual, StringBuilder).Append(kv.Value)
            Else
                kv.Key.SetValue(Nothing, kv.Value)
            End If
        Next
        ' Once the fields are back, Main, the module checks and the title are refreshed on the UI
        ' thread. Main's labels and menus then show the restored settings instead of those the
        ' last test left.
        Ui.Run(Sub()
                   Ui.F.Main.UpdateHeres()
                   M.VerificarModulos()
                   M.SetMsgMainTitle()
               End Sub)
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub DecimalesDeLaBaseAlTextoYDeVuelta()
        ' Database text ("150.5") becomes text CDbl reads in the current culture, and back.
        Assert.Equal("150" & Sep & "5", M.Reemplazardecimales("150.5"))
        Assert.Equal(150.5, CDbl(M.Reemplazardecimales("150.5")))
        Assert.Equal("0", M.Reemplazardecimales(""))
        Assert.Equal("1234.56", M.PrepararMontosDBLparaDB(1234.56))
        ' PrepararMontosDBLparaDB accepts a Double or a culture-formatted string. In a ","
        ' culture, "1234,5" comes back as "1234.5".
        Assert.Equal("1234.5", M.PrepararMontosDBLparaDB((1234.5).ToString(CultureInfo.CurrentCulture)))
        Assert.Equal("0", M.PrepararMontosDBLparaDB(""))
        Assert.Equal("-0.75", M.PrepararMontosDBLparaDB(-0.75))
        ' Round trip: value, then database text, then culture text, then Double. 98765.4321 keeps
        ' its four decimals, so neither step rounds to two places.
        For Each v As Double In {0.01, 7, 1500.15, 98765.4321}
            Assert.Equal(v, CDbl(M.Reemplazardecimales(M.PrepararMontosDBLparaDB(v))))
        Next
        ' A typed "." or "," becomes the decimal separator of the culture.
        Assert.Equal(Sep, ChrW(M.Cambiadecimales("."c)).ToString)
        ' Both typed characters map to the same culture separator. Cambiadecimales returns a
        ' character code, which ChrW turns back into text.
        Assert.Equal(Sep, ChrW(M.Cambiadecimales(","c)).ToString)
    End Sub

    <Fact>
    Public Sub MontoEnLetras()
        ' The cents are always written as two digits over 100: 1234.5 gives "50/100", and whole
        ' amounts give "00/100".
        Assert.Equal("MIL DOSCIENTOS TREINTA Y CUATRO CON 50/100", M.Num2Text(1234.5))
        Assert.Equal("CERO CON 99/100", M.Num2Text(0.99))
        Assert.Equal("CIENTO UNO CON 00/100", M.Num2Text(101))
        ' Exactly 100 is "CIEN", while 101 is "CIENTO UNO".
        Assert.Equal("CIEN CON 00/100", M.Num2Text(100))
        ' 566.1 gives cents "10", not "01": the fraction is read as tenths.
        Assert.Equal("QUINIENTOS SESENTA Y SEIS CON 10/100", M.Num2Text(566.1))
        ' Before MIL, 21 is shortened to "VEINTIÚN". One million is the singular "UN MILLÓN", and
        ' 3456789.01 uses the plural "MILLONES".
        Assert.Equal("VEINTIÚN MIL CON 00/100", M.Num2Text(21000))
        Assert.Equal("UN MILLÓN DOSCIENTOS MIL CON 00/100", M.Num2Text(1200000))
        Assert.Equal("TRES MILLONES CUATROCIENTOS CINCUENTA Y SEIS MIL SETECIENTOS OCHENTA Y NUEVE CON 01/100", M.Num2Text(3456789.01))
        ' The invoices pass the amount already formatted as text; the words are the same.
        Assert.Equal(M.Num2Text(1234.5), M.Num2Text(M.My_Formati(1234.5, 2, 0)))
    End Sub

    <Fact>
    Public Sub NombresYNumerosDeMeses()
        ' Expected names, index 0 for Enero, so month k is nombres(k - 1).
        Dim nombres = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        For k = 1 To 12
            ' Dev_Mes maps 1..12 to the name. Dev_NumeroMes maps a name back to two-digit text
            ' ("01".."12") and also accepts the name in upper case.
            Assert.Equal(nombres(k - 1), M.Dev_Mes(k))
            Assert.Equal(k.ToString("00"), M.Dev_NumeroMes(nombres(k - 1)))
            Assert.Equal(k.ToString("00"), M.Dev_NumeroMes(nombres(k - 1).ToUpper))
        Next
        ' Out-of-range month numbers (0, 13) and unknown names all give "" rather than throwing.
        Assert.Equal("", M.Dev_Mes(0))
        Assert.Equal("", M.Dev_Mes(13))
        Assert.Equal("", M.Dev_NumeroMes("Brumario"))
    End Sub

    <Fact>
    Public Sub ParametrosYListas()
        ' hmil holds one digit per mail kind.
        Assert.Equal(1, M.DevuelveParametroEmailstoSend(1, "1020000000"))
        ' Positions count from 1 in the digit text. Position 3 of "1020000000" holds 2. Position
        ' 11 lies past the ten digits and gives 0, and so does any position in an empty text.
        Assert.Equal(2, M.DevuelveParametroEmailstoSend(3, "1020000000"))
        Assert.Equal(0, M.DevuelveParametroEmailstoSend(11, "1020000000"))
        Assert.Equal(0, M.DevuelveParametroEmailstoSend(1, ""))
        ' Tax codes 0..5 and unit codes 0..9 each turn into a name and back into the same code, so
        ' the two lookups stay paired.
        For k = 0 To 5
            Assert.Equal(k, M.DevTaxNameINT(M.DevTaxNameSTR(k)))
        Next
        For k = 0 To 9
            Assert.Equal(k, M.DevUniMedidaInt(M.DevUniMedidaStr(k)))
        Next
        ' Codes 0, 1 and 2 give the three taxpayer texts, each with 862 as the second argument.
        ' Code 6 gives "".
        Assert.Equal("CONTRIBUYENTE ORDINARIO", M.ElTipo_Contribuyente(0, 862))
        Assert.Equal("CONTRIBUYENTE ESPECIAL", M.ElTipo_Contribuyente(1, 862))
        Assert.Equal("CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION", M.ElTipo_Contribuyente(2, 862))
        Assert.Equal("", M.ElTipo_Contribuyente(6, 862))
        ' CoContribuy sets the module flags IsContribuyente and IsAgenteRetIva. Code 2 turns both
        ' on and code 4 turns both off. Dispose restores both flags, because they are value-type
        ' fields.
        M.CoContribuy(2)
        Assert.True(M.IsContribuyente And M.IsAgenteRetIva)
        M.CoContribuy(4)
        Assert.False(M.IsContribuyente Or M.IsAgenteRetIva)
        ' Adds or subtracts a percentage: 100 with 16 and "+" gives 116, with "-" gives 84.
        ' Equality is checked to 6 decimal places.
        Assert.Equal(116.0, M.DevPrecioVal(100, 16, "+"c), 6)
        Assert.Equal(84.0, M.DevPrecioVal(100, 16, "-"c), 6)
        ' The percentage that takes 80 to 100: 80 × 1.25 = 100, so 25.
        Assert.Equal(25.0, M.DevPorcent(80, 100), 6)
        ' A 12-hour clock becomes 24-hour text with seconds. Both "PM" and "p. m." are read, and
        ' 12 a. m. becomes hour 00.
        Assert.Equal("08:05:00", M.PrepararFormatoTimeFree("08:05 AM"))
        Assert.Equal("15:25:00", M.PrepararFormatoTimeFree("03:25 PM"))
        Assert.Equal("15:25:00", M.PrepararFormatoTimeFree("03:25 p. m."))
        Assert.Equal("00:10:00", M.PrepararFormatoTimeFree("12:10 a. m."))
        ' MarcarAbusoFalla passes the clock through ReemP, which drops the colon.
        Assert.Equal("15:25:00", M.PrepararFormatoTimeFree(M.ReemP("03:25 p. m.")))
        ' Text after ReemP has no colon and is still read correctly: 12:35 a. m. gives 00:35:00.
        Assert.Equal("00:35:00", M.PrepararFormatoTimeFree(M.ReemP("12:35 a. m.")))
    End Sub

    <Fact>
    Public Sub CifradoDeLineasIdaYVuelta()
        ' Each text must come back unchanged with the same key. The ciphertext carries no CR or
        ' LF, so one encrypted text fits on one file line, as FCT77.low does later. Non-ASCII text
        ' and empty text are included.
        For Each t In {"1J123456|1|M09|MENSUALIDAD SEPTIEMBRE|150,00|", "Ñandú áéíóú ü", "", "a|b|c"}
            Dim c = M.EncryptStr(t, "1092")
            Assert.Equal(t, M.UnEncryptStr(c, "1092"))
            Assert.DoesNotContain(vbCr, c)
            Assert.DoesNotContain(vbLf, c)
        Next
        ' The output differs from the input and depends on the key. Decrypting with another key
        ' does not restore the text, and malformed input ("zz") decrypts to "" instead of
        ' throwing.
        Assert.NotEqual("hola|mundo", M.EncryptStr("hola|mundo", "1092"))
        Assert.NotEqual(M.EncryptStr("hola|mundo", "1092"), M.EncryptStr("hola|mundo", "1082"))
        Assert.NotEqual("hola|mundo", M.UnEncryptStr(M.EncryptStr("hola|mundo", "1092"), "1082"))
        Assert.Equal("", M.UnEncryptStr("zz", "1092"))
    End Sub

    <Fact>
    Public Sub ArranqueCargaLaInstitucionYLasCredenciales()
        Programa.Iniciar()
        ' LeerInicio read Center\eLoad.ini; both names of the connection pair agree.
        Assert.Equal(TestDb.User, M.UserDordaBexRoot)
        ' Each pair of connection names holds the same value, so code reading either name gets the
        ' same credentials.
        Assert.Equal(M.UserDordaBexRoot, M.UserD3xDRoot)
        Assert.Equal(M.PassDordaBexRoot, M.PassD3xDRoot)
        Assert.Equal(TestDb.Name, M.DBGlobal)
        Assert.Equal("Base1\", M.EmpFolder)
        Assert.Equal("Colegio de Prueba", M.fantasia.ToString)
        Assert.EndsWith("\", M.RutaMain.ToString)
        ' A block of only 12 lines (up to PATH5) is not used: the settings stay as they are.
        Dim ini = Path.Combine(TestDb.ProgramFolder, "Center", "eLoad.ini")
        ' The original bytes are kept so the Finally block can restore eLoad.ini even if an
        ' assertion fails. Later tests call Programa.Iniciar, which depends on this file.
        Dim guardado = File.ReadAllBytes(ini)
        Try
            File.WriteAllLines(ini, File.ReadAllLines(ini).Take(12).Concat({"[/EMP]"}))
            ' Ui.Run passes back the function's return value, so LeerInicio's result is asserted
            ' directly.
            Assert.True(Ui.Run(Function() M.LeerInicio()))
            Assert.Equal(TestDb.Name, M.DBGlobal)
        Finally
            File.WriteAllBytes(ini, guardado)
        End Try
        ' The Main title and status bar carry the institution and the server.
        Ui.Run(Sub()
                   ' The Main title starts with SoftName, and the status labels include the
                   ' database name and the institution.
                   Assert.StartsWith(M.SoftName, Ui.F.Main.Text)
                   Assert.Contains(M.DBGlobal, Ui.F.Main.lblremoto.Text)
                   Assert.Contains("Colegio de Prueba", Ui.F.Main.lblconfiguration.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ContadoresDeDocumentos()
        Programa.Iniciar()
        ' The 'a' series is stored in correlos.corre1. Its value is read straight from the table
        ' to have a baseline.
        Dim antes = CInt(TestDb.Scalar("select corre1 from correlos"))
        ' AumentarNumbers increments the stored counter and returns the new value, so two calls
        ' give baseline+1 and baseline+2.
        Dim n = M.AumentarNumbers("a"c)
        Assert.Equal(antes + 1, n)
        Assert.Equal(antes + 1, CInt(TestDb.Scalar("select corre1 from correlos")))
        Assert.Equal(antes + 2, M.AumentarNumbers("a"c))
        ' DisminuirNumbers steps the stored counter back by one. This run therefore leaves corre1
        ' one above where it started, because Dispose does not restore correlos.
        M.DisminuirNumbers("a"c)
        Assert.Equal(antes + 1, CInt(TestDb.Scalar("select corre1 from correlos")))
        ' "i" is the order series (corre9), read back by ObtenerNumbersDoc.
        Dim pedido = M.AumentarNumbers("i"c)
        ' ObtenerNumbersDoc returns the current counter without incrementing it: it equals the
        ' value just returned by AumentarNumbers.
        Assert.Equal(pedido, M.ObtenerNumbersDoc("i"c))
        Assert.Equal(pedido, CInt(TestDb.Scalar("select corre9 from correlos")))
        ' A letter that names no series returns 0.
        Assert.Equal(0, M.AumentarNumbers("z"c))
    End Sub

    ''' <summary>
    ''' Writes this station's file with setup's own writer (setup.CONF_LOCAL_Close) from the
    ''' setup window's controls.
    ''' </summary>
    Friend Shared Sub EscribirConfLocal(iniciarDia As Boolean, Optional modelo As String = "Forma Libre Estandar", Optional impresora As String = "PDF",
                                        Optional copias As Integer = 1, Optional sinClave As Boolean = False, Optional serieB As String = "")
        ' Fills the default setup form's controls and then runs its private writer. Callers wrap
        ' this in Ui.Run because it touches WinForms controls.
        Dim s = Ui.F.setup
        s.chkstartday.CheckState = If(iniciarDia, CheckState.Checked, CheckState.Unchecked)
        ' chkfacturaraqui is always checked here, and both backup options are always off. Only the
        ' parameters vary between calls.
        s.chkfacturaraqui.CheckState = CheckState.Checked
        ' The model is added to the list if missing, so SelectedItem can select it.
        If Not s.cmfacturaaqui.Items.Contains(modelo) Then s.cmfacturaaqui.Items.Add(modelo)
        s.cmfacturaaqui.SelectedItem = modelo
        s.txtimpresorafact.Text = impresora
        s.nucopiafact.Value = copias
        s.chknomasclave.CheckState = If(sinClave, CheckState.Checked, CheckState.Unchecked)
        s.chkMakeBackup.CheckState = CheckState.Unchecked
        s.ChkRecomendarBackup.CheckState = CheckState.Unchecked
        s.mtime1.Value = 18
        s.TxtSerieNumberB.Text = serieB
        ' CONF_LOCAL_Close is private, hence the NonPublic/Instance lookup. An exception inside it
        ' reaches the test wrapped in TargetInvocationException.
        GetType(Global.Colegios.setup).GetMethod("CONF_LOCAL_Close", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s, Nothing)
    End Sub

    <Fact>
    Public Sub ConfiguracionLocalLeeElArchivoDeSetup()
        Programa.Iniciar()
        Ui.Run(Sub()
                   EscribirConfLocal(True, "Forma Libre Ticket", "Impresora-Caja", 2, True, "B7")
                   Dim archivo = M.RutaMain.ToString & M.EmpFolder & "Data\" & M.YoSoy & "_con.ini"
                   Assert.True(File.Exists(archivo))
                   ' Set to False first, so a True afterwards can only come from Conf_Local_OPEN
                   ' reading the file.
                   M.claveBeginDay = False
                   M.Conf_Local_OPEN()
                   Assert.True(M.claveBeginDay)
                   ' chkfacturaraqui, which EscribirConfLocal always checks, reads back as
                   ' prohibirfact = True.
                   Assert.True(M.prohibirfact)
                   ' The combo's model lands in ImpFact and the printer text in tipoFact.
                   Assert.Equal("Forma Libre Ticket", M.ImpFact.ToString)
                   Assert.Equal("Impresora-Caja", M.tipoFact.ToString)
                   Assert.Equal(2, M.ncopias1)
                   Assert.True(M.WhitOutSafe)
                   ' Both backup checkboxes were unchecked, so both flags read False. mtime1 = 18
                   ' comes back as the byte 18.
                   Assert.False(M.NBackYesHere1)
                   Assert.False(M.NBackFullYesHere1)
                   Assert.Equal(CByte(18), M.NBackTimeComp)
                   Assert.Equal("B7", M.SerieNroUniqueB)
                   ' Rewritten with defaults: the file is replaced, not merged. The flags and the
                   ' model switch back.
                   EscribirConfLocal(False)
                   M.Conf_Local_OPEN()
                   Assert.False(M.claveBeginDay)
                   Assert.False(M.WhitOutSafe)
                   Assert.Equal("Forma Libre Estandar", M.ImpFact.ToString)
               End Sub)
    End Sub

    <Fact>
    Public Sub IniciarYFinalizarDiaDesdeMain()
        Programa.Iniciar()
        Dim ayer = Date.Today.AddDays(-1)
        ' Puts the day in state 1, dated yesterday, with an empty hash. Main shows this state as
        ' "Finalizado" with the open menu enabled.
        TestDb.Exec("UPDATE dailydat SET destadodia=1, dfecha1=@p0, dstranscc='', dotros='' WHERE ddecovi=10", ayer)
        Ui.Run(Sub()
                   ' Every form except Main is closed, so the menu click acts with Main as the
                   ' only open form.
                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                       If Not TypeOf f Is Global.Colegios.Main Then f.Close()
                   Next
                   ' The station file allows starting the day. Without this, the click is refused,
                   ' as in IniciarDiaRechazadoSinPermisoDeEquipo.
                   EscribirConfLocal(True)
                   M.Conf_Local_OPEN()
                   Ui.F.Main.UpdateHeres()
                   Assert.Equal("Finalizado", Ui.F.Main.lblestado.Text)
                   Assert.True(Ui.F.Main.mnuabrir.Enabled)
                   Ui.F.Main.mnuabrir.PerformClick()
               End Sub)
        Dim hoy = Date.Today.ToString("yyyy-MM-dd")
        Dim fila = TestDb.Table("select destadodia, dfecha1, dstranscc from dailydat where ddecovi=10").Rows(0)
        ' After the click, the row holds state 0 and today's date.
        Assert.Equal(0, CInt(fila("destadodia")))
        Assert.Equal(Date.Today, CDate(fila("dfecha1")))
        ' dstranscc is the SHA-256 of the state "0", the date as yyyy-MM-dd and "1", concatenated
        ' in that order, written as lowercase hex.
        Assert.Equal(Sha256Hex("0" & hoy & "1"), fila("dstranscc").ToString)
        Ui.Run(Sub()
                   Assert.Equal("Iniciado", Ui.F.Main.lblestado.Text)
                   Assert.Equal(Date.Today, CDate(Ui.F.Main.LblFecaja.Text))
                   Assert.True(Ui.F.Main.mnucerrar.Enabled)
                   Assert.False(Ui.F.Main.mnuabrir.Enabled)
               End Sub)

        ' Finalizar Día: the day hash still matches, so no audit row is written for it.
        Dim auditoria = CInt(TestDb.Scalar("select count(*) from nauditoria where ntabla='Tabla Diario'"))
        Ui.Reset()
        Ui.Run(Sub() Ui.F.Main.mnucerrar.PerformClick())
        ' State 1 again. The hash over the stored date still matches, so the audit count is
        ' unchanged and the success message is shown.
        Assert.Equal(1, CInt(TestDb.Scalar("select destadodia from dailydat where ddecovi=10")))
        Assert.Equal(auditoria, CInt(TestDb.Scalar("select count(*) from nauditoria where ntabla='Tabla Diario'")))
        Assert.Contains(Ui.Messages, Function(x) x.Contains("Dia Finalizado Satisfactoriamente"))
        Ui.Run(Sub()
                   Assert.Equal("Finalizado", Ui.F.Main.lblestado.Text)
                   Assert.True(Ui.F.Main.mnuabrir.Enabled)
                   Assert.False(Ui.F.Main.mnucerrar.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub FinalizarDiaAnotaUnaFechaAlterada()
        Programa.Iniciar()
        ' The day was started (hash of its date) and its date was then changed by hand.
        Dim ayer = Date.Today.AddDays(-1)
        ' MySQL's SHA2(...,256) yields the same lowercase hex as Sha256Hex. The hash is made over
        ' yesterday's date text.
        TestDb.Exec("UPDATE dailydat SET destadodia=0, dfecha1=@p0, dstranscc=SHA2(CONCAT(0,@p0,1),256) WHERE ddecovi=10", ayer.ToString("yyyy-MM-dd"))
        ' The date moves three more days back while the hash stays, so the hash over the stored
        ' date no longer matches.
        TestDb.Exec("UPDATE dailydat SET dfecha1=@p0 WHERE ddecovi=10", ayer.AddDays(-3).ToString("yyyy-MM-dd"))
        Dim antes = CInt(TestDb.Scalar("select count(*) from nauditoria where ntabla='Tabla Diario'"))
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                       If Not TypeOf f Is Global.Colegios.Main Then f.Close()
                   Next
                   EscribirConfLocal(True)
                   Ui.F.Main.UpdateHeres()
                   Ui.F.Main.mnucerrar.PerformClick()
               End Sub)
        ' The mismatch adds exactly one 'Tabla Diario' audit row, and the day is still finalized
        ' (state 1).
        Assert.Equal(antes + 1, CInt(TestDb.Scalar("select count(*) from nauditoria where ntabla='Tabla Diario'")))
        Assert.Equal(1, CInt(TestDb.Scalar("select destadodia from dailydat where ddecovi=10")))
    End Sub

    <Fact>
    Public Sub IniciarDiaRechazadoSinPermisoDeEquipo()
        Programa.Iniciar()
        ' A finalized day two days old. The station file then written forbids starting the day.
        TestDb.Exec("UPDATE dailydat SET destadodia=1, dfecha1=@p0 WHERE ddecovi=10", Date.Today.AddDays(-2))
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                       If Not TypeOf f Is Global.Colegios.Main Then f.Close()
                   Next
                   EscribirConfLocal(False)
                   M.Conf_Local_OPEN()
                   Ui.F.Main.UpdateHeres()
                   Ui.F.Main.mnuabrir.PerformClick()
               End Sub)
        ' The refusal is shown as a message, and the row keeps state 1.
        Assert.Contains(Ui.Messages, Function(x) x.Contains("Función no permitida"))
        Assert.Equal(1, CInt(TestDb.Scalar("select destadodia from dailydat where ddecovi=10")))
    End Sub

    <Fact>
    Public Sub RegistroYArchivos()
        Programa.Iniciar()
        Dim archivo = Path.Combine(Path.GetTempPath(), "colegios-modulos", "sub", "log.txt")
        ' The folder is removed first, so both the appending and the creation of the missing "sub"
        ' folder are exercised from nothing.
        If Directory.Exists(Path.GetDirectoryName(archivo)) Then Directory.Delete(Path.GetDirectoryName(archivo), True)
        Assert.True(M.GuardarCualquierDato_Append(archivo, "uno"))
        Assert.True(M.GuardarCualquierDato_Append(archivo, "dos"))
        ' Each call adds one line after the existing ones.
        Assert.Equal({"uno", "dos"}, File.ReadAllLines(archivo))
        ' A grid exported as delimited text: title, headers, rows, footer.
        Dim dt As New DataTable
        dt.Columns.Add("Codigo") : dt.Columns.Add("Nombre")
        dt.Rows.Add("1", "Ana") : dt.Rows.Add("2", "Luis")
        Dim salida = Path.Combine(Path.GetDirectoryName(archivo), "lista.txt")
        ' With the flag True, the output has a title line, the header, one line per row and the
        ' footer, joined with the given delimiter.
        Assert.True(M.ExportarReporteS(dt, "Alumnos", salida, "Total 2", vbTab, True))
        Assert.Equal({"Alumnos", "Codigo" & vbTab & "Nombre", "1" & vbTab & "Ana", "2" & vbTab & "Luis", "Total 2"}, File.ReadAllLines(salida))
        ' With the flag False and an empty footer, only the header and rows are written. The file
        ' is overwritten, not appended to: three lines remain.
        Assert.True(M.ExportarReporteS(dt, "Alumnos", salida, "", ";", False))
        Assert.Equal({"Codigo;Nombre", "1;Ana", "2;Luis"}, File.ReadAllLines(salida))
        ' An image resized and read back.
        Dim origen = Path.Combine(Path.GetDirectoryName(archivo), "orig.png")
        ' A blank 40×30 PNG serves as the source image.
        Using b As New Drawing.Bitmap(40, 30)
            b.Save(origen, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' CambiarImagePr writes a JPEG 100 pixels wide into a Fotos folder that did not exist yet.
        Assert.True(M.CambiarImagePr(origen, 100, 100, Path.Combine(Path.GetDirectoryName(archivo), "Fotos", "7.jpg")))
        ' ReturnImage builds the path from folder, name and extension. For a name with no file
        ' ("8") it returns Nothing.
        Dim img = M.ReturnImage("7", Path.Combine(Path.GetDirectoryName(archivo), "Fotos") & Path.DirectorySeparatorChar, ".jpg")
        Assert.Equal(100, img.Width)
        Assert.Null(M.ReturnImage("8", Path.Combine(Path.GetDirectoryName(archivo), "Fotos") & Path.DirectorySeparatorChar, ".jpg"))
    End Sub

    <Fact>
    Public Sub LineasDeVentaSeGuardanComoLasLeeAbrirVentaNews()
        Programa.Iniciar()
        ' An order number between 900000 and 900999, so it does not clash with orders the counters
        ' produce.
        Dim pedido = 900000 + New Random().Next(1000)
        Dim fecha = Date.Today
        ' The line is removed afterwards: an active order above the order counter blocks setup's
        ' correlatives edit.
        Try
            LineaDeVenta(pedido, fecha)
        Finally
            TestDb.Exec("delete from docventas where dv_idpedido=@p0", pedido)
        End Try
    End Sub

    Private Shared Sub LineaDeVenta(pedido As Integer, fecha As Date)
        ' The arguments are positional. The assertions below check which columns they land in:
        ' code, unit price, tax id, student, date and document type.
        Assert.True(M.Inst_Add_ProdVentas(pedido, "M09", 1, "MENSUALIDAD SEPTIEMBRE", 150.5, 1, 0, "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1, 12, "2025-2026",
                                          "ANA PEREZ", "3", 4, 16, 0, 0, 0, fecha, 0, M.DevTipoDocumentoSoloPagosByte("FCT"), 0, 0))
        Dim fila = TestDb.Table("select * from docventas where dv_idpedido=@p0", pedido).Rows(0)
        Assert.Equal("M09", fila("dv_code").ToString)
        Assert.Equal(150.5, CDbl(fila("dv_priceunit")))
        Assert.Equal(1, CInt(fila("dv_taxid")))
        Assert.Equal(12, CInt(fila("dv_idalumno")))
        Assert.Equal(fecha, CDate(fila("dv_dateseals")))
        ' The byte from DevTipoDocumentoSoloPagosByte is stored in dv_freenow.
        Assert.Equal(CInt(M.DevTipoDocumentoSoloPagosByte("FCT")), CInt(fila("dv_freenow")))
        ' The 22 sale-line columns, added without touching rows already there.
        Ui.Run(Sub()
                   ' A grid with two columns and one row stands for a grid that already holds
                   ' data.
                   Dim g As New DataGridView
                   g.Columns.Add("a", "a") : g.Columns.Add("b", "b")
                   g.Rows.Add("1", "x")
                   ' eLocal_inicia brings the grid to 22 columns and keeps the existing cell
                   ' value. A second call adds nothing, so it can safely be called again on a
                   ' set-up grid.
                   M.eLocal_inicia(g)
                   Assert.Equal(22, g.ColumnCount)
                   Assert.Equal("x", g.Rows(0).Cells(1).Value)
                   M.eLocal_inicia(g)
                   Assert.Equal(22, g.ColumnCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub EscrituraEnOtroServidorConservaLasBarras()
        Programa.Iniciar()
        ' A value escaped with MySqlHelper reaches the table as written.
        Dim nombre = "C:\Datos\O'Brien"
        Assert.True(Global.Colegios.Module1.CrearVariosVirtualStore(TestDb.Server, TestDb.User, "3306", TestDb.Password, TestDb.Name, "INSERT INTO banco (bnombre) VALUES ('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(nombre) & "')"))
        ' The DELETE by parameter matches exactly one row. This proves the escaped value was
        ' stored unchanged, and it also removes the row.
        Assert.Equal(1L, CLng(TestDb.Exec("DELETE FROM banco WHERE bnombre=@p0", nombre)))
        ' The first check, with no connection opened before, answers "not found" (2).
        Global.Colegios.Module1.CoNsus = Nothing
        Assert.Equal(2S, Global.Colegios.Module1.VerificarALGO_en_VirtualStore(TestDb.Server, TestDb.User, "3306", TestDb.Password, TestDb.Name, "banco", "bnombre", nombre))
    End Sub

    <Fact>
    Public Sub BaseAntiguaSeActualizaAlEsquemaDelPrograma()
        Programa.Iniciar()
        Dim vieja = TestDb.Name & "_v50"
        Dim baseActual = M.DBGlobal
        ' Any database left by an earlier failed run is dropped first, so the upgrade starts from
        ' exactly version 50 and a one-column aulas.
        TestDb.Exec("DROP DATABASE IF EXISTS `" & vieja & "`")
        TestDb.Exec("CREATE DATABASE `" & vieja & "`")
        TestDb.Exec("CREATE TABLE `" & vieja & "`.fijos (hdecov INT NOT NULL DEFAULT 0, hdbmysqlversion INT NOT NULL DEFAULT 0)")
        TestDb.Exec("INSERT INTO `" & vieja & "`.fijos VALUES (10, 50)")
        TestDb.Exec("CREATE TABLE `" & vieja & "`.aulas (codaula INT NOT NULL, PRIMARY KEY (codaula))")
        Try
            ' The module functions act on DBGlobal, so it points at the old database. The Finally
            ' block restores it.
            M.DBGlobal = vieja
            ' A table name MakeTableDataBaseAll does not know gives 0, and a known one
            ' ("stations") gives 1.
            Assert.Equal(0, Global.Colegios.Module1.MakeTableDataBaseAll("no_existe"))
            Assert.Equal(1, Global.Colegios.Module1.MakeTableDataBaseAll("stations"))
            ' Upgrading from version 50 stores 93 and leaves holddbname set. It adds aulas'
            ' missing columns and creates tables until the old database has as many tables as the
            ' current one.
            Dim ok = Ui.Run(Function() M.ActualizarBasedeDatos(50))
            Assert.True(ok)
            Assert.Equal(93, CInt(TestDb.Scalar("select hdbmysqlversion from `" & vieja & "`.fijos where hdecov=10")))
            Assert.NotEqual("", TestDb.Scalar("select holddbname from `" & vieja & "`.fijos where hdecov=10").ToString)
            Dim columnas = TestDb.Table("select lower(column_name) from information_schema.columns where table_schema=@p0 and table_name='aulas'", vieja).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList()
            Assert.Contains("seccion", columnas)
            Assert.Contains("mcupos", columnas)
            Assert.Equal(CLng(TestDb.Scalar("select count(*) from information_schema.tables where table_schema=@p0", TestDb.Name)),
                         CLng(TestDb.Scalar("select count(*) from information_schema.tables where table_schema=@p0", vieja)))
            ' VerificarVerDB accepts the upgraded database.
            Assert.True(Ui.Run(Function() M.VerificarVerDB()))
            ' Data the queued migrations move: a plain-text key, a supplier balance, a sale whose
            ' lines are only in its legacy file, exchange rates without the internal rate.
            TestDb.Exec("INSERT INTO `" & vieja & "`.usuarios(usuario,logsg,password,permisos) VALUES('ana',25,'clave','1')")
            TestDb.Exec("INSERT INTO `" & vieja & "`.proveedores(srif,ssaldo) VALUES('J-1',250.5)")
            TestDb.Exec("INSERT INTO `" & vieja & "`.ventas(fpedid,ftipo,fdate) VALUES(77,'FCT',@p0)", Date.Today.AddDays(-5))
            TestDb.Exec("UPDATE `" & vieja & "`.otrmoney SET vnomb1='USD', vcambioa1=36.5, vcambiob1=0 WHERE vdecov=10")
            Dim ventas = M.RutaMain.ToString & M.EmpFolder & "Ventas\FCT77.low"
            ' Twenty-one tab-separated fields, encrypted with "1082" onto one line. Quantity 2 and
            ' price 150 come back as dv_priceunit 150, and "IVA1" comes back as dv_taxid 1.
            Dim linea = String.Join(vbTab, {"2", "M09", "MENSUALIDAD", "150", "300", "IVA1", "UNI", "", "", "", "", "0", "0", "1", "12", "2025", "ANA", "0", "4", "16", "0"})
            File.WriteAllLines(ventas, {M.EncryptStr(linea, "1082")})
            ' CargarSetupValues runs the queued migrations and clears holddbname. It replaces the
            ' plain password with its 64-character SHA-256 hex, equal to MySQL's SHA2, and moves
            ' the supplier balance into deudasupplierlist. It copies vcambioa1 into the empty
            ' vcambiob1 and loads sale 77's line from its file into docventas.
            Assert.True(Ui.Run(Function() M.CargarSetupValues()))
            Assert.Equal("", TestDb.Scalar("select holddbname from `" & vieja & "`.fijos where hdecov=10").ToString)
            Assert.Equal(64, TestDb.Scalar("select password from `" & vieja & "`.usuarios where usuario='ana'").ToString.Length)
            Assert.Equal(CStr(TestDb.Scalar("select SHA2('clave',256)")), TestDb.Scalar("select password from `" & vieja & "`.usuarios where usuario='ana'").ToString)
            Assert.Equal(250.5, CDbl(TestDb.Scalar("select ltotaldeuda from `" & vieja & "`.deudasupplierlist")))
            Assert.Equal(36.5, CDbl(TestDb.Scalar("select vcambiob1 from `" & vieja & "`.otrmoney where vdecov=10")))
            Dim lineas = TestDb.Table("select dv_code,dv_qty,dv_priceunit,dv_taxid from `" & vieja & "`.docventas where dv_idpedido=77")
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("M09", lineas.Rows(0)("dv_code").ToString)
            Assert.Equal(150.0, CDbl(lineas.Rows(0)("dv_priceunit")))
            Assert.Equal(1, CInt(lineas.Rows(0)("dv_taxid")))
            File.Delete(ventas)
        Finally
            ' DBGlobal is restored, the copy dropped and setup reloaded, so later tests and Main
            ' work on the real database again.
            M.DBGlobal = baseActual
            TestDb.Exec("DROP DATABASE IF EXISTS `" & vieja & "`")
            Ui.Run(Sub()
                       M.CargarSetupValues()
                       Ui.F.Main.UpdateHeres()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub FacturaAgrupadaSeGuardaYSeAbre()
        Programa.Iniciar()
        ' Path of Pago's group file for this station. Any existing file is removed, so the test
        ' starts without an open group.
        Dim archivo = M.RutaMain.ToString & M.EmpFolder & "Cuentas\Gshovagsrt" & M.YoSoy & ".shh"
        If File.Exists(archivo) Then File.Delete(archivo)
        ' Pago's default instance is used again by later tests: what AbrirGrupo loads into it goes
        ' back (an open group sends Pago's next invoice through the group route).
        Dim antes = Ui.Run(Function() New String() {Ui.F.Pago.lblaquienfacturo.Text, Ui.F.Pago.TxtRif.Text, Ui.F.Pago.TxtSearch.Text, Ui.F.Pago.lblgroupDone.Text})
        Try
            GrupoIdaYVuelta(archivo)
        Finally
            If File.Exists(archivo) Then File.Delete(archivo)
            Ui.Run(Sub()
                       Dim p = Ui.F.Pago
                       p.Db1.Rows.Clear()
                       p.lblaquienfacturo.Text = antes(0)
                       p.TxtRif.Text = antes(1)
                       p.TxtSearch.Text = antes(2)
                       p.lblgroupDone.Text = antes(3)
                   End Sub)
        End Try
    End Sub

    Private Shared Sub GrupoIdaYVuelta(archivo As String)
        Ui.Run(Sub()
                   Dim p = Ui.F.Pago
                   ' Gives Db1 its 22 columns before the two 22-value rows are added.
                   M.eLocal_inicia(p.Db1)
                   p.Db1.Rows.Clear()
                   p.Db1.Rows.Add("1", "M09", "MENSUALIDAD SEPTIEMBRE", "150,00", "150,00", "EXENTO", "UNI", "NO APLICA", "MENSUALIDAD", "", "", "0", "0", "1", "12", "2025-2026", "ANA PEREZ", "0", "4", "0", "0", "0")
                   p.Db1.Rows.Add("1", "M10", "MENSUALIDAD OCTUBRE", "150,00", "150,00", "EXENTO", "UNI", "NO APLICA", "MENSUALIDAD", "", "", "0", "0", "1", "12", "2025-2026", "ANA PEREZ", "0", "4", "0", "0", "0")
                   p.lblaquienfacturo.Text = "2"
                   p.TxtRif.Text = "V-12345"
                   ' Pago's own writer of the group file.
                   Assert.True(CBool(GetType(Global.Colegios.Pago).GetMethod("GuardaGrupo", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, Nothing)))
                   ' The grid and the two fields are cleared, so anything present after AbrirGrupo
                   ' must come from the file.
                   p.Db1.Rows.Clear()
                   p.lblaquienfacturo.Text = "0"
                   p.TxtRif.Text = ""
               End Sub)
        ' The file does not contain the line text in plain form.
        Assert.DoesNotContain("MENSUALIDAD", File.ReadAllText(archivo))
        Ui.Run(Sub()
                   Dim p = Ui.F.Pago
                   ' AbrirGrupo restores both rows in order, the student name in column 16, the
                   ' recipient and RIF fields, and the open-group notice.
                   Assert.True(M.AbrirGrupo())
                   Assert.Equal(2, p.Db1.Rows.Count)
                   Assert.Equal("M10", p.Db1.Rows(1).Cells(1).Value)
                   Assert.Equal("ANA PEREZ", p.Db1.Rows(0).Cells(16).Value)
                   Assert.Equal("2", p.lblaquienfacturo.Text)
                   Assert.Equal("V-12345", p.TxtRif.Text)
                   Assert.Equal("¡Grupo de Facturas Abierto!", p.lblgroupDone.Text)
                   p.Db1.Rows.Clear()
               End Sub)
        File.Delete(archivo)
        ' Once the file is gone, AbrirGrupo returns False.
        Assert.False(Ui.Run(Function() M.AbrirGrupo()))
    End Sub

    <Fact>
    Public Sub CopiaDeSeguridadYEliminarBase()
        Programa.Iniciar()
        ' The dump tool is found in RutaMysqlS (PATH3 of eLoad.ini).
        Dim carpeta = Path.Combine(Path.GetTempPath(), "colegios-copia-" & TestDb.Name) & "\"
        If Directory.Exists(carpeta.TrimEnd("\"c)) Then Directory.Delete(carpeta.TrimEnd("\"c), True)
        ' The backup writes the dump as "<name>.sql", which contains the schema, plus
        ' Instrucciones.txt into the folder.
        Assert.True(M.MakeAccionBackup(carpeta, M.DBGlobal, "copia"))
        Dim volcado = File.ReadAllText(carpeta.TrimEnd("\"c) & Path.DirectorySeparatorChar & "copia.sql")
        Assert.Contains("CREATE TABLE `dailydat`", volcado)
        Assert.True(File.Exists(carpeta.TrimEnd("\"c) & Path.DirectorySeparatorChar & "Instrucciones.txt"))
        ' The daily automatic copy ("" folder) runs only when this station makes daily copies.
        M.NBackYesHere1 = False
        Assert.False(Ui.Run(Function() M.MakeAccionBackup("", M.DBGlobal, "diaria")))
        ' Dropping a database (Funciones Avanzadas de BD).
        Dim otra = TestDb.Name & "_borrar"
        ' A throwaway database is created just to be dropped. The schemata count then confirms
        ' that it is gone.
        TestDb.Exec("CREATE DATABASE IF NOT EXISTS `" & otra & "`")
        Assert.True(M.Dkill_dBase(otra))
        Assert.Equal(0L, CLng(TestDb.Scalar("select count(*) from information_schema.schemata where schema_name=@p0", otra)))
    End Sub

    <Fact>
    Public Sub SinBaseDeDatosElArranqueAvisaYNoSigue()
        Programa.Iniciar()
        Dim baseActual = M.DBGlobal
        Try
            ' A database name that does not exist. VerificarVerDB returns False and names it in
            ' the message.
            M.DBGlobal = TestDb.Name & "_no_existe"
            Assert.False(Ui.Run(Function() M.VerificarVerDB()))
            Assert.Contains(Ui.Messages, Function(x) x.Contains("No se encuentra la Base de Datos " & M.DBGlobal))
        Finally
            M.DBGlobal = baseActual
        End Try
    End Sub

    <Fact>
    Public Sub ReinicioDeInstitucionRecargaTodo()
        Programa.Iniciar()
        ' The three columns the test changes are saved for the Finally block.
        Dim antes = TestDb.Table("select hempresaf, hcolormain, hloc3 from fijos where hdecov=10").Rows(0)
        ' New name, the color as an ARGB integer, and hloc3=1, which the reload must pick up.
        TestDb.Exec("UPDATE fijos SET hempresaf='Colegio San Prueba', hcolormain=@p0, hloc3=1 WHERE hdecov=10", Drawing.Color.DarkGreen.ToArgb())
        Try
            Reinicio()
        Finally
            TestDb.Exec("UPDATE fijos SET hempresaf=@p0, hcolormain=@p1, hloc3=@p2 WHERE hdecov=10", antes("hempresaf"), antes("hcolormain"), antes("hloc3"))
        End Try
    End Sub

    Private Shared Sub Reinicio()
        ' A MySQL folder given without its version gets the version's bin folder appended once.
        Dim mysql = Path.Combine(Path.GetTempPath(), "colegios-mysql")
        ' A fake MySQL tree containing "MySql Server 8.0\bin". RutaMysqlS then points only at its
        ' "\MySQL\" folder.
        Directory.CreateDirectory(Path.Combine(mysql, "MySQL", "MySql Server 8.0", "bin"))
        Dim rutaMysql = M.RutaMysqlS.ToString
        M.RutaMysqlS.Length = 0
        M.RutaMysqlS.Append(mysql & "\MySQL\")
        Ui.Run(Sub()
                   M.ReinicioEmpresa()
                   ' ReinicioEmpresa completes the folder with the version's bin folder.
                   ' RutaMysqlS is set back right after this check, and Dispose also restores it
                   ' from the saved text.
                   Assert.Equal(mysql & "\MySQL\MySql Server 8.0\bin\", M.RutaMysqlS.ToString)
                   M.RutaMysqlS.Length = 0
                   M.RutaMysqlS.Append(rutaMysql)
                   ' The reload reads the new name and color. Both color fields end up equal.
                   Assert.Equal("Colegio San Prueba", M.NombreEmpresa.ToString)
                   Assert.Equal(Drawing.Color.DarkGreen.ToArgb(), M.MyColorDordaBex.ToArgb())
                   Assert.Equal(M.MyColorDordaBex, M.MyColorD3xD)
                   Assert.Contains("Colegio San Prueba", Ui.F.Main.Text)
                   Assert.Equal("Activar Programa", Ui.F.Main.mnuactivarSofware.Text)
                   Assert.Equal("Programa sin Activar", Ui.F.Main.lblelmensaje.Text)
                   ' The working menus are unlocked: the institution folder is writable.
                   Assert.True(Ui.F.Main.mnucaja.Enabled)
                   ' "Permitir Integración con Servicios Merchant" (hloc3) shows Funciones Merchant.
                   Assert.Equal(1, M.ModVpos)
                   Assert.True(Ui.F.Main.mnuvpos.Available)
               End Sub)
    End Sub

    ''' <summary>
    ''' UTF-8 bytes hashed and written as two lowercase hex digits per byte, 64 characters in all,
    ''' the same form as MySQL's SHA2 output compared in the day tests.
    ''' </summary>
    Private Shared Function Sha256Hex(t As String) As String
        Using h = SHA256.Create()
            Return String.Concat(h.ComputeHash(Encoding.UTF8.GetBytes(t)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function
End Class

Imports System.IO
Imports System.Reflection
Imports M = Colegios.ModMain

''' <summary>
''' Shared steps of the enrolment tests (period and courses): the program prepared to invoice to PDF
''' with a cash medium, students and grades of their own, and the checkout driven as a cashier does.
''' </summary>
Friend NotInheritable Class Inscripciones
    ''' <summary>
    ''' The period every test treats as current: Preparar copies it into M.Now_periodo, and it is
    ''' the default of Inscrito and Fila, so rows written and rows read meet in the same period
    ''' unless a test names another.
    ''' </summary>
    Friend Const Periodo As String = "2025-2026"
    ''' <summary>
    ''' Preparar inserts this grade at 100 for enrolment and 50, 45 and 40 in gmes1 to gmes3; the
    ''' expected amounts in the tests are derived from these prices.
    ''' </summary>
    Friend Const Grado1 As String = "PRUEBA INS 1ER GRADO"
    ''' <summary>
    ''' Priced at 120 for enrolment and 60, 55 and 50 in gmes1 to gmes3. It is used where a test
    ''' moves a student or a reservation to a second grade.
    ''' </summary>
    Friend Const Grado2 As String = "PRUEBA INS 2DO GRADO"

    ''' <summary>Runs the action later on the UI thread, so a modal dialog it opens does not block the test.</summary>
    Friend Shared Sub Post(action As Action)
        ' BeginInvoke only queues the delegate, so Ui.Run returns at once. A ShowDialog inside the
        ' action then runs its own modal loop while the test thread goes on to Esperar and drive
        ' the dialog.
        Ui.Run(Sub() Ui.F.Main.BeginInvoke(New MethodInvoker(Sub() action())))
    End Sub

    ''' <summary>
    ''' Polls Application.OpenForms until a visible form of type T exists, then returns the first
    ''' one. The lambda writes into f, which is why f is declared outside it. Hidden instances are
    ''' ignored because of the Visible filter. On timeout it throws with the collected messages,
    ''' which shows what the program said instead of opening the form.
    ''' </summary>
    Friend Shared Function Esperar(Of T As Form)() As T
        Dim f As T = Nothing
        If Not Ui.WaitFor(Function()
                              f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                              Return f IsNot Nothing
                          End Function, 60) Then
            Throw New Exception("No se abrió " & GetType(T).Name & ": " & Ui.Mensajes())
        End If
        Return f
    End Function

    ''' <summary>
    ''' The wait succeeds once no form of type T is visible, so a form that was hidden counts the
    ''' same as one that was closed.
    ''' </summary>
    Friend Shared Sub EsperarCierre(Of T As Form)()
        If Not Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of T).Any(Function(x) x.Visible), 90) Then
            Throw New Exception(GetType(T).Name & " no se cerró: " & Ui.Mensajes())
        End If
    End Sub

    ''' <summary>
    ''' This is a substring match against every message Ui.Messages holds, so a fragment is enough.
    ''' It also returns True for a matching message recorded earlier, not only one shown after the
    ''' call.
    ''' </summary>
    Friend Shared Function Dijo(texto As String) As Boolean
        Return Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains(texto)), 30)
    End Function

    ''' <summary>Runs a private handler of a form, as the click on its control would.</summary>
    Friend Shared Sub Invocar(objeto As Object, metodo As String)
        ' The handler must take (sender, e), because it is called with Nothing and
        ' EventArgs.Empty. GetMethod returns Nothing for an unknown name, and the call then fails
        ' with a NullReferenceException.
        objeto.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(objeto, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>The next Password dialog (behind Seguro) gets the shipped administrator's password.</summary>
    Friend Shared Sub ResponderClave()
        ' The fill and the click are queued with BeginInvoke on the dialog, so they run inside its
        ' modal loop after it is shown, not in the middle of Shown.
        Ui.OnShown(Of Global.Colegios.Password)(Sub(p)
                                                   p.BeginInvoke(New MethodInvoker(Sub()
                                                                                       p.txtpasword.Text = "admin"
                                                                                       p.Button1.PerformClick()
                                                                                   End Sub))
                                               End Sub)
    End Sub

    ''' <summary>
    ''' This flag is set by the handler that CerrarActivacion registers and read by
    ''' EsperarRechazoDeLicencia. Because it is shared, each test resets it through CerrarActivacion
    ''' before the click that triggers the check.
    ''' </summary>
    Private Shared ActivacionVista As Boolean

    ''' <summary>The activation dialog Legaliza opens when it refuses is closed.</summary>
    Friend Shared Sub CerrarActivacion()
        ' The reset happens here rather than in the wait. A True left over from an earlier test
        ' would otherwise let the wait pass before this test's dialog had even appeared.
        ActivacionVista = False
        Ui.OnShown(Of Global.Colegios.RperoMain)(Sub(f)
                                                    ' Recording that the dialog was actually shown lets
                                                    ' the wait tell "opened and closed" apart from
                                                    ' "never opened".
                                                    ActivacionVista = True
                                                    ' The form is closed through BeginInvoke, so Close
                                                    ' runs after the form has finished showing.
                                                    f.BeginInvoke(New MethodInvoker(Sub() f.Close()))
                                                End Sub)
    End Sub

    ''' <summary>Waits until Legaliza refused: its message shown and its activation dialog closed.</summary>
    Friend Shared Sub EsperarRechazoDeLicencia()
        ' The message check comes first. The dialog check then requires both that the dialog
        ' appeared and that no instance is still visible.
        Assert.True(Dijo("Función No disponible"), Ui.Mensajes())
        Assert.True(Ui.WaitFor(Function() ActivacionVista AndAlso Not Application.OpenForms.OfType(Of Global.Colegios.RperoMain).Any(Function(x) x.Visible)), Ui.Mensajes())
    End Sub

    ''' <summary>Program started; this station invoices to PDF; cash medium; the current period; two grades.</summary>
    Friend Shared Sub Preparar()
        Programa.Iniciar()
        ' Modal dialogs left by the start-up or by an earlier test are disposed one at a time, the
        ' last opened first. The loop runs at most 10 rounds and stops at the first round that
        ' finds none.
        For vuelta = 1 To 10
            Dim quedan = Ui.Run(Function()
                                    Dim abiertos = Application.OpenForms.OfType(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                    If abiertos.Count = 0 Then Return False
                                    abiertos.Last().Dispose()
                                    Return True
                                End Function)
            If Not quedan Then Exit For
            ' The pause gives a dialog queued behind the one just disposed time to appear before
            ' the next round looks.
            Threading.Thread.Sleep(300)
        Next
        Ui.Run(Sub()
                   ' Fee-control windows still open from an earlier test are closed, so each test
                   ' starts with none open.
                   For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x Is Global.Colegios.ControlPagosPerid OrElse TypeOf x Is Global.Colegios.ControlPagoCursos).ToList()
                       f.Close()
                   Next
                   ' The local configuration has 66 lines, all with the same prefix. Only indices
                   ' 1, 16 and 41 carry values, and index 16 selects the PDF virtual document that
                   ' PdfDelPedido expects to find after a sale.
                   Dim lineas(65) As String
                   For k = 0 To 65 : lineas(k) = "Ü" : Next
                   lineas(1) = "Ü1"
                   lineas(16) = "ÜDocumento Virtual en PDF"
                   lineas(41) = "ÜCarta I"
                   ' The path is built from RutaMain, EmpFolder and YoSoy, so the file written
                   ' here is the one this station reads.
                   Dim archivo = M.RutaMain.ToString & M.EmpFolder & "Data/" & M.YoSoy & "_con.ini"
                   ' WriteAllLines fails on a missing folder. CreateDirectory does nothing when
                   ' the folder already exists.
                   Directory.CreateDirectory(Path.GetDirectoryName(archivo))
                   File.WriteAllLines(archivo, lineas)
                   ' This must come after the file is written, because it reads that file.
                   M.Conf_Local_OPEN()
                   M.WhitOutSafe = False
                   ' Prices in the program's own currency only, so the amounts below are the stored ones.
                   M.PvpEnOtraMOneda = False
                   M.PeriodosSimultaneos = False
                   ' Now_periodo is a StringBuilder. It is cleared with Length = 0 and refilled in
                   ' place rather than replaced.
                   M.Now_periodo.Length = 0
                   M.Now_periodo.Append(Periodo)
               End Sub)
        Ui.Reset()
        TestDb.Exec("update fijos set hamensaje3=@p0 where hdecov=10", Periodo)
        ' Insert ignore leaves an existing row untouched, so repeated runs keep a single cash
        ' medium. Cobrar and the Reserva test find it by the name Efectivo.
        TestDb.Exec("insert ignore into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda,mpvisible,mpemiteorecibe,mpposicion) values(1,'Efectivo',1,0,0,0,1)")
        ' Only Grado1 is checked, and both grades are inserted together. If Grado1 exists, Grado2
        ' is therefore taken to exist too.
        If CInt(TestDb.Scalar("select count(*) from grados_todos where ggrado=@p0", Grado1)) = 0 Then
            TestDb.Exec("insert into grados_todos(ggrado,gins,gmes1,gmes2,gmes3) values(@p0,100,50,45,40),(@p1,120,60,55,50)", Grado1, Grado2)
        End If
    End Sub

    Friend Shared Function IdGrado(nombre As String) As Integer
        ' This returns the gid of the row with that exact name. Preparar guarantees both test
        ' grades exist.
        Return CInt(TestDb.Scalar("select gid from grados_todos where ggrado=@p0", nombre))
    End Function

    ''' <summary>A new student with a guardian, both with cédulas of their own.</summary>
    Friend Shared Function NuevoAlumno(nombre As String) As Integer
        ' Eight hex characters of a new GUID make the cédulas unique for each call, so reruns and
        ' other tests do not collide. The same marker links the student's arrif to the guardian's
        ' rrif.
        Dim marca = Guid.NewGuid().ToString("N").Substring(0, 8)
        TestDb.Exec("insert into representantes(rnombre,rrif) values('REPRESENTANTE DE PRUEBA',@p0)", "R-" & marca)
        TestDb.Exec("insert into alumnos(anombre,arif,arrif,adir,atel,aemail) values(@p0,@p1,@p2,'CALLE 1','0212-5550000','alumno@correo.com')", nombre, "A-" & marca, "R-" & marca)
        ' The id is read back through the unique arif, not through a last-insert id.
        Return CInt(TestDb.Scalar("select aid from alumnos where arif=@p0", "A-" & marca))
    End Function

    ''' <summary>The student enrolled through the period API (grade 1, plan 1, nothing paid).</summary>
    Friend Shared Sub Inscrito(aid As Integer, Optional periodo As String = Periodo)
        ' The total starts at 600, which is 12 months at 50. The tests then check 500 after paying
        ' two months of 50, 550 after exonerating one month, and 600 again after an annulled
        ' payment. The date is taken from Main's LblFecaja.
        Ui.Run(Sub() Assert.True(New Global.Colegios.Colegios().Set_Inscribir(CStr(aid), periodo, IdGrado(Grado1), 100, 50, 50, 600, "", 0, "", "", False, Grado1, 0, 0, Ui.F.Main.LblFecaja.Text)))
    End Sub

    Friend Shared Function Fila(aid As Integer, Optional periodo As String = Periodo) As DataRow
        ' A student can have one row per period, so the period narrows the query to a single row.
        Dim t = TestDb.Table("select * from pdeuda_per where pid=@p0 and pperiodo=@p1", aid, periodo)
        ' This returns Nothing when the student has no row in that period, which is what the
        ' Assert.Null checks after annulment and after a change of year rely on.
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    Friend Shared Function Alumno(aid As Integer) As DataRow
        ' Rows(0) throws if the student is missing. Every aid used here comes from NuevoAlumno.
        Return TestDb.Table("select * from alumnos where aid=@p0", aid).Rows(0)
    End Function

    ''' <summary>ControlPagosPerid opened as Main's menu opens it (after Seguro 20), the student searched by id.</summary>
    Friend Shared Function AbrirControl(aid As Integer) As Global.Colegios.ControlPagosPerid
        ' Show comes before the search here, while AbrirDesdeAlumnos searches first. The two
        ' orders exercise the two ways the form is reached.
        Return Ui.Run(Function()
                          Dim c = Ui.F.ControlPagosPerid
                          c.MdiParent = Ui.F.Main
                          c.Show()
                          c.txtsearch.Text = CStr(aid)
                          c.BuscarAlumno(c.txtsearch.Text, 0)
                          Return c
                      End Function)
    End Function

    ''' <summary>ControlPagosPerid opened as AlumnosAll.cmdcontrolperiodo opens it: the search runs before Show.</summary>
    Friend Shared Function AbrirDesdeAlumnos(aid As Integer) As Global.Colegios.ControlPagosPerid
        Return Ui.Run(Function()
                          Dim c = Ui.F.ControlPagosPerid
                          c.BuscarAlumno(CStr(aid), 0)
                          c.MdiParent = Ui.F.Main
                          c.Show()
                          Return c
                      End Function)
    End Function

    ''' <summary>The month button (call it on the UI thread).</summary>
    Friend Shared Function Mes(c As Global.Colegios.ControlPagosPerid, numero As Integer) As Button
        ' First throws if no button carries that month's text. The tests read the button's Tag:
        ' "1" after a full payment and "4" while a balance is pending.
        Return c.tl1.Controls.OfType(Of Button).First(Function(b) b.Text = M.Dev_Mes(numero))
    End Function

    ''' <summary>The lines ControlPagosPerid.FacturarAqui runs after Legaliza (which refuses here), then the cashier's work.</summary>
    Friend Shared Sub FacturarTrasLicencia(c As Global.Colegios.ControlPagosPerid, tipopago As Short)
        ' The whole block is posted because ShowDialog blocks the UI thread. The fields are copied
        ' before the dialog opens, and Esperar below then finds the dialog.
        Post(Sub()
                 Dim p = Ui.F.Pago
                 p.LblFinal.Text = c.Lbltotf.Text
                 c.AddenCuenta(tipopago)
                 ' A tipopago of 3 or 2 gets its own caption. Every other value, including the 0
                 ' and 1 used for months, is billed as Mensualidad.
                 p.lblavisa.Text = If(tipopago = 3, "Abono Inscribe", If(tipopago = 2, "Ajuste por deuda", "Mensualidad"))
                 p.LblIDalumno.Text = c.Lblidcl.Text
                 p.lblgrado.Text = c.Lblgrado.Text
                 p.lblseccion.Text = c.lblsecc.Text
                 p.lblafavoralumno.Text = c.lblabono.Text
                 p.LBLNAME.Text = c.lblgalumno.Text.ToUpper
                 p.lblaquienfacturo.Text = Val(c.lblafactura.Text)
                 p.TxtRif.Text = c.lblrifaquienfacturo.Text
                 ' An order number is drawn only when the label holds none (Val gives 0 for empty
                 ' text). The number is kept on c, so a second billing on the same form reuses it.
                 If Val(c.lblPedido.Text) = 0 Then c.lblPedido.Text = M.AumentarNumbers("i"c)
                 p.LblPedidoE.Text = "Pedido # " & c.lblPedido.Text
                 ' The Tag carries the bare number so that Cobrar can read it back after the
                 ' dialog has gone.
                 p.LblPedidoE.Tag = c.lblPedido.Text
                 p.ShowDialog()
             End Sub)
        Cobrar(Esperar(Of Global.Colegios.Pago)())
    End Sub

    ''' <summary>In Pago: the guardian as customer, the whole amount in cash, Facturar; returns the order number.</summary>
    Friend Shared Function Cobrar(p As Global.Colegios.Pago) As Integer
        Ui.Run(Sub()
                   p.LblNcliente.Text = "REPRESENTANTE DE PRUEBA"
                   p.TxtRif.Text = "V-99999999"
               End Sub)
        ' The amount to pay is read before choosing the medium, so the cash entered later covers
        ' it exactly.
        Dim monto = Ui.Run(Function() CDbl(p.LblFinal.Text))
        ' Button7 opens MediosPagosAdd modally, so the click is posted and the wait runs on the
        ' test thread.
        Post(Sub() p.Button7.PerformClick())
        Dim mp = Esperar(Of Global.Colegios.MediosPagosAdd)()
        Ui.Run(Sub()
                   ' The cash row is chosen by its name in column 1. If no row matches, the
                   ' current cell stays where it was.
                   For i = 0 To mp.Db1.RowCount - 1
                       If CStr(mp.Db1(1, i).Value) = "Efectivo" Then mp.Db1.CurrentCell = mp.Db1(1, i)
                   Next
               End Sub)
        ' Selecc opens a dialog whose type depends on the medium. It is found through the Tpay_
        ' prefix instead of a fixed type.
        Post(Sub() mp.Selecc())
        If Not Ui.WaitFor(Function() Application.OpenForms.OfType(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_")), 60) Then
            Throw New Exception("No se abrió el diálogo del medio: " & Ui.Mensajes())
        End If
        Ui.Run(Sub()
                   Dim d = Application.OpenForms.OfType(Of Form).First(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_"))
                   ' The amount is written in the program's own number format with M.DecTot
                   ' decimals, so the medium's parser reads it back as the same value.
                   CType(d.Controls.Find("txtmonto", True)(0), TextBox).Text = M.My_Formati(monto, M.DecTot, 0)
                   ' Queuing the click on the medium dialog lets this Ui.Run return before that
                   ' dialog's handler runs and closes it.
                   d.BeginInvoke(New MethodInvoker(Sub() CType(d.Controls.Find("btnaceptar", True)(0), Button).PerformClick()))
               End Sub)
        EsperarCierre(Of Global.Colegios.MediosPagosAdd)()
        ' The order number is read before Facturar, because Pago closes afterwards and its Tag can
        ' no longer be reached.
        Dim pedido = Ui.Run(Function() CInt(Val(p.LblPedidoE.Tag)))
        Post(Sub() p.BtnFacturar.PerformClick())
        ' Pago closing is taken as the end of the billing, after which the database rows and the
        ' PDF are checked.
        EsperarCierre(Of Global.Colegios.Pago)()
        Return pedido
    End Function

    Friend Shared Function PdfDelPedido(pedido As Integer) As String
        ' This finds the number of the FCT sale document for the order. The PDF is named FCT
        ' followed by that number.
        Dim numero = CStr(TestDb.Scalar("select fnumero from ventas where fpedid=@p0 and ftipo='FCT'", pedido))
        Return Path.Combine(TestDb.DataFolder, "Base1", "Clientes", "FCT" & numero & ".pdf")
    End Function
End Class

''' <summary>
''' Enrolment in the school period and the period's fee control (ControlPagosPerid, inscribir, the
''' dialogs abono, Reserva, ajustedeuda, planagain and the Colegios period API). Month billing,
''' exoneration and annulment are behind Legaliza: those tests start with the code after the check.
''' </summary>
Public Class PeriodoEscolarTests
    Private Shared Sub Post(a As Action)
        Inscripciones.Post(a)
    End Sub

    <Fact>
    Public Sub InscribeConGradoPlanYMesesPagadosHastaLaFactura()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO INSCRIBE")
        Dim c = Inscripciones.AbrirControl(aid)
        Post(Sub() c.tlinscribir.PerformClick())
        Dim f = Inscripciones.Esperar(Of Global.Colegios.inscribir)()
        Dim meses As New List(Of Integer)
        Ui.Run(Sub()
                   f.txtgr.SelectedIndex = f.txtgr.Items.IndexOf(Inscripciones.Grado1)
                   f.cmbregimen.SelectedIndex = f.cmbregimen.Items.IndexOf("Plan 2")
                   f.chmatricula.Checked = True
                   ' An extra concept of 10 taken twice, as the Inscripciones listing hands it over.
                   f.Addotros(2, "UNI", "UNIFORME", 10, "EXENTO")
                   For Each ch In f.TabPage1.Controls.OfType(Of CheckBox)().Where(Function(x) x.Name.StartsWith("chk"))
                       ' The months paid are the checkboxes named chk1 and chk2. Their Tags give
                       ' the month numbers, which are kept in meses so the checks do not assume
                       ' which months those are.
                       ch.Checked = (ch.Name = "chk1" Or ch.Name = "chk2")
                       If ch.Checked Then meses.Add(CInt(ch.Tag))
                   Next
               End Sub)
        Assert.Equal(45.0, Ui.Run(Function() CDbl(f.lblmensualidad.Text)))
        Assert.Equal(450.0, Ui.Run(Function() CDbl(f.lbldeuda.Text)))
        Assert.Equal(20.0, Ui.Run(Function() CDbl(f.TxtTotalOtros.Text)))
        Post(Sub() f.btninscribe.PerformClick())
        Dim pedido = Inscripciones.Cobrar(Inscripciones.Esperar(Of Global.Colegios.Pago)())
        Assert.True(Inscripciones.Dijo("Inscripción Realizada"), Ui.Mensajes())
        Inscripciones.EsperarCierre(Of Global.Colegios.inscribir)()
        Dim r = Inscripciones.Fila(aid)
        Assert.Equal(Inscripciones.IdGrado(Inscripciones.Grado1), CInt(r("pidgrado")))
        ' Choosing "Plan 2" in the list is stored as regime 1.
        Assert.Equal(1, CInt(r("mregimen")))
        Assert.Equal(100.0, CDbl(r("ins1")))
        ' Each of the 12 months is priced at 45, but only the months in meses are marked paid.
        For k = 1 To 12
            Assert.Equal(45.0, CDbl(r("im" & k)))
            Assert.Equal(If(meses.Contains(k), 45.0, 0.0), CDbl(r("m" & k)))
        Next
        Dim a = Inscripciones.Alumno(aid)
        Assert.Equal(Inscripciones.Periodo, CStr(a("aperiodo")))
        Assert.Equal(Inscripciones.Grado1, CStr(a("agrado")))
        Assert.Equal(90.0, CDbl(a("apagado")))
        Assert.Equal(450.0, CDbl(a("atotald")))
        Assert.True(File.Exists(Inscripciones.PdfDelPedido(pedido)))
        ' ControlPagosPerid shows the new period with the two months paid.
        Assert.Equal("1", Ui.Run(Function() CStr(Inscripciones.Mes(c, meses(0)).Tag)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub NoInscribeDosVecesEnElMismoPeriodo()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO YA INSCRITO")
        Inscripciones.Inscrito(aid)
        ' Nothing owed (every month exonerated), so only the duplicate period stops it.
        TestDb.Exec("update pdeuda_per set im1=0,im2=0,im3=0,im4=0,im5=0,im6=0,im7=0,im8=0,im9=0,im10=0,im11=0,im12=0 where pid=@p0", aid)
        Dim c = Inscripciones.AbrirControl(aid)
        ' No modal dialog is expected here, so the click runs inside Ui.Run and its message is
        ' already recorded when Assert.Contains checks, without waiting.
        Ui.Run(Sub() c.tlinscribir.PerformClick())
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Ya el alumno esta Inscrito en este periodo"))
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of Global.Colegios.inscribir).Any(Function(x) x.Visible)))
        ' The refused enrolment added no second row for the student.
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from pdeuda_per where pid=@p0", aid)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub NoFacturaSinMesesSeleccionados()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO SIN SELECCION")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirControl(aid)
        ' With nothing selected the button is disabled. FacturarAqui(0) is therefore called
        ' directly to reach its own empty-selection check.
        Assert.False(Ui.Run(Function() c.cmdfacturar.Enabled))
        Ui.Run(Sub() c.FacturarAqui(0))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("No hay nada que facturar"))
        ' The refusal must come before Pago opens, so no Pago is visible.
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of Global.Colegios.Pago).Any(Function(x) x.Visible)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub FacturaDosMesesTrasLaLicencia()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO DOS MESES")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirDesdeAlumnos(aid)
        ' The search runs before Show here, and the inscription cell must already carry Tag "1".
        Assert.Equal("1", Ui.Run(Function() CStr(c.ci1.Tag)))
        Ui.Run(Sub()
                   Inscripciones.Mes(c, 9).PerformClick()
                   Inscripciones.Mes(c, 10).PerformClick()
               End Sub)
        ' Two months of Grado1 at 50 each make 100, the amount Inscrito set for every month.
        Assert.Equal(100.0, Ui.Run(Function() CDbl(c.Lbltotf.Text)))
        ' In the running program Legaliza refuses the billing.
        Inscripciones.CerrarActivacion()
        Post(Sub() c.cmdfacturar.PerformClick())
        Inscripciones.EsperarRechazoDeLicencia()
        ' The refusal wrote nothing: September is still unpaid.
        Assert.Equal(0.0, CDbl(Inscripciones.Fila(aid)("m9")))
        Inscripciones.FacturarTrasLicencia(c, 0)
        Dim r = Inscripciones.Fila(aid)
        Assert.Equal(50.0, CDbl(r("m9")))
        Assert.Equal(50.0, CDbl(r("m10")))
        Assert.Equal(0.0, CDbl(r("m11")))
        Dim a = Inscripciones.Alumno(aid)
        Assert.Equal(100.0, CDbl(a("apagado")))
        ' Paying 100 brings the total owed down from 600 to 500.
        Assert.Equal(500.0, CDbl(a("atotald")))
        ' After billing, the selection grid is empty.
        Assert.Equal(0, Ui.Run(Function() c.dbpl1.Rows.Count))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AbonoParcialDeUnMes()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO ABONO")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirControl(aid)
        Ui.Run(Sub() Inscripciones.Mes(c, 9).PerformClick())
        Post(Sub() c.btnabonar.PerformClick())
        Dim ab = Inscripciones.Esperar(Of Global.Colegios.abono)()
        ' September alone is offered in full at 50.
        Assert.Equal(50.0, Ui.Run(Function() CDbl(ab.lbltotal.Text)))
        Inscripciones.CerrarActivacion()
        Ui.Run(Sub() ab.txtabono.Text = M.My_Formati(20, M.DecTot, 0))
        Post(Sub() ab.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.abono)()
        ' Refused by Legaliza: the selection goes back to the whole month.
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Función No disponible"))
        ' The first grid row, column 2, holds the month amount, and it is back at the full 50.
        Assert.Equal(50.0, Ui.Run(Function() CDbl(c.dbpl1.Item(2, 0).Value)))
        ' What abono hands to FacturarAqui(1), then the code after the check.
        Ui.Run(Sub()
                   c.dbpl1.Item(2, 0).Value = 20.0
                   c.Lbltotf.Text = M.My_Formati(20, M.DecTot, 1)
               End Sub)
        ' A tipopago of 1 takes the Mensualidad caption, like 0, but with the partial amount set
        ' above.
        Inscripciones.FacturarTrasLicencia(c, 1)
        Assert.Equal(20.0, CDbl(Inscripciones.Fila(aid)("m9")))
        Assert.Equal(20.0, CDbl(Inscripciones.Alumno(aid)("apagado")))
        ' The month stays with a pending balance: the next click offers the remaining 30.
        Assert.Equal("4", Ui.Run(Function() CStr(Inscripciones.Mes(c, 9).Tag)))
        Ui.Run(Sub() Inscripciones.Mes(c, 9).PerformClick())
        ' The remaining 30 is 50 less the 20 already paid.
        Assert.Equal(30.0, Ui.Run(Function() CDbl(c.Lbltotf.Text)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AjusteDeDeudaYSuFactura()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO AJUSTE")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirControl(aid)
        Post(Sub() c.AumentarDeudaActualToolStripMenuItem.PerformClick())
        Dim aj = Inscripciones.Esperar(Of Global.Colegios.ajustedeuda)()
        Ui.Run(Sub() aj.txtajuste.Text = M.My_Formati(30, M.DecTot, 0))
        Post(Sub() aj.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.ajustedeuda)()
        ' The adjustment is stored on the student as aajuste before anything is billed.
        Assert.Equal(30.0, CDbl(Inscripciones.Alumno(aid)("aajuste")))
        Assert.True(Ui.Run(Function() c.cmdAjust.Enabled))
        ' cmdAjust after Legaliza: the whole adjustment is billed and paid off.
        Ui.Run(Sub() c.Lbltotf.Text = c.lblajuste.Text)
        ' A tipopago of 2 bills with the Ajuste por deuda caption. Paying the whole adjustment
        ' returns aajuste to 0.
        Inscripciones.FacturarTrasLicencia(c, 2)
        Assert.Equal(0.0, CDbl(Inscripciones.Alumno(aid)("aajuste")))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub ExoneraUnMesTrasLaLicencia()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO EXONERADO")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirControl(aid)
        ' What tlexonerar does after Legaliza and Seguro(56).
        Ui.Run(Sub() c.cmdfacturar.Text = "Exonerar")
        Ui.Run(Sub() Inscripciones.Mes(c, 11).PerformClick())
        ' The click is posted, so the database is polled below rather than read at once.
        Post(Sub() c.cmdfacturar.PerformClick())
        Assert.True(Ui.WaitFor(Function() CDbl(Inscripciones.Fila(aid)("im11")) = 0.0), Ui.Mensajes())
        ' Only the selected month is exonerated: December keeps its price of 50.
        Assert.Equal(50.0, CDbl(Inscripciones.Fila(aid)("im12")))
        ' 600 less the exonerated 50 leaves 550 owed.
        Assert.Equal(550.0, CDbl(Inscripciones.Alumno(aid)("atotald")))
        ' The exoneration is recorded as a single pagos1 row whose banco is Exonerado.
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from pagos1 where pid=@p0 and banco='Exonerado'", aid)))
        ' After exonerating, the button returns to its billing caption.
        Assert.Equal("Facturar Selección", Ui.Run(Function() c.cmdfacturar.Text))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AnulaElPagoDeUnMesTrasLaLicencia()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO ANULA MES")
        Inscripciones.Inscrito(aid)
        ' September is paid (50, cash) through the period API, so there is a payment to annul.
        Ui.Run(Sub() Call New Global.Colegios.Colegios().Set_PagoMes(CStr(aid), Inscripciones.Periodo, Inscripciones.IdGrado(Inscripciones.Grado1), "09", 50, "Efectivo"))
        Dim c = Inscripciones.AbrirControl(aid)
        ' What MensualidadesToolStripMenuItem does after Legaliza and Seguro(55).
        Ui.Run(Sub()
                   c.cmdfacturar.Text = "Anular Pago Mes..."
                   c.BloqPagados(True)
                   ' The private flag is set by reflection because only the menu handler sets it,
                   ' and that handler sits behind the check skipped here.
                   c.GetType().GetField("AnularPagoMes", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(c, True)
                   Inscripciones.Mes(c, 9).PerformClick()
               End Sub)
        Assert.Equal(50.0, Ui.Run(Function() CDbl(c.Lbltotf.Text)))
        ' The annulment asks for the password, so the answer is registered before the click that
        ' leads to it.
        Inscripciones.ResponderClave()
        Post(Sub() c.cmdfacturar.PerformClick())
        Assert.True(Inscripciones.Dijo("Anulado el Pago de 1 meses"), Ui.Mensajes())
        Assert.Equal(0.0, CDbl(Inscripciones.Fila(aid)("m9")))
        Dim a = Inscripciones.Alumno(aid)
        Assert.Equal(0.0, CDbl(a("apagado")))
        ' Annulling the 50 restores the full 600 owed.
        Assert.Equal(600.0, CDbl(a("atotald")))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub ReservaConAbonoYDevolucion()
        ' The student is not enrolled, which is the case in which a reservation is offered.
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO RESERVA")
        Dim c = Inscripciones.AbrirControl(aid)
        Assert.True(Ui.Run(Function() c.TlReserva.Enabled))
        Post(Sub() c.TlReserva.PerformClick())
        Dim rv = Inscripciones.Esperar(Of Global.Colegios.Reserva)()
        Ui.Run(Sub() rv.txtgr.SelectedIndex = rv.txtgr.Items.IndexOf(Inscripciones.Grado2))
        ' The enrolment price shown, 120, comes from Grado2.
        Assert.Equal(120.0, Ui.Run(Function() CDbl(rv.lblinscribe.Text)))
        Inscripciones.CerrarActivacion()
        Ui.Run(Sub() rv.txtmonto.Text = M.My_Formati(80, M.DecTot, 0))
        Post(Sub() rv.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.Reserva)()
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Función No disponible"))
        ' After the refusal the reserve is still 0.
        Assert.Equal(0.0, CDbl(Inscripciones.Alumno(aid)("areserva")))
        ' What Reserva hands to FacturarAqui(3), then the code after the check.
        Ui.Run(Sub()
                   ' The amount goes on lblreserva's Tag and the grade name on Lblgrado's Tag. The
                   ' billing below reads them from those Tags.
                   c.lblreserva.Tag = M.My_Formati(80, M.DecTot, 0)
                   c.Lblgrado.Tag = Inscripciones.Grado2
                   c.Lbltotf.Text = M.My_Formati(80, M.DecTot, 1)
               End Sub)
        ' A tipopago of 3 bills with the Abono Inscribe caption and stores the 80 as the reserve.
        Inscripciones.FacturarTrasLicencia(c, 3)
        Assert.Equal(80.0, CDbl(Inscripciones.Alumno(aid)("areserva")))
        Dim gid = Inscripciones.IdGrado(Inscripciones.Grado2)
        ' The reservation file name joins Ip, the student id, the period and the grade id. For
        ' example, aid 7 gives Ip72025-2026 followed by the gid, ending in .asx.
        Assert.True(File.Exists(Path.Combine(TestDb.DataFolder, "Base1", "Clientes", "Ip" & aid & Inscripciones.Periodo & gid & ".asx")))
        Assert.Equal(80.0, Ui.Run(Function() CDbl(c.lblreserva.Text)))
        ' Anular > Devolver Reserva: the deposit goes back through an egreso document.
        Post(Sub() c.ToolStripMenuItem2.PerformClick())
        Dim pc = Inscripciones.Esperar(Of Global.Colegios.PagoCtrlNew)()
        ' The receipt form this return opens is closed as soon as it shows, so processing can
        ' finish.
        Ui.OnShown(Of Global.Colegios.EmiteRecibos)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() f.Close())))
        Post(Sub() pc.BtnAgregarPago.PerformClick())
        Dim mp = Inscripciones.Esperar(Of Global.Colegios.MediosPagosAdd)()
        Ui.Run(Sub()
                   For i = 0 To mp.Db1.RowCount - 1
                       If CStr(mp.Db1(1, i).Value) = "Efectivo" Then mp.Db1.CurrentCell = mp.Db1(1, i)
                   Next
               End Sub)
        Post(Sub() mp.Selecc())
        Assert.True(Ui.WaitFor(Function() Application.OpenForms.OfType(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_"))), Ui.Mensajes())
        Ui.Run(Sub()
                   Dim d = Application.OpenForms.OfType(Of Form).First(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_"))
                   ' The whole 80 goes back, which leaves the reserve at 0.
                   CType(d.Controls.Find("txtmonto", True)(0), TextBox).Text = M.My_Formati(80, M.DecTot, 0)
                   d.BeginInvoke(New MethodInvoker(Sub() CType(d.Controls.Find("btnaceptar", True)(0), Button).PerformClick()))
               End Sub)
        Inscripciones.EsperarCierre(Of Global.Colegios.MediosPagosAdd)()
        Post(Sub() pc.BtnProcesar.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.PagoCtrlNew)()
        Assert.Equal(0.0, CDbl(Inscripciones.Alumno(aid)("areserva")))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub CambiaElGradoYElAnoDelPeriodo()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CAMBIA GRADO")
        ' The student is enrolled in a period other than the current one, so the change of year
        ' has somewhere to move the row.
        Inscripciones.Inscrito(aid, "2024-2025")
        Dim c = Inscripciones.AbrirControl(aid)
        Assert.Equal("2024-2025", Ui.Run(Function() c.Lgperiodo.Text))
        ' Each menu action asks for the password separately, so an answer is registered before
        ' each click.
        Inscripciones.ResponderClave()
        ' In the grade list, the Grado2 row is chosen before selecting. If no row matches, the
        ' current row is selected.
        Ui.OnShown(Of Global.Colegios.Mensualidades)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                 For i = 0 To f.db1.RowCount - 1
                                                                                                     If CStr(f.db1(1, i).Value) = Inscripciones.Grado2 Then f.db1.CurrentCell = f.db1(1, i)
                                                                                                 Next
                                                                                                 f.btnseleccionar.PerformClick()
                                                                                             End Sub)))
        Post(Sub() c.GradoDeInscipciónToolStripMenuItem.PerformClick())
        Assert.True(Inscripciones.Dijo("Grado Cambiado"), Ui.Mensajes())
        Assert.Equal(Inscripciones.IdGrado(Inscripciones.Grado2), CInt(Inscripciones.Fila(aid, "2024-2025")("pidgrado")))
        Inscripciones.ResponderClave()
        Post(Sub() c.AñoDeInscripciónToolStripMenuItem.PerformClick())
        Assert.True(Inscripciones.Dijo("Año Cambiado"), Ui.Mensajes())
        ' The change of year moves the row instead of copying it: nothing is left under the old
        ' period.
        Assert.Null(Inscripciones.Fila(aid, "2024-2025"))
        Assert.Equal(Inscripciones.IdGrado(Inscripciones.Grado2), CInt(Inscripciones.Fila(aid)("pidgrado")))
        Assert.Equal(Inscripciones.Periodo, CStr(Inscripciones.Alumno(aid)("aperiodo")))
        ' The moved period is the one shown again.
        Assert.Equal(Inscripciones.Periodo, Ui.Run(Function() c.Lgperiodo.Text))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub RedefineElPlanConservandoLoPagado()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO NUEVO PLAN")
        Inscripciones.Inscrito(aid)
        ' September is paid 50 in cash before the plan is redefined, to check that the payment
        ' survives.
        Ui.Run(Sub() Call New Global.Colegios.Colegios().Set_PagoMes(CStr(aid), Inscripciones.Periodo, Inscripciones.IdGrado(Inscripciones.Grado1), "09", 50, "Efectivo"))
        Dim c = Inscripciones.AbrirControl(aid)
        Inscripciones.ResponderClave()
        Post(Sub() c.RedefinirPlanDePagoToolStripMenuItem.PerformClick())
        Dim pa = Inscripciones.Esperar(Of Global.Colegios.planagain)()
        Ui.Run(Sub()
                   pa.txtgr.SelectedIndex = pa.txtgr.Items.IndexOf(Inscripciones.Grado2)
                   ' Index 2 is stored as regime 2. With Grado2 this gives 50 per month, Grado2's
                   ' gmes3.
                   pa.cmbregimen.SelectedIndex = 2
               End Sub)
        Assert.Equal(50.0, Ui.Run(Function() CDbl(pa.lblmensualidad.Text)))
        Post(Sub() pa.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.planagain)()
        Dim r = Inscripciones.Fila(aid)
        Assert.Equal(Inscripciones.IdGrado(Inscripciones.Grado2), CInt(r("pidgrado")))
        Assert.Equal(2, CInt(r("mregimen")))
        ' The enrolment price now follows Grado2 (120), and every month is priced at 50.
        Assert.Equal(120.0, CDbl(r("ins1")))
        Assert.Equal(50.0, CDbl(r("im1")))
        Assert.Equal(50.0, CDbl(r("m9")))
        Dim a = Inscripciones.Alumno(aid)
        Assert.Equal(Inscripciones.Grado2, CStr(a("agrado")))
        Assert.Equal(50.0, CDbl(a("apagado")))
        ' 12 × 50 = 600, less the 50 already paid, leaves 550.
        Assert.Equal(550.0, CDbl(a("atotald")))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AnulaLaInscripcion()
        Inscripciones.Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO DESINSCRITO")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirControl(aid)
        Inscripciones.ResponderClave()
        Post(Sub() c.DesIncribirToolStripMenuItem.PerformClick())
        Assert.True(Inscripciones.Dijo("anulada Satisfactoriamente"), Ui.Mensajes())
        ' Annulment deletes the student's row for the current period.
        Assert.Null(Inscripciones.Fila(aid))
        Dim a = Inscripciones.Alumno(aid)
        ' Annulment leaves a fixed past period on the student and clears the debt.
        Assert.Equal("1999-01-01", CStr(a("aperiodo")))
        Assert.Equal(0.0, CDbl(a("atotald")))
        Ui.Run(Sub() c.Close())
    End Sub
    <Fact>
    Public Sub MigraLaDeudaAnteriorAlNuevoEsquema()
        Inscripciones.Preparar()
        ' A period of its own, so applying the prices to every grade touches only this student.
        Const Anterior As String = "2030-2031"
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO MIGRADO")
        ' The wizard groups students by grade, so the student is given Grado1 directly in alumnos.
        TestDb.Exec("update alumnos set agrado=@p0 where aid=@p1", Inscripciones.Grado1, aid)
        ' A pdeuda row in the period is what makes SiMigrarLoViejo return True below.
        TestDb.Exec("insert into pdeuda(pid,pperiodo) values(@p0,@p1)", aid, Anterior)
        Ui.Run(Sub()
                   ' The program's period is switched to the old one for the migration. The
                   ' Finally block restores it even when an assertion fails, so later tests see
                   ' Periodo.
                   M.Now_periodo.Length = 0
                   M.Now_periodo.Append(Anterior)
               End Sub)
        Try
            Assert.True(Ui.Run(Function() New Global.Colegios.Colegios().SiMigrarLoViejo(Anterior)))
            ' LosMigradores opens the wizard at start when old pdeuda rows exist.
            Post(Sub() Ui.F.act_deuda.ShowDialog())
            Dim w = Inscripciones.Esperar(Of Global.Colegios.act_deuda)()
            ' Button1 fills the list of grades to price. The label then reports that every grade
            ' is included.
            Ui.Run(Sub() w.Button1.PerformClick())
            Assert.True(Ui.Run(Function() w.ListBox1.Items.Contains(Inscripciones.Grado1)))
            Assert.Equal("Todos", Ui.Run(Function() w.Label11.Text))
            Ui.Run(Sub()
                       w.txtcostoinscribe.Text = 90
                       For Each t In w.grp1.Controls.OfType(Of TextBox)()
                           ' Boxes whose Tag starts with "a" get 70 and the rest get 60. The
                           ' migrated row shows 70 in every month, so the month prices come from
                           ' the "a" boxes.
                           t.Text = If(CStr(t.Tag).StartsWith("a"), 70, 60)
                       Next
                   End Sub)
            Post(Sub() w.cmdfact.PerformClick())
            Inscripciones.EsperarCierre(Of Global.Colegios.act_deuda)()
            Dim r = Inscripciones.Fila(aid, Anterior)
            Assert.Equal(Inscripciones.IdGrado(Inscripciones.Grado1), CInt(r("pidgrado")))
            Assert.Equal(90.0, CDbl(r("ins1")))
            ' Both enrolment columns take the 90 typed into the wizard.
            Assert.Equal(90.0, CDbl(r("ins")))
            For k = 1 To 12
                Assert.Equal(70.0, CDbl(r("im" & k)))
            Next
            ' Once migrated, the old period no longer needs migration.
            Assert.False(Ui.Run(Function() New Global.Colegios.Colegios().SiMigrarLoViejo(Anterior)))
        Finally
            Ui.Run(Sub()
                       M.Now_periodo.Length = 0
                       M.Now_periodo.Append(Inscripciones.Periodo)
                   End Sub)
        End Try
    End Sub
End Class

Imports M = Colegios.ModMain

''' <summary>
''' Course enrolment (InscribirCurso, reached from Main through BuscaAlum) and the course instalments
''' in ControlPagoCursos (curso_deuda through instituto). Billing instalments is behind Legaliza: that
''' test starts with the code after the check.
''' </summary>
Public Class CursosPagoTests
    ''' <summary>
    ''' Codes of the two test courses. Preparar inserts both rows only when the first is missing, so
    ''' they persist and are shared by every test. Each test works on its own new student instead.
    ''' </summary>
    Private Const Curso1 As String = "PRUEBA-C1"
    Private Const Curso2 As String = "PRUEBA-C2"

    ''' <summary>
    ''' Hands the action to Inscripciones.Post. It is used wherever the action opens a dialog or a
    ''' password prompt, so the test can go on to wait for that form with Esperar.
    ''' </summary>
    Private Shared Sub Post(a As Action)
        Inscripciones.Post(a)
    End Sub

    ''' <summary>Two courses of 4 monthly instalments (20, or 15 in the special regime), due 5 days after each start.</summary>
    Private Shared Sub Preparar()
        Inscripciones.Preparar()
        ' Only Curso1 is checked because both courses are inserted in one statement. Curso1 costs
        ' 30 to enrol, 20 per instalment, and 15 per instalment in the special regime. Curso2
        ' costs 40, 25 and 20.
        If CInt(TestDb.Scalar("select count(*) from cursos where codcurso=@p0", Curso1)) = 0 Then
            TestDb.Exec("insert into cursos(codcurso,ctitulo,cplanes,cperiodos,cstatus,cvence,ccupos,ccuotains,ccuota,ccuotareg) values(@p0,'CURSO DE PINTURA',0,4,0,5,10,30,20,15),(@p1,'CURSO DE MUSICA',0,4,0,5,10,40,25,20)", Curso1, Curso2)
        End If
    End Sub

    ''' <summary>The student enrolled in the course through instituto, starting on the program's date, with paid instalments.</summary>
    Private Shared Sub EnCurso(aid As Integer, pagadas As Short)
        Ui.Run(Sub()
                   Dim i As New Global.Colegios.instituto
                   ' Enrols through instituto directly, skipping the InscribirCurso screen, with
                   ' the start date read from Main's LblFecaja.
                   Assert.True(i.Set_Inscribe(CStr(aid), Curso1, "CURSO DE PINTURA", 0, 30, Ui.F.Main.LblFecaja.Text, 4, 0, 0, 0, 0, "", 30, 0, 0, 0))
                   ' Records the paid instalments at Curso1's normal price of 20 each, so two paid
                   ' instalments give 40. AnulaUnaCuotaPagada relies on this when it expects 20
                   ' after one cancellation.
                   If pagadas > 0 Then Assert.True(i.Set_PagoPlan(CStr(aid), Curso1, pagadas, 20 * pagadas, Ui.F.Main.LblFecaja.Text, "Efectivo"))
               End Sub)
    End Sub

    ''' <summary>ControlPagoCursos with the student's plan, as ListadeCursos opens it.</summary>
    Private Shared Function AbrirPlan(aid As Integer) As Global.Colegios.ControlPagoCursos
        Return Ui.Run(Function()
                          Dim c = Ui.F.ControlPagoCursos
                          c.MdiParent = Ui.F.Main
                          ' FindPlanCurso must find the plan that EnCurso created, so EnCurso has
                          ' to run first. MdiParent is set before Show so the form opens as a
                          ' child of Main.
                          Assert.True(c.FindPlanCurso(CStr(aid), Curso1, 0, False))
                          c.Show()
                          Return c
                      End Function)
    End Function

    ''' <summary>
    ''' Returns the student's first curso_deuda row, or Nothing when there is none.
    ''' AnulaLaInscripcionDelCurso relies on Nothing to confirm the plan was deleted.
    ''' </summary>
    Private Shared Function Plan(aid As Integer) As DataRow
        Dim t = TestDb.Table("select * from curso_deuda where oid=@p0", aid)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    ''' <summary>A double click on the instalment at that position of the unpaid list.</summary>
    Private Shared Sub Escoger(c As Global.Colegios.ControlPagoCursos, posicion As Integer)
        Ui.Run(Sub()
                   ' The double-click handler works on the focused item, so focus is set before
                   ' the private handler is invoked by name. Position 0 is the first unpaid
                   ' instalment.
                   c.LVw1.Items(posicion).Focused = True
                   Inscripciones.Invocar(c, "LVw1_DoubleClick")
               End Sub)
    End Sub

    <Fact>
    Public Sub InscribeEnCursoDesdeMainYPagaLaInscripcion()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CURSO NUEVO")
        ' Main > Procesos > Control de Pago (Cursos): Seguro(21), the password, then BuscaAlum.
        Inscripciones.ResponderClave()
        ' ResponderClave is arranged before the post because the password prompt appears as soon
        ' as Seguro runs.
        Post(Sub() M.Seguro(21, ""))
        Dim ba = Inscripciones.Esperar(Of Global.Colegios.BuscaAlum)()
        Ui.Run(Sub()
                   ba.txtbuscar.Text = "ALUMNO CURSO NUEVO"
                   ba.Button3.PerformClick()
               End Sub)
        ' The student name is unique to this test, so the search must return exactly one row,
        ' which Button1 then takes.
        Assert.Equal(1, Ui.Run(Function() ba.db1.RowCount))
        Post(Sub() ba.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.BuscaAlum)()
        Dim c = Inscripciones.Esperar(Of Global.Colegios.ControlPagoCursos)()
        Assert.Equal("ALUMNO CURSO NUEVO", Ui.Run(Function() c.lblgalumno.Text))
        Post(Sub() c.InsToolStripMenuItem.PerformClick())
        Dim ic = Inscripciones.Esperar(Of Global.Colegios.InscribirCurso)()
        Ui.Run(Sub()
                   ic.txtcod.Text = Curso1
                   ic.FindCurso(ic.txtcod.Text)
                   ic.chkcosto.Checked = True
                   ic.chksegescolar.Checked = False
                   ic.chkkit.Checked = False
                   ic.chkotrose.Checked = False
                   ic.chkcuota.Checked = True
                   ic.cmbregimen.Text = "Regimen"
                   ic.cheKValores()
               End Sub)
        ' 45 is the enrolment fee of 30 plus one instalment at the regime price of 15. Insurance,
        ' kit and other charges are unchecked, so they add nothing.
        Assert.Equal(45.0, Ui.Run(Function() CDbl(ic.lbltotal.Text)))
        Post(Sub() ic.Button1.PerformClick())
        ' Cobrar pays the Pago dialog and returns the order number, which is used later to find
        ' the invoice PDF.
        Dim pedido = Inscripciones.Cobrar(Inscripciones.Esperar(Of Global.Colegios.Pago)())
        Assert.True(Inscripciones.Dijo("Inscripción Realizada Satisfactoriamente en Curso"), Ui.Mensajes())
        Inscripciones.EsperarCierre(Of Global.Colegios.InscribirCurso)()
        Dim r = Plan(aid)
        Assert.Equal(Curso1, CStr(r("ocurso")))
        Assert.Equal(4, CInt(r("ocuotas")))
        ' Instalment 1 was invoiced with the enrolment and is recorded as paid, at the special price.
        Assert.Equal(1, CInt(r("opagadas")))
        Assert.Equal(15.0, CDbl(r("ototpagado")))
        Assert.Equal(1, CInt(r("oregimen")))
        Assert.Equal(30.0, CDbl(r("ocostoinscribe")))
        Assert.True(IO.File.Exists(Inscripciones.PdfDelPedido(pedido)))
        ' Four instalments minus the one paid with the enrolment leaves 3 rows in the unpaid list.
        Assert.Equal(3, Ui.Run(Function() c.LVw1.Items.Count))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub NoInscribeDosVecesEnUnCurso()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CURSO DOBLE")
        EnCurso(aid, 0)
        Dim c = AbrirPlan(aid)
        Post(Sub() c.InsToolStripMenuItem.PerformClick())
        Dim ic = Inscripciones.Esperar(Of Global.Colegios.InscribirCurso)()
        ' In the course list, the row reached with the arrow key is the one chosen.
        Post(Sub() ic.btnrepresenta.PerformClick())
        Dim lc = Inscripciones.Esperar(Of Global.Colegios.ListadeCursos)()
        Ui.Run(Sub()
                   lc.db1.Focus()
                   lc.db1.CurrentCell = lc.db1.Item(0, 0)
                   ' The key's down and up messages, as the window receives them.
                   For Each msg In {&H100, &H101}
                       ' WndProc is protected, so it is reached through reflection. The grid then
                       ' handles the Down arrow as real keyboard input and moves its current cell
                       ' from row 0 to row 1.
                       GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                           .Invoke(lc.db1, {Message.Create(lc.db1.Handle, msg, New IntPtr(Keys.Down), IntPtr.Zero)})
                   Next
               End Sub)
        ' Item takes the column first, so this reads the first column of row 1, which is the code
        ' the arrow key landed on.
        Dim segundo = Ui.Run(Function() CStr(lc.db1.Item(0, 1).Value))
        Post(Sub() lc.BTNACCION.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.ListadeCursos)()
        Assert.Equal(segundo, Ui.Run(Function() ic.txtcod.Text))
        Ui.Run(Sub()
                   ' Switches back to Curso1, which EnCurso already enrolled, with the instalment
                   ' unchecked. Button1 must stop at the duplicate check.
                   ic.txtcod.Text = Curso1
                   ic.FindCurso(ic.txtcod.Text)
                   ic.chkcosto.Checked = True
                   ic.chksegescolar.Checked = False
                   ic.chkkit.Checked = False
                   ic.chkotrose.Checked = False
                   ic.chkcuota.Checked = False
                   ic.Button1.PerformClick()
               End Sub)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("ya está inscrito en este curso"))
        ' No visible Pago form means billing never started. The later count confirms no second
        ' plan row was written.
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of Global.Colegios.Pago).Any(Function(x) x.Visible)))
        Post(Sub() ic.Button2.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.InscribirCurso)()
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from curso_deuda where oid=@p0", aid)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub SoloSeEscogeLaPrimeraCuotaPendiente()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CUOTA EN ORDEN")
        EnCurso(aid, 1)
        Dim c = AbrirPlan(aid)
        ' One instalment is already paid, so position 0 is instalment 2 and position 1 is
        ' instalment 3. Picking instalment 3 is refused, and the billing list lb1 stays empty.
        Escoger(c, 1)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Debe ir pagado las cuotas en el Orden"))
        Assert.Equal(0, Ui.Run(Function() c.lb1.Items.Count))
        Escoger(c, 0)
        Assert.Equal(1, Ui.Run(Function() c.lb1.Items.Count))
        Ui.Run(Sub() c.Close())
        ' With prices in other currencies, each converted total uses its own currency's rate.
        TestDb.Exec("UPDATE otrmoney SET vnomb1='USD',vcambiob1=4,vnomb2='EUR',vcambiob2=5 WHERE vdecov=10")
        ' The global flag is saved here so the Finally block can restore it.
        Dim pvp = M.PvpEnOtraMOneda
        M.PvpEnOtraMOneda = True
        Try
            c = AbrirPlan(aid)
            Escoger(c, 0)
            Dim total = Ui.Run(Function() CDbl(c.lbltotf.Text))
            Assert.Equal({total / 4, total / 5}, Ui.Run(Function() {CDbl(c.Label22.Text), CDbl(c.Label26.Text)}))
            Ui.Run(Sub() c.Close())
        Finally
            M.PvpEnOtraMOneda = pvp
            ' The rates are reset in the table and reloaded into memory so later tests are not
            ' affected by the changed rates.
            TestDb.Exec("UPDATE otrmoney SET vnomb1='',vcambiob1=0,vnomb2='',vcambiob2=0 WHERE vdecov=10")
            Ui.Run(Sub() M.ReCargarTasasdeCambio())
        End Try
    End Sub

    <Fact>
    Public Sub FacturaLaSiguienteCuotaTrasLaLicencia()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CUOTA DOS")
        EnCurso(aid, 1)
        Dim c = AbrirPlan(aid)
        Escoger(c, 0)
        ' 20 is Curso1's normal instalment price, since EnCurso did not enrol the student in the
        ' regime.
        Assert.Equal(20.0, Ui.Run(Function() CDbl(c.lbltotf.Text)))
        ' With activation closed, Legaliza refuses the click. opagadas staying at 1 shows nothing
        ' was billed before that check.
        Inscripciones.CerrarActivacion()
        Post(Sub() c.cmdfact.PerformClick())
        Inscripciones.EsperarRechazoDeLicencia()
        Assert.Equal(1, CInt(Plan(aid)("opagadas")))
        ' The lines cmdfact_Click runs after Legaliza.
        Post(Sub()
                 Dim p = Ui.F.Pago
                 p.lblavisa.Text = "Pago de Plan/Curso"
                 p.LblFinal.Text = c.lbltotf.Text
                 ' AddEnCuenta runs before the dialog is shown, and the Pago form's labels are
                 ' filled from the plan screen.
                 c.AddEnCuenta()
                 p.lblaquienfacturo.Text = Val(c.lblafactura.Text)
                 p.TxtRif.Text = c.lblf1.Text
                 p.LblIDalumno.Text = c.lblidcl.Text
                 p.lblgrado.Text = c.lblncurso.Text
                 p.LBLNAME.Text = c.lblgalumno.Text.ToUpper
                 ' A new order number is drawn with AumentarNumbers only when the screen has none
                 ' yet.
                 If Val(c.lblPedido.Text) = 0 Then c.lblPedido.Text = M.AumentarNumbers("i")
                 p.LblPedidoE.Text = "Pedido # " & c.lblPedido.Text
                 p.LblPedidoE.Tag = c.lblPedido.Text
                 ' ShowDialog blocks the thread it runs on, which is why this whole block is
                 ' posted rather than run.
                 p.ShowDialog()
             End Sub)
        Inscripciones.Cobrar(Inscripciones.Esperar(Of Global.Colegios.Pago)())
        Dim r = Plan(aid)
        ' Instalment 2 brings the count to 2 and the total to 40. The unpaid list LVw1 and the
        ' paid list Lvw2 then hold 2 rows each.
        Assert.Equal(2, CInt(r("opagadas")))
        Assert.Equal(40.0, CDbl(r("ototpagado")))
        Assert.Equal(2, Ui.Run(Function() c.LVw1.Items.Count))
        Assert.Equal(2, Ui.Run(Function() c.Lvw2.Items.Count))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AnulaUnaCuotaPagada()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO ANULA CUOTA")
        EnCurso(aid, 2)
        Dim c = AbrirPlan(aid)
        Inscripciones.ResponderClave()
        ' Starting from 2 paid instalments, cancelling one leaves 1 paid and 20 in total.
        Post(Sub() c.MensualidadesToolStripMenuItem.PerformClick())
        Assert.True(Inscripciones.Dijo("Cuota Anulada"), Ui.Mensajes())
        Dim r = Plan(aid)
        Assert.Equal(1, CInt(r("opagadas")))
        Assert.Equal(20.0, CDbl(r("ototpagado")))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub PausaYReanudaElCurso()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO PAUSA")
        EnCurso(aid, 0)
        Dim c = AbrirPlan(aid)
        Inscripciones.ResponderClave()
        Post(Sub() c.btnpausa.PerformClick())
        Dim pz = Inscripciones.Esperar(Of Global.Colegios.pausar)()
        Assert.Equal("Pausar Curso", Ui.Run(Function() pz.lp1.Text))
        Ui.Run(Sub()
                   ' The duration of 2 is stored as opausados, and ostatus becomes 1 while the
                   ' course is paused.
                   pz.cmbfechas.SelectedIndex = 1
                   pz.nudur.Value = 2
               End Sub)
        Post(Sub() pz.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.pausar)()
        Dim r = Plan(aid)
        Assert.Equal(1, CInt(r("ostatus")))
        Assert.Equal(2, CInt(r("opausados")))
        Assert.Equal("En Pausa", Ui.Run(Function() c.lblestadoalumno.Text))
        Inscripciones.ResponderClave()
        ' The same button reopens pausar, now titled Despausar, and resumes the course.
        Post(Sub() c.btnpausa.PerformClick())
        pz = Inscripciones.Esperar(Of Global.Colegios.pausar)()
        Assert.Equal("Despausar Curso", Ui.Run(Function() pz.lp1.Text))
        Post(Sub() pz.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.pausar)()
        r = Plan(aid)
        Assert.Equal(0, CInt(r("ostatus")))
        ' The pause stays on record: the instalments after it keep their later dates.
        Assert.Equal(2, CInt(r("opausados")))
        Assert.Equal("Activo", Ui.Run(Function() c.lblestadoalumno.Text))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AgregaYQuitaUnPeriodo()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO PERIODOS")
        EnCurso(aid, 0)
        Dim c = AbrirPlan(aid)
        Inscripciones.ResponderClave()
        Post(Sub() c.PeriodosAdicionalesToolStripMenuItem.PerformClick())
        ' The click is posted, so WaitFor polls until the extra period appears. Nothing is paid,
        ' so all 5 instalments show as unpaid.
        Assert.True(Ui.WaitFor(Function() CInt(Plan(aid)("ocuotas")) = 5), Ui.Mensajes())
        Assert.True(Ui.WaitFor(Function() c.LVw1.Items.Count = 5), Ui.Mensajes())
        Inscripciones.ResponderClave()
        Post(Sub() c.Disminuir1PeriodoToolStripMenuItem.PerformClick())
        Assert.True(Ui.WaitFor(Function() CInt(Plan(aid)("ocuotas")) = 4), Ui.Mensajes())
        ' The eighth extra period of the 4-period course is still allowed: 11 becomes 12.
        TestDb.Exec("update curso_deuda set ocuotas=11 where oid=@p0", aid)
        ' The table was changed behind the form, so the plan is reloaded before the menu is used
        ' again.
        Ui.Run(Function() c.FindPlanCurso(CStr(aid), Curso1, 0, False))
        Inscripciones.ResponderClave()
        Post(Sub() c.PeriodosAdicionalesToolStripMenuItem.PerformClick())
        Assert.True(Ui.WaitFor(Function() CInt(Plan(aid)("ocuotas")) = 12), Ui.Mensajes())
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub CambiaDeCurso()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO CAMBIA CURSO")
        EnCurso(aid, 1)
        Dim c = AbrirPlan(aid)
        Post(Sub() c.CambiToolStripMenuItem.PerformClick())
        Dim cc = Inscripciones.Esperar(Of Global.Colegios.cambiardecurso)()
        ' Items are listed as code, dash, title. If no item matched, IndexOf would return -1 and
        ' nothing would be selected.
        Ui.Run(Sub() cc.cmbcursos.SelectedIndex = cc.cmbcursos.Items.IndexOf(Curso2 & "-CURSO DE MUSICA"))
        Post(Sub() cc.Button1.PerformClick())
        Inscripciones.EsperarCierre(Of Global.Colegios.cambiardecurso)()
        Dim r = Plan(aid)
        Assert.Equal(Curso2, CStr(r("ocurso")))
        Assert.Equal("CURSO DE MUSICA", CStr(r("otitulo")))
        ' Paid instalments carry over to the new course.
        Assert.Equal(1, CInt(r("opagadas")))
        ' The screen follows the student to the new course and its price.
        Assert.Equal(Curso2, Ui.Run(Function() c.lblcodecurso.Text))
        ' 25 is Curso2's normal instalment price.
        Assert.Equal(25.0, Ui.Run(Function() CDbl(c.lblcostocuota.Text)))
        Ui.Run(Sub() c.Close())
    End Sub

    <Fact>
    Public Sub AnulaLaInscripcionDelCurso()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO SALE DEL CURSO")
        EnCurso(aid, 0)
        Dim c = AbrirPlan(aid)
        Inscripciones.ResponderClave()
        Post(Sub() c.DesIncribirToolStripMenuItem.PerformClick())
        Assert.True(Inscripciones.Dijo("anulada Satisfactoriamente la Inscripción del Curso"), Ui.Mensajes())
        ' Cancelling the enrolment deletes the plan row. The control form then closes itself, so
        ' the test only waits for it to close.
        Assert.Null(Plan(aid))
        Inscripciones.EsperarCierre(Of Global.Colegios.ControlPagoCursos)()
    End Sub
End Class

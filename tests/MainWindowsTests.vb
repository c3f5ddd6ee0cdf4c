' Drives Main's windows end to end through their controls. Each test calls Programa.Iniciar, seeds
' rows with TestDb, and opens a window from Main's menu through Abrir, answering the password
' first when asked. It then fills the controls and clicks the buttons inside Ui.Run, and checks
' the database, files under the institution's folder and the grids. Global ModMain values a test
' changes (Iva1, Quien_es, UsuarioEnMemoriaTemporal, VMaxsaldo1) are saved first and restored in
' Finally blocks. The SMS and merchant tests start a helper executable under mono on a port from
' PuertoLibre, read its first output line before using it, and kill it in Finally.
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Colegios
Imports M = Colegios.ModMain

''' <summary>
''' Main's own windows: client and supplier files, expenses and the supplier ledger, purchase orders,
''' banks, users, withholding vouchers, mass SMS, accounts receivable, petty cash and equipment; each
''' opened from Main's menu (with the password dialog where Seguro asks) and driven through its buttons.
''' </summary>
Public Class MainWindowsTests

    ''' <summary>
    ''' Password given to Ui.ResponderClave before every click in these tests that brings up the
    ''' password dialog.
    ''' </summary>
    Private Const Clave As String = "admin"

    ''' <summary>Clicks a menu item of Main (answering the password when asked) and returns the window it opened.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of ToolStripMenuItem), Optional conClave As Boolean = True) As T
        ' The answer is registered before the click because the dialog comes up during
        ' PerformClick itself; callers pass conClave False for menu items that open without
        ' asking, such as Gastos.
        If conClave Then Ui.ResponderClave(Clave)
        ' The menu item is fetched through the Func inside Ui.Run instead of being passed as an
        ' object, so Main's item is read at the moment of the click.
        Ui.Run(Sub() item().PerformClick())
        Dim f As T = Nothing
        ' The predicate assigns f as a side effect, so the form found on the successful check is
        ' the one returned; the failure message carries Ui.Mensajes() to show what the program
        ' displayed instead.
        Assert.True(Ui.WaitFor(Function()
                                   ' Only a visible instance of T counts, so a hidden instance
                                   ' left in OpenForms does not satisfy the wait.
                                   f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   Return f IsNot Nothing
                               End Function, 20), GetType(T).Name & " no se abrió: " & Ui.Mensajes())
        Return f
    End Function

    ''' <summary>The institution's folder (RutaMain &amp; EmpFolder) with "/" separators.</summary>
    Private Shared Function Carpeta(sub_ As String) As String
        ' Backslashes are replaced only in RutaMain and EmpFolder, and sub_ is appended directly,
        ' so sub_ must already use '/' and carry no leading separator. For example,
        ' Carpeta("OrBuy/5.Ddo") gives the institution folder followed by OrBuy/5.Ddo.
        Return (M.RutaMain.ToString & M.EmpFolder).Replace("\", "/") & sub_
    End Function

    ''' <summary>
    ''' Adds a supplier straight to the table, bypassing the proveedor window, with a fixed address
    ''' and the given withholding percentage (75 unless stated). It returns the highest sproid for
    ''' that rif, so a rif left over from an earlier run still yields the row just inserted when ids
    ''' grow per insert.
    ''' </summary>
    Private Shared Function Proveedor(rif As String, nombre As String, Optional retencion As Double = 75) As Integer
        TestDb.Exec("insert into proveedores(srif,snombre,sdireccion,smontorettax) values(@p0,@p1,'CALLE 1',@p2)", rif, nombre, retencion)
        Return CInt(TestDb.Scalar("select max(sproid) from proveedores where srif=@p0", rif))
    End Function

    ''' <summary>Books an expense in Gastos: supplier, invoice, account, base at IVA1, on credit or not; returns its reference.</summary>
    Private Shared Function Gastar(g As Gastos, idprov As Integer, factura As String, base1 As Double, credito As Boolean) As Integer
        ' The insert-select from dual adds the expense account only when no row with that
        ' description exists, so repeated calls and reruns keep a single 'SERVICIOS BASICOS'
        ' account.
        TestDb.Exec("insert into cucontable(ccdescribe,ccsub,ccfecha) select 'SERVICIOS BASICOS',0,'' from dual where not exists (select 1 from cucontable where ccdescribe='SERVICIOS BASICOS')")
        Ui.Run(Sub()
                   g.ListadodeCuentas()
                   g.btnnuevo.PerformClick()
                   ' The supplier combo is replaced by a single entry that starts with idprov, the
                   ' same 'id - name' shape the other combos here are matched on with Val; the
                   ' name part is the literal PROVEEDOR.
                   g.cmbproveedor.Items.Clear()
                   g.cmbproveedor.Items.Add(idprov & " - PROVEEDOR")
                   g.cmbproveedor.SelectedIndex = 0
                   g.txtfactura.Text = factura
                   g.txtcontrol.Text = "00-" & factura
                   g.cmbgastos.Text = "SERVICIOS BASICOS"
                   ' Base, exempt and IVA add up to the stored total: with Iva1 at 16 and base
                   ' 100, the total is 100 + 16 + 10 = 126, as the credit test checks.
                   g.txtbase1.Text = base1
                   g.txtexento.Text = 10
                   ' credito decides the payment state. True leaves gpagado at 0 and opens a
                   ' supplier debt for the total; False records the whole total as paid, e.g. 50 +
                   ' 8 + 10 = 68, and opens no debt.
                   g.chkcredito.Checked = credito
                   g.btnguardar.PerformClick()
               End Sub)
        ' The reference is read back by supplier and invoice number, so each call in a test uses
        ' its own factura to get exactly one matching row.
        Return CInt(TestDb.Scalar("select gref from lista_gastos where gidprov=@p0 and gnumerof=@p1", idprov, factura))
    End Function

    <Fact>
    Public Sub ClienteCreadoYModificadoEnLaFicha()
        ' Every test starts the application the same way before touching any window or global
        ' value.
        Programa.Iniciar()
        ' Removing the rif first lets the test run again against the same database without the
        ' earlier client interfering.
        TestDb.Exec("delete from clientes where crif='J-31111111-1'")
        Dim c = Abrir(Of Clientes)(Function() Ui.F.Main.mnuclientes)
        Ui.Run(Sub()
                   c.btnnuevo.PerformClick()
                   c.txtrif.Text = "J-31111111-1"
                   c.txtnombre.Text = "Libreria Central"
                   c.txtcorreo.Text = "Central@Correo.com"
                   c.btnguardar.PerformClick()
               End Sub)
        ' The row is found only if the form stored the name upper-cased and the e-mail
        ' lower-cased, so this query also checks that normalisation of the typed text.
        Dim id = CInt(TestDb.Scalar("select cid from clientes where crif='J-31111111-1' and cnombre='LIBRERIA CENTRAL' and ccorreo='central@correo.com'"))
        ' Column 0 of the client grid holds the id; both sides are compared as text because the
        ' cell value's type is not fixed here.
        Assert.True(Ui.Run(Function() c.db1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(0).Value) = CStr(id))))
        ' An existing client changes only after Seguro 5.
        Ui.ResponderClave(Clave)
        Ui.Run(Sub()
                   ' Putting the existing id in lblidcl makes the next save an edit of that client
                   ' instead of a new one. The rif is typed again unchanged and only the name
                   ' differs.
                   c.lblidcl.Text = id
                   c.txtrif.Text = "J-31111111-1"
                   c.txtnombre.Text = "Libreria Central Dos"
                   c.btnguardar.PerformClick()
                   c.Close()
               End Sub)
        Assert.Equal("LIBRERIA CENTRAL DOS", TestDb.Scalar("select cnombre from clientes where cid=@p0", id))
    End Sub

    <Fact>
    Public Sub ProveedorCreadoConSuRetencion()
        Programa.Iniciar()
        TestDb.Exec("delete from proveedores where srif='J-32222222-2'")
        ' The supplier window is opened with the password answer, because conClave defaults to
        ' True.
        Dim p = Abrir(Of proveedor)(Function() Ui.F.Main.ProveedoresToolStripMenuItem)
        Ui.Run(Sub()
                   p.txtrif.Text = "J-32222222-2"
                   p.txtnombre.Text = "Suministros Escolares"
                   ' Retention 100 ends up in smontorettax and 30 credit days in sdaycredit, and
                   ' the new supplier's balance ssaldoa starts at 0, as the assertion below
                   ' checks.
                   p.txtretencion.Text = "100"
                   p.txtdiascredito.Text = "30"
                   p.btnguardar.PerformClick()
               End Sub)
        Dim r = TestDb.Table("select snombre,smontorettax,sdaycredit,ssaldoa from proveedores where srif='J-32222222-2'").Rows(0)
        ' The four columns are compared as strings, so the check does not depend on each column's
        ' numeric type.
        Assert.Equal({"SUMINISTROS ESCOLARES", "100", "30", "0"}, {CStr(r(0)), CStr(r(1)), CStr(r(2)), CStr(r(3))})
        ' Without a name nothing is created.
        Ui.Run(Sub()
                   ' btnnuevo clears the form, so only a rif is given; a count of 0 afterwards
                   ' shows that saving without a name is refused.
                   p.btnnuevo.PerformClick()
                   p.txtrif.Text = "J-32222222-3"
                   p.btnguardar.PerformClick()
                   p.Close()
               End Sub)
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from proveedores where srif='J-32222222-3'")))
    End Sub

    <Fact>
    Public Sub GastoACreditoEnLibroYCuentaPorPagar()
        Programa.Iniciar()
        ' Iva1 is global to ModMain; it is saved here and restored in Finally, so a failing
        ' assertion does not leave 16 set for other tests.
        Dim iva = M.Iva1
        Try
            M.Iva1 = 16
            Dim idprov = Proveedor("J-33333333-3", "AGUA Y LUZ CA")
            ' Gastos opens without the password dialog, so conClave is False.
            Dim g = Abrir(Of Gastos)(Function() Ui.F.Main.mnugastos, False)
            Dim gref = Gastar(g, idprov, "G-3001", 100, True)
            Dim gasto = TestDb.Table("select gbtotal,gpagado,gcuenta from lista_gastos where gref=@p0", gref).Rows(0)
            ' Credit expense: total 126 = base 100 + IVA 16 + exempt 10, and nothing paid yet.
            Assert.Equal({126.0, 0.0}, {CDbl(gasto(0)), CDbl(gasto(1))})
            Assert.Equal("SERVICIOS BASICOS", gasto(2))
            ' lbref is a text column, so the numeric reference is passed as a string.
            Dim libro = TestDb.Table("select lbrif,lbnfac,lbexento,lbbase1,lbiva1,lbtotal,lgasto from lbcompras where lbref=@p0", CStr(gref)).Rows(0)
            ' The purchase book keeps the rif without dashes: 'J-33333333-3' is stored as
            ' 'J333333333'.
            Assert.Equal({"J333333333", "G-3001"}, {CStr(libro(0)), CStr(libro(1))})
            ' The book line repeats the expense figures (exempt 10, base 100, IVA 16, total 126)
            ' and has lgasto set to 1.
            Assert.Equal({10.0, 100.0, 16.0, 126.0, 1.0}, {CDbl(libro(2)), CDbl(libro(3)), CDbl(libro(4)), CDbl(libro(5)), CDbl(libro(6))})
            ' The whole total of 126 is owed, since nothing was paid on credit.
            Assert.Equal(126.0, CDbl(TestDb.Scalar("select ltotaldeuda-ltotalpagado from deudasupplierlist where lidcliente=@p0 and lidreferencia=@p1", idprov, gref)))
            ' One paid in cash opens no debt.
            Dim contado = Gastar(g, idprov, "G-3002", 50, False)
            ' Cash expense: 50 + 8 + 10 = 68 is stored as paid at once, and no deudasupplierlist
            ' row exists for it.
            Assert.Equal(68.0, CDbl(TestDb.Scalar("select gpagado from lista_gastos where gref=@p0", contado)))
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from deudasupplierlist where lidreferencia=@p0", contado)))
            ' Deleting (Seguro 33) removes the expense, its book line and its debt.
            Ui.ResponderClave(Clave)
            Ui.Run(Sub()
                       ' The grid is listed again so that the row for gref is present before it is
                       ' searched.
                       g.ListarGastos()
                       ' The row is found by gref in column 0 and made current through one of its
                       ' cells, which is the row btneliminar acts on.
                       g.db1.CurrentCell = g.db1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(gref)).Cells(1)
                       g.btneliminar.PerformClick()
                       g.Close()
                   End Sub)
            ' The three counts are summed, so one zero proves the expense, its book line and its
            ' debt are all gone.
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from lista_gastos where gref=@p0", gref)) + CInt(TestDb.Scalar("select count(*) from lbcompras where lbref=@p0", CStr(gref))) +
                            CInt(TestDb.Scalar("select count(*) from deudasupplierlist where lidreferencia=@p0 and lidcliente=@p1", gref, idprov)))
        Finally
            M.Iva1 = iva
        End Try
    End Sub

    <Fact>
    Public Sub PagoAProveedorConBancoYSaldoAFavor()
        Programa.Iniciar()
        Dim idprov = Proveedor("J-34444444-4", "MANTENIMIENTO GENERAL")
        ' The bank is seeded with 1000 directly, and max(bid) picks the row just added.
        TestDb.Exec("insert into banco(bnombre,bcuenta,btotal) values('BANCO PAGOS','0102-01',1000)")
        Dim idbanco = CInt(TestDb.Scalar("select max(bid) from banco"))
        Dim g = Abrir(Of Gastos)(Function() Ui.F.Main.mnugastos, False)
        Dim gref = Gastar(g, idprov, "M-10", 90, True)
        ' The expenses window is closed before the payments window is opened from the menu.
        Ui.Run(Sub() g.Close())
        Dim pp = Abrir(Of PagoProveedores)(Function() Ui.F.Main.PagoAProveedoresToolStripMenuItem)
        ' Each payment answers the password, then picks supplier and bank by the numeric prefix of
        ' their combo entries and pays against the first debt row. Val reads the leading number of
        ' text such as '12 - X' as 12, and FindIndex gives -1 when nothing matches.
        Dim Pagar = Sub(monto As Double, forma As String)
                        Ui.ResponderClave(Clave)
                        Ui.Run(Sub()
                                   pp.cmbproveedor.SelectedIndex = pp.cmbproveedor.Items.Cast(Of String).ToList().FindIndex(Function(s) Val(s) = idprov)
                                   ' The supplier was just created, so row 0 of db1 is this
                                   ' expense's debt.
                                   pp.db1.CurrentCell = pp.db1.Item(1, 0)
                                   pp.cmbforma.Text = forma
                                   pp.cmbbanco.SelectedIndex = pp.cmbbanco.Items.Cast(Of String).ToList().FindIndex(Function(s) Val(s) = idbanco)
                                   pp.txtref.Text = "TR-1"
                                   pp.txtmonto.Text = monto
                                   pp.btnpagar.PerformClick()
                               End Sub)
                    End Sub
        ' First partial payment of 40 towards the expense total, which the later comment gives as
        ' 100.
        Pagar(40, "Transferencia")
        Assert.Equal(40.0, CDbl(TestDb.Scalar("select ltotalpagado from deudasupplierlist where lidcliente=@p0 and lidreferencia=@p1", idprov, gref)))
        Assert.Equal(40.0, CDbl(TestDb.Scalar("select gpagado from lista_gastos where gref=@p0", gref)))
        ' The bank balance drops by the payment: 1000 - 40 = 960.
        Assert.Equal(960.0, CDbl(TestDb.Scalar("select btotal from banco where bid=@p0", idbanco)))
        ' One paysinvoice row is linked to the expense reference after this single payment.
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from paysinvoice where pays_idpedidodoc=@p0", gref)))
        ' The rest of the 100 (60) and 20 more: the debt is settled and the 20 are left in the supplier's favour.
        Pagar(80, "Transferencia")
        ' 40 + 80 = 120 paid against 100 owed leaves a debt of 0, and the 20 over is kept in the
        ' supplier's ssaldoa.
        Assert.Equal(0.0, CDbl(TestDb.Scalar("select ltotaldeuda-ltotalpagado from deudasupplierlist where lidcliente=@p0 and lidreferencia=@p1", idprov, gref)))
        Assert.Equal(20.0, CDbl(TestDb.Scalar("select ssaldoa from proveedores where sproid=@p0", idprov)))
        ' Both payments show in db2, and the supplier's account file pr_<id>v.shc under Cuentas
        ' has one line per payment.
        Assert.Equal(2, Ui.Run(Function() pp.db2.Rows.Count))
        Assert.Equal(2, File.ReadAllLines(Carpeta("Cuentas/pr_" & idprov & "v.shc")).Length)
        ' A paid expense can no longer be deleted.
        Assert.True(M.VerificarSiHayPagosVinculadosaReferencia(gref))
        Ui.Run(Sub() pp.Close())
    End Sub

    <Fact>
    Public Sub OrdenDeCompraGuardadaYEnPDF()
        Programa.Iniciar()
        Dim idprov = Proveedor("J-35555555-5", "DISTRIBUIDORA DE CUADERNOS")
        Dim o = Abrir(Of OrdenC)(Function() Ui.F.Main.mnuordencompra)
        Ui.Run(Sub()
                   ' The supplier is picked by the numeric prefix of its combo entry, as in the
                   ' payments test.
                   o.cmbproveedor.SelectedIndex = o.cmbproveedor.Items.Cast(Of String).ToList().FindIndex(Function(s) Val(s) = idprov)
                   o.txtobserva.Text = "CREDITO 15 DIAS"
                   ' Each article is 'description|quantity|cost' with a comma as decimal
                   ' separator: 10 × 2,5 + 20 × 0,5 = 25 + 10 = 35, the total checked on
                   ' reopening.
                   For Each art In {"CUADERNO|10|2,5", "LAPIZ|20|0,5"}
                       Dim a = art.Split("|"c)
                       o.txtdescripcion.Text = a(0) : o.txtcantidad.Text = a(1) : o.txtcosto.Text = a(2)
                       ' Each line is added with the first tax option in the list.
                       o.cmbtax.SelectedIndex = 0
                       o.btnagregar.PerformClick()
                   Next
                   o.btnguardar.PerformClick()
               End Sub)
        ' lblnumero holds the number the saved order got; it has to be above 0.
        Dim nro = CInt(Ui.Run(Function() o.lblnumero.Text))
        Assert.True(nro > 0)
        ' The order row is found by that number with otipo 0 and the supplier id, and keeps the
        ' supplier's name.
        Assert.Equal("DISTRIBUIDORA DE CUADERNOS", TestDb.Scalar("select onombreprov from ordencyr where otipo=0 and oidlist=@p0 and oidprov=@p1", nro, idprov))
        Dim ddo = File.ReadAllLines(Carpeta("OrBuy/" & nro & ".Ddo"))
        ' The .Ddo file starts with the supplier name after '*' and the remark after '~'. Its 4
        ' lines match those two header lines plus the two articles added.
        Assert.Equal({"*DISTRIBUIDORA DE CUADERNOS", "~CREDITO 15 DIAS"}, ddo.Take(2).ToArray())
        Assert.Equal(4, ddo.Length)
        ' EscribirPDF returns True on success, and the file lands in OrBuy as OC<number>.pdf.
        Assert.True(Ui.Run(Function() o.EscribirPDF()))
        Dim pdf = Carpeta("OrBuy/OC" & nro & ".pdf")
        ' Every PDF file begins with '%PDF', so the first four characters are enough to tell a PDF
        ' was written.
        Assert.Equal("%PDF", File.ReadAllText(pdf).Substring(0, 4))
        ' The saved order opens again with its lines and total (35).
        Ui.Run(Sub()
                   ' btnnuevo clears the order first, so the two lines and the total shown
                   ' afterwards come from reopening the saved order.
                   o.btnnuevo.PerformClick()
                   o.cmbordenes.SelectedIndex = o.cmbordenes.Items.Cast(Of String).ToList().FindIndex(Function(s) Val(s) = nro)
                   o.btnabrir.PerformClick()
               End Sub)
        ' The total is formatted with My_Formati and DecTot, so the comparison matches the label's
        ' text exactly.
        Assert.Equal({"2", M.My_Formati(35, M.DecTot, 1)}, Ui.Run(Function() {CStr(o.db1.Rows.Count), o.lbltotal.Text}))
        Ui.Run(Sub() o.Close())
    End Sub

    <Fact>
    Public Sub MovimientosDeUnaCuentaBancaria()
        Programa.Iniciar()
        Dim b = Abrir(Of Bancos)(Function() Ui.F.Main.mnucheqdep)
        Ui.Run(Sub()
                   b.txtbanco.Text = "Banco de Prueba"
                   b.txtnrocuenta.Text = "0105-99"
                   ' The new bank is found below by its name in upper case, as stored.
                   b.btnagregar.PerformClick()
               End Sub)
        Dim idbanco = CInt(TestDb.Scalar("select bid from banco where bnombre='BANCO DE PRUEBA'"))
        ' Each movement selects the bank's row in db1, picks a movement type by index and uses 'R'
        ' plus that index as reference, so the cheque below gets the reference R2.
        Dim Mover = Sub(tipo As Integer, monto As Double, concepto As String)
                        Ui.Run(Sub()
                                   b.db1.CurrentCell = b.db1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(idbanco)).Cells(1)
                                   b.cmbtipo.SelectedIndex = tipo
                                   b.txtmonto.Text = monto
                                   b.txtref.Text = "R" & tipo
                                   b.txtconcepto.Text = concepto
                                   b.btnregistrar.PerformClick()
                               End Sub)
                    End Sub
        ' A deposit of 500 followed by a cheque of 120,5 leaves 500 - 120.5 = 379.5, so type 0
        ' adds to the balance and type 2 subtracts.
        Mover(0, 500, "DEPOSITO INICIAL")
        Mover(2, 120.5, "PAGO CON CHEQUE")
        Assert.Equal(379.5, CDbl(TestDb.Scalar("select btotal from banco where bid=@p0", idbanco)))
        ' Columns 1 and 4 of db2 give each movement's concept and its sign, in the order they were
        ' registered.
        Assert.Equal({"DEPOSITO INICIAL|+", "PAGO CON CHEQUE|-"}, Ui.Run(Function() b.db2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & "|" & CStr(r.Cells(4).Value)).ToArray()))
        ' The cheque file is named after the month and year of Main's LblFecaja date: CHK, the
        ' two-digit month, a dash and the year, with extension .cqs.
        Dim fecha = CDate(Ui.Run(Function() Ui.F.Main.LblFecaja.Text))
        Dim cheques = File.ReadAllLines(Carpeta("Servicios/CHK" & Format(fecha.Month, "00") & "-" & fecha.Year & ".cqs"))
        ' The cheque line carries reference, bank name and amount separated by tabs, with the
        ' amount written with a comma decimal.
        Assert.Contains(cheques, Function(l) l.Contains("R2" & vbTab & "BANCO DE PRUEBA" & vbTab & "120,5"))
        Ui.Run(Sub() b.Close())
    End Sub

    <Fact>
    Public Sub UsuarioCreadoPasaLaClave()
        Programa.Iniciar()
        ' Both test users are removed first, so the duplicate-password check starts from a known
        ' state.
        TestDb.Exec("delete from usuarios where usuario in ('operador-mw','otro-mw')")
        Dim u = Abrir(Of usuariosf)(Function() Ui.F.Main.UsuariosToolStripMenuItem)
        Dim Crear = Sub(nombre As String, claveNueva As String)
                        Ui.Run(Sub()
                                   u.btnnuevo.PerformClick()
                                   u.txtusuario.Text = nombre
                                   u.txtclave.Text = claveNueva : u.txtclave2.Text = claveNueva
                                   ' The level is chosen by its exact text; logsg then stores the
                                   ' number 19.
                                   u.cmbnivel.SelectedIndex = u.cmbnivel.FindStringExact("19 - Operador")
                                   u.btnguardar.PerformClick()
                               End Sub)
                    End Sub
        Crear("operador-mw", "clave-operador-mw")
        ' The query matches only if the password is stored as the SHA2-256 hash of the clear text
        ' typed.
        Assert.Equal("19", CStr(TestDb.Scalar("select logsg from usuarios where usuario='operador-mw' and password=SHA2('clave-operador-mw',256)")))
        ' A second user cannot take the same password (the dialog tells users apart by it).
        Crear("otro-mw", "clave-operador-mw")
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from usuarios where usuario='otro-mw'")))
        Ui.Run(Sub() u.Close())
        ' The login sets the global Quien_es and UsuarioEnMemoriaTemporal, so both are saved here
        ' and restored in Finally.
        Dim quien = M.Quien_es, usuario = M.UsuarioEnMemoriaTemporal
        Try
            Ui.ResponderClave("clave-operador-mw")
            ' With the new user's password queued, the Password dialog closes with OK.
            Assert.Equal(DialogResult.OK, Ui.Run(Function() Ui.F.Password.ShowDialog()))
            ' After login, Quien_es holds the level '19' followed by 200 '1' characters, and the
            ' user name is kept in UsuarioEnMemoriaTemporal.
            Assert.Equal("19" & StrDup(200, "1"), M.Quien_es)
            Assert.Equal("operador-mw", M.UsuarioEnMemoriaTemporal)
        Finally
            M.Quien_es = quien
            M.UsuarioEnMemoriaTemporal = usuario
        End Try
    End Sub

    <Fact>
    Public Sub ComprobantesDeRetencionEnPDF()
        Programa.Iniciar()
        Dim iva = M.Iva1
        Try
            M.Iva1 = 16
            ' The supplier gets 75 as its retention percentage.
            Dim idprov = Proveedor("J-36666666-6", "TRANSPORTE ESCOLAR", 75)
            Dim g = Abrir(Of Gastos)(Function() Ui.F.Main.mnugastos, False)
            ' Credit expense with base 1000 at 16 %: IVA 160 and exempt 10, so 1010 is the amount
            ' without tax.
            Dim gref = Gastar(g, idprov, "T-77", 1000, True)
            Ui.Run(Sub() g.Close())
            ' Shows a voucher window as an MDI child of Main, lists it and selects the expense by
            ' gref, then emits with the given percentage and concept 'FLETES'. It returns column 0
            ' of db2's last row, the voucher just issued.
            Dim Emitir = Function(ventana As RetencionEmitida, porcentaje As Double) As String
                             Return Ui.Run(Function()
                                               ventana.MdiParent = Ui.F.Main
                                               ventana.Show()
                                               ventana.Listar()
                                               ventana.db1.CurrentCell = ventana.db1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(gref)).Cells(1)
                                               ventana.txtporcentaje.Text = porcentaje
                                               ventana.txtconcepto.Text = "FLETES"
                                               ventana.btnemitir.PerformClick()
                                               Return CStr(ventana.db2.Item(0, ventana.db2.Rows.Count - 1).Value)
                                           End Function)
                         End Function
            ' IVA: 75 % of the 160 of tax.
            Dim civa = Emitir(Ui.Run(Function() Ui.F.RetencionesIVA), 75)
            ' 75 % of the IVA of 160 is 120, stored in pivva under the expense reference (piempty)
            ' and the voucher number (piname).
            Assert.Equal(120.0, CDbl(TestDb.Scalar("select pimonto from pivva where piempty=@p0 and piname=@p1", gref, civa)))
            ' The same 120 appears as lbreten on the book line and counts as paid on the supplier
            ' debt.
            Assert.Equal({120.0, 120.0}, {CDbl(TestDb.Scalar("select lbreten from lbcompras where lbref=@p0 and lrete1=@p1", CStr(gref), civa)),
                                        CDbl(TestDb.Scalar("select ltotalpagado from deudasupplierlist where lidreferencia=@p0 and lidcliente=@p1", gref, idprov))})
            ' ISLR 2 % and municipal 1 % on the 1010 without tax.
            Dim cislr = Emitir(Ui.Run(Function() Ui.F.RetencionesISLR), 2)
            Dim cmcp = Emitir(Ui.Run(Function() Ui.F.RetMcpalEmite), 1)
            Assert.Equal({20.2, 10.1}, {CDbl(TestDb.Scalar("select pemonto from peislr where pename=@p0", cislr)), CDbl(TestDb.Scalar("select pemonto from retmcpal where pename=@p0", cmcp))})
            ' Each voucher's PDF is named by its kind followed by its number, under Retenciones.
            For Each pdf In {"IVA" & civa, "ISLR" & cislr, "MCPAL" & cmcp}
                Assert.Equal("%PDF", File.ReadAllText(Carpeta("Retenciones/" & pdf & ".pdf")).Substring(0, 4))
            Next
            ' The IVA relation file sits under RutaMain's Update folder, not the institution
            ' folder, and is named RETIVA plus the first six characters of the voucher number.
            Dim relacion = M.RutaMain.ToString.Replace("\", "/") & "Update/RETIVA" & civa.Substring(0, 6) & ".sls"
            ' The voucher appears in the relation file on a line starting 'Sin Procesar', a tab
            ' and its number.
            Assert.Contains(File.ReadAllLines(relacion), Function(l) l.StartsWith("Sin Procesar" & vbTab & civa))
            ' Once vouchers exist, ModMain reports the reference as having linked withholdings.
            Assert.True(M.VerificarSiHayRetencionesVinculadosaReferencia(gref))
            ' Annulled: the voucher is 'ANULADO' and the withheld amount goes back to the debt.
            Ui.Run(Sub()
                       Dim v = Ui.F.RetencionesIVA
                       ' The IVA voucher is selected in db2 by its number in column 0 before
                       ' annulling.
                       v.db2.CurrentCell = v.db2.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = civa).Cells(0)
                       v.btnanular.PerformClick()
                   End Sub)
            ' After annulling, piname holds 'ANULADO' instead of the number, so the row is looked
            ' up by gref.
            Assert.Equal("ANULADO", TestDb.Scalar("select piname from pivva where piempty=@p0", gref))
            ' Paid went from 120 + 20.2 + 10.1 = 150.3 back to 30.3 after the 120 was returned;
            ' precision 6 absorbs floating-point error in these sums.
            Assert.Equal(30.3, CDbl(TestDb.Scalar("select ltotalpagado from deudasupplierlist where lidreferencia=@p0 and lidcliente=@p1", gref, idprov)), 6)
            Ui.Run(Sub()
                       Ui.F.RetencionesIVA.Close()
                       Ui.F.RetencionesISLR.Close()
                       Ui.F.RetMcpalEmite.Close()
                   End Sub)
        Finally
            M.Iva1 = iva
        End Try
    End Sub

    <Fact>
    Public Sub SmsMasivoEnviadoALaPasarela()
        Programa.Iniciar()
        ' A free local port is taken so that the gateway and the window agree on it.
        Dim puerto = PuertoLibre()
        ' The gateway writes received messages to a temp file named after the port, so each run
        ' gets its own file.
        Dim bandeja = Path.Combine(Path.GetTempPath(), "sms-mw-" & puerto & ".txt")
        ' The gateway gets the port, the expected user and password, and the inbox path. The
        ' password holds '&', '+' and '=', characters that carry meaning in query strings and form
        ' bodies.
        Using gw = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(TestDb.ProgramFolder, "SmsGateway.exe") & """ " & puerto & " escuela c&l+a=ve """ & bandeja & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Try
                ' The first line the gateway prints is read before any send, so the window only
                ' talks to it once it has started.
                gw.StandardOutput.ReadLine()
                Dim s = Ui.Run(Function()
                                   Dim f = Ui.F.SmsProfile
                                   f.MdiParent = Ui.F.Main
                                   f.Show()
                                   Return f
                               End Function)
                Ui.Run(Sub()
                           s.txtusuario.Text = "escuela"
                           s.txtclave.Text = "c&l+a=ve"
                           s.txturl.Text = "http://127.0.0.1:" & puerto & "/sms/"
                           ' The service settings are saved before sending, and they are checked
                           ' again after the window is reopened.
                           s.btnguardarconf.PerformClick()
                           s.txtnumeros.Text = "04141234567" & vbCrLf & "04247654321"
                           s.txtmensaje.Text = "Reunión de representantes el lunes"
                           s.btnenviar.PerformClick()
                       End Sub)
                Dim enviados = File.ReadAllLines(bandeja)
                ' Each inbox line is tab-separated, with the number in field 1 and the text in
                ' field 2; one line per number, in the order typed.
                Assert.Equal({"04141234567", "04247654321"}, enviados.Select(Function(x) x.Split(vbTab(0))(1)).ToArray())
                ' The text goes without accents (ReemP).
                Assert.Equal("Reunion de representantes el lunes", enviados(0).Split(vbTab(0))(2))
                ' With a wrong password the gateway refuses and the history says so.
                Ui.Run(Sub()
                           s.txtclave.Text = "otra"
                           s.txtnumeros.Text = "04140000000"
                           s.btnenviar.PerformClick()
                       End Sub)
                ' The refused send adds nothing to the inbox, which still has the 2 earlier lines.
                Assert.Equal(2, File.ReadAllLines(bandeja).Length)
                ' Column 3 of the history grid keeps a status per number: two sent, then the
                ' refused one.
                Assert.Equal({"Enviado", "Enviado", "No enviado"}, Ui.Run(Function() s.db1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray()))
                ' The service data and the history are there when the window opens again.
                Ui.Run(Sub() s.Close())
                Dim s2 = Ui.Run(Function()
                                    Dim f = Ui.F.SmsProfile
                                    f.MdiParent = Ui.F.Main
                                    f.Show()
                                    Return f
                                End Function)
                ' The reopened window shows the saved user and all 3 history rows, so both outlive
                ' closing the window.
                Assert.Equal({"escuela", "3"}, Ui.Run(Function() {s2.txtusuario.Text, CStr(s2.db1.Rows.Count)}))
                ' A number with its "+" reaches the gateway as typed.
                Ui.Run(Sub()
                           s2.txtnumeros.Text = "+584141112233"
                           s2.txtmensaje.Text = "Pago recibido"
                           s2.btnenviar.PerformClick()
                       End Sub)
                ' The last inbox line is the newest message, and its number keeps the leading '+'.
                Assert.Equal("+584141112233", File.ReadAllLines(bandeja).Last().Split(vbTab(0))(1))
                Ui.Run(Sub() s2.Close())
            Finally
                ' The gateway is killed whatever the assertions do; Using then disposes the
                ' Process object.
                gw.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CuentasPorCobrarYPorPagar()
        Programa.Iniciar()
        ' A credit client is inserted directly, and max(cid) for its rif gives the new id.
        TestDb.Exec("insert into clientes(crif,cnombre) values('V-37777777','CLIENTE A CREDITO')")
        Dim idcl = CInt(TestDb.Scalar("select max(cid) from clientes where crif='V-37777777'"))
        Ui.Run(Sub()
                   ' Each document is created with a total and an amount paid. FCT-7001 with 300
                   ' and 100 leaves 200 open, while FCT-7002 with 50 and 50 leaves nothing.
                   M.Inst_CrearEditarDeudaClientexDocs(0, 0, idcl, 0, 0, "FCT-7001", "31/12/2019", "15/01/2020", 0, 300, 100, 0, 0, 0, "", 0, "", 0, "")
                   M.Inst_CrearEditarDeudaClientexDocs(0, 0, idcl, 0, 0, "FCT-7002", "31/12/2019", "15/01/2020", 0, 50, 50, 0, 0, 0, "", 0, "", 0, "")
               End Sub)
        ' A document number ending in a backslash is stored as given.
        Assert.True(Ui.Run(Function() M.Inst_CrearEditarDeudaClientexDocs(0, 0, idcl, 0, 0, "FCT-7003\", "31/12/2019", "15/01/2020", 0, 50, 50, 0, 0, 0, "", 0, "", 0, "")))
        ' The document number is passed as a parameter, so the trailing backslash is compared
        ' exactly.
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from deudacustomerlist where ldocnumber=@p0", "FCT-7003\")))
        Dim c = Abrir(Of Cuenta)(Function() Ui.F.Main.CToolStripMenuItem)
        Dim filas = Ui.Run(Function() c.db1.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(1).Value) = CStr(idcl)).Select(Function(r) CStr(r.Cells(2).Value) & "|" & CStr(r.Cells(3).Value) & "|" & CStr(r.Cells(8).Value)).ToArray())
        ' Only FCT-7001 is listed for this client, with 300 - 100 = 200 in column 8; the settled
        ' FCT-7002 does not appear.
        Assert.Equal({"CLIENTE A CREDITO|FCT-7001|" & M.My_Formati(200, M.DecTot, 1)}, filas)
        Assert.Equal("Cuentas por cobrar a clientes", Ui.Run(Function() c.Text))
        ' The suppliers' book shows deudasupplierlist.
        Dim idprov = Proveedor("J-38888888-8", "PROVEEDOR CON DEUDA")
        ' An 80 debt for document P-1 is added to the supplier before the payables view is opened.
        Ui.Run(Sub() M.Inst_CrearEditarDeudaSupplierxDocs(0, 0, idprov, 9901, 0, "P-1", "31/12/2019", "", 0, 80, 0, 0, 0, 9901, "", 0, "", 0, ""))
        Ui.Run(Sub() c.Close())
        ' The same Cuenta form opens from a second menu item and shows suppliers; columns 2 and 3
        ' give name and document.
        Dim cp = Abrir(Of Cuenta)(Function() Ui.F.Main.PorPagarToolStripMenuItem1)
        Assert.Contains("PROVEEDOR CON DEUDA|P-1", Ui.Run(Function() cp.db1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value) & "|" & CStr(r.Cells(3).Value)).ToList()))
        Ui.Run(Sub() cp.Close())
    End Sub

    <Fact>
    Public Sub FondosDeCajaChicaYEquipos()
        Programa.Iniciar()
        Dim maximo = M.VMaxsaldo1
        Try
            ' The maximum fund is lowered to 100, so a fund of 150 is over it; the old value is
            ' restored in Finally.
            M.VMaxsaldo1 = 100
            Dim cc = Abrir(Of CajaChica)(Function() Ui.F.Main.CajaChicaValoresAcumuladosToolStripMenuItem)
            Ui.ResponderClave(Clave)
            Ui.Run(Sub()
                       cc.cmbusuario.Text = "caja-mw"
                       cc.txtfondo1.Text = "150" : cc.txtfondo2.Text = "0" : cc.txtfondo3.Text = "0"
                       cc.btnguardar.PerformClick()
                   End Sub)
            Assert.Equal(150.0, CDbl(TestDb.Scalar("select nfondomov1 from fondocaja where nusuario='caja-mw'")))
            ' The row for 'caja-mw' in db1 shows in column 4 that the fund is over the maximum.
            Assert.Equal("Excede el máximo permitido", Ui.Run(Function() CStr(cc.db1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "caja-mw").Cells(4).Value)))
            Ui.Run(Sub() cc.Close())
        Finally
            M.VMaxsaldo1 = maximo
        End Try
        Dim mb = Abrir(Of muebles)(Function() Ui.F.Main.mnuequiposymov)
        Ui.Run(Sub()
                   mb.txtdescripcion.Text = "Pizarra Acrilica"
                   ' Both costs are entered; zcostoreal keeps the real cost of 200, and the
                   ' description is stored upper-cased.
                   mb.txtcosto.Text = "250" : mb.txtcostoreal.Text = "200"
                   mb.btnguardar.PerformClick()
                   mb.Close()
               End Sub)
        Assert.Equal(200.0, CDbl(TestDb.Scalar("select zcostoreal from fmoviliario where zdescribe='PIZARRA ACRILICA'")))
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Binding to port 0 makes the system choose a free port, which is read from the local
        ' endpoint.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, IPEndPoint).Port
        ' The listener is stopped before returning, so the port is free for the helper process to
        ' bind.
        l.Stop()
        Return puerto
    End Function

    <Fact>
    Public Sub CierreDeLoteEnFuncionesMerchant()
        Programa.Iniciar()
        Dim puerto = PuertoLibre()
        Dim vouchers = Path.Combine(Path.GetTempPath(), "vpos-mw-" & puerto)
        Dim conf = Path.Combine(TestDb.ProgramFolder, "clmalm1.dat")
        ' Writes the chosen port into clmalm1.dat in the program folder, after the leading
        ' character shown; Finally deletes the file again.
        File.WriteAllText(conf, "Ü" & puerto & vbLf)
        Using vp = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(TestDb.ProgramFolder, "VposServer.exe") & """ " & puerto & " """ & vouchers & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Try
                ' The first line the server prints is read before the window sends the batch
                ' close.
                vp.StandardOutput.ReadLine()
                Dim mo = Ui.Run(Function()
                                    Dim f = Ui.F.MerchantOtp
                                    f.Show()
                                    f.btncierre.PerformClick()
                                    Return f
                                End Function)
                Assert.StartsWith("Cierre de Lote: APROBADA", Ui.Run(Function() mo.txtrespuesta.Text))
                ' The approved close leaves cierre_1.txt in the server's voucher folder.
                Assert.True(File.Exists(Path.Combine(vouchers, "cierre_1.txt")))
                ' Asking for the last close afterwards also answers approved, now under the
                ' 'Último Cierre' heading.
                Ui.Run(Sub() mo.btnultimocierre.PerformClick())
                Assert.StartsWith("Último Cierre: APROBADA", Ui.Run(Function() mo.txtrespuesta.Text))
                Ui.Run(Sub() mo.Close())
            Finally
                vp.Kill()
                File.Delete(conf)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MenusDeMainAbrenSusVentanas()
        Programa.Iniciar()
        ' Each case gives the menu item getter, the form type it must open, and whether to answer
        ' the password first.
        Dim casos As New List(Of Tuple(Of Func(Of ToolStripMenuItem), Type, Boolean)) From {
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.EmpleadosToolStripMenuItem1, GetType(Empleados), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.MnuInsumos, GetType(InsumosInv), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.mnuCososFijos, GetType(CostosFijos), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.CheckListDeDeberesFormalesToolStripMenuItem, GetType(CheckListDF), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.mnuRetIvaRecibe, GetType(RetenidoIVA), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.mnuRetISLRRecibe, GetType(RetenidoISLR), True),
            Tuple.Create(Of Func(Of ToolStripMenuItem), Type, Boolean)(Function() Ui.F.Main.ToolStripMenuItem1, GetType(RetMcpal), True)}
        For Each caso In casos
            If caso.Item3 Then Ui.ResponderClave(Clave)
            Ui.Run(Sub() caso.Item1.Invoke().PerformClick())
            ' Each window is found by its exact type and must be visible, and the assertion
            ' message names the type that failed.
            Assert.True(Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType() = caso.Item2 AndAlso f.Visible), 10), caso.Item2.Name)
            ' The window is closed before the next case, so at most one of these forms is open at
            ' a time.
            Ui.Run(Sub() Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType() = caso.Item2).Close())
        Next
        ' The fiscal audit window asks the user's password before its key: a wrong one opens nothing.
        Ui.ResponderClave("x")
        Ui.Run(Sub() Ui.F.Main.AuditoriaSeniatToolStripMenuItem.PerformClick())
        Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is AuditoriaFiscal AndAlso f.Visible))
    End Sub
End Class

Imports System.IO
Imports M = Colegios.ModMain

''' <summary>
''' Checkout (Pago), the payment media (MediosPagosAdd and the Tpay dialogs), invoicing to the
''' "Documento Virtual en PDF" model and the rows it leaves in ventas, docventas, ispagos and
''' deudacustomerlist; credit notes (Devolucion), receipts (PagoCtrlNew/EmiteRecibos), services.
''' Main's "Facturar Otros Conceptos" is behind Legaliza, which refuses in the running program: the
''' tests open Pago the way that menu does after its check.
''' </summary>
Public Class CheckoutTests
    Implements IDisposable

    ''' <summary>
    ''' After each test the program is left at Main even when the test failed half-way: a Pago still open
    ''' closes without its "already paid" questions (and their password), then every dialog closes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ui.Run executes this on the UI thread. PlugDoneExit is a non-public instance field, so
        ' it can only be reached through reflection. If the field were renamed, GetField would
        ' return Nothing and SetValue would throw, which would break the cleanup of every test.
        Ui.Run(Sub()
                   ' ToList takes a snapshot of the open Pago forms before the loop runs.
                   For Each pg In Application.OpenForms.OfType(Of Global.Colegios.Pago)().ToList()
                       pg.GetType().GetField("PlugDoneExit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(pg, True)
                   Next
               End Sub)
        ' This runs only after every open Pago has its flag set, so closing them raises none of
        ' the prompts that would leave a modal dialog waiting.
        Ui.CerrarDialogos()
    End Sub

#Region "Ayudas"
    ''' <summary>Runs the action later on the UI thread, so a modal dialog it opens does not block the test.</summary>
    Private Shared Sub Post(action As Action)
        ' BeginInvoke queues the action on Main's message loop and returns at once. The test
        ' thread goes on while a ShowDialog started by the action runs its own modal loop, so its
        ' results have to be polled with WaitFor or Esperar.
        Ui.Run(Sub() Ui.F.Main.BeginInvoke(New MethodInvoker(Sub() action())))
    End Sub

    ''' <summary>
    ''' Waits until no open form of type T is left.
    ''' </summary>
    Private Shared Sub EsperarCierre(Of T As Form)()
        ' The limit of 90 is passed to Ui.WaitFor. On timeout, the exception carries the messages
        ' Ui collected, so a form kept open by a message box shows the reason in the test output.
        If Not Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of T).Any(), 90) Then
            Throw New Exception(GetType(T).Name & " no se cerró: " & Ui.Mensajes())
        End If
        ' Lets the closed dialog finish unwinding its modal loop before the next step.
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>The program started, this station set to invoice to PDF, payment media and services defined.</summary>
    Private Shared Sub Preparar()
        ' The program has to be running before its station file and module settings are touched
        ' below.
        Programa.Iniciar()
        Ui.Run(Sub()
                   ' Station settings as setup writes them (Data\<equipo>_con.ini): invoicing allowed,
                   ' model "Documento Virtual en PDF", receipts on letter paper.
                   ' Only those three lines change; the rest of the file stays as other tests left it.
                   Dim archivo = M.RutaMain.ToString & M.EmpFolder & "Data/" & M.YoSoy & "_con.ini"
                   ' There are 66 filler entries, used when the file is missing or shorter than 66
                   ' lines.
                   Dim lineas = Enumerable.Repeat("Ü", 66).ToArray()
                   If File.Exists(archivo) Then File.ReadAllLines(archivo).Take(66).ToArray().CopyTo(lineas, 0)
                   ' The array is zero-based, so indexes 1, 16 and 41 are the file's 2nd, 17th and
                   ' 42nd lines.
                   lineas(1) = "Ü1"
                   lineas(16) = "ÜDocumento Virtual en PDF"
                   lineas(41) = "ÜCarta I"
                   ' CreateDirectory does nothing when the folder already exists. On a fresh data
                   ' folder it is needed, or WriteAllLines would fail.
                   Directory.CreateDirectory(Path.GetDirectoryName(archivo))
                   File.WriteAllLines(archivo, lineas)
                   ' Runs after the write, so whatever it reads from the station file includes the
                   ' three lines just set.
                   M.Conf_Local_OPEN()
                   ' A ceiling of 10 is what DescuentoHastaElMaximoPermitido relies on: its 15 %
                   ' is refused and its 10 % is accepted.
                   M.max_des = 10
                   M.MdescU = False
               End Sub)
        ' "replace into" on fixed ids 61 and 62 keeps exactly one row for each medium across runs.
        ' The tests pick media by name in MediosPagosAdd, and mptipo 4 is the stipopago that
        ' MediosMixtosEfectivoYTransferencia expects for the transfer.
        TestDb.Exec("replace into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda,mpvisible,mpemiteorecibe,mpposicion) values(61,'Efectivo',1,0,0,0,1),(62,'Transferencia',4,0,0,0,2)")
        ' Deleting before inserting keeps the two codes unique, so each run starts from the same
        ' prices whatever a previous run changed.
        TestDb.Exec("delete from servicios where scode in ('CKMAT1','CKUNI1')")
        ' Sale prices are 100 and 150 with siva 0. The tests' expected totals carry no tax: two
        ' CKMAT1 give 200, and one CKUNI1 gives 150.
        TestDb.Exec("insert into servicios(scode,sdescribe,scosto,sventa1,siva) values('CKMAT1','MATERIAL DIDACTICO',50,100,0),('CKUNI1','UNIFORME',80,150,0)")
        ' The client is inserted only once. Later tests find it by this RIF, written with or
        ' without its separators.
        If CInt(TestDb.Scalar("select count(*) from clientes where crif='J-30000001-0'")) = 0 Then
            TestDb.Exec("insert into clientes(crif,cnombre,cdireccion,ctelefono,ccorreo) values('J-30000001-0','COMERCIAL LOS ANDES','AV. PRINCIPAL','0212-5550000','andes@correo.com')")
        End If
    End Sub

    ''' <summary>Main > Procesos > Facturar Otros Conceptos after Legaliza: Pago opened for other concepts.</summary>
    Private Shared Function AbrirOtrosConceptos() As Global.Colegios.Pago
        ' All the setup sits inside the posted action because ShowDialog blocks the UI call until
        ' Pago closes. The fields are reset so that nothing from an earlier order leaks into this
        ' one.
        Post(Sub()
                 Dim p = Ui.F.Pago
                 p.LblFinal.Text = 0
                 p.lblavisa.Text = "Otros Conceptos"
                 p.lblaquienfacturo.Text = 0
                 p.TxtRif.Text = ""
                 p.TxtSearch.Text = ""
                 p.LblIDalumno.Text = 0
                 p.lblgrado.Text = ""
                 p.lblseccion.Text = ""
                 p.LBLNAME.Text = ""
                 p.ShowDialog()
             End Sub)
        ' Returns the Pago once it is open, so the test can drive it while its modal loop runs.
        Return Inscripciones.Esperar(Of Global.Colegios.Pago)()
    End Function

    ''' <summary>Adds a service through Listados (the "Agregar Concepto" button).</summary>
    Private Shared Sub AgregarConcepto(p As Global.Colegios.Pago, codigo As String, cantidad As Decimal)
        ' The click is posted because "Agregar Concepto" opens Listados modally.
        Post(Sub() p.TlAddOtros.PerformClick())
        Dim l = Inscripciones.Esperar(Of Global.Colegios.Listados)()
        Ui.Run(Sub()
                   ' Selects the row whose first column equals the code. If several rows match,
                   ' the last one stays current. If none matches, the current cell does not move,
                   ' and whatever row was current is the one added.
                   For i = 0 To l.Db1.RowCount - 1
                       If CStr(l.Db1(0, i).Value) = codigo Then l.Db1.CurrentCell = l.Db1(0, i)
                   Next
                   ' The quantity is set before the selection is confirmed.
                   l.nucant.Value = cantidad
               End Sub)
        ' Confirming closes Listados, and Pago adds the line. EsperarCierre then waits for that
        ' close before the test goes on.
        Post(Sub() l.btnseleccionar.PerformClick())
        EsperarCierre(Of Global.Colegios.Listados)()
    End Sub

    Private Shared Sub ClienteDeContado(p As Global.Colegios.Pago)
        ' The name and RIF are written straight into Pago's labels, so no client lookup runs.
        Ui.Run(Sub()
                   p.LblNcliente.Text = "CLIENTE DE CONTADO"
                   p.TxtRif.Text = "V12345678"
               End Sub)
    End Sub

    ''' <summary>"Agregar Pago": picks the medium by name in MediosPagosAdd and enters the amount in its dialog.</summary>
    Private Shared Sub Pagar(p As Global.Colegios.Pago, medio As String, monto As Double, Optional referencia As String = "")
        ' Button7 is the "Agregar Pago" button. Its handler opens MediosPagosAdd modally, so it is
        ' posted and RegistrarMedio takes over.
        Post(Sub() p.Button7.PerformClick())
        RegistrarMedio(medio, monto, referencia)
    End Sub

    ''' <summary>
    ''' Shared by "Agregar Pago", the change button and PagoCtrlNew: each opens MediosPagosAdd and
    ''' then waits for it to close.
    ''' </summary>
    Private Shared Sub RegistrarMedio(medio As String, monto As Double, referencia As String)
        Dim mp = Inscripciones.Esperar(Of Global.Colegios.MediosPagosAdd)()
        ' The list fills in Load, after any message about the available credit balance.
        If Not Ui.WaitFor(Function() mp.Db1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(1).Value) = medio), 30) Then
            ' The exception includes the collected messages, for instance a credit-balance notice
            ' that held up Load.
            Throw New Exception("MediosPagosAdd no lista " & medio & ": " & Ui.Mensajes())
        End If
        Ui.Run(Sub()
                   ' The medium is matched by name in column 1. If several rows have the same
                   ' name, the last one is selected.
                   For i = 0 To mp.Db1.RowCount - 1
                       If CStr(mp.Db1(1, i).Value) = medio Then mp.Db1.CurrentCell = mp.Db1(1, i)
                   Next
               End Sub)
        ' Selecc opens the medium's own Tpay_ dialog modally, so it is posted.
        Post(Sub() mp.Selecc())
        ' The dialog's type depends on the medium, so it is found by the "Tpay_" prefix of its
        ' type name and by being visible.
        If Not Ui.WaitFor(Function() Application.OpenForms.OfType(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_")), 60) Then
            Throw New Exception("No se abrió el diálogo del medio: " & Ui.Mensajes())
        End If
        Ui.Run(Sub()
                   Dim d = Application.OpenForms.OfType(Of Form).First(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("Tpay_"))
                   ' Controls.Find with True searches nested containers. Index 0 throws if the
                   ' dialog has no txtmonto.
                   Dim tm = CType(d.Controls.Find("txtmonto", True)(0), TextBox)
                   ' The amount is formatted with DecTot decimals through My_Formati, so the text
                   ' takes the same form the program gives to amounts.
                   tm.Text = M.My_Formati(monto, M.DecTot, 0)
                   Dim tr = d.Controls.Find("txtref", True)
                   ' The reference is written only when the dialog has a txtref box and a
                   ' reference was given. Media without one ignore the argument.
                   If tr.Length > 0 And referencia <> "" Then tr(0).Text = referencia
                   ' The accept click is queued on the dialog rather than run here. Ui.Run then
                   ' returns before the click handler, which may show a message or close the
                   ' dialogs.
                   d.BeginInvoke(New MethodInvoker(Sub() CType(d.Controls.Find("btnaceptar", True)(0), Button).PerformClick()))
               End Sub)
        ' The payment counts as registered once MediosPagosAdd has closed, not just the Tpay_
        ' dialog.
        EsperarCierre(Of Global.Colegios.MediosPagosAdd)()
    End Sub

    Private Shared Function Pedido(p As Global.Colegios.Pago) As Integer
        ' The order number lives in LblPedidoE's Tag. Callers read it before Facturar, because
        ' Pago is closed afterwards.
        Return Ui.Run(Function() CInt(Val(p.LblPedidoE.Tag)))
    End Function

    Private Shared Function Num(p As Global.Colegios.Pago, f As Func(Of Global.Colegios.Pago, Label)) As Double
        ' CDbl parses the label text under the current culture, so the labels must hold text it
        ' can convert.
        Return Ui.Run(Function() CDbl(f(p).Text))
    End Function

    Private Shared Sub Facturar(p As Global.Colegios.Pago)
        ' Posted because invoicing may show messages. It finishes when Pago closes; if invoicing
        ' is refused, Pago stays open and EsperarCierre throws with the messages.
        Post(Sub() p.BtnFacturar.PerformClick())
        EsperarCierre(Of Global.Colegios.Pago)()
    End Sub

    Private Shared Function Pdf(numero As String, Optional prefijo As String = "FCT") As String
        ' Builds the PDF path: Pdf("123", "NCD") gives DataFolder\Base1\Clientes\NCD123.pdf.
        Return Path.Combine(TestDb.DataFolder, "Base1", "Clientes", prefijo & numero & ".pdf")
    End Function

    ''' <summary>The checkout grid with one exempt line: quantity, code D1, UNIFORME, unit price and line total.</summary>
    Private Shared Function UnRenglon(cantidad As Integer, precio As Double) As DataGridView
        ' With AllowUserToAddRows off, RowCount counts only real lines and there is no blank
        ' new-row for the code to read.
        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        ' Creates 22 columns, indexes 0 to 21, so code can read or write column 16 (the line
        ' discount) and column 21 (the third-party mark) on this grid.
        For c = 0 To 21 : g.Columns.Add("c" & c, "") : Next
        ' Fills columns 0 to 5; the rest stay empty. For UnRenglon(2, 100), the line total in
        ' column 4 is 200.
        g.Rows.Add(cantidad, "D1", "UNIFORME", precio, cantidad * precio, "EXENTO")
        Return g
    End Function

    ''' <summary>
    ''' A new credit note (metodo NCDMake) or debit note (NDBMake) of one line, due on 15/01/2031, against
    ''' invoice F-77 of 20/12/2030, saved as PDF.
    ''' </summary>
    Private Shared Function NotaPdf(metodo As String) As Boolean
        Return Ui.Run(Function()
                          Dim g = UnRenglon(1, 10)
                          ' CallByName lets one helper drive NCDMake and NDBMake with the same
                          ' positional arguments. "F-77" and "20/12/2030" name the affected
                          ' invoice, and "15/01/2031" is the note's own due date. The result is
                          ' converted to Boolean for the asserts.
                          Return CBool(CallByName(New Global.Colegios.Facturacion, metodo, CallType.Method, "0", "Documento Virtual en PDF", "", "", "", g, 10, 10, 0, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "", "", "", "", "", "", "01/01/2031", "15/01/2031",
                                 "", "", "", New Double(12) {}, New String(12) {}, 10, "", 1, New Double(4) {}, New Double(2) {}, New Double(4) {}, New Double(2) {}, M.Mone.ToString, 1, 0, 0, "", "F-77", "20/12/2030", "DEVOLUCION", "", 0, "", False))
                      End Function)
    End Function

    ''' <summary>
    ''' A new credit note (metodo NCDMake) or debit note (NDBMake) of one line against invoice F-77 of
    ''' 20/12/2030 on the "Ticket Extendido SF 40 Car" model (no printer here: it fails at Print, its
    ''' fields set), its ticket page drawn on a bitmap.
    ''' </summary>
    Private Shared Function TicketDeNota(fechaVence As String, Optional metodo As String = "NCDMake") As Drawing.Bitmap
        Return Ui.Run(Function()
                          Dim g = UnRenglon(1, 10)
                          Dim f As New Global.Colegios.Facturacion
                          ' The return value is ignored because the call fails when it tries to
                          ' print. The fields it set on f remain for the page handler below.
                          CallByName(f, metodo, CallType.Method, "0", "Ticket Extendido SF 40 Car", "", "", "", g, 10, 10, 0, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "", "", "", "", "", "", "01/01/2031", fechaVence,
                                    "", "", "", New Double(12) {}, New String(12) {}, 10, "", 1, New Double(4) {}, New Double(2) {}, New Double(4) {}, New Double(2) {}, M.Mone.ToString, 1, 0, 0, "", "F-77", "20/12/2030", "DEVOLUCION", "", 0, "", False)
                          ' The bitmap is 400 by 1400, cleared to white, so ink can be told apart
                          ' from background.
                          Dim b As New Drawing.Bitmap(400, 1400)
                          Using gr = Drawing.Graphics.FromImage(b)
                              gr.Clear(Drawing.Color.White)
                              ' Margin and page bounds both cover the whole bitmap, and no
                              ' PageSettings are passed.
                              Dim ev As New Drawing.Printing.PrintPageEventArgs(gr, New Drawing.Rectangle(0, 0, 400, 1400), New Drawing.Rectangle(0, 0, 400, 1400), Nothing)
                              ' FlegalTicketSF is a non-public page handler, so it is invoked
                              ' through reflection with a Nothing sender and the event args built
                              ' above.
                              GetType(Global.Colegios.Facturacion).GetMethod("FlegalTicketSF", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, ev})
                          End Using
                          ' Disposes the Plantillado instance reached through Ui.F, so the next
                          ' use starts from a new one.
                          Ui.F.Plantillado.Dispose()
                          Return b
                      End Function)
    End Function

    ''' <summary>The texts a PDF's first page draws, in order.</summary>
    Private Shared Function TextosPdf(archivo As String) As List(Of String)
        ' Reads the file with iTextSharp; only page 1 is examined.
        Dim r As New iTextSharp.text.pdf.PdfReader(archivo)
        ' GetPageContent(1) returns the page's raw content stream. The regex takes the literal
        ' operand of each "(text) Tj" operator; the lazy match stops at the first ")", so text
        ' with an escaped parenthesis, or text drawn with TJ arrays, is not returned whole.
        Dim textos = Text.RegularExpressions.Regex.Matches(Text.Encoding.Default.GetString(r.GetPageContent(1)), "\((.*?)\)\s*Tj").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToList()
        ' Closing the reader releases the file, so a Finally or a later test can delete or rewrite
        ' it.
        r.Close()
        Return textos
    End Function

    ''' <summary>A cash sale of other concepts, invoiced; returns the order number.</summary>
    Private Shared Function VentaFacturada(codigo As String, cantidad As Integer, monto As Double) As Integer
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, codigo, cantidad)
        ClienteDeContado(p)
        Pagar(p, "Efectivo", monto)
        ' Read before Facturar, because the label is gone once Pago closes.
        Dim ped = Pedido(p)
        Facturar(p)
        Return ped
    End Function
#End Region

    <Fact>
    Public Sub OtrosConceptosEnEfectivoAFacturaPDF()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 2)
        ' Two CKMAT1 at 100 each make 200.
        Assert.Equal(200.0, Num(p, Function(x) x.LblFinal))
        ClienteDeContado(p)
        Pagar(p, "Efectivo", 200)
        Assert.Equal(200.0, Num(p, Function(x) x.LblPagado))
        Dim ped = Pedido(p)
        Facturar(p)
        ' ftipo 'FCT' limits the query to the invoice, excluding any other document stored under
        ' the same order.
        Dim v = TestDb.Table("select * from ventas where fpedid=@p0 and ftipo='FCT'", ped)
        Assert.Equal(1, v.Rows.Count)
        Assert.Equal(200.0, CDbl(v.Rows(0)("ftotal")))
        Assert.Equal("CONTADO", v.Rows(0)("fcondicion"))
        Assert.Equal("V12345678", v.Rows(0)("fclienterif"))
        Dim lineas = TestDb.Table("select * from docventas where dv_idpedido=@p0", ped)
        Assert.Equal(1, lineas.Rows.Count)
        ' The line's code is stored with the "OTR" prefix before the service code.
        Assert.Equal("OTRCKMAT1", lineas.Rows(0)("dv_code"))
        Assert.Equal(2.0, CDbl(lineas.Rows(0)("dv_qty")))
        Dim pagos = TestDb.Table("select * from ispagos where sidped=@p0 and stipodoc=0", ped)
        Assert.Equal(1, pagos.Rows.Count)
        Assert.Equal(200.0, CDbl(pagos.Rows(0)("smontoa")))
        ' sstatuspayme 1 is the state of a payment tied to a finished invoice.
        ' NoFacturaSinPagoCompletoNiCredito expects 0 after leaving without invoicing.
        Assert.Equal(1, CInt(pagos.Rows(0)("sstatuspayme")))
        ' Ui.Mensajes is the failure message, so a missing PDF reports what the program showed.
        Assert.True(File.Exists(Pdf(CStr(v.Rows(0)("fnumero")))), Ui.Mensajes())
    End Sub

    <Fact>
    Public Sub MediosMixtosEfectivoYTransferencia()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKUNI1", 2)
        ClienteDeContado(p)
        Pagar(p, "Efectivo", 100)
        ' Two CKUNI1 make 300; after 100 in cash, 200 remains.
        Assert.Equal(200.0, Num(p, Function(x) x.LblFalta))
        Pagar(p, "Transferencia", 200, "TR-7781")
        Assert.Equal(300.0, Num(p, Function(x) x.LblPagado))
        ' Several media: the document carries the mixed-payment category.
        Assert.Equal(Ui.Run(Function() New Global.Colegios.Prod_listados().DevCategoriaMedioPagoSTR(11)), Ui.Run(Function() p.lblpgo.Text))
        Dim ped = Pedido(p)
        Facturar(p)
        ' Ordering by sidpayme puts the transfer, registered second, in row 1.
        Dim pagos = TestDb.Table("select * from ispagos where sidped=@p0 and stipodoc=0 order by sidpayme", ped)
        Assert.Equal(2, pagos.Rows.Count)
        Assert.Equal("TR-7781", pagos.Rows(1)("sref"))
        ' 4 is the mptipo that Preparar gave "Transferencia".
        Assert.Equal(4, CInt(pagos.Rows(1)("stipopago")))
        Assert.True(pagos.Rows.Cast(Of DataRow).All(Function(r) CInt(r("sstatuspayme")) = 1))
        Assert.Equal(300.0, CDbl(TestDb.Scalar("select ftotal from ventas where fpedid=@p0", ped)))
    End Sub

    <Fact>
    Public Sub NoFacturaSinPagoCompletoNiCredito()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 1)
        ClienteDeContado(p)
        Dim ped = Pedido(p)
        ' Ui.Reset clears collected messages, so the wait below can only match a message raised by
        ' this click.
        Ui.Reset()
        Post(Sub() p.BtnFacturar.PerformClick())
        Assert.True(Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains("ningún Pago"))), Ui.Mensajes())
        ' 40 against a total of 100 leaves the payment incomplete.
        Pagar(p, "Efectivo", 40)
        Ui.Reset()
        Post(Sub() p.BtnFacturar.PerformClick())
        Assert.True(Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains("Pago Incompleto"))), Ui.Mensajes())
        ' Neither refusal may have written a sale for the order.
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from ventas where fpedid=@p0", ped)))
        ' Leaving with a partial payment: the payment stays recorded but unlinked (sstatuspayme 0).
        Post(Sub() p.Button6.PerformClick())
        EsperarCierre(Of Global.Colegios.Pago)()
        ' Scalar takes the first row; this order has a single payment, the 40 in cash.
        Assert.Equal(0, CInt(TestDb.Scalar("select sstatuspayme from ispagos where sidped=@p0", ped)))
    End Sub

    <Fact>
    Public Sub VentaACreditoDejaDeudaDelCliente()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKUNI1", 1)
        ' Billed to a registered client, found by RIF without separators.
        Ui.Run(Sub()
                   ' These run directly in Ui.Run because they open no dialog. lblaquienfacturo 1
                   ' goes with the "Cliente" choice.
                   p.cmbfacturaA.Text = "Cliente"
                   p.lblaquienfacturo.Text = 1
                   ' The search text has no dashes, while the stored crif is "J-30000001-0", so
                   ' the lookup has to match across the separators.
                   p.TxtSearch.Text = "J300000010"
                   p.LocalizaA1()
               End Sub)
        Assert.Equal("COMERCIAL LOS ANDES", Ui.Run(Function() p.LblNcliente.Text))
        Dim idcl = Ui.Run(Function() CInt(Val(p.lblidcl.Text)))
        Assert.True(idcl > 0)
        ' Button4 opens SellToCredit modally.
        Post(Sub() p.Button4.PerformClick())
        Dim sc = Inscripciones.Esperar(Of Global.Colegios.SellToCredit)()
        ' The 30-day term option is chosen before accepting.
        Ui.Run(Sub() sc.rb30.Checked = True)
        Post(Sub() sc.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.SellToCredit)()
        Assert.Equal("CREDITO", Ui.Run(Function() p.lbltipodevenTa.Text))
        Dim ped = Pedido(p)
        Facturar(p)
        Dim v = TestDb.Table("select * from ventas where fpedid=@p0", ped)
        Assert.Equal("CREDITO", v.Rows(0)("fcondicion"))
        Dim deuda = TestDb.Table("select * from deudacustomerlist where lpedidodoc=@p0", ped)
        Assert.Equal(1, deuda.Rows.Count)
        Assert.Equal(idcl, CInt(deuda.Rows(0)("lidcliente")))
        ' One CKUNI1 leaves a debt of 150, the whole sale, since no payment was made.
        Assert.Equal(150.0, CDbl(deuda.Rows(0)("ltotaldeuda")))
        ' The debt row points to the invoice through its document number.
        Assert.Equal(CStr(v.Rows(0)("fnumero")), CStr(deuda.Rows(0)("ldocnumber")))
    End Sub

    <Fact>
    Public Sub DaVueltoDelEfectivo()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 1)
        ClienteDeContado(p)
        Pagar(p, "Efectivo", 150)
        ' Paying 150 against 100 enables the change button, and LblFalta shows the excess of 50.
        Assert.True(Ui.Run(Function() p.BtnVuelto.Enabled))
        Assert.Equal(50.0, Num(p, Function(x) x.LblFalta))
        Post(Sub() p.BtnVuelto.PerformClick())
        ' The change goes through the same medium dialog as a payment, this time for 50.
        RegistrarMedio("Efectivo", 50, "")
        ' 150 received minus 50 returned leaves 100 paid.
        Assert.Equal(100.0, Num(p, Function(x) x.LblPagado))
        Dim ped = Pedido(p)
        Facturar(p)
        Dim pagos = TestDb.Table("select smontoa,sdebehaber from ispagos where sidped=@p0 order by sidpayme", ped)
        Assert.Equal(2, pagos.Rows.Count)
        Assert.Equal(150.0, CDbl(pagos.Rows(0)("smontoa")))
        Assert.Equal(50.0, CDbl(pagos.Rows(1)("smontoa")))
        ' The change row is marked with sdebehaber 1, unlike the incoming payment.
        Assert.Equal(1, CInt(pagos.Rows(1)("sdebehaber")))
        Assert.Equal(100.0, CDbl(TestDb.Scalar("select ftotal from ventas where fpedid=@p0", ped)))
    End Sub

    <Fact>
    Public Sub ExcedenteQuedaComoSaldoAFavorDelCliente()
        Preparar()
        ' Zeroing the balance first makes the expected 30 absolute, whatever earlier runs left.
        TestDb.Exec("update clientes set ciafavor=0 where crif='J-30000001-0'")
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 1)
        Ui.Run(Sub()
                   p.cmbfacturaA.Text = "Cliente"
                   p.lblaquienfacturo.Text = 1
                   ' Here the RIF is given with separators, unlike
                   ' VentaACreditoDejaDeudaDelCliente.
                   p.TxtSearch.Text = "J-30000001-0"
                   p.LocalizaA1()
               End Sub)
        ' 130 against a total of 100 leaves an excess of 30.
        Pagar(p, "Efectivo", 130)
        Assert.True(Ui.Run(Function() p.BtnAfavorCliente.Enabled))
        Post(Sub() p.BtnAfavorCliente.PerformClick())
        Dim a = Inscripciones.Esperar(Of Global.Colegios.Tpay_asigSaldoFavor)()
        ' Accepting Tpay_asigSaldoFavor without changes assigns the whole excess.
        Post(Sub() a.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.Tpay_asigSaldoFavor)()
        ' The excess shows as a negative "Cambio Saldo a Favor" line, so the sale is paid exactly.
        Assert.Equal(100.0, Num(p, Function(x) x.LblPagado))
        Facturar(p)
        ' 130 paid minus the 100 sale leaves 30 on the client's balance.
        Assert.Equal(30.0, CDbl(TestDb.Scalar("select ciafavor from clientes where crif='J-30000001-0'")))
    End Sub

    <Fact>
    Public Sub DescuentoHastaElMaximoPermitido()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 2)
        ClienteDeContado(p)
        ' max_des is 10 %: 15 % is refused, 10 % applied.
        Post(Sub() p.BtnDescuento.PerformClick())
        ' FrmDesc is the discount dialog opened by BtnDescuento.
        Dim d = Inscripciones.Esperar(Of Global.Colegios.FrmDesc)()
        Ui.Reset()
        Ui.Run(Sub() d.txtporcent.Text = "15")
        Post(Sub() d.btnaceptar.PerformClick())
        ' The dialog refuses the percentage with a message and stays open, so the same dialog is
        ' used for the second try.
        Assert.True(Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains("supera el máximo"))), Ui.Mensajes())
        Ui.Run(Sub() d.txtporcent.Text = "10")
        Post(Sub() d.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.FrmDesc)()
        ' 200 less 10 % is 180, with a discount of 20.
        Assert.Equal(180.0, Num(p, Function(x) x.LblFinal))
        Assert.Equal(20.0, Num(p, Function(x) x.lbldesc1))
        Pagar(p, "Efectivo", 180)
        Dim ped = Pedido(p)
        Facturar(p)
        Dim v = TestDb.Table("select ftotal,fpdesc,fdescuento from ventas where fpedid=@p0", ped)
        Assert.Equal(180.0, CDbl(v.Rows(0)("ftotal")))
        ' fpdesc stores the percentage and fdescuento the amount.
        Assert.Equal(10.0, CDbl(v.Rows(0)("fpdesc")))
        Assert.Equal(20.0, CDbl(v.Rows(0)("fdescuento")))
    End Sub

    <Fact>
    Public Sub FacturaPorCuentaDeTerceros()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 1)
        ClienteDeContado(p)
        ' This menu item opens FctTercerosAdd modally, so it is posted.
        Post(Sub() p.FacturaciónATercerosImplementarToolStripMenuItem.PerformClick())
        Dim t = Inscripciones.Esperar(Of Global.Colegios.FctTercerosAdd)()
        Ui.Run(Sub()
                   t.txtrif.Text = "J-30000001-0"
                   ' The search runs directly; the next line reads the name it filled in.
                   t.btnbuscar.PerformClick()
               End Sub)
        Assert.Equal("COMERCIAL LOS ANDES", Ui.Run(Function() t.CmbNombre.Text))
        Post(Sub() t.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.FctTercerosAdd)()
        Assert.True(Ui.Run(Function() p.PnlTerceros.Visible))
        ' The existing line is now billed for the third party (column 21).
        Assert.Equal(1, Ui.Run(Function() CInt(Val(p.Db1(21, 0).Value))))
        ' The single CKMAT1 line of 100 is counted as third-party.
        Assert.Equal(100.0, Num(p, Function(x) x.lblTotalTerceros))
        Pagar(p, "Efectivo", 100)
        Dim ped = Pedido(p)
        Facturar(p)
        Dim v = TestDb.Table("select ftotalthirds,fexentot,idnamethirds from ventas where fpedid=@p0", ped)
        Assert.Equal(100.0, CDbl(v.Rows(0)("ftotalthirds")))
        ' With siva 0 the whole 100 is counted as exempt.
        Assert.Equal(100.0, CDbl(v.Rows(0)("fexentot")))
        ' idnamethirds links the sale to the third party with an id above zero.
        Assert.True(CInt(v.Rows(0)("idnamethirds")) > 0)
        ' The line itself carries the third-party mark.
        Assert.Equal(1.0, CDbl(TestDb.Scalar("select dv_thirds from docventas where dv_idpedido=@p0", ped)))
    End Sub

    <Fact>
    Public Sub FacturaMixtaPropiaYPorCuentaDeTerceros()
        Preparar()
        ' CKTER1 is recreated, so its price of 80 holds on every run.
        TestDb.Exec("delete from servicios where scode='CKTER1'")
        TestDb.Exec("insert into servicios(scode,sdescribe,scosto,sventa1,siva) values('CKTER1','TRANSPORTE',40,80,0)")
        Dim p = AbrirOtrosConceptos()
        ClienteDeContado(p)
        Post(Sub() p.FacturaciónATercerosImplementarToolStripMenuItem.PerformClick())
        Dim t = Inscripciones.Esperar(Of Global.Colegios.FctTercerosAdd)()
        Ui.Run(Sub()
                   t.txtrif.Text = "J-30000001-0"
                   t.btnbuscar.PerformClick()
               End Sub)
        ' The panel stays open after accepting, so the next line added belongs to the third party.
        Post(Sub() t.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.FctTercerosAdd)()
        ' The line added with the panel open is the third party's; after closing it, the next is the institution's.
        AgregarConcepto(p, "CKTER1", 1)
        Ui.Run(Sub() p.btncloseFctThirds.PerformClick())
        AgregarConcepto(p, "CKMAT1", 1)
        ' Only CKTER1's 80 is third-party.
        Assert.Equal(80.0, Num(p, Function(x) x.lblTotalTerceros))
        ' 80 for the third party plus 100 for the institution makes 180.
        Assert.Equal(180.0, Num(p, Function(x) x.LblFinal))
        Pagar(p, "Efectivo", 180)
        Dim ped = Pedido(p)
        Facturar(p)
        Dim v = TestDb.Table("select fnumero,ftotal,ftotalthirds from ventas where fpedid=@p0 and ftipo='FCT'", ped)
        Assert.Equal(180.0, CDbl(v.Rows(0)("ftotal")))
        Assert.Equal(80.0, CDbl(v.Rows(0)("ftotalthirds")))
        ' The texts the PDF page draws: the own total, the third party's and, after "TOTAL GENERAL", the grand total.
        Dim r As New iTextSharp.text.pdf.PdfReader(Pdf(CStr(v.Rows(0)("fnumero"))))
        ' The same extraction as TextosPdf.
        Dim textos = Text.RegularExpressions.Regex.Matches(Text.Encoding.Default.GetString(r.GetPageContent(1)), "\((.*?)\)\s*Tj").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToList()
        r.Close()
        Assert.Contains("Total 100,00", textos)
        Assert.Contains("Total por cuenta de Terceros 80,00", textos)
        ' Takes the text right after the "TOTAL GENERAL" label. If the label were missing,
        ' FindIndex would give -1 and the first text would be compared, so the assert fails rather
        ' than throwing.
        Assert.Equal("180,00", textos(textos.FindIndex(Function(x) x.StartsWith("TOTAL GENERAL")) + 1))
    End Sub

    <Fact>
    Public Sub PdfEnOtraMonedaConDescuentoEnLaLinea()
        Preparar()
        ' The invoice template with the line discount column on (line 52, option 50).
        Dim plantilla = Ui.Run(Function()
                                   ' Plantillado is prepared for the invoice model named in
                                   ' ImpFact.
                                   Dim f = Ui.F.Plantillado
                                   f.PreparaEntornoPlantilla("Factura", M.ImpFact.ToString)
                                   For r = 0 To f.db1.RowCount - 1
                                       ' Column 0 holds the row's code and column 2 its on/off
                                       ' value as text. The row with code 52 is switched on.
                                       If CInt(f.db1(0, r).Value) = 52 Then f.db1(2, r).Value = "1"
                                   Next
                                   ' GuardarPlantilla writes the template file and returns True on
                                   ' success.
                                   Assert.True(f.GuardarPlantilla())
                                   ' The file name is kept so that Finally can delete it, and
                                   ' later tests then print without the discount column.
                                   Dim a = f.lblarchivo.Text
                                   f.Dispose()
                                   Return a
                               End Function)
        Try
            ' Two units at 100 with 10 % off, printed in USD at a rate of 10: 9,00 each, 18,00 the line.
            Ui.Run(Sub()
                       Dim g = UnRenglon(2, 100)
                       ' Column 16 holds the line discount in percent.
                       g(16, 0).Value = 10
                       ' Passes a total of 180, currency "USD" and a rate of 10.
                       Assert.True(New Global.Colegios.dPdf().PDFDocFiscal(Pdf("DESC1"), "DESC1", "", 0, g, 180, 180, 0, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "01/01/2030", "01/01/2030", "", "", "",
                                   New Double(12) {}, New String(12) {}, 180, "", 1, New Double(4) {}, New Double(2) {}, New Double(4) {}, New Double(2) {}, "USD", 10, 0, 0, "", "", 0))
                   End Sub)
            Dim textos = TextosPdf(Pdf("DESC1"))
            ' Looks for the text after "10,00%   9,00": 2 × 100 less 10 % is 180, which at a rate
            ' of 10 gives 18,00.
            Assert.Equal("18,00", textos(textos.IndexOf("10,00%   9,00") + 1))
        Finally
            File.Delete(plantilla)
        End Try
    End Sub

    <Fact>
    Public Sub PdfConCantidadNoNumericaDevuelveFalsoSinArchivo()
        Preparar()
        ' CDbl of the quantity fails with the text block open.
        Assert.False(Ui.Run(Function()
                                Dim g = UnRenglon(1, 10)
                                ' A quantity of "X" cannot be converted to a number.
                                g(0, 0).Value = "X"
                                Return New Global.Colegios.dPdf().PDFDocFiscal(Pdf("MALA1"), "MALA1", "", 0, g, 10, 10, 0, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "01/01/2030", "01/01/2030", "", "", "",
                                       New Double(12) {}, New String(12) {}, 10, "", 1, New Double(4) {}, New Double(2) {}, New Double(4) {}, New Double(2) {}, M.Mone.ToString, 1, 0, 0, "", "", 0)
                            End Function))
        ' The failed call must not leave a file behind.
        Assert.False(File.Exists(Pdf("MALA1")))
    End Sub

    <Fact>
    Public Sub FacturaManualNoImprimeYGuardaSuNumero()
        Preparar()
        Dim p = AbrirOtrosConceptos()
        AgregarConcepto(p, "CKMAT1", 1)
        ClienteDeContado(p)
        Pagar(p, "Efectivo", 100)
        Dim ped = Pedido(p)
        ' "Facturado manualmente" opens fmanual modally.
        Post(Sub() p.FacturadoManualmenteToolStripMenuItem.PerformClick())
        Dim fm = Inscripciones.Esperar(Of Global.Colegios.fmanual)()
        Ui.Reset()
        ' The number typed here is stored as the sale's fnumero.
        Ui.Run(Sub() fm.txtnumero.Text = "M-00451")
        Post(Sub() fm.btnaceptar.PerformClick())
        ' The payment must be confirmed first.
        Assert.True(Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains("confirmar"))), Ui.Mensajes())
        ' chkmoney is the payment confirmation that the first try asked for.
        Ui.Run(Sub() fm.chkmoney.Checked = True)
        Post(Sub() fm.btnaceptar.PerformClick())
        ' Accepting with the confirmation finishes the sale and closes Pago.
        EsperarCierre(Of Global.Colegios.Pago)()
        Assert.Equal("M-00451", TestDb.Scalar("select fnumero from ventas where fpedid=@p0", ped))
        ' Nothing is printed, so no PDF exists under the manual number.
        Assert.False(File.Exists(Pdf("M-00451")))
    End Sub

    <Fact>
    Public Sub NoEliminaUnPagoCertificado()
        Preparar()
        ' A payment of the student's credit balance is certified (sinborrable).
        Dim cedula = CStr(31000000 + New Random().Next(999999))
        TestDb.Exec("insert into alumnos(anombre,arif,aafavor) values('ANA PEREZ',@p0,500)", "V-" & cedula)
        ' The highest aid is the row just inserted, as long as no other insert runs in between.
        Dim ida = CInt(TestDb.Scalar("select max(aid) from alumnos"))
        Dim p = AbrirOtrosConceptos()
        ' The student id is set before the concept is added.
        Ui.Run(Sub() p.LblIDalumno.Text = ida)
        AgregarConcepto(p, "CKMAT1", 1)
        Ui.Run(Sub()
                   p.cmbfacturaA.Text = "Alumno"
                   ' lblaquienfacturo 2 goes with the "Alumno" choice.
                   p.lblaquienfacturo.Text = 2
                   p.TxtSearch.Text = "V" & cedula
                   p.LocalizaA1()
               End Sub)
        ' The label shows the 500 of aafavor inserted above.
        Assert.Equal(500.0, Num(p, Function(x) x.lblSaldoDispo))
        Post(Sub() p.Button7.PerformClick())
        ' The medium is picked by the name that category 5 has.
        RegistrarMedio(Ui.Run(Function() New Global.Colegios.Prod_listados().DevCategoriaMedioPagoSTR(5)), 60, "")
        ' The balance is taken at once.
        Assert.Equal(440.0, CDbl(TestDb.Scalar("select aafavor from alumnos where aid=@p0", ida)))
        Ui.Reset()
        Ui.Run(Sub()
                   p.DbPagos.CurrentCell = p.DbPagos(1, 0)
                   ' Selects the first payment row, so the delete acts on the certified payment.
                   p.Selecc()
               End Sub)
        Post(Sub() p.Btndeletepay.PerformClick())
        Assert.True(Ui.WaitFor(Function() Ui.Messages.Any(Function(m) m.Contains("Certificado"))), Ui.Mensajes())
        ' The certified payment is still in the grid.
        Assert.Equal(1, Ui.Run(Function() p.DbPagos.RowCount))
        ' 60 from the balance plus 40 in cash covers the 100, so the sale can be invoiced and Pago
        ' closes.
        Pagar(p, "Efectivo", 40)
        Facturar(p)
    End Sub
    <Fact>
    Public Sub FacturaAgrupadaSeGuardaYSeReabre()
        ' Inscripciones.Preparar runs before this class's own setup.
        Inscripciones.Preparar()
        Preparar()
        Dim aid = Inscripciones.NuevoAlumno("ALUMNO GRUPO")
        Inscripciones.Inscrito(aid)
        Dim c = Inscripciones.AbrirDesdeAlumnos(aid)
        ' Clicks the month 9 button on the control opened from Alumnos.
        Ui.Run(Sub() Inscripciones.Mes(c, 9).PerformClick())
        ' ControlPagosPerid.FacturarAqui after Legaliza (refused in the running program).
        Post(Sub()
                 Dim p = Ui.F.Pago
                 ' Pago's total is taken from the control's total label.
                 p.LblFinal.Text = c.Lbltotf.Text
                 c.AddenCuenta(1)
                 p.lblavisa.Text = "Mensualidad"
                 p.LblIDalumno.Text = c.Lblidcl.Text
                 p.LBLNAME.Text = c.lblgalumno.Text.ToUpper
                 p.TlAgruparfct.Enabled = True
                 p.lblaquienfacturo.Text = 0
                 p.TxtRif.Text = c.lblrifaquienfacturo.Text
                 ' A new order number is drawn with AumentarNumbers('i'c), and the same value is
                 ' written to the control and to Pago's Tag, where Pedido reads it.
                 c.lblPedido.Text = M.AumentarNumbers("i"c)
                 p.LblPedidoE.Tag = c.lblPedido.Text
                 p.ShowDialog()
             End Sub)
        Dim pg = Inscripciones.Esperar(Of Global.Colegios.Pago)()
        ' Answers the password asked for when Pago opens with the group option.
        Inscripciones.ResponderClave()
        ' Grouping stores the pending invoice in a file and closes Pago.
        Post(Sub() pg.TlAgruparfct.PerformClick())
        EsperarCierre(Of Global.Colegios.Pago)()
        ' The group file lives under Cuentas and is named after this station.
        Dim archivo = Ui.Run(Function() M.RutaMain.ToString & M.EmpFolder & "Cuentas/Gshovagsrt" & M.YoSoy & ".shh")
        Assert.True(File.Exists(archivo), Ui.Mensajes())
        Ui.Run(Sub() c.Close())
        ' Main > Procesos > Abrir una factura agrupada: the group comes back into Pago and is invoiced.
        Inscripciones.ResponderClave()
        Post(Sub() Ui.F.Main.AbrirUnaFacturaAgrupadaToolStripMenuItem.PerformClick())
        Dim p2 = Inscripciones.Esperar(Of Global.Colegios.Pago)()
        Assert.Equal("¡Grupo de Facturas Abierto!", Ui.Run(Function() p2.lblgroupDone.Text))
        ' The reopened group totals 50, which is the value of month 9.
        Assert.Equal(50.0, Num(p2, Function(x) x.LblFinal))
        ClienteDeContado(p2)
        Pagar(p2, "Efectivo", 50)
        Dim ped = Pedido(p2)
        Facturar(p2)
        Assert.Equal(50.0, CDbl(TestDb.Scalar("select ftotal from ventas where fpedid=@p0", ped)))
        ' The student's m9 column shows the 50 paid once the group is invoiced.
        Assert.Equal(50.0, CDbl(Inscripciones.Fila(aid)("m9")))
        ' Invoicing the group removes its file.
        Assert.False(File.Exists(archivo))
    End Sub

    <Fact>
    Public Sub NotaDeCreditoDeUnaFacturaConLineaLibre()
        Preparar()
        ' Two uniforms at 150, 300 paid in cash.
        Dim ped = VentaFacturada("CKUNI1", 2, 300)
        Dim numero = CStr(TestDb.Scalar("select fnumero from ventas where fpedid=@p0 and ftipo='FCT'", ped))
        ' Main > Procesos > Devoluciones (Notas de Crédito): Seguro(24) and the password.
        Inscripciones.ResponderClave()
        Post(Sub() Ui.F.Main.mnudevolverventa.PerformClick())
        Dim d = Inscripciones.Esperar(Of Global.Colegios.Devolucion)()
        Ui.Run(Sub()
                   d.txtbuscar.Text = numero
                   d.btnbuscar.PerformClick()
                   For i = 0 To d.dbfacturas.RowCount - 1
                       ' Selects the invoice whose order number is in column 0.
                       If CInt(d.dbfacturas(0, i).Value) = ped Then d.dbfacturas.CurrentCell = d.dbfacturas(0, i)
                   Next
                   d.btnabrir.PerformClick()
                   d.dblineas.CurrentCell = d.dblineas(0, 0)
                   ' Returning 1 of the 2 units gives a note of 150.
                   d.nucant.Value = 1
                   d.btnagregar.PerformClick()
               End Sub)
        Assert.Equal(150.0, Ui.Run(Function() CDbl(d.lbltotalnota.Text)))
        ' A free line through NotaAjust.
        Post(Sub() d.btnlibre.PerformClick())
        Dim n = Inscripciones.Esperar(Of Global.Colegios.NotaAjust)()
        Ui.Run(Sub()
                   n.TextBox1.Text = "AJUSTE POR ATRASO"
                   n.cmbiva.Text = "EXENTO"
                   n.TXTCANT.Text = "1"
                   n.TXTPRECIO.Text = "10"
                   ' Button1 adds the free line: 1 × 10, exempt.
                   n.Button1.PerformClick()
               End Sub)
        ' Button4 closes NotaAjust, which is why it is posted and awaited.
        Post(Sub() n.Button4.PerformClick())
        EsperarCierre(Of Global.Colegios.NotaAjust)()
        ' 150 for the returned uniform plus 10 for the free line gives 160.
        Assert.Equal(160.0, Ui.Run(Function() CDbl(d.lbltotalnota.Text)))
        Ui.Run(Sub() d.txtmotivo.Text = "DEVOLUCION DE UNIFORME")
        ' The emit runs inside Ui.Run, so its message is already in Ui.Messages when the next line
        ' checks it.
        Ui.Run(Sub() d.btnemitir.PerformClick())
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Nota de Crédito") And m.Contains("satisfactoriamente"))
        ' fnafec holds the number of the invoice the note affects.
        Dim nc = TestDb.Table("select * from ventas where ftipo='NCD' and fnafec=@p0", numero)
        Assert.Equal(1, nc.Rows.Count)
        Assert.Equal(160.0, CDbl(nc.Rows(0)("ftotal")))
        ' The note has two lines: the returned uniform and the free line.
        Assert.Equal(2, CInt(TestDb.Scalar("select count(*) from docventas where dv_idpedido=@p0", nc.Rows(0)("fpedid"))))
        Assert.True(File.Exists(Pdf(CStr(nc.Rows(0)("fnumero")), "NCD")), Ui.Mensajes())
        Ui.Run(Sub() d.Close())
    End Sub

    <Fact>
    Public Sub NotasEnPdfLlevanLaFechaAfectadaYDevuelvenSuNumero()
        Preparar()
        ' Each note links to the invoice's date, not to its own due date.
        Assert.True(NotaPdf("NCDMake"))
        ' NCreditoGeneral holds the number the note was given, which names the PDF.
        Assert.Contains(TextosPdf(Pdf(M.NCreditoGeneral, "NCD")), Function(t) t.EndsWith("Vinculada a la Factura F-77, de Fecha: 20/12/2030"))
        Assert.True(NotaPdf("NDBMake"))
        Assert.Contains(TextosPdf(Pdf(M.NDebitogeneral, "NDB")), Function(t) t.EndsWith("Vinculada a la Factura F-77, de Fecha: 20/12/2030"))
        ' Without the Clientes folder no PDF can be written: invoice, credit and debit note give their numbers back.
        Dim contadores = Function() CStr(TestDb.Scalar("select concat(corre1,'/',corre2,'/',corre3) from correlos"))
        Dim antes = contadores()
        Dim carpeta = Path.GetDirectoryName(Pdf("X"))
        ' Moving the Clientes folder away makes every PDF write fail.
        Directory.Move(carpeta, carpeta & ".off")
        Try
            Assert.False(Ui.Run(Function()
                                    Return New Global.Colegios.Facturacion().FCTMake("0", "Documento Virtual en PDF", "", "", "", UnRenglon(1, 10), 10, 10, 0, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "", "", "", "", "", "", "01/01/2031", "01/01/2031",
                                           "", "", "", New Double(12) {}, New String(12) {}, 10, "", 1, New Double(4) {}, New Double(2) {}, New Double(4) {}, New Double(2) {}, M.Mone.ToString, 1, 0, 0, "", False, "", 0, "", False)
                                End Function))
            Assert.False(NotaPdf("NCDMake"))
            Assert.False(NotaPdf("NDBMake"))
        Finally
            ' Finally puts the folder back even when an assert fails, so later tests can write
            ' PDFs again.
            Directory.Move(carpeta & ".off", carpeta)
        End Try
        ' The counters match their values from before, so none of the three failed documents used
        ' up a number.
        Assert.Equal(antes, contadores())
    End Sub

    <Fact>
    Public Sub TicketExtendidoDeNotas()
        Preparar()
        ' Turns a bitmap into base64 PNG text, so two tickets compare pixel for pixel as strings.
        Dim png = Function(b As Drawing.Bitmap)
                      Using m As New MemoryStream
                          b.Save(m, Drawing.Imaging.ImageFormat.Png)
                          Return Convert.ToBase64String(m.ToArray())
                      End Using
                  End Function
        ' The lines of text a ticket shows: the bands of rows with ink.
        Dim lineas = Function(b As Drawing.Bitmap)
                         ' A pixel row has ink when any pixel in it has a red value under 128.
                         Dim tinta = Enumerable.Range(0, b.Height).Select(Function(y) Enumerable.Range(0, b.Width).Any(Function(x) b.GetPixel(x, y).R < 128)).ToArray()
                         ' Counts rows with ink whose row above has none, which is where each band
                         ' of text starts. The range starts at 1, so y - 1 is always valid; ink in
                         ' rows 10-20 and 30-40 gives 2.
                         Return Enumerable.Range(1, b.Height - 1).Count(Function(y) tinta(y) AndAlso Not tinta(y - 1))
                     End Function
        ' The message and invoice number are saved here and restored in Finally, so later tests
        ' see them unchanged.
        Dim mensaje = M.MensajeEnFacturayNotas.ToString
        Dim factura = M.NFacturaGeneral
        Try
            M.MensajeEnFacturayNotas.Clear()
            ' A note due on another day, after another invoice, shows the same ticket: it carries the
            ' invoice's date, 20/12/2030, and the note's own number. The credit note goes last.
            Dim nota As Drawing.Bitmap = Nothing
            ' Both note kinds are checked, and the credit note comes last so that nota holds its
            ' ticket.
            For Each metodo In {"NDBMake", "NCDMake"}
                ' The first ticket has a different last invoice number and a due date of
                ' 20/12/2030.
                M.NFacturaGeneral = "1"
                Dim otra = png(TicketDeNota("20/12/2030", metodo))
                M.NFacturaGeneral = "987654"
                nota = TicketDeNota("15/01/2031", metodo)
                ' Equal images show that neither the due date nor the last invoice number changes
                ' the ticket.
                Assert.Equal(otra, png(nota))
            Next
            ' The invoice message adds one line to the credit note's ticket.
            M.MensajeEnFacturayNotas.Append("GRACIAS POR SU PREFERENCIA")
            ' TicketDeNota defaults to NCDMake, so this compares credit notes only, with and
            ' without the message.
            Assert.Equal(lineas(nota) + 1, lineas(TicketDeNota("15/01/2031")))
        Finally
            M.MensajeEnFacturayNotas.Clear().Append(mensaje)
            M.NFacturaGeneral = factura
        End Try
    End Sub

    <Fact>
    Public Sub ReciboPorSaldoAFavorAgregadoAlAlumno()
        Preparar()
        TestDb.Exec("insert into alumnos(anombre,arif,aafavor) values('ALUMNO CON SALDO','V-30999111',0)")
        Dim aid = CInt(TestDb.Scalar("select max(aid) from alumnos"))
        ' AlumnosAll "Incluir saldo a favor" after its confirmation.
        Post(Sub() M.PrepararDocsIngresosNew(7, 1, 0, "Ingreso de Saldo a Favor - Alumnos en " & M.Mone.ToString, "", 0, Ui.F.Main.LblFecaja.Text, 0, 0, 0.0, 0.0, 0, False, aid, "V-30999111", M.DevMonedaID(M.Mone.ToString), M.UsuarioEnMemoriaTemporal, M.EstacionDiarioTurno, M.DevMonedaValorcambioDeCobroDBL(M.DevMonedaSTR(1)), False))
        Dim pc = Inscripciones.Esperar(Of Global.Colegios.PagoCtrlNew)()
        Assert.Equal("ALUMNO CON SALDO", Ui.Run(Function() pc.lblnombre.Text))
        Post(Sub() pc.BtnAgregarPago.PerformClick())
        ' The amount 75.5 checks that the decimal survives formatting and parsing.
        RegistrarMedio("Efectivo", 75.5, "")
        Assert.Equal(75.5, Ui.Run(Function() CDbl(pc.LblPagado.Text)))
        Post(Sub() pc.BtnProcesar.PerformClick())
        Dim er = Inscripciones.Esperar(Of Global.Colegios.EmiteRecibos)()
        ' The receipt is of type "COB".
        Assert.Equal("COB", Ui.Run(Function() er.Lbltiporecibo.Text))
        Assert.Equal(75.5, Ui.Run(Function() CDbl(er.LblTotalRecibo.Text)))
        Assert.Equal(1, Ui.Run(Function() er.DbPagos.RowCount))
        ' Column 2 of EmiteRecibos' payment grid holds the amount.
        Assert.Equal(75.5, Ui.Run(Function() CDbl(er.DbPagos.Item(2, 0).Value)))
        ' Closing EmiteRecibos ends the process, and PagoCtrlNew closes with it.
        Post(Sub() er.BtnCerrar.PerformClick())
        EsperarCierre(Of Global.Colegios.PagoCtrlNew)()
        ' The balance of the currency the receipt was made in (secondary when Mone is the currency with id 1).
        Dim columna = If(Ui.Run(Function() M.DevMonedaID(M.Mone.ToString)) = 1, "aafavor1", "aafavor")
        Assert.Equal(75.5, CDbl(TestDb.Scalar("select " & columna & " from alumnos where aid=@p0", aid)))
        Dim v = TestDb.Table("select * from ventas where ftipo='COB' and fclienteid=@p0", aid)
        Assert.Equal(1, v.Rows.Count)
        Assert.Equal(75.5, CDbl(v.Rows(0)("ftotal")))
        ' stipodoc 3 is the receipt's payment, against 0 for the invoices in the other tests.
        Assert.Equal(1, CInt(TestDb.Scalar("select sstatuspayme from ispagos where sidped=@p0 and stipodoc=3", v.Rows(0)("fpedid"))))
    End Sub

    <Fact>
    Public Sub CreaUnServicioEnElInventario()
        Preparar()
        TestDb.Exec("delete from servicios where scode='SRV77'")
        ' Main's "Inventario de Otros Conceptos": Seguro(18) opens iServicios.
        Inscripciones.ResponderClave()
        ' Seguro(18) is posted because it asks for a password and then opens iServicios modally.
        Post(Sub() M.Seguro(18, ""))
        Dim f = Inscripciones.Esperar(Of Global.Colegios.iServicios)()
        ' Searching for a code that does not exist leaves the form ready to take SRV77 as a new
        ' service.
        Ui.Run(Sub() f.FindServicio("SRV77"))
        Ui.Run(Sub()
                   f.txtdescribe.Text = "TRANSPORTE ESCOLAR"
                   f.txtcosto.Text = "20"
                   f.txtprecio1.Text = "35"
                   f.cmbiva.Text = "EXENTO"
                   f.tlsalvar.PerformClick()
               End Sub)
        Dim r = TestDb.Table("select * from servicios where scode='SRV77'")
        Assert.Equal(1, r.Rows.Count)
        Assert.Equal("TRANSPORTE ESCOLAR", r.Rows(0)("sdescribe"))
        Assert.Equal(35.0, CDbl(r.Rows(0)("sventa1")))
        ' After the save, tlsalvar is disabled until a new edit starts.
        Assert.False(Ui.Run(Function() f.tlsalvar.Enabled))
        ' Modified with the percentage box left empty, the new price is saved.
        Ui.Run(Sub()
                   f.ModificarYAgregarToolStripMenuItem.PerformClick()
                   ' The percentage box is cleared so only the typed price decides the new sale
                   ' price.
                   f.txtpr1.Text = ""
                   f.txtprecio1.Text = "40"
                   f.tlsalvar.PerformClick()
               End Sub)
        Assert.Equal(40.0, CDbl(TestDb.Scalar("select sventa1 from servicios where scode='SRV77'")))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub CobroConElTerminalDeTarjetas()
        Preparar()
        ' The card-terminal service (stand-in) on its own port; the station points at it.
        Dim puerto = 18000 + (Process.GetCurrentProcess().Id Mod 1000)
        Dim carpeta = Path.Combine(TestDb.DataFolder, "vouchers")
        ' Starts VposServer.exe under mono with the port and the voucher folder as arguments,
        ' without the shell.
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(TestDb.ProgramFolder, "VposServer.exe") & """ " & puerto & " """ & carpeta & """") With {.UseShellExecute = False})
        Try
            ' Gives the server 1.5 seconds to start listening before the station connects.
            Threading.Thread.Sleep(1500)
            ' CierraConfVpos stores the port in the station's card-terminal settings.
            Ui.Run(Sub() Call New Global.Colegios.Vpos_msEnlace().CierraConfVpos(CStr(puerto)))
            ' Medium 69 has mptipo 9 and mpidpasarela 1, which routes its payment through the card
            ' terminal.
            TestDb.Exec("replace into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda,mpvisible,mpemiteorecibe,mpposicion,mpidpasarela) values(69,'Punto de Venta',9,0,0,0,9,1)")
            Dim p = AbrirOtrosConceptos()
            AgregarConcepto(p, "CKMAT1", 1)
            ClienteDeContado(p)
            Pagar(p, "Punto de Venta", 100)
            ' The approval message has to appear before the payment counts.
            Assert.Contains(Ui.Messages, Function(m) m.Contains("Pago Aprobado"))
            Dim ped = Pedido(p)
            Dim pago = TestDb.Table("select * from ispagos where sidped=@p0", ped).Rows(0)
            Assert.Equal(9, CInt(pago("stipopago")))
            Assert.Equal(100.0, CDbl(pago("smontoa")))
            ' The terminal's approval fills the payment reference.
            Assert.NotEqual("", CStr(pago("sref")))
            Assert.True(Directory.GetFiles(carpeta, "voucher_*").Length > 0)
            Facturar(p)
        Finally
            ' Kill runs in Finally, so the server does not outlive a failed test.
            servidor.Kill()
        End Try
    End Sub
    <Fact>
    Public Sub PlantillaDeFacturaSeGuardaYLaLeeLaImpresion()
        Preparar()
        ' setup > plantilla de la factura: prefix, "Código" column and option 11 (use the prefix) saved.
        Ui.Run(Sub()
                   Dim f = Ui.F.Plantillado
                   ' Prepares the invoice template for the "Forma Libre Estandar" model.
                   f.PreparaEntornoPlantilla("Factura", "Forma Libre Estandar")
                   f.txtprefijo.Text = "A-"
                   f.chk2.Checked = False
                   For r = 0 To f.db1.RowCount - 1
                       ' The row with code 12 is switched on in column 2.
                       If CInt(f.db1(0, r).Value) = 12 Then f.db1(2, r).Value = "1"
                   Next
                   Assert.True(f.GuardarPlantilla())
                   ' Close, not Dispose, leaves the default instance for the second block to read.
                   f.Close()
               End Sub)
        ' The printing reads the file (CargarConfDoc) and the saved marks from Plantillado's default instance.
        Ui.Run(Sub()
                   Dim fc As New Global.Colegios.Facturacion
                   ' CargarConfDoc takes the "LE" prefix before the model name.
                   Assert.True(fc.CargarConfDoc("LEForma Libre Estandar"))
                   Assert.Equal(1, CInt(fc.Plt_Opciones(11)))
                   Assert.Equal("A-", fc.Plt_Datos(1))
                   ' ImpFact is swapped to the model under test and restored at the end, so later
                   ' tests keep their invoice model.
                   Dim viejo = M.ImpFact.ToString
                   M.ImpFact.Clear() : M.ImpFact.Append("Forma Libre Estandar")
                   Assert.Equal("A-", Ui.F.Plantillado.txtprefijo.Text)
                   Assert.False(Ui.F.Plantillado.chk2.Checked)
                   ' Disposing the default instance makes the next Plantillado start anew.
                   Ui.F.Plantillado.Dispose()
                   M.ImpFact.Clear() : M.ImpFact.Append(viejo)
               End Sub)
    End Sub
    <Fact>
    Public Sub FacturaReducidaDobleLlevaElUltimoRenglonALaPaginaSiguiente()
        ' Only the program is started: this test draws pages and needs none of Preparar's data.
        Programa.Iniciar()
        ' Three lines on the "Forma Libre Recucida Doble" layout with two lines a page: both copies of
        ' page 1 show lines 1-2, and line 3 goes on a second page.
        Ui.Run(Sub()
                   Dim fc As New Global.Colegios.Facturacion
                   Dim g As New DataGridView
                   ' 18 columns, with cells filled for 0 to 6.
                   For c = 0 To 17 : g.Columns.Add("c" & c, "") : Next
                   ' Three lines of 1 × 10 each, taxed as IVA1.
                   For r = 1 To 3 : g.Rows.Add(1, "C" & r, "RENGLON " & r, 10, 10, "IVA1", "") : Next
                   fc.CargarConfDefault("LE")
                   ' campo writes non-public fields of fc through reflection.
                   Dim campo = Sub(n As String, v As Object) GetType(Global.Colegios.Facturacion).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(fc, v)
                   ' Objtt is the grid to print, and maxItems 2 allows two lines a page, so the
                   ' three lines need two pages.
                   campo("Objtt", g) : campo("maximoTotal", 2) : campo("maxItems", 2)
                   Dim pagina = GetType(Global.Colegios.Facturacion).GetMethod("FlegalReducidaDoble", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   ' 850 by 1100 in hundredths of an inch is a letter page, and the 100 margins
                   ' leave 650 by 900.
                   Using b As New Drawing.Bitmap(850, 1100), gr = Drawing.Graphics.FromImage(b)
                       Dim ev As New Drawing.Printing.PrintPageEventArgs(gr, New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
                       pagina.Invoke(fc, {Nothing, ev})
                       Assert.True(ev.HasMorePages)
                       ' New event args, as the printing system gives each page; the second call
                       ' on the same fc goes on from where the first stopped.
                       ev = New Drawing.Printing.PrintPageEventArgs(gr, New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
                       pagina.Invoke(fc, {Nothing, ev})
                       Assert.False(ev.HasMorePages)
                   End Using
                   Ui.F.Plantillado.Dispose()
               End Sub)
    End Sub
    <Fact>
    Public Sub CuentasDeGastoSeCreanYSeEligen()
        Preparar()
        TestDb.Exec("delete from cucontable where ccdescribe='PAPELERIA DE PRUEBA'")
        Dim g = Ui.Run(Function()
                           ' Gastos is shown as an MDI child of Main, non-modally, so Show returns
                           ' and the form stays open for the test.
                           Dim x = Ui.F.Gastos
                           x.MdiParent = Ui.F.Main
                           x.Show()
                           Return x
                       End Function)
        ' Gastos > Cuentas: the accounts list, a new account saved.
        Post(Sub() g.btncuentas.PerformClick())
        Dim c = Inscripciones.Esperar(Of Global.Colegios.CuentaCont)()
        Ui.Run(Sub()
                   c.tlnuevo.PerformClick()
                   c.txtgasto.Text = "PAPELERIA DE PRUEBA"
                   ' Saves the new account with its description.
                   c.tlsave.PerformClick()
               End Sub)
        ' Close is posted so the wait below sees CuentaCont go.
        Post(Sub() c.Close())
        EsperarCierre(Of Global.Colegios.CuentaCont)()
        Dim fecha = TestDb.Scalar("select ccfecha from cucontable where ccdescribe='PAPELERIA DE PRUEBA'")
        ' The account's date is Main's cash-date label.
        Assert.Equal(Ui.Run(Function() Ui.F.Main.LblFecaja.Text), CStr(fecha))
        ' Closing CuentaCont has reloaded the Gastos combo with the new account.
        Assert.Contains("PAPELERIA DE PRUEBA", Ui.Run(Function() g.cmbgastos.Items.Cast(Of String)().ToList()))
        ' Gastos > "...": the account is picked with a double click.
        Post(Sub() g.btncuenta.PerformClick())
        c = Inscripciones.Esperar(Of Global.Colegios.CuentaCont)()
        Ui.Run(Sub()
                   For i = 0 To c.db1.RowCount - 1
                       If CStr(c.db1(1, i).Value) = "PAPELERIA DE PRUEBA" Then c.db1.CurrentCell = c.db1(1, i)
                   Next
               End Sub)
        ' A double click cannot be performed, so the non-public db1_DoubleClick handler is invoked
        ' through reflection. It is posted because it closes the modal dialog.
        Post(Sub() c.GetType().GetMethod("db1_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {c.db1, EventArgs.Empty}))
        EsperarCierre(Of Global.Colegios.CuentaCont)()
        ' The picked account becomes the combo's text.
        Assert.Equal("PAPELERIA DE PRUEBA", Ui.Run(Function() g.cmbgastos.Text))
        Ui.Run(Sub() g.Close())
    End Sub
End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports M = Colegios.ModMain

''' <summary>
''' The reports catalogue by family, on rows each test inserts (on dates of 2031 no other test
''' uses): what the result window (Lreports, RventasNew, Libros, Rfinanciero) holds in its grid and
''' totals. Also a PDF listing, the notices page, the daily mail and the import from files.
''' </summary>
Public Class ReportesTests

    ''' <summary>
    ''' Formats an amount through My_Formati with DecTot and 1. Expected values then compare as text
    ''' against the grid cells and labels, which hold formatted strings.
    ''' </summary>
    Private Shared Function Fm(v As Double) As String
        Return M.My_Formati(v, M.DecTot, 1)
    End Function

    ''' <summary>The institution's folder (RutaMain &amp; EmpFolder) with "/" separators.</summary>
    Private Shared Function Carpeta(sub_ As String) As String
        ' Turns backslashes into "/" so file names can be appended with "/". CreateDirectory comes
        ' first so that writing a seed file does not fail when the subfolder is missing. The
        ' returned path ends in "/", so callers concatenate the file name directly.
        Dim d = (M.RutaMain.ToString & M.EmpFolder).Replace("\", "/") & sub_
        Directory.CreateDirectory(d)
        Return d & "/"
    End Function

    ''' <summary>
    ''' Runs a catalogue entry the way the user does: mode and date, category, the row holding the
    ''' report key focused, then Enter (SegundaMuestra).
    ''' </summary>
    Private Shared Sub Correr(modo As String, fecha As Date, categoria As Integer, clave As Integer)
        ' The form is given its MDI parent and shown before any field is set. Both date1 and date2
        ' get the same date, so a "Día" run covers exactly that day, and a "Mes" run relies on the
        ' form to widen the range.
        Ui.Run(Sub()
                   Dim r = Ui.F.Reportes
                   r.MdiParent = Ui.F.Main
                   r.Show()
                   r.cmbramgo.Text = modo
                   r.date1.Value = fecha
                   r.date2.Value = fecha
                   ' AReportes_List refills LvReportes for the mode and category. The key must be
                   ' looked up only after this call, because the list changes with the category.
                   r.AReportes_List(modo, categoria)
                   ' The key is matched against the second column of the catalogue row. First
                   ' throws when no row carries that key, so a wrong or missing entry stops the
                   ' test here rather than running another report.
                   Dim fila = r.LvReportes.Items.Cast(Of ListViewItem).First(Function(it) it.SubItems(1).Text = CStr(clave))
                   r.LvReportes.FocusedItem = fila
                   ' PrimeraMuestra and then SegundaMuestra are called in that order on the
                   ' focused row, mirroring the Enter path. The result window is opened by these
                   ' two calls.
                   r.PrimeraMuestra()
                   r.SegundaMuestra()
               End Sub)
    End Sub

    ''' <summary>
    ''' Takes the column first and the row second, as DataGridView.Item does. Celda(3, k) therefore
    ''' reads column 3 of row k.
    ''' </summary>
    Private Shared Function Celda(c As Integer, f As Integer) As String
        Return Ui.Run(Function() CStr(Ui.F.Lreports.Dbh.Item(c, f).Value))
    End Function

    Private Shared Function Filas() As Integer
        Return Ui.Run(Function() Ui.F.Lreports.Dbh.Rows.Count)
    End Function

    ''' <summary>
    ''' Searches every nested container of Lreports by control name. Indexing (0) throws when no
    ''' control has that name.
    ''' </summary>
    Private Shared Function Etiqueta(nombre As String) As String
        Return Ui.Run(Function() Ui.F.Lreports.Controls.Find(nombre, True)(0).Text)
    End Function

    ''' <summary>Column 0 and 1 of every Lreports row as "a=b".</summary>
    Private Shared Function Pares() As List(Of String)
        ' Used for key/value reports. A row whose second cell is empty comes out as "key=", as in
        ' the "*** FISCAL=" line checked below.
        Return Ui.Run(Function() Ui.F.Lreports.Dbh.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToList())
    End Function

    ''' <summary>
    ''' Parameters are positional: pedido fills fpedid, and its eight-digit form fills both fnumero
    ''' and fnfact2, so 9101 becomes "00009101". The igtf argument is stored in fespec. Hour, user,
    ''' equipment, fameri 40 and fvaliv1 16 are fixed for every inserted sale.
    ''' </summary>
    Private Shared Sub InsertarVenta(pedido As Integer, tipo As String, fecha As Date, cliente As String, rif As String, total As Double, Optional base1 As Double = 0, Optional iva1 As Double = 0, Optional igtf As Double = 0, Optional condicion As String = "CONTADO")
        TestDb.Exec("insert into ventas(fpedid,fnumero,fnfact2,fdate,ftipo,fhora,fclienten,fclienterif,ftotal,fbase1,fiva1,fespec,fcondicion,fuser,fequipo,fameri,fvaliv1) values(@p0,@p1,@p1,@p2,@p3,'10:00',@p4,@p5,@p6,@p7,@p8,@p9,@p10,'OPERADOR1','CAJA1',40,16)",
                    pedido, Format(pedido, "00000000"), fecha, tipo, cliente, rif, total, base1, iva1, igtf, condicion)
    End Sub

    <Fact>
    Public Sub GradosDeudasDelPeriodo()
        Programa.Iniciar()
        ' The period comes from the application itself, so the rows land in the period the report
        ' reads.
        Dim periodo = M.Now_periodo.ToString
        TestDb.Exec("insert into grados_todos(gid,ggrado) values(901,'GRADO DE REPORTE')")
        TestDb.Exec("insert into alumnos(aid,anombre,arif) values(9001,'ANA PEREZ','V9001'),(9002,'LUIS DIAZ','V9002')")
        ' Student 9001 owes im1 + im2 = 100 + 100 = 200 and has paid m1 = 40, leaving 160. Those
        ' are the three amounts expected in its row. Student 9002 owes 50 and has paid 50.
        TestDb.Exec("insert into pdeuda_per(pid,pperiodo,pidgrado,psecc,im1,m1,im2,m2,mstatus) values(9001,@p0,901,0,100,40,100,0,0),(9002,@p0,901,0,50,50,0,0,0)", periodo)
        ' The date is read from the main window's cash-date label, so the "Mes" range matches the
        ' current period. Category 1 with key 5 selects the debts report.
        Correr("Mes", Ui.Run(Function() CDate(Ui.F.Main.LblFecaja.Text)), 1, 5)
        ' The row is located by student id in column 0 rather than by position, since other rows
        ' of the same period may come first.
        Dim k = Ui.Run(Function() Ui.F.Lreports.Dbh.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9001").Index)
        Assert.Equal("GRADO DE REPORTE", Celda(3, k))
        Assert.Equal({Fm(200), Fm(40), Fm(160)}, {Celda(8, k), Celda(9, k), Celda(10, k)})
        ' The totals add every plan of the period.
        Dim t = TestDb.Table("select count(*), sum(im1+im2+im3+im4+im5+im6+im7+im8+im9+im10+im11+im12), sum(m1+m2+m3+m4+m5+m6+m7+m8+m9+m10+m11+m12) from pdeuda_per where pperiodo=@p0 and mstatus=0", periodo).Rows(0)
        ' One grid row is expected per plan with mstatus 0 in the period, including rows left by
        ' other tests. That is why the count is taken from the database rather than fixed at 2.
        Assert.Equal(CInt(t(0)), Filas())
        ' lblp1 to lblp4 are expected to hold the count, the total owed, the total paid, and owed
        ' minus paid, all over the same rows as the query above.
        Assert.Equal({CStr(t(0)), Fm(CDbl(t(1))), Fm(CDbl(t(2))), Fm(CDbl(t(1)) - CDbl(t(2)))}, {Etiqueta("lblp1"), Etiqueta("lblp2"), Etiqueta("lblp3"), Etiqueta("lblp4")})
        ' Label1 is expected to show 3 for this entry, not the catalogue key 5 used to pick it.
        Assert.Equal("3", Etiqueta("Label1"))
    End Sub

    <Fact>
    Public Sub GradosPagosDelPeriodo()
        Programa.Iniciar()
        ' Using the period "2031-2032" keeps this the only row. It owes im9 + im10 = 240 and has
        ' paid m9 + m10 = 120 + 60 = 180, leaving 60.
        TestDb.Exec("insert into pdeuda_per(pid,pperiodo,pidgrado,psecc,im9,m9,im10,m10,mstatus) values(9004,'2031-2032',1,1,120,120,120,60,0)")
        ' "insert ignore" lets the classroom row already exist without failing the test.
        TestDb.Exec("insert ignore into aulas(codaula,seccion) values(1,'A')")
        ' Report_PagosPerio is called directly with the period and is expected to return True
        ' after filling Lreports.
        Assert.True(Ui.Run(Function() New Global.Colegios.ReportsAll().Report_PagosPerio(0, "2031-2032", 0)))
        Assert.Equal(1, Filas())
        ' The grid is expected to have 33 columns, so indices 30 to 32 are the last three. Those
        ' hold owed, paid and balance.
        Assert.Equal(33, Ui.Run(Function() Ui.F.Lreports.Dbh.Columns.Count))
        Assert.Equal({Fm(240), Fm(180), Fm(60)}, {Celda(30, 0), Celda(31, 0), Celda(32, 0)})
        ' The section is the classroom of psecc.
        Assert.Equal(CStr(TestDb.Scalar("select seccion from aulas where codaula=1")), Celda(4, 0))
    End Sub

    <Fact>
    Public Sub InscripcionesDelDiaYListadoDeAlumnos()
        Programa.Iniciar()
        Dim d As New Date(2031, 9, 15)
        ' Both students share the date d, but 9005 has aastatus 1. The daily list is expected to
        ' show only 9003, and the general list only students with aastatus 0.
        TestDb.Exec("insert into alumnos(aid,anombre,arif,agrado,aseccion,aulpagof,amensual,aastatus,afechanac,aabono) values(9003,'PEDRO GIL','V-9003','SEGUNDO','B',@p0,150.5,0,'2015-05-01',10),(9005,'RETIRADO','V9005','TERCERO','A',@p0,90,1,'2014-02-01',0)", d)
        Correr("Día", d, 1, 1)
        Assert.Equal(1, Filas())
        Assert.Equal("PEDRO GIL", Celda(2, 0))
        ' Column 7 shows amensual with two decimals and thousands grouping.
        Assert.Equal(Format(150.5, "#,##0.00"), Celda(7, 0))
        ' The general list has every active student.
        Correr("Mes", d, 3, 3)
        ' The expected count comes from the database because earlier tests may leave other active
        ' students.
        Assert.Equal(CInt(TestDb.Scalar("select count(*) from alumnos where aastatus=0")), Filas())
        Dim k = Ui.Run(Function() Ui.F.Lreports.Dbh.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9003").Index)
        ' The rif was stored as "V-9003" but is expected back as "V9003" in column 2, with the
        ' hyphen gone. aabono 10 shows in column 11.
        Assert.Equal({"V9003", Fm(10)}, {Celda(2, k), Celda(11, k)})
        Assert.Equal("7", Etiqueta("Label1"))
    End Sub

    <Fact>
    Public Sub SeguridadDelMesYDelDia()
        Programa.Iniciar()
        Dim d As New Date(2031, 7, 10)
        ' The log name is "log" followed by month and year in MMyyyy form, the same pattern used
        ' with Today further down. Each line holds date, hour, two user fields, equipment and
        ' action, tab-separated. The second line leaves one user field empty.
        File.WriteAllLines(Carpeta("Cuentas") & "log072031.log", {"10/07/2031" & vbTab & "08:00" & vbTab & "ADMIN" & vbTab & "OPERADOR1" & vbTab & "CAJA1" & vbTab & "Inicio de sesión",
                                                              "11/07/2031" & vbTab & "09:00" & vbTab & "OTRO" & vbTab & "" & vbTab & "CAJA2" & vbTab & "Cambio de clave"})
        ' Key 25 in "Mes" mode reads the whole month's log, so both lines appear. Label1 is
        ' expected to show 11.
        Correr("Mes", d, 6, 25)
        Assert.Equal(2, Filas())
        Assert.Equal("11", Etiqueta("Label1"))
        ' Key 68 in "Día" mode keeps only the 10/07 line. Column 5 holds its action text.
        Correr("Día", d, 6, 68)
        Assert.Equal(1, Filas())
        Assert.Equal("Inicio de sesión", Celda(5, 0))
    End Sub

    <Fact>
    Public Sub DocumentosZYGanancias()
        Programa.Iniciar()
        Dim d As New Date(2031, 3, 14)
        ' The four sales are two real invoices, one credit note, one annulled invoice (client
        ' "Anulado", total 0) and one invoice on credit. The annulled one is typed FCT yet is not
        ' counted among the invoices below.
        InsertarVenta(9101, "FCT", d, "ANA PEREZ", "V1001", 116, 100, 16)
        InsertarVenta(9102, "NCD", d, "ANA PEREZ", "V1001", 58, 50, 8)
        InsertarVenta(9103, "FCT", d, "Anulado", "", 0)
        InsertarVenta(9104, "FCT", d, "J EMPRESA", "J3003", 232, 200, 32, condicion:="CREDITO")
        ' Sale 9101 is paid 116 in currency 0. Sale 9104 is paid 232 in currency 1 at rate 40,
        ' which gives smontob = 232 / 40 = 5.8.
        TestDb.Exec("insert into ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sdatepayme,stipodoc) values(9101,1,1,0,116,116,1,@p0,0),(9104,2,2,1,232,5.8,40,@p0,0)", d)
        ' Category 7 with key 8 opens RventasNew instead of Lreports, so the assertions read that
        ' form's own grid and labels.
        Correr("Día", d, 7, 8)
        Ui.Run(Sub()
                   Dim r = Ui.F.RventasNew
                   Assert.True(r.Visible)
                   Assert.Equal(4, r.Db1.Rows.Count)
                   Assert.Equal({"FCT", "ANA PEREZ", "CONTADO"}, {r.Db1.Item(1, 0).Value, r.Db1.Item(5, 0).Value, r.Db1.Item(7, 0).Value})
                   Assert.Equal(116.0, CDbl(r.Db1.Item(8, 0).Value))
                   ' 2 invoices, 1 credit note, 1 annulled, 1 on credit; cash in Mone, card in Monex1.
                   Assert.Equal({"2", "1", "1", "1"}, {r.LblCampo1.Text, r.LblCampo3.Text, r.LblCampo5.Text, r.LblCampo9.Text})
                   ' lte1 takes smontoa of the currency-0 payment, 116. lte12 takes smontob of the
                   ' currency-1 payment, 5.8.
                   Assert.Equal({M.My_Formati(116, 2), M.My_Formati(5.8, 2)}, {r.lte1.Text, r.lte12.Text})
                   ' Profit: sales without tax less cost, the credit note subtracts.
                   r.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
               End Sub)
        ' The profit report writes into Lreports. lblp1 is expected to be bases 100 + 200 minus
        ' the credit note's 50, which gives 250; no cost is inserted for these sales, and the
        ' annulled one has base 0.
        Assert.Equal(Fm(250), Etiqueta("lblp1"))
        ' Reporte Rápido estilo Z (code 28, printable as X/Z ticket) from the same counts.
        Correr("Día", d, 7, 75)
        Assert.Equal("28", Etiqueta("Label1"))
        ' tlticket being visible marks a result that can be printed as a ticket.
        Assert.True(Ui.Run(Function() Ui.F.Lreports.tlticket.Visible))
        Dim p = Pares()
        ' The first pair has an empty second cell, so it reads "*** FISCAL=".
        Assert.Equal("*** FISCAL=", p(0))
        Assert.Contains("Total de Operaciones=4", p)
        Assert.Contains("Facturas=2", p)
        Assert.Contains("Anulados=1", p)
    End Sub

    <Fact>
    Public Sub FinancieroPorMedioDePago()
        Programa.Iniciar()
        Dim d As New Date(2031, 6, 20)
        ' Medium 91 is type 1 in currency 0, and medium 92 is type 4 in currency 1. The codes
        ' match the sidvinccpay values of the payments that follow.
        TestDb.Exec("insert into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda) values(91,'EFECTIVO R',1,0),(92,'ZELLE R',4,1)")
        ' Two payments of 100 and 50 go to medium 91. Payment 9203 goes to medium 92 with smontoa
        ' 400 and smontob 10, at rate 40, and carries reference REF77.
        TestDb.Exec("insert into ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sdatepayme,sdatepay,sref,suser) values(9201,91,1,0,100,100,1,@p0,@p0,'',''),(9202,91,1,0,50,50,1,@p0,@p0,'',''),(9203,92,4,1,400,10,40,@p0,@p0,'REF77','')", d)
        Ui.Run(Sub()
                   Dim r = Ui.F.Rfinanciero
                   ' The same date is passed as both ends of the range, so only the three payments
                   ' dated d are loaded.
                   r.SetDatosIniciales("", "", d.ToShortDateString, d.ToShortDateString, "Reporte Financiero", 0, 0, 0, False, True)
                   Assert.Equal(3, r.Dbcaja.Rows.Count)
                   ' Row 2 is the ZELLE R payment. Column 9 shows smontoa (400) and column 20
                   ' shows sref.
                   Assert.Equal({"ZELLE R", M.My_Formati(400, 2), "REF77"}, {r.Dbcaja.Item(1, 2).Value, r.Dbcaja.Item(9, 2).Value, r.Dbcaja.Item(20, 2).Value})
                   ' One line per medium and the grand total in Mone.
                   Assert.Equal(3, r.DbTotalMedios.Rows.Count)
                   ' Medium 91 totals 100 + 50 = 150 in column 3. Medium 92 shows its currency
                   ' amount 10 in column 2. The last row sums 150 + 400 = 550 in column 3.
                   Assert.Equal({M.My_Formati(150, 2), M.My_Formati(10, 2), M.My_Formati(550, 2)}, {r.DbTotalMedios.Item(3, 0).Value, r.DbTotalMedios.Item(2, 1).Value, r.DbTotalMedios.Item(3, 2).Value})
                   ' A medium chosen in MediosPagosAdd (action 6) filters the list.
                   r.LblExplicaMedioFiltro.Tag = 92
                   r.Cargar()
                   Assert.Equal(1, r.Dbcaja.Rows.Count)
                   r.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub LibrosDeVentasYCompras()
        Programa.Iniciar()
        Dim d As New Date(2031, 5, 6)
        ' One company sale of 116 = 100 + 16. One person's sale of 58 = 50 + 8 with IGTF 58. One
        ' credit note of 11.6 = 10 + 1.6 for the same person.
        InsertarVenta(9301, "FCT", d, "J EMPRESA", "J1234", 116, 100, 16)
        InsertarVenta(9302, "FCT", d, "PEDRO GIL", "V3003", 58, 50, 8, igtf:=58)
        InsertarVenta(9303, "NCD", d, "PEDRO GIL", "V3003", 11.6, 10, 1.6)
        ' One purchase invoice of 232 = 200 + 32 and one purchase credit note of 23.2 = 20 + 3.2,
        ' neither annulled.
        TestDb.Exec("insert into lbcompras(lbref,lbfecha,lbrif,lbnombre,lbnfac,lbnnc,lbtotal,lbbase1,lbiva1,lbanula,lgasto) values('9301',@p0,'J9','PROVEEDOR','F1','',232,200,32,0,0),('9302',@p0,'J9','PROVEEDOR','','N1',23.2,20,3.2,0,0)", d)
        ' Category 5 with key 24 opens the Libros form with both books for May.
        Correr("Mes", d, 5, 24)
        Ui.Run(Sub()
                   Dim l = Ui.F.Libros
                   Assert.True(l.Visible)
                   Assert.Equal(3, l.dbv.Rows.Count)
                   ' Credit notes subtract; companies (J) and people (V) apart; IGTF on its own.
                   Assert.Equal({162.4, 140.0, 22.4, 116.0, 46.4, 58.0}, {l.lblp1, l.lblp3, l.lblp4, l.lblp13, l.lblp14, l.lblp20}.Select(Function(x) Math.Round(CDbl(x.Text), 2)).ToArray())
                   Assert.Equal(2, l.dbc.Rows.Count)
                   ' The purchase book nets the credit note: total 232 - 23.2 = 208.8 and tax 32 -
                   ' 3.2 = 28.8.
                   Assert.Equal({208.8, 28.8}, {l.elblp1, l.elblp4}.Select(Function(x) Math.Round(CDbl(x.Text), 2)).ToArray())
                   l.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub GerencialDeSaldosDelMes()
        Programa.Iniciar()
        ' Both days sit in November 2019, apart from the 2031 dates. The first day opens at 1000
        ' and the second closes at 1130.
        TestDb.Exec("insert into iestainvent(idate,istarinv,iininv,ioutvinv,isendsuc,ifinalinv,itasacambio) values('2019-11-01',1000,200,100,0,1100,40),('2019-11-02',1100,80,30,20,1130,40)")
        Correr("Mes", New Date(2019, 11, 10), 7, 62)
        ' Opening of the first day, movements of every day, closing of the last day.
        Dim p = Pares()
        Assert.Contains("Costo de Inventario Inicial=" & Fm(1000), p)
        ' Purchases and adjustments add 200 + 80 = 280. Sales outputs add 100 + 30 = 130. Only the
        ' second day sends 20 to branches.
        Assert.Contains("Costo de Ingresos por Compras y Ajustes=" & Fm(280), p)
        Assert.Contains("Costo de Salidas por Ventas=" & Fm(130), p)
        Assert.Contains("Costo de Salidas por Envíos a Sucursales=" & Fm(20), p)
        Assert.Contains("Costo de Inventario Final=" & Fm(1130), p)
    End Sub

    <Fact>
    Public Sub TasasDeCambioDelMesYDelDia()
        Programa.Iniciar()
        ' Fifteen rate fields, all "1", sit between the hour and the user on each line.
        Dim tasas = String.Join("|", Enumerable.Repeat("1", 15))
        ' The lines are dated 01/02 and 15/02 of the same month, so the monthly list sees both and
        ' the daily list only one.
        File.WriteAllLines(Carpeta("Servicios") & "ftch_602-2031.dat", {"X01/02/2031|08:00|" & tasas & "|admin", "X15/02/2031|09:00|" & tasas & "|admin"})
        ' The monthly list gives the whole month; the daily list, the chosen day.
        Correr("Mes", New Date(2031, 2, 1), 7, 86)
        Assert.Equal(2, Filas())
        Correr("Día", New Date(2031, 2, 15), 7, 87)
        ' The first cell holds the date without the leading "X" that the file line carries.
        Assert.Equal({"1", "15/02/2031"}, {CStr(Filas()), Celda(0, 0)})
    End Sub

    <Fact>
    Public Sub DocumentosConIGTF()
        Programa.Iniciar()
        Dim d As New Date(2031, 4, 8)
        ' Two documents carry IGTF, 1000 on an invoice and 200 on a credit note. The third has
        ' none and is expected to stay out of the list.
        InsertarVenta(9401, "FCT", d, "ANA PEREZ", "V1001", 1000, igtf:=1000)
        InsertarVenta(9402, "NCD", d, "ANA PEREZ", "V1001", 200, igtf:=200)
        InsertarVenta(9403, "FCT", d, "SIN IGTF", "V1", 500)
        ' Key 95 lists only documents with IGTF, so there are 2 rows. Label1 is expected to show
        ' 38.
        Correr("Día", d, 7, 95)
        Assert.Equal(2, Filas())
        Assert.Equal("38", Etiqueta("Label1"))
        ' The credit note is taken off the base, and the tax is 3 % of it.
        Assert.Equal({"2", Fm(800), Fm(24)}, {Etiqueta("lblp1"), Etiqueta("lblp4"), Etiqueta("lblp5")})
        ' The next day's only document is annulled: no totals are left from the day before.
        InsertarVenta(9404, "FCT", d.AddDays(1), "Anulado", "V1001", 300, igtf:=300)
        Correr("Día", d.AddDays(1), 7, 95)
        Assert.Equal(0, Filas())
        ' lblp1 reads "" rather than the previous day's "2", so the labels are cleared when
        ' nothing qualifies.
        Assert.Equal("", Etiqueta("lblp1"))
    End Sub

    <Fact>
    Public Sub DiaTrasMesCubreSoloElDia()
        Programa.Iniciar()
        Dim d As New Date(2031, 10, 14)
        ' The second sale is three days later but in the same month. It would appear if the "Mes"
        ' range were still in effect.
        InsertarVenta(9601, "FCT", d, "ANA PEREZ", "V1001", 116, 100, 16)
        InsertarVenta(9602, "FCT", d.AddDays(3), "ANA PEREZ", "V1001", 58, 50, 8)
        ' Mes, then Día and a day picked, as the change handlers run SiSeleccionar.
        Ui.Run(Sub()
                   Dim r = Ui.F.Reportes
                   r.MdiParent = Ui.F.Main
                   r.Show()
                   ' SiSeleccionar is private, so it is reached through reflection and invoked
                   ' after each change, as the handlers would.
                   Dim sel = r.GetType().GetMethod("SiSeleccionar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   ' date1 is set before switching to "Mes", so the month range is built from d.
                   r.date1.Value = d
                   r.cmbramgo.Text = "Mes"
                   r.AReportes_List("Mes", 7)
                   sel.Invoke(r, Nothing)
                   r.cmbramgo.Text = "Día"
                   r.date1.Value = d
                   sel.Invoke(r, Nothing)
                   ' After switching to "Día", date2 must collapse onto the chosen day. Otherwise
                   ' the earlier month range would still reach the later sale.
                   Assert.Equal(d, r.date2.Value.Date)
                   ' Key 8 is looked up in the category-7 list loaded under "Mes", which is still
                   ' shown after the mode switch.
                   r.LvReportes.FocusedItem = r.LvReportes.Items.Cast(Of ListViewItem).First(Function(it) it.SubItems(1).Text = "8")
                   r.PrimeraMuestra()
                   r.SegundaMuestra()
                   Assert.Equal(1, Ui.F.RventasNew.Db1.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ServiciosDeTransporteDelDiaYDelMes()
        Programa.Iniciar()
        Dim d As New Date(2031, 11, 4)
        ' Date, (unused), description, origin, document, three amounts, 1 = closed.
        File.WriteAllLines(Carpeta("Data") & "fSCTRLS-IN11-2031.Res", {"04/11/2031" & vbTab & "1" & vbTab & "RUTA NORTE" & vbTab & "CAJA1" & vbTab & "F-1" & vbTab & "2" & vbTab & "20" & vbTab & "0" & vbTab & "1",
                                                                      "04/11/2031" & vbTab & "2" & vbTab & "RUTA SUR" & vbTab & "CAJA1" & vbTab & "F-2" & vbTab & "1" & vbTab & "10" & vbTab & "0" & vbTab & "0",
                                                                      "05/11/2031" & vbTab & "3" & vbTab & "RUTA ESTE" & vbTab & "CAJA1" & vbTab & "F-3" & vbTab & "1" & vbTab & "10" & vbTab & "0" & vbTab & "0"})
        ' The daily list has all of the day and the closed ones; the monthly list, all of the month.
        Correr("Día", d, 4, 44)
        ' Key 44 lists both lines dated 04/11 whatever their last field. Label1 is expected to
        ' show 14.
        Assert.Equal(2, Filas())
        Assert.Equal("14", Etiqueta("Label1"))
        ' Key 51 keeps only the day's line ending in 1, RUTA NORTE.
        Correr("Día", d, 4, 51)
        Assert.Equal({"1", "RUTA NORTE"}, {CStr(Filas()), Celda(1, 0)})
        ' Key 53 in "Mes" mode includes the 05/11 line as well, giving 3 rows.
        Correr("Mes", d, 4, 53)
        Assert.Equal(3, Filas())
    End Sub

    <Fact>
    Public Sub ChequesRecibidosYEmitidos()
        Programa.Iniciar()
        Dim d As New Date(2031, 8, 5)
        ' The file name is "CHK" followed by month-year. The two lines differ in their second
        ' field (1 and 2), as well as in number, bank, amount and note.
        File.WriteAllLines(Carpeta("Servicios") & "CHK08-2031.cqs", {"05/08/2031" & vbTab & "1" & vbTab & "0001" & vbTab & "BANCO A" & vbTab & "100" & vbTab & "5" & vbTab & "Cobro",
                                                                 "05/08/2031" & vbTab & "2" & vbTab & "0002" & vbTab & "BANCO B" & vbTab & "70" & vbTab & "6" & vbTab & "Pago"})
        ' Key 57 lists only the first line and key 58 only the second, each showing the cheque
        ' number in column 1.
        Correr("Mes", d, 8, 57)
        Assert.Equal({"1", "0001"}, {CStr(Filas()), Celda(1, 0)})
        Correr("Mes", d, 8, 58)
        Assert.Equal({"1", "0002"}, {CStr(Filas()), Celda(1, 0)})
    End Sub

    <Fact>
    Public Sub DineroPorEquipoConLineasSinLosCamposOpcionales()
        Programa.Iniciar()
        Dim d As New Date(2031, 9, 9)
        ' Fields 25 to 27 (mobile payments) are missing on both lines; the first carries the "**" mark.
        Dim montos = String.Join("|", Enumerable.Repeat("0", 19))
        ' The file name carries the day as dd-MM-yyyy. The first line has one more leading field
        ' ("X**" then "S"), and the report is expected to read both shapes into the same columns.
        File.WriteAllLines(Carpeta("Servicios") & "rpfullallxf10_09-09-2031.Res", {"X**|S|09/09/2031|CAJA1|OPERADOR1|Cobro|100|" & montos,
                                                                                  "XS|09/09/2031|CAJA1|OPERADOR1|Pago|50|" & montos})
        Correr("Día", d, 8, 83)
        Assert.Equal(2, Filas())
        ' Column 1 holds the operation, column 2 its amount, and column 23 one of the zero
        ' amounts.
        Assert.Equal({"Cobro", Fm(100), Fm(0)}, {Celda(1, 0), Celda(2, 0), Celda(23, 0)})
        Assert.NotEqual("", Etiqueta("lblp1"))
        ' The next day's file has no line: no totals are left from the day before.
        File.WriteAllText(Carpeta("Servicios") & "rpfullallxf10_10-09-2031.Res", "")
        Correr("Día", d.AddDays(1), 8, 83)
        Assert.Equal(0, Filas())
        Assert.Equal("", Etiqueta("lblp1"))
    End Sub

    <Fact>
    Public Sub ListadoEnPdfConLogo()
        Programa.Iniciar()
        ' A 40×40 bitmap saved as logo.png in Servicios is expected to end up in the PDF as an
        ' image.
        Using b As New Drawing.Bitmap(40, 40)
            b.Save(Carpeta("Servicios") & "logo.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim archivo = Path.Combine(Path.GetTempPath(), "listado-reportes.pdf")
        Assert.True(Ui.Run(Function()
                               Dim l = Ui.F.Lreports
                               ' BorrarAqui runs before the columns and rows are cleared, so
                               ' leftovers of earlier reports do not reach the listing.
                               l.BorrarAqui()
                               l.Dbh.Columns.Clear()
                               l.Dbh.Rows.Clear()
                               l.Dbh.Columns.Add("0", "Descripción")
                               l.Dbh.Columns.Add("1", "Monto")
                               l.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                               ' Eighty rows are enough to need more than one A4 page, which the
                               ' page count below checks.
                               For k = 1 To 80
                                   l.Dbh.Rows.Add("Renglón " & k, Fm(k * 10))
                               Next
                               l.lbltitulor.Text = "Listado de prueba"
                               Return l.ExportarPdf(archivo)
                           End Function))
        ' Written, closed (readable again at once), with the logo and over two A4 pages.
        Dim texto = Text.Encoding.ASCII.GetString(File.ReadAllBytes(archivo))
        ' Reading the file right after ExportarPdf returns shows the writer has closed it.
        Assert.StartsWith("%PDF", texto)
        ' The image is checked only when ImpPres is not "Tipo 1".
        If M.ImpPres.ToString <> "Tipo 1" Then Assert.Contains("/Image", texto)
        ' The regex counts "/Type /Page" entries not followed by "s", so the /Pages tree node is
        ' left out. At least two are required.
        Assert.True(Text.RegularExpressions.Regex.Matches(texto, "/Type\s*/Page[^s]").Count >= 2)
    End Sub

    <Fact>
    Public Sub ListadoEnPdfConCeldaNulaDevuelveFalsoSinArchivo()
        Programa.Iniciar()
        Dim archivo = Path.Combine(Path.GetTempPath(), "listado-nulo.pdf")
        ' Left of a DBNull cell fails with the text block open.
        Assert.False(Ui.Run(Function()
                                Dim l = Ui.F.Lreports
                                l.Dbh.Columns.Clear()
                                l.Dbh.Rows.Clear()
                                l.Dbh.Columns.Add("0", "Descripción")
                                ' The single cell is DBNull, which makes ExportarPdf fail partway
                                ' through.
                                l.Dbh.Rows.Add(DBNull.Value)
                                Return l.ExportarPdf(archivo)
                            End Function))
        ' After the failure ExportarPdf returns False and no file is left at the path.
        Assert.False(File.Exists(archivo))
    End Sub

    <Fact>
    Public Sub PaginaDeNotificaciones()
        Programa.Iniciar()
        ' RepNoticiasfind writes the notices page and shows it in web1.
        Ui.Run(Sub() Call New Global.Colegios.Espreports().RepNoticiasfind())
        Dim fecha = Ui.Run(Function() Ui.F.Main.LblFecaja.Text)
        ' The page name is "tdnw" plus the institution's rif, a space and the first two characters
        ' of the cash date, with "/" and "-" removed, under RutaLocal's Update folder.
        Dim archivo = (M.RutaLocal.ToString & "Update\tdnw" & Replace(Replace(M.RifEmpresa.ToString & " " & Strings.Left(fecha, 2), "/", ""), "-", "") & ".htm").Replace("\", "/")
        Assert.Contains("Notificaciones y Alertas del día " & fecha, File.ReadAllText(archivo))
        ' web1 shows the page's text, not its markup.
        Ui.Run(Sub()
                   Dim w = Ui.F.web1
                   Assert.True(w.Visible)
                   Assert.Contains("Notificaciones y Alertas del día " & fecha, w.wbro1.Text)
                   Assert.DoesNotContain("<span", w.wbro1.Text)
                   w.Close()
               End Sub)
    End Sub

    ''' <summary>An SMTP listener on 127.0.0.1 for one message; keeps its headers and decoded body.</summary>
    Private Class SmtpDePrueba
        ''' <summary>
        ''' The port chosen by the system once the listener starts. The test puts it into the mail
        ''' settings.
        ''' </summary>
        Friend ReadOnly Puerto As Integer
        ''' <summary>
        ''' Headers as sent, followed by the decoded body. It stays "" until a message ends with
        ''' ".".
        ''' </summary>
        Friend Recibido As String = ""
        ''' <summary>
        ''' Set once the session ends and the listener stops, so the test can wait on it.
        ''' </summary>
        Friend ReadOnly Listo As New ManualResetEvent(False)
        ''' <summary>
        ''' Port 0 lets the system pick a free port on the loopback address.
        ''' </summary>
        Private ReadOnly Oyente As New TcpListener(IPAddress.Loopback, 0)

        ''' <summary>
        ''' Start must come before reading LocalEndpoint, because the port is only assigned then.
        ''' The background thread does not keep the process alive if the mail never arrives.
        ''' </summary>
        Sub New()
            Oyente.Start()
            Puerto = CType(Oyente.LocalEndpoint, IPEndPoint).Port
            Call New Thread(AddressOf Atender) With {.IsBackground = True}.Start()
        End Sub

        ''' <summary>
        ''' Serves a single client. Outside DATA every command gets "250 OK" and DATA gets "354".
        ''' Inside DATA, lines are collected until a lone ".", after which the message is stored and
        ''' the server returns to command mode.
        ''' </summary>
        Private Sub Atender()
            Using c = Oyente.AcceptTcpClient(), r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream())
                ' SMTP replies end in CR LF. AutoFlush sends each reply before the next read
                ' blocks.
                w.NewLine = vbCrLf
                w.AutoFlush = True
                w.WriteLine("220 prueba")
                ' Nothing means command mode, and a builder means DATA lines are being collected.
                Dim datos As Text.StringBuilder = Nothing
                Do
                    Dim linea = r.ReadLine()
                    ' A closed stream or QUIT ends the session.
                    If linea Is Nothing OrElse linea.StartsWith("QUIT") Then Exit Do
                    If datos Is Nothing Then
                        If linea.StartsWith("DATA") Then datos = New Text.StringBuilder
                        w.WriteLine(If(datos Is Nothing, "250 OK", "354 fin con ."))
                    ElseIf linea <> "." Then
                        datos.Append(linea & vbCrLf)
                    Else
                        ' Splits at the first blank line only, separating headers from body.
                        Dim partes = datos.ToString.Split(New String() {vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
                        ' The body is decoded from Base64 into UTF-8 text once its line breaks are
                        ' removed. The assertions can then search the readable content.
                        Recibido = partes(0) & Text.Encoding.UTF8.GetString(Convert.FromBase64String(partes(1).Replace(vbCrLf, "")))
                        datos = Nothing
                        w.WriteLine("250 OK")
                    End If
                Loop
                w.WriteLine("221 adios")
            End Using
            ' The listener stops before Listo is set, so the port is free once the waiting test
            ' resumes.
            Oyente.Stop()
            Listo.Set()
        End Sub
    End Class

    <Fact>
    Public Sub CorreoDiarioConFinancieroAdministrativoYSeguridad()
        Programa.Iniciar()
        ' The cash date drives the financial and purchase rows, while the security log uses Today.
        Dim d = Ui.Run(Function() CDate(Ui.F.Main.LblFecaja.Text))
        TestDb.Exec("insert into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda) values(93,'EFECTIVO C',1,0)")
        TestDb.Exec("insert into ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sdatepayme,sdatepay,sref,suser) values(9501,93,1,0,116,116,1,@p0,@p0,'R-9501','')", d)
        TestDb.Exec("insert into lbcompras(lbref,lbfecha,lbrif,lbnombre,lbnfac,lbnnc,lbtotal,lbbase1,lbiva1,lbanula,lgasto) values('9501',@p0,'J9','PROVEEDOR','F9','',58,50,8,0,0)", d)
        ' The log name and line date come from Today, matching the daily security section.
        File.WriteAllLines(Carpeta("Cuentas") & "log" & Today.ToString("MMyyyy") & ".log", {Today.ToString("dd/MM/yyyy") & vbTab & "08:00" & vbTab & "ADMIN" & vbTab & "OPERADOR1" & vbTab & "CAJA1" & vbTab & "Inicio de sesión"})
        ' The server starts listening before the mail is sent, so the connection is not refused.
        Dim servidor As New SmtpDePrueba
        Dim correo As New Global.Colegios.Correo
        ' The current mail settings and send flags are kept so the Finally block can restore them.
        Dim antes = correo.Open_Correo()
        Dim antesParam = M.ParamEmailSends.ToString
        Try
            ' Mail settings: from, server, port, user, key, recipient, SSL; sections 1, 2 and 7.
            correo.Save_Correo(String.Join(ChrW(166), {"colegio@prueba.example", "127.0.0.1", CStr(servidor.Puerto), "", "", "direccion@prueba.example", "0"}))
            M.ParamEmailSends.Length = 0
            M.ParamEmailSends.Append("1100001000")
            Ui.Run(Sub() Call New Global.Colegios.Espreports().PrepararCorreoaEnviar())
            ' Waits up to 30 seconds for the session to end. The message is the assertion's
            ' failure text.
            Assert.True(servidor.Listo.WaitOne(30000), "no llegó el correo")
        Finally
            M.ParamEmailSends.Length = 0
            M.ParamEmailSends.Append(antesParam)
            ' When no settings existed before, the saved file is deleted; otherwise the earlier
            ' settings are written back. The inserted rows are removed as well.
            If antes = "" Then File.Delete(Carpeta("Data") & "mcorreo.dat") Else correo.Save_Correo(antes)
            TestDb.Exec("delete from ispagos where sidped=9501")
            TestDb.Exec("delete from lbcompras where lbref='9501'")
        End Try
        ' Texts with accents are expected HTML-encoded in the body, so they are encoded the same
        ' way here.
        For Each parte In {"direccion@prueba.example", "Reporte financiero Todos los movimientos", "EFECTIVO C", "R-9501",
                           "Reporte Administrativo", WebUtility.HtmlEncode("Compras del período"),
                           "Informe de Seguridad del día", WebUtility.HtmlEncode("Inicio de sesión")}
            Assert.Contains(parte, servidor.Recibido)
        Next
    End Sub

    ''' <summary>Chooses the import type, reads the file, reviews and imports, as the buttons do.</summary>
    Private Shared Function Importar(menu As Func(Of Global.Colegios.ImportProdfromfiles, ToolStripMenuItem), lineas As String(), extension As String) As String()
        ' A Guid in the name gives each call its own file. The extension selects how the file is
        ' read.
        Dim archivo = Path.Combine(Path.GetTempPath(), "importar-" & Guid.NewGuid().ToString("N") & extension)
        File.WriteAllLines(archivo, lineas)
        Return Ui.Run(Function()
                          Dim f = Ui.F.ImportProdfromfiles
                          f.MdiParent = Ui.F.Main
                          f.Show()
                          ' The menu item picks the import type before the file is opened.
                          menu(f).PerformClick()
                          Dim abrir = f.GetType().GetMethod("AbrirArchivo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                          ' AbrirArchivo is private and is invoked through reflection. It must
                          ' return True for the file to be loaded.
                          Assert.True(CBool(abrir.Invoke(f, {archivo})))
                          ' Preparation, review and import run in the order the buttons are meant
                          ' to be used.
                          f.PreparationPrevia()
                          f.tlrevisar.PerformClick()
                          f.tliniciar.PerformClick()
                          ' What stays in the list is what could not be written.
                          Dim r = f.dbi1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)).ToArray()
                          f.Close()
                          Return r
                      End Function)
    End Function

    <Fact>
    Public Sub ImportaOtrosConceptosYMarcaElRepetido()
        Programa.Iniciar()
        TestDb.Exec("insert into servicios(scode,sdescribe) values('RDUP','YA EXISTE')")
        ' Código;Descripción;Extras;Precio Costo;Precio Venta;Impuesto; a row without code is left out.
        Assert.Equal({"FALLA-RDUP"}, Importar(Function(f) f.MnuOtrosConceptos, {"RNUEVO;MATRICULA R;;10;20;0", "RDUP;REPETIDO;;1;2;0", ";SIN CODIGO;;1;2;0"}, ".csv"))
        Assert.Equal("MATRICULA R", CStr(TestDb.Scalar("select sdescribe from servicios where scode='RNUEVO'")))
        ' The existing description is kept, so a repeated code never overwrites a row.
        Assert.Equal("YA EXISTE", CStr(TestDb.Scalar("select sdescribe from servicios where scode='RDUP'")))
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from servicios where sdescribe='SIN CODIGO'")))
        ' The row marked as failed, read again, is not written under the marked code.
        Importar(Function(f) f.MnuOtrosConceptos, {"FALLA-RDUP;REPETIDO;;1;2;0"}, ".csv")
        ' No code starting with FALLA is written, so the mark prevents a retry from creating a
        ' record.
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from servicios where scode like 'FALLA%'")))
        ' Moving a field down with none selected moves the first one.
        Ui.Run(Sub()
                   Dim f = Ui.F.ImportProdfromfiles
                   f.MdiParent = Ui.F.Main
                   f.Show()
                   f.MnuOtrosConceptos.PerformClick()
                   ' ToolStripButton3 is clicked with nothing selected in listinicia.
                   f.ToolStripButton3.PerformClick()
                   ' The first two fields swap, leaving Descripción above Código.
                   Assert.Equal({"Descripción", "Código"}, f.listinicia.Items.Cast(Of String).Take(2).ToArray())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportaClientesProveedoresRepresentantesYAlumnos()
        Programa.Iniciar()
        ' A tab-separated .txt is accepted as well. Both rows leave the list, so the row without a
        ' rif is dropped rather than kept as failed.
        Assert.Empty(Importar(Function(f) f.MnuClientes, {"J-3011-1" & vbTab & "CLIENTE IMPORTADO", "" & vbTab & "SIN RIF"}, ".txt"))
        ' Hyphens are removed from the rif, so "J-3011-1" is stored as "J30111".
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from clientes where crif='J30111' and cnombre='CLIENTE IMPORTADO'")))
        Assert.Empty(Importar(Function(f) f.MnuProveedores, {"J-222;PROVEEDOR IMPORTADO", ";SIN RIF"}, ".csv"))
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from proveedores where snombre='PROVEEDOR IMPORTADO'")))
        ' The second row has a cédula but an empty name, and still nothing is left in the list.
        Assert.Empty(Importar(Function(f) f.MnuRepresentantes, {"V-333;MADRE IMPORTADA", "V-334;"}, ".csv"))
        ' LIKE allows the stored name to have more after it.
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from representantes where rnombre like 'MADRE IMPORTADA%'")))
        Assert.Empty(Importar(Function(f) f.MnuAlumnos, {"V-444;ALUMNO IMPORTADO", ";SIN CEDULA"}, ".csv"))
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from alumnos where anombre like 'ALUMNO IMPORTADO%'")))
        ' With neither a representative's nor a father's cédula the father is not made representative.
        Assert.Equal(0, CInt(TestDb.Scalar("select atime from alumnos where anombre like 'ALUMNO IMPORTADO%'")))
        ' The client without a rif is not written at all.
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from clientes where cnombre='SIN RIF'")))
    End Sub
End Class

Imports System.IO
Imports System.Reflection
Imports M = Colegios.ModMain

''' <summary>
''' The reports catalogue by family, on rows each test inserts: what the result window (Lreports,
''' RventasNew, Libros, Rfinanciero) holds in its grid and totals. Also a PDF listing, the notices
''' page and the import from files.
''' </summary>
Public Class ReportesTests

    Private Shared Function Fm(v As Double) As String
        Return M.My_Formati(v, M.DecTot, 1)
    End Function

    Private Shared Function Hoy() As Date
        Return Ui.Run(Function() CDate(Ui.F.Main.LblFecaja.Text))
    End Function

    ''' <summary>The institution's folder (RutaMain & EmpFolder) with "/" separators.</summary>
    Private Shared Function Carpeta(sub_ As String) As String
        Dim d = (M.RutaMain.ToString & M.EmpFolder).Replace("\", "/") & sub_
        Directory.CreateDirectory(d)
        Return d & "/"
    End Function

    ''' <summary>
    ''' Runs a catalogue entry the way the user does: mode and date, category, the row with the
    ''' report key focused, then Enter (SegundaMuestra). Returns the messages shown.
    ''' </summary>
    Private Shared Sub Correr(modo As String, fecha As Date, categoria As Integer, clave As Integer, Optional fecha2 As Date = Nothing)
        Ui.Run(Sub()
                   Dim r = Ui.F.Reportes
                   r.MdiParent = Ui.F.Main
                   r.Show()
                   r.cmbramgo.Text = modo
                   r.date1.Value = fecha
                   r.date2.Value = If(fecha2 = Nothing, fecha, fecha2)
                   r.AReportes_List(modo, categoria)
                   Dim fila As ListViewItem = Nothing
                   For Each it As ListViewItem In r.LvReportes.Items
                       If it.SubItems(1).Text = CStr(clave) Then fila = it
                   Next
                   Assert.True(fila IsNot Nothing, "la clave " & clave & " no está en la lista " & modo & " de la categoría " & categoria)
                   r.LvReportes.FocusedItem = fila
                   r.PrimeraMuestra()
                   r.SegundaMuestra()
               End Sub)
    End Sub

    Private Shared Sub Vaciar(ParamArray tablas As String())
        For Each t In tablas
            TestDb.Exec("delete from " & t)
        Next
    End Sub

    Private Shared Function Celda(c As Integer, f As Integer) As String
        Return Ui.Run(Function() CStr(Ui.F.Lreports.Dbh.Item(c, f).Value))
    End Function

    Private Shared Function Filas() As Integer
        Return Ui.Run(Function() Ui.F.Lreports.Dbh.Rows.Count)
    End Function

    Private Shared Function Etiqueta(nombre As String) As String
        Return Ui.Run(Function() Ui.F.Lreports.Controls.Find(nombre, True)(0).Text)
    End Function

    Private Shared Sub InsertarVenta(pedido As Integer, tipo As String, numero As String, fecha As Date, cliente As String, rif As String, total As Double, Optional base1 As Double = 0, Optional iva1 As Double = 0, Optional exento As Double = 0, Optional igtf As Double = 0, Optional condicion As String = "CONTADO", Optional usuario As String = "OPERADOR1", Optional costo As Double = 0)
        TestDb.Exec("insert into ventas(fpedid,fnumero,fnfact2,fdate,ftipo,fhora,fclienten,fclienterif,ftotal,fbase1,fiva1,fexento,fespec,fcondicion,fuser,fequipo,fcostot,fameri,fvaliv1) values(@p0,@p1,@p1,@p2,@p3,'10:00',@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,'CAJA1',@p13,40,16)",
                    pedido, numero, fecha, tipo, cliente, rif, total, base1, iva1, exento, igtf, condicion, usuario, costo)
    End Sub

    <Fact>
    Public Sub GradosDeudasDelPeriodo()
        Programa.Iniciar()
        Vaciar("pdeuda_per", "alumnos", "grados_todos", "aulas")
        Dim periodo = M.Now_periodo.ToString
        TestDb.Exec("insert into grados_todos(gid,ggrado) values(1,'PRIMER GRADO')")
        TestDb.Exec("insert into aulas(codaula,detalle,seccion,profesor) values(1,'AULA 1','A','PROF. LUISA')")
        TestDb.Exec("insert into alumnos(aid,anombre,arif) values(1,'ANA PEREZ','V1001'),(2,'LUIS DIAZ','V1002')")
        TestDb.Exec("insert into pdeuda_per(pid,pperiodo,pidgrado,psecc,im1,m1,im2,m2,mstatus) values(1,@p0,1,1,100,40,100,0,0),(2,@p0,1,1,50,50,0,0,0)", periodo)
        Correr("Mes", Hoy(), 1, 5)
        Assert.Equal(2, Filas())
        Assert.Equal("1", Celda(0, 0))
        Assert.Equal(Fm(200), Celda(8, 0))
        Assert.Equal(Fm(40), Celda(9, 0))
        Assert.Equal(Fm(160), Celda(10, 0))
        Assert.Equal("PRIMER GRADO", Celda(3, 0))
        Assert.Equal("2", Etiqueta("lblp1"))
        Assert.Equal(Fm(250), Etiqueta("lblp2"))
        Assert.Equal(Fm(90), Etiqueta("lblp3"))
        Assert.Equal(Fm(160), Etiqueta("lblp4"))
        Assert.Equal("3", Etiqueta("Label1"))
        Assert.True(Ui.Run(Function() Ui.F.Lreports.Visible))
    End Sub

    <Fact>
    Public Sub GradosPagosDelPeriodo()
        Programa.Iniciar()
        Vaciar("pdeuda_per", "alumnos", "grados_todos")
        Dim periodo = M.Now_periodo.ToString
        TestDb.Exec("insert into alumnos(aid,anombre,arif) values(7,'MARIA ROJAS','V2007')")
        TestDb.Exec("insert into pdeuda_per(pid,pperiodo,pidgrado,psecc,im9,m9,im10,m10,mstatus) values(7,@p0,1,1,120,120,120,60,0)", periodo)
        Dim ok = Ui.Run(Function() New Global.Colegios.ReportsAll().Report_PagosPerio(0, periodo, 0))
        Assert.True(ok)
        Assert.Equal(1, Filas())
        Assert.Equal(33, Ui.Run(Function() Ui.F.Lreports.Dbh.Columns.Count))
        Assert.Equal(Fm(240), Celda(30, 0))
        Assert.Equal(Fm(180), Celda(31, 0))
        Assert.Equal(Fm(60), Celda(32, 0))
    End Sub

    <Fact>
    Public Sub InscripcionesDelDiaYListadoDeAlumnos()
        Programa.Iniciar()
        Vaciar("alumnos")
        Dim d = Hoy()
        TestDb.Exec("insert into alumnos(aid,anombre,arif,agrado,aseccion,aulpagof,amensual,aastatus,afechanac,aabono) values(3,'PEDRO GIL','V-3003','SEGUNDO','B',@p0,150.5,0,'2015-05-01',10),(4,'ROSA MAR','V4004','TERCERO','A','2001-01-01',90,0,'2014-02-01',0),(5,'RETIRADO','V5005','TERCERO','A',@p0,90,1,'2014-02-01',0)", d)
        Correr("Día", d, 1, 1)
        Assert.Equal(1, Filas())
        Assert.Equal("PEDRO GIL", Celda(2, 0))
        Assert.Equal(Format(150.5, "#,##0.00"), Celda(7, 0))
        Assert.Equal("0", Etiqueta("Label1"))

        Correr("Mes", d, 3, 3)
        Assert.Equal(2, Filas())
        Assert.Equal("V3003", Celda(2, 0))
        Assert.Equal(Fm(10), Celda(11, 0))
        Assert.Equal("7", Etiqueta("Label1"))
    End Sub

    <Fact>
    Public Sub SeguridadDelMesYDelDia()
        Programa.Iniciar()
        Dim d = Hoy()
        Dim f = Carpeta("Cuentas") & "log" & d.ToString("MMyyyy") & ".log"
        Dim dia = d.ToString("dd/MM/yyyy")
        File.WriteAllLines(f, {dia & vbTab & "08:00" & vbTab & "ADMIN" & vbTab & "OPERADOR1" & vbTab & "CAJA1" & vbTab & "Inicio de sesión",
                               "01/01/1999" & vbTab & "09:00" & vbTab & "OTRO" & vbTab & "" & vbTab & "CAJA2" & vbTab & "Cambio de clave"})
        Correr("Mes", d, 6, 25)
        Assert.Equal(2, Filas())
        Assert.Equal("11", Etiqueta("Label1"))
        Correr("Día", d, 6, 68)
        Assert.Equal(1, Filas())
        Assert.Equal("Inicio de sesión", Celda(5, 0))
    End Sub

    <Fact>
    Public Sub DocumentosDelDiaEnRventasNew()
        Programa.Iniciar()
        Vaciar("ventas", "ispagos")
        Dim d = Hoy()
        InsertarVenta(1, "FCT", "00000001", d, "ANA PEREZ", "V1001", 116, 100, 16)
        InsertarVenta(2, "NCD", "00000001", d, "ANA PEREZ", "V1001", 58, 50, 8)
        InsertarVenta(3, "FCT", "00000002", d, "Anulado", "", 0)
        InsertarVenta(4, "FCT", "00000003", d, "J EMPRESA", "J3003", 232, 200, 32, condicion:="CREDITO")
        TestDb.Exec("insert into ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sdatepayme,stipodoc) values(1,1,1,0,116,116,1,@p0,0),(4,2,2,1,232,5.8,40,@p0,0)", d)
        Correr("Día", d, 7, 8)
        Ui.Run(Sub()
                   Dim r = Ui.F.RventasNew
                   Assert.True(r.Visible)
                   Assert.Equal(4, r.Db1.Rows.Count)
                   Assert.Equal("FCT", r.Db1.Item(1, 0).Value)
                   Assert.Equal("ANA PEREZ", r.Db1.Item(5, 0).Value)
                   Assert.Equal(116.0, CDbl(r.Db1.Item(8, 0).Value))
                   Assert.Equal("2", r.LblCampo1.Text)
                   Assert.Equal("1", r.LblCampo3.Text)
                   Assert.Equal("1", r.LblCampo5.Text)
                   Assert.Equal("1", r.LblCampo9.Text)
                   Assert.Equal(M.My_Formati(116, 2), r.lte1.Text)
                   Assert.Equal(M.My_Formati(5.8, 2), r.lte12.Text)
               End Sub)

        ' Reporte Rápido estilo Z (code 28): the same counts as title rows and values.
        Correr("Día", d, 7, 75)
        Assert.Equal("28", Etiqueta("Label1"))
        Assert.Equal("*** FISCAL", Celda(0, 0))
        Dim textos As New List(Of String)
        For k = 0 To Filas() - 1
            textos.Add(Celda(0, k) & "=" & Celda(1, k))
        Next
        Assert.Contains("Total de Operaciones=4", textos)
        Assert.Contains("Facturas=2", textos)
        Assert.True(Ui.Run(Function() Ui.F.Lreports.tlticket.Visible))

        ' Profit: sales without tax less cost, credit notes subtract.
        Ui.Run(Sub() Ui.F.RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick())
        Assert.Equal(Fm(250), Etiqueta("lblp1"))
    End Sub

    <Fact>
    Public Sub FinancieroPorMedioDePago()
        Programa.Iniciar()
        Vaciar("ispagos", "fmediospagos")
        Dim d = Hoy()
        TestDb.Exec("insert into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda) values(1,'EFECTIVO',1,0),(2,'ZELLE',4,1)")
        TestDb.Exec("insert into ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sdatepayme,sdatepay,sref,suser) values(1,1,1,0,100,100,1,@p0,@p0,'',''),(2,1,1,0,50,50,1,@p0,@p0,'',''),(3,2,4,1,400,10,40,@p0,@p0,'REF77','')", d)
        Ui.Run(Sub()
                   Dim r = Ui.F.Rfinanciero
                   r.SetDatosIniciales("", "", d.ToShortDateString, d.ToShortDateString, "Reporte Financiero", 0, 0, 0, False, True)
                   Assert.Equal(3, r.Dbcaja.Rows.Count)
                   Assert.Equal("ZELLE", r.Dbcaja.Item(1, 2).Value)
                   Assert.Equal("REF77", r.Dbcaja.Item(20, 2).Value)
                   Assert.Equal(M.My_Formati(400, 2), r.Dbcaja.Item(9, 2).Value)
                   ' Two media and the grand total.
                   Assert.Equal(3, r.DbTotalMedios.Rows.Count)
                   Assert.Equal(M.My_Formati(150, 2), r.DbTotalMedios.Item(3, 0).Value)
                   Assert.Equal(M.My_Formati(10, 2), r.DbTotalMedios.Item(2, 1).Value)
                   Assert.Equal(M.My_Formati(550, 2), r.DbTotalMedios.Item(3, 2).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub LibrosDeVentasYCompras()
        Programa.Iniciar()
        Vaciar("ventas", "lbcompras")
        Dim d = Hoy()
        InsertarVenta(10, "FCT", "00000010", d, "J EMPRESA", "J1234", 116, 100, 16)
        InsertarVenta(11, "FCT", "00000011", d, "PEDRO GIL", "V3003", 58, 50, 8, igtf:=58)
        InsertarVenta(12, "NCD", "00000012", d, "PEDRO GIL", "V3003", 11.6, 10, 1.6)
        TestDb.Exec("insert into lbcompras(lbref,lbfecha,lbrif,lbnombre,lbnfac,lbnnc,lbtotal,lbbase1,lbiva1,lbanula,lgasto) values('1',@p0,'J9','PROVEEDOR','F1','',232,200,32,0,0)", d)
        Correr("Mes", d, 5, 24)
        Ui.Run(Sub()
                   Dim l = Ui.F.Libros
                   Assert.True(l.Visible)
                   Assert.Equal(3, l.dbv.Rows.Count)
                   Assert.Equal(162.4, CDbl(l.lblp1.Text), 2)
                   Assert.Equal(140.0, CDbl(l.lblp3.Text), 2)
                   Assert.Equal(22.4, CDbl(l.lblp4.Text), 2)
                   Assert.Equal(116.0, CDbl(l.lblp13.Text), 2)
                   Assert.Equal(46.4, CDbl(l.lblp14.Text), 2)
                   Assert.Equal(58.0, CDbl(l.lblp20.Text), 2)
                   Assert.Equal(1, l.dbc.Rows.Count)
                   Assert.Equal(232.0, CDbl(l.elblp1.Text), 2)
                   Assert.Equal(32.0, CDbl(l.elblp4.Text), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentosConIGTF()
        Programa.Iniciar()
        Vaciar("ventas")
        Dim d = Hoy()
        InsertarVenta(20, "FCT", "00000020", d, "ANA PEREZ", "V1001", 1000, igtf:=1000)
        InsertarVenta(21, "NCD", "00000021", d, "ANA PEREZ", "V1001", 200, igtf:=200)
        InsertarVenta(22, "FCT", "00000022", d, "SIN IGTF", "V1", 500)
        Correr("Día", d, 7, 95)
        Assert.Equal(2, Filas())
        Assert.Equal("38", Etiqueta("Label1"))
        Assert.Equal("2", Etiqueta("lblp1"))
        Assert.Equal(Fm(800), Etiqueta("lblp4"))
        Assert.Equal(Fm(24), Etiqueta("lblp5"))
    End Sub

    <Fact>
    Public Sub ChequesRecibidosYEmitidos()
        Programa.Iniciar()
        Dim d = Hoy()
        Dim f = Carpeta("Servicios") & "CHK" & d.ToString("MM-yyyy") & ".cqs"
        File.WriteAllLines(f, {d.ToShortDateString & vbTab & "1" & vbTab & "0001" & vbTab & "BANCO A" & vbTab & "100" & vbTab & "5" & vbTab & "Cobro",
                               d.ToShortDateString & vbTab & "2" & vbTab & "0002" & vbTab & "BANCO B" & vbTab & "70" & vbTab & "6" & vbTab & "Pago"})
        Correr("Mes", d, 8, 57)
        Assert.Equal(1, Filas())
        Assert.Equal("0001", Celda(1, 0))
        Correr("Mes", d, 8, 58)
        Assert.Equal(1, Filas())
        Assert.Equal("0002", Celda(1, 0))
    End Sub

    <Fact>
    Public Sub ListadoEnPdfConLogo()
        Programa.Iniciar()
        Dim logo = Carpeta("Servicios") & "logo.png"
        Using b As New Drawing.Bitmap(40, 40)
            Using g = Drawing.Graphics.FromImage(b)
                g.Clear(Drawing.Color.SteelBlue)
            End Using
            b.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim archivo = Path.Combine(Path.GetTempPath(), "listado-reportes.pdf")
        If File.Exists(archivo) Then File.Delete(archivo)
        Dim hecho = Ui.Run(Function()
                               Dim l = Ui.F.Lreports
                               l.BorrarAqui()
                               l.Dbh.Columns.Clear()
                               l.Dbh.Rows.Clear()
                               l.Dbh.Columns.Add("0", "Descripción")
                               l.Dbh.Columns.Add("1", "Monto")
                               l.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                               For k = 1 To 80
                                   l.Dbh.Rows.Add("Renglón " & k, Fm(k * 10))
                               Next
                               l.lbltitulor.Text = "Listado de prueba"
                               Return l.ExportarPdf(archivo)
                           End Function)
        Assert.True(hecho)
        Dim bytes = File.ReadAllBytes(archivo)
        Dim texto = Text.Encoding.ASCII.GetString(bytes)
        Assert.StartsWith("%PDF", texto)
        If M.ImpPres.ToString <> "Tipo 1" Then Assert.Contains("/Image", texto)
        ' 80 rows do not fit on one A4 page.
        Assert.True(Text.RegularExpressions.Regex.Matches(texto, "/Type\s*/Page[^s]").Count >= 2)
    End Sub

    <Fact>
    Public Sub PaginaDeNotificaciones()
        Programa.Iniciar()
        Ui.Run(Sub() Call New Global.Colegios.Espreports().RepNoticiasfind())
        Dim fecha = Ui.Run(Function() Ui.F.Main.LblFecaja.Text)
        Dim archivo = (M.RutaLocal.ToString & "Update\tdnw" & Replace(Replace(M.RifEmpresa.ToString & " " & Strings.Left(fecha, 2), "/", ""), "-", "") & ".htm").Replace("\", "/")
        Assert.True(File.Exists(archivo), archivo)
        Assert.Contains("Notificaciones y Alertas del día " & fecha, File.ReadAllText(archivo))
        Ui.Run(Sub()
                   Dim w = Ui.F.web1
                   Assert.True(w.Visible)
                   Assert.Equal("Notificaciones y Alertas", w.Text)
                   Assert.Contains("Notificaciones y Alertas del día " & fecha, w.wbro1.Text)
                   Assert.DoesNotContain("<span", w.wbro1.Text)
                   w.Close()
               End Sub)
    End Sub

    ''' <summary>Chooses the import type, reads the file, reviews and imports, as the buttons do.</summary>
    Private Shared Function Importar(menu As Func(Of Global.Colegios.ImportProdfromfiles, ToolStripMenuItem), lineas As String(), extension As String) As List(Of String)
        Dim archivo = Path.Combine(Path.GetTempPath(), "importar-" & Guid.NewGuid().ToString("N") & extension)
        File.WriteAllLines(archivo, lineas)
        Return Ui.Run(Function()
                          Dim f = Ui.F.ImportProdfromfiles
                          f.MdiParent = Ui.F.Main
                          f.Show()
                          menu(f).PerformClick()
                          Dim abrir = f.GetType().GetMethod("AbrirArchivo", BindingFlags.NonPublic Or BindingFlags.Instance)
                          Assert.True(CBool(abrir.Invoke(f, {archivo})))
                          f.PreparationPrevia()
                          f.tlrevisar.PerformClick()
                          f.tliniciar.PerformClick()
                          Dim r As New List(Of String)
                          For k = 0 To f.dbi1.Rows.Count - 1
                              r.Add(CStr(f.dbi1.Item(0, k).Value))
                          Next
                          f.Close()
                          Return r
                      End Function)
    End Function

    <Fact>
    Public Sub ImportaOtrosConceptosYMarcaElRepetido()
        Programa.Iniciar()
        Vaciar("servicios")
        TestDb.Exec("insert into servicios(scode,sdescribe) values('S2','YA EXISTE')")
        ' Código;Descripción;Extras;Precio Costo;Precio Venta;Impuesto (the default field order)
        Dim filas = Importar(Function(f) f.MnuOtrosConceptos, {"S1;MATRICULA;;10;20;0", "S2;REPETIDO;;1;2;0", ";SIN CODIGO;;1;2;0"}, ".csv")
        ' Only the row that could not be written stays in the list, marked.
        Assert.Equal({"FALLA-S2"}, filas.ToArray())
        Assert.Equal("MATRICULA", CStr(TestDb.Scalar("select sdescribe from servicios where scode='S1'")))
        Assert.Equal("YA EXISTE", CStr(TestDb.Scalar("select sdescribe from servicios where scode='S2'")))
    End Sub

    <Fact>
    Public Sub ImportaClientesProveedoresRepresentantesYAlumnos()
        Programa.Iniciar()
        Vaciar("clientes", "proveedores", "representantes", "alumnos")
        Dim c = Importar(Function(f) f.MnuClientes, {"J-111" & vbTab & "CLIENTE UNO", "" & vbTab & "SIN RIF"}, ".txt")
        Assert.Empty(c)
        Assert.True(1 = CInt(TestDb.Scalar("select count(*) from clientes where crif='J111' and cnombre='CLIENTE UNO'")), String.Join(" / ", Ui.Messages))
        Dim p = Importar(Function(f) f.MnuProveedores, {"J-222;PROVEEDOR UNO", ";SIN RIF"}, ".csv")
        Assert.Empty(p)
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from proveedores where snombre='PROVEEDOR UNO'")))
        Dim r = Importar(Function(f) f.MnuRepresentantes, {"V-333;MADRE UNO", "V-334;"}, ".csv")
        Assert.Empty(r)
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from representantes where rnombre like 'MADRE UNO%'")))
        Dim a = Importar(Function(f) f.MnuAlumnos, {"V-444;ALUMNO UNO", ";SIN CEDULA"}, ".csv")
        Assert.Empty(a)
        Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from alumnos where anombre like 'ALUMNO UNO%'")))
    End Sub
End Class

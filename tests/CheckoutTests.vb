Imports System.IO
Imports M = Colegios.ModMain

''' <summary>
''' Checkout (Pago), the payment media (MediosPagosAdd and the Tpay dialogs), invoicing to PDF and the
''' rows it leaves in ventas, docventas, ispagos and deudacustomerlist.
''' </summary>
Public Class CheckoutTests

    ''' <summary>Runs the action later on the UI thread (so a modal dialog it opens does not block the test).</summary>
    Private Shared Sub Post(action As Action)
        Ui.Run(Sub() Ui.F.Main.BeginInvoke(New MethodInvoker(Sub() action())))
    End Sub

    Private Shared Function Esperar(Of T As Form)() As T
        Dim f As T = Nothing
        If Not Ui.WaitFor(Function()
                              f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                              Return f IsNot Nothing
                          End Function, 60) Then
            Throw New Exception("No se abrió " & GetType(T).Name & ": " & String.Join(" / ", Ui.Messages))
        End If
        Return f
    End Function

    Private Shared Sub EsperarCierre(Of T As Form)()
        If Not Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of T).Any(Function(x) x.Visible), 90) Then
            Throw New Exception(GetType(T).Name & " no se cerró: " & String.Join(" / ", Ui.Messages))
        End If
    End Sub

    ''' <summary>Station settings as setup writes them: invoicing allowed, invoices as PDF.</summary>
    Private Shared Sub ConfigurarEquipo()
        Ui.Run(Sub()
                   Dim lineas(65) As String
                   For k = 0 To 65 : lineas(k) = "Ü" : Next
                   lineas(1) = "Ü1"
                   lineas(16) = "ÜDocumento Virtual en PDF"
                   lineas(41) = "ÜCarta I"
                   Dim archivo = M.RutaMain.ToString & M.EmpFolder & "Data/" & M.YoSoy & "_con.ini"
                   Directory.CreateDirectory(Path.GetDirectoryName(archivo))
                   File.WriteAllLines(archivo, lineas)
                   M.Conf_Local_OPEN()
               End Sub)
    End Sub

    Private Shared Sub MediosyServicios()
        TestDb.Exec("delete from fmediospagos")
        TestDb.Exec("insert into fmediospagos(mpidcode,mpnombre,mptipo,mpmoneda,mpvisible,mpemiteorecibe,mpposicion) values(1,'Efectivo',1,0,0,0,1),(2,'Transferencia',4,0,0,0,2),(3,'Tarjeta Debito',2,0,0,0,3)")
        TestDb.Exec("delete from servicios")
        TestDb.Exec("insert into servicios(scode,sdescribe,scosto,sventa1,siva) values('MAT01','MATERIAL DIDACTICO',50,100,0),('UNI01','UNIFORME',80,150,0)")
    End Sub

    <Fact>
    Public Sub OtrosConceptosEnEfectivoAFacturaPDF()
        Programa.Iniciar()
        ConfigurarEquipo()
        MediosyServicios()
        ' Main > Procesos > Facturar Otros Conceptos, after its licence check (Legaliza refuses in the running program).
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
        Esperar(Of Global.Colegios.Pago)()
        Post(Sub() Ui.F.Pago.TlAddOtros.PerformClick())
        Dim l = Esperar(Of Global.Colegios.Listados)()
        Ui.Run(Sub()
                   l.Db1.CurrentCell = l.Db1(0, 0)
                   l.nucant.Value = 2
               End Sub)
        Post(Sub() l.btnseleccionar.PerformClick())
        EsperarCierre(Of Global.Colegios.Listados)()
        Dim total = Ui.Run(Function() Ui.F.Pago.LblFinal.Text)
        Console.WriteLine("Total: " & total & " msgs: " & String.Join(" / ", Ui.Messages))
        Ui.Run(Sub()
                   Ui.F.Pago.LblNcliente.Text = "CLIENTE DE CONTADO"
                   Ui.F.Pago.TxtRif.Text = "V12345678"
               End Sub)
        Post(Sub() Ui.F.Pago.Button7.PerformClick())
        Dim mp = Esperar(Of Global.Colegios.MediosPagosAdd)()
        Ui.Run(Sub() mp.Db1.CurrentCell = mp.Db1(1, 0))
        Post(Sub() mp.Selecc())
        Dim tc = Esperar(Of Global.Colegios.Tpay_Cash)()
        Post(Sub() tc.btnaceptar.PerformClick())
        EsperarCierre(Of Global.Colegios.MediosPagosAdd)()
        Console.WriteLine("Pagado: " & Ui.Run(Function() Ui.F.Pago.LblPagado.Text) & " msgs: " & String.Join(" / ", Ui.Messages))
        Post(Sub() Ui.F.Pago.BtnFacturar.PerformClick())
        EsperarCierre(Of Global.Colegios.Pago)()
        Console.WriteLine("msgs: " & String.Join(" / ", Ui.Messages))
        Dim v = TestDb.Table("select * from ventas")
        Assert.Equal(1, v.Rows.Count)
    End Sub
End Class

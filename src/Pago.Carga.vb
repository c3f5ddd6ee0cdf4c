' Shows and records payments for one order. On load it checks that the day is still open, sets up
' the form's controls, works out a reservation discount percentage, then calls CargarPagosMaked to
' fill the DbPagos grid and SumaPagos to total it. CargarPagosMaked reads the order's pending
' payments for one document type from ispagos into the shared MyData table through the shared CoN
' connection. It then rebuilds the grid rows with an icon in each row and closes the connection on
' both success and error. Closing the form warns when the paid amount already covers the final
' total and needs a Seguro authorization before it goes on to save local settings and dispose the
' form.
Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows with sstatuspayme=0 are returned. If ConectaLe fails, the sub returns before the
    ''' grid is touched, so the old rows stay.
    ''' </summary>
    Private Sub CargarPagosMaked(idpedido As Integer, stipoDocumento As Byte)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " and sstatuspayme=0"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Each old row's bitmap is disposed before the rows are cleared, so images from an
            ' earlier load are released at once and not held until garbage collection.
            For Each r As DataGridViewRow In DbPagos.Rows
                If TypeOf r.Cells(0).Value Is Image Then CType(r.Cells(0).Value, Image).Dispose()
            Next
            ' The grid is cleared only after Fill succeeds, so a failed query leaves the earlier
            ' rows on screen.
            DbPagos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    ' Fields read with Val become 0 when empty. Fields assigned straight from
                    ' ToString, such as smontoa or stipopago, throw on empty text, which jumps to
                    ' the outer Catch and skips the remaining rows.
                    Dim sidvinccpay As Byte = Val(MyData.Rows(I)("sidvinccpay").ToString)
                    Dim sdeta As String = MyData.Rows(I)("sdeta").ToString
                    Dim smoneda As String = DevMonedaSTR(CInt(MyData.Rows(I)("smoneda").ToString))
                    Dim smontoa As Double = MyData.Rows(I)("smontoa").ToString
                    Dim smontob As Double = MyData.Rows(I)("smontob").ToString
                    Dim stcambio As Double = MyData.Rows(I)("stcambio").ToString
                    Dim sidrelation As Byte = Val(MyData.Rows(I)("sidrelation").ToString)
                    Dim sidcomplent As Integer = Val(MyData.Rows(I)("sidcomplent").ToString)
                    Dim sref As String = MyData.Rows(I)("sref").ToString
                    Dim stipopago As Byte = MyData.Rows(I)("stipopago").ToString
                    Dim sdatepayme As String = FechaFormatedCustomFromYMD(MyData.Rows(I)("sdatepayme").ToString)
                    Dim stime_reg As String = MyData.Rows(I)("stime_reg").ToString
                    Dim sdatepay As String = FechaFormatedCustomFromYMD(MyData.Rows(I)("sdatepay").ToString)
                    Dim scontar As Byte = Val(MyData.Rows(I)("scontar").ToString)
                    Dim sdebehaber As Boolean = MyData.Rows(I)("sdebehaber").ToString
                    Dim dte As String = ""
                    ' Debit rows get a "-" before both amounts, so an smontob of 150 shows as "-"
                    ' followed by the formatted 150. The exchange rate is never prefixed.
                    If sdebehaber = True Then
                        dte = "-"
                    End If
                    ' Values are placed by position, so this array's order must match the columns
                    ' that ConfiguraGridPagos sets up before Pagos_Load calls this sub. Cell 0
                    ' starts as Nothing and gets the icon below.
                    DbPagos.Rows.Add(New Object() {Nothing, sdeta, smoneda,
                                                              dte & My_Formati(smontob, DecTot, 1), dte & My_Formati(smontoa, DecTot, 1),
                                                              sref, sidvinccpay, Val(MyData.Rows(I)("sidpayme").ToString), Val(MyData.Rows(I)("sidped").ToString),
                                                              ListadosProd.DevCategoriaMedioPagoSTR(stipopago), My_Formati(stcambio, DecTot, 1), sdatepayme, stime_reg,
                                                              Val(MyData.Rows(I)("sidbank").ToString), sdebehaber,
                                                              CBool(MyData.Rows(I)("sstatuspayme").ToString), CBool(MyData.Rows(I)("sambito").ToString), sdatepay,
                                                              Val(MyData.Rows(I)("sidbankget").ToString), MyData.Rows(I)("sphone").ToString, MyData.Rows(I)("sdetb").ToString, scontar, Val(MyData.Rows(I)("sfree").ToString),
    CBool(MyData.Rows(I)("sinborrable").ToString), Val(MyData.Rows(I)("stipodoc").ToString), sidcomplent, sidrelation})

                    ' The fixed height of 60 leaves room for the icon in cell 0.
                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60


                    ' The icon is chosen by sidvinccpay, so a value of 3 looks for
                    ' Servicios\ppayp3.png under the company folder and falls back to the default
                    ' image when that file is missing.
                    Dim imgtdb As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & sidvinccpay & ".png"
                    Dim ImgTOtherIdefault As String = RutaLocal.ToString & "Others\xidefault.png"
                    Try
                        If My.Computer.FileSystem.FileExists(imgtdb) = False Then
                            imgtdb = ImgTOtherIdefault
                        End If
                        ' The image is copied into a new Bitmap and the loaded one is disposed,
                        ' because Image.FromFile keeps the file locked until disposal.
                        Using imgFile As Image = Image.FromFile(imgtdb)
                            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(imgFile)
                        End Using
                    Catch ex As Exception
                        ' An image that fails to load only leaves the cell empty and does not stop
                        ' the loading loop.
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try

                Next
            End If
            ' CargarLineadeSaldoaFavor_PagoFalso runs only when the label has text. Pagos_Load
            ' clears that label before its call, so the first load skips this step.
            CN_Close(CoN)

            If LblLineaSaldoaFavor.Text <> "" Then
                CargarLineadeSaldoaFavor_PagoFalso()
            End If

        Catch ex As Exception
            ' The connection is closed here as well. Any rows added before the failure stay in the
            ' grid.
            CN_Close(CoN)
            MsgBox("No se pudieron cargar todos los pagos: " & ex.Message, MsgBoxStyle.Critical, "Pagos")
        End Try
    End Sub

    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Main.UpdateHeres()
        ' The handler returns without closing the form, so none of the setup below runs when the
        ' day is finalized.
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        Tbltop.BackColor = MyColorDordaBex
        tbltitle.BackColor = MyColorDordaBex
        lblpgo.BackColor = MyColorDordaBex
        LocalConfOpen()
        lblInformar.Text = "Total Otros Conceptos " & Mone.ToString
        lblpgo.Text = ""
        BtnDescuento.Text = "Descuento"
        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)
        lblfechae.Text = Main.LblFecaja.Text
        lblfechavence.Text = Main.LblFecaja.Text
        LblLineaSaldoaFavor.Text = ""

        ' The control-number combo is usable only when exigecontrolN is set and Pfiscal is not.
        If exigecontrolN = True And Pfiscal = False Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If

        PnlIGTF.Visible = False
        ' The IGTF panel is shown only for MyCodeCountry 862.
        If MyCodeCountry = 862 Then
            PnlIGTF.Visible = True
        End If

        cmbfacturaA.Items.Clear()
        cmbfacturaA.Items.Add("Alumno")
        cmbfacturaA.Items.Add("Cliente")
        cmbfacturaA.Items.Add("Representante")

        ' This is a default that is overwritten after loading, from lblaquienfacturo.
        cmbfacturaA.Text = "Representante"

        If lblavisa.Text <> "Inscripción" Then
            TlAddOtros.Enabled = True
            BtnAbonoAjuste.Enabled = False
            ' The adjustment payment button is enabled only when the adjustment debt is positive.
            If CDbl(lblDeudaajuste.Text) > 0 Then
                BtnAbonoAjuste.Enabled = True
            End If
            Db1.Enabled = True
        End If
        If CDbl(lblsaldoinscribe.Text) > 0 Then
            BtnDescuento.Text = "Dcto. Reserva Ins"

            Dim prdesc As Double = 0

            If CDbl(LblFinal.Text) > 0 And CDbl(lblsaldoinscribe.Text) > 0 Then
                ' With a balance of 50 and a subtotal of 400, 50/400*100 gives 12.5, which Format
                ' rounds to six decimals as 12.500000 before CDbl converts it back.
                prdesc = CDbl(Format(CDbl(lblsaldoinscribe.Text) / CDbl(lblSubTotal.Text) * 100, "00.000000"))
            End If

            lblprd.Text = prdesc
            lbldesc1.Text = CDbl(lblsaldoinscribe.Text)
        End If

        Yosumoaqui()

        eLocal_inicia(Db1)
        Main.UpdateHeres()
        ConfiguraGridPagos()
        ' Val turns an empty Tag into order 0. Document type 0 is requested.
        CargarPagosMaked(CInt(Val(LblPedidoE.Tag)), 0)
        SumaPagos()

        ' A value of 2 selects Alumno, 1 selects Cliente, and any other value selects
        ' Representante.
        If Val(lblaquienfacturo.Text) = 2 Then
            cmbfacturaA.Text = "Alumno"
        ElseIf Val(lblaquienfacturo.Text) = 1 Then
            cmbfacturaA.Text = "Cliente"
        Else
            cmbfacturaA.Text = "Representante"
        End If
        If TxtRif.Text <> "" Then
            BuscarQuienfacturar(TxtRif.Text, True, cmbfacturaA.Text)
        End If

        MetodoPrincipalToolStripMenuItem.Checked = True
        MetodoSecundarioToolStripMenuItem.Checked = False
        MetodoSecundarioToolStripMenuItem.Enabled = False

        ' The secondary invoice method can be chosen only when ImpFactAlternative is non-empty.
        If ImpFactAlternative.ToString <> "" Then
            MetodoSecundarioToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub Pagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If lblavisa.Text = "Abono Inscribe" Then
            ControlPagosPerid.Lbltotf.Text = 0
        End If
        ' For example, paid 100 against a final total of 100 triggers the warning. PlugDoneExit
        ' becomes True after authorization, so a later close does not prompt again.
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) And CDbl(LblPagado.Text) > 0 And PlugDoneExit = False Then

            MsgBox("Hey, No debería regresar a Ventas si ya recibió la totalidad del pago y esta listo para procesar,esto dejará el pago sin vinculación y se pudiese notar como un posible fraude!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Salir luego de procesado el Pago")
            Dim ByeOnTotalTrue As Object = MsgBox("¿Desea de igual forma salir luego de haber realizado la totalidad del pago?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Salir de Pagos de todos modos")
            If ByeOnTotalTrue = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                Seguro(42, "Salir de Pagos luego de haber pagado por " & LblPagado.Text)
                ' The outcome of Seguro is read from HRespA, and False cancels the close.
                If HRespA = False Then
                    e.Cancel = True
                    Exit Sub
                Else
                    PlugDoneExit = True
                    e.Cancel = False
                End If
            End If

        End If
        ' This point is reached whenever the close is not cancelled: settings are saved, the
        ' search and client fields are cleared, and the form is disposed.
        LocalConfSave()
        CerrarTeclado()
        TxtSearch.Text = ""
        LblNcliente.Text = ""
        TxtRif.Text = ""
        Me.Dispose()
    End Sub

    Private Sub BtnFacturar_Click(sender As Object, e As EventArgs) Handles BtnFacturar.Click
        ' The button and the menu item both end in FacturarLegal(0).
        FacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        FacturarLegal(0)
    End Sub
End Class

' Runs the payment form. On load it resets the payment state, enables controls according to the
' charge type and the adjustment debt, fills the billing, taxpayer and identification lists
' according to MyCodeCountry, and computes the totals. yosumoaqui is the central recalculation: it
' reads the grid db1 and groups amounts by the rate code in column 5. It applies the percentage
' held in lblprd as a discount and writes bases, taxes and the final total into labels that later
' steps read back as numbers. Addotros and btnremove add or remove extra concept rows and then
' recompute, and GuardaGrupo appends every grid row as an encrypted line to a grouping file.
Partial Public Class Pagos
    Inherits Form

    ''' <summary>
    ''' Carga el formulario de pagos con todos sus controles, valores y parámetros
    ''' iniciales necesarios para procesar un cobro.
    ''' </summary>
    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorD3xD
        eLocal_inicia(db1)

        Label6.Text = "Deuda por Ajuste " & Mone.ToString
        ' lblclon shows the adjustment debt text, so lbldeudaajuste must already be filled before
        ' the form loads.
        lblclon.Text = "de " & lbldeudaajuste.Text

        ' Zeroing the discount amount and percentage first means the CDbl(lblprd.Text) calls in
        ' yosumoaqui receive a number when no discount has been applied.
        lbldcto.Text = 0
        lblprd.Text = 0
        Label27.Text = "Total Saldo a Favor " & Mone.ToString

        Label12.Text = "Total " & Mone.ToString

        ClearPagos()
        ClearParametros()

        ' The control-number combo is usable only when exigecontrolN is set and Pfiscal is not.
        If exigecontrolN And Not Pfiscal Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If
        Label40.Text = "Total Pagado " & Mone.ToString
        lbldetcambio.Text = "Total Cambio " & Mone.ToString
        Label13.Text = Mone.ToString
        lblfechae.Text = Main.LblFecaja.Text
        lblfechavence.Text = Main.LblFecaja.Text

        ' Everything that changes the concepts starts disabled, and all of it stays locked when
        ' lblavisa reads "Inscripción".
        brnotros.Enabled = False
        btnremove.Enabled = False
        db1.Enabled = False
        grpotr.Enabled = False

        If Not lblavisa.Text = "Inscripción" Then
            brnotros.Enabled = True
            ' The adjustment group is unlocked only when adjustment debt exists and no abono has
            ' been typed yet; a non-numeric abono is reset to 0 first so CDbl cannot fail on it.
            If CDbl(lbldeudaajuste.Text) > 0 Then
                If Not IsNumeric(txtabono.Text) Then txtabono.Text = 0
                If CDbl(txtabono.Text) = 0 Then grpotr.Enabled = True
            End If
            db1.Enabled = True
        End If

        'CARGA DE LISTAS

        cmbfacturaA.Items.Clear()
        cmbfacturaA.Items.Add("Alumno")
        cmbfacturaA.Items.Add("Cliente")
        cmbfacturaA.Items.Add("Representante")
        cmbfacturaA.Text = "Representante"

        ' This first recalculation fills lblfinal, which the reservation discount below uses as
        ' its base.
        SumaPagos()
        yosumoaqui()
        ' A pending reservation balance is turned into a percentage discount. For example, a
        ' balance of 50 against a lblfinal of 200 gives 50 / 200 * 100 = 25, so lblprd becomes 25
        ' before the totals are recomputed.
        If CDbl(lblsaldoinscribe.Text) > 0 Then
            BtnDescuento.Text = "Dcto. Reserva Ins"
            Dim xfdetot As Double = 0
            ' This guard keeps the division from running when the total is zero.
            If CDbl(lblfinal.Text) > 0 And CDbl(lblsaldoinscribe.Text) > 0 Then
                xfdetot = Format(CDbl(lblsaldoinscribe.Text) / CDbl(lblfinal.Text) * 100, "00.000000")
            End If
            lblprd.Text = xfdetot
            lbldcto.Text = CDbl(lblsaldoinscribe.Text)
            ' yosumoaqui replaces lbldcto with the lblprd percentage applied to the grid amounts,
            ' so the value set on the line above only lasts until this call.
            yosumoaqui()
        End If
        cmbjuridica.Enabled = True
        cmbjuridica.Items.Clear()
        cmbjuridica.Items.Add("Persona Natural")
        cmbjuridica.Items.Add("Persona Jurídica")
        cmbjuridica.Text = "Persona Natural"
        cmbidentifica.Enabled = False
        cmbidentifica.Items.Clear()
        cmbidentifica.Text = ""

        cmbcontribuye.Enabled = False
        cmbcontribuye.Items.Clear()
        cmbcontribuye.Text = ""
        ' Each MyCodeCountry branch fills the identification and taxpayer lists differently. Code
        ' 170 adds document types and two regimes, code 32 adds lettered taxpayer categories with
        ' identification fixed to idpais, code 862 also shows the IGTF controls, and any other
        ' code leaves idpais as the only, disabled choice.
        If MyCodeCountry = 170 Then
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add("Registro Civil")
            cmbidentifica.Items.Add("Tarjeta de Identidad")
            cmbidentifica.Items.Add("Cédula de Ciudadanía")
            cmbidentifica.Items.Add("Tarjeta de Extranjería")
            cmbidentifica.Items.Add("Cédula de Extranjería")
            cmbidentifica.Items.Add("NIT")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Items.Add("Documento de Identificación Extranjero")
            cmbidentifica.Text = "Cédula de Ciudadanía"

            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"

            If UsingDigInvoice = True Then tladjuntar.Enabled = True
        ElseIf MyCodeCountry = 32 Then
            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("I = Responsable Inscripto")
            cmbcontribuye.Items.Add("N = No Responsable")
            cmbcontribuye.Items.Add("M = Monotributista")
            cmbcontribuye.Items.Add("E = Exento")
            cmbcontribuye.Items.Add("F = Consumidor Final")
            cmbcontribuye.Items.Add("T = Monotributista Social")
            cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
            cmbcontribuye.Items.Add("U = No Categorizado")

            cmbidentifica.Items.Add(idpais.ToString)
            cmbidentifica.Text = idpais.ToString
        ElseIf MyCodeCountry = 862 Then
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add(idpais.ToString)
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Text = idpais.ToString

            ' The IGTF panel appears only in this branch; yosumoaqui adds lbligtf to the total
            ' whenever that label holds a number.
            PnlIGTF.Visible = True
            chkcalcularigt.Visible = True
        Else
            cmbidentifica.Enabled = False
            cmbidentifica.Items.Add(idpais.ToString)
            cmbidentifica.Text = idpais.ToString
        End If
        ' A value of 2 bills the student and 1 bills the client; anything else, including empty
        ' text (Val gives 0), keeps the representative default.
        If Val(lblaquienfacturo.Text) = 2 Then
            cmbfacturaA.Text = "Alumno"
        ElseIf Val(lblaquienfacturo.Text) = 1 Then
            cmbfacturaA.Text = "Cliente"
        Else  'Por defecto es representante
            cmbfacturaA.Text = "Representante"
        End If
        ' The billed party is looked up only when an ID is present, using the type chosen just
        ' above.
        If Not txtrifcaja.Text = "" Then BuscarQuienfacturar(txtrifcaja.Text, True, cmbfacturaA.Text)
        RellenarBotonesText()
        CargarProfilePagos(LosMediosCobros.ToString)
        If YesVpos > 0 Then lblsienlaceVpos.Text = 1
    End Sub

    ''' <summary>
    ''' Recomputes every total from db1 by summing column 4 into buckets keyed on column 5. IVA1 to
    ''' IVA3 each get their own bucket, and every other code, IVA4 and EXENTO included, falls into
    ''' the fourth bucket, which is shown as exempt. Any error is logged through Errores_locales,
    ''' and the labels written before the error keep their new values.
    ''' </summary>
    Public Sub yosumoaqui()
        Dim aquisumo, x1, x2, x3 As Double
        lbltotalsuma.Text = 0
        Dim alli As Double = 0
        Dim Iva1sloicada As Double = 0, Iva2sloicada As Double = 0, Iva3sloicada As Double = 0, Iva4sloicada As Double = 0, d(5) As Double
        Try
            ' Rows whose amount is not numeric are skipped instead of stopping the sum.
            For i = 0 To db1.Rows.Count - 1
                If db1(5, i).Value = "IVA1" Then
                    If IsNumeric(db1(4, i).Value) Then Iva1sloicada = Iva1sloicada + CDbl(db1(4, i).Value)
                ElseIf db1(5, i).Value = "IVA2" Then
                    If IsNumeric(db1(4, i).Value) Then Iva2sloicada = Iva2sloicada + CDbl(db1(4, i).Value)
                ElseIf db1(5, i).Value = "IVA3" Then
                    If IsNumeric(db1(4, i).Value) Then Iva3sloicada = Iva3sloicada + CDbl(db1(4, i).Value)
                Else
                    If IsNumeric(db1(4, i).Value) Then Iva4sloicada = Iva4sloicada + CDbl(db1(4, i).Value)
                End If
            Next

            aquisumo = Iva1sloicada + Iva2sloicada + Iva3sloicada + Iva4sloicada
            ' Each bucket is discounted by the same percentage. For example, an IVA1 bucket of 100
            ' with lblprd at 10 gives d(0) = 10, leaving a base of 90.
            d(0) = Iva1sloicada * CDbl(lblprd.Text) / 100
            d(1) = Iva2sloicada * CDbl(lblprd.Text) / 100
            d(2) = Iva3sloicada * CDbl(lblprd.Text) / 100
            d(3) = Iva4sloicada * CDbl(lblprd.Text) / 100

            alli = d(0) + d(1) + d(2) + d(3)

            lbldcto.Text = Format(alli, "#,##0.00")
            Iva1sloicada = My_Formati(Iva1sloicada - d(0), DecTot, 0)
            Iva2sloicada = My_Formati(Iva2sloicada - d(1), DecTot, 0)
            Iva3sloicada = My_Formati(Iva3sloicada - d(2), DecTot, 0)
            Iva4sloicada = My_Formati(Iva4sloicada - d(3), DecTot, 0)
            ' The rate is built as "0." plus the two-digit rate, so Iva1 = 16 gives Val("0.16"),
            ' and a base of 90 yields a tax of 14.4; Iva1 = 5 becomes "05", giving 0.05.
            x1 = My_Formati(Iva1sloicada * Val("0." & Format(Iva1, "00")), DecTot, 0)
            x2 = My_Formati(Iva2sloicada * Val("0." & Format(Iva2, "00")), DecTot, 0)
            x3 = My_Formati(Iva3sloicada * Val("0." & Format(Iva3, "00")), DecTot, 0)

            lbliva.Text = ""
            If IsContribuyente Then
                ' For taxpayers, the label shows a single rate when only one bucket carries tax
                ' and "Var. %" when more than one does.
                If (x1 = 0 And x2 = 0 And x3 = 0) Then
                    lbliva.Text = ""
                ElseIf (x1 > 0 And x2 = 0 And x3 = 0) Then
                    lbliva.Text = Format(Iva1, "00") & " %"
                ElseIf (x2 > 0 And x1 = 0 And x3 = 0) Then
                    lbliva.Text = Format(Iva2, "00") & " %"
                ElseIf (x3 > 0 And x1 = 0 And x2 = 0) Then
                    lbliva.Text = Format(Iva3, "00") & " %"
                Else
                    lbliva.Text = "Var. %"
                End If
            End If

            ' Adding the discounts back makes lblsub the subtotal before discount; d(4) is never
            ' assigned, so it stays 0.
            lblsub.Text = My_Formati(Iva1sloicada + Iva2sloicada + Iva3sloicada + Iva4sloicada + d(0) + d(1) + d(2) + d(3) + d(4), DecTot, 1)
            lblex.Text = My_Formati(Iva4sloicada, DecTot, 1)

            '************** suma base gravable imponible
            lblbase1.Text = My_Formati(Iva1sloicada, DecTot, 1)
            lblbase2.Text = My_Formati(Iva2sloicada, DecTot, 1)
            lblbase3.Text = My_Formati(Iva3sloicada, DecTot, 1)

            lbliva1.Text = My_Formati(x1, DecTot, 1)
            lbliva2.Text = My_Formati(x2, DecTot, 1)
            lbliva3.Text = My_Formati(x3, DecTot, 1)

            lbltotaliva.Text = My_Formati(x1 + x2 + x3, DecTot, 1)

            ' The tax total is added here through its label text, which Visual Basic converts back
            ' to a number during the arithmetic.
            lbltotalsuma.Text = My_Formati((Iva1sloicada + Iva2sloicada + Iva3sloicada + Iva4sloicada + lbltotaliva.Text), DecTot, 1)

            Dim xgtfc As Double = 0
            If IsNumeric(lbligtf.Text) Then xgtfc = CDbl(lbligtf.Text)
            ' lblfinal mirrors lbltotalotr and is the figure that Pagos_Load and btnagrupar read
            ' as the amount due.
            lbltotalotr.Text = My_Formati(CDbl(lbltotalsuma.Text) + xgtfc, DecTot, 1)
            lblfinal.Text = lbltotalotr.Text
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Calculando totales de pago")
        End Try

    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ToolStripMenuItem1.PerformClick()
    End Sub
    Private Sub NuevoPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With no name loaded, focus goes to the ID box so the customer can be searched; otherwise
        ' it goes to the cash button.
        If txtnombrecaja.Text = Nothing Then
            txtrifcaja.Focus()
        Else
            btncash.Focus()
        End If

    End Sub


    'btn otros  
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles brnotros.Click
        ' Opens the list form modally in "Mensualidades" mode.
        Listados.lblllamada.Text = "Mensualidades"
        Listados.ShowDialog()
    End Sub


    ''' <summary>
    ''' Treats preciou as tax-inclusive and strips the tax with Val("1." &amp; rate). For example, a
    ''' price of 116 at rate 16 gives 116 / 1.16 = 100 per unit. Unknown codes become EXENTO with x
    ''' = 0, so the divisor is 1.00 and the price is unchanged.
    ''' </summary>
    Public Sub Addotros(cant As Double, codigoa As String, describe As String, preciou As Double, TasaL As String)
        Dim x As Double = 0
        If TasaL = "IVA1" Then
            x = Iva1
        ElseIf TasaL = "IVA2" Then
            x = Iva2
        ElseIf TasaL = "IVA3" Then
            x = Iva3
        ElseIf TasaL = "IVA4" Then
            x = Iva4
        Else
            TasaL = "EXENTO"
        End If
        Dim siniva As Double
        siniva = My_Formati(preciou, DecTot, 0)
        siniva = My_Formati(siniva / Val("1." & Format(x, "00")), DecTot, 0)

        ' The "OTR" prefix is what lets btnremove delete this row later. Column 4 holds the line
        ' amount and column 5 the rate code, which are the columns yosumoaqui sums.
        db1.Rows.Add(cant, "OTR" & codigoa, describe, siniva, Format(siniva * cant, "0.00"), TasaL, "UNI", "NO APLICA", "SERVICIO", "", "", 0, 0, 1, Val(LblIDalumno.Text), "", LblIDalumno.Text, lblgrado.Text)
        yosumoaqui()
    End Sub


    'remove 
    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles btnremove.Click
        ' lbli holds the selected row index as text, set by the grid click and key handlers. Only
        ' rows whose code starts with OTR or DIF can be removed.
        If db1.Rows.Count = 0 Then Exit Sub
        If Strings.Left(db1(1, lbli.Text).Value, 3) = "OTR" Then
            db1.Rows.RemoveAt(lbli.Text)
            lbli.Text = 0
            yosumoaqui()
        ElseIf Strings.Left(db1(1, lbli.Text).Value, 3) = "DIF" Then
            db1.Rows.RemoveAt(lbli.Text)
            lbli.Text = 0
            yosumoaqui()
            ' Removing a DIF row reopens the abono entry at 0 while adjustment debt remains.
            If CDbl(lbldeudaajuste.Text) > 0 Then
                grpotr.Enabled = True
                txtabono.Text = 0
                txtabono.Focus()
            End If
        Else
            MsgBox("¡El Item Seleccionado No se Puede Eliminar!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Solo eliminan Conceptos")
            Exit Sub
        End If
        ' The button is disabled again, so another removal needs a fresh row selection, because
        ' lbli was reset to 0.
        btnremove.Enabled = False
    End Sub
    'SELECCION DE CELDAS GRID 
    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        ' Stores the current row index for btnremove.
        lbli.Text = db1.CurrentRow.Index
        btnremove.Enabled = True
    End Sub

    'SELECCION DE CELDAS GRID 
    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        lbli.Text = db1.CurrentRow.Index
        btnremove.Enabled = True
    End Sub

    ''' <summary>
    ''' Crea un grupo de facturación agrupando todos los conceptos del grid principal
    ''' para su posterior emisión como una sola factura consolidada.
    ''' </summary>
    Private Sub btnagrupar_Click(sender As Object, e As EventArgs) Handles btnagrupar.Click
        ' Grouping requires a positive total and a linked student.
        If Not Val(lblfinal.Text) > 0 Then MsgBox("¡No hay valores para agrupar!", MsgBoxStyle.Exclamation, "Datos incompletos") : Exit Sub
        If Val(LblIDalumno.Text) = 0 Then MsgBox("¡No hay ningun alumno vinculado para realizar la factura agrupada!", MsgBoxStyle.Exclamation, "Datos incompletos") : Exit Sub

        MsgBox("¡Al ejecutar esta opción no quedarán pagadas las mensualidades o Cuotas hasta que Facture el grupo completo!", MsgBoxStyle.Information, "Factura Global")
        Dim resp As Short = MsgBox("¿Desea guardar esta Factura para agrupar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Agrupar para Facturar")
        If resp = vbNo Then Exit Sub
        ' HRespA is cleared first so that only a successful Seguro(58) check, which sets it, lets
        ' the grouping continue.
        HRespA = False
        Seguro(58, "Agrupar documento " & txtnombrecaja.Text)
        If Not HRespA Then Exit Sub

        If GuardaGrupo() = False Then MsgBox("¡No se pudo almacenar la factura agrupada!", MsgBoxStyle.Exclamation, "Error") : Exit Sub

        ' After saving, the period-payments form is cleared and reloaded for the billed client
        ' before this form closes.
        ControlPagosPerid.cmddel.PerformClick()
        ControlPagosPerid.BuscarAlumno(lblIDClienteAFacturar.Text, 0)
        MsgBox("¡Factura almacenada satisfactoriamente!", MsgBoxStyle.Information, "Grupo de cobros")
        Me.Close() 'finish
        Me.Dispose() 'limpia memoria
    End Sub

    ''' <summary>
    ''' Guarda las facturas agrupadas
    ''' </summary>
    ''' <param name="ante"></param>
    Friend Function GuardaGrupo(Optional ante As Short = 0) As Boolean
        Dim rutainst As String
        ' The file sits under RutaMain, EmpFolder and a Cuentas subfolder and is opened for
        ' append, so earlier groups are kept.
        rutainst = RutaMain.ToString & EmpFolder & "Cuentas\" & "GshovGrpg3.shh"

        Try  'Grabando pagos
            ' File number 1 is fixed, so no other file may hold that number during the call; the
            ' Finally block closes it again on both success and failure.
            FileOpen(1, rutainst, OpenMode.Append) 'abrir en openmode.append
            For i = 0 To db1.Rows.Count - 1
                ' Each row becomes one line of 19 tab-separated values from columns 0 to 18, with
                ' column 14 replaced by the student ID, and the whole line is passed through
                ' EncryptStr. The function returns True only after every row is written.
                PrintLine(1, EncryptStr(db1(0, i).Value & Chr(9) & db1(1, i).Value & Chr(9) & db1(2, i).Value & Chr(9) & db1(3, i).Value & Chr(9) & db1(4, i).Value & Chr(9) & db1(5, i).Value & Chr(9) & db1(6, i).Value & Chr(9) & db1(7, i).Value & Chr(9) & db1(8, i).Value & Chr(9) & db1(9, i).Value & Chr(9) & db1(10, i).Value & Chr(9) & db1(11, i).Value & Chr(9) & db1(12, i).Value & Chr(9) & db1(13, i).Value & Chr(9) & Val(LblIDalumno.Text) & Chr(9) & db1(15, i).Value & Chr(9) & db1(16, i).Value & Chr(9) & db1(17, i).Value & Chr(9) & db1(18, i).Value, "<ENCRYPTION_KEY>"))
            Next
            FileClose(1)
            GuardaGrupo = True
        Catch exp As Exception
            Errores_locales(Err.Number, exp.Message, "Guardando grupo de ventas " & ante)
            GuardaGrupo = False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombrecaja.KeyPress
        ' Enter moves focus along the chain from name to address to phone.
        If e.KeyChar = ChrW(Keys.Enter) Then txtdircaja.Focus()
    End Sub
    Private Sub TextBox10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdircaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txttelcaja.Focus()
    End Sub

    ''' <summary>
    ''' Passing True docks the lock panel over the form and disables the menu, tabs and panels while
    ''' printing; Refresh repaints at once so the message shows before the work starts.
    ''' </summary>
    Private Sub BloquearPantalla(truep As Boolean)
        If truep = True Then
            lbllinka.Text = "Espere mientras se Imprime la Factura"
            Plock.Dock = DockStyle.Fill
            MenuStrip1.Enabled = False
            tabformasp.Enabled = False
            Panel2.Enabled = False
            Panel4.Enabled = False
        Else
            Plock.Dock = DockStyle.None
            MenuStrip1.Enabled = True
            tabformasp.Enabled = True
            Panel2.Enabled = True
            Panel4.Enabled = True
        End If
        Plock.Visible = truep
        Refresh()

    End Sub

    Private Sub btndescuento_Click(sender As Object, e As EventArgs) Handles BtnDescuento.Click
        ' When MdescU is set, Seguro(41) must grant permission before discounts can be opened.
        If MdescU Then
            HRespA = False
            Seguro(41)
            If Not HRespA Then Exit Sub
        End If
        ' A max_des of zero disables discounts entirely. Otherwise any current percentage and
        ' amount are prefilled, and the payments are cleared first because the discount changes
        ' the amount due.
        If max_des > 0 Then
            FrmDesc.Text = "Descuentos"
            If CDbl(lblprd.Text) > 0 Then
                FrmDesc.txtporcent.Text = Format(CDbl(lblprd.Text), "0.00")
                FrmDesc.txtbsespecific.Text = lbldcto.Text
            End If

            ClearPagos()
            ClearParametros()
            SumaPagos()

            FrmDesc.ShowDialog()
        Else
            MsgBox("¡Los descuentos han sido deshabilitados!", MsgBoxStyle.Exclamation, "Porcentaje de descuento = 0")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Balances in favour held in the second currency are converted with the collection exchange
    ''' rate of Monex1 and added to those in the first currency, once for the total available and
    ''' once for the amount used.
    ''' </summary>
    Public Sub SumaSaldosafav()
        Dim aqui1 As Double = 0
        Dim aqui2 As Double = 0
        If IsNumeric(lblafavorA.Text) Then aqui1 = CDbl(lblafavorA.Text)
        If IsNumeric(lblafavorB.Text) Then aqui2 = PriceInDifMoneyUPS(CDbl(lblafavorB.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        lbltotalafavor.Text = My_Formati(aqui1 + aqui2, DecTot, 1) 'hay que sumarles las 2 monedas 
        aqui1 = 0 : aqui2 = 0
        If IsNumeric(lblafav1.Text) Then aqui1 = CDbl(lblafav1.Text)
        If IsNumeric(lblafav2.Text) Then aqui2 = PriceInDifMoneyUPS(CDbl(lblafav2.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        lblutilizado.Text = My_Formati(aqui1 + aqui2, DecTot, 1)
    End Sub

    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        ' After confirmation, FacturarLegal(1) handles entering the data of a manual invoice.
        Dim resp As Short = MsgBox("¿Desea ingresar los datos de la factura manual (Previamente Realizada)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Facturación Manual")
        If resp = vbNo Then Exit Sub
        FacturarLegal(1)
    End Sub

#Region "PERMITIMOS SOLO NUMERICOS"

    Private Sub txtabono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtabono.KeyPress
        ' Esta propiedad de la caja de texto KeyPress se la ha añadido la funcion que
        ' hace que permita introducir solo números o un punto (Para los valores decimales)

        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        ' Enter runs hacer and then moves focus to the adjustment button.
        If e.KeyChar = ChrW(Keys.Enter) Then hacer() : btnajuste.Focus()
    End Sub

#End Region

End Class

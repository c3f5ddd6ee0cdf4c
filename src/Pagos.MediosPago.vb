' Partial form class that manages how a sale is paid. It shows or hides each payment method
' according to a profile and labels the buttons and menu items. Menu items and buttons all end in
' InformarPago with a method code. It also switches between cash and credit sales, computes the
' credit due date, and adds one tax-adjusted debt-adjustment row to the db1 grid. Shared state
' lives in labels such as lbltipodevenTa, lbldeudaajuste and lbltotalafavor, so the handlers
' coordinate by reading text the other handlers wrote.
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the adjustment button only when the typed amount is numeric and does not exceed the
    ''' debt label; for example a debt of 50 with 60 typed disables it, and 50 typed enables it.
    ''' </summary>
    Private Sub hacer()
        If IsNumeric(txtabono.Text) = False Then
            btnajuste.Enabled = False
        Else
            If CDbl(txtabono.Text) <= CDbl(lbldeudaajuste.Text) Then
                btnajuste.Enabled = True
            Else
                btnajuste.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The three guards repeat the rule from hacer, because the click can run on values that
    ''' changed since the button was enabled; a zero debt, zero amount or amount above the debt adds
    ''' nothing.
    ''' </summary>
    Private Sub btnajuste_Click(sender As Object, e As EventArgs) Handles btnajuste.Click
        'VALIDAR QUE LA DEUDA NO SEA 0 PARA PAGAR
        If lbldeudaajuste.Text = 0 Then Exit Sub

        'VALIDAR QUE AJUSTE NO SEA 0 PARA PAGAR
        If txtabono.Text = 0 Then Exit Sub


        'VALIDAR QUE EL ABONO NO SEA MAYOR A LA DEUDA A PAGAR
        If CDbl(txtabono.Text) > CDbl(lbldeudaajuste.Text) Then Exit Sub

        ' Non-contributors stay exempt at a rate of 0; contributors are charged the IVA1 rate.
        ' Because MyTaxCode is only ever EXENTO or IVA1 here, only the IVA1 and Else branches of
        ' the Select are reached.
        Dim MyTaxCode As String = "EXENTO"
        Dim MyTaxTarifa As Double = 0.0

        If IsContribuyente = True Then
            MyTaxCode = "IVA1"
        End If

        'CARGAR EL IVA
        Select Case MyTaxCode
            Case Is = "IVA1"
                MyTaxTarifa = Iva1
            Case Is = "IVA2"
                MyTaxTarifa = Iva2
            Case Is = "IVA3"
                MyTaxTarifa = Iva3
            Case Is = "IVA4"
                MyTaxTarifa = Iva4
            Case Else
                MyTaxCode = "EXENTO"
                MyTaxTarifa = 0.0
        End Select

        ' Strips the tax out of the gross amount by dividing by "1." plus the rate padded to two
        ' digits. For example, a rate of 16 gives 1.16, so an amount of 116 becomes 100. A rate of
        ' 8 gives "1.08", and a rate of 0 gives 1, which leaves the amount unchanged. The result
        ' then goes through My_Formati with DecTot.
        Dim Preadquiridox As Double
        Preadquiridox = My_Formati(txtabono.Text / Val("1." & Format(MyTaxTarifa, "00")), DecTot, 0)


        'VALIDAR QUE EL ABONO NO HAS SIDO INCLUIDO EN EL LISTADO DE PAGOS
        If CheckRemove("DIF") = True Then
            MsgBox("¡Ya existe un abono por Ajuste a Deuda en el listado!", MsgBoxStyle.Exclamation, "Abono Duplicado")
        Else
            ' Column 1 receives "DIF", which is the column CheckRemove scans. The net amount fills
            ' both amount columns, and the client id and current period close the row. grpotr is
            ' disabled once the adjustment is in the list.
            db1.Rows.Add(1, "DIF", "DIFERENCIA POR AJUSTE MENSUALIDAD", Preadquiridox, Preadquiridox, MyTaxCode, "UNI", "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1,
                         Val(lblIDClienteAFacturar.Text), Now_periodo.ToString)
            grpotr.Enabled = False
        End If


        ' Runs on both paths, including after a duplicate warning, so the totals are recalculated
        ' either way.
        yosumoaqui()
    End Sub

    ''' <summary>
    ''' Returns True when any row's column 1 equals tofind, and False for an empty grid. Despite its
    ''' name, it only searches and never removes a row; it keeps scanning after a match.
    ''' </summary>
    Private Function CheckRemove(tofind As String) As Boolean
        Dim rowCount As Integer
        Dim wasfound As Boolean
        rowCount = db1.Rows.Count - 1
        For i = 0 To rowCount
            If db1.Item(1, i).Value = tofind Then
                wasfound = True
            End If
        Next
        If wasfound = False Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Ignores changes not made by the user, since only a focused text box triggers the recheck.
    ''' </summary>
    Private Sub txtabono_TextChanged(sender As Object, e As EventArgs) Handles txtabono.TextChanged
        If txtabono.Focused = False Then Exit Sub
        hacer()
    End Sub

    ''' <summary>
    ''' When MyCodeCountry is 862, the person type follows the length of the tax id after dashes and
    ''' dots are removed. "J-12345678-9" becomes "J123456789" with 10 characters, so it is Persona
    ''' Jurídica. "V-1234567" becomes "V1234567" with 8 characters, so it is Persona Natural.
    ''' </summary>
    Public Sub FuncionesEspecialesByCountry()
        If MyCodeCountry = 862 Then
            Dim rif As String = Replace(Replace(txtrifcaja.Text, "-", ""), ".", "")
            If Len(rif) > 9 Then
                cmbcontribuye.Text = "Persona Jurídica"
            Else
                cmbcontribuye.Text = "Persona Natural"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it, returning to the sales screen.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        FacturarLegal(0)
    End Sub

    ''' <summary>
    ''' The label is cleared before the dialog opens, so a cancelled dialog or any exception leaves
    ''' no attachment path.
    ''' </summary>
    Private Sub tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click


        Dim selecarchivo = New OpenFileDialog()
        selecarchivo.Title = "Adjuntar Archivo para Enviar"
        selecarchivo.Filter = "Todos los archivos (*.*) |*.*"

        Try
            lbladjuntar.Text = ""
            If selecarchivo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lbladjuntar.Text = selecarchivo.FileName
            End If
        Catch ex As Exception
            lbladjuntar.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on user selection. An empty tax id clears the client. Otherwise the client is
    ''' looked up for the chosen target and lblaquienfacturo is coded 2 for Alumno, 1 for Cliente
    ''' and 0 for anything else.
    ''' </summary>
    Private Sub cmbfacturaA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfacturaA.SelectedIndexChanged
        If cmbfacturaA.Focused = False Then Exit Sub
        If txtrifcaja.Text = "" Then
            LimpiarCliente()
        Else
            BuscarQuienfacturar(txtrifcaja.Text, True, cmbfacturaA.Text)
            If cmbfacturaA.Text = "Alumno" Then
                lblaquienfacturo.Text = 2
            ElseIf cmbfacturaA.Text = "Cliente" Then
                lblaquienfacturo.Text = 1
            Else
                lblaquienfacturo.Text = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both labels are cleared first, so they stay empty unless prices are also shown in another
    ''' currency. Paid and change amounts are then converted at the collection rate of Monex1.
    ''' </summary>
    Private Sub InformaCambioOtrasMonedas()
        Label43.Text = ""
        Label50.Text = ""
        If PvpEnOtraMOneda = True Then
            Label43.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblpagado.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
            Label50.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblcambio.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
    End Sub

    ''' <summary>
    ''' Sets the person type from the tax id before localizaA1 runs.
    ''' </summary>
    Private Sub txtrifcaja_LostFocus(sender As Object, e As EventArgs) Handles txtrifcaja.LostFocus
        FuncionesEspecialesByCountry()
        localizaA1()
    End Sub

    ''' <summary>
    ''' The text boxes take falsep as ReadOnly, while the combos take its inverse as Enabled.
    ''' Locking (True) therefore makes the text read-only and disables the combos; False reverses
    ''' both. The parameter itself is reused for the inverted value.
    ''' </summary>
    Public Sub LockClientesAqui(falsep As Boolean)
        txtnombrecaja.ReadOnly = falsep
        txtdircaja.ReadOnly = falsep
        txtemail.ReadOnly = falsep
        txttelcaja.ReadOnly = falsep
        If falsep = True Then
            falsep = False
        Else
            falsep = True
        End If
        cmbcontribuye.Enabled = falsep
        cmbidentifica.Enabled = falsep
        cmbjuridica.Enabled = falsep
    End Sub

    ''' <summary>
    ''' Marks the client as edited only when the user types, not when code fills the box.
    ''' </summary>
    Private Sub txtrifcaja_TextChanged(sender As Object, e As EventArgs) Handles txtrifcaja.TextChanged
        If txtrifcaja.Focused = False Then Exit Sub
        sieditar = True
    End Sub

    ''' <summary>
    ''' Each payment method's parameter is looked up for the profile. A non-zero value shows its
    ''' panel and menu item and counts toward canpagar. mnumedio1 is always visible, and pnlretcash
    ''' has no menu item. The error panel appears only when no method is allowed; this method never
    ''' hides it again.
    ''' </summary>
    Public Sub CargarProfilePagos(Elperfil As String)
        'RECHEQUEAR QUE PAYMENT METHOD SON PERMITIDAS POR USUARIO
        mnumedio1.Visible = True
        Dim canpagar As Int16 = 0

        Dim sw As Boolean = IIf(DevuelveParametroCobroyPago(1, Elperfil) = 0, False, True)
        pnlcash.Visible = sw
        mnumedio2.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(12, Elperfil) = 0, False, True)
        pnlotrmon.Visible = sw
        mnumedio3.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(9, Elperfil) = 0, False, True)
        pnltrans.Visible = sw
        mnumedio4.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(11, Elperfil) = 0, False, True)
        pnlpmovil.Visible = sw
        mnumedio5.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(2, Elperfil) = 0, False, True)
        pnltdebit.Visible = sw
        mnumedio6.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(3, Elperfil) = 0, False, True)
        pnltcredit.Visible = sw
        mnumedio7.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(8, Elperfil) = 0, False, True)
        pnlcheques.Visible = sw
        mnumedio8.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(7, Elperfil) = 0, False, True)
        pnlsaldoafav.Visible = sw
        mnumedio9.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(10, Elperfil) = 0, False, True)
        pnlretenciones.Visible = sw
        mnumedio10.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(4, Elperfil) = 0, False, True)
        pnlretcash.Visible = sw
        If sw = True Then canpagar += 1

        sw = IIf(DevuelveParametroCobroyPago(5, Elperfil) = 0, False, True)
        pnlinternacional.Visible = sw
        mnumedio11.Visible = sw
        If sw = True Then canpagar += 1

        If canpagar = 0 Then pnlerrorpagos.Visible = True

    End Sub

    ''' <summary>
    ''' Button and menu captions come from DevMedioPagoSTR codes. Each menu item uses the same code
    ''' as the button it triggers, and mnumedio1 uses code 0, which has no button.
    ''' </summary>
    Public Sub RellenarBotonesText()

        btncash.Text = ListadosProd.DevMedioPagoSTR(1)
        btnespecial.Text = ListadosProd.DevMedioPagoSTR(5)
        btnothers.Text = ListadosProd.DevMedioPagoSTR(4)
        btnpmovil.Text = ListadosProd.DevMedioPagoSTR(9)
        btndebit.Text = ListadosProd.DevMedioPagoSTR(2)
        btnvisa.Text = ListadosProd.DevMedioPagoSTR(3)
        btncheque.Text = ListadosProd.DevMedioPagoSTR(6)
        btnsaldo.Text = ListadosProd.DevMedioPagoSTR(7)
        btnrettax.Text = ListadosProd.DevMedioPagoSTR(8)
        btninternacional.Text = ListadosProd.DevMedioPagoSTR(12)



        mnumedio1.Text = ListadosProd.DevMedioPagoSTR(0)
        mnumedio2.Text = ListadosProd.DevMedioPagoSTR(1)
        mnumedio3.Text = ListadosProd.DevMedioPagoSTR(5)
        mnumedio4.Text = ListadosProd.DevMedioPagoSTR(4)
        mnumedio5.Text = ListadosProd.DevMedioPagoSTR(9)

        mnumedio6.Text = ListadosProd.DevMedioPagoSTR(2)
        mnumedio7.Text = ListadosProd.DevMedioPagoSTR(3)
        mnumedio8.Text = ListadosProd.DevMedioPagoSTR(6)
        mnumedio9.Text = ListadosProd.DevMedioPagoSTR(7)
        mnumedio10.Text = ListadosProd.DevMedioPagoSTR(8)
        mnumedio11.Text = ListadosProd.DevMedioPagoSTR(12)
    End Sub

    ''' <summary>
    ''' Menu item N calls ClickEnBotton with N-1. These indexes follow menu order, not the
    ''' DevMedioPagoSTR or InformarPago codes.
    ''' </summary>
    Private Sub mnumedio1_Click(sender As Object, e As EventArgs) Handles mnumedio1.Click
        ClickEnBotton(0)
    End Sub

    Private Sub mnumedio2_Click(sender As Object, e As EventArgs) Handles mnumedio2.Click
        ClickEnBotton(1)
    End Sub

    Private Sub mnumedio3_Click(sender As Object, e As EventArgs) Handles mnumedio3.Click
        ClickEnBotton(2)
    End Sub

    Private Sub mnumedio4_Click(sender As Object, e As EventArgs) Handles mnumedio4.Click
        ClickEnBotton(3)
    End Sub

    Private Sub mnumedio5_Click(sender As Object, e As EventArgs) Handles mnumedio5.Click
        ClickEnBotton(4)
    End Sub

    Private Sub mnumedio6_Click(sender As Object, e As EventArgs) Handles mnumedio6.Click
        ClickEnBotton(5)
    End Sub

    Private Sub mnumedio7_Click(sender As Object, e As EventArgs) Handles mnumedio7.Click
        ClickEnBotton(6)
    End Sub

    Private Sub mnumedio8_Click(sender As Object, e As EventArgs) Handles mnumedio8.Click
        ClickEnBotton(7)
    End Sub

    Private Sub mnumedio9_Click(sender As Object, e As EventArgs) Handles mnumedio9.Click
        ClickEnBotton(8)
    End Sub

    Private Sub mnumedio10_Click(sender As Object, e As EventArgs) Handles mnumedio10.Click
        ClickEnBotton(9)
    End Sub

    Private Sub mnumedio11_Click(sender As Object, e As EventArgs) Handles mnumedio11.Click
        ClickEnBotton(10)
    End Sub

    ''' <summary>
    ''' Index 0 opens tab 1 and focuses r5. Indexes 1 to 10 focus a payment button and click it, and
    ''' any other value does nothing. For a credit sale, any index other than 0 first selects tab 0.
    ''' </summary>
    Public Sub ClickEnBotton(nnumber As Short)

        If nnumber <> 0 And lbltipodevenTa.Text = "Venta a Credito" Then
            tabformasp.SelectTab(0)
        End If

        Select Case nnumber

            Case Is = 0
                tabformasp.SelectTab(1)
                r5.Focus()
            Case Is = 1
                btncash.Focus()
                btncash.PerformClick()
            Case Is = 2
                btnespecial.Focus()
                btnespecial.PerformClick()
            Case Is = 3
                btnothers.Focus()
                btnothers.PerformClick()
            Case Is = 4
                btnpmovil.Focus()
                btnpmovil.PerformClick()
            Case Is = 5
                btndebit.Focus()
                btndebit.PerformClick()
            Case Is = 6
                btnvisa.Focus()
                btnvisa.PerformClick()
            Case Is = 7
                btncheque.Focus()
                btncheque.PerformClick()
            Case Is = 8
                btnsaldo.Focus()
                btnsaldo.PerformClick()
            Case Is = 9
                btnrettax.Focus()
                btnrettax.PerformClick()
            Case Is = 10
                btninternacional.Focus()
                btninternacional.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' The four radios map to term options: r5 is a custom day count, r2 is 10 days, r3 is 15 days
    ''' and r4 is 30 days.
    ''' </summary>
    Private Sub r5_CheckedChanged(sender As Object, e As EventArgs) Handles r5.CheckedChanged
        ChanguesFechistas(0)
    End Sub

    Private Sub r2_CheckedChanged(sender As Object, e As EventArgs) Handles r2.CheckedChanged
        ChanguesFechistas(1)
    End Sub

    Private Sub r3_CheckedChanged(sender As Object, e As EventArgs) Handles r3.CheckedChanged
        ChanguesFechistas(2)
    End Sub

    Private Sub r4_CheckedChanged(sender As Object, e As EventArgs) Handles r4.CheckedChanged
        ChanguesFechistas(3)
    End Sub

    ''' <summary>
    ''' The due date is the cash-register date from Main plus the number of days in Nu1.
    ''' </summary>
    Private Sub Nu1_ValueChanged(sender As Object, e As EventArgs) Handles Nu1.ValueChanged
        lblfechavence.Text = DateAdd(DateInterval.Day, Convert.ToDouble(Nu1.Value), eformatTime(Main.LblFecaja.Text))
    End Sub

    ''' <summary>
    ''' The guard prevents re-entering the cash tab from wiping payments. Switching from credit to
    ''' cash clears the payments and then re-totals them.
    ''' </summary>
    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        If lbltipodevenTa.Text = "Venta de Contado" Then Exit Sub
        lbltipodevenTa.Text = "Venta de Contado"
        ClearPagos()
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Switching to credit applies the custom day term and re-totals without clearing the payments.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        If lbltipodevenTa.Text = "Venta a Credito" Then Exit Sub
        lbltipodevenTa.Text = "Venta a Credito"
        ChanguesFechistas(0)
        SumaPagos()


    End Sub

    ''' <summary>
    ''' Nu1 stays editable only for the custom option. For fixed terms, the date is set directly and
    ''' Nu1 is set to match, which raises Nu1_ValueChanged with the same day count.
    ''' </summary>
    Public Sub ChanguesFechistas(al1 As Int16)
        Nu1.Enabled = False
        If al1 = 0 Then
            Nu1.Enabled = True
            lblfechavence.Text = DateAdd(DateInterval.Day, Convert.ToDouble(Nu1.Value), eformatTime(Main.LblFecaja.Text))
        ElseIf al1 = 1 Then ' 10 dias
            lblfechavence.Text = DateAdd(DateInterval.Day, 10, eformatTime(Main.LblFecaja.Text))
            Nu1.Value = 10
        ElseIf al1 = 2 Then ' 15 dias
            lblfechavence.Text = DateAdd(DateInterval.Day, 15, eformatTime(Main.LblFecaja.Text))
            Nu1.Value = 15
        ElseIf al1 = 3 Then
            lblfechavence.Text = DateAdd(DateInterval.Day, 30, eformatTime(Main.LblFecaja.Text))
            Nu1.Value = 30
        End If

    End Sub

    ''' <summary>
    ''' Acts only on user clicks. If a payment has already been approved, the mode cannot change;
    ''' otherwise payments and parameters are reset and re-totalled before focus returns to cash.
    ''' </summary>
    Private Sub rbexacto_CheckedChanged(sender As Object, e As EventArgs) Handles rbexacto.CheckedChanged
        If rbexacto.Focused = False Then Exit Sub
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
        Else
            ClearPagos()
            ClearParametros()
            SumaPagos()
            btncash.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Unlike the exact-payment handler, this one re-totals and refocuses cash even when a prior
    ''' approval blocks the change.
    ''' </summary>
    Private Sub rbmultiple_CheckedChanged(sender As Object, e As EventArgs) Handles rbmultiple.CheckedChanged
        If rbmultiple.Focused = False Then Exit Sub
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
        Else
            ClearPagos()
            ClearParametros()
        End If


        SumaPagos()
        btncash.Focus()

    End Sub
    ''' <summary>
    ''' Setting Checked in code does not pass the radios' Focused guards. This handler therefore
    ''' does its own clearing, calling ClearPagos but not ClearParametros.
    ''' </summary>
    Private Sub AlternarPagoExactoPagoMultipleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlternarPagoExactoPagoMultipleToolStripMenuItem.Click
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
            Exit Sub
        End If
        If rbexacto.Checked = True Then
            rbmultiple.Checked = True
        Else
            rbexacto.Checked = True
        End If
        ClearPagos()
        SumaPagos()
        btncash.Focus()
    End Sub

    ''' <summary>
    ''' Each payment button passes its method code to InformarPago: cash 0, debit 1, card 2, balance
    ''' 6, cheque 7, others 8, tax withholding 9, mobile 10, special 11 and international 12.
    ''' </summary>
    Private Sub btncash_Click(sender As Object, e As EventArgs) Handles btncash.Click
        InformarPago(0)
    End Sub
    Private Sub btndebit_Click(sender As Object, e As EventArgs) Handles btndebit.Click
        InformarPago(1)
    End Sub
    Private Sub btnvisa_Click(sender As Object, e As EventArgs) Handles btnvisa.Click
        InformarPago(2)
    End Sub

    ''' <summary>
    ''' The balance-in-favour option is recorded only when the available balance is numeric and
    ''' non-zero.
    ''' </summary>
    Private Sub btnsaldo_Click(sender As Object, e As EventArgs) Handles btnsaldo.Click
        If Not IsNumeric(lbltotalafavor.Text) Then
            Exit Sub
        End If
        If lbltotalafavor.Text = 0 Then
            Exit Sub
        End If
        InformarPago(6)
    End Sub
    Private Sub btnpmovil_Click(sender As Object, e As EventArgs) Handles btnpmovil.Click
        InformarPago(10)
    End Sub
    Private Sub btncheque_Click(sender As Object, e As EventArgs) Handles btncheque.Click
        InformarPago(7)
    End Sub
    Private Sub btnothers_Click(sender As Object, e As EventArgs) Handles btnothers.Click
        InformarPago(8)
    End Sub
    Private Sub btnrettax_Click(sender As Object, e As EventArgs) Handles btnrettax.Click
        InformarPago(9)
    End Sub

    Private Sub btnespecial_Click(sender As Object, e As EventArgs) Handles btnespecial.Click
        InformarPago(11)
    End Sub

    Private Sub btninternacional_Click(sender As Object, e As EventArgs) Handles btninternacional.Click
        InformarPago(12)
    End Sub


    ''' <summary>
    ''' Each payment button turns maroon while it has focus and back to black when it loses focus,
    ''' so the keyboard-selected method stands out.
    ''' </summary>
    Private Sub btncash_GotFocus(sender As Object, e As EventArgs) Handles btncash.GotFocus
        btncash.ForeColor = Color.Maroon
    End Sub
    Private Sub btndebit_GotFocus(sender As Object, e As EventArgs) Handles btndebit.GotFocus
        btndebit.ForeColor = Color.Maroon
    End Sub
    Private Sub btnvisa_GotFocus(sender As Object, e As EventArgs) Handles btnvisa.GotFocus
        btnvisa.ForeColor = Color.Maroon
    End Sub

    Private Sub btnsaldo_GotFocus(sender As Object, e As EventArgs) Handles btnsaldo.GotFocus
        btnsaldo.ForeColor = Color.Maroon
    End Sub

    Private Sub btncheque_GotFocus(sender As Object, e As EventArgs) Handles btncheque.GotFocus
        btncheque.ForeColor = Color.Maroon
    End Sub

    Private Sub btnothers_GotFocus(sender As Object, e As EventArgs) Handles btnothers.GotFocus
        btnothers.ForeColor = Color.Maroon
    End Sub

    Private Sub btnrettax_GotFocus(sender As Object, e As EventArgs) Handles btnrettax.GotFocus
        btnrettax.ForeColor = Color.Maroon
    End Sub

    Private Sub btnespecial_GotFocus(sender As Object, e As EventArgs) Handles btnespecial.GotFocus
        btnespecial.ForeColor = Color.Maroon
    End Sub

    Private Sub btnpmovil_GotFocus(sender As Object, e As EventArgs) Handles btnpmovil.GotFocus
        btnpmovil.ForeColor = Color.Maroon
    End Sub

    Private Sub btninternacional_GotFocus(sender As Object, e As EventArgs) Handles btninternacional.GotFocus
        btninternacional.ForeColor = Color.Maroon
    End Sub

    Private Sub btncash_LostFocus(sender As Object, e As EventArgs) Handles btncash.LostFocus
        btncash.ForeColor = Color.Black
    End Sub
    Private Sub btndebit_LostFocus(sender As Object, e As EventArgs) Handles btndebit.LostFocus
        btndebit.ForeColor = Color.Black
    End Sub
    Private Sub btnvisa_LostFocus(sender As Object, e As EventArgs) Handles btnvisa.LostFocus
        btnvisa.ForeColor = Color.Black
    End Sub

    Private Sub btnsaldo_LostFocus(sender As Object, e As EventArgs) Handles btnsaldo.LostFocus
        btnsaldo.ForeColor = Color.Black
    End Sub

    Private Sub btncheque_LostFocus(sender As Object, e As EventArgs) Handles btncheque.LostFocus
        btncheque.ForeColor = Color.Black
    End Sub

    Private Sub btnothers_LostFocus(sender As Object, e As EventArgs) Handles btnothers.LostFocus
        btnothers.ForeColor = Color.Black
    End Sub

    Private Sub btnrettax_LostFocus(sender As Object, e As EventArgs) Handles btnrettax.LostFocus
        btnrettax.ForeColor = Color.Black
    End Sub

    Private Sub btnespecial_LostFocus(sender As Object, e As EventArgs) Handles btnespecial.LostFocus
        btnespecial.ForeColor = Color.Black
    End Sub

    Private Sub btnpmovil_LostFocus(sender As Object, e As EventArgs) Handles btnpmovil.LostFocus
        btnpmovil.ForeColor = Color.Black
    End Sub

    Private Sub btninternacional_LostFocus(sender As Object, e As EventArgs) Handles btninternacional.LostFocus
        btninternacional.ForeColor = Color.Black
    End Sub

End Class

' Drives the payment panel of the Pagos form by recording how a total is paid, summing the amounts
' and showing what is still owed or given back. InformarPago is the entry point for each payment
' method. When rbexacto is checked it puts the whole of lblfinal on one method; otherwise it opens
' that method's dialog so the amount can be entered. Either way it then calls SumaPagos and
' CheckIGTF, which recompute lblpagado and lblcambio from the per-method amount labels. ClearPagos
' and ClearParametros reset that shared label state. LblUltimoPago.Tag holds the last method code,
' which lets the next call tell whether the method changed.
Imports Colegios.ModMain
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ilo is a method code, not an index into DevMedioPagoSTR. The pairs used are 0→1, 1→2, 2→3,
    ''' 6→7, 7→6, 8→4, 9→8, 10→9, 11→5 and 12→12. Codes with no branch, such as 3, 4 and 5, change
    ''' no amount but still go through the closing steps.
    ''' </summary>
    Private Sub InformarPago(ilo As Int16)
        If rbexacto.Checked = True Then
            ' Wipes all amounts only when the method changes. For example, after a debit payment
            ' (Tag 1), choosing cash (0) clears the debit amount so cash alone carries lblfinal.
            ' Because ClearParametros leaves Tag at 0, a first cash choice does not clear, but
            ' lblcash is overwritten anyway.
            If LblUltimoPago.Tag <> ilo Then
                ClearPagos()
                ClearParametros()
            End If
            CheckIGTF()
            SumaPagos()
            If ilo = 0 Then
                FuncionesEspecialesByCountry()
                lblcash.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(1)
            ElseIf ilo = 1 Then
                FuncionesEspecialesByCountry()
                lbltdebit.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(2)
                ' The first argument selects debit (0) or credit (1, see the credit branch). The
                ' third argument is 1 in this branch and 0 in the default branch.
                Tpay_CardsAll.SerieAccionesLocales(0, 0, 1, lblfinal.Text, lblpagado.Text, lbldet_tdebit.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 2 Then
                FuncionesEspecialesByCountry()
                lbltcredit.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(3)
                Tpay_CardsAll.SerieAccionesLocales(1, 0, 1, lblfinal.Text, lblpagado.Text, lbldet_tcredit.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 6 Then
                FuncionesEspecialesByCountry()
                ' The whole total must be covered by the balance. If balance A alone covers it, it
                ' goes to lblafav1 without a dialog; otherwise the dialog splits it between A and
                ' B. If the balance is short, only a message appears and lblpgo keeps the value
                ' SumaPagos gave it.
                If CDbl(lbltotalafavor.Text) >= CDbl(lblfinal.Text) Then
                    If CDbl(lblafavorA.Text) >= CDbl(lblfinal.Text) Then
                        lblafav1.Text = lblfinal.Text
                    Else
                        SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", lblafavorA.Text, lblafavorB.Text, 0, ListadosProd.DevMedioPagoSTR(7))
                        SaldoaFavAll.ShowDialog()
                    End If
                    lblpgo.Text = ListadosProd.DevMedioPagoSTR(7)
                Else
                    MsgBox("¡No hay suficiente saldo a Favor para cubrir todo el pago!", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al total en " & Mone.ToString)
                End If
            ElseIf ilo = 7 Then
                FuncionesEspecialesByCountry()
                lblcheque.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(6)
                tpay_cheque.SerieAccionesLocales(0, 1, lblfinal.Text, lblpagado.Text, lbldet_cheques.Text)
                tpay_cheque.ShowDialog()
            ElseIf ilo = 8 Then
                FuncionesEspecialesByCountry()
                lblotros.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(4)
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 1, lblfinal.Text, lblpagado.Text, 0, lbldet_otrnacional.Text, "", Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()
            ElseIf ilo = 9 Then
                FuncionesEspecialesByCountry()
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(8)
                lblreteniva.Text = lblfinal.Text
            ElseIf ilo = 10 Then
                FuncionesEspecialesByCountry()
                lblpmovil.Text = lblfinal.Text
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(9)
                Tpay_pmovil.SerieAccionesLocales(0, 1, lblfinal.Text, lblpagado.Text, lbldet_pmovil.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            ElseIf ilo = 11 Then
                FuncionesEspecialesByCountry()
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(5)
                lblespecial.Text = lblfinal.Text
                ' For this method CheckIGTF runs before the dialog opens, whereas the default
                ' branch runs it after the dialog closes.
                CheckIGTF()
                tpay_moneydif.SerieAcciLocalDepTrans(0, 1, lblfinal.Text, lblpagado.Text, lbldet_especial.Text, 0)
                tpay_moneydif.ShowDialog()
            ElseIf ilo = 12 Then
                FuncionesEspecialesByCountry()
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(12)
                lblinternacional.Text = lblfinal.Text
                CheckIGTF()
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 1, lblfinal.Text, lblpagado.Text, 0, lbldet_internacional.Text, "", Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()
            End If
        Else    'instancias del pago predeterminado

            ' Code 10 is the same label SumaPagos gives when more than one method has an amount.
            ' The ilo 7, 8, 11 and 12 branches below replace it with their own label.
            lblpgo.Text = ListadosProd.DevMedioPagoSTR(10)
            If ilo = 0 Then
                ' Cash passes the current lblcash amount rather than lblfinal, so an existing
                ' partial amount is what gets edited.
                checkpaid.GetInfoPaid(ilo, 0, False, "", lblcash.Text, ListadosProd.DevMedioPagoSTR(1), 0)
                checkpaid.ShowDialog()
            ElseIf ilo = 1 Then   'tarj debito
                Tpay_CardsAll.SerieAccionesLocales(0, 0, 0, lblfinal.Text, lblpagado.Text, lbldet_tdebit.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 2 Then  'tarj cred
                Tpay_CardsAll.SerieAccionesLocales(1, 0, 0, lblfinal.Text, lblpagado.Text, lbldet_tcredit.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 6 Then
                SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", lblafavorA.Text, lblafavorB.Text, 0, ListadosProd.DevMedioPagoSTR(7))
                SaldoaFavAll.ShowDialog()
            ElseIf ilo = 7 Then 'cheques
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(6)
                tpay_cheque.SerieAccionesLocales(0, 0, lblfinal.Text, lblpagado.Text, lbldet_cheques.Text)
                tpay_cheque.ShowDialog()
            ElseIf ilo = 8 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(4)
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 0, lblfinal.Text, lblpagado.Text, lblotros.Text, lbldet_otrnacional.Text, "", Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()
            ElseIf ilo = 9 Then
                ' Only this branch passes a Tag value: the one stored on lblreteniva, which
                ' ClearParametros empties.
                checkpaid.GetInfoPaid(ilo, 0, False, lblreteniva.Tag, lblreteniva.Text, ListadosProd.DevMedioPagoSTR(8), 0)
                checkpaid.ShowDialog()
            ElseIf ilo = 10 Then
                Tpay_pmovil.SerieAccionesLocales(0, 0, lblfinal.Text, lblpagado.Text, lbldet_pmovil.Text, 0, Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            ElseIf ilo = 11 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(5)
                tpay_moneydif.SerieAcciLocalDepTrans(0, 0, lblfinal.Text, lblpagado.Text, lbldet_especial.Text, 0)
                tpay_moneydif.ShowDialog()
                CheckIGTF()
            ElseIf ilo = 12 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(12)
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 0, lblfinal.Text, lblpagado.Text, lblinternacional.Text, lbldet_internacional.Text, "", Val(lblsienlaceVpos.Text), DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()
                CheckIGTF()
            End If

        End If
        LblUltimoPago.Text = "Pago: " & lblpgo.Text
        LblUltimoPago.Tag = ilo
        ' SumaPagos runs again after CheckIGTF, so lblpagado and lblcambio reflect whatever
        ' CheckIGTF changed before the paid-versus-final test below.
        SumaPagos()
        CheckIGTF()
        SumaPagos()
        ' Once the paid amount reaches the final total, focus moves on to txtrifcaja.
        If CDbl(lblpagado.Text) >= CDbl(lblfinal.Text) Then txtrifcaja.Focus()
    End Sub
    ''' <summary>
    ''' Zeroes every per-method amount and the totals shown. lblpayprev is not reset, so it still
    ''' counts in SumaPagos.
    ''' </summary>
    Sub ClearPagos()
        lblcash.Text = My_Formati(0, DecTot, 1)
        lbltdebit.Text = My_Formati(0, DecTot, 1)
        lbltdebit0.Text = My_Formati(0, DecTot, 1)
        lbltdebit1.Text = My_Formati(0, DecTot, 1)
        lbltdebit2.Text = My_Formati(0, DecTot, 1)
        lbltcredit.Text = My_Formati(0, DecTot, 1)
        lbltcredit0.Text = My_Formati(0, DecTot, 1)
        lbltcredit1.Text = My_Formati(0, DecTot, 1)
        lbltcredit2.Text = My_Formati(0, DecTot, 1)
        lblutilizado.Text = My_Formati(0, DecTot, 1)


        lblafav1.Text = My_Formati(0, DecTot, 1)
        lblafav2.Text = My_Formati(0, DecTot, 1)
        lblafav3.Text = My_Formati(0, DecTot, 1)


        lblpmovil.Text = My_Formati(0, DecTot, 1)
        ' These three are set to a plain 0, not formatted through My_Formati like the others.
        lblpm1.Text = 0
        lblpm0.Text = 0
        lblpm2.Text = 0

        lblcheque.Text = My_Formati(0, DecTot, 1)
        lblotros.Text = My_Formati(0, DecTot, 1)
        lblinternacional.Text = My_Formati(0, DecTot, 1)
        lblotro1.Text = My_Formati(0, DecTot, 1)
        lblotro2.Text = My_Formati(0, DecTot, 1)
        lblreteniva.Text = My_Formati(0, DecTot, 1)
        lblespecial.Text = My_Formati(0, DecTot, 1)
        lblespecial1.Text = My_Formati(0, DecTot, 1)
        lblespecial2.Text = My_Formati(0, DecTot, 1)

        lblpagado.Text = My_Formati(0, DecTot, 1)
        lblcambio.Text = My_Formati(0, DecTot, 1)
        lblcaligtf.Text = My_Formati(0, DecTot, 1)
        lbltotigtf.Text = My_Formati(0, DecTot, 1)
        ' This programmatic uncheck does not reach CheckIGTF, because the CheckedChanged handler
        ' only acts when the checkbox has focus.
        chkcalcularigt.CheckState = CheckState.Unchecked
        ' Restores lblfinal from lbltotalsuma, dropping any adjustment applied to lblfinal since
        ' then.
        lblfinal.Text = lbltotalsuma.Text
        InformaCambioOtrasMonedas()
    End Sub

    ''' <summary>
    ''' Clears the detail strings and Tags handed to the payment dialogs. It also resets
    ''' LblUltimoPago.Tag to 0, the same value as the cash code.
    ''' </summary>
    Sub ClearParametros()
        lbldet_tdebit.Text = ""
        lbldet_tcredit.Text = ""
        lbldet_especial.Text = ""
        lbldet_otrnacional.Text = ""
        lbldet_internacional.Text = ""
        lbldet_cheques.Text = ""
        lbldet_pmovil.Text = ""
        lbltdebit.Tag = ""
        lbltcredit.Tag = ""
        lblespecial.Tag = ""
        lblotros.Tag = ""
        lblinternacional.Tag = ""
        lblcheque.Tag = ""
        lblpmovil.Tag = ""
        lblreteniva.Tag = ""
        LblUltimoPago.Text = "Sin pago seleccionado"
        LblUltimoPago.Tag = 0
    End Sub
    ''' <summary>
    ''' Works out which method label lblpgo shows, totals the paid amounts, and colours the change
    ''' or shortfall display.
    ''' </summary>
    Sub SumaPagos()

        lblpgo.BackColor = Color.Gray

        ' suma anticipos afavor
        Dim pxx = 0
        pict1.Image = My.Resources._error
        SumaSaldosafav()
        ' The amount comparisons below rely on the label text converting to a number, so each
        ' label must hold a numeric string. lblpgo ends on the last positive method in this check
        ' order, and pxx counts how many are positive.
        If lbltipodevenTa.Text = "Venta de Contado" Then
            If lblcash.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(1) : pxx = pxx + 1
            End If
            If lbltdebit.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(2) : pxx = pxx + 1
            End If
            If lbltcredit.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(3) : pxx = pxx + 1
            End If
            If lblotros.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(4) : pxx = pxx + 1

            End If
            If lblinternacional.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(12) : pxx = pxx + 1
            End If
            If lblespecial.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(5) : pxx = pxx + 1
            End If
            If lblcheque.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(6) : pxx = pxx + 1
            End If
            If lblutilizado.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(7) : pxx = pxx + 1
            End If
            If lblpmovil.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(9) : pxx = pxx + 1
            End If
            If lblpayprev.Text > 0 Then
                ' lblpayprev maps to the same method label (7) as lblutilizado, so both count as
                ' balance payments.
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(7) : pxx = pxx + 1
            End If


            If lblreteniva.Text > 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(8) : pxx = pxx + 1
            End If

            ' No positive amount gives label 20 on red; two or more give the mixed label 10.
            If pxx = 0 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(20) : lblpgo.BackColor = Color.Red
            ElseIf pxx > 1 Then
                lblpgo.Text = ListadosProd.DevMedioPagoSTR(10)
            End If
        Else
            ' For any other sale type, payments are zeroed (which also resets lblfinal) and label
            ' 0 is shown with the accept image.
            ClearPagos()
            lblpgo.Text = ListadosProd.DevMedioPagoSTR(0)

            pict1.Image = My.Resources.accept
        End If

        ' The Tag is derived back from the label text, so it follows whichever label was chosen
        ' above.
        lblpgo.Tag = ListadosProd.DevMedioPagpINT(lblpgo.Text)
        ' Sums the eleven amount labels. lblafav1 to lblafav3 are not part of this total.
        Dim tot As Double = CDbl(lblcash.Text) + CDbl(lbltdebit.Text) + CDbl(lbltcredit.Text) + CDbl(lblutilizado.Text) + CDbl(lblpayprev.Text) + CDbl(lblcheque.Text) + CDbl(lblotros.Text) + CDbl(lblreteniva.Text) + CDbl(lblespecial.Text) + CDbl(lblpmovil.Text) + CDbl(lblinternacional.Text)
        lblpagado.Text = My_Formati(tot, DecTot, 1)
        ' Change is paid minus final. For example, 80 paid against 100 gives -20, shown as 20 in
        ' red after "Falta". 120 paid against 100 gives 20 in green after "Cambio".
        lblcambio.Text = My_Formati(CDbl(lblpagado.Text) - CDbl(lblfinal.Text), DecTot, 1)
        If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Falta " & Mone.ToString
            lblcambio.Text = My_Formati(Math.Abs(CDbl(lblcambio.Text)), DecTot, 1)
            lblcambio.BackColor = Color.Red
            lblcambio.ForeColor = Color.White
            pict1.Image = My.Resources._error
        ElseIf CDbl(lblpagado.Text) > CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Cambio " & Mone.ToString
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Green
            lblcambio.ForeColor = Color.White
        Else
            lbldetcambio.Text = "Sin Cambio " & Mone.ToString
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Gainsboro
            lblcambio.ForeColor = Color.Maroon
        End If
        ValidarImagesdescRecIgtf()
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' Shows the accept image next to the discount and IGTF totals only when each is above zero;
    ''' otherwise it clears the image.
    ''' </summary>
    Sub ValidarImagesdescRecIgtf()
        pidcto.Image = Nothing
        piigtf.Image = Nothing
        If lbldcto.Text > 0 Then pidcto.Image = My.Resources.accept
        If lbltotigtf.Text > 0 Then piigtf.Image = My.Resources.accept
    End Sub

    Private Sub chkcalcularigt_CheckedChanged(sender As Object, e As EventArgs) Handles chkcalcularigt.CheckedChanged
        ' Skips changes made from code, such as the uncheck in ClearPagos, so CheckIGTF runs only
        ' when the user toggles the box.
        If Not chkcalcularigt.Focused Then Exit Sub
        CheckIGTF()
    End Sub

    ''' <summary>
    ''' Sets the search form's title from cmbfacturaA. Any text other than "Cliente" or "Alumno"
    ''' falls through to the representatives title. The form is opened with Show, so unlike the
    ''' payment dialogs it is not modal.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If cmbfacturaA.Text = "Cliente" Then
            listaAlumnos.lp1.Text = "Busqueda de Clientes"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Nuevo Pago"
            listaAlumnos.Show()
        ElseIf cmbfacturaA.Text = "Alumno" Then
            listaAlumnos.lp1.Text = "Busqueda de Alumnos"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Nuevo Pago"
            listaAlumnos.Show()
        Else
            listaAlumnos.lp1.Text = "Busqueda de Representantes"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Nuevo Pago"
            listaAlumnos.Show()
        End If
    End Sub

End Class

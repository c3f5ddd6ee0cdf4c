' Runs the checkout of the Pagos form. FacturarLegal validates the customer data, the
' country-specific fields and the payment totals. It then either opens the fmanual dialog or
' prints the invoice through StarInvoiceService, with an optional second print for the remote
' printer. After the document, it registers the customer and hands the payment breakdown to the
' ListoMes, ListoInscrito or ListoPlan-style method that matches lblgroupDone or lblavisa, then
' records credit debt, card receipts or change. Inputs come from the form's labels and text boxes
' through implicit numeric conversion, and shared flags such as HRespA, NFacturaGeneral and
' sipalivvoscobro carry results between this method and the dialogs and services it calls.
Partial Public Class Pagos
    Inherits Form

    ''' <summary>
    ''' Validates, issues and posts one sale. Nofacturo = 1 sends the sale to the fmanual dialog,
    ''' and any other value prints through StarInvoiceService. quepaga ends up True only for a
    ''' credit sale, which later decides between creating customer debt and handling receipts and
    ''' change.
    ''' </summary>
    Private Sub FacturarLegal(ByVal Nofacturo As Short)
        Dim quepaga As Boolean
        Dim xmsgCorreo As Short
        ' Invoicing goes ahead only when prohibirfact is True, and a False value stops the method
        ' before any check on the sale itself.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Revise la Configuración del Programa (Este Equipo)")
            Exit Sub
        End If
        If ImpFact.ToString = vbNullString Then
            If ImpFact.ToString = vbNullString Then
                MsgBox("¡No se ha detectado impresora para facturar!", vbCritical, "Facturación")
                Exit Sub
            End If
        End If
        ' A credit sale is accepted only when lblaquienfacturo holds the value 1. Any other
        ' recipient value may still pay cash.
        If Val(lblaquienfacturo.Text) <> 1 And lbltipodevenTa.Text = "Venta a Credito" Then
            MsgBox("¡No puede Facturar a Credito a Representantes o Alumnos,solo a Clientes Registrados!", vbExclamation, "Facturación a Credito solo a Clientes")
            Exit Sub
        End If
        ' A control number is demanded only when exigecontrolN is set and Pfiscal is off. It is
        ' trimmed and stripped of single quotes before being stored in NControlft, so "
        ' 00-0001'23 " becomes "00-000123".
        If exigecontrolN = True And Pfiscal = False Then
            If cmbcontrol.Text = vbNullString Then
                MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" & vbCrLf & "Ejemplo: (00-000123)", vbExclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
                Exit Sub
            Else
                NControlft = Replace(Trim(cmbcontrol.Text), "'", "")
            End If
        End If
        ' The label text is converted implicitly to a number, so a total of zero or below means
        ' there are no lines to bill.
        If lblfinal.Text <= 0 Then
            MsgBox("¡No hay nada que facturar!", vbExclamation, "Factura Vacia")
            Exit Sub
        End If
        ' The extra customer checks depend on MyCodeCountry. Under code 32, address and
        ' contributor letter are required only once both ID and name are longer than one
        ' character, so a sale with no customer data passes.
        If MyCodeCountry = 32 Then
            If txtrifcaja.Text.Length > 1 And txtnombrecaja.Text.Length > 1 Then
                If txtdircaja.Text.Length < 2 Then
                    MsgBox("¡Debe Especificar la dirección de Cliente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
                If cmbcontribuye.Text = "" Then
                    MsgBox("¡Debe seleccionar la Letra de Contribuyente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 170 Then
            ' Under code 170 the ID must be numeric. A missing e-mail with digital invoicing only
            ' warns, and answering Yes continues the sale.
            If IsNumeric(txtrifcaja.Text) = False Then
                MsgBox("¡El Numero de " & cmbidentifica.Text & " tiene un formato incorrecto!", vbExclamation, "Datos incorrectos")
                Exit Sub
            End If
            If UsingDigInvoice = True Then
                If txtemail.Text = "" Then
                    MsgBox("¡No se ha designado un correo válido para la facturación Digital!", vbExclamation, "Sin correo especificado")
                    xmsgCorreo = MsgBox("¿Desea continuar a pesar de la advertencia?", vbYesNo + vbQuestion, "Se realizará una Documento en fisico")
                    If xmsgCorreo = vbNo Then Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 862 Then
            ' Under code 862 with Pfiscal True no name or ID check applies. Otherwise both fields
            ' must hold at least one character.
            If Pfiscal = True Then

            Else
                If txtrifcaja.Text.Length < 1 Or txtnombrecaja.Text.Length < 1 Then
                    MsgBox("¡Debe colocar el Nombre y " & idpais.ToString & " del cliente para facturar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If
        End If

        ' Setup values are reloaded just before issuing, and a False result aborts the sale before
        ' anything is printed or stored.
        If CargarSetupValues() = False Then
            MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", vbExclamation, "Imposible conectar con Base de datos")
            Exit Sub
        End If

        ' montodiferir stays 0 for cash sales and receives the full total for credit.
        ' queformaenviodeProceso tells the later Listo methods which of the two modes applies.
        Dim montodiferir As Double = 0
        Dim diferirpago As Boolean = False
        Dim cambiando As Boolean = False
        Dim mipagologico As Double = lblpagado.Text
        Dim queformaenviodeProceso As String = "CONTADO"
        If lbltipodevenTa.Text = "Venta de Contado" Then
            Dim paganoomas As Boolean = False
            quepaga = False
            ' A cash sale needs payment covering the total. With a total of 100, a payment of 90
            ' is rejected, while 120 sets paganoomas and asks whether to continue with change or a
            ' credit balance.
            If lblpagado.Text = 0 Then
                MsgBox("¡No se ha realizado ningún Pago!", vbExclamation, "Sin Detalle de pago")
                Exit Sub
            ElseIf CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
                MsgBox("¡Pago Incompleto!" & vbCrLf & "No puede continuar hasta especificar el pago!", vbExclamation, "Detalle de pago")
                Exit Sub
            ElseIf CDbl(lblpagado.Text) > CDbl(lblfinal.Text) Then
                paganoomas = True
                MsgBox("¡El monto total pagado es mayor al total a pagar!", vbExclamation, "Pago mayor a la deuda")
                Dim respuestacambio As Short = MsgBox("¿Desea dar cambio o crear un saldo a favor del alumno luego de Facturar?", vbQuestion + vbYesNo, "Pago mayor a la deuda")
                If respuestacambio = vbNo Then Exit Sub
            End If

            ' When part of the customer's credit balance is used, it must not exceed the available
            ' balance. The user must also confirm, and Seguro must then leave HRespA True for the
            ' sale to go on.
            If lblutilizado.Text > 0 Then
                If CDbl(lbltotalafavor.Text) < CDbl(lblutilizado.Text) Then
                    MsgBox("¡El saldo a Favor a Utilizar supera el saldo a favor disponible!", vbExclamation, "Saldo a favor insuficiente")
                    Exit Sub
                End If

                Dim xmsg As Short = MsgBox("¿Desea descontar (" & Mone.ToString & " " & lblutilizado.Text & ") del Saldo a favor del Cliente:" & vbCrLf & Strings.Left(txtnombrecaja.Text.ToUpper, 20) & "?", vbYesNo + vbQuestion, "Total saldo a Favor " & Mone.ToString & " " & lblutilizado.Text)
                If xmsg = vbYes Then
                    HRespA = False
                    Seguro(10, "Saldo a favor cliente " & txtnombrecaja.Text)
                    If HRespA = True Then

                    Else
                        Exit Sub
                    End If
                Else
                    ' Declining the balance discount zeroes the three balance labels and the used
                    ' amount, then recalculates the totals through SumaPagos. The sale stops so
                    ' the cashier can review the new amounts and invoice again.
                    lblafav1.Text = 0
                    lblafav2.Text = 0
                    lblafav3.Text = 0
                    lblutilizado.Text = 0
                    SumaPagos()
                    Exit Sub
                End If
            End If

            ' sipalivvoscobro becomes True only when lblsienlaceVpos is 1 and at least one
            ' electronic method (debit, credit, mobile payment, other or international) has an
            ' amount above 0. It is a shared flag that the receipt step near the end reads again.
            If (Val(lblsienlaceVpos.Text) = 1 And lbltdebit.Text > 0) Or (Val(lblsienlaceVpos.Text) = 1 And lbltcredit.Text > 0) Or (Val(lblsienlaceVpos.Text) = 1 And lblpmovil.Text > 0) Or (Val(lblsienlaceVpos.Text) = 1 And lblotros.Text > 0) Or (Val(lblsienlaceVpos.Text) = 1 And lblinternacional.Text > 0) Then
                sipalivvoscobro = True
            Else
                sipalivvoscobro = False
            End If

            If sipalivvoscobro = True Then
                Dim frasep As String = "Pago o Abono  - Cliente: " & ReemP(txtnombrecaja.Text)
                If lblavanceef.Text > 0 Then
                    Dim NoAvance As Boolean = False
                    ' A cash advance is refused when ChrInStrQty counts more than one "|" in the
                    ' combined debit and credit detail text.
                    If ChrInStrQty(lbldet_tdebit.Text & lbldet_tcredit.Text, "|") > 1 Then
                        MsgBox("¡Debe utilizarse una sola tarjeta de Débito para realizar un Retiro de Efectivo", vbExclamation, "Imposible retiro de Efectivo")
                        Exit Sub
                    End If
                End If
                Dim cmd As New MchSePotocols
                ' Each electronic method is sent to its reader only when its amount is positive
                ' and its detail text is longer than five characters. Any reader returning False
                ' ends the sale before the invoice is printed. Only the debit call passes the cash
                ' advance amount, and card reads are skipped when YesVpos is 3.
                If lbltdebit.Text > 0 And lbldet_tdebit.Text.Length > 5 Then
                    If YesVpos <> 3 Then
                        If cmd.LeerCardsVposN(YesVpos, lbldet_tdebit, 0, txtrifcaja.Text, CDbl(lblavanceef.Text), frasep) = False Then
                            Exit Sub
                        End If
                    End If
                End If
                If lbltcredit.Text > 0 And lbldet_tcredit.Text.Length > 5 Then
                    If YesVpos <> 3 Then
                        If cmd.LeerCardsVposN(YesVpos, lbldet_tcredit, 1, txtrifcaja.Text, 0, frasep) = False Then
                            Exit Sub
                        End If
                    End If
                End If
                If lblpmovil.Text > 0 And lbldet_pmovil.Text.Length > 5 Then
                    If cmd.LeerPagoMovil(YesVpos, lbldet_pmovil, txtrifcaja.Text, frasep) = False Then
                        Exit Sub
                    End If
                End If
                If lblotros.Text > 0 And lbldet_otrnacional.Text.Length > 5 Then
                    If cmd.LeerOtrosMediosN(YesVpos, lbldet_otrnacional, 0, txtrifcaja.Text, 0, frasep) = False Then
                        Exit Sub
                    End If
                End If
                If lblinternacional.Text > 0 And lbldet_internacional.Text.Length > 5 Then
                    If cmd.LeerOtrosMediosN(YesVpos, lbldet_internacional, 1, txtrifcaja.Text, 0, frasep) = False Then
                        Exit Sub
                    End If
                End If
            End If

            ' An open invoice group marks the payment as deferred for StarInvoiceService. It also
            ' routes the posting to Colegios.ListoMesA further down.
            If lblgroupDone.Text = "¡Grupo de Facturas Abierto!" Then
                diferirpago = True
            End If
        Else
            ' A credit sale needs a client ID other than "0". The limit is enforced only when it
            ' is above 0, so a limit of 500 rejects a total of 650, while a limit of 0 skips the
            ' check.
            If lblIDClienteAFacturar.Text = "0" Then
                MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
                Exit Sub
            ElseIf txtlimite.Text > 0 Then
                If CDbl(txtlimite.Text) < CDbl(lblfinal.Text) Then
                    MsgBox("¡El total supera el limite de credito de " & Mone.ToString & " " & txtlimite.Text & "!", vbExclamation, "Clientes")
                    Exit Sub
                End If
            End If
            quepaga = True
            montodiferir = lblfinal.Text
            queformaenviodeProceso = "CREDITO"
        End If
        ' Thirteen amount slots are passed to the invoice service: 0 cash, 1 debit, 2 credit, 3
        ' other, 4 special, 5 cheque, 6 balance used, 7 VAT withheld and 9 mobile payment. Slots
        ' 8, 10, 11 and 12 are fixed at 0, and the matching string array is left empty.
        Dim elementos(12) As Double
        elementos(0) = lblcash.Text
        elementos(1) = lbltdebit.Text
        elementos(2) = lbltcredit.Text
        elementos(3) = lblotros.Text
        elementos(4) = lblespecial.Text
        elementos(5) = lblcheque.Text
        elementos(6) = lblutilizado.Text
        elementos(7) = lblreteniva.Text
        elementos(8) = 0
        elementos(9) = lblpmovil.Text
        elementos(10) = 0
        elementos(11) = 0
        elementos(12) = 0

        Dim elementos2(12) As String
        elementos2(0) = ""
        elementos2(1) = ""
        elementos2(2) = ""
        elementos2(3) = ""
        elementos2(4) = ""
        elementos2(5) = ""
        elementos2(6) = ""
        elementos2(7) = ""
        elementos2(8) = ""
        elementos2(9) = ""
        elementos2(10) = ""
        elementos2(11) = ""
        elementos2(12) = ""

        ' The screen is locked before the document is produced. It is unlocked again only on the
        ' failure path below, because a completed run closes the form.
        BloquearPantalla(True)
        ' In the fmanual path the cash option is disabled for credit sales. For cash sales it is
        ' enabled and unchecked, and HRespA is reset so that only the dialog can set it. A True
        ' result clears and re-sums the payments.
        If Nofacturo = 1 Then
            If quepaga = True Then
                fmanual.chkmoney.Enabled = False
            Else
                fmanual.chkmoney.Enabled = True
                fmanual.chkmoney.CheckState = CheckState.Unchecked
                HRespA = False
            End If
            fmanual.cmbdocumento.Enabled = True
            fmanual.ShowDialog()
            If HRespA = True Then
                ClearPagos()
                SumaPagos()
            End If
        Else
            ' A successful print opens the drawer through GavetaOpenIt. A failed print unlocks the
            ' screen and stops before any customer, posting or debt step runs.
            If StarInvoiceService(XPrints.Document, False, ImpFact.ToString, 0, tipoFact.ToString, lblpgo.Text, db1, lblsub.Text, lblfinal.Text, lblprd.Text, lbldcto.Text, 0, 0, quepaga, txtnombrecaja.Text.ToUpper, txtrifcaja.Text.ToUpper, txtdircaja.Text.ToUpper, txttelcaja.Text, txtemail.Text.ToLower, cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblextradatos.Text, lblfechae.Text, lblfechavence.Text, "(" & LblIDalumno.Text & ") " & LBLNAME.Text, "", lblgrado.Text & " - " & lblseccion.Text, elementos, elementos2, mipagologico, "", 0, lblbase1.Text, lblbase2.Text, lblbase3.Text, 0, lblex.Text, lbliva1.Text, lbliva2.Text, lbliva3.Text, 0, Mone.ToString, 0, 0, 0, diferirpago, "", lbladjuntar.Text, "", "", "", "", "", lblcaligtf.Text, False) Then
                GavetaOpenIt(0)
            Else
                MsgBox("¡No se pudo realizar la factura!", vbExclamation, "Error al facturar")
                BloquearPantalla(False)
                Exit Sub
            End If

            ' The remote copy uses LTipoFactuRemoto, NFacturaGeneral and limpreremota where the
            ' first call passes ImpFact, 0 and tipoFact. Its result is not checked, so the sale
            ' continues whether or not it prints.
            If lremotaBool = True Then
                StarInvoiceService(XPrints.Document, False, LTipoFactuRemoto.ToString, NFacturaGeneral, limpreremota.ToString, lblpgo.Text, db1, lblsub.Text, lblfinal.Text, lblprd.Text, lbldcto.Text, 0, 0, quepaga, txtnombrecaja.Text.ToUpper, txtrifcaja.Text.ToUpper, txtdircaja.Text.ToUpper, txttelcaja.Text, txtemail.Text.ToLower, cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblextradatos.Text, lblfechae.Text, lblfechavence.Text, "(" & LblIDalumno.Text & ") " & LBLNAME.Text, "", lblgrado.Text & " - " & lblseccion.Text, elementos, elementos2, mipagologico, "", 0, lblbase1.Text, lblbase2.Text, lblbase3.Text, 0, lblex.Text, lbliva1.Text, lbliva2.Text, lbliva3.Text, 0, Mone.ToString, 0, 0, 0, diferirpago, "", lbladjuntar.Text, "", "", "", "", "", lblcaligtf.Text, False)
            End If
        End If

        ' In Visual Basic a string compared with Nothing is compared with the empty string, so the
        ' customer is looked up or created only when ID, name, address and phone are all filled in
        ' and the recipient value is 1.
        If txtrifcaja.Text <> Nothing And txtnombrecaja.Text <> Nothing And txtdircaja.Text <> Nothing And txttelcaja.Text <> Nothing Then
            If Val(lblaquienfacturo.Text) = 1 Then
                BuscaroCrearCustomer(Trim(txtrifcaja.Text))
            End If
        End If

        Dim totalmix As String = lbltdebit.Tag & " " & lbltcredit.Tag & " " & lblcheque.Tag & " " & lblotros.Tag
        ' Exactly one posting method receives the payment breakdown. An open group takes priority,
        ' and otherwise the lblavisa text chooses it, with any unmatched text falling back to
        ' ControlPagosPerid.ListoMes.
        If lblgroupDone.Text = "¡Grupo de Facturas Abierto!" Then
            Dim fac As New Colegios
            fac.ListoMesA(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, LBLNAME.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
        Else
            If lblavisa.Text = "Inscripción" Then
                inscribir.ListoInscrito(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
            ElseIf lblavisa.Text = "Otros Conceptos" Then
                ListoOtros(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
            ElseIf lblavisa.Text = "Inscripción en Curso" Then
                InscribirCurso.ListoInscrito(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
            ElseIf lblavisa.Text = "Pago de Plan/Curso" Then
                ControlPagoCursos.ListoPlan(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
            ElseIf lblavisa.Text = "Abono Inscribe" Then
                ControlPagosPerid.ListoAbonoInscribe(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text)
            ElseIf lblavisa.Text = "Ajuste por deuda" Then
                ' Both ListoMes branches pass the same arguments except the last one: "Ajuste por
                ' deuda" passes the invoice total, while the fallback passes 0.
                ControlPagosPerid.ListoMes(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text, lblfinal.Text)
            Else
                ControlPagosPerid.ListoMes(lblutilizado.Text, lblafav1.Text, lblafav2.Text, "FCT", queformaenviodeProceso, montodiferir, lblcash.Text, lbltdebit.Text, lbltcredit.Text, lblotros.Text, lblpmovil.Text, lblespecial.Text, 0, lblcheque.Text, lblreteniva.Text, lblespecial1.Text, lblespecial2.Text, lbltdebit0.Text, lbltdebit1.Text, lbltdebit2.Text, lbltcredit0.Text, lbltcredit1.Text, lbltcredit2.Text, lblotros.Text, lblotro1.Text, lblotro2.Text, lblpm0.Text, lblpm1.Text, lblpm2.Text, 0, lblfechavence.Text, "", CShort(Val(lblpgo.Tag)), lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrnacional.Text, lbldet_pmovil.Text, lbldet_cheques.Text, lbldet_especial.Text, lblinternacional.Text, lbldet_internacional.Text, lblcaligtf.Text, 0)
            End If
        End If

        Dim TipoDataPersona As String = "FCT"
        If quepaga = True Then
            ' For credit, debt is recorded against NFacturaGeneral at the exchange rate returned
            ' for Monex1. Only when that succeeds and the client ID is positive is the client's
            ' cdeuda raised by the total.
            If Inst_CrearDeudaCliente(Val(lblIDClienteAFacturar.Text), NFacturaGeneral, Main.LblFecaja.Text, lblfechavence.Text, TipoDataPersona, lblfinal.Text, 0, txtnombrecaja.Text, txtrifcaja.Text, "Documento Principal " & TipoDataPersona & " " & NFacturaGeneral, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)) = True Then
                ' The Double is turned back into text and commas become dots for the SQL
                ' statement, so 1234,5 under a comma-decimal culture is written as 1234.5.
                If (Val(lblIDClienteAFacturar.Text)) > 0 Then CrearVarios("Update clientes Set cdeuda = cdeuda + " & Replace(CDbl(lblfinal.Text), ",", ".") & ",cfechapago ='" & Main.LblFecaja.Text & "' where cid =" & Val(lblIDClienteAFacturar.Text) & ";", 0)
                MsgBox("Reporte de Credito almacenado Satisfactoriamente", vbInformation, "Creditos")
            End If
        Else
            ' Card and mobile receipts are printed only when the POS link was used for this sale.
            ' The detail texts are concatenated into one argument for ReciboAllPos.
            If sipalivvoscobro = True Then
                If lbldet_tdebit.Text <> "" Or lbldet_tcredit.Text <> "" Or lbldet_pmovil.Text <> "" Or lbldet_otrnacional.Text <> "" Or lbldet_internacional.Text <> "" Then
                    ReciboAllPos(lbldet_tdebit.Text & lbldet_tcredit.Text & lbldet_pmovil.Text & lbldet_otrnacional.Text & lbldet_internacional.Text)
                End If
            End If

            ' A positive change amount opens VueltoCambio with the student ID as customer and the
            ' customer data joined with "|". The change is formatted with DecTot decimals.
            If lblcambio.Text > 0 Then
                VueltoCambio.lblidcustomer.Text = Val(LblIDalumno.Text)
                VueltoCambio.lblpgo.Text = lblpgo.Text
                VueltoCambio.lblpgo.Tag = lblpgo.Tag
                VueltoCambio.lbldatoscliente.Text = txtrifcaja.Text & "|" & txtnombrecaja.Text & "|" & txtdircaja.Text & "|" & txttelcaja.Text
                VueltoCambio.lblcambio.Text = My_Formati(lblcambio.Text, DecTot, 1)
                VueltoCambio.ShowDialog()
            End If
        End If
        ' The form closes and disposes itself after every completed run, including credit sales
        ' and the fmanual path.
        Me.Close()
        Me.Dispose()
    End Sub
End Class

Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check before EsquemadePagoFacturar shows a message and exits before anything is
    ''' printed or saved. After that the screen is locked, the invoice is either entered by hand
    ''' (Nofacturo = 1) or printed through StarInvoiceService, and the result goes to the screen
    ''' named by lblavisa.
    ''' </summary>
    Private Sub FacturarLegal(ByVal Nofacturo As Short)
        Dim xmsgCorreo As Short
        ' Invoicing goes ahead only when prohibirfact is True. False blocks it on this machine.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Revise la Configuración del Programa (Este Equipo)")
            Exit Sub
        End If
        If ImpFact.ToString = vbNullString Then
            MsgBox("¡No se ha detectado impresora para facturar!", vbCritical, "Facturación")
            Exit Sub
        End If
        ' A credit sale needs billing target 1 and a nonzero client id. These are the same checks
        ' Button4_Click makes before the credit line is added.
        If deContadoOaCRedito = True Then
            If Val(lblaquienfacturo.Text) <> 1 Then
                MsgBox("¡No puede Facturar a Credito a Representantes o Alumnos,solo a Clientes Registrados!", vbExclamation, "Facturación a Credito solo a Clientes")
                Exit Sub
            End If
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
                Exit Sub
            End If
        End If
        ' The control number is required only when exigecontrolN is set and Pfiscal is False.
        ' Single quotes are removed before it is stored in NControlft, which is later passed to
        ' StarInvoiceService.
        If exigecontrolN = True And Pfiscal = False Then
            If cmbcontrol.Text = vbNullString Then
                MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" & vbCrLf & "Ejemplo: (00-000123)", vbExclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
                Exit Sub
            Else
                NControlft = Replace(Trim(cmbcontrol.Text), "'", "")
            End If
        End If
        If CDbl(LblFinal.Text) <= 0 Then
            MsgBox("¡No hay nada que facturar!", vbExclamation, "Factura Vacia")
            Exit Sub
        End If
        ' The client data rules depend on MyCodeCountry. Under code 32, the address and
        ' contributor letter are required only when both TxtRif and the client name have more than
        ' one character.
        If MyCodeCountry = 32 Then
            If TxtRif.Text.Length > 1 And LblNcliente.Text.Length > 1 Then
                If TxtDirv.Text.Length < 2 Then
                    MsgBox("¡Debe Especificar la dirección de Cliente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
                If DevContribuyeSTR(Val(LblContribuyente.Text)) = "" Then
                    MsgBox("¡Debe seleccionar la Letra de Contribuyente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 170 Then
            ' Under code 170 the identification must be numeric. With digital invoicing and an
            ' empty email, the user may still continue after a warning.
            If IsNumeric(TxtRif.Text) = False Then
                MsgBox("¡El Numero de " & DevIdentificaSTR(Val(LblIdentifica.Text)) & " tiene un formato incorrecto!", vbExclamation, "Datos incorrectos")
                Exit Sub
            End If
            If UsingDigInvoice = True Then
                If LblEmail.Text = "" Then
                    MsgBox("¡No se ha designado un correo válido para la facturación Digital!", vbExclamation, "Sin correo especificado")
                    xmsgCorreo = MsgBox("¿Desea continuar a pesar de la advertencia?", vbYesNo + vbQuestion, "Se realizará una Documento en fisico")
                    If xmsgCorreo = vbNo Then Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 862 Then
            ' Under code 862, the name and id are required only when no fiscal printer is used.
            If Pfiscal = False Then
                If TxtRif.Text.Length < 1 Or LblNcliente.Text.Length < 1 Then
                    MsgBox("¡Debe colocar el Nombre y " & idpais.ToString & " del cliente para facturar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If
        End If

        ' Setup values are reloaded before printing. A False result is reported as a database
        ' connection failure.
        If CargarSetupValues() = False Then
            MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", vbExclamation, "Imposible conectar con Base de datos")
            Exit Sub
        End If

        Dim montodiferir As Double = 0
        Dim queformaenviodeProceso As String = "CONTADO"
        ' A cash sale must be paid exactly. With a final total of 100, a payment of 100 passes, 80
        ' stops as incomplete, and 120 stops until change or a credit balance is registered. A
        ' credit sale defers the whole final total and is processed as "CREDITO".
        If deContadoOaCRedito = False Then
            If CDbl(LblPagado.Text) = 0 Then
                MsgBox("¡No se ha realizado ningún Pago!", vbExclamation, "Sin Detalle de pago")
                Exit Sub
            ElseIf CDbl(LblPagado.Text) < CDbl(LblFinal.Text) Then
                MsgBox("¡Pago Incompleto!" & vbCrLf & "No puede continuar hasta especificar el pago!", vbExclamation, "Detalle de pago")
                Exit Sub
            ElseIf CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then
                MsgBox("¡El monto total pagado es mayor al total a pagar!" & vbCrLf & "Registre el Vuelto o el Saldo a Favor del Cliente antes de Facturar", vbExclamation, "Pago mayor a la deuda")
                Exit Sub
            End If
        Else
            montodiferir = CDbl(LblFinal.Text)
            queformaenviodeProceso = "CREDITO"
        End If

        Dim lGi As Boolean = False
        ' A billing group counts as open only when the label text matches this string exactly.
        If lblgroupDone.Text = "¡Grupo de Facturas Abierto!" Then
            lGi = True
        End If

        ' The payment totals and detail arrays must be rebuilt before StarInvoiceService reads
        ' them. The screen stays locked from here on, and each early exit below unlocks it.
        EsquemadePagoFacturar()
        BloquearPantalla(True)
        Dim TipoDocX As String = "FCT"
        ' In the manual path, chkmoney is disabled for credit sales, and otherwise enabled and
        ' unchecked. HRespA is reset so that only the dialog can confirm. The document type comes
        ' from fmanual.
        If Nofacturo = 1 Then
            If deContadoOaCRedito = True Then
                fmanual.chkmoney.Enabled = False
            Else
                fmanual.chkmoney.Enabled = True
                fmanual.chkmoney.CheckState = CheckState.Unchecked
            End If
            HRespA = False
            fmanual.cmbdocumento.Enabled = True
            fmanual.ShowDialog()
            TipoDocX = fmanual.TipoDocManual
            fmanual.Dispose()
            If HRespA = False Then
                BloquearPantalla(False)
                Exit Sub
            End If
        Else
            Dim ModeloFct As String = ImpFact.ToString
            Dim ImpresoraFct As String = tipoFact.ToString
            ' When MetodoFacturaUNooDos is 1, the alternative model and printer are used instead
            ' of the default ones.
            If MetodoFacturaUNooDos = 1 Then
                ModeloFct = ImpFactAlternative.ToString
                ImpresoraFct = tipoFactAlternative.ToString
            End If
            ' The base and tax amounts are read from the screen labels, in two sets: the plain
            ' labels and the labels ending in "T".
            Dim ValorMontosDBL() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text}
            Dim ValorIvaDBL() As Double = {lbli1.Text, lbli2.Text, lbli3.Text}
            Dim ValorMontosFDBL() As Double = {lblB1T.Text, lblb2T.Text, lblb3T.Text, lblb4T.Text, lblexT.Text}
            Dim ValorIvaFDBL() As Double = {lbli1T.Text, lbli2T.Text, lbli3T.Text}
            ' The exchange rate for Mone is used, and the rate for Monex1 replaces it when the
            ' first is 0.
            Dim DofMN As Double = DevMonedaValorcambioDeCobroDBL(Mone.ToString)
            If DofMN = 0 Then
                DofMN = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            End If
            ' The total excludes the third-party amount only for the model "Documento Virtual en
            ' PDF". With a final total of 150 and third-party 50, the PDF gets 100 and any other
            ' model gets 150. On success GavetaOpenIt(0) is called; on failure the screen is
            ' unlocked and nothing is recorded.
            If StarInvoiceService(0, False, ModeloFct, "0", ImpresoraFct, lblpgo.Text, "", Db1, CDbl(lblSubTotal.Text), CDbl(LblFinal.Text) - If(ModeloFct = "Documento Virtual en PDF", CDbl(lblTotalTerceros.Text), 0), CDbl(lblTotalTerceros.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), CDbl(lblrper.Text), CDbl(lblrecar.Text), deContadoOaCRedito, LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, lblfechae.Text, lblfechavence.Text, "(" & LblIDalumno.Text & ") " & LBLNAME.Text, "", lblgrado.Text & " - " & lblseccion.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, CDbl(LblPagado.Text), "", Val(LblPedidoE.Tag), ValorMontosDBL, ValorIvaDBL, ValorMontosFDBL, ValorIvaFDBL, Mone.ToString, DofMN, 0, 0, lGi, "", "" & NControlft, "", "", "", "", "", CDbl(lblcaligtf.Text), False) Then
                GavetaOpenIt(0)
            Else
                MsgBox("¡No se pudo realizar la factura!", vbExclamation, "Error al facturar")
                BloquearPantalla(False)
                Exit Sub
            End If

            ' The remote copy uses the same data with the remote type, the remote printer and
            ' NFacturaGeneral as its number. Its result is not checked, so a failure here does not
            ' stop the process.
            If lremotaBool = True Then
                StarInvoiceService(0, False, LTipoFactuRemoto.ToString, "" & NFacturaGeneral, limpreremota.ToString, lblpgo.Text, "", Db1, CDbl(lblSubTotal.Text), CDbl(LblFinal.Text) - If(LTipoFactuRemoto.ToString = "Documento Virtual en PDF", CDbl(lblTotalTerceros.Text), 0), CDbl(lblTotalTerceros.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), CDbl(lblrper.Text), CDbl(lblrecar.Text), deContadoOaCRedito, LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, lblfechae.Text, lblfechavence.Text, "(" & LblIDalumno.Text & ") " & LBLNAME.Text, "", lblgrado.Text & " - " & lblseccion.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, CDbl(LblPagado.Text), "", Val(LblPedidoE.Tag), ValorMontosDBL, ValorIvaDBL, ValorMontosFDBL, ValorIvaFDBL, Mone.ToString, DofMN, 0, 0, lGi, "", "" & NControlft, "", "", "", "", "", CDbl(lblcaligtf.Text), False)
            End If
        End If

        ' These values are read from the labels before any handler runs. PlugDoneExit is set True
        ' before the handoff.
        Dim nPedidoX As Integer = CInt(Val(LblPedidoE.Tag))
        Dim FctToWhoX As Byte = CByte(Val(lblaquienfacturo.Text))
        Dim IdAlumnoX As Integer = CInt(Val(LblIDalumno.Text))
        Dim IgtfX As Double = CDbl(lblcaligtf.Text)
        PlugDoneExit = True
        ' An open group is passed to Colegios.ListoMesA. Otherwise the text of lblavisa chooses
        ' the handler, and any other text falls through to ParametrosGlobalesdePagos.
        If lGi = True Then
            Dim fac As New Colegios
            fac.ListoMesA(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
        Else
            If lblavisa.Text = "Inscripción" Then
                inscribir.ListoInscrito(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
            ElseIf lblavisa.Text = "Inscripción en Curso" Then
                InscribirCurso.ListoInscrito(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
            ElseIf lblavisa.Text = "Pago de Plan/Curso" Then
                ControlPagoCursos.ListoPlan(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
            ElseIf lblavisa.Text = "Abono Inscribe" Then
                ControlPagosPerid.ListoAbonoInscribe(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
            ElseIf lblavisa.Text = "Ajuste por deuda" Then
                ' "Ajuste por deuda" and "Mensualidad" both call ListoMes. They differ only in the
                ' last argument, which is the final total for the adjustment and 0 for a monthly
                ' fee.
                ControlPagosPerid.ListoMes(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit, CDbl(LblFinal.Text))
            ElseIf lblavisa.Text = "Mensualidad" Then
                ControlPagosPerid.ListoMes(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit, 0)
            Else
                ParametrosGlobalesdePagos(TipoDocX, nPedidoX, queformaenviodeProceso, montodiferir, lblfechavence.Text, FctToWhoX, IdAlumnoX, LBLNAME.Text, IgtfX, MetValCredit)
            End If
        End If

        ' The form is unlocked and closed only if the handler has not already disposed of it.
        If Me.IsDisposed = False Then
            BloquearPantalla(False)
            Me.Close()
        End If
    End Sub

    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        ' Manual invoicing is only for a document already issued, so the user must confirm before
        ' FacturarLegal(1) runs.
        Dim resp As Short = MsgBox("¿Desea ingresar los datos de la factura manual (Previamente Realizada)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Facturación Manual")
        If resp = vbNo Then Exit Sub
        FacturarLegal(1)
    End Sub

    Private Sub SeleccionarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarClienteToolStripMenuItem.Click
        ' Any billing target other than "Cliente" or "Alumno" opens the representatives search.
        If cmbfacturaA.Text = "Cliente" Then
            listaAlumnos.lp1.Text = "Busqueda de Clientes"
        ElseIf cmbfacturaA.Text = "Alumno" Then
            listaAlumnos.lp1.Text = "Busqueda de Alumnos"
        Else
            listaAlumnos.lp1.Text = "Busqueda de Representantes"
        End If
        listaAlumnos.chkopcion.Text = "Agregar Resultados a Nuevo Pago"
        listaAlumnos.Show()
    End Sub

    Private Sub VistaPreviaDeFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaPreviaDeFacturaToolStripMenuItem.Click
        ' The payment scheme is rebuilt first so the preview shows the current payment grid.
        EsquemadePagoFacturar()
        VistaPreviaF()
    End Sub

    Private Sub cmbcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' Only digits, backspace, Enter and "-" are kept; any other key is replaced with ChrW(0)
        ' and ignored.
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "-"c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        ' Enter moves the focus to BtnFacturar so invoicing can follow the control number.
        If e.KeyChar = ChrW(Keys.Enter) Then BtnFacturar.Focus()
    End Sub
End Class

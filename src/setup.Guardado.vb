' Saves the setup form's configuration after the licence check in tlsave_Click.
' GuardarConfiguracion validates the fields, fills blank numbers with zero and forces country
' rules. When the main invoicing method is a fiscal printer, it reconfigures the printer. Only
' then does it write every setting into the fijos table in one UPDATE. ControloHibridFCTError
' checks the main and alternate invoicing methods together, and DevMonedaLocalINT and
' DevMonedaLocalSTR map the local-currency combo text to the stored integer and back. A successful
' save reloads the company settings, writes an audit entry and closes the form; any failed check
' leaves the form open with a message.
Imports MySql.Data.MySqlClient
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click

        ' The licence check runs only while ltrue is False; when ltrue is True the save goes
        ' straight on.
        If ltrue = False Then

            Dim SaveParamX As New ParamOnlyDordaBex
            ' A failed check blocks the save only when ModMain.LdemoX is 0. Any other LdemoX value
            ' falls through to GuardarConfiguracion just as a passed check does.
            If SaveParamX.YesIniciarParamDataD3All(txtrifempresa.Text, True) = False Then
                If ModMain.LdemoX = 0 Then
                    ' Before the warning, the company name box is overwritten with the demo name.
                    txtnameenpresa.Text = "Demo Sistemas DordaBex"
                    MsgBox("¡El Licenciamiento No está activado para esta Empresa!", MsgBoxStyle.Exclamation, "Datos de Empresa no registrados")
                    Exit Sub
                End If
            End If

        End If
        GuardarConfiguracion()
    End Sub

    ''' <summary>
    ''' The checks and the save that follow the licence check of tlsave_Click.
    ''' </summary>
    Friend Sub GuardarConfiguracion()

        ' An enabled correlatives save link means the correlatives edit is still open, so the
        ' screen cannot be saved yet.
        If butsavec.Enabled = True Then
            MsgBox("¡No puede salir hasta que termine con los correlativos!", MsgBoxStyle.Exclamation, "Funcion no permitida")
            Exit Sub
        End If


        If cmbuseriva.Text = "" Then
            MsgBox("¡Falta seleccionar el tipo de contribuyente!", MsgBoxStyle.Exclamation, "Error en campo")
            Exit Sub
        End If

        ' A period in the 20XX-20XX form shown in the next message is exactly 9 characters, so
        ' anything shorter is rejected. Tab index 4 is selected so the user lands on the field.
        If txtperiodo.Text.Length < 9 Then
            MsgBox("¡Debe Especificar el Periodo Escolar!", MsgBoxStyle.Exclamation, "Error en campo")
            TabGlobal.SelectTab(4)
            Exit Sub
        End If

        ' InStr is 1-based and gives 0 when there is no dash, so only a period with no dash at all
        ' fails here. A 9-character text with a dash anywhere passes.
        Dim cacc As Short = InStr(txtperiodo.Text, "-")

        If cacc = 0 Then
            MsgBox("¡Debe Especificar el formato correcto del Periodo Escolar 20XX-20XX!", MsgBoxStyle.Exclamation, "Error en campo")
            TabGlobal.SelectTab(4)
            Exit Sub
        End If

        ' Non-numeric amounts are replaced with 0 rather than rejected, so the later
        ' PrepararMontosDBLparaDB calls and the UPDATE always get a number.
        If Not IsNumeric(txtiva1.Text) Then txtiva1.Text = 0
        If Not IsNumeric(txtiva2.Text) Then txtiva2.Text = 0
        If Not IsNumeric(txtiva3.Text) Then txtiva3.Text = 0
        If Not IsNumeric(txtseguro.Text) Then txtseguro.Text = 0
        If Not IsNumeric(txtotros.Text) Then txtotros.Text = 0

        If Not IsNumeric(TxtOtrosCurso.Text) Then TxtOtrosCurso.Text = 0
        If Not IsNumeric(txtpadres.Text) Then txtpadres.Text = 0
        If Not IsNumeric(TxtKitcurso.Text) Then TxtKitcurso.Text = 0

        If Not IsNumeric(txtdescuento.Value) Then txtdescuento.Value = 0

        ' For country id 170, a main method of exactly "Factura Digital Dfacture" needs both a
        ' remote invoicing type and a remote printer.
        If Val(lblidcountry.Text) = 170 Then
            If cmfacturaaqui.Text = "Factura Digital Dfacture" Then
                If cmbremotafact.Text = "" Or txtImpresoraRemota.Text = "" Then
                    MsgBox("¡Si Utiliza el protocolo de facturación Digital debe especificar un tipo de facturación Remota!",
                           MsgBoxStyle.Exclamation, "Falta Definir Documento Alternativo")
                    Exit Sub
                End If
            End If
        End If

        ' A CheckState used as a condition is True for both Checked and Indeterminate, so either
        ' state demands a reader model.
        If ChkCaptahuella.CheckState Then
            If CmbLectorHuellas.Text = "" Or CmbLectorHuellas.Text = "No Definido" Then
                MsgBox("¡Si utiliza Lector de huella debe seleleccionar el modelo del mismo!",
                       MsgBoxStyle.Exclamation, "Lector de huella no seleccionado")
                Exit Sub
            Else
                ' This branch only informs; execution goes on to the save.
                MsgBox("¡El sistema de captura de huella está habilitado para todos los modulos a exepcíón del módulo de configuración!",
                           MsgBoxStyle.Exclamation, "Sistema de captura de huella activado")
            End If
        End If


        ' txtmax1 and txtmax2 must be numeric here because the UPDATE runs CDbl on them.
        If Not IsNumeric(txtmax1.Text) Then txtmax1.Text = 0
        If Not IsNumeric(txtmax2.Text) Then txtmax2.Text = 0

        ' With extra price currencies switched on, at least one of the two currency labels must be
        ' non-empty.
        If chkSiPvpOtra.CheckState = CheckState.Checked Then
            If lblmonedaa.Text = "" And lblmonedab.Text = "" Then
                MsgBox("Debe especificar alguna Moneda adicional",
                           MsgBoxStyle.Exclamation, "Inconsistencia en Valores de Moneda")

                Exit Sub

            End If
        End If

        If Val(lblidcountry.Text) = 170 Then

            ' Repeats the remote-invoicing requirement for country 170 with a looser test. Any
            ' main method whose first 15 characters are "Factura Digital" qualifies, not just the
            ' one exact text.
            If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
                If cmbremotafact.Text = "" Or txtImpresoraRemota.Text = "" Then
                    MsgBox("¡Si Utiliza el protocolo de facturación Digital debe especificar un tipo de facturación Remota!",
                       MsgBoxStyle.Exclamation, "Falta Definir Documento Alternativo")
                    Exit Sub
                End If
            End If

        Else
            ' For country 862 the three tax rates are forced to 16, 8 and 31, whatever was typed.
            If Val(lblidcountry.Text) = 862 Then ' para venezuela
                If Not txtiva1.Text = 16 Then txtiva1.Text = 16
                If Not txtiva2.Text = 8 Then txtiva2.Text = 8
                If Not txtiva3.Text = 31 Then txtiva3.Text = 31

                ' With a digital main method in country 862, the control requirement is cleared
                ' and the invoice copy count is set to 0.
                If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
                    chkexigectrl.CheckState = CheckState.Unchecked
                    nucopiafact.Value = 0
                End If
            End If
        End If
        ' Stops the save when the main and alternate methods are an invalid pair; the function has
        ' already shown its own message.
        If ControloHibridFCTError() = True Then Exit Sub


        Dim MetodoPrincipal = Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16)
        ' Comparing the first 16 characters, which is the length of "Impresora Fiscal", treats
        ' every printer variant in the combo the same way.
        If MetodoPrincipal = "Impresora Fiscal" Then
            CONF_LOCAL_Close()
            Dim facturacion As New Fiscales
            ' KeepPortFPOpen is forced False only for the Set_CerrarPuertos call and then restored
            ' to its earlier value.
            Dim Teststa = ModMain.KeepPortFPOpen
            ModMain.KeepPortFPOpen = False
            facturacion.Set_CerrarPuertos(cmfacturaaqui.Text)
            ModMain.KeepPortFPOpen = Teststa

            ' The shared port buffer is emptied and refilled with the typed port before
            ' Set_IniciaPF, so the printer is opened on the port the user just entered.
            ModMain.PFpuerto.Length = 0
            ModMain.PFpuerto.Append(Txtpuertoprinter.Text)

            facturacion.Set_IniciaPF(cmfacturaaqui.Text)
            facturacion.Get_FuncionesPF(cmfacturaaqui.Text, 0)
            ' A blank serial after Get_FuncionesPF is read as no printer answering. That sets
            ' PFNerror, which decides between the two branches below.
            If Trim(ModMain.SerialMaquinaN.ToString()).Length < 1 Then
                ModMain.PFNerror = True
            Else
                ModMain.PFNerror = False
            End If
            If ModMain.PFNerror = False Then
                MsgBox("La impresora Fiscal fue configurada Satisfactoriamente " & vbNewLine & cmfacturaaqui.Text & ",Serial: " & ModMain.SerialMaquinaN.ToString(), MsgBoxStyle.Information, "Impresora Fiscal")
                ModMain.Pfiscal = True
                ' The invoice message is sent to the printer only when its text differs from the
                ' value held in its Tag.
                If TxtmensajeFacturayNotas.Tag <> TxtmensajeFacturayNotas.Text Then facturacion.SET_AsignarMensaje(cmfacturaaqui.Text, TxtmensajeFacturayNotas.Text)
                facturacion.Set_Configurar(cmfacturaaqui.Text)
            Else
                ModMain.Pfiscal = False
                MsgBox("No Existe ninguna Impresora fiscal Instalada o por lo menos no esta configurada en el puerto " & Txtpuertoprinter.Text & vbNewLine & "Verifique la Instalación de la misma o prueba cambiando el Numero de puerto en la pestaña disposivos",
                       MsgBoxStyle.Critical, "Impresora Fiscal")

                ' A printer that does not answer ends the save before anything is written to the
                ' database.
                Exit Sub

            End If
        Else
            ' Any other main method clears ModMain.Pfiscal.
            ModMain.Pfiscal = False

        End If


        Dim Lcifra As New Correo

        ' "CONTRIBUYENTE ESPECIAL" is rewritten in the combo as the
        ' ordinary-taxpayer-and-withholding-agent text before saving.
        If cmbuseriva.Text = "CONTRIBUYENTE ESPECIAL" Then cmbuseriva.Text = "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"

        ' The boxes are concatenated in order, send1 to send10; EspReports reads position 7 as the
        ' security report (chksend7). Each CheckState adds one digit (0-2), so the value is exactly
        ' 10 characters.
        lbldatosenviasend.Text = CStr(chksend1.CheckState) &
                                    CStr(chksend2.CheckState) &
                                    CStr(chksend3.CheckState) &
                                    CStr(chksend4.CheckState) &
                                    CStr(chksend5.CheckState) &
                                    CStr(chksend6.CheckState) &
                                    CStr(chksend7.CheckState) &
                                    CStr(chksend8.CheckState) &
                                    CStr(chksend9.CheckState) &
                                    CStr(chksend10.CheckState)

        ' VB's Replace gives Nothing for an empty text and MySqlHelper.EscapeString refuses Nothing,
        ' hence the & "" after each Replace.
        ' There is no WHERE clause, so every row of fijos is overwritten. Success is judged only
        ' by the Boolean that CrearVarios returns.
        Dim ColaActualizer = CrearVarios("UPDATE fijos SET " &
            "hempresaf='" & MySqlHelper.EscapeString(Replace(UCase(txtnameenpresa.Text), "'", "") & "") & "'," &
            "hregistro='%" & MySqlHelper.EscapeString(Lcifra.EncriptarCadena(Replace(txtrifempresa.Text.ToUpper, "'", "") & "")) & "'," &
            "hdireccion='" & MySqlHelper.EscapeString(Replace(txtdireccione.Text, "'", "") & "") & "'," &
            "htelefono='" & MySqlHelper.EscapeString(Replace(txttelefonoe.Text, "'", "") & "") & "'," &
            "hotros='" & MySqlHelper.EscapeString(Replace(txtotrose.Text, "'", "") & "") & "'," &
            "hmensaje1='" & MySqlHelper.EscapeString(TxtmensajeFacturayNotas.Text) & "'," &
            "hmensaje2='" & "" & "'," &
            "hamensaje3='" & MySqlHelper.EscapeString(txtperiodo.Text) & "'," &
            "hmensaje4='" & MySqlHelper.EscapeString(TxtMensajeInAlldocsFiscales.Text) & "'," &
            "hmensaje5='" & MySqlHelper.EscapeString(TxtMensajeINAlldocs.Text) & "'," &
            "hvende='" & chksimultaneos.CheckState & "'," &
            "himprire='" & chkimprimealfinal.CheckState & "'," &
            "hvacio1='" & chkpagocurso.CheckState & "'," &
            "hmasdesc='" & MySqlHelper.EscapeString(txtdescuento.Text) & "'," &
            "himageruta='" & MySqlHelper.EscapeString(Convert.ToString(pboxlogo.Tag)) & "'," &
            "htipocontribuye=" & Val(lblidcontribuye.Text) & "," &
            "hiva1=" & PrepararMontosDBLparaDB(txtiva1.Text) & "," &
            "hiva2=" & PrepararMontosDBLparaDB(txtiva2.Text) & "," &
            "hiva3=" & PrepararMontosDBLparaDB(txtiva3.Text) & "," &
            "hiva4=" & PrepararMontosDBLparaDB(TxtUnidadTributaria.Text) & "," &
            "hfmone1='" & MySqlHelper.EscapeString(cmbmoneda.Text) & "'," &
            "hfmone2='',hfmone3='',hvmone2=" & PrepararMontosDBLparaDB(CStr(CDbl(txtmax1.Text))) & "," &
            "hvmone3=" & PrepararMontosDBLparaDB(CStr(CDbl(txtmax2.Text))) & "," &
            "hndecr=" & Val(nsobregiro1.Value) & "," &
            "hndect='" & MySqlHelper.EscapeString(Nutotales.Text) & "'," &
            "hcolormain=" & Val(lblcolorbanners.Text) & "," &
            "hloc2=" & Val(cmbmode.Tag) & "," &
            "hloc3=" & chkvpos.CheckState & "," &
            "hloc4=" & Val(cmbinicia.Tag) & "," &
            "hloc5=" & DevMonedaLocalINT(cmbmonedappal.Text) & "," &
            "hloc6=" & chkotros.CheckState & "," &
            "hloc7=" & chkenddays.CheckState & "," &
            "hloc8=" & chkSiPvpOtra.CheckState & "," &
            "hinter=" & chkenviar.CheckState & "," &
            "hinter2=" & chkenviainicio.CheckState & "," &
            "hinter3=" & chkenviafinal.CheckState & "," &
            "hse2=" & chkdescuentos.CheckState & "," &
            "hse3=" & ChKCuentasenDivisas.CheckState & "," &
            "hse4=0,hse5=0,hse6=0,hse7=" & ChkSmsCheck.CheckState & "," &
            "hse8=0,hse9=0,hse10=" & ChkCaptahuella.CheckState & "," &
            "hback1=" & chkCambioVuelto.CheckState & "," &
            "hback2=" & Val(lblidcountry.Text) & "," &
            "hback3=" & chkExigeRefPaysAll.CheckState & "," &
            "hback4=0,hmodifica='" & Today.Date & "',husuer='" & MySqlHelper.EscapeString(Convert.ToString(UsuarioEnMemoriaTemporal)) & "',hmil='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(lbldatosenviasend.Text, 10)) & "',hcountry='" & MySqlHelper.EscapeString(TxtApKey.Text.Replace("'", "")) & "',hmonsim='',hivareten=" & PrepararMontosDBLparaDB(txtmireten.Text) & "," &
            "hdbl1=" & PrepararMontosDBLparaDB(txtseguro.Text) & "," &
            "hdbl2=" & PrepararMontosDBLparaDB(txtpadres.Text) & "," &
            "hdbl3=" & PrepararMontosDBLparaDB(txtotros.Text) & "," &
            "hdbl4=" & PrepararMontosDBLparaDB(TxtKitcurso.Text) & "," &
            "hdbl5=" & PrepararMontosDBLparaDB(TxtOtrosCurso.Text) & "," &
            "hdbl6=" & PrepararMontosDBLparaDB(CStr(0)) & "," &
            "hisdone=0;", 0)

        ' The following steps run only when CrearVarios reports success. On failure the form stays
        ' open with the user's edits.
        If ColaActualizer = True Then
            Dim escr4 = "Configuración|Cambiada|Modificados los parametros de configuración"
            ' The local configuration is closed and saved again, and then ModMain.ReinicioEmpresa
            ' runs, before the licence-mode notice.
            toton = False

            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbNewLine &
                   "Debe cerrar y Abrir nuevamente el programa,para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")
            CONF_LOCAL_Close()
            Conf_Opt_local_Save()

            ModMain.ReinicioEmpresa()
            PuertoFiscalCerrado = False

            ' LdemoX 1 and 2 each get a licence-mode notice; other values show nothing.
            If LdemoX = 1 Then
                MsgBox("¡Licencia en Modo DEMOSTRATIVO por 30 días!", MsgBoxStyle.Exclamation, "Licencia en Modo DEMOSTRATIVO")
            ElseIf LdemoX = 2 Then
                MsgBox("¡Licencia en Modo Emprendedor!",
                MsgBoxStyle.Exclamation, "Licencia en Modo Emprendedor")
            End If

            ' The audit text is three fields separated by pipes.
            AuditoriadeCambiosMakes(escr4)
            Me.Close()
        Else
            MsgBox("¡No se han ejecutado los cambios porque existen errores de datos!", MsgBoxStyle.Exclamation, "Configuración Fallida")
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the main and alternate invoicing methods cannot be used together, after
    ''' showing a message. It returns False when either method is empty or the pair is allowed.
    ''' </summary>
    Private Function ControloHibridFCTError() As Boolean
        ' True is preset, so each Exit Function below reports an error without setting the result
        ' again.
        ControloHibridFCTError = True
        Dim MetodoPrincipal = Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16)
        Dim MetodoAlterno = Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16)

        ' With either method unset there is nothing to compare, so the pair is accepted.
        If MetodoPrincipal = "" Or MetodoAlterno = "" Then Return False

        Dim PFiscales As Byte = 0
        Dim Formales As Byte = 0
        Dim Digitales As Byte = 0

        ' Only the first 16 characters are compared, so two combo entries that share their first
        ' 16 characters count as equal.
        If MetodoPrincipal = MetodoAlterno Then
            MsgBox("¡El metodo de facturación principal está con conflicto con el secundario, No pueden ser iguales!",
                   MsgBoxStyle.Exclamation, "Error de configuración de metodos")
            Exit Function
        Else
            If MetodoPrincipal = "Impresora Fiscal" Then
                PFiscales += 1
            End If
            If MetodoAlterno = "Impresora Fiscal" Then
                PFiscales += 1
            End If


            ' The trailing space makes "Factura Digital " 16 characters, matching the 16-character
            ' prefix taken above.
            If MetodoPrincipal = "Factura Digital " Then
                Digitales += 1
            End If
            If MetodoAlterno = "Factura Digital " Then
                Digitales += 1
            End If

            ' Forma Libre is matched on 11 characters, so any variant of it counts.
            If Microsoft.VisualBasic.Left(MetodoPrincipal, 11) = "Forma Libre" Then
                Formales += 1
            End If

            If Microsoft.VisualBasic.Left(MetodoAlterno, 11) = "Forma Libre" Then
                Formales += 1
            End If

            ' The only accepted pairs are a fiscal printer with a digital method, or a fiscal
            ' printer with Forma Libre, in either order. For example, main "Forma Libre" with
            ' alternate "Factura Digital" gives Formales 1, Digitales 1 and PFiscales 0, so it is
            ' rejected.
            If Digitales = 1 And PFiscales = 1 Then
                Return False
            Else
                If Formales = 1 And PFiscales = 1 Then
                    Return False
                Else
                    MsgBox("¡El metodo de facturación principal está con conflicto con el metodo secundario!",
                                       MsgBoxStyle.Exclamation, "Error de configuración de metodos")
                    ControloHibridFCTError = True
                    Exit Function
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Maps the currency combo text to the integer stored in hloc5: "Moneda A" gives 1, "Moneda B"
    ''' gives 2 and any other text gives 0.
    ''' </summary>
    Private Function DevMonedaLocalINT(ByVal lst As String) As Integer
        If lst = "Moneda A" Then
            Return 1
        ElseIf lst = "Moneda B" Then
            Return 2
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The reverse of DevMonedaLocalINT: 1 and 2 give back the two currency names, and 0 or any
    ''' other value gives "Moneda Principal".
    ''' </summary>
    Private Function DevMonedaLocalSTR(ByVal lst As Integer) As String
        If lst = 1 Then
            Return "Moneda A"
        ElseIf lst = 2 Then
            Return "Moneda B"
        End If
        Return "Moneda Principal"
    End Function


End Class

Imports System.IO

Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while the fiscal printer port closed by tlmodif_Click has not been opened again.
    ''' </summary>
    Dim PuertoFiscalCerrado As Boolean = False

    Private Sub setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An open correlatives edit must be saved or cancelled first (same message as tlsave).
        If butsavec.Enabled = True Then
            MsgBox("¡No puede salir hasta que termine con los correlativos!", MsgBoxStyle.Exclamation, "Funcion no permitida")
            ' Cancelling keeps the form open, so the port-reopen step below does not run on this
            ' attempt.
            e.Cancel = True
            Exit Sub
        End If
        ' Leaving without a save reopens the port that editing closed, as ReinicioEmpresa does.
        If PuertoFiscalCerrado Then
            ' The flag is cleared before Set_IniciaPF runs, so a later close of the same form does
            ' not reopen the port again.
            PuertoFiscalCerrado = False
            Dim upf As New Fiscales
            upf.Set_IniciaPF(ImpFact.ToString)
        End If
    End Sub

    ''' <summary>
    ''' One tab-separated line in Cuentas\Log(MMyyyy).log, as cmdStrasarTodoDB_Click writes.
    ''' </summary>
    Private Sub LogSoporte(ByVal accion As String)
        ' The file name takes LblFecaja.Text from its fourth character on and removes the slashes,
        ' so a dd/MM/yyyy text becomes Log plus MMyyyy and each month gets its own file. Each line
        ' holds the date, time, memory user, shift operator, YoSoy, the action, the Windows user
        ' and an empty last field.
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & accion & vbTab & UsuarioWin & vbTab & "")
    End Sub

#Region "Soporte - Funciones de Seguridad (Gpp1)"

    Private Sub BtnResetKets_Click(sender As Object, e As EventArgs) Handles BtnResetKets.Click
        ' Each support action returns with no message unless SopDeclneNot is True.
        If SopDeclneNot = False Then Exit Sub
        Dim Respuesta As Object = MsgBox("¿Esta seguro que desea resetear las claves de todos los usuarios?" & vbNewLine & "Todas las claves quedarán en: 0000", vbYesNo + vbQuestion, "Resetear todas las Claves")
        ' With a Yes/No box the only other answer is Yes, so anything but No goes on to the reset.
        If Respuesta = vbNo Then Exit Sub
        Dim oSopAction As New SoportePrivAction
        ' The log line is written only when the reset reports success; a failure shows the generic
        ' not-done message and logs nothing.
        If oSopAction.YouClearPasword() Then
            LogSoporte("Resetear todas las Claves de usuarios")
            MsgBox("Claves de usuarios reseteadas Satisfactoriamente", vbOKOnly + vbInformation, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub btnAtrasar1_Click(sender As Object, e As EventArgs) Handles btnAtrasar1.Click
        ' Both buttons share AtrasarNivelesDB and differ only in the fixed level count, 1 or 10.
        AtrasarNivelesDB(1)
    End Sub

    Private Sub btnAtrasar10_Click(sender As Object, e As EventArgs) Handles btnAtrasar10.Click
        AtrasarNivelesDB(10)
    End Sub

    Private Sub AtrasarNivelesDB(ByVal niveles As Integer)
        If SopDeclneNot = False Then Exit Sub
        Dim Respuesta As Object = MsgBox("¿Esta seguro que desea atrasar " & niveles & " nivel(es) la versión de la Base de Datos?", vbYesNo + vbQuestion, "Atrasar Versión Base de Datos")
        If Respuesta = vbNo Then Exit Sub
        Dim oSopAction As New SoportePrivAction
        ' The level count goes straight to UpGradeDataBase; the log entry records no count, only
        ' the message box shows it.
        If oSopAction.UpGradeDataBase(niveles) Then
            LogSoporte("Reparación atrasada a la base de Datos")
            MsgBox("Base de Datos atrasada " & niveles & " nivel(es) de versión Satisfactoriamente", vbOKOnly + vbInformation, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' Writes the payment-lock file that Cobremos reads at start: one encrypted line holding the
    ''' lock date, the unlock key and the contact text, separated by tabs. The partner types all
    ''' three.
    ''' </summary>
    Private Sub btnImplemenCtrlCobro_Click(sender As Object, e As EventArgs) Handles btnImplemenCtrlCobro.Click
        If SopDeclneNot = False Then Exit Sub
        ' The box is pre-filled with the cash date text; an empty answer, which is also what
        ' Cancel returns, aborts.
        Dim fechaC As String = InputBox("Fecha a partir de la cual se bloquea el programa (dd/mm/aaaa)", "Implementar Control de Cobro", Main.LblFecaja.Text)
        If fechaC = "" Then Exit Sub
        If Not IsDate(fechaC) Then
            MsgBox("¡Fecha invalida!", MsgBoxStyle.Exclamation, "Implementar Control de Cobro")
            Exit Sub
        End If
        Dim claveC As String = InputBox("Clave de desbloqueo", "Implementar Control de Cobro")
        ' The unlock key is required, but the contact text below may be left empty.
        If claveC = "" Then Exit Sub
        Dim contactoC As String = InputBox("Contacto para el desbloqueo (nombre y teléfono)", "Implementar Control de Cobro")
        ' The date is reformatted to dd/MM/yyyy before writing, so a day or month typed with one
        ' digit is stored with two; the log entry uses the same form.
        If GrabarControlCobro(Format(CDate(fechaC), "dd/MM/yyyy"), claveC, contactoC) Then
            LogSoporte("Implementar Control de Cobro (" & Format(CDate(fechaC), "dd/MM/yyyy") & ")")
            MsgBox("Control de Cobro implementado Satisfactoriamente", vbOKOnly + vbInformation, "Control de Cobro")
        Else
            MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
        End If
    End Sub

    Friend Function GrabarControlCobro(ByVal fechaC As String, ByVal claveC As String, ByVal contactoC As String) As Boolean
        ' The file lives in the company folder under Ventas, so each company has its own lock
        ' file.
        Dim path As String = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"
        Dim Claves As New Correo
        Try
            ' Output mode replaces any earlier file, so only the latest lock date, key and contact
            ' remain.
            FileOpen(1, path, OpenMode.Output)
            ' The three fields are joined with tabs before encryption, so the whole line is one
            ' encrypted string.
            PrintLine(1, Claves.EncriptarCadena(fechaC & vbTab & claveC & vbTab & contactoC))
            FileClose(1)
            Return True
        Catch ex As Exception
            ' File number 1 is closed on failure too, so a later FileOpen on the same number does
            ' not find it still in use.
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub btnKillAct_Click(sender As Object, e As EventArgs) Handles btnKillAct.Click
        If SopDeclneNot = False Then Exit Sub
        ' Seguro 69 sets HRespA; only when it is True does the confirmation below appear.
        Seguro(69, "Eliminar activación Actual")
        If HRespA = False Then Exit Sub
        Dim Respuesta As Object = MsgBox("¿Esta seguro que desea eliminar todas las activaciones de este programa?", vbYesNo + vbQuestion, "Eliminar todas las activaciones")
        If Respuesta = vbNo Then Exit Sub
        Dim Activaciones As New ParamOnlyDordaBex
        ' The log line is written only when EliminarActivaciones reports success.
        If Activaciones.EliminarActivaciones() Then
            LogSoporte("Eliminar todas las activaciones")
            MsgBox("Activaciones eliminadas Satisfactoriamente", vbOKOnly + vbInformation, "Activaciones")
        Else
            MsgBox("¡Cambio No Realizado!", vbOKOnly + vbExclamation, "Cambio No Realizado")
        End If
    End Sub

#End Region

#Region "Soporte - Funciones de Uso (Gpp2)"

    Private Sub BtnFechafix_Click(sender As Object, e As EventArgs) Handles BtnFechafix.Click
        If SopDeclneNot = False Then Exit Sub
        ' Yes falls through to Seguro; No leaves before anything changes.
        Select Case MsgBox("¿Confirme que desea fijar la fecha del programa en: " & Today.Date & "?" & vbNewLine & "¡El programa se cerrará!", vbYesNo + vbQuestion, "Corregir Fecha del Programa")
            Case vbYes
            Case vbNo : Exit Sub
        End Select
        ' Seguridad code 4 sets the date, updates dailydat and ends the program.
        Seguro(4, "Reiniciar fecha de programa")
    End Sub

    Private Sub BtnCorrlativoFix_Click(sender As Object, e As EventArgs) Handles BtnCorrlativoFix.Click
        If SopDeclneNot = False Then Exit Sub
        ' Tab 0 and then sub-tab 3 are shown first so the correlatives fields are visible when
        ' DBloquercorre(True) opens them for editing, the edit that FormClosing refuses to leave
        ' unfinished.
        TabMain.SelectTab(0)
        TabGlobal.SelectTab(3)
        DBloquercorre(True)
    End Sub

    Private Sub BtnEditTax_Click(sender As Object, e As EventArgs) Handles BtnEditTax.Click
        If SopDeclneNot = False Then Exit Sub
        Dim DetWar As Object = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine &
                                      "Confirme, Si desea continuar", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Modificar los Impuestos")
        ' Any answer but No unlocks the tax fields on sub-tab 2 of tab 0.
        If DetWar = vbNo Then Exit Sub
        TabMain.SelectTab(0)
        TabGlobal.SelectTab(2)
        cmbuseriva.Enabled = True
        cmbcountry.Enabled = True
        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        TxtUnidadTributaria.Enabled = True
    End Sub

    Private Sub BtnNewEmpresa_Click(sender As Object, e As EventArgs) Handles BtnNewEmpresa.Click
        If SopDeclneNot = False Then Exit Sub
        ' Seguro 79 must set HRespA before the new-company dialog opens.
        Seguro(79, "Agregar Nueva Institución")
        If HRespA = False Then Exit Sub
        EmpresaNew.ShowDialog()
    End Sub

#End Region

#Region "Estaciones y Medios de Pago"

    Private Sub BtnCajas_Click(sender As Object, e As EventArgs) Handles BtnCajas.Click
        CajaInfp.ShowDialog()
    End Sub

    Private Sub BtnMakeMedios_Click(sender As Object, e As EventArgs) Handles BtnMakeMedios.Click
        MediosPagosConf.ShowDialog()
    End Sub

#End Region

#Region "Dispositivos y Documentos"

    Private Sub BtnFiscalPortAdd_Click(sender As Object, e As EventArgs) Handles BtnFiscalPortAdd.Click
        ' Only the first 16 characters are compared, exactly the length of "Impresora Fiscal", so
        ' any model name starting with it qualifies.
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
        Else
            ' lbldiposi tells PuertosT which device it is setting, and lbltoshow carries the port
            ' currently shown.
            PuertosT.lbldiposi.Text = "Impresora Fiscal"
            PuertosT.lbltoshow.Text = Txtpuertoprinter.Text
            PuertosT.ShowDialog()
        End If
    End Sub

    Private Sub BtnFiscalPortAddAlterna_Click(sender As Object, e As EventArgs) Handles BtnFiscalPortAddAlterna.Click
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
        Else
            ' The label text "Impresora Fiscal Alterna" is what marks this as the alternate device
            ' rather than the main one.
            PuertosT.lbldiposi.Text = "Impresora Fiscal Alterna"
            PuertosT.lbltoshow.Text = TxtpuertoprinterAlterna.Text
            PuertosT.ShowDialog()
        End If
    End Sub

    Private Sub btnconfigfactura_Click(sender As Object, e As EventArgs) Handles btnconfigfactura.Click
        ' The main, alternate and remote-copy buttons all share AbrirPlantillaFactura, each
        ' passing its own model combo text.
        AbrirPlantillaFactura(cmfacturaaqui.Text)
    End Sub

    Private Sub btnconfigfacturaAlterna_Click(sender As Object, e As EventArgs) Handles btnconfigfacturaAlterna.Click
        AbrirPlantillaFactura(cmfacturaaquiAlterna.Text)
    End Sub

    Private Sub btnconfigcopiafact_Click(sender As Object, e As EventArgs) Handles btnconfigcopiafact.Click
        AbrirPlantillaFactura(cmbremotafact.Text)
    End Sub

    ''' <summary>
    ''' Invoice layouts are kept per model (Servicios\LE(model)); a fiscal printer keeps none.
    ''' </summary>
    Private Sub AbrirPlantillaFactura(ByVal modelo As String)
        ' An empty model and any fiscal-printer model are both rejected before the template editor
        ' opens.
        If modelo = "" Or Microsoft.VisualBasic.Left(modelo, 16) = "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar un modelo de documento con plantilla!", MsgBoxStyle.Information, "Plantilla de Factura")
            Exit Sub
        End If
        ' The environment is prepared for the "Factura" layout of this model before the dialog is
        ' shown.
        Plantillado.PreparaEntornoPlantilla("Factura", modelo)
        Plantillado.ShowDialog()
    End Sub

    Private Sub btnprinterfactura_Click(sender As Object, e As EventArgs) Handles btnprinterfactura.Click
        ' PRT1 is one print dialog shared by all three printer buttons; cancelling leaves the text
        ' box as it was.
        If PRT1.ShowDialog() = DialogResult.OK Then txtimpresorafact.Text = PRT1.PrinterSettings.PrinterName
    End Sub

    Private Sub btnprinterfacturaAlterna_Click(sender As Object, e As EventArgs) Handles btnprinterfacturaAlterna.Click
        If PRT1.ShowDialog() = DialogResult.OK Then txtimpresorafactAlterna.Text = PRT1.PrinterSettings.PrinterName
    End Sub

    Private Sub btnprintercopiafactura_Click(sender As Object, e As EventArgs) Handles btnprintercopiafactura.Click
        If PRT1.ShowDialog() = DialogResult.OK Then txtImpresoraRemota.Text = PRT1.PrinterSettings.PrinterName
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Same guard as LinkLabel3: only after tlmodif has unlocked editing.
        If tlmodif.Enabled = True Then Exit Sub
        ' 6 is the value MsgBox returns for Yes.
        Dim resp As Short = MsgBox("¿Desea Restaurar los Valores de las Opciones Locales?", vbYesNo + vbQuestion + vbDefaultButton1, "Restaurar Valores de Pestaña")
        If resp = 6 Then
            chkstartday.CheckState = CheckState.Checked
            chkfacturaraqui.CheckState = CheckState.Checked
            chkmnotifica.CheckState = CheckState.Unchecked
            chknomasclave.CheckState = CheckState.Unchecked
            ChkBiometricoNo.CheckState = CheckState.Unchecked
            CheckBox25.CheckState = CheckState.Unchecked
            cmbmercanht.Text = "No Determinado"
            cmbEquipoDefault.Text = ""
        End If
    End Sub

#End Region

#Region "Imagenes y filtros"

    Private Sub Pbsello_Click(sender As Object, e As EventArgs) Handles Pbsello.Click
        opl1.Title = "Seleccionar Imagen de Sello y Firma"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If opl1.ShowDialog = DialogResult.OK Then
                ' The picture is cleared before CambiarImagePr writes the new file, and
                ' RellenarSello shows it again afterwards.
                Pbsello.Image = Nothing
                ' The chosen image is handed to CambiarImagePr with a 217 by 138 size and a fixed
                ' destination selloyfirma.png in the company Servicios folder; any exception is
                ' shown as its message.
                CambiarImagePr(opl1.FileName, 217, 138, RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png")
                RellenarSello()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The decimal filter of txtseguro and txtpadres: digits, Backspace, Enter and either separator.
    ''' Returns True for Enter.
    ''' </summary>
    Private Function FiltroDecimal(ByVal e As KeyPressEventArgs) As Boolean
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Either separator is replaced by the character whose code Cambiadecimales returns.
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            ' Both separators stay in the allowed list because the conversion above may yield
            ' either one.
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                ' Assigning an empty string stores the null character, so the rejected key is not
                ' typed.
                e.KeyChar = ""
        End Select
        ' Only Enter returns True, which lets callers move focus on Enter.
        Return e.KeyChar = Chr(13)
    End Function

    Private Sub txtotros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotros.KeyPress
        ' Enter moves focus along txtotros, TxtKitcurso, TxtOtrosCurso; the last box in the chain
        ' only filters.
        If FiltroDecimal(e) Then TxtKitcurso.Focus()
    End Sub

    Private Sub TxtKitcurso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtKitcurso.KeyPress
        If FiltroDecimal(e) Then TxtOtrosCurso.Focus()
    End Sub

    Private Sub TxtOtrosCurso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtOtrosCurso.KeyPress
        FiltroDecimal(e)
    End Sub

    Private Sub TxtUnidadTributaria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtUnidadTributaria.KeyPress
        FiltroDecimal(e)
    End Sub

    Private Sub TxtUnidadTributaria_LostFocus(sender As Object, e As EventArgs) Handles TxtUnidadTributaria.LostFocus
        ' The filter lets through text such as an empty box or a lone separator, which is not
        ' numeric and is set to 0 here.
        If Not IsNumeric(TxtUnidadTributaria.Text) Then
            TxtUnidadTributaria.Text = 0
        End If
    End Sub

#End Region

End Class

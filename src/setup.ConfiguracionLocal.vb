' Saves and restores this form's local settings in a text file at RutaMain, EmpFolder, "Data\" and
' a name built from YoSoy plus "_con.ini", with one value per line. CONF_LOCAL_Close writes the
' values in a fixed order, and LOCAL_CONF reads them back by line position, so the two methods
' must stay aligned line for line. The remaining handlers control the merchant settings button,
' open the merchant, color, support and currency dialogs, limit two text boxes to numeric input,
' and check every check box in one panel.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    Private Sub CONF_LOCAL_Close()
        Dim fileroute As String
        ' LOCAL_CONF builds the same path, so a change here must be made in both methods.
        fileroute = RutaMain.ToString() & EmpFolder & "Data\" & YoSoy & "_con.ini"

        Try
            ' Output mode replaces any existing file, and every write uses the fixed file number
            ' 1.
            FileOpen(1, fileroute, OpenMode.Output)

            ' Each line starts with the marker "Ü", which the reader removes. The line's position
            ' becomes its vline index, so adding or removing any PrintLine shifts every later
            ' index.
            PrintLine(1, "Ü" & chkstartday.CheckState) 'CONFIGURAR RELOJ DE FÓRMULA En formulario principal
            PrintLine(1, "Ü" & chkfacturaraqui.CheckState) ' Almacenar facturas
            ' These zeros only hold positions 2 to 6, which LOCAL_CONF never reads.
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü0") 'ModoPOS
            PrintLine(1, "Ü0") 'MercanthProviders
            PrintLine(1, "Ü" & cmbgavetamodelo.Text) '7
            PrintLine(1, "Ü" & txtpuertogaveta.Text)
            PrintLine(1, "Ü" & cmbdisplay.Text)
            PrintLine(1, "Ü" & txtpuertodisplay.Text)
            PrintLine(1, "Ü" & Txtpuertoprinter.Text)
            PrintLine(1, "Ü" & nucopiremote.Value)
            PrintLine(1, "Ü" & CmbLectorHuellas.Text)
            PrintLine(1, "Ü0") 'Ubicación del ContaPyme
            PrintLine(1, "Ü" & TxtSerieNumberA.Text) '15
            PrintLine(1, "Ü" & cmfacturaaqui.Text)
            PrintLine(1, "Ü" & txtimpresorafact.Text)
            PrintLine(1, "Ü" & TxtfiscalIP.Text) '18
            PrintLine(1, "Ü" & txtImpresoraRemota.Text)
            ' Positions 20 and 21 are written empty and are not read back.
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü" & chkexigectrl.CheckState) 'Exigir control fiscal
            PrintLine(1, "Ü0")
            PrintLine(1, "Ü" & nucopiafact.Value) '26
            PrintLine(1, "Ü" & 0)
            PrintLine(1, "Ü" & chkotros.CheckState)
            PrintLine(1, "Ü" & cmbremotafact.Text)
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            ' Stored at index 32, and the reader limits it to the range 1 to 24.
            PrintLine(1, "Ü" & mtime1.Text)
            PrintLine(1, "Ü" & chkMakeBackup.CheckState) '33
            PrintLine(1, "Ü" & ChkRecomendarBackup.CheckState) '34
            PrintLine(1, "Ü0") '35
            PrintLine(1, "Ü" & cmbrecip.Text) '36
            ' Stored as the provider's integer code, and LOCAL_CONF turns it back into text with
            ' DevMerchanProvidersSTR.
            PrintLine(1, "Ü" & ListadosProd.DevMerchanProvidersINT(cmbmercanht.Text)) '37
            PrintLine(1, "Ü" & chknomasclave.CheckState) '38
            PrintLine(1, "Ü" & chkstarptoprinter.CheckState) '39
            PrintLine(1, "Ü" & chkmnotifica.CheckState) '40
            PrintLine(1, "Ü" & cmbtiporecibos.Text) '41

            ' Indices 42 to 49 hold the alternate invoice printer and the later settings, in the
            ' order LOCAL_CONF expects.
            PrintLine(1, "Ü" & cmfacturaaquiAlterna.Text)
            PrintLine(1, "Ü" & txtimpresorafactAlterna.Text)
            PrintLine(1, "Ü" & nucopiafactAlterna.Value)
            PrintLine(1, "Ü" & TxtpuertoprinterAlterna.Text)
            PrintLine(1, "Ü" & TxtfiscalIPAlterna.Text)
            PrintLine(1, "Ü" & CmbOrdenCompra.Text)
            PrintLine(1, "Ü" & cmbEquipoDefault.Text)
            PrintLine(1, "Ü" & TxtSerieNumberB.Text)

            PrintLine(1, "Ü" & 0)
            PrintLine(1, "Ü" & 0)
            FileClose(1)
        Catch ex As Exception
            ' A failure is reported through Errores_locales, and the file is closed here as well
            ' so file number 1 is released.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the saved lines back into the controls by index and normalizes values that are out of
    ''' range or unknown.
    ''' </summary>
    Private Sub LOCAL_CONF()
        Dim fileroute As String
        fileroute = RutaMain.ToString() & EmpFolder & "Data\" & YoSoy & "_con.ini"


        ' With no saved file, every control keeps its design-time value.
        If My.Computer.FileSystem.FileExists(fileroute) = False Then Exit Sub

        ' The array has 66 slots, indices 0 to 65. A file with more lines throws inside the loop,
        ' and the Catch then closes it before any control has been set.
        Dim vline(65) As String ' Variable donde se almacenarán todas las lineas del archivo
        Dim VarArchfile As Short 'Obtiene el siguiente archivo disponible.
        VarArchfile = FreeFile()
        Dim x As Integer
        Try
            'Abrir el archivo en modo de lectura
            FileOpen(VarArchfile, fileroute, OpenMode.Input)

            'Recorrer archivo
            Do While EOF(VarArchfile) <> True
                ' Mid from position 2 drops the leading marker, so an empty field becomes "".
                vline(x) = Mid(LineInput(VarArchfile), 2)
                x = x + 1
            Loop

            ' The string is converted to CheckState implicitly, so "1" gives Checked. Text that is
            ' not a number throws, and the Catch ends the load at this point.
            chkstartday.CheckState = vline(0)  'CONFIGURAR RELOJ DE FÓRMULA En formulario principal
            chkfacturaraqui.CheckState = vline(1) ' Almacenar facturas 
            cmbgavetamodelo.Text = vline(7)
            txtpuertogaveta.Text = vline(8)

            ' The numeric codes "0" and "1" become display text, and any other value stays as
            ' written.
            If cmbgavetamodelo.Text = "0" Then cmbgavetamodelo.Text = "No Definida"
            If cmbgavetamodelo.Text = "1" Then cmbgavetamodelo.Text = "Genérica"

            cmbdisplay.Text = vline(9)
            txtpuertodisplay.Text = vline(10)
            If cmbdisplay.Text = "0" Then cmbdisplay.Text = "No Definido"
            If cmbdisplay.Text = "1" Then cmbdisplay.Text = "LCD 20x20"

            Txtpuertoprinter.Text = vline(11)
            nucopiremote.Value = Val(vline(12))
            CmbLectorHuellas.Text = vline(13)
            ' A stored "0" at index 15 appears as a blank serial number.
            If vline(15) = "0" Then vline(15) = ""
            TxtSerieNumberA.Text = vline(15)

            cmfacturaaqui.Text = vline(16)
            txtimpresorafact.Text = vline(17)
            TxtfiscalIP.Text = vline(18)

            txtImpresoraRemota.Text = vline(19)
            chkexigectrl.CheckState = vline(24)
            nucopiafact.Value = vline(26)
            chkotros.CheckState = vline(28)
            cmbremotafact.Text = vline(29)

            ' Clamping example: "30" becomes 24, and "" gives Val 0 and becomes 1. The integer is
            ' stored back into the string array as text.
            If Val(vline(32)) > 24 Then vline(32) = 24
            If Val(vline(32)) <= 0 Then vline(32) = 1
            mtime1.Value = Val(vline(32))
            ' A value above 1, such as 2 for Indeterminate, resets to 0. A negative value is not
            ' reset.
            If Val(vline(33)) > 1 Then vline(33) = 0

            chkMakeBackup.CheckState = Val(vline(33))
            If Val(vline(34)) > 1 Then vline(34) = 0

            ChkRecomendarBackup.CheckState = Val(vline(34))
            ' Only these two texts are accepted. Any other value is replaced with a default chosen
            ' from Pfiscal.
            If vline(36) = "Usar Impresora Fiscal" Or vline(36) = "Selección de Impresoras Instaladas" Then
                cmbrecip.Text = vline(36)
            Else
                If Pfiscal = True Then
                    cmbrecip.Text = "Usar Impresora Fiscal"
                Else
                    cmbrecip.Text = "Selección de Impresoras Instaladas"
                End If
            End If

            cmbmercanht.Text = ListadosProd.DevMerchanProvidersSTR(Val(vline(37)))

            If Val(vline(38)) > 1 Then vline(38) = 0
            chknomasclave.CheckState = Val(vline(38))
            If Val(vline(39)) > 1 Then vline(39) = 0

            chkstarptoprinter.CheckState = Val(vline(39))
            If Val(vline(40)) > 1 Then vline(40) = 0
            chkmnotifica.CheckState = Val(vline(40))
            cmbtiporecibos.Text = vline(41)

            cmfacturaaquiAlterna.Text = vline(42)
            txtimpresorafactAlterna.Text = vline(43)
            nucopiafactAlterna.Value = Val(vline(44))

            TxtpuertoprinterAlterna.Text = vline(45)
            TxtfiscalIPAlterna.Text = vline(46)

            ' Any value that begins with neither "Estand" nor "Ticket" loads as "Estandar".
            If Strings.Left(vline(47), 6) <> "Estand" And Strings.Left(vline(47), 6) <> "Ticket" Then vline(47) = "Estandar"
            CmbOrdenCompra.Text = vline(47)
            cmbEquipoDefault.Text = vline(48)
            TxtSerieNumberB.Text = vline(49)

            FileClose(VarArchfile)
        Catch ex As Exception
            ' The error is ignored. Controls assigned before the failing line keep their new
            ' values, and the rest keep their old ones.
            FileClose(VarArchfile)

        End Try

    End Sub
    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Close()
    End Sub

    Private Sub cmbmercanht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmercanht.SelectedIndexChanged

        ' "No Determinado" means no provider is selected, so the settings button is disabled.
        If cmbmercanht.Text = "No Determinado" Then
            btnsetvpos.Enabled = False
        Else
            btnsetvpos.Enabled = (True)

        End If

    End Sub

    Private Sub btnsetvpos_Click(sender As System.Object, e As System.EventArgs) Handles btnsetvpos.Click
        ' The same check runs again, so a click does nothing while no provider is selected.
        If cmbmercanht.Text = "No Determinado" Then Exit Sub

        ' MerchantSettings is given the provider's integer code before it opens as a modal dialog.
        MerchantSettings.PrepararEspConf(ListadosProd.DevMerchanProvidersINT(cmbmercanht.Text))

        MerchantSettings.ShowDialog()
    End Sub

    Private Sub btncolofbann_Click(sender As System.Object, e As System.EventArgs) Handles btncolofbann.Click
        Dim myColor As New ColorDialog()
        If (myColor.ShowDialog() = DialogResult.OK) Then
            lblespcolor.BackColor = myColor.Color
            ' The label stores the color as its signed ARGB integer, for example -1 for opaque
            ' white.
            lblcolorbanners.Text = myColor.Color.ToArgb()

        End If
    End Sub
    ''' <summary>
    ''' Sets ten check boxes from DevuelveParametroEmailstoSend, using positions 1 to 10 and the
    ''' same a1o value for each.
    ''' </summary>
    Sub LLenarMailOPTSend(ByVal a1o As String)
        chksend1.CheckState = DevuelveParametroEmailstoSend(1, a1o)
        chksend2.CheckState = DevuelveParametroEmailstoSend(2, a1o)
        chksend3.CheckState = DevuelveParametroEmailstoSend(3, a1o)
        chksend4.CheckState = DevuelveParametroEmailstoSend(4, a1o)
        chksend5.CheckState = DevuelveParametroEmailstoSend(5, a1o)
        chksend6.CheckState = DevuelveParametroEmailstoSend(6, a1o)
        chksend7.CheckState = DevuelveParametroEmailstoSend(7, a1o)
        chksend8.CheckState = DevuelveParametroEmailstoSend(8, a1o)
        chksend9.CheckState = DevuelveParametroEmailstoSend(9, a1o)
        chksend10.CheckState = DevuelveParametroEmailstoSend(10, a1o)
    End Sub

    Private Sub cmbrecip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrecip.SelectedIndexChanged
        ' When the fiscal printer is chosen, the receipt type is forced to "No Aplica".
        If cmbrecip.Text = "Usar Impresora Fiscal" Then cmbtiporecibos.Text = "No Aplica"
    End Sub

    Private Sub tlsoporte_Click(sender As Object, e As EventArgs) Handles tlsoporte.Click


        ' SopDeclneNot is checked after the modal dialog closes. When it is True, edit mode is
        ' started, the support button is disabled, both groups are shown and the tab at index 2 is
        ' selected.
        PartnerKey.ShowDialog()

        If SopDeclneNot = False Then Exit Sub
        tlmodif.PerformClick()
        tlsoporte.Enabled = False
        Gpp1.Visible = True
        Gpp2.Visible = True
        TabGlobal.SelectTab(2)
    End Sub

    Private Sub btnmoneychangue_Click(sender As Object, e As EventArgs) Handles btnmoneychangue.Click
        ' SeriedeAcciLocales(1) runs before the dialog opens. Afterwards the labels show Monex1
        ' and Monex2 as they were left by the dialog.
        MoneyAllsType.SeriedeAcciLocales(1)
        MoneyAllsType.ShowDialog()
        lblmonedaa.Text = Monex1.ToString
        lblmonedab.Text = Monex2.ToString
    End Sub

    Private Sub txtmax1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax1.KeyPress

        ' A period or comma is replaced with the character whose code Cambiadecimales returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Dim simbolo As Char = e.KeyChar

        Select Case simbolo

            ' Keys.D0 to D9 are character codes 48 to 57, so this list allows digits, backspace
            ' (8), Enter (13), comma (44) and period (46). Setting any other key to Nothing
            ' (Chr(0)) stops it from being entered.
            Case Chr(Keys.D0), Chr(Keys.D1), _
                 Chr(Keys.D2), Chr(Keys.D3), _
                 Chr(Keys.D4), Chr(Keys.D5), _
                 Chr(Keys.D6), Chr(Keys.D7), _
                 Chr(Keys.D8), Chr(Keys.D9), _
                 Chr(Keys.Back), Chr(Keys.Enter), _
                 Chr(44), Chr(46)
            Case Else : e.KeyChar = Nothing
        End Select

        ' Pressing Enter moves focus to txtmax2, and txtmax2's handler moves it back here.
        If e.KeyChar = Chr(13) Then txtmax2.Focus()
    End Sub

    Private Sub txtmax2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Dim simbolo As Char = e.KeyChar

        Select Case simbolo

            Case Chr(Keys.D0), Chr(Keys.D1), _
                 Chr(Keys.D2), Chr(Keys.D3), _
                 Chr(Keys.D4), Chr(Keys.D5), _
                 Chr(Keys.D6), Chr(Keys.D7), _
                 Chr(Keys.D8), Chr(Keys.D9), _
                 Chr(Keys.Back), Chr(Keys.Enter), _
                 Chr(44), Chr(46)
            Case Else : e.KeyChar = Nothing
        End Select

        If e.KeyChar = Chr(13) Then txtmax1.Focus()


    End Sub
    ''' <summary>
    ''' Checks every CheckBox placed directly in pnloptnouse. Other controls are skipped, and check
    ''' boxes inside nested containers are not visited.
    ''' </summary>
    Private Sub Opt_default()
        Dim ctrl As Control

        For Each ctrl In pnloptnouse.Controls
            Dim chkbox As CheckBox
            chkbox = TryCast(ctrl, CheckBox)
            If Not chkbox Is Nothing Then

                chkbox.CheckState = CheckState.Checked
            End If
        Next

    End Sub

End Class

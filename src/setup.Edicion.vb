' Holds the edit-mode and input handlers of the setup form. tlmodif_Click starts editing: it calls
' DesbloquearAqui to unlock the controls, enables tlsave and disables tlmodif. The disabled state
' of tlmodif then works as the "editing started" flag that the cmbmode, cmbinicia and LinkLabel3
' handlers check before they act. Mail settings go through Correo as one string joined with
' ChrW(166): LinkLabel2 and LinkLabel1 write it, and AbrirCF_CorreoLocal reads it back into the
' text boxes. A country choice flows from its name to an id and then to the tax labels, the
' taxpayer-type list and the invoice printer list.
Imports MySql.Data.MySqlClient

Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the form into edit state by making the company text boxes writable and enabling the
    ''' configuration controls. It also rebuilds Label90, the two course groups and cmbmode.Tag from
    ''' the current mode text, using the same mapping as cmbmode_SelectedIndexChanged, so the two
    ''' must be changed together.
    ''' </summary>
    Private Sub DesbloquearAqui()
        txtnameenpresa.ReadOnly = False
        txtrifempresa.ReadOnly = False
        txtdireccione.ReadOnly = False
        txttelefonoe.ReadOnly = False
        txtotrose.ReadOnly = False
        TxtmensajeFacturayNotas.ReadOnly = False
        TxtMensajeInAlldocsFiscales.ReadOnly = False
        TxtMensajeINAlldocs.ReadOnly = False

        cmbmode.Enabled = True
        chkimprimealfinal.Enabled = True
        txtdescuento.Enabled = True
        ' cmbmode.Tag encodes the mode as 0 for COLEGIO BASICO, 1 for COLEGIO BASICO Y CURSOS and
        ' 2 for SOLO CURSOS.
        If cmbmode.Text = "COLEGIO BASICO" Then
            Label90.Text = "Los Planes de Pago son de 12 Meses"
            grpcolegios.Enabled = True
            grpcursos.Enabled = False
            cmbmode.Tag = 0
        ElseIf cmbmode.Text = "COLEGIO BASICO Y CURSOS" Then 'super colegio
            Label90.Text = "Los Planes de Pago son de 12 Meses para el Colegio y Planes de Pago por Semanas o Meses (Dependiendo de la Duración de los Cursos)"
            grpcolegios.Enabled = True
            grpcursos.Enabled = True
            cmbmode.Tag = 1
        ElseIf cmbmode.Text = "SOLO CURSOS" Then  'super curso
            Label90.Text = "Permite Planes de Pago por Semanas o Meses (Dependiendo de la Duración de los Cursos)"
            grpcolegios.Enabled = False
            grpcursos.Enabled = True
            cmbmode.Tag = 2
        Else
            cmbmode.Text = "COLEGIO BASICO"
            Label90.Text = "Los Planes de Pago son de 12 Meses"
            grpcolegios.Enabled = True
            grpcursos.Enabled = False
            cmbmode.Tag = 0
        End If
        txtperiodo.Enabled = True
        pnloptnouse.Enabled = True
        ChKCuentasenDivisas.Enabled = True
        chkSiPvpOtra.Enabled = True
        cmbmonedappal.Enabled = True
        nsobregiro1.Enabled = True
        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        cmbcountry.Enabled = True
        TxtUnidadTributaria.Enabled = True
        cmbuseriva.Enabled = True
        ' Runs after the unconditional enables above, so it overrides them. When Ltrue is true or
        ' LdemoX equals 2, country, taxpayer type and the three tax rates stay locked. Moving this
        ' block earlier would unlock them again.
        If Ltrue = True Or LdemoX = 2 Then
            cmbuseriva.Enabled = False
            cmbcountry.Enabled = False
            txtiva1.Enabled = False
            txtiva2.Enabled = False
            txtiva3.Enabled = False
        End If
        cmbmoneda.Enabled = True
        btnmoneychangue.Enabled = True
        Nutotales.Enabled = True
        txtmireten.Enabled = True
        chkenddays.Enabled = True
        chkotros.Enabled = True
        GroupBox3.Enabled = True
        GroupBox1.Enabled = True
        chkenviar.Enabled = True
        chkenviainicio.Enabled = True
        chkenviafinal.Enabled = True
        chkdescuentos.Enabled = True
        chkvpos.Enabled = True

        lblmodifi.Enabled = True
        lblnameU.Enabled = True
        ChkCaptahuella.Enabled = True

        chkCambioVuelto.Enabled = True
        TxtApKey.Enabled = True
        btncolofbann.Enabled = True
        txtmax1.Enabled = True
        txtmax2.Enabled = True
        GroupBox4.Enabled = True
        GroupBox5.Enabled = True
        txtseguro.Enabled = True
        BtnCajas.Enabled = True
        BtnMakeMedios.Enabled = True

        chkExigeRefPaysAll.Enabled = True
        ChkSmsCheck.Enabled = True


        chkstartday.Enabled = True
        chkfacturaraqui.Enabled = True
        chkmnotifica.Enabled = True

        cmbmercanht.Enabled = True
        chknomasclave.Enabled = True
        pboxlogo.Enabled = True

        Pbsello.Enabled = True
        pbfondo.Enabled = True
        cmbEquipoDefault.Enabled = True
        ChkBiometricoNo.Enabled = True

        ' An unchecked chkvpos forces the merchant text to "No Determinado", and the next test
        ' then disables btnsetvpos. A checked box whose merchant is still "No Determinado" also
        ' leaves the button disabled.
        If chkvpos.CheckState = CheckState.Unchecked Then cmbmercanht.Text = "No Determinado"
        If cmbmercanht.Text = "No Determinado" Then
            btnsetvpos.Enabled = False
        Else
            btnsetvpos.Enabled = True
        End If

        G1.Enabled = True
        G3.Enabled = True
        G4.Enabled = True
        g11.Enabled = True
        g11x_Lock(False)
        GHuella.Enabled = True

        chkMakeBackup.Enabled = True
        ChkRecomendarBackup.Enabled = True
        mtime1.Enabled = True
        gpAutoSoporte.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads the stored mail settings returned by Correo.Open_Correo. In a VB string comparison an
    ''' empty string also equals Nothing, so both a missing and an empty result fill the boxes with
    ''' defaults.
    ''' </summary>
    Private Sub AbrirCF_CorreoLocal()
        Dim das As Correo
        Dim raz As String
        das = New Correo
        raz = das.Open_Correo()

        Try
            If raz = Nothing Then
                txtfrom.Text = "sucorreo@correos.com"
                txtstmp.Text = "mail.cantv.net"
                txtmailport.Text = 25
                txthostuser.Text = ""
                txthostpassword.Text = ""
                txtrecip.Text = ""
                chkssl.CheckState = CheckState.Unchecked
            Else
                ' Split replaces the preallocated array. Positions 1 to 6 are read as SMTP host,
                ' port, user (also copied into the sender box), password, recipient and SSL state.
                ' With fewer than seven fields the index error is swallowed by the Catch, and the
                ' boxes filled before it keep their new values.
                Dim vdata(6) As String
                vdata = Split(raz, ChrW(166))
                txtfrom.Text = vdata(3)
                txtstmp.Text = vdata(1)
                txtmailport.Text = vdata(2)
                txthostuser.Text = vdata(3)
                txthostpassword.Text = vdata(4)
                txtrecip.Text = vdata(5)
                ' Val turns the stored "1" into 1, which converts to CheckState.Checked; "0" gives
                ' Unchecked.
                chkssl.CheckState = Val(vdata(6))
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared PuertosT dialog for the cash drawer port, but only once a drawer model is
    ''' chosen. It passes the device name and the current port text to the dialog.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmbgavetamodelo.Text = "No Definida" Or cmbgavetamodelo.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
        Else
            PuertosT.lbldiposi.Text = "Gaveta"
            ' "Impresora Fiscal" is exactly 16 characters long, so any invoice printer entry that
            ' starts with it adds the fiscal-printer note to the dialog.
            If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
            PuertosT.lbltoshow.Text = txtpuertogaveta.Text
            PuertosT.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Button1_Click, but for the customer display: it needs a display model and shows
    ''' txtpuertodisplay in the dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If cmbdisplay.Text = "No Definido" Or cmbdisplay.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
        Else
            PuertosT.lbldiposi.Text = "Display"
            If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
            PuertosT.lbltoshow.Text = txtpuertodisplay.Text
            PuertosT.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Enter (code 13) moves focus down the company fields in a fixed chain: name, tax id, address,
    ''' phone, others, and finally the invoice message box.
    ''' </summary>
    Private Sub txtnameenpresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnameenpresa.KeyPress
        If AscW(e.KeyChar) = 13 Then
            txtrifempresa.Focus()
        End If
    End Sub

    Private Sub txtrifempresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifempresa.KeyPress
        If AscW(e.KeyChar) = 13 Then
            txtdireccione.Focus()
        End If
    End Sub

    Private Sub txtdireccione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdireccione.KeyPress
        If AscW(e.KeyChar) = 13 Then
            txttelefonoe.Focus()
        End If
    End Sub

    Private Sub txttelefonoe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelefonoe.KeyPress
        If AscW(e.KeyChar) = 13 Then
            txtotrose.Focus()
        End If
    End Sub

    Private Sub txtotrose_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotrose.KeyPress
        If AscW(e.KeyChar) = 13 Then
            TxtmensajeFacturayNotas.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Dots and commas are first passed through Cambiadecimales, and its result is used as the
    ''' character code. After that, only backspace (8), Enter (13), comma, dot and digits 48 to 57
    ''' are kept. Any other key is cleared, so the box does not insert it.
    ''' </summary>
    Private Sub txtmireten_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmireten.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case AscW(e.KeyChar)
            Case 8, 13, Asc(","), Asc(".")
            Case 48 To 57
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' A value that is not numeric when the box loses focus becomes 0. For example, an empty box or
    ''' "abc" ends as "0", so later numeric reads of the field get a number.
    ''' </summary>
    Private Sub txtmireten_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmireten.LostFocus
        If Not IsNumeric(txtmireten.Text) Then
            txtmireten.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as txtmireten, but Enter also moves focus to txtiva2. Rejected keys leave
    ''' through Exit Sub before the focus check, while Enter is accepted and so reaches it.
    ''' </summary>
    Private Sub txtiva1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case AscW(e.KeyChar)
            Case 8, 13, Asc(","), Asc(".")
            Case 48 To 57
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select

        If AscW(e.KeyChar) = 13 Then
            txtiva2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets a non-numeric first tax rate to 0 when the box loses focus.
    ''' </summary>
    Private Sub txtiva1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva1.LostFocus
        If Not IsNumeric(txtiva1.Text) Then
            txtiva1.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the second tax rate, with Enter moving focus on to txtiva3.
    ''' </summary>
    Private Sub txtiva2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case AscW(e.KeyChar)
            Case 8, 13, Asc(","), Asc(".")
            Case 48 To 57
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select

        If AscW(e.KeyChar) = 13 Then
            txtiva3.Focus()
        End If
    End Sub

    Private Sub txtiva2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva2.LostFocus
        If Not IsNumeric(txtiva2.Text) Then
            txtiva2.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' The third tax rate uses the same filter but has no Enter move, so focus stays in the box.
    ''' </summary>
    Private Sub txtiva3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva3.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case AscW(e.KeyChar)
            Case 8, 13, Asc(","), Asc(".")
            Case 48 To 57
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select

    End Sub

    Private Sub txtiva3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva3.LostFocus
        If Not IsNumeric(txtiva3.Text) Then
            txtiva3.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Validates and saves the mail settings. The checks run in order: recipient, port, password
    ''' when a user is given, and user when SSL is checked. The first failing check shows its
    ''' message and focuses that box. A blank sender is then filled from the host user.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
        ElseIf txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
        ElseIf txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
        ElseIf chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
        Else
            If txtfrom.Text = "" Then txtfrom.Text = txthostuser.Text
            Dim das As Correo
            das = New Correo

            ' Fields are joined with ChrW(166) in this order: host user, SMTP host, port, host
            ' user, password, recipient, and the SSL state three times. AbrirCF_CorreoLocal reads
            ' positions 1 to 6 of this layout.
            If das.Save_Correo(txthostuser.Text & ChrW(166) & txtstmp.Text & ChrW(166) & txtmailport.Text & ChrW(166) & txthostuser.Text & ChrW(166) & txthostpassword.Text & ChrW(166) & txtrecip.Text & ChrW(166) & chkssl.CheckState & ChrW(166) & chkssl.CheckState & ChrW(166) & chkssl.CheckState) Then
                MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
                AbrirCF_CorreoLocal()
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Resources\1.php") = False Then das.Made_php_Conf(RutaMain.ToString & EmpFolder & "Resources\", 1, edatahere())
            Else
                MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Configuración de Correo")
            End If



        End If

    End Sub

    ''' <summary>
    ''' Builds one centred HTML paragraph: the upper-cased company name in bold, the invoice message
    ''' in bold, the address, and the phones in bold after "Teléfonos:".
    ''' </summary>
    Private Function edatahere() As String
        Dim dtx As New System.Text.StringBuilder
        dtx.Length = 0
        dtx.Append("<p align=""center""><strong>" & txtnameenpresa.Text.ToUpper & "</strong> <br><strong>" & TxtmensajeFacturayNotas.Text & "</strong><br>" & txtdireccione.Text & "<br>Teléfonos: <strong>" & txttelefonoe.Text & "</strong></p><br>")
        Return dtx.ToString
    End Function

    ''' <summary>
    ''' Uses the same validation chain as LinkLabel2, then stores the settings with the sender box
    ''' as the first field. Only after a successful save does it send a test message through
    ''' Enviar_correo. The subject is a fixed text, and the body ends with NombreEmpresa.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
        ElseIf txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
        ElseIf txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
        ElseIf chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
        Else
            If txtfrom.Text = "" Then txtfrom.Text = txthostuser.Text
            Dim das As Correo
            das = New Correo

            If das.Save_Correo(txtfrom.Text & ChrW(166) & txtstmp.Text & ChrW(166) & txtmailport.Text & ChrW(166) & txthostuser.Text & ChrW(166) & txthostpassword.Text & ChrW(166) & txtrecip.Text & ChrW(166) & chkssl.CheckState & ChrW(166) & chkssl.CheckState & ChrW(166) & chkssl.CheckState) Then
                If das.Enviar_correo("", "Verificando Estado de Configuración " & "Sistemas DordaBex - Colegios ", "Correo enviado para prueba de: " & NombreEmpresa.ToString, "", "") = True Then
                    MsgBox("¡Correo enviado Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
                Else
                    MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Configuración de Correo")
                End If
            End If

        End If
    End Sub

    Private Sub cmbcountry_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcountry.GotFocus
    End Sub

    ''' <summary>
    ''' Every key except Enter is cleared, so the country can't be typed and is chosen from the list
    ''' only. cmbmode and cmbinicia use the same pattern below.
    ''' </summary>
    Private Sub cmbcountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcountry.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                Exit Sub
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmbcountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcountry.SelectedIndexChanged
        ' Changes made while the combo lacks focus, such as code setting its text, do not reload
        ' the country data.
        If cmbcountry.Focused = False Then Exit Sub
        RellenarDataCountry_byCountryName(cmbcountry.Text)
    End Sub

    ''' <summary>
    ''' Turns the country name into an integer id through Prod_listados, then lets
    ''' RellenarDataCountry_ByID fill the form.
    ''' </summary>
    Public Sub RellenarDataCountry_byCountryName(ByVal nnombreCountry As String)
        Dim impresoras As New Prod_listados
        Dim idcountry As Integer = impresoras.Dev_Code_Countries_IntegratedINT(nnombreCountry)
        RellenarDataCountry_ByID(idcountry)

    End Sub

    ''' <summary>
    ''' Fills the fiscal-id label, the tax name and the currency label (long symbol, a space, then
    ''' the short symbol) from the country data. It writes the country name and id back to the form,
    ''' rebuilds the taxpayer-type list and loads the invoice printer list for the same id.
    ''' </summary>
    Public Sub RellenarDataCountry_ByID(ByVal idcountry As Integer)
        Dim impresoras As New Prod_listados
        Dim dataRedonded As DataCountryIntegred = impresoras.Dev_Data_Integrated_Countries(idcountry)
        lblelifisc.Text = dataRedonded.nombreIdentificaPaisRifNitSTR
        lbltaxname.Text = dataRedonded.nombreIMpuestoSTR
        lblmonesimbol1.Text = dataRedonded.monedaSimboloLargoPaisSTR & " " & dataRedonded.monedaSimboloCortoPaisSTR

        cmbcountry.Text = dataRedonded.nombrPaisSTR
        lblidcountry.Text = idcountry
        cmbuseriva.Items.Clear()
        ' Codes 0 to 6 are tried, and empty results are skipped. cmbuseriva_SelectedIndexChanged
        ' stores the list index, which equals the code only while no lower code was skipped. For
        ' example, if code 1 yields "", the entry for code 2 sits at index 1.
        For u As Integer = 0 To 6
            ' Val(lblidcountry.Text) reads back the id written just above, so it equals idcountry.
            Dim TipoContribuyente As String = ElTipo_Contribuyente(u, Val(lblidcountry.Text))
            If TipoContribuyente <> "" Then cmbuseriva.Items.Add(TipoContribuyente)
        Next u

        impresoras.Dev_printerInvoice_integred(cmfacturaaqui, idcountry)
    End Sub

    ''' <summary>
    ''' Works only while editing, that is while tlmodif is disabled. After confirmation it reloads
    ''' the main and alternate invoice printer lists for the current country and the remote copy
    ''' list. It clears the printer names and series, sets the three copy counters to 0, and
    ''' unchecks chkotros, chkexigectrl and Chkcbhojaser.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If tlmodif.Enabled = True Then Exit Sub
        Dim resp As Short = MsgBox("¿Desea Restaurar los Valores de Facturación e Impresión?", vbYesNo + vbQuestion + vbDefaultButton1, "Restaurar Valores de Pestaña")
        ' MsgBox returns 6 when the user answers Yes.
        If resp = 6 Then
            Dim impresora As New Prod_listados
            ' Items and text are cleared before each refill, so every combo starts empty before
            ' the lists are loaded again.
            cmfacturaaqui.Items.Clear()
            cmfacturaaqui.Text = ""
            impresora.Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
            txtimpresorafact.Text = ""
            TxtSerieNumberA.Text = ""

            cmfacturaaquiAlterna.Items.Clear()
            cmfacturaaquiAlterna.Text = ""
            impresora.Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))
            txtimpresorafactAlterna.Text = ""
            cmbremotafact.Items.Clear()
            cmbremotafact.Text = ""
            impresora.Dev_CopiaRetomaInvoice(cmbremotafact)
            txtImpresoraRemota.Text = ""
            nucopiafact.Value = 0
            nucopiafactAlterna.Value = 0
            nucopiremote.Value = 0
            chkotros.Checked = False
            chkexigectrl.CheckState = 0
            Chkcbhojaser.CheckState = 0
        End If
    End Sub

    Private Sub cmbmode_GotFocus(sender As Object, e As EventArgs) Handles cmbmode.GotFocus
    End Sub

    Private Sub cmbmode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmode.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                Exit Sub
        End Select
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Applies the same mode mapping as DesbloquearAqui, but has no fallback: text outside the
    ''' three known modes leaves Label90, the groups and Tag as they were.
    ''' </summary>
    Private Sub cmbmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmode.SelectedIndexChanged
        ' Ignored until tlmodif_Click has disabled tlmodif, so mode changes before editing starts
        ' leave the dependent controls alone.
        If tlmodif.Enabled = True Then Exit Sub
        If cmbmode.Text = "COLEGIO BASICO" Then
            Label90.Text = "Los Planes de Pago son de 12 Meses"
            grpcolegios.Enabled = True
            grpcursos.Enabled = False
            cmbmode.Tag = 0
        ElseIf cmbmode.Text = "COLEGIO BASICO Y CURSOS" Then 'super colegio
            Label90.Text = "Los Planes de Pago son de 12 Meses para el Colegio y Planes de Pago por Semanas o Meses (Dependiendo de la Duración de los Cursos)"
            grpcolegios.Enabled = True
            grpcursos.Enabled = True
            cmbmode.Tag = 1
        ElseIf cmbmode.Text = "SOLO CURSOS" Then  'super curso
            Label90.Text = "Permite Planes de Pago por Semanas o Meses (Dependiendo de la Duración de los Cursos)"
            grpcolegios.Enabled = False
            grpcursos.Enabled = True
            cmbmode.Tag = 2
        End If
    End Sub

    Private Sub cmbinicia_GotFocus(sender As Object, e As EventArgs) Handles cmbinicia.GotFocus
    End Sub

    Private Sub cmbinicia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbinicia.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                Exit Sub
        End Select
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Stores the start month's number in cmbinicia.Tag using Dev_NumeroMes. Val makes a
    ''' non-numeric result 0, and empty text leaves the Tag unchanged. Like cmbmode, it acts only
    ''' after editing has started.
    ''' </summary>
    Private Sub cmbinicia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbinicia.SelectedIndexChanged
        If tlmodif.Enabled = True Then Exit Sub
        If cmbinicia.Text <> "" Then cmbinicia.Tag = Val(Dev_NumeroMes(cmbinicia.Text))
    End Sub

    Private Sub cmbuseriva_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbuseriva.SelectedIndexChanged
        ' Stores the list index as text, so a cleared selection writes "-1".
        lblidcontribuye.Text = Val(cmbuseriva.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Warns the user to close other instances, unlocks the form, and swaps the save and modify
    ''' buttons. When Pfiscal is set, it closes the fiscal printer ports for ImpFact through
    ''' Fiscales.Set_CerrarPuertos and records this in PuertoFiscalCerrado.
    ''' </summary>
    Private Sub tlmodif_Click(sender As Object, e As EventArgs) Handles tlmodif.Click
        MsgBox("¡Para evitar fallas en el programa se recomienda no utilizarlo en ningun otro equipo" & vbNewLine _
             & "mientras se realizan los cambios en la configuración!", MsgBoxStyle.Information, "Debe cerrar todas las Instancias")
        DesbloquearAqui()
        tlsave.Enabled = True
        ' Disabling tlmodif is what lets the cmbmode, cmbinicia and LinkLabel3 handlers act,
        ' because each of them exits while tlmodif is enabled.
        tlmodif.Enabled = False
        If Pfiscal Then
            Dim ImpresoraFiscal As New Fiscales
            ImpresoraFiscal.Set_CerrarPuertos(ImpFact.ToString)
            PuertoFiscalCerrado = True
        End If
    End Sub
End Class

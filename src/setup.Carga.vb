' Loading code for the setup form. On load it colours the header labels and shows global values.
' It then calls CargarSetup, which connects, reads the "fijos" table into the shared MyData and
' fills the combo boxes. Mi_carga then copies the first row of that table into the controls, and
' the remaining local-config, mail and image loaders run after it. Mi_carga must only run with
' True after MyData holds at least one row, since it reads Rows(0) directly. Cargarcosas turns the
' numeric codes stored in the Tag properties back into the text shown in the combos.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    Private Sub Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every header label gets the same global colour, so a label added to the form must be
        ' listed here to match.
        Label24.BackColor = MyColorDordaBex
        Label179.BackColor = MyColorDordaBex
        Label25.BackColor = MyColorDordaBex
        Label99.BackColor = MyColorDordaBex
        Label86.BackColor = MyColorDordaBex
        lblformatoseimp.BackColor = MyColorDordaBex
        Label73.BackColor = MyColorDordaBex
        Label87.BackColor = MyColorDordaBex
        Label88.BackColor = MyColorDordaBex
        Label58.BackColor = MyColorDordaBex
        Label304.BackColor = MyColorDordaBex
        Label325.BackColor = MyColorDordaBex
        Label332.BackColor = MyColorDordaBex
        Label261.BackColor = MyColorDordaBex

        lblespcolor.BackColor = MyColorDordaBex

        Label69.Text = "1.0.58"
        ' These labels only display global values already held in memory; none of them is read
        ' back from the database here.
        Label52.Text = Now_periodo.ToString
        lblmonedaa.Text = Monex1.ToString
        lblmonedab.Text = Monex2.ToString
        ' CargarSetup must run first: it fills MyData and the controls, and cmbmonedappal.Text,
        ' which CambiarPaqMoneda uses at the end, is set inside it by Mi_carga.
        CargarSetup()
        TraerCorrelativos()
        LOCAL_CONF()
        Conf_Opt_local_Open()
        AbrirCF_CorreoLocal()
        CargarImagenes()
        ' The radio choice depends on whether eformatTime returns the fixed day-first date string
        ' unchanged. If it does, rbt1 is selected; any other result selects rbt2.
        If eformatTime("31/12/2011") = "31/12/2011" Then
            rbt1.Checked = True
            rbt2.Checked = False
        Else
            rbt2.Checked = True
            rbt1.Checked = False
        End If
        Me.Location = New Point(2, 4)

        ' This uses the main-currency text chosen by Mi_carga. If the load failed, it gets
        ' whatever the combo holds by default.
        CambiarPaqMoneda(cmbmonedappal.Text)
    End Sub

    Private Sub CargarSetup()
        ' If the connection cannot be opened, the method returns without touching any control. The
        ' combos stay empty and the country/mail/station loaders below are skipped.
        Dim okFind As Boolean = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)
        If Not okFind Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM fijos"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' An empty table is reported and the controls are filled with the defaults from
            ' Mi_carga(False). The connection is still closed and the loaders after the If still
            ' run.
            If MyData.Rows.Count = 0 Then
                MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.Critical, "No existe Base de datos")
                Mi_carga(False)
            Else
                cmbgavetamodelo.Items.Clear()
                cmbgavetamodelo.Items.Add("No Definida")
                cmbgavetamodelo.Items.Add("Genérica")

                cmbgavetamodelo.Items.Add("IBM")

                cmbdisplay.Items.Clear()
                cmbdisplay.Items.Add("No Definido")
                cmbdisplay.Items.Add("LCD 20x20")

                cmbmode.Items.Clear()
                cmbmode.Items.Add("COLEGIO BASICO")
                cmbmode.Items.Add("COLEGIO BASICO Y CURSOS")
                cmbmode.Items.Add("SOLO CURSOS")

                cmbremotafact.Items.Clear()
                cmbremotafact.Items.Add("Forma Libre Estandar")
                cmbremotafact.Items.Add("Forma Libre Ticket")
                cmbremotafact.Items.Add("Forma Libre Ticket Mini")
                cmbremotafact.Items.Add("Ticket Extendido SF 40 Car")
                cmbremotafact.Items.Add("Ticket Extendido SF 30 Car")

                cmbtiporecibos.Items.Clear()
                cmbtiporecibos.Items.Add("Ticket")
                cmbtiporecibos.Items.Add("Ticket Mini")
                cmbtiporecibos.Items.Add("Ticket SF 40")
                cmbtiporecibos.Items.Add("Ticket SF 30")
                cmbtiporecibos.Items.Add("Carta I")
                cmbtiporecibos.Items.Add("No Aplica")
                CmbOrdenCompra.Items.Clear()
                CmbOrdenCompra.Items.Add("Estandar")
                CmbOrdenCompra.Items.Add("Ticket")
                cmbinicia.Items.Clear()
                ' The months are added as items 1 to 12, so list index i holds Dev_Mes(i + 1).
                For k As Short = 1 To 12
                    cmbinicia.Items.Add(Dev_Mes(k))
                Next

                ' At this point lblidcountry holds the global MyCodeCountry, so both printer lists
                ' are filtered by that code. Mi_carga later overwrites the label with the stored
                ' country used by RellenarDataCountry_ByID.
                lblidcountry.Text = MyCodeCountry
                ListadosProd.Country_list_integred(cmbcountry)
                Dim ik As Integer = Val(lblidcountry.Text)
                ListadosProd.Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
                ListadosProd.Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))

                ListadosProd.Dev_HuellaDigitalIntegreted(CmbLectorHuellas)

                ListarMonedas(cmbmoneda, 0)

                ListadosProd.MerchantServ_list_integred(cmbmercanht)

                cmbmonedappal.Items.Clear()
                cmbmonedappal.Items.Add(DevMonedaLocalSTR(0))
                cmbmonedappal.Items.Add(DevMonedaLocalSTR(1))
                cmbmonedappal.Items.Add(DevMonedaLocalSTR(2))


                ' Type codes 0 to 6 are tried for the current country, and only non-empty names
                ' are added. This list is not cleared before the loop, unlike the other combos.
                For k As Integer = 0 To 6
                    Dim que As String = ElTipo_Contribuyente(k, MyCodeCountry)
                    If Not que = "" Then
                        cmbuseriva.Items.Add(que)
                    End If
                Next


                ' The controls are reset to defaults first, then the first row is loaded over
                ' them. The True branch relies on the combo items already added above.
                Mi_carga(False)
                Mi_carga(True)
            End If
            ' The connection is closed before the loaders below, which take their input from
            ' labels that Mi_carga has just filled.
            CN_Close(CoN)

            RellenarDataCountry_ByID(Val(lblidcountry.Text))
            LLenarMailOPTSend(lbldatosenviasend.Text)
            ListarEstacionesAll(cmbEquipoDefault)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' True reads only Rows(0) of the shared MyData. False writes fixed defaults and needs no data.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            lblbasever.Text = MyData.Rows(0).Item("hdbmysqlversion").ToString

            txtnameenpresa.Text = MyData.Rows(0).Item("hempresaf").ToString
            Dim momo As String
            ' A value starting with "%" is treated as encrypted. The marker is removed and the
            ' rest is passed to Correo.DesEncriptarCadena; any other value is shown as stored.
            If Microsoft.VisualBasic.Left(MyData.Rows(0).Item("hregistro").ToString, 1) = "%" Then
                Dim LaClase As New Correo
                txtrifempresa.Text = LaClase.DesEncriptarCadena(MyData.Rows(0).Item("hregistro").ToString.Remove(0, 1))
            Else
                txtrifempresa.Text = MyData.Rows(0).Item("hregistro").ToString
            End If

            txtdireccione.Text = MyData.Rows(0).Item("hdireccion").ToString
            txttelefonoe.Text = MyData.Rows(0).Item("htelefono").ToString
            txtotrose.Text = MyData.Rows(0).Item("hotros").ToString
            TxtmensajeFacturayNotas.Text = MyData.Rows(0).Item("hmensaje1").ToString
            TxtMensajeInAlldocsFiscales.Text = MyData.Rows(0).Item("hmensaje4").ToString
            TxtMensajeINAlldocs.Text = MyData.Rows(0).Item("hmensaje5").ToString
            txtperiodo.Text = MyData.Rows(0).Item("hamensaje3").ToString
            ' The stored text is implicitly converted to a CheckState, so it must be numeric text
            ' such as "0" or "1". Later fields use Val instead, which turns empty or non-numeric
            ' text into 0.
            chkimprimealfinal.CheckState = MyData.Rows(0).Item("himprire").ToString
            ' Stored dots are shown as commas, for example "12.5" becomes "12,5".
            txtdescuento.Text = Replace(MyData.Rows(0).Item("hmasdesc").ToString, ".", ",")
            pboxlogo.Tag = MyData.Rows(0).Item("himageruta").ToString
            ' The numeric codes are kept in the Tags and turned into display text by Cargarcosas.
            ' For example, hloc2 = 2 shows "SOLO CURSOS", and hloc4 = 0 shows Dev_Mes(9).
            cmbmode.Tag = Val(MyData.Rows(0).Item("hloc2").ToString)
            cmbinicia.Tag = Val(MyData.Rows(0).Item("hloc4").ToString)
            chkSiPvpOtra.CheckState = Val(MyData.Rows(0).Item("hloc8").ToString)
            cmbmode.Text = Cargarcosas("A", cmbmode.Tag)
            cmbinicia.Text = Cargarcosas("B", cmbinicia.Tag)
            chksimultaneos.CheckState = Val(MyData.Rows(0).Item("hvende").ToString)
            chkpagocurso.CheckState = Val(MyData.Rows(0).Item("hvacio1").ToString)

            lblidcontribuye.Text = Val(MyData.Rows(0).Item("htipocontribuye").ToString)
            cmbuseriva.Text = ElTipo_Contribuyente(Val(lblidcontribuye.Text), MyCodeCountry)
            txtiva1.Text = Reemplazardecimales(MyData.Rows(0).Item("hiva1").ToString)
            txtiva2.Text = Reemplazardecimales(MyData.Rows(0).Item("hiva2").ToString)
            txtiva3.Text = Reemplazardecimales(MyData.Rows(0).Item("hiva3").ToString)
            TxtUnidadTributaria.Text = Reemplazardecimales(MyData.Rows(0).Item("hiva4").ToString)

            cmbmoneda.Text = MyData.Rows(0).Item("hfmone1").ToString
            txtmax1.Text = Reemplazardecimales(MyData.Rows(0).Item("hvmone2").ToString)
            txtmax2.Text = Reemplazardecimales(MyData.Rows(0).Item("hvmone3").ToString)
            ' Setting a NumericUpDown Value outside its Minimum/Maximum throws, which ends the
            ' load through the caller's Catch.
            nsobregiro1.Value = Val(MyData.Rows(0).Item("hndecr").ToString)
            Nutotales.Value = Val(MyData.Rows(0).Item("hndect").ToString)

            txtmireten.Text = Reemplazardecimales(MyData.Rows(0).Item("hivareten").ToString)
            lblidcountry.Text = Val(MyData.Rows(0).Item("hback2").ToString)
            ' A stored country of 0 or 1, including an empty field (Val gives 0), falls back to
            ' CodigoCountryMain.
            If Val(lblidcountry.Text) <= 1 Then
                lblidcountry.Text = CodigoCountryMain
            End If

            TxtApKey.Text = MyData.Rows(0).Item("hcountry").ToString
            lbldatosenviasend.Text = MyData.Rows(0).Item("hmil").ToString
            cmbmonedappal.Text = DevMonedaLocalSTR(Val(MyData.Rows(0).Item("hloc5").ToString))
            ' The stored currency index is kept separately from the combo text, so the value as
            ' loaded remains available after the user changes the combo.
            comoestabaantes = Val(MyData.Rows(0).Item("hloc5").ToString)
            chkotros.CheckState = Val(MyData.Rows(0).Item("hloc6").ToString)
            chkenddays.CheckState = Val(MyData.Rows(0).Item("hloc7").ToString)

            chkenviar.CheckState = MyData.Rows(0).Item("hinter").ToString
            chkenviainicio.CheckState = MyData.Rows(0).Item("hinter2").ToString
            chkenviafinal.CheckState = MyData.Rows(0).Item("hinter3").ToString
            chkdescuentos.CheckState = MyData.Rows(0).Item("hse2").ToString

            ChKCuentasenDivisas.CheckState = MyData.Rows(0).Item("hse3").ToString

            ChkSmsCheck.CheckState = Val(MyData.Rows(0).Item("hse7").ToString)
            ChkCaptahuella.CheckState = Val(MyData.Rows(0).Item("hse10").ToString)

            chkvpos.CheckState = Val(MyData.Rows(0).Item("hloc3").ToString)
            chkCambioVuelto.CheckState = Val(MyData.Rows(0).Item("hback1").ToString)
            chkExigeRefPaysAll.CheckState = Val(MyData.Rows(0).Item("hback3").ToString)

            lblmodifi.Text = MyData.Rows(0).Item("hmodifica").ToString
            lblnameU.Text = MyData.Rows(0).Item("husuer").ToString


            ' The label starts with the default colour's ARGB value. It is then overwritten with
            ' the stored text even when that text is empty, while the colour swatch keeps the
            ' default in that case.
            lblcolorbanners.Text = MyColorDordaBex.ToArgb
            lblespcolor.BackColor = MyColorDordaBex
            Dim mir As String = MyData.Rows(0).Item("hcolormain").ToString
            If mir <> "" Then
                Dim myColor As Color
                ' The stored text is implicitly converted to an Integer ARGB value. For example,
                ' "-16777216" gives opaque black; non-numeric text throws.
                myColor = System.Drawing.Color.FromArgb(mir)
                lblespcolor.BackColor = myColor
            End If
            lblcolorbanners.Text = mir



            ' CDbl throws on empty or non-numeric text, so these amount fields need a numeric
            ' value in the row for the load to finish.
            txtseguro.Text = CDbl(MyData.Rows(0).Item("hdbl1").ToString)
            txtpadres.Text = CDbl(MyData.Rows(0).Item("hdbl2").ToString)
            txtotros.Text = CDbl(MyData.Rows(0).Item("hdbl3").ToString)

            TxtKitcurso.Text = CDbl(MyData.Rows(0).Item("hdbl4").ToString)
            TxtOtrosCurso.Text = CDbl(MyData.Rows(0).Item("hdbl5").ToString)


        Else
            ' These defaults are used for an empty table and as the reset before every real load.
            ' Fields not listed here keep their previous values.
            lblbasever.Text = ""
            txtnameenpresa.Text = ""
            txtrifempresa.Text = ""
            txtdireccione.Text = ""
            txttelefonoe.Text = ""
            txtotrose.Text = ""
            TxtmensajeFacturayNotas.Text = ""
            TxtMensajeInAlldocsFiscales.Text = ""
            TxtMensajeINAlldocs.Text = ""
            txtperiodo.Text = ""
            chkimprimealfinal.CheckState = CheckState.Unchecked
            txtdescuento.Text = 0
            pboxlogo.Tag = ""
            cmbmode.Tag = 0
            cmbinicia.Tag = 0
            cmbmode.Text = Cargarcosas("A", cmbmode.Tag)
            cmbinicia.Text = Cargarcosas("B", cmbinicia.Tag)
            chksimultaneos.CheckState = CheckState.Unchecked
            chkpagocurso.CheckState = CheckState.Unchecked
            nsobregiro1.Value = 0
            cmbuseriva.Text = "CONTRIBUYENTE ORDINARIO"
            txtiva1.Text = "15"
            txtiva2.Text = 0
            txtiva3.Text = 0
            TxtUnidadTributaria.Text = 0
            cmbmoneda.Text = "Bs."
            txtmax1.Text = 0
            txtmax2.Text = 0
            Nutotales.Value = 2
            lbldatosenviasend.Text = "1000000000"
            ' Unlike the True branch, the defaults set a fixed country code and do not use
            ' CodigoCountryMain.
            lblidcountry.Text = 862
            TxtApKey.Text = ""
            chkExigeRefPaysAll.CheckState = CheckState.Unchecked
            chkSiPvpOtra.CheckState = CheckState.Unchecked
            cmbmonedappal.Text = DevMonedaLocalSTR(0)
            chkotros.CheckState = CheckState.Unchecked
            chkCambioVuelto.CheckState = CheckState.Unchecked
            ChKCuentasenDivisas.CheckState = CheckState.Unchecked
            ChkCaptahuella.CheckState = CheckState.Unchecked
            ChkSmsCheck.CheckState = CheckState.Unchecked
            chkenviar.CheckState = CheckState.Unchecked
            chkenviainicio.CheckState = CheckState.Unchecked
            chkenviafinal.CheckState = CheckState.Unchecked
            chkdescuentos.CheckState = CheckState.Unchecked
            chkvpos.CheckState = CheckState.Unchecked
            lblmodifi.Text = ""
            lblnameU.Text = ""
            lblcolorbanners.Text = MyColorDordaBex.ToArgb
            lblespcolor.BackColor = MyColorDordaBex
            txtpadres.Text = 0
            txtseguro.Text = 0
            txtotros.Text = 0
            TxtKitcurso.Text = 0
            TxtOtrosCurso.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Maps a numeric code back to its display text. With "A", 1 and 2 give their course modes and
    ''' any other value gives "COLEGIO BASICO". With "B", the code is a month passed to Dev_Mes. Any
    ''' other selector returns an empty string.
    ''' </summary>
    Public Function Cargarcosas(ByVal ef As String, ByVal loMero As Short) As String
        If ef = "A" Then
            If loMero = 1 Then
                Return "COLEGIO BASICO Y CURSOS"
            Else
                If loMero = 2 Then
                    Return "SOLO CURSOS"
                Else
                    Return "COLEGIO BASICO"
                End If
            End If
        ElseIf ef = "B" Then
            ' A month code of 0, the default Tag value, is shifted to 9 before the lookup, so an
            ' unset start month shows Dev_Mes(9).
            If loMero = 0 Then loMero = 9
            Return Dev_Mes(loMero)
        Else
            Return ""
        End If
    End Function

End Class

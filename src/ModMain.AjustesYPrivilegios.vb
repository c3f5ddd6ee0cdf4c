' Loads the program's fixed settings row from the MySQL table fijos into module-wide globals,
' checks the stored database version and upgrades it, adapts the main menu to those settings, and
' decides which screens and protected actions the current user may reach. VerificarVerDB and
' CargarSetupValues connect with the same server, database and credential fields held here, and
' VerificarModulos reads the globals that CargarSetupValues fills, so loading must come first.
' Access checks start from Quien_es: its first two characters pick a role and the rest is a string
' of 0/1 flags. CalcPrivilegios reads those flags by position for ValidarPrivilegios and
' LimitarUsuarios. Seguro guards protected actions behind a password or fingerprint dialog before
' it calls Seguridad.
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Filled from column hse2 by CargarSetupValues; it stays False until that load has run.
    ''' </summary>
    Friend MdescU As Boolean
    ''' <summary>
    ''' Login used by VerificarVerDB and CargarSetupValues for every connection they open, together
    ''' with the password below; both must be set before either of those functions is called.
    ''' </summary>
    Friend UserD3xDRoot As String
    Friend PassD3xDRoot As String

    ' Mensaje leyendas en facturas entrada salida y Notas de entrega etc
    '-----   mensaje variable back########

    '---   mensaje consent aautorización etc
        ''' <summary>
        ''' Shows or hides menu and toolbar items according to the loaded settings, so it needs
        ''' CargarSetupValues to have run first.
        ''' </summary>
        Friend Sub VerificarModulos()
        ' Each optional item is hidden first and shown only when its setting asks for it, so
        ' calling this again after the settings change reflects the new values for these items.
        Main.mnuvpos.Visible = False
        If ModVpos <> 0 Then
            Main.mnuvpos.Visible = True
        End If
        Main.RetenMnuItem.Visible = False
        Main.mnuline.Visible = False
        ' The retention menus appear only when MyCodeCountry is 862. Inside that case the issue
        ' and receive entries are visible but stay disabled unless IsAgenteRetIva is set.
        If MyCodeCountry = 862 Then
            Main.RetenMnuItem.Visible = True
            Main.mnuline.Visible = True
            Main.mnuRetIvaEmite.Enabled = False
            Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = False
            If IsAgenteRetIva Then
                Main.mnuRetIvaEmite.Enabled = True
                Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = True
            End If
        End If
        ' ModoColegio 0 hides the course items and 2 hides sections, periods and enrollment; any
        ' other value changes nothing here. These items are only ever hidden in this method, so a
        ' later call with another mode does not show them again.
        If ModoColegio = 0 Then
            Main.mnuctrlcurso.Visible = False
            Main.mnucursos.Visible = False
            Main.tlcursos.Visible = False
            Main.tlpagoscur.Visible = False
        ElseIf ModoColegio = 2 Then ' solo cursos
            Main.mnuseccionesyaulas.Visible = False
            Main.mnuperiodos.Visible = False
            Main.mnumatricula.Visible = False
            Main.tlpagosperi.Visible = False
            Main.tlmatricula.Visible = False
            Main.tlaulas.Visible = False
        End If
        Main.EnviarSMSMasivoToolStripMenuItem.Visible = False
        ' PermiteSMS comes from column hse7 in CargarSetupValues.
        If PermiteSMS <> False Then
            Main.EnviarSMSMasivoToolStripMenuItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Refills the ComboBox passed in oblo with one currency label per country in the integrated
    ''' country list, in that list's order; oblo must be a ComboBox. A temporary ComboBox that is
    ''' never shown collects the country names. Each name is then turned into a code, and the code
    ''' into its currency data. Jmone of zero or less gives only the short symbol, while any
    ''' positive value gives the long symbol, a space and the short one. Entries are not merged, so
    ''' countries that share a currency produce repeated labels.
    ''' </summary>
    Friend Sub ListarMonedas(ByVal oblo As Object, Jmone As Integer)
        Dim lispaises As New ComboBox
        Dim DatosProdList As New Prod_listados
        DatosProdList.Country_list_integred(lispaises)
        Dim elemComboBox As New ComboBox
        ' From here elemComboBox refers to the caller's control, so Clear and Add act directly on
        ' it.
        elemComboBox = oblo
        elemComboBox.Items.Clear()
        For R = 0 To lispaises.Items.Count - 1
            Dim DatosProdList1 As New Prod_listados
            ' A new Prod_listados is created for each row only for the name-to-code lookup; the
            ' data lookup on the next line reuses the instance created at the top.
            Dim Dcode As Integer = DatosProdList1.Dev_Code_Countries_IntegratedINT(lispaises.Items(R).ToString)
            Dim DatosMoneIntegred As DataCountryIntegred = DatosProdList.Dev_Data_Integrated_Countries(Dcode)
            Dim jothermenda As String = DatosMoneIntegred.monedaSimboloCortoPaisSTR
            If Jmone > 0 Then
                jothermenda = DatosMoneIntegred.monedaSimboloLargoPaisSTR + " " + DatosMoneIntegred.monedaSimboloCortoPaisSTR
            End If
            elemComboBox.Items.Add(jothermenda)
        Next
    End Sub

    ''' <summary>
    ''' Reads the schema version from the fijos row with hdecov 10 and compares it with MyDBersion.
    ''' It returns True when the two match or when ActualizarBasedeDatos succeeds on an older
    ''' schema. It returns False on a second connection failure or a failed upgrade. A missing
    ''' version, a newer schema, or one older than MyDBersionLastUpdate shows a message and ends the
    ''' program.
    ''' </summary>
    Friend Function VerificarVerDB() As Boolean
        Dim cs As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserD3xDRoot,
            .Password = PassD3xDRoot,
            .ConnectionTimeout = 240
        }
        Dim False_Ok As Boolean = False, JoVer As Integer = 0
        Dim jcant As Short = 0
' Target of the single retry in the Catch block; jcant limits it to one pass.
Retry:
        Try
            Using connection As MySqlConnection = New MySqlConnection(cs.ToString())
                connection.Open()
                Dim sql As String = "select hdbmysqlversion from fijos where hdecov=10"
                Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    ' If several rows match, the last one read wins; with no row, JoVer stays 0.
                    While dr.Read()
                        JoVer = dr.GetInt32("hdbmysqlversion")
                    End While
                    connection.Close()
                    connection.Dispose()
                End Using
            End Using
        Catch ex As Exception
            ' On the first failure TestConecctions runs and the whole connect-and-read is tried
            ' again; a second failure returns False without any message.
            If jcant = 0 Then
                TestConecctions()
                jcant += 1
                GoTo Retry
            Else
                Return False
            End If
        End Try
        ' End terminates the application at once, so callers get no result in this case.
        If JoVer <= 0 Then
            MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "No existe Base de datos")
            End
            Return False
        Else
            If JoVer > MyDBersion Then
                MsgBox("¡Debe tener una Versión Superior del Programa a 1.0.58!", MsgBoxStyle.Exclamation, "Incompatibilidad de Base de Datos")
                End
                Return False
            Else
                False_Ok = True
                ' Example: with MyDBersion 7 and MyDBersionLastUpdate 5, a stored 7 returns True
                ' with no changes, 6 runs ActualizarBasedeDatos(6), 4 stops the program, 8 stops
                ' it as too new, and 0 reports a missing database.
                If JoVer < MyDBersion Then
                    If JoVer < MyDBersionLastUpdate Then
                        MsgBox("Para Actualizar a esta Versión 1.0 es necesario haber actualizado previamente a la versión 1.1.29 o superior", MsgBoxStyle.Exclamation, "Versión incompatible para actualizar a 1.1")
                        False_Ok = False
                        End
                        Return False
                    End If
                    If Not ActualizarBasedeDatos(JoVer) Then
                        False_Ok = False
                    Else
                        False_Ok = True
                    End If
                End If
            End If
        End If
        Return False_Ok
    End Function

    ''' <summary>
    ''' Copies every setting of the fijos row with hdecov 10 into module-wide globals, then prepares
    ''' country formats, reloads exchange rates and runs RePararCositas with the stored holddbname.
    ''' It returns True only when at least one row was read. With no row, the three follow-up calls
    ''' still run with an empty DBVersion and the result is False. Any exception, including one
    ''' raised by those follow-up calls, shows its message and returns False.
    ''' </summary>
    Public Function CargarSetupValues() As Boolean
        Dim cs As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserD3xDRoot,
            .Password = PassD3xDRoot,
            .ConnectionTimeout = 240
        }
        Dim False_Ok As Boolean = False
        Dim DBVersion As String = ""
        Try
            Using connection As MySqlConnection = New MySqlConnection(cs.ToString())
                connection.Open()
                Dim sql As String = "select * from fijos where hdecov=10"
                Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        ' Columns are read by their stored names, which often differ from the
                        ' global they feed, for example hiva4 into Unidadtributaria and hloc2 into
                        ' ModoColegio, so map any new setting by its column.
                        DecTot = dr.GetInt16("hndect")
                        CoContribuy(dr.GetInt32("htipocontribuye"))
                        Iva1 = dr.GetDouble("hiva1")
                        Iva2 = dr.GetDouble("hiva2")
                        Iva3 = dr.GetDouble("hiva3")
                        Unidadtributaria = dr.GetDouble("hiva4")
                        ' Shared StringBuilders are emptied with Length = 0 before Append, so a
                        ' reload replaces the old text instead of adding to it.
                        Mone.Length = 0
                        Mone.Append(dr.GetString("hfmone1"))
                        MeRetienenIVA = dr.GetDouble("hivareten")
                        VMaxsaldo1 = dr.GetDouble("hvmone2")
                        VMaxsaldo2 = dr.GetDouble("hvmone3")
                        ModVpos = dr.GetInt32("hloc3")
                        ModoColegio = dr.GetInt32("hloc2") ' 0-Colegio 2-Cursos
                        PeriodoIniciaEn = dr.GetInt32("hloc4") '9-sep o 10- Oct
                        ' A stored 0 is treated as 9.
                        If PeriodoIniciaEn = 0 Then PeriodoIniciaEn = 9
                        PvpEnOtraMOneda = dr.GetBoolean("hloc8")
                        claveendday = dr.GetBoolean("hloc7")
                        MonedaProcesos = dr.GetInt32("hloc5")
                        PagoProfxCurso = dr.GetBoolean("hvacio1")
                        PeriodosSimultaneos = dr.GetBoolean("hvende")
                        SobreGiroMax = dr.GetInt32("hndecr") 'pal 6 dias Cuotas de pagos
                        ParamEmailSends.Length = 0
                        ParamEmailSends.Append(dr.GetString("hmil"))
                        max_des = dr.GetDouble("hmasdesc")
                        ' This reads hvacio1 a second time, the same column PagoProfxCurso took as
                        ' a Boolean; here any non-zero number gives True.
                        Max_ReC = If(dr.GetDouble("hvacio1") <> 0, True, False)
                        PermiteSMS = dr.GetBoolean("hse7")
                        UsarBiometricFingerKey = dr.GetInt32("hse10") '3 opt 0,1,2 0-NO se usa para nada 1-Si al ingresar 2-Solo al Confirmar 3-S/P/C
                        EnvMail = dr.GetBoolean("hinter")
                        EnvMail1 = dr.GetBoolean("hinter2")
                        EnvMail2 = dr.GetBoolean("hinter3")
                        KeyVueltoCambio = dr.GetBoolean("hback1")
                        CuentasEnDivisasShort = dr.GetInt32("hse3")
                        CodigoCountryMain = dr.GetInt32("hback2") 'Jcodcountry 
                        ExigirRefrenciaINDocs = dr.GetInt32("hback3")

                        Dim TempMyCountryINT As String = dr.GetString("hcountry")
                        ' A stored code of 0 or 1 counts as unset, and the code is then looked up
                        ' from the country name in hcountry.
                        If CodigoCountryMain <= 1 Then
                            Dim EnterPais As New Prod_listados
                            CodigoCountryMain = EnterPais.Dev_Code_Countries_IntegratedINT(TempMyCountryINT)
                        End If

                        NombreEmpresa.Length = 0
                        ' Question marks are removed from the company name.
                        NombreEmpresa.Append(Replace(dr.GetString("hempresaf"), "?", ""))
                        RifEmpresa.Length = 0
                        ' A leading % marks an encrypted registry value: the marker is removed and
                        ' the rest is decrypted with Correo.DesEncriptarCadena; without the marker
                        ' the text is used as stored.
                        If Left(dr.GetString("hregistro"), 1) = "%" Then
                            Dim X As New Correo
                            RifEmpresa.Append(X.DesEncriptarCadena(dr.GetString("hregistro").Remove(0, 1)))
                        Else
                            RifEmpresa.Append(dr.GetString("hregistro"))
                        End If

                        DirEmpresa.Length = 0
                        DirEmpresa.Append(dr.GetString("hdireccion"))
                        TelEmpresa.Length = 0
                        TelEmpresa.Append(dr.GetString("htelefono"))

                        'Mensaje leyendas en facturas entrada salida y Notas de entrega etc
                        mensajeOtro.Length = 0
                        mensajeOtro.Append(dr.GetString("hotros"))


                        '-----   mensaje variable back########
                        MensajeEnFacturayNotas.Length = 0
                        MensajeEnFacturayNotas.Append(dr.GetString("hmensaje1"))
                        mensajePre.Length = 0
                        mensajePre.Append(dr.GetString("hmensaje2"))

                        Now_periodo.Length = 0
                        Now_periodo.Append(dr.GetString("hamensaje3"))


                        '---   mensaje consent aautorización etc
                        MensajeInAlldocsFiscales.Length = 0
                        MensajeInAlldocsFiscales.Append(dr.GetString("hmensaje4")) '   para fisacle SmfacVE
                        MensajeINAlldocs.Length = 0
                        MensajeINAlldocs.Append(dr.GetString("hmensaje5")) '          pagos    lotes    inventarios etc

                        MdescU = dr.GetBoolean("hse2") 'Permitir Cambiar Precios Unitarios en Documento
                        Definecolor(dr.GetInt32("hcolormain"))
                        ' holddbname is kept in a local and used only after the reader closes, as
                        ' the argument to RePararCositas.
                        DBVersion = dr.GetString("holddbname")
                        VcolSeguro = dr.GetDouble("hdbl1")
                        VcolPadres = dr.GetDouble("hdbl2")
                        VcolOtros = dr.GetDouble("hdbl3")
                        VcurKit = dr.GetDouble("hdbl4")
                        VcurOtros = dr.GetDouble("hdbl5")
                        False_Ok = True
                    End While
                    connection.Close()
                End Using
            End Using
            ' These calls run after every global has been set and the connection has been closed,
            ' so they see the freshly loaded values.
            PrepararFormatosdePaises()
            ReCargarTasasdeCambio()
            RePararCositas(DBVersion)
            Return False_Ok
        Catch ex As Exception
            ' Err.Description and Err.Number describe the caught exception, so the box shows its
            ' message and number.
            MessageBox.Show(Err.Description, "Error " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    'hse3 - ahora permite decidir si en la banda Cuentas por Cobrar o Pagar se toman las cuentas pagadas en divisas o solo 
    'el total de la moneda local

    'hback1 - permitir ignorar la recepción o no de vueltos al ingresar los pagos

    Friend Function Seguro(ByVal CodEA As Short, edescribe As String) As Boolean
        ' Routes a protected action with code CodEA and label edescribe either straight to
        ' Seguridad or through the password or fingerprint dialog, in which case Seguridad runs
        ' only after OK. HRespA is cleared before anything else so that a result from an earlier
        ' call does not remain.
        HRespA = False
        Dim RestringirdelCompleto As Boolean
        Dim Quienes As String = Left(Quien_es, 2)
        Dim Quienes1 As String = Left(Quien_esDiarioOper, 2)
        RestringirdelCompleto = True

        ' And binds tighter than Or, so this means WhitOutSafe with role 25, or WhitOutSafe with
        ' role 24. Only then is the dialog skipped, and even then code 22 still requires it.
        If WhitOutSafe And Quienes = "25" Or WhitOutSafe And Quienes = "24" Then
            If CodEA = 22 Then
                RestringirdelCompleto = True
            Else
                RestringirdelCompleto = False
            End If
        End If
        If RestringirdelCompleto Then
            Dim metodoHuella As Boolean = False
            ' The fingerprint reader is chosen only when the setting is above 0 and CodEA is above
            ' 1, and WhitOutSafe or NoBiometricHere turns it off again. Example: with WhitOutSafe
            ' set, role 25 and CodEA 22, the password dialog opens instead of the reader.
            If UsarBiometricFingerKey > 0 And CodEA > 1 Then metodoHuella = True
            If WhitOutSafe Then metodoHuella = False
            If NoBiometricHere Then metodoHuella = False
            If metodoHuella Then
                ' The dialogs receive the action code and text through their Tag properties before
                ' ShowDialog.
                HuellaReader.Tag = CodEA
                HuellaReader.LblAccion.Tag = edescribe
                If HuellaReader.ShowDialog() = DialogResult.OK Then Seguridad(CodEA, edescribe)
            Else
                Password.Tag = CodEA
                Password.lblpasw.Tag = edescribe
                If Password.ShowDialog() = DialogResult.OK Then Seguridad(CodEA, edescribe)
            End If
        Else
            Seguridad(CodEA, edescribe)
        End If
    End Function
    Private Function PrepCapturaHuellalUser() As Boolean
        ' Shows the fingerprint reader modally with its action label set to 0.
        HuellaReader.LblAccion.Text = 0
        HuellaReader.ShowDialog()
    End Function

    ''' <summary>
    ''' Reads the single flag at zero-based position ubica of listo; Mid counts from one, hence
    ''' ubica + 1. Only the digit 1 gives True, and any other digit gives False. The text must hold
    ''' a digit at that position: a character CInt cannot convert, or the empty result past the end,
    ''' raises an exception. Example: for listo "0110", ubica 2 reads the third character, 1, and
    ''' returns True.
    ''' </summary>
    Public Function CalcPrivilegios(ByVal listo As String, ByVal ubica As Integer) As Boolean
        Dim permi As Integer = CInt(Mid(listo, ubica + 1, 1))
        If permi = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only roles 22, 21 and 19 are checked against ValidarPrivilegios; any other prefix,
    ''' administrators included, gets True without a lookup.
    ''' </summary>
    Friend Function LimitarUsuarios(ByVal ncimand As Short) As Boolean
        Dim DaPermise As Boolean
        DaPermise = True
        Dim Quienes As String = Left(Quien_es, 2)
        If Quienes = "22" Then '-->Formularios Control Cursos
            DaPermise = ValidarPrivilegios(ncimand)
        ElseIf Quienes = "21" Then '-->Formularios Control Cursoso
            DaPermise = ValidarPrivilegios(ncimand)
        ElseIf Quienes = "19" Then '-->Formularios Control Cursoso
            DaPermise = ValidarPrivilegios(ncimand)
        End If
        Return DaPermise
    End Function

    ''' <summary>
    ''' Maps a screen or action number ubica to a permission. The first two characters of Quien_es
    ''' choose the role, and the rest, quienesf, is the flag string that CalcPrivilegios reads. Role
    ''' 25 gets everything and roles 23 and 20 use fixed lists. Roles 24, 22, 19 and any other
    ''' prefix map codes to flag positions, and each role numbers those positions its own way.
    ''' </summary>
    Friend Function ValidarPrivilegios(ByVal ubica As Integer) As Boolean
        Dim Permitido As Boolean
        Dim Quienes As String = Left(Quien_es, 2)
        Dim quienesf As String = Mid(Quien_es, 3)
        ' The two-character prefix is compared with numbers here, so each test converts it to a
        ' number.
        If Quienes = 25 Then ' Admin
            Permitido = True
        ElseIf Quienes = 24 Then ' CLientes CRM
            Permitido = False
            ' For role 24, codes that have a flag position need that flag, and codes 26, 27, 50,
            ' 69, 71, 74, 77 and 79 are always refused. Any code not listed here is allowed.
            Select Case ubica
                Case 1
                    If CalcPrivilegios(quienesf, 0) Then Permitido = True
                Case 80
                    If CalcPrivilegios(quienesf, 1) Then Permitido = True
                Case 35
                    If CalcPrivilegios(quienesf, 2) Then Permitido = True
                Case 33
                    If CalcPrivilegios(quienesf, 3) Then Permitido = True
                Case 40
                    If CalcPrivilegios(quienesf, 4) Then Permitido = True
                Case 47
                    If CalcPrivilegios(quienesf, 5) Then Permitido = True
                Case 29
                    If CalcPrivilegios(quienesf, 6) Then Permitido = True
                Case 8
                    If CalcPrivilegios(quienesf, 7) Then Permitido = True
                Case 72
                    If CalcPrivilegios(quienesf, 8) Then Permitido = True
                Case 85
                    If CalcPrivilegios(quienesf, 9) Then Permitido = True
                Case 89
                    If CalcPrivilegios(quienesf, 10) Then Permitido = True
                Case 90
                    If CalcPrivilegios(quienesf, 11) Then Permitido = True
                Case 41
                    If CalcPrivilegios(quienesf, 12) Then Permitido = True
                Case 120
                    If CalcPrivilegios(quienesf, 13) Then Permitido = True

                Case 26, 27, 50, 69, 71, 74, 77, 79
                    Permitido = False
                Case Else
                    Permitido = True
            End Select
        ElseIf Quienes = 23 Then 'CRM
            Permitido = False
            ' Role 23 reads no flag except position 1 for code 1000; the listed codes pass and
            ' every other code fails.
            Select Case ubica
                Case 1000
                    If CalcPrivilegios(quienesf, 1) Then Permitido = True
                Case 2, 3, 7, 17, 18, 19, 20, 21, 25, 28, 30, 31, 37, 38, 40, 44, 46, 51, 52, 53, 66, 70, 75, 78, 83, 84, 102, 103
                    Permitido = True
                Case Else
                    Permitido = False
            End Select

        ElseIf Quienes = 22 Then 'CVH
            Permitido = False
            ' Example for role 22: Quien_es "22101" gives quienesf "101". Code 78 reads position
            ' 1, which holds 0, and is refused, while code 24 reads position 2, which holds 1, and
            ' is allowed. The pairs 2 and 10, 40 and 51, 20 and 21, 7 and 75, and 58 and 59 each
            ' share one flag.
            Select Case ubica
                Case 22
                    If CalcPrivilegios(quienesf, 0) Then Permitido = True '  cuetring
                Case 78
                    If CalcPrivilegios(quienesf, 1) Then Permitido = True ' plan
                Case 24
                    If CalcPrivilegios(quienesf, 2) Then Permitido = True ' movimientos
                Case 76
                    If CalcPrivilegios(quienesf, 3) Then Permitido = True ' incentivos
                Case 25
                    If CalcPrivilegios(quienesf, 4) Then Permitido = True ' retencion
                Case 41
                    If CalcPrivilegios(quienesf, 5) Then Permitido = True ' choferes
                Case 2, 10
                    If CalcPrivilegios(quienesf, 6) Then Permitido = True ' agentes, cobradores
                Case 40, 51
                    If CalcPrivilegios(quienesf, 7) Then Permitido = True '  proveedores, asesores
                Case 19
                    If CalcPrivilegios(quienesf, 8) Then Permitido = True ' INDocs
                Case 20, 21
                    If CalcPrivilegios(quienesf, 9) Then Permitido = True ' OUTin transferencias
                Case 7, 75
                    If CalcPrivilegios(quienesf, 10) Then Permitido = True '  Egresos y prestamos
                Case 18
                    If CalcPrivilegios(quienesf, 11) Then Permitido = True ' Recibo de Confirmacion
                Case 31
                    If CalcPrivilegios(quienesf, 12) Then Permitido = True '' Control caja
                Case 92
                    If CalcPrivilegios(quienesf, 13) Then Permitido = True ' recibos pagos
                Case 103
                    If CalcPrivilegios(quienesf, 14) Then Permitido = True ' comision 

                Case 1000
                    If CalcPrivilegios(quienesf, 15) Then Permitido = True ' regenera cuentas 
                Case 111
                    If CalcPrivilegios(quienesf, 16) Then Permitido = True ' Etiquetas

                Case 58, 59 ' TerminaLiquidacion
                    If CalcPrivilegios(quienesf, 17) Then Permitido = True

                Case 17
                    If CalcPrivilegios(quienesf, 18) Then Permitido = True '' cuentas por cobrar
                Case 37
                    If CalcPrivilegios(quienesf, 19) Then Permitido = True ' cajas chicas
                Case 112
                    If CalcPrivilegios(quienesf, 20) Then Permitido = True ' Correspondencia emnvio
                Case 113
                    If CalcPrivilegios(quienesf, 21) Then Permitido = True ' Correspondencia Recepcion
                Case 118
                    If CalcPrivilegios(quienesf, 22) Then Permitido = True ' Retenciones IVA
                Case 28
                    If CalcPrivilegios(quienesf, 23) Then Permitido = True ' Comprobantes
                Case 106
                    If CalcPrivilegios(quienesf, 24) Then Permitido = True ' Impuestos
                Case 13
                    If CalcPrivilegios(quienesf, 25) Then Permitido = True ' notas fact cre deb
                Case 119
                    If CalcPrivilegios(quienesf, 26) Then Permitido = True ' minuta pagos por terceros caja chica

                Case Else
                    Permitido = False
            End Select
        ElseIf Quienes = 20 Then 'INFO      acceso Natural
            Permitido = False
            ' Role 20 uses a fixed list and ignores the flag string.
            Select Case ubica
                Case 1, 2, 3, 4, 6, 26, 27, 28, 38, 45, 49, 50, 51, 54, 57, 60, 64, 69, 71, 76, 77, 82, 85, 86
                    Permitido = True
                Case Else
                    Permitido = False
            End Select
        ElseIf Quienes = 19 Then 'operador  ' Menu minimo x pruebas chicas
            Permitido = False

            ' Role 19 has its own position numbering, so changing a position here changes the
            ' meaning of every stored flag string for this role; unlisted codes are refused.
            Select Case ubica
                Case 78
                    If CalcPrivilegios(quienesf, 0) Then Permitido = True ' Plan
                Case 22
                    If CalcPrivilegios(quienesf, 1) Then Permitido = True ' cuetring   
                Case 20
                    If CalcPrivilegios(quienesf, 2) Then Permitido = True ' Salidas
                Case 5
                    If CalcPrivilegios(quienesf, 3) Then Permitido = True ' pagos
                Case 75
                    If CalcPrivilegios(quienesf, 4) Then Permitido = True ' prestamos y abono a creedor
                Case 7
                    If CalcPrivilegios(quienesf, 5) Then Permitido = True ' Egresos
                Case 62
                    If CalcPrivilegios(quienesf, 6) Then Permitido = True ' Cambio de Pagos'  
                Case 31
                    If CalcPrivilegios(quienesf, 8) Then Permitido = True ' Control caja        
                Case 103
                    If CalcPrivilegios(quienesf, 9) Then Permitido = True ' Comisiones
                Case 111
                    If CalcPrivilegios(quienesf, 10) Then Permitido = True ' Etiquetas
                Case 17
                    If CalcPrivilegios(quienesf, 11) Then Permitido = True ' Cuentas por cobrar
                Case 1000
                    If CalcPrivilegios(quienesf, 12) Then Permitido = True '  TodoS
                Case 24
                    If CalcPrivilegios(quienesf, 13) Then Permitido = True ' movimientos
                Case 37
                    If CalcPrivilegios(quienesf, 14) Then Permitido = True ' cajas chicas
                Case 112
                    If CalcPrivilegios(quienesf, 15) Then Permitido = True ' correspondencia
                Case 113
                    If CalcPrivilegios(quienesf, 16) Then Permitido = True ' correspondencia-R
                Case 118
                    If CalcPrivilegios(quienesf, 17) Then Permitido = True ' Iva-Ret
                Case 28
                    If CalcPrivilegios(quienesf, 18) Then Permitido = True ' Comprobantes
                Case 106
                    If CalcPrivilegios(quienesf, 19) Then Permitido = True '  Imp
                Case 70
                    If CalcPrivilegios(quienesf, 20) Then Permitido = True ' Inventario K-Casual
                Case 13
                    If CalcPrivilegios(quienesf, 21) Then Permitido = True ' notas fact cre deb
                Case 119
                    If CalcPrivilegios(quienesf, 22) Then Permitido = True ' minuta pagos caja chica

                Case Else
                    Permitido = False
            End Select
        Else
            Permitido = False
            ' Any other prefix, role 21 included, uses this last table of positions 0 to 14;
            ' unlisted codes are refused.
            Select Case ubica
                Case 22
                    If CalcPrivilegios(quienesf, 0) Then Permitido = True ' Plan
                Case 78
                    If CalcPrivilegios(quienesf, 1) Then Permitido = True ' plan
                Case 24
                    If CalcPrivilegios(quienesf, 2) Then Permitido = True ' movimientos
                Case 40, 51
                    If CalcPrivilegios(quienesf, 3) Then Permitido = True ' proveedores
                Case 19
                    If CalcPrivilegios(quienesf, 4) Then Permitido = True ' salidas items
                Case 20, 21
                    If CalcPrivilegios(quienesf, 5) Then Permitido = True ' transferencias
                Case 76
                    If CalcPrivilegios(quienesf, 6) Then Permitido = True ' incentivos
                Case 25
                    If CalcPrivilegios(quienesf, 7) Then Permitido = True ' retencion
                Case 41
                    If CalcPrivilegios(quienesf, 8) Then Permitido = True ' choferes
                Case 2, 10
                    If CalcPrivilegios(quienesf, 9) Then Permitido = True ' proveedores
                Case 1000
                    If CalcPrivilegios(quienesf, 10) Then Permitido = True ' regenera cuentas
                Case 111
                    If CalcPrivilegios(quienesf, 11) Then Permitido = True ' etiquetas
                Case 58, 59
                    If CalcPrivilegios(quienesf, 12) Then Permitido = True ' MultiLiquidaciones
                Case 118
                    If CalcPrivilegios(quienesf, 13) Then Permitido = True ' Retenciones IVA
                Case 106
                    If CalcPrivilegios(quienesf, 14) Then Permitido = True ' Impurstos
                Case Else
                    Permitido = False

            End Select
        End If
        Return Permitido
    End Function

End Module

Partial Class Representantes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
     Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Representantes))
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtmomtelefonowork = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtmomdirwork = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtmomlugarwork = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtmomprofesion = New System.Windows.Forms.TextBox()
        Me.cmbMomedoCivil = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtmomNacionality = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblmomsexo = New System.Windows.Forms.Label()
        Me.txtmomreligion = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblmomedad = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtMomdatenac = New System.Windows.Forms.DateTimePicker()
        Me.txtmomotrosdetails = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtmomcargo = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtMomNombre = New System.Windows.Forms.TextBox()
        Me.txtMomemail = New System.Windows.Forms.TextBox()
        Me.txtMomObserva = New System.Windows.Forms.TextBox()
        Me.txtMomCi = New System.Windows.Forms.TextBox()
        Me.txtMomdir = New System.Windows.Forms.TextBox()
        Me.txtMomtel = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.mneliminafila = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnpagarf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarAlumnoF4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirDatosDelAlumnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.LblVinculoalumnos = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbManorLady = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbg1 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.Lblopcione = New System.Windows.Forms.ToolStripLabel()
        Me.Tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblMoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdConsult = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdExport = New System.Windows.Forms.ToolStripButton()
        Me.TLImprimir = New System.Windows.Forms.ToolStripButton()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.RdRango = New System.Windows.Forms.RadioButton()
        Me.Rdde = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lg1 = New System.Windows.Forms.Label()
        Me.lg3 = New System.Windows.Forms.Label()
        Me.lg2 = New System.Windows.Forms.Label()
        Me.lg5 = New System.Windows.Forms.Label()
        Me.lg4 = New System.Windows.Forms.Label()
        Me.lf1 = New System.Windows.Forms.Label()
        Me.lf2 = New System.Windows.Forms.Label()
        Me.lf3 = New System.Windows.Forms.Label()
        Me.lf4 = New System.Windows.Forms.Label()
        Me.lf5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtmSearch = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lblabuscar = New System.Windows.Forms.Label()
        Me.LblMomID = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuevo = New System.Windows.Forms.ToolStripButton()
        Me.btneditar = New System.Windows.Forms.ToolStripButton()
        Me.btneliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage2.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mc1.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage3.SuspendLayout
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage1.SuspendLayout
        Me.TableLayoutPanel3.SuspendLayout
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel3.SuspendLayout
        Me.ToolStrip5.SuspendLayout
        Me.TableLayoutPanel4.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.MenuStrip1.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(65, 392)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(79, 15)
        Me.Label24.TabIndex = 377
        Me.Label24.Text = "Otros detalles"
        '
        'txtmomtelefonowork
        '
        Me.txtmomtelefonowork.Location = New System.Drawing.Point(433, 316)
        Me.txtmomtelefonowork.MaxLength = 50
        Me.txtmomtelefonowork.Name = "txtmomtelefonowork"
        Me.txtmomtelefonowork.ReadOnly = True
        Me.txtmomtelefonowork.Size = New System.Drawing.Size(290, 25)
        Me.txtmomtelefonowork.TabIndex = 366
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(25, 291)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 22)
        Me.Label32.TabIndex = 365
        Me.Label32.Text = "Dirección de oficina"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmomdirwork
        '
        Me.txtmomdirwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtmomdirwork.Location = New System.Drawing.Point(147, 290)
        Me.txtmomdirwork.MaxLength = 150
        Me.txtmomdirwork.Name = "txtmomdirwork"
        Me.txtmomdirwork.ReadOnly = True
        Me.txtmomdirwork.Size = New System.Drawing.Size(614, 25)
        Me.txtmomdirwork.TabIndex = 364
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(379, 269)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(152, 15)
        Me.Label42.TabIndex = 363
        Me.Label42.Text = "Empresa o Lugar de Trabajo"
        '
        'txtmomlugarwork
        '
        Me.txtmomlugarwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomlugarwork.Location = New System.Drawing.Point(539, 264)
        Me.txtmomlugarwork.MaxLength = 100
        Me.txtmomlugarwork.Name = "txtmomlugarwork"
        Me.txtmomlugarwork.ReadOnly = True
        Me.txtmomlugarwork.Size = New System.Drawing.Size(222, 25)
        Me.txtmomlugarwork.TabIndex = 362
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(87, 269)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 15)
        Me.Label45.TabIndex = 361
        Me.Label45.Text = "Profesión"
        '
        'txtmomprofesion
        '
        Me.txtmomprofesion.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomprofesion.Location = New System.Drawing.Point(147, 264)
        Me.txtmomprofesion.MaxLength = 100
        Me.txtmomprofesion.Name = "txtmomprofesion"
        Me.txtmomprofesion.ReadOnly = True
        Me.txtmomprofesion.Size = New System.Drawing.Size(211, 25)
        Me.txtmomprofesion.TabIndex = 360
        '
        'cmbMomedoCivil
        '
        Me.cmbMomedoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMomedoCivil.Enabled = false
        Me.cmbMomedoCivil.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMomedoCivil.FormattingEnabled = true
        Me.cmbMomedoCivil.Location = New System.Drawing.Point(439, 238)
        Me.cmbMomedoCivil.MaxLength = 10
        Me.cmbMomedoCivil.Name = "cmbMomedoCivil"
        Me.cmbMomedoCivil.Size = New System.Drawing.Size(185, 25)
        Me.cmbMomedoCivil.TabIndex = 359
        Me.cmbMomedoCivil.Tag = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(365, 243)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(68, 15)
        Me.Label46.TabIndex = 358
        Me.Label46.Text = "Estado Civil"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(67, 243)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 15)
        Me.Label47.TabIndex = 357
        Me.Label47.Text = "Nacionalidad"
        '
        'txtmomNacionality
        '
        Me.txtmomNacionality.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomNacionality.Location = New System.Drawing.Point(147, 238)
        Me.txtmomNacionality.MaxLength = 70
        Me.txtmomNacionality.Name = "txtmomNacionality"
        Me.txtmomNacionality.ReadOnly = True
        Me.txtmomNacionality.Size = New System.Drawing.Size(211, 25)
        Me.txtmomNacionality.TabIndex = 356
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(71, 173)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(73, 15)
        Me.Label48.TabIndex = 355
        Me.Label48.Text = "Observacion"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(24, 91)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 22)
        Me.Label49.TabIndex = 350
        Me.Label49.Text = "Nombre / Apellido"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(103, 199)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 15)
        Me.Label50.TabIndex = 351
        Me.Label50.Text = "E-Mail"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(26, 37)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(118, 22)
        Me.Label51.TabIndex = 352
        Me.Label51.Text = "Nro. Cédula"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(66, 117)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(78, 22)
        Me.Label52.TabIndex = 354
        Me.Label52.Text = "Teléfonos"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(56, 143)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(88, 22)
        Me.Label53.TabIndex = 353
        Me.Label53.Text = "Dirección"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmomsexo
        '
        Me.lblmomsexo.AutoSize = True
        Me.lblmomsexo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmomsexo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblmomsexo.Location = New System.Drawing.Point(639, 241)
        Me.lblmomsexo.Name = "lblmomsexo"
        Me.lblmomsexo.Size = New System.Drawing.Size(15, 17)
        Me.lblmomsexo.TabIndex = 379
        Me.lblmomsexo.Text = "0"
        Me.lblmomsexo.Visible = false
        '
        'txtmomreligion
        '
        Me.txtmomreligion.Location = New System.Drawing.Point(433, 361)
        Me.txtmomreligion.MaxLength = 120
        Me.txtmomreligion.Name = "txtmomreligion"
        Me.txtmomreligion.ReadOnly = True
        Me.txtmomreligion.Size = New System.Drawing.Size(328, 25)
        Me.txtmomreligion.TabIndex = 376
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(377, 365)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 15)
        Me.Label25.TabIndex = 375
        Me.Label25.Text = "Religión"
        '
        'lblmomedad
        '
        Me.lblmomedad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblmomedad.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmomedad.Location = New System.Drawing.Point(281, 362)
        Me.lblmomedad.Name = "lblmomedad"
        Me.lblmomedad.Size = New System.Drawing.Size(59, 22)
        Me.lblmomedad.TabIndex = 374
        Me.lblmomedad.Text = "00"
        Me.lblmomedad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(241, 365)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 15)
        Me.Label28.TabIndex = 373
        Me.Label28.Text = "Edad"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.Label29.Location = New System.Drawing.Point(24, 361)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 22)
        Me.Label29.TabIndex = 372
        Me.Label29.Text = "Fecha de Nacimiento"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMomdatenac
        '
        Me.txtMomdatenac.Enabled = false
        Me.txtMomdatenac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMomdatenac.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMomdatenac.Location = New System.Drawing.Point(147, 359)
        Me.txtMomdatenac.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.txtMomdatenac.Name = "txtMomdatenac"
        Me.txtMomdatenac.Size = New System.Drawing.Size(88, 25)
        Me.txtMomdatenac.TabIndex = 371
        Me.txtMomdatenac.Value = New Date(2014, 9, 16, 0, 0, 0, 0)
        '
        'txtmomotrosdetails
        '
        Me.txtmomotrosdetails.Location = New System.Drawing.Point(147, 387)
        Me.txtmomotrosdetails.MaxLength = 120
        Me.txtmomotrosdetails.Name = "txtmomotrosdetails"
        Me.txtmomotrosdetails.ReadOnly = True
        Me.txtmomotrosdetails.Size = New System.Drawing.Size(614, 25)
        Me.txtmomotrosdetails.TabIndex = 370
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(48, 321)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 15)
        Me.Label30.TabIndex = 369
        Me.Label30.Text = "Cargo que Ejerce"
        '
        'txtmomcargo
        '
        Me.txtmomcargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomcargo.Location = New System.Drawing.Point(147, 316)
        Me.txtmomcargo.MaxLength = 100
        Me.txtmomcargo.Name = "txtmomcargo"
        Me.txtmomcargo.ReadOnly = True
        Me.txtmomcargo.Size = New System.Drawing.Size(211, 25)
        Me.txtmomcargo.TabIndex = 368
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(364, 317)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 22)
        Me.Label31.TabIndex = 367
        Me.Label31.Text = "Teléfonos"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMomNombre
        '
        Me.txtMomNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomNombre.Location = New System.Drawing.Point(147, 90)
        Me.txtMomNombre.MaxLength = 150
        Me.txtMomNombre.Name = "txtMomNombre"
        Me.txtMomNombre.ReadOnly = True
        Me.txtMomNombre.Size = New System.Drawing.Size(523, 25)
        Me.txtMomNombre.TabIndex = 342
        '
        'txtMomemail
        '
        Me.txtMomemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtMomemail.Location = New System.Drawing.Point(147, 194)
        Me.txtMomemail.MaxLength = 100
        Me.txtMomemail.Name = "txtMomemail"
        Me.txtMomemail.ReadOnly = True
        Me.txtMomemail.Size = New System.Drawing.Size(335, 25)
        Me.txtMomemail.TabIndex = 346
        '
        'txtMomObserva
        '
        Me.txtMomObserva.Location = New System.Drawing.Point(147, 168)
        Me.txtMomObserva.MaxLength = 50
        Me.txtMomObserva.Name = "txtMomObserva"
        Me.txtMomObserva.ReadOnly = True
        Me.txtMomObserva.Size = New System.Drawing.Size(425, 25)
        Me.txtMomObserva.TabIndex = 347
        '
        'txtMomCi
        '
        Me.txtMomCi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomCi.Location = New System.Drawing.Point(147, 35)
        Me.txtMomCi.MaxLength = 22
        Me.txtMomCi.Name = "txtMomCi"
        Me.txtMomCi.ReadOnly = True
        Me.txtMomCi.Size = New System.Drawing.Size(144, 25)
        Me.txtMomCi.TabIndex = 343
        '
        'txtMomdir
        '
        Me.txtMomdir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomdir.Location = New System.Drawing.Point(147, 142)
        Me.txtMomdir.MaxLength = 150
        Me.txtMomdir.Name = "txtMomdir"
        Me.txtMomdir.ReadOnly = True
        Me.txtMomdir.Size = New System.Drawing.Size(614, 25)
        Me.txtMomdir.TabIndex = 345
        '
        'txtMomtel
        '
        Me.txtMomtel.Location = New System.Drawing.Point(147, 116)
        Me.txtMomtel.MaxLength = 120
        Me.txtMomtel.Name = "txtMomtel"
        Me.txtMomtel.ReadOnly = True
        Me.txtMomtel.Size = New System.Drawing.Size(335, 25)
        Me.txtMomtel.TabIndex = 344
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(51, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(159, 17)
        Me.Label20.TabIndex = 308
        Me.Label20.Text = "Datos del Representante"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = true
        Me.TabPage2.Controls.Add(Me.Db1)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(792, 427)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Alumnos vinculados"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = false
        Me.Db1.AllowUserToDeleteRows = false
        Me.Db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.Db1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Db1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.MultiSelect = false
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(786, 421)
        Me.Db1.TabIndex = 10
        '
        'mneliminafila
        '
        Me.mneliminafila.Enabled = false
        Me.mneliminafila.Name = "mneliminafila"
        Me.mneliminafila.Size = New System.Drawing.Size(117, 22)
        Me.mneliminafila.Text = "Eliminar"
        '
        'mnpagarf
        '
        Me.mnpagarf.Name = "mnpagarf"
        Me.mnpagarf.Size = New System.Drawing.Size(117, 22)
        Me.mnpagarf.Text = "Pagar"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnpagarf, Me.mneliminafila})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(118, 48)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(246, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoClienteToolStripMenuItem, Me.EditarClienteToolStripMenuItem, Me.BuscarAlumnoF4ToolStripMenuItem, Me.ToolStripSeparator8, Me.EliminarClienteToolStripMenuItem, Me.ToolStripSeparator6, Me.ImprimirDatosDelAlumnoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'NuevoClienteToolStripMenuItem
        '
        Me.NuevoClienteToolStripMenuItem.Image = My.Resources.Resources.page_white
        Me.NuevoClienteToolStripMenuItem.Name = "NuevoClienteToolStripMenuItem"
        Me.NuevoClienteToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.NuevoClienteToolStripMenuItem.Text = "Nuevo"
        '
        'EditarClienteToolStripMenuItem
        '
        Me.EditarClienteToolStripMenuItem.Name = "EditarClienteToolStripMenuItem"
        Me.EditarClienteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.EditarClienteToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.EditarClienteToolStripMenuItem.Text = "Modificar"
        '
        'BuscarAlumnoF4ToolStripMenuItem
        '
        Me.BuscarAlumnoF4ToolStripMenuItem.Name = "BuscarAlumnoF4ToolStripMenuItem"
        Me.BuscarAlumnoF4ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarAlumnoF4ToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.BuscarAlumnoF4ToolStripMenuItem.Text = "Buscar Representante"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(246, 6)
        '
        'EliminarClienteToolStripMenuItem
        '
        Me.EliminarClienteToolStripMenuItem.Name = "EliminarClienteToolStripMenuItem"
        Me.EliminarClienteToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.EliminarClienteToolStripMenuItem.Text = "Eliminar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(246, 6)
        '
        'ImprimirDatosDelAlumnoToolStripMenuItem
        '
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Name = "ImprimirDatosDelAlumnoToolStripMenuItem"
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Text = "Imprimir datos del Representante"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 42)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 457)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = true
        Me.TabPage3.Controls.Add(Me.LblVinculoalumnos)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.CmbManorLady)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.PictureBox3)
        Me.TabPage3.Controls.Add(Me.lblmomsexo)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.txtmomreligion)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.lblmomedad)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.txtMomdatenac)
        Me.TabPage3.Controls.Add(Me.txtmomotrosdetails)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.txtmomcargo)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.txtmomtelefonowork)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.txtmomdirwork)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtmomlugarwork)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtmomprofesion)
        Me.TabPage3.Controls.Add(Me.cmbMomedoCivil)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.txtmomNacionality)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txtMomNombre)
        Me.TabPage3.Controls.Add(Me.txtMomemail)
        Me.TabPage3.Controls.Add(Me.txtMomObserva)
        Me.TabPage3.Controls.Add(Me.txtMomCi)
        Me.TabPage3.Controls.Add(Me.txtMomdir)
        Me.TabPage3.Controls.Add(Me.txtMomtel)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(792, 427)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Representante"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'LblVinculoalumnos
        '
        Me.LblVinculoalumnos.AutoSize = True
        Me.LblVinculoalumnos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVinculoalumnos.ForeColor = System.Drawing.Color.Maroon
        Me.LblVinculoalumnos.Location = New System.Drawing.Point(503, 43)
        Me.LblVinculoalumnos.Name = "LblVinculoalumnos"
        Me.LblVinculoalumnos.Size = New System.Drawing.Size(15, 17)
        Me.LblVinculoalumnos.TabIndex = 386
        Me.LblVinculoalumnos.Text = "0"
        Me.LblVinculoalumnos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(364, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 17)
        Me.Label2.TabIndex = 385
        Me.Label2.Text = "Alumnos vinculados"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbManorLady
        '
        Me.CmbManorLady.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbManorLady.Enabled = false
        Me.CmbManorLady.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbManorLady.FormattingEnabled = true
        Me.CmbManorLady.Location = New System.Drawing.Point(147, 62)
        Me.CmbManorLady.MaxLength = 10
        Me.CmbManorLady.Name = "CmbManorLady"
        Me.CmbManorLady.Size = New System.Drawing.Size(144, 25)
        Me.CmbManorLady.TabIndex = 384
        Me.CmbManorLady.Tag = "0"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 20)
        Me.Label1.TabIndex = 383
        Me.Label1.Text = "Genero"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.dad
        Me.PictureBox3.Location = New System.Drawing.Point(297, 37)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox3.TabIndex = 380
        Me.PictureBox3.TabStop = false
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(792, 427)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Histórico de Documentos"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.Controls.Add(Me.dbg1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 107!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(786, 421)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'dbg1
        '
        Me.dbg1.AllowUserToAddRows = false
        Me.dbg1.AllowUserToDeleteRows = false
        Me.dbg1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbg1.Location = New System.Drawing.Point(3, 110)
        Me.dbg1.MultiSelect = false
        Me.dbg1.Name = "dbg1"
        Me.dbg1.ReadOnly = True
        Me.dbg1.RowHeadersWidth = 10
        Me.dbg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbg1.Size = New System.Drawing.Size(780, 258)
        Me.dbg1.TabIndex = 39
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip5)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.cmbmoving)
        Me.Panel3.Controls.Add(Me.RdRango)
        Me.Panel3.Controls.Add(Me.Rdde)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(780, 101)
        Me.Panel3.TabIndex = 0
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblopcione, Me.Tlmonsel, Me.LblMoneda, Me.ToolStripSeparator23, Me.CmdConsult, Me.ToolStripSeparator21, Me.ToolStripSeparator4, Me.CmdExport, Me.TLImprimir})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(780, 39)
        Me.ToolStrip5.TabIndex = 38
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'Lblopcione
        '
        Me.Lblopcione.AutoSize = false
        Me.Lblopcione.BackColor = System.Drawing.Color.Transparent
        Me.Lblopcione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lblopcione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Lblopcione.Name = "Lblopcione"
        Me.Lblopcione.Size = New System.Drawing.Size(350, 25)
        Me.Lblopcione.Text = "Consulta de documentos históricos"
        Me.Lblopcione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tlmonsel
        '
        Me.Tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.Tlmonsel.Image = My.Resources.Resources.cash
        Me.Tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlmonsel.Name = "Tlmonsel"
        Me.Tlmonsel.Size = New System.Drawing.Size(45, 36)
        Me.Tlmonsel.ToolTipText = "Ver totales en distinta moneda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Size = New System.Drawing.Size(91, 22)
        Me.tlmonea.Text = "m1"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Size = New System.Drawing.Size(91, 22)
        Me.tlmoneb.Text = "m2"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Size = New System.Drawing.Size(91, 22)
        Me.tlmonec.Text = "m3"
        '
        'LblMoneda
        '
        Me.LblMoneda.AutoSize = false
        Me.LblMoneda.BackColor = System.Drawing.Color.Transparent
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMoneda.ForeColor = System.Drawing.Color.Maroon
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(35, 36)
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 39)
        '
        'CmdConsult
        '
        Me.CmdConsult.ForeColor = System.Drawing.Color.DimGray
        Me.CmdConsult.Image = My.Resources.Resources.accept
        Me.CmdConsult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdConsult.Name = "CmdConsult"
        Me.CmdConsult.Size = New System.Drawing.Size(94, 36)
        Me.CmdConsult.Text = "Consultar"
        Me.CmdConsult.ToolTipText = "Consultar"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'CmdExport
        '
        Me.CmdExport.ForeColor = System.Drawing.Color.LightGray
        Me.CmdExport.Image = My.Resources.Resources.arrow_switch
        Me.CmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdExport.Name = "CmdExport"
        Me.CmdExport.Size = New System.Drawing.Size(36, 36)
        Me.CmdExport.ToolTipText = "Exportar"
        '
        'TLImprimir
        '
        Me.TLImprimir.Image = My.Resources.Resources.printer_empty
        Me.TLImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLImprimir.Name = "TLImprimir"
        Me.TLImprimir.Size = New System.Drawing.Size(36, 36)
        Me.TLImprimir.ToolTipText = "Imprimir"
        '
        'date2
        '
        Me.date2.Enabled = false
        Me.date2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(313, 71)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(96, 22)
        Me.date2.TabIndex = 32
        '
        'date1
        '
        Me.date1.Enabled = false
        Me.date1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(164, 71)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(96, 22)
        Me.date1.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(266, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Hasta"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(113, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 17)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Desde"
        '
        'cmbmoving
        '
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Location = New System.Drawing.Point(116, 42)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(293, 25)
        Me.cmbmoving.TabIndex = 2
        '
        'RdRango
        '
        Me.RdRango.AutoSize = True
        Me.RdRango.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdRango.Location = New System.Drawing.Point(9, 74)
        Me.RdRango.Name = "RdRango"
        Me.RdRango.Size = New System.Drawing.Size(90, 21)
        Me.RdRango.TabIndex = 1
        Me.RdRango.Text = "Por Rango"
        Me.RdRango.UseVisualStyleBackColor = True
        '
        'Rdde
        '
        Me.Rdde.AutoSize = true
        Me.Rdde.Checked = true
        Me.Rdde.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdde.Location = New System.Drawing.Point(9, 45)
        Me.Rdde.Name = "Rdde"
        Me.Rdde.Size = New System.Drawing.Size(47, 21)
        Me.Rdde.TabIndex = 0
        Me.Rdde.TabStop = true
        Me.Rdde.Text = "De "
        Me.Rdde.UseVisualStyleBackColor = true
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel4.Controls.Add(Me.lg1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg3, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg4, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lf1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf4, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf5, 4, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 374)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(780, 44)
        Me.TableLayoutPanel4.TabIndex = 40
        '
        'lg1
        '
        Me.lg1.AutoSize = true
        Me.lg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg1.Location = New System.Drawing.Point(3, 22)
        Me.lg1.Name = "lg1"
        Me.lg1.Size = New System.Drawing.Size(150, 22)
        Me.lg1.TabIndex = 13
        Me.lg1.Text = "0"
        Me.lg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg3
        '
        Me.lg3.AutoSize = true
        Me.lg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg3.Location = New System.Drawing.Point(315, 22)
        Me.lg3.Name = "lg3"
        Me.lg3.Size = New System.Drawing.Size(150, 22)
        Me.lg3.TabIndex = 12
        Me.lg3.Text = "0"
        Me.lg3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg2
        '
        Me.lg2.AutoSize = true
        Me.lg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg2.Location = New System.Drawing.Point(159, 22)
        Me.lg2.Name = "lg2"
        Me.lg2.Size = New System.Drawing.Size(150, 22)
        Me.lg2.TabIndex = 11
        Me.lg2.Text = "0"
        Me.lg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg5
        '
        Me.lg5.AutoSize = true
        Me.lg5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg5.Location = New System.Drawing.Point(627, 22)
        Me.lg5.Name = "lg5"
        Me.lg5.Size = New System.Drawing.Size(150, 22)
        Me.lg5.TabIndex = 10
        Me.lg5.Text = "0"
        Me.lg5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg4
        '
        Me.lg4.AutoSize = true
        Me.lg4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg4.Location = New System.Drawing.Point(471, 22)
        Me.lg4.Name = "lg4"
        Me.lg4.Size = New System.Drawing.Size(150, 22)
        Me.lg4.TabIndex = 9
        Me.lg4.Text = "0"
        Me.lg4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf1
        '
        Me.lf1.AutoSize = true
        Me.lf1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf1.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lf1.Location = New System.Drawing.Point(3, 0)
        Me.lf1.Name = "lf1"
        Me.lf1.Size = New System.Drawing.Size(150, 22)
        Me.lf1.TabIndex = 4
        Me.lf1.Text = "Desde"
        Me.lf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf2
        '
        Me.lf2.AutoSize = true
        Me.lf2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf2.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lf2.Location = New System.Drawing.Point(159, 0)
        Me.lf2.Name = "lf2"
        Me.lf2.Size = New System.Drawing.Size(150, 22)
        Me.lf2.TabIndex = 7
        Me.lf2.Text = "Desde"
        Me.lf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf3
        '
        Me.lf3.AutoSize = true
        Me.lf3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf3.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lf3.Location = New System.Drawing.Point(315, 0)
        Me.lf3.Name = "lf3"
        Me.lf3.Size = New System.Drawing.Size(150, 22)
        Me.lf3.TabIndex = 5
        Me.lf3.Text = "Desde"
        Me.lf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf4
        '
        Me.lf4.AutoSize = true
        Me.lf4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf4.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lf4.Location = New System.Drawing.Point(471, 0)
        Me.lf4.Name = "lf4"
        Me.lf4.Size = New System.Drawing.Size(150, 22)
        Me.lf4.TabIndex = 6
        Me.lf4.Text = "Desde"
        Me.lf4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf5
        '
        Me.lf5.AutoSize = true
        Me.lf5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf5.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lf5.Location = New System.Drawing.Point(627, 0)
        Me.lf5.Name = "lf5"
        Me.lf5.Size = New System.Drawing.Size(150, 22)
        Me.lf5.TabIndex = 8
        Me.lf5.Text = "Desde"
        Me.lf5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtmSearch
        '
        Me.BtmSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtmSearch.Location = New System.Drawing.Point(342, 4)
        Me.BtmSearch.Name = "BtmSearch"
        Me.BtmSearch.Size = New System.Drawing.Size(49, 25)
        Me.BtmSearch.TabIndex = 60
        Me.BtmSearch.Text = "..."
        Me.ToolTip1.SetToolTip(Me.BtmSearch, "Busca los clientes por lista")
        Me.BtmSearch.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.lblabuscar)
        Me.Panel2.Controls.Add(Me.BtmSearch)
        Me.Panel2.Controls.Add(Me.LblMomID)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 33)
        Me.Panel2.TabIndex = 48
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(9, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(174, 25)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "Buscar por Cédula"
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(189, 5)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(147, 25)
        Me.txtsearch.TabIndex = 1
        '
        'lblabuscar
        '
        Me.lblabuscar.AutoSize = true
        Me.lblabuscar.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblabuscar.ForeColor = System.Drawing.Color.White
        Me.lblabuscar.Location = New System.Drawing.Point(493, 3)
        Me.lblabuscar.Name = "lblabuscar"
        Me.lblabuscar.Size = New System.Drawing.Size(165, 25)
        Me.lblabuscar.TabIndex = 61
        Me.lblabuscar.Text = "ID Representante"
        '
        'LblMomID
        '
        Me.LblMomID.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblMomID.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMomID.ForeColor = System.Drawing.Color.Gold
        Me.LblMomID.Location = New System.Drawing.Point(688, 0)
        Me.LblMomID.Name = "LblMomID"
        Me.LblMomID.Size = New System.Drawing.Size(112, 33)
        Me.LblMomID.TabIndex = 43
        Me.LblMomID.Text = "0"
        Me.LblMomID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(806, 24)
        Me.MenuStrip1.TabIndex = 94
        Me.MenuStrip1.Text = "&Archivo"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 298.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(806, 502)
        Me.TableLayoutPanel2.TabIndex = 96
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuevo, Me.btneditar, Me.btneliminar, Me.ToolStripSeparator5, Me.tlcancel, Me.TlSave, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(806, 39)
        Me.ToolStrip1.TabIndex = 95
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuevo
        '
        Me.btnnuevo.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.btnnuevo.Image = My.Resources.Resources.page_white
        Me.btnnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Size = New System.Drawing.Size(78, 36)
        Me.btnnuevo.Text = "Nuevo"
        Me.btnnuevo.ToolTipText = "Nuevo Representante"
        '
        'btneditar
        '
        Me.btneditar.Image = My.Resources.Resources.style_edit
        Me.btneditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btneditar.Name = "btneditar"
        Me.btneditar.Size = New System.Drawing.Size(36, 36)
        Me.btneditar.ToolTipText = "Modificar Representante"
        '
        'btneliminar
        '
        Me.btneliminar.Image = My.Resources.Resources.delete1
        Me.btneliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(36, 36)
        Me.btneliminar.ToolTipText = "Eliminar Representante"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = false
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(94, 36)
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar"
        '
        'TlSave
        '
        Me.TlSave.Enabled = false
        Me.TlSave.Image = My.Resources.Resources.disk
        Me.TlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSave.Name = "TlSave"
        Me.TlSave.Size = New System.Drawing.Size(92, 36)
        Me.TlSave.Text = "Guardar"
        Me.TlSave.ToolTipText = "Almacenar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Enviar Correo"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Imprimir datos de Alumno"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'Representantes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 565)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "Representantes"
        Me.Text = "Representantes"
        Me.TabPage2.ResumeLayout(false)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit
        Me.mc1.ResumeLayout(false)
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage3.PerformLayout
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage1.ResumeLayout(false)
        Me.TableLayoutPanel3.ResumeLayout(false)
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.ToolStrip5.ResumeLayout(false)
        Me.ToolStrip5.PerformLayout
        Me.TableLayoutPanel4.ResumeLayout(false)
        Me.TableLayoutPanel4.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class

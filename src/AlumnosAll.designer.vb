Partial Class AlumnosAll
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlumnosAll))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDadrepresenta = New System.Windows.Forms.Button()
        Me.bt1 = New System.Windows.Forms.Button()
        Me.BTNSEARCH = New System.Windows.Forms.Button()
        Me.btnfoto = New System.Windows.Forms.Button()
        Me.btnMoMRepresenta = New System.Windows.Forms.Button()
        Me.cmdcontrolperiodo = New System.Windows.Forms.Button()
        Me.cmdcontrolcursos = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lblabuscar = New System.Windows.Forms.Label()
        Me.LblIdcl = New System.Windows.Forms.Label()
        Me.lf1 = New System.Windows.Forms.Label()
        Me.lf11 = New System.Windows.Forms.Label()
        Me.lblcomof = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAlurif = New System.Windows.Forms.TextBox()
        Me.txtAluNombre = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDadid = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDademail = New System.Windows.Forms.TextBox()
        Me.txtDadci = New System.Windows.Forms.TextBox()
        Me.txtDadtel = New System.Windows.Forms.TextBox()
        Me.txtDaddir = New System.Windows.Forms.TextBox()
        Me.txtDadobserva = New System.Windows.Forms.TextBox()
        Me.txtDadNombre = New System.Windows.Forms.TextBox()
        Me.txtAlutel = New System.Windows.Forms.TextBox()
        Me.mneliminafila = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnpagarf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarAlumnoF4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuChanegeStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirDatosDelAlumnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListadoDeAlumnosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.TlRepresenta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlincluirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tldisminuirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblSaldoSiTiene = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LblRetirado = New System.Windows.Forms.Label()
        Me.lblidx1 = New System.Windows.Forms.Label()
        Me.lblidx2 = New System.Windows.Forms.Label()
        Me.lblrifrep = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtalumnacionali = New System.Windows.Forms.TextBox()
        Me.cmbalumblod = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cmbsexalum = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtAlumalergic = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblAluEdad = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtalulugarnac = New System.Windows.Forms.TextBox()
        Me.lblrepresenta = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbrepresenta = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAluobserva = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.txtAluemail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAludatenac = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAludir = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblmomsexo = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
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
        Me.lblMomID = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtMomNombre = New System.Windows.Forms.TextBox()
        Me.txtMomemail = New System.Windows.Forms.TextBox()
        Me.txtMomObserva = New System.Windows.Forms.TextBox()
        Me.txtMomCi = New System.Windows.Forms.TextBox()
        Me.txtMomdir = New System.Windows.Forms.TextBox()
        Me.txtMomtel = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbldadsexo = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtDadReligion = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblDadEdad = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtdadDatenac = New System.Windows.Forms.DateTimePicker()
        Me.txtDadOtrosdetails = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtDadCargo = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtDadtelefonowork = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDaddirwork = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtDadlugarWork = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtDadProfesion = New System.Windows.Forms.TextBox()
        Me.cmbdadedoCivil = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtdadnacionality = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.lblafavor1 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.gfact = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbg1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.RdRango = New System.Windows.Forms.RadioButton()
        Me.Rdde = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lg1 = New System.Windows.Forms.Label()
        Me.lg3 = New System.Windows.Forms.Label()
        Me.lg2 = New System.Windows.Forms.Label()
        Me.lg5 = New System.Windows.Forms.Label()
        Me.lg4 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lf2 = New System.Windows.Forms.Label()
        Me.lf3 = New System.Windows.Forms.Label()
        Me.lf4 = New System.Windows.Forms.Label()
        Me.lf5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.mc1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.gfact.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDadrepresenta
        '
        Me.btnDadrepresenta.Enabled = False
        Me.btnDadrepresenta.Location = New System.Drawing.Point(241, 27)
        Me.btnDadrepresenta.Name = "btnDadrepresenta"
        Me.btnDadrepresenta.Size = New System.Drawing.Size(35, 27)
        Me.btnDadrepresenta.TabIndex = 10
        Me.btnDadrepresenta.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDadrepresenta, "Busca un Representante")
        Me.btnDadrepresenta.UseVisualStyleBackColor = True
        '
        'bt1
        '
        Me.bt1.Enabled = False
        Me.bt1.Location = New System.Drawing.Point(19, 135)
        Me.bt1.Name = "bt1"
        Me.bt1.Size = New System.Drawing.Size(36, 30)
        Me.bt1.TabIndex = 20
        Me.bt1.Text = "..."
        Me.ToolTip1.SetToolTip(Me.bt1, "Busca un Representante")
        Me.bt1.UseVisualStyleBackColor = True
        '
        'BTNSEARCH
        '
        Me.BTNSEARCH.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNSEARCH.Location = New System.Drawing.Point(353, 4)
        Me.BTNSEARCH.Name = "BTNSEARCH"
        Me.BTNSEARCH.Size = New System.Drawing.Size(37, 25)
        Me.BTNSEARCH.TabIndex = 60
        Me.BTNSEARCH.Text = "..."
        Me.ToolTip1.SetToolTip(Me.BTNSEARCH, "Busca los clientes por lista")
        Me.BTNSEARCH.UseVisualStyleBackColor = True
        '
        'btnfoto
        '
        Me.btnfoto.Enabled = False
        Me.btnfoto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnfoto.Location = New System.Drawing.Point(640, 132)
        Me.btnfoto.Name = "btnfoto"
        Me.btnfoto.Size = New System.Drawing.Size(102, 25)
        Me.btnfoto.TabIndex = 9
        Me.btnfoto.Text = "Cargar Foto"
        Me.ToolTip1.SetToolTip(Me.btnfoto, "Busca los clientes por lista")
        Me.btnfoto.UseVisualStyleBackColor = True
        '
        'btnMoMRepresenta
        '
        Me.btnMoMRepresenta.Enabled = False
        Me.btnMoMRepresenta.Location = New System.Drawing.Point(244, 27)
        Me.btnMoMRepresenta.Name = "btnMoMRepresenta"
        Me.btnMoMRepresenta.Size = New System.Drawing.Size(35, 27)
        Me.btnMoMRepresenta.TabIndex = 341
        Me.btnMoMRepresenta.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnMoMRepresenta, "Busca un Representante")
        Me.btnMoMRepresenta.UseVisualStyleBackColor = True
        '
        'cmdcontrolperiodo
        '
        Me.cmdcontrolperiodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdcontrolperiodo.Enabled = False
        Me.cmdcontrolperiodo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcontrolperiodo.Image = My.Resources.Resources.periodosin
        Me.cmdcontrolperiodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcontrolperiodo.Location = New System.Drawing.Point(3, 3)
        Me.cmdcontrolperiodo.Name = "cmdcontrolperiodo"
        Me.cmdcontrolperiodo.Size = New System.Drawing.Size(386, 111)
        Me.cmdcontrolperiodo.TabIndex = 21
        Me.cmdcontrolperiodo.Text = "Control de Pago (Periodo Escolar)"
        Me.cmdcontrolperiodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdcontrolperiodo, "Ficha de Pago de Periodo Escolar")
        Me.cmdcontrolperiodo.UseVisualStyleBackColor = True
        '
        'cmdcontrolcursos
        '
        Me.cmdcontrolcursos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdcontrolcursos.Enabled = False
        Me.cmdcontrolcursos.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcontrolcursos.Image = My.Resources.Resources.cursosin
        Me.cmdcontrolcursos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcontrolcursos.Location = New System.Drawing.Point(395, 3)
        Me.cmdcontrolcursos.Name = "cmdcontrolcursos"
        Me.cmdcontrolcursos.Size = New System.Drawing.Size(386, 111)
        Me.cmdcontrolcursos.TabIndex = 22
        Me.cmdcontrolcursos.Text = "Control de Pago (Cursos)"
        Me.cmdcontrolcursos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdcontrolcursos, "Ficha de Pago de Cursos")
        Me.cmdcontrolcursos.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.lblabuscar)
        Me.Panel2.Controls.Add(Me.BTNSEARCH)
        Me.Panel2.Controls.Add(Me.LblIdcl)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 33)
        Me.Panel2.TabIndex = 48
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(9, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(141, 25)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "Buscar Codigo"
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(151, 4)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(196, 25)
        Me.txtsearch.TabIndex = 1
        '
        'lblabuscar
        '
        Me.lblabuscar.AutoSize = True
        Me.lblabuscar.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblabuscar.ForeColor = System.Drawing.Color.White
        Me.lblabuscar.Location = New System.Drawing.Point(479, 5)
        Me.lblabuscar.Name = "lblabuscar"
        Me.lblabuscar.Size = New System.Drawing.Size(180, 25)
        Me.lblabuscar.TabIndex = 61
        Me.lblabuscar.Text = "Código de Alumno"
        '
        'LblIdcl
        '
        Me.LblIdcl.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblIdcl.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIdcl.ForeColor = System.Drawing.Color.Gold
        Me.LblIdcl.Location = New System.Drawing.Point(672, 0)
        Me.LblIdcl.Name = "LblIdcl"
        Me.LblIdcl.Size = New System.Drawing.Size(112, 33)
        Me.LblIdcl.TabIndex = 43
        Me.LblIdcl.Text = "0"
        Me.LblIdcl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf1
        '
        Me.lf1.AutoSize = True
        Me.lf1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lf1.ForeColor = System.Drawing.Color.Red
        Me.lf1.Location = New System.Drawing.Point(61, 142)
        Me.lf1.Name = "lf1"
        Me.lf1.Size = New System.Drawing.Size(55, 17)
        Me.lf1.TabIndex = 87
        Me.lf1.Text = "C.I. - RIF"
        '
        'lf11
        '
        Me.lf11.AutoSize = True
        Me.lf11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lf11.ForeColor = System.Drawing.Color.Red
        Me.lf11.Location = New System.Drawing.Point(146, 142)
        Me.lf11.Name = "lf11"
        Me.lf11.Size = New System.Drawing.Size(127, 17)
        Me.lf11.TabIndex = 86
        Me.lf11.Text = "Representante Legal"
        '
        'lblcomof
        '
        Me.lblcomof.AutoSize = True
        Me.lblcomof.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomof.ForeColor = System.Drawing.Color.Red
        Me.lblcomof.Location = New System.Drawing.Point(22, 22)
        Me.lblcomof.Name = "lblcomof"
        Me.lblcomof.Size = New System.Drawing.Size(96, 17)
        Me.lblcomof.TabIndex = 84
        Me.lblcomof.Text = "Representante"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(19, 42)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(70, 21)
        Me.RadioButton3.TabIndex = 19
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Alumno"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(19, 96)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(146, 21)
        Me.RadioButton2.TabIndex = 18
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Cliente Seleccionado"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(19, 69)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(145, 21)
        Me.RadioButton1.TabIndex = 17
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Representante Legal"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 22)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Nombre / Apellido"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAlurif
        '
        Me.txtAlurif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAlurif.Location = New System.Drawing.Point(132, 54)
        Me.txtAlurif.MaxLength = 20
        Me.txtAlurif.Name = "txtAlurif"
        Me.txtAlurif.ReadOnly = True
        Me.txtAlurif.Size = New System.Drawing.Size(129, 25)
        Me.txtAlurif.TabIndex = 3
        '
        'txtAluNombre
        '
        Me.txtAluNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAluNombre.Location = New System.Drawing.Point(132, 28)
        Me.txtAluNombre.MaxLength = 150
        Me.txtAluNombre.Name = "txtAluNombre"
        Me.txtAluNombre.ReadOnly = True
        Me.txtAluNombre.Size = New System.Drawing.Size(506, 25)
        Me.txtAluNombre.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(42, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 15)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Observaciones"
        '
        'lblDadid
        '
        Me.lblDadid.AutoSize = True
        Me.lblDadid.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDadid.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDadid.Location = New System.Drawing.Point(350, 32)
        Me.lblDadid.Name = "lblDadid"
        Me.lblDadid.Size = New System.Drawing.Size(15, 17)
        Me.lblDadid.TabIndex = 310
        Me.lblDadid.Text = "0"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(282, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 22)
        Me.Label11.TabIndex = 309
        Me.Label11.Text = "ID"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDademail
        '
        Me.txtDademail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDademail.Location = New System.Drawing.Point(132, 159)
        Me.txtDademail.MaxLength = 100
        Me.txtDademail.Name = "txtDademail"
        Me.txtDademail.ReadOnly = True
        Me.txtDademail.Size = New System.Drawing.Size(335, 25)
        Me.txtDademail.TabIndex = 15
        '
        'txtDadci
        '
        Me.txtDadci.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDadci.Location = New System.Drawing.Point(132, 28)
        Me.txtDadci.MaxLength = 22
        Me.txtDadci.Name = "txtDadci"
        Me.txtDadci.ReadOnly = True
        Me.txtDadci.Size = New System.Drawing.Size(108, 25)
        Me.txtDadci.TabIndex = 12
        '
        'txtDadtel
        '
        Me.txtDadtel.Location = New System.Drawing.Point(132, 81)
        Me.txtDadtel.MaxLength = 120
        Me.txtDadtel.Name = "txtDadtel"
        Me.txtDadtel.ReadOnly = True
        Me.txtDadtel.Size = New System.Drawing.Size(335, 25)
        Me.txtDadtel.TabIndex = 13
        '
        'txtDaddir
        '
        Me.txtDaddir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDaddir.Location = New System.Drawing.Point(132, 107)
        Me.txtDaddir.MaxLength = 150
        Me.txtDaddir.Name = "txtDaddir"
        Me.txtDaddir.ReadOnly = True
        Me.txtDaddir.Size = New System.Drawing.Size(614, 25)
        Me.txtDaddir.TabIndex = 14
        '
        'txtDadobserva
        '
        Me.txtDadobserva.Location = New System.Drawing.Point(132, 133)
        Me.txtDadobserva.MaxLength = 50
        Me.txtDadobserva.Name = "txtDadobserva"
        Me.txtDadobserva.ReadOnly = True
        Me.txtDadobserva.Size = New System.Drawing.Size(425, 25)
        Me.txtDadobserva.TabIndex = 16
        '
        'txtDadNombre
        '
        Me.txtDadNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDadNombre.Location = New System.Drawing.Point(132, 54)
        Me.txtDadNombre.MaxLength = 150
        Me.txtDadNombre.Name = "txtDadNombre"
        Me.txtDadNombre.ReadOnly = True
        Me.txtDadNombre.Size = New System.Drawing.Size(523, 25)
        Me.txtDadNombre.TabIndex = 11
        '
        'txtAlutel
        '
        Me.txtAlutel.Location = New System.Drawing.Point(132, 106)
        Me.txtAlutel.MaxLength = 50
        Me.txtAlutel.Name = "txtAlutel"
        Me.txtAlutel.ReadOnly = True
        Me.txtAlutel.Size = New System.Drawing.Size(210, 25)
        Me.txtAlutel.TabIndex = 5
        '
        'mneliminafila
        '
        Me.mneliminafila.Enabled = False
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
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(790, 24)
        Me.MenuStrip1.TabIndex = 40
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoClienteToolStripMenuItem, Me.EditarClienteToolStripMenuItem, Me.BuscarAlumnoF4ToolStripMenuItem, Me.ToolStripSeparator8, Me.MnuChanegeStatus, Me.EliminarClienteToolStripMenuItem, Me.ToolStripSeparator6, Me.ImprimirDatosDelAlumnoToolStripMenuItem, Me.ExportarListadoDeAlumnosToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'NuevoClienteToolStripMenuItem
        '
        Me.NuevoClienteToolStripMenuItem.Image = My.Resources.Resources.page_white
        Me.NuevoClienteToolStripMenuItem.Name = "NuevoClienteToolStripMenuItem"
        Me.NuevoClienteToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.NuevoClienteToolStripMenuItem.Text = "Nuevo"
        '
        'EditarClienteToolStripMenuItem
        '
        Me.EditarClienteToolStripMenuItem.Name = "EditarClienteToolStripMenuItem"
        Me.EditarClienteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.EditarClienteToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.EditarClienteToolStripMenuItem.Text = "Modificar"
        '
        'BuscarAlumnoF4ToolStripMenuItem
        '
        Me.BuscarAlumnoF4ToolStripMenuItem.Name = "BuscarAlumnoF4ToolStripMenuItem"
        Me.BuscarAlumnoF4ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarAlumnoF4ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.BuscarAlumnoF4ToolStripMenuItem.Text = "Buscar Alumno"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(223, 6)
        '
        'MnuChanegeStatus
        '
        Me.MnuChanegeStatus.Name = "MnuChanegeStatus"
        Me.MnuChanegeStatus.Size = New System.Drawing.Size(226, 22)
        Me.MnuChanegeStatus.Text = "Marcar como Retirado"
        '
        'EliminarClienteToolStripMenuItem
        '
        Me.EliminarClienteToolStripMenuItem.Name = "EliminarClienteToolStripMenuItem"
        Me.EliminarClienteToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.EliminarClienteToolStripMenuItem.Text = "Eliminar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(223, 6)
        '
        'ImprimirDatosDelAlumnoToolStripMenuItem
        '
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Name = "ImprimirDatosDelAlumnoToolStripMenuItem"
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ImprimirDatosDelAlumnoToolStripMenuItem.Text = "Imprimir datos del Alumno"
        '
        'ExportarListadoDeAlumnosToolStripMenuItem
        '
        Me.ExportarListadoDeAlumnosToolStripMenuItem.Name = "ExportarListadoDeAlumnosToolStripMenuItem"
        Me.ExportarListadoDeAlumnosToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ExportarListadoDeAlumnosToolStripMenuItem.Text = "Exportar Listado de Alumnos"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuevo, Me.btneditar, Me.btneliminar, Me.ToolStripSeparator5, Me.tlcancel, Me.TlSave, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.TlRepresenta, Me.ToolStripButton6, Me.tlaumentarsaldo, Me.tldisminuyesaldo, Me.LblSaldoSiTiene})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(790, 39)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuevo
        '
        Me.btnnuevo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnnuevo.Image = My.Resources.Resources.page_white
        Me.btnnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Size = New System.Drawing.Size(124, 36)
        Me.btnnuevo.Text = "Nuevo Alumno"
        Me.btnnuevo.ToolTipText = "Nuevo Alumno"
        '
        'btneditar
        '
        Me.btneditar.Image = My.Resources.Resources.style_edit
        Me.btneditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btneditar.Name = "btneditar"
        Me.btneditar.Size = New System.Drawing.Size(36, 36)
        Me.btneditar.ToolTipText = "Modificar Alumno"
        '
        'btneliminar
        '
        Me.btneliminar.Image = My.Resources.Resources.delete1
        Me.btneliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(36, 36)
        Me.btneliminar.ToolTipText = "Eliminar Alumno"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(94, 36)
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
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
        'TlRepresenta
        '
        Me.TlRepresenta.Image = My.Resources.Resources.mon
        Me.TlRepresenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlRepresenta.Name = "TlRepresenta"
        Me.TlRepresenta.Size = New System.Drawing.Size(36, 36)
        Me.TlRepresenta.ToolTipText = "Crear o Modificar Representantes"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.help_here
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlincluirSaldoEnmoneda, Me.tlincluirSaldoEnmoneda1})
        Me.tlaumentarsaldo.Image = My.Resources.Resources.coins_add
        Me.tlaumentarsaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Size = New System.Drawing.Size(45, 36)
        Me.tlaumentarsaldo.ToolTipText = "Agregar o Aumentar Saldo a Favor"
        '
        'tlincluirSaldoEnmoneda
        '
        Me.tlincluirSaldoEnmoneda.Name = "tlincluirSaldoEnmoneda"
        Me.tlincluirSaldoEnmoneda.Size = New System.Drawing.Size(90, 22)
        Me.tlincluirSaldoEnmoneda.Text = "aa"
        '
        'tlincluirSaldoEnmoneda1
        '
        Me.tlincluirSaldoEnmoneda1.Name = "tlincluirSaldoEnmoneda1"
        Me.tlincluirSaldoEnmoneda1.Size = New System.Drawing.Size(90, 22)
        Me.tlincluirSaldoEnmoneda1.Text = "aa"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tldisminuirSaldoEnmoneda, Me.tldisminuirSaldoEnmoneda1})
        Me.tldisminuyesaldo.Image = My.Resources.Resources.coins_delete
        Me.tldisminuyesaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        Me.tldisminuyesaldo.Size = New System.Drawing.Size(45, 36)
        Me.tldisminuyesaldo.ToolTipText = "Devolucion de Saldo a Favor"
        '
        'tldisminuirSaldoEnmoneda
        '
        Me.tldisminuirSaldoEnmoneda.Name = "tldisminuirSaldoEnmoneda"
        Me.tldisminuirSaldoEnmoneda.Size = New System.Drawing.Size(90, 22)
        Me.tldisminuirSaldoEnmoneda.Text = "aa"
        '
        'tldisminuirSaldoEnmoneda1
        '
        Me.tldisminuirSaldoEnmoneda1.Name = "tldisminuirSaldoEnmoneda1"
        Me.tldisminuirSaldoEnmoneda1.Size = New System.Drawing.Size(90, 22)
        Me.tldisminuirSaldoEnmoneda1.Text = "aa"
        '
        'LblSaldoSiTiene
        '
        Me.LblSaldoSiTiene.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblSaldoSiTiene.Name = "LblSaldoSiTiene"
        Me.LblSaldoSiTiene.Size = New System.Drawing.Size(96, 36)
        Me.LblSaldoSiTiene.Text = "Sin Saldo a Favor"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 298.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(790, 478)
        Me.TableLayoutPanel2.TabIndex = 93
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 42)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 292)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.LblRetirado)
        Me.TabPage1.Controls.Add(Me.lblidx1)
        Me.TabPage1.Controls.Add(Me.lblidx2)
        Me.TabPage1.Controls.Add(Me.lblrifrep)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.txtalumnacionali)
        Me.TabPage1.Controls.Add(Me.cmbalumblod)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.cmbsexalum)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.txtAlumalergic)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.lblAluEdad)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.txtalulugarnac)
        Me.TabPage1.Controls.Add(Me.lblrepresenta)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.cmbrepresenta)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtAlutel)
        Me.TabPage1.Controls.Add(Me.txtAluobserva)
        Me.TabPage1.Controls.Add(Me.txtAluNombre)
        Me.TabPage1.Controls.Add(Me.txtAlurif)
        Me.TabPage1.Controls.Add(Me.btnfoto)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.pbpicture)
        Me.TabPage1.Controls.Add(Me.txtAluemail)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtAludatenac)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtAludir)
        Me.TabPage1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 262)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Alumno"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LblRetirado
        '
        Me.LblRetirado.BackColor = System.Drawing.Color.OrangeRed
        Me.LblRetirado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblRetirado.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblRetirado.ForeColor = System.Drawing.Color.Yellow
        Me.LblRetirado.Location = New System.Drawing.Point(79, 65)
        Me.LblRetirado.Name = "LblRetirado"
        Me.LblRetirado.Size = New System.Drawing.Size(556, 37)
        Me.LblRetirado.TabIndex = 303
        Me.LblRetirado.Text = "Alumno Retirado"
        Me.LblRetirado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblRetirado.Visible = False
        '
        'lblidx1
        '
        Me.lblidx1.AutoSize = True
        Me.lblidx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidx1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidx1.Location = New System.Drawing.Point(327, 190)
        Me.lblidx1.Name = "lblidx1"
        Me.lblidx1.Size = New System.Drawing.Size(15, 17)
        Me.lblidx1.TabIndex = 362
        Me.lblidx1.Text = "0"
        Me.lblidx1.Visible = False
        '
        'lblidx2
        '
        Me.lblidx2.AutoSize = True
        Me.lblidx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidx2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidx2.Location = New System.Drawing.Point(348, 190)
        Me.lblidx2.Name = "lblidx2"
        Me.lblidx2.Size = New System.Drawing.Size(15, 17)
        Me.lblidx2.TabIndex = 361
        Me.lblidx2.Text = "0"
        Me.lblidx2.Visible = False
        '
        'lblrifrep
        '
        Me.lblrifrep.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblrifrep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrifrep.Location = New System.Drawing.Point(590, 215)
        Me.lblrifrep.Name = "lblrifrep"
        Me.lblrifrep.Size = New System.Drawing.Size(141, 22)
        Me.lblrifrep.TabIndex = 360
        Me.lblrifrep.Text = "Nombre"
        Me.lblrifrep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(51, 319)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(77, 15)
        Me.Label60.TabIndex = 359
        Me.Label60.Text = "Nacionalidad"
        '
        'txtalumnacionali
        '
        Me.txtalumnacionali.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtalumnacionali.Location = New System.Drawing.Point(132, 314)
        Me.txtalumnacionali.MaxLength = 70
        Me.txtalumnacionali.Name = "txtalumnacionali"
        Me.txtalumnacionali.ReadOnly = True
        Me.txtalumnacionali.Size = New System.Drawing.Size(211, 25)
        Me.txtalumnacionali.TabIndex = 358
        '
        'cmbalumblod
        '
        Me.cmbalumblod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbalumblod.Enabled = False
        Me.cmbalumblod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbalumblod.FormattingEnabled = True
        Me.cmbalumblod.Location = New System.Drawing.Point(404, 262)
        Me.cmbalumblod.MaxLength = 10
        Me.cmbalumblod.Name = "cmbalumblod"
        Me.cmbalumblod.Size = New System.Drawing.Size(99, 25)
        Me.cmbalumblod.TabIndex = 13
        Me.cmbalumblod.Tag = "0"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(312, 267)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(85, 15)
        Me.Label59.TabIndex = 346
        Me.Label59.Text = "Tipo de Sangre"
        '
        'cmbsexalum
        '
        Me.cmbsexalum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsexalum.Enabled = False
        Me.cmbsexalum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsexalum.FormattingEnabled = True
        Me.cmbsexalum.Location = New System.Drawing.Point(548, 262)
        Me.cmbsexalum.MaxLength = 10
        Me.cmbsexalum.Name = "cmbsexalum"
        Me.cmbsexalum.Size = New System.Drawing.Size(90, 25)
        Me.cmbsexalum.TabIndex = 11
        Me.cmbsexalum.Tag = "0"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Maroon
        Me.Label58.Location = New System.Drawing.Point(10, 242)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(79, 17)
        Me.Label58.TabIndex = 344
        Me.Label58.Text = "Datos Extra"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(66, 267)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(62, 15)
        Me.Label57.TabIndex = 343
        Me.Label57.Text = "Alergico A"
        '
        'txtAlumalergic
        '
        Me.txtAlumalergic.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtAlumalergic.Location = New System.Drawing.Point(132, 262)
        Me.txtAlumalergic.MaxLength = 50
        Me.txtAlumalergic.Name = "txtAlumalergic"
        Me.txtAlumalergic.ReadOnly = True
        Me.txtAlumalergic.Size = New System.Drawing.Size(174, 25)
        Me.txtAlumalergic.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(511, 267)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 15)
        Me.Label21.TabIndex = 341
        Me.Label21.Text = "Sexo"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.alumnos
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox1.TabIndex = 339
        Me.PictureBox1.TabStop = False
        '
        'lblAluEdad
        '
        Me.lblAluEdad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblAluEdad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAluEdad.Location = New System.Drawing.Point(579, 134)
        Me.lblAluEdad.Name = "lblAluEdad"
        Me.lblAluEdad.Size = New System.Drawing.Size(59, 22)
        Me.lblAluEdad.TabIndex = 338
        Me.lblAluEdad.Text = "00"
        Me.lblAluEdad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(539, 138)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(33, 15)
        Me.Label56.TabIndex = 337
        Me.Label56.Text = "Edad"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(312, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 15)
        Me.Label2.TabIndex = 321
        Me.Label2.Text = "Fecha de Nacimiento"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 138)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 15)
        Me.Label27.TabIndex = 320
        Me.Label27.Text = "Lugar de Nacimiento"
        '
        'txtalulugarnac
        '
        Me.txtalulugarnac.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtalulugarnac.Location = New System.Drawing.Point(132, 132)
        Me.txtalulugarnac.MaxLength = 100
        Me.txtalulugarnac.Name = "txtalulugarnac"
        Me.txtalulugarnac.ReadOnly = True
        Me.txtalulugarnac.Size = New System.Drawing.Size(174, 25)
        Me.txtalulugarnac.TabIndex = 7
        '
        'lblrepresenta
        '
        Me.lblrepresenta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblrepresenta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrepresenta.Location = New System.Drawing.Point(132, 215)
        Me.lblrepresenta.Name = "lblrepresenta"
        Me.lblrepresenta.Size = New System.Drawing.Size(452, 22)
        Me.lblrepresenta.TabIndex = 311
        Me.lblrepresenta.Text = "Nombre"
        Me.lblrepresenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(40, 215)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 22)
        Me.Label17.TabIndex = 310
        Me.Label17.Text = "Nombre"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrepresenta
        '
        Me.cmbrepresenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrepresenta.Enabled = False
        Me.cmbrepresenta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrepresenta.FormattingEnabled = True
        Me.cmbrepresenta.Location = New System.Drawing.Point(132, 187)
        Me.cmbrepresenta.MaxLength = 10
        Me.cmbrepresenta.Name = "cmbrepresenta"
        Me.cmbrepresenta.Size = New System.Drawing.Size(164, 25)
        Me.cmbrepresenta.TabIndex = 10
        Me.cmbrepresenta.Tag = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(28, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 15)
        Me.Label16.TabIndex = 308
        Me.Label16.Text = "Representado por"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(7, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(159, 17)
        Me.Label15.TabIndex = 307
        Me.Label15.Text = "Datos del Representante"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(41, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 17)
        Me.Label12.TabIndex = 306
        Me.Label12.Text = "Datos del Alumno"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAluobserva
        '
        Me.txtAluobserva.Location = New System.Drawing.Point(132, 288)
        Me.txtAluobserva.MaxLength = 150
        Me.txtAluobserva.Name = "txtAluobserva"
        Me.txtAluobserva.ReadOnly = True
        Me.txtAluobserva.Size = New System.Drawing.Size(506, 25)
        Me.txtAluobserva.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 22)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "C.I. o Cédula Escolar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(348, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 17)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "E-mail"
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbpicture.Location = New System.Drawing.Point(641, 28)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(99, 103)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 294
        Me.pbpicture.TabStop = False
        '
        'txtAluemail
        '
        Me.txtAluemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtAluemail.Location = New System.Drawing.Point(395, 106)
        Me.txtAluemail.MaxLength = 100
        Me.txtAluemail.Name = "txtAluemail"
        Me.txtAluemail.ReadOnly = True
        Me.txtAluemail.Size = New System.Drawing.Size(243, 25)
        Me.txtAluemail.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(50, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 22)
        Me.Label4.TabIndex = 299
        Me.Label4.Text = "Teléfonos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAludatenac
        '
        Me.txtAludatenac.Enabled = False
        Me.txtAludatenac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtAludatenac.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtAludatenac.Location = New System.Drawing.Point(443, 133)
        Me.txtAludatenac.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.txtAludatenac.Name = "txtAludatenac"
        Me.txtAludatenac.Size = New System.Drawing.Size(88, 25)
        Me.txtAludatenac.TabIndex = 8
        Me.txtAludatenac.Value = New Date(2014, 9, 16, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 22)
        Me.Label3.TabIndex = 298
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAludir
        '
        Me.txtAludir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAludir.Location = New System.Drawing.Point(132, 80)
        Me.txtAludir.MaxLength = 150
        Me.txtAludir.Name = "txtAludir"
        Me.txtAludir.ReadOnly = True
        Me.txtAludir.Size = New System.Drawing.Size(506, 25)
        Me.txtAludir.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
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
        Me.TabPage3.Controls.Add(Me.lblMomID)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.txtMomNombre)
        Me.TabPage3.Controls.Add(Me.txtMomemail)
        Me.TabPage3.Controls.Add(Me.btnMoMRepresenta)
        Me.TabPage3.Controls.Add(Me.txtMomObserva)
        Me.TabPage3.Controls.Add(Me.txtMomCi)
        Me.TabPage3.Controls.Add(Me.txtMomdir)
        Me.TabPage3.Controls.Add(Me.txtMomtel)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 262)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Madre"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.mon
        Me.PictureBox3.Location = New System.Drawing.Point(3, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox3.TabIndex = 380
        Me.PictureBox3.TabStop = False
        '
        'lblmomsexo
        '
        Me.lblmomsexo.AutoSize = True
        Me.lblmomsexo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmomsexo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblmomsexo.Location = New System.Drawing.Point(627, 205)
        Me.lblmomsexo.Name = "lblmomsexo"
        Me.lblmomsexo.Size = New System.Drawing.Size(15, 17)
        Me.lblmomsexo.TabIndex = 379
        Me.lblmomsexo.Text = "0"
        Me.lblmomsexo.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(53, 356)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(79, 15)
        Me.Label24.TabIndex = 377
        Me.Label24.Text = "Otros detalles"
        '
        'txtmomreligion
        '
        Me.txtmomreligion.Location = New System.Drawing.Point(421, 325)
        Me.txtmomreligion.MaxLength = 120
        Me.txtmomreligion.Name = "txtmomreligion"
        Me.txtmomreligion.ReadOnly = True
        Me.txtmomreligion.Size = New System.Drawing.Size(328, 25)
        Me.txtmomreligion.TabIndex = 376
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(365, 329)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 15)
        Me.Label25.TabIndex = 375
        Me.Label25.Text = "Religión"
        '
        'lblmomedad
        '
        Me.lblmomedad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblmomedad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmomedad.Location = New System.Drawing.Point(269, 326)
        Me.lblmomedad.Name = "lblmomedad"
        Me.lblmomedad.Size = New System.Drawing.Size(59, 22)
        Me.lblmomedad.TabIndex = 374
        Me.lblmomedad.Text = "00"
        Me.lblmomedad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(229, 329)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 15)
        Me.Label28.TabIndex = 373
        Me.Label28.Text = "Edad"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label29.Location = New System.Drawing.Point(12, 325)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 22)
        Me.Label29.TabIndex = 372
        Me.Label29.Text = "Fecha de Nacimiento"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMomdatenac
        '
        Me.txtMomdatenac.Enabled = False
        Me.txtMomdatenac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMomdatenac.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMomdatenac.Location = New System.Drawing.Point(135, 323)
        Me.txtMomdatenac.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.txtMomdatenac.Name = "txtMomdatenac"
        Me.txtMomdatenac.Size = New System.Drawing.Size(88, 25)
        Me.txtMomdatenac.TabIndex = 371
        Me.txtMomdatenac.Value = New Date(2014, 9, 16, 0, 0, 0, 0)
        '
        'txtmomotrosdetails
        '
        Me.txtmomotrosdetails.Location = New System.Drawing.Point(135, 351)
        Me.txtmomotrosdetails.MaxLength = 120
        Me.txtmomotrosdetails.Name = "txtmomotrosdetails"
        Me.txtmomotrosdetails.ReadOnly = True
        Me.txtmomotrosdetails.Size = New System.Drawing.Size(614, 25)
        Me.txtmomotrosdetails.TabIndex = 370
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(36, 285)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 15)
        Me.Label30.TabIndex = 369
        Me.Label30.Text = "Cargo que Ejerce"
        '
        'txtmomcargo
        '
        Me.txtmomcargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomcargo.Location = New System.Drawing.Point(135, 280)
        Me.txtmomcargo.MaxLength = 100
        Me.txtmomcargo.Name = "txtmomcargo"
        Me.txtmomcargo.ReadOnly = True
        Me.txtmomcargo.Size = New System.Drawing.Size(211, 25)
        Me.txtmomcargo.TabIndex = 368
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(352, 281)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 22)
        Me.Label31.TabIndex = 367
        Me.Label31.Text = "Teléfonos"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmomtelefonowork
        '
        Me.txtmomtelefonowork.Location = New System.Drawing.Point(421, 280)
        Me.txtmomtelefonowork.MaxLength = 50
        Me.txtmomtelefonowork.Name = "txtmomtelefonowork"
        Me.txtmomtelefonowork.ReadOnly = True
        Me.txtmomtelefonowork.Size = New System.Drawing.Size(290, 25)
        Me.txtmomtelefonowork.TabIndex = 366
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(13, 255)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 22)
        Me.Label32.TabIndex = 365
        Me.Label32.Text = "Dirección de oficina"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmomdirwork
        '
        Me.txtmomdirwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtmomdirwork.Location = New System.Drawing.Point(135, 254)
        Me.txtmomdirwork.MaxLength = 150
        Me.txtmomdirwork.Name = "txtmomdirwork"
        Me.txtmomdirwork.ReadOnly = True
        Me.txtmomdirwork.Size = New System.Drawing.Size(614, 25)
        Me.txtmomdirwork.TabIndex = 364
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(367, 233)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(152, 15)
        Me.Label42.TabIndex = 363
        Me.Label42.Text = "Empresa o Lugar de Trabajo"
        '
        'txtmomlugarwork
        '
        Me.txtmomlugarwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomlugarwork.Location = New System.Drawing.Point(527, 228)
        Me.txtmomlugarwork.MaxLength = 100
        Me.txtmomlugarwork.Name = "txtmomlugarwork"
        Me.txtmomlugarwork.ReadOnly = True
        Me.txtmomlugarwork.Size = New System.Drawing.Size(222, 25)
        Me.txtmomlugarwork.TabIndex = 362
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(75, 233)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 15)
        Me.Label45.TabIndex = 361
        Me.Label45.Text = "Profesión"
        '
        'txtmomprofesion
        '
        Me.txtmomprofesion.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomprofesion.Location = New System.Drawing.Point(135, 228)
        Me.txtmomprofesion.MaxLength = 100
        Me.txtmomprofesion.Name = "txtmomprofesion"
        Me.txtmomprofesion.ReadOnly = True
        Me.txtmomprofesion.Size = New System.Drawing.Size(211, 25)
        Me.txtmomprofesion.TabIndex = 360
        '
        'cmbMomedoCivil
        '
        Me.cmbMomedoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMomedoCivil.Enabled = False
        Me.cmbMomedoCivil.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMomedoCivil.FormattingEnabled = True
        Me.cmbMomedoCivil.Location = New System.Drawing.Point(427, 202)
        Me.cmbMomedoCivil.MaxLength = 10
        Me.cmbMomedoCivil.Name = "cmbMomedoCivil"
        Me.cmbMomedoCivil.Size = New System.Drawing.Size(185, 25)
        Me.cmbMomedoCivil.TabIndex = 359
        Me.cmbMomedoCivil.Tag = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(353, 207)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(68, 15)
        Me.Label46.TabIndex = 358
        Me.Label46.Text = "Estado Civil"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(55, 207)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 15)
        Me.Label47.TabIndex = 357
        Me.Label47.Text = "Nacionalidad"
        '
        'txtmomNacionality
        '
        Me.txtmomNacionality.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtmomNacionality.Location = New System.Drawing.Point(135, 202)
        Me.txtmomNacionality.MaxLength = 70
        Me.txtmomNacionality.Name = "txtmomNacionality"
        Me.txtmomNacionality.ReadOnly = True
        Me.txtmomNacionality.Size = New System.Drawing.Size(211, 25)
        Me.txtmomNacionality.TabIndex = 356
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(59, 137)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(73, 15)
        Me.Label48.TabIndex = 355
        Me.Label48.Text = "Observacion"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(12, 55)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 22)
        Me.Label49.TabIndex = 350
        Me.Label49.Text = "Nombre / Apellido"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(91, 163)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 15)
        Me.Label50.TabIndex = 351
        Me.Label50.Text = "E-Mail"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(14, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(118, 22)
        Me.Label51.TabIndex = 352
        Me.Label51.Text = "Nro. Cédula"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(54, 81)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(78, 22)
        Me.Label52.TabIndex = 354
        Me.Label52.Text = "Teléfonos"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(44, 107)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(88, 22)
        Me.Label53.TabIndex = 353
        Me.Label53.Text = "Dirección"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMomID
        '
        Me.lblMomID.AutoSize = True
        Me.lblMomID.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMomID.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblMomID.Location = New System.Drawing.Point(353, 32)
        Me.lblMomID.Name = "lblMomID"
        Me.lblMomID.Size = New System.Drawing.Size(15, 17)
        Me.lblMomID.TabIndex = 349
        Me.lblMomID.Text = "0"
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(285, 29)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(62, 22)
        Me.Label54.TabIndex = 348
        Me.Label54.Text = "ID"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMomNombre
        '
        Me.txtMomNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomNombre.Location = New System.Drawing.Point(135, 54)
        Me.txtMomNombre.MaxLength = 150
        Me.txtMomNombre.Name = "txtMomNombre"
        Me.txtMomNombre.ReadOnly = True
        Me.txtMomNombre.Size = New System.Drawing.Size(523, 25)
        Me.txtMomNombre.TabIndex = 342
        '
        'txtMomemail
        '
        Me.txtMomemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtMomemail.Location = New System.Drawing.Point(135, 158)
        Me.txtMomemail.MaxLength = 100
        Me.txtMomemail.Name = "txtMomemail"
        Me.txtMomemail.ReadOnly = True
        Me.txtMomemail.Size = New System.Drawing.Size(335, 25)
        Me.txtMomemail.TabIndex = 346
        '
        'txtMomObserva
        '
        Me.txtMomObserva.Location = New System.Drawing.Point(135, 132)
        Me.txtMomObserva.MaxLength = 50
        Me.txtMomObserva.Name = "txtMomObserva"
        Me.txtMomObserva.ReadOnly = True
        Me.txtMomObserva.Size = New System.Drawing.Size(425, 25)
        Me.txtMomObserva.TabIndex = 347
        '
        'txtMomCi
        '
        Me.txtMomCi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomCi.Location = New System.Drawing.Point(135, 28)
        Me.txtMomCi.MaxLength = 22
        Me.txtMomCi.Name = "txtMomCi"
        Me.txtMomCi.ReadOnly = True
        Me.txtMomCi.Size = New System.Drawing.Size(108, 25)
        Me.txtMomCi.TabIndex = 343
        '
        'txtMomdir
        '
        Me.txtMomdir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMomdir.Location = New System.Drawing.Point(135, 106)
        Me.txtMomdir.MaxLength = 150
        Me.txtMomdir.Name = "txtMomdir"
        Me.txtMomdir.ReadOnly = True
        Me.txtMomdir.Size = New System.Drawing.Size(614, 25)
        Me.txtMomdir.TabIndex = 345
        '
        'txtMomtel
        '
        Me.txtMomtel.Location = New System.Drawing.Point(135, 80)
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
        Me.Label20.Location = New System.Drawing.Point(44, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(121, 17)
        Me.Label20.TabIndex = 308
        Me.Label20.Text = "Datos de la Madre"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.lbldadsexo)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.txtDadReligion)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.lblDadEdad)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.txtdadDatenac)
        Me.TabPage2.Controls.Add(Me.txtDadOtrosdetails)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.txtDadCargo)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.txtDadtelefonowork)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.txtDaddirwork)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.txtDadlugarWork)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtDadProfesion)
        Me.TabPage2.Controls.Add(Me.cmbdadedoCivil)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtdadnacionality)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.lblDadid)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtDadNombre)
        Me.TabPage2.Controls.Add(Me.txtDademail)
        Me.TabPage2.Controls.Add(Me.btnDadrepresenta)
        Me.TabPage2.Controls.Add(Me.txtDadobserva)
        Me.TabPage2.Controls.Add(Me.txtDadci)
        Me.TabPage2.Controls.Add(Me.txtDaddir)
        Me.TabPage2.Controls.Add(Me.txtDadtel)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(776, 262)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Padre"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.dad
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox2.TabIndex = 381
        Me.PictureBox2.TabStop = False
        '
        'lbldadsexo
        '
        Me.lbldadsexo.AutoSize = True
        Me.lbldadsexo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldadsexo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbldadsexo.Location = New System.Drawing.Point(624, 206)
        Me.lbldadsexo.Name = "lbldadsexo"
        Me.lbldadsexo.Size = New System.Drawing.Size(15, 17)
        Me.lbldadsexo.TabIndex = 380
        Me.lbldadsexo.Text = "0"
        Me.lbldadsexo.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(50, 357)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(79, 15)
        Me.Label44.TabIndex = 339
        Me.Label44.Text = "Otros detalles"
        '
        'txtDadReligion
        '
        Me.txtDadReligion.Location = New System.Drawing.Point(418, 326)
        Me.txtDadReligion.MaxLength = 120
        Me.txtDadReligion.Name = "txtDadReligion"
        Me.txtDadReligion.ReadOnly = True
        Me.txtDadReligion.Size = New System.Drawing.Size(328, 25)
        Me.txtDadReligion.TabIndex = 338
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(362, 330)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 15)
        Me.Label43.TabIndex = 337
        Me.Label43.Text = "Religión"
        '
        'lblDadEdad
        '
        Me.lblDadEdad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblDadEdad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDadEdad.Location = New System.Drawing.Point(266, 327)
        Me.lblDadEdad.Name = "lblDadEdad"
        Me.lblDadEdad.Size = New System.Drawing.Size(59, 22)
        Me.lblDadEdad.TabIndex = 336
        Me.lblDadEdad.Text = "00"
        Me.lblDadEdad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(226, 330)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(33, 15)
        Me.Label41.TabIndex = 335
        Me.Label41.Text = "Edad"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label40.Location = New System.Drawing.Point(9, 326)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120, 22)
        Me.Label40.TabIndex = 334
        Me.Label40.Text = "Fecha de Nacimiento"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdadDatenac
        '
        Me.txtdadDatenac.Enabled = False
        Me.txtdadDatenac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdadDatenac.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtdadDatenac.Location = New System.Drawing.Point(132, 324)
        Me.txtdadDatenac.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.txtdadDatenac.Name = "txtdadDatenac"
        Me.txtdadDatenac.Size = New System.Drawing.Size(88, 25)
        Me.txtdadDatenac.TabIndex = 333
        Me.txtdadDatenac.Value = New Date(2014, 9, 16, 0, 0, 0, 0)
        '
        'txtDadOtrosdetails
        '
        Me.txtDadOtrosdetails.Location = New System.Drawing.Point(132, 352)
        Me.txtDadOtrosdetails.MaxLength = 120
        Me.txtDadOtrosdetails.Name = "txtDadOtrosdetails"
        Me.txtDadOtrosdetails.ReadOnly = True
        Me.txtDadOtrosdetails.Size = New System.Drawing.Size(614, 25)
        Me.txtDadOtrosdetails.TabIndex = 332
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(33, 286)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Text = "Cargo que Ejerce"
        '
        'txtDadCargo
        '
        Me.txtDadCargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDadCargo.Location = New System.Drawing.Point(132, 281)
        Me.txtDadCargo.MaxLength = 100
        Me.txtDadCargo.Name = "txtDadCargo"
        Me.txtDadCargo.ReadOnly = True
        Me.txtDadCargo.Size = New System.Drawing.Size(211, 25)
        Me.txtDadCargo.TabIndex = 330
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(349, 282)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(69, 22)
        Me.Label39.TabIndex = 329
        Me.Label39.Text = "Teléfonos"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadtelefonowork
        '
        Me.txtDadtelefonowork.Location = New System.Drawing.Point(418, 281)
        Me.txtDadtelefonowork.MaxLength = 50
        Me.txtDadtelefonowork.Name = "txtDadtelefonowork"
        Me.txtDadtelefonowork.ReadOnly = True
        Me.txtDadtelefonowork.Size = New System.Drawing.Size(290, 25)
        Me.txtDadtelefonowork.TabIndex = 328
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(10, 256)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 22)
        Me.Label37.TabIndex = 327
        Me.Label37.Text = "Dirección de oficina"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDaddirwork
        '
        Me.txtDaddirwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDaddirwork.Location = New System.Drawing.Point(132, 255)
        Me.txtDaddirwork.MaxLength = 150
        Me.txtDaddirwork.Name = "txtDaddirwork"
        Me.txtDaddirwork.ReadOnly = True
        Me.txtDaddirwork.Size = New System.Drawing.Size(614, 25)
        Me.txtDaddirwork.TabIndex = 326
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(364, 234)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(152, 15)
        Me.Label36.TabIndex = 325
        Me.Label36.Text = "Empresa o Lugar de Trabajo"
        '
        'txtDadlugarWork
        '
        Me.txtDadlugarWork.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDadlugarWork.Location = New System.Drawing.Point(524, 229)
        Me.txtDadlugarWork.MaxLength = 100
        Me.txtDadlugarWork.Name = "txtDadlugarWork"
        Me.txtDadlugarWork.ReadOnly = True
        Me.txtDadlugarWork.Size = New System.Drawing.Size(222, 25)
        Me.txtDadlugarWork.TabIndex = 324
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(72, 234)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 15)
        Me.Label35.TabIndex = 323
        Me.Label35.Text = "Profesión"
        '
        'txtDadProfesion
        '
        Me.txtDadProfesion.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDadProfesion.Location = New System.Drawing.Point(132, 229)
        Me.txtDadProfesion.MaxLength = 100
        Me.txtDadProfesion.Name = "txtDadProfesion"
        Me.txtDadProfesion.ReadOnly = True
        Me.txtDadProfesion.Size = New System.Drawing.Size(211, 25)
        Me.txtDadProfesion.TabIndex = 322
        '
        'cmbdadedoCivil
        '
        Me.cmbdadedoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdadedoCivil.Enabled = False
        Me.cmbdadedoCivil.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdadedoCivil.FormattingEnabled = True
        Me.cmbdadedoCivil.Location = New System.Drawing.Point(424, 203)
        Me.cmbdadedoCivil.MaxLength = 10
        Me.cmbdadedoCivil.Name = "cmbdadedoCivil"
        Me.cmbdadedoCivil.Size = New System.Drawing.Size(185, 25)
        Me.cmbdadedoCivil.TabIndex = 321
        Me.cmbdadedoCivil.Tag = "0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(350, 208)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(68, 15)
        Me.Label34.TabIndex = 320
        Me.Label34.Text = "Estado Civil"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(52, 208)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 15)
        Me.Label26.TabIndex = 318
        Me.Label26.Text = "Nacionalidad"
        '
        'txtdadnacionality
        '
        Me.txtdadnacionality.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtdadnacionality.Location = New System.Drawing.Point(132, 203)
        Me.txtdadnacionality.MaxLength = 70
        Me.txtdadnacionality.Name = "txtdadnacionality"
        Me.txtdadnacionality.ReadOnly = True
        Me.txtdadnacionality.Size = New System.Drawing.Size(211, 25)
        Me.txtdadnacionality.TabIndex = 317
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(56, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 15)
        Me.Label8.TabIndex = 316
        Me.Label8.Text = "Observacion"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 22)
        Me.Label9.TabIndex = 311
        Me.Label9.Text = "Nombre / Apellido"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(88, 164)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 15)
        Me.Label14.TabIndex = 312
        Me.Label14.Text = "E-Mail"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(118, 22)
        Me.Label22.TabIndex = 313
        Me.Label22.Text = "Nro. Cédula"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(51, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 22)
        Me.Label23.TabIndex = 315
        Me.Label23.Text = "Teléfonos"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(41, 108)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 22)
        Me.Label33.TabIndex = 314
        Me.Label33.Text = "Dirección"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(41, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 17)
        Me.Label19.TabIndex = 307
        Me.Label19.Text = "Datos del Padre"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label62)
        Me.TabPage4.Controls.Add(Me.lblafavor1)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.lblafavor)
        Me.TabPage4.Controls.Add(Me.Label61)
        Me.TabPage4.Controls.Add(Me.gfact)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.PictureBox4)
        Me.TabPage4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(776, 262)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Facturación"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(413, 41)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(120, 22)
        Me.Label62.TabIndex = 342
        Me.Label62.Text = "Saldos acumulados"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblafavor1
        '
        Me.lblafavor1.BackColor = System.Drawing.Color.Gray
        Me.lblafavor1.ForeColor = System.Drawing.Color.White
        Me.lblafavor1.Location = New System.Drawing.Point(596, 91)
        Me.lblafavor1.Name = "lblafavor1"
        Me.lblafavor1.Size = New System.Drawing.Size(157, 25)
        Me.lblafavor1.TabIndex = 346
        Me.lblafavor1.Text = "0"
        Me.lblafavor1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(415, 91)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(175, 25)
        Me.Label63.TabIndex = 345
        Me.Label63.Text = "Saldo a Favorl"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor
        '
        Me.lblafavor.BackColor = System.Drawing.Color.Gray
        Me.lblafavor.ForeColor = System.Drawing.Color.White
        Me.lblafavor.Location = New System.Drawing.Point(596, 63)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Size = New System.Drawing.Size(157, 25)
        Me.lblafavor.TabIndex = 344
        Me.lblafavor.Text = "0"
        Me.lblafavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(415, 63)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(175, 25)
        Me.Label61.TabIndex = 343
        Me.Label61.Text = "Saldo a Favorl"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gfact
        '
        Me.gfact.Controls.Add(Me.lf1)
        Me.gfact.Controls.Add(Me.Label55)
        Me.gfact.Controls.Add(Me.lf11)
        Me.gfact.Controls.Add(Me.lblcomof)
        Me.gfact.Controls.Add(Me.RadioButton3)
        Me.gfact.Controls.Add(Me.RadioButton1)
        Me.gfact.Controls.Add(Me.bt1)
        Me.gfact.Controls.Add(Me.RadioButton2)
        Me.gfact.Enabled = False
        Me.gfact.Location = New System.Drawing.Point(10, 41)
        Me.gfact.Name = "gfact"
        Me.gfact.Size = New System.Drawing.Size(372, 164)
        Me.gfact.TabIndex = 342
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(16, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(120, 22)
        Me.Label55.TabIndex = 341
        Me.Label55.Text = "Facturar siempre A"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(41, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 17)
        Me.Label10.TabIndex = 308
        Me.Label10.Text = "Datos de facturación"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.printer
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox4.TabIndex = 340
        Me.PictureBox4.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(776, 262)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Histórico de Documentos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dbg1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(770, 256)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'dbg1
        '
        Me.dbg1.AllowUserToAddRows = False
        Me.dbg1.AllowUserToDeleteRows = False
        Me.dbg1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbg1.Location = New System.Drawing.Point(3, 110)
        Me.dbg1.MultiSelect = False
        Me.dbg1.Name = "dbg1"
        Me.dbg1.ReadOnly = True
        Me.dbg1.RowHeadersWidth = 10
        Me.dbg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbg1.Size = New System.Drawing.Size(764, 93)
        Me.dbg1.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip5)
        Me.Panel1.Controls.Add(Me.date2)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.cmbmoving)
        Me.Panel1.Controls.Add(Me.RdRango)
        Me.Panel1.Controls.Add(Me.Rdde)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 101)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblopcione, Me.Tlmonsel, Me.LblMoneda, Me.ToolStripSeparator23, Me.CmdConsult, Me.ToolStripSeparator21, Me.ToolStripSeparator4, Me.CmdExport, Me.TLImprimir})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(764, 39)
        Me.ToolStrip5.TabIndex = 38
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'Lblopcione
        '
        Me.Lblopcione.AutoSize = False
        Me.Lblopcione.BackColor = System.Drawing.Color.Transparent
        Me.Lblopcione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lblopcione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.LblMoneda.AutoSize = False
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
        Me.date2.Enabled = False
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
        Me.date1.Enabled = False
        Me.date1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(164, 71)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(96, 22)
        Me.date1.TabIndex = 31
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(266, 74)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 17)
        Me.Label64.TabIndex = 4
        Me.Label64.Text = "Hasta"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(113, 74)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(45, 17)
        Me.Label65.TabIndex = 3
        Me.Label65.Text = "Desde"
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
        Me.Rdde.AutoSize = True
        Me.Rdde.Checked = True
        Me.Rdde.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdde.Location = New System.Drawing.Point(9, 45)
        Me.Rdde.Name = "Rdde"
        Me.Rdde.Size = New System.Drawing.Size(47, 21)
        Me.Rdde.TabIndex = 0
        Me.Rdde.TabStop = True
        Me.Rdde.Text = "De "
        Me.Rdde.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lg1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg3, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg4, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label66, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf4, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf5, 4, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 209)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(764, 44)
        Me.TableLayoutPanel4.TabIndex = 40
        '
        'lg1
        '
        Me.lg1.AutoSize = True
        Me.lg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg1.Location = New System.Drawing.Point(3, 22)
        Me.lg1.Name = "lg1"
        Me.lg1.Size = New System.Drawing.Size(146, 22)
        Me.lg1.TabIndex = 13
        Me.lg1.Text = "0"
        Me.lg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg3
        '
        Me.lg3.AutoSize = True
        Me.lg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg3.Location = New System.Drawing.Point(307, 22)
        Me.lg3.Name = "lg3"
        Me.lg3.Size = New System.Drawing.Size(146, 22)
        Me.lg3.TabIndex = 12
        Me.lg3.Text = "0"
        Me.lg3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg2
        '
        Me.lg2.AutoSize = True
        Me.lg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg2.Location = New System.Drawing.Point(155, 22)
        Me.lg2.Name = "lg2"
        Me.lg2.Size = New System.Drawing.Size(146, 22)
        Me.lg2.TabIndex = 11
        Me.lg2.Text = "0"
        Me.lg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg5
        '
        Me.lg5.AutoSize = True
        Me.lg5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg5.Location = New System.Drawing.Point(611, 22)
        Me.lg5.Name = "lg5"
        Me.lg5.Size = New System.Drawing.Size(150, 22)
        Me.lg5.TabIndex = 10
        Me.lg5.Text = "0"
        Me.lg5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lg4
        '
        Me.lg4.AutoSize = True
        Me.lg4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lg4.Location = New System.Drawing.Point(459, 22)
        Me.lg4.Name = "lg4"
        Me.lg4.Size = New System.Drawing.Size(146, 22)
        Me.lg4.TabIndex = 9
        Me.lg4.Text = "0"
        Me.lg4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label66.Location = New System.Drawing.Point(3, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(146, 22)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Desde"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf2
        '
        Me.lf2.AutoSize = True
        Me.lf2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lf2.Location = New System.Drawing.Point(155, 0)
        Me.lf2.Name = "lf2"
        Me.lf2.Size = New System.Drawing.Size(146, 22)
        Me.lf2.TabIndex = 7
        Me.lf2.Text = "Desde"
        Me.lf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf3
        '
        Me.lf3.AutoSize = True
        Me.lf3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lf3.Location = New System.Drawing.Point(307, 0)
        Me.lf3.Name = "lf3"
        Me.lf3.Size = New System.Drawing.Size(146, 22)
        Me.lf3.TabIndex = 5
        Me.lf3.Text = "Desde"
        Me.lf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf4
        '
        Me.lf4.AutoSize = True
        Me.lf4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lf4.Location = New System.Drawing.Point(459, 0)
        Me.lf4.Name = "lf4"
        Me.lf4.Size = New System.Drawing.Size(146, 22)
        Me.lf4.TabIndex = 6
        Me.lf4.Text = "Desde"
        Me.lf4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf5
        '
        Me.lf5.AutoSize = True
        Me.lf5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lf5.Location = New System.Drawing.Point(611, 0)
        Me.lf5.Name = "lf5"
        Me.lf5.Size = New System.Drawing.Size(150, 22)
        Me.lf5.TabIndex = 8
        Me.lf5.Text = "Desde"
        Me.lf5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 340)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(784, 135)
        Me.Panel3.TabIndex = 50
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdcontrolperiodo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdcontrolcursos, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 18)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 117)
        Me.TableLayoutPanel1.TabIndex = 133
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(784, 18)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = "Plan de Estudio"
        '
        'AlumnosAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 541)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 580)
        Me.Name = "AlumnosAll"
        Me.Text = "Alumnos"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.mc1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.gfact.ResumeLayout(False)
        Me.gfact.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

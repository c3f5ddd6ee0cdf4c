Partial Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    Friend WithEvents mc1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnpagarf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mneliminafila As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbpicture As System.Windows.Forms.PictureBox
    Friend WithEvents panelcuenta As System.Windows.Forms.Panel
    Friend WithEvents lbldif As System.Windows.Forms.Label
    Friend WithEvents btnabonar As System.Windows.Forms.Button
    Friend WithEvents Lbltotf As System.Windows.Forms.Label
    Friend WithEvents cmddel As System.Windows.Forms.Button
    Friend WithEvents cmdAjust As System.Windows.Forms.Button
    Friend WithEvents txtemail As System.Windows.Forms.Label
    Friend WithEvents txttel As System.Windows.Forms.Label
    Friend WithEvents txtdir As System.Windows.Forms.Label
    Friend WithEvents lblafactura As System.Windows.Forms.Label
    Friend WithEvents lblgalumno As System.Windows.Forms.Label
    Friend WithEvents lblrifalumno As System.Windows.Forms.Label
    Friend WithEvents lblnombreaquienfacturo As System.Windows.Forms.Label
    Friend WithEvents lblci As System.Windows.Forms.Label
    Friend WithEvents lblrifaquienfacturo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tleliminar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DesIncribirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MensualidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlexonerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlenviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlimprimit As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ClienteActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AvisoDeCobroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortadaExteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlInternoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlhelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tablay1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tl1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lblidcl As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblrepresentante As System.Windows.Forms.Label
    Friend WithEvents LblPeriodoActual As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents dbpl1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdfacturar As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlReserva As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblIDgrado As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lblgrado As System.Windows.Forms.Label
    Friend WithEvents Lgperiodo As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panhide = New System.Windows.Forms.Panel()
        Me.lblanswer = New System.Windows.Forms.Label()
        Me.tabcon = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LVw1 = New System.Windows.Forms.ListView()
        Me.lblquepaso = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tabctrlpagos = New System.Windows.Forms.TableLayoutPanel()
        Me.tl1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelcuenta = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ci1 = New System.Windows.Forms.PictureBox()
        Me.lbldigo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lgperiodo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lblgrado = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblsecc = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblprofesor = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbldesdef = New System.Windows.Forms.Label()
        Me.lblIDgrado = New System.Windows.Forms.Label()
        Me.lblaula = New System.Windows.Forms.Label()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbldeuda = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblajuste = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblabono = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblreserva = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblsumadeuda = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbldif = New System.Windows.Forms.Label()
        Me.dbpl1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Lbltotf = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdfacturar = New System.Windows.Forms.Button()
        Me.btnabonar = New System.Windows.Forms.Button()
        Me.cmdAjust = New System.Windows.Forms.Button()
        Me.cmddel = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.tablay1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Lblidcl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblgalumno = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblrifalumno = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblrepresentante = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblci = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblnombreaquienfacturo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblrifaquienfacturo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblPeriodoActual = New System.Windows.Forms.Label()
        Me.lblafactura = New System.Windows.Forms.Label()
        Me.LblRetirado = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblpagosel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbldetpago = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tllistado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtsearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlinscribir = New System.Windows.Forms.ToolStripButton()
        Me.TlReserva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tleditar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AumentarDeudaActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedefinirPlanDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GradoDeInscipciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AñoDeInscripciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeudaEnNegativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tleliminar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DesIncribirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MensualidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexonerar = New System.Windows.Forms.ToolStripButton()
        Me.tlenviar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlimprimit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvisoDeCobroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortadaExteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlInternoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlhelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panhide.SuspendLayout()
        Me.tabcon.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabctrlpagos.SuspendLayout()
        Me.tl1.SuspendLayout()
        Me.panelcuenta.SuspendLayout()
        CType(Me.ci1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dbpl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tablay1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panhide
        '
        Me.Panhide.Controls.Add(Me.lblanswer)
        Me.Panhide.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panhide.Visible = False
        Me.Panhide.Location = New System.Drawing.Point(0, 150)
        Me.Panhide.Name = "Panhide"
        Me.Panhide.Size = New System.Drawing.Size(900, 408)
        Me.Panhide.TabIndex = 0
        '
        'lblanswer
        '
        Me.lblanswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblanswer.ForeColor = System.Drawing.Color.DarkRed
        Me.lblanswer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblanswer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblanswer.Name = "lblanswer"
        Me.lblanswer.TabIndex = 1
        Me.lblanswer.Text = ""
        '
        'tabcon
        '
        Me.tabcon.Controls.Add(Me.TabPage1)
        Me.tabcon.Controls.Add(Me.TabPage2)
        Me.tabcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcon.Location = New System.Drawing.Point(0, 150)
        Me.tabcon.Name = "tabcon"
        Me.tabcon.Size = New System.Drawing.Size(900, 408)
        Me.tabcon.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LVw1)
        Me.TabPage1.Controls.Add(Me.lblquepaso)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(892, 382)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Periodos Escolares"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tabctrlpagos)
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(892, 382)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Control de Pago"
        '
        'LVw1
        '
        Me.LVw1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LVw1.View = System.Windows.Forms.View.Details
        Me.LVw1.FullRowSelect = True
        Me.LVw1.GridLines = True
        Me.LVw1.MultiSelect = False
        Me.LVw1.HideSelection = False
        Me.LVw1.UseCompatibleStateImageBehavior = False
        Me.LVw1.Location = New System.Drawing.Point(3, 26)
        Me.LVw1.Name = "LVw1"
        Me.LVw1.Size = New System.Drawing.Size(886, 326)
        Me.LVw1.TabIndex = 5
        '
        'lblquepaso
        '
        Me.lblquepaso.AutoSize = False
        Me.lblquepaso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblquepaso.ForeColor = System.Drawing.Color.Navy
        Me.lblquepaso.Location = New System.Drawing.Point(3, 4)
        Me.lblquepaso.Name = "lblquepaso"
        Me.lblquepaso.Size = New System.Drawing.Size(600, 18)
        Me.lblquepaso.TabIndex = 6
        Me.lblquepaso.Text = ""
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.Location = New System.Drawing.Point(6, 360)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Periodos Registrados:"
        '
        'Label17
        '
        Me.Label17.AutoSize = False
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(130, 358)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 18)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.Location = New System.Drawing.Point(200, 360)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Periodos con Deuda:"
        '
        'Label25
        '
        Me.Label25.AutoSize = False
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.Location = New System.Drawing.Point(320, 358)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 18)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "0"
        '
        'tabctrlpagos
        '
        Me.tabctrlpagos.Controls.Add(Me.tl1, 0, 0)
        Me.tabctrlpagos.Controls.Add(Me.panelcuenta, 1, 0)
        Me.tabctrlpagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlpagos.ColumnCount = 2
        Me.tabctrlpagos.RowCount = 1
        Me.tabctrlpagos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.0!))
        Me.tabctrlpagos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.0!))
        Me.tabctrlpagos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tabctrlpagos.Location = New System.Drawing.Point(0, 0)
        Me.tabctrlpagos.Name = "tabctrlpagos"
        Me.tabctrlpagos.Size = New System.Drawing.Size(892, 382)
        Me.tabctrlpagos.TabIndex = 11
        '
        'tl1
        '
        Me.tl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl1.ColumnCount = 3
        Me.tl1.RowCount = 4
        Me.tl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tl1.Visible = False
        Me.tl1.Location = New System.Drawing.Point(3, 3)
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(386, 376)
        Me.tl1.TabIndex = 12
        '
        'panelcuenta
        '
        Me.panelcuenta.Controls.Add(Me.Label21)
        Me.panelcuenta.Controls.Add(Me.ci1)
        Me.panelcuenta.Controls.Add(Me.lbldigo)
        Me.panelcuenta.Controls.Add(Me.Label9)
        Me.panelcuenta.Controls.Add(Me.Lgperiodo)
        Me.panelcuenta.Controls.Add(Me.Label8)
        Me.panelcuenta.Controls.Add(Me.Lblgrado)
        Me.panelcuenta.Controls.Add(Me.Label26)
        Me.panelcuenta.Controls.Add(Me.lblsecc)
        Me.panelcuenta.Controls.Add(Me.Label30)
        Me.panelcuenta.Controls.Add(Me.lblprofesor)
        Me.panelcuenta.Controls.Add(Me.Label31)
        Me.panelcuenta.Controls.Add(Me.lbldesdef)
        Me.panelcuenta.Controls.Add(Me.lblIDgrado)
        Me.panelcuenta.Controls.Add(Me.lblaula)
        Me.panelcuenta.Controls.Add(Me.lblPedido)
        Me.panelcuenta.Controls.Add(Me.TableLayoutPanel2)
        Me.panelcuenta.Controls.Add(Me.dbpl1)
        Me.panelcuenta.Controls.Add(Me.Label44)
        Me.panelcuenta.Controls.Add(Me.Lbltotf)
        Me.panelcuenta.Controls.Add(Me.Label28)
        Me.panelcuenta.Controls.Add(Me.Label16)
        Me.panelcuenta.Controls.Add(Me.Label23)
        Me.panelcuenta.Controls.Add(Me.Panel1)
        Me.panelcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelcuenta.AutoScroll = True
        Me.panelcuenta.Visible = False
        Me.panelcuenta.Location = New System.Drawing.Point(395, 3)
        Me.panelcuenta.Name = "panelcuenta"
        Me.panelcuenta.Size = New System.Drawing.Size(494, 376)
        Me.panelcuenta.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(500, 20)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Control de Pago del Periodo"
        '
        'ci1
        '
        Me.ci1.Image = My.Resources.inscribe
        Me.ci1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ci1.TabStop = False
        Me.ci1.Tag = "0"
        Me.ci1.Location = New System.Drawing.Point(6, 24)
        Me.ci1.Name = "ci1"
        Me.ci1.Size = New System.Drawing.Size(24, 24)
        Me.ci1.TabIndex = 15
        '
        'lbldigo
        '
        Me.lbldigo.AutoSize = False
        Me.lbldigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldigo.Location = New System.Drawing.Point(34, 28)
        Me.lbldigo.Name = "lbldigo"
        Me.lbldigo.Size = New System.Drawing.Size(200, 18)
        Me.lbldigo.TabIndex = 16
        Me.lbldigo.Text = "Alumno No Inscrito"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(6, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Periodo"
        '
        'Lgperiodo
        '
        Me.Lgperiodo.AutoSize = False
        Me.Lgperiodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lgperiodo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lgperiodo.Location = New System.Drawing.Point(80, 44)
        Me.Lgperiodo.Name = "Lgperiodo"
        Me.Lgperiodo.Size = New System.Drawing.Size(150, 18)
        Me.Lgperiodo.TabIndex = 18
        Me.Lgperiodo.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(6, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Grado"
        '
        'Lblgrado
        '
        Me.Lblgrado.AutoSize = False
        Me.Lblgrado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lblgrado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lblgrado.Location = New System.Drawing.Point(80, 64)
        Me.Lblgrado.Name = "Lblgrado"
        Me.Lblgrado.Size = New System.Drawing.Size(150, 18)
        Me.Lblgrado.TabIndex = 20
        Me.Lblgrado.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Location = New System.Drawing.Point(240, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Sección"
        '
        'lblsecc
        '
        Me.lblsecc.AutoSize = False
        Me.lblsecc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsecc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsecc.Location = New System.Drawing.Point(320, 44)
        Me.lblsecc.Name = "lblsecc"
        Me.lblsecc.Size = New System.Drawing.Size(170, 18)
        Me.lblsecc.TabIndex = 22
        Me.lblsecc.Text = ""
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Location = New System.Drawing.Point(240, 66)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "Profesor"
        '
        'lblprofesor
        '
        Me.lblprofesor.AutoSize = False
        Me.lblprofesor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblprofesor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblprofesor.Location = New System.Drawing.Point(320, 64)
        Me.lblprofesor.Name = "lblprofesor"
        Me.lblprofesor.Size = New System.Drawing.Size(170, 18)
        Me.lblprofesor.TabIndex = 24
        Me.lblprofesor.Text = ""
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Location = New System.Drawing.Point(240, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Inscrito el"
        '
        'lbldesdef
        '
        Me.lbldesdef.AutoSize = False
        Me.lbldesdef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldesdef.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldesdef.Location = New System.Drawing.Point(320, 24)
        Me.lbldesdef.Name = "lbldesdef"
        Me.lbldesdef.Size = New System.Drawing.Size(170, 18)
        Me.lbldesdef.TabIndex = 26
        Me.lbldesdef.Text = ""
        '
        'lblIDgrado
        '
        Me.lblIDgrado.AutoSize = False
        Me.lblIDgrado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIDgrado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblIDgrado.Visible = False
        Me.lblIDgrado.Location = New System.Drawing.Point(440, 86)
        Me.lblIDgrado.Name = "lblIDgrado"
        Me.lblIDgrado.Size = New System.Drawing.Size(20, 18)
        Me.lblIDgrado.TabIndex = 27
        Me.lblIDgrado.Text = "0"
        '
        'lblaula
        '
        Me.lblaula.AutoSize = False
        Me.lblaula.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblaula.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblaula.Visible = False
        Me.lblaula.Location = New System.Drawing.Point(460, 86)
        Me.lblaula.Name = "lblaula"
        Me.lblaula.Size = New System.Drawing.Size(20, 18)
        Me.lblaula.TabIndex = 28
        Me.lblaula.Text = "0"
        '
        'lblPedido
        '
        Me.lblPedido.AutoSize = False
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPedido.Visible = False
        Me.lblPedido.Location = New System.Drawing.Point(420, 86)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(20, 18)
        Me.lblPedido.TabIndex = 29
        Me.lblPedido.Text = "0"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbldeuda, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblpagado, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblajuste, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblabono, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblreserva, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsumadeuda, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lbldif, 1, 6)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 86)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(300, 150)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Deuda Actual"
        '
        'lbldeuda
        '
        Me.lbldeuda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldeuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldeuda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldeuda.Name = "lbldeuda"
        Me.lbldeuda.TabIndex = 32
        Me.lbldeuda.Text = "0"
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 33
        Me.Label29.Text = ""
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Pagado"
        '
        'lblpagado
        '
        Me.lblpagado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.TabIndex = 35
        Me.lblpagado.Text = "0"
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 36
        Me.Label24.Text = ""
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Deuda por Ajuste"
        '
        'lblajuste
        '
        Me.lblajuste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblajuste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblajuste.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblajuste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblajuste.Name = "lblajuste"
        Me.lblajuste.TabIndex = 38
        Me.lblajuste.Text = "0"
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Saldo a Favor"
        '
        'lblabono
        '
        Me.lblabono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblabono.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblabono.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblabono.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblabono.Name = "lblabono"
        Me.lblabono.TabIndex = 40
        Me.lblabono.Text = "0"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Reserva de Inscripción"
        '
        'lblreserva
        '
        Me.lblreserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblreserva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblreserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblreserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblreserva.Name = "lblreserva"
        Me.lblreserva.TabIndex = 42
        Me.lblreserva.Text = "0"
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Total Deuda (Periodo + Ajuste)"
        '
        'lblsumadeuda
        '
        Me.lblsumadeuda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsumadeuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsumadeuda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsumadeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsumadeuda.Name = "lblsumadeuda"
        Me.lblsumadeuda.TabIndex = 44
        Me.lblsumadeuda.Text = "0"
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Diferencia por Ajuste"
        '
        'lbldif
        '
        Me.lbldif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldif.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldif.Name = "lbldif"
        Me.lbldif.TabIndex = 46
        Me.lbldif.Text = "0"
        '
        'dbpl1
        '
        Me.dbpl1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.dbpl1.AllowUserToAddRows = False
        Me.dbpl1.AllowUserToDeleteRows = False
        Me.dbpl1.ReadOnly = True
        Me.dbpl1.RowHeadersVisible = False
        Me.dbpl1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbpl1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dbpl1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbpl1.Location = New System.Drawing.Point(4, 240)
        Me.dbpl1.Name = "dbpl1"
        Me.dbpl1.Size = New System.Drawing.Size(490, 98)
        Me.dbpl1.TabIndex = 47
        '
        'Column6
        '
        Me.Column6.ReadOnly = True
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = "Mes"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Location = New System.Drawing.Point(310, 110)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 48
        Me.Label44.Text = "Total selección a pagar"
        '
        'Lbltotf
        '
        Me.Lbltotf.AutoSize = False
        Me.Lbltotf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbltotf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lbltotf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbltotf.Location = New System.Drawing.Point(310, 130)
        Me.Lbltotf.Name = "Lbltotf"
        Me.Lbltotf.Size = New System.Drawing.Size(130, 18)
        Me.Lbltotf.TabIndex = 49
        Me.Lbltotf.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label28.Location = New System.Drawing.Point(445, 132)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 50
        Me.Label28.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = False
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(310, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 18)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Location = New System.Drawing.Point(445, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 52
        Me.Label23.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdfacturar)
        Me.Panel1.Controls.Add(Me.btnabonar)
        Me.Panel1.Controls.Add(Me.cmdAjust)
        Me.Panel1.Controls.Add(Me.cmddel)
        Me.Panel1.Location = New System.Drawing.Point(4, 342)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 32)
        Me.Panel1.TabIndex = 53
        '
        'cmdfacturar
        '
        Me.cmdfacturar.Enabled = False
        Me.cmdfacturar.UseVisualStyleBackColor = True
        Me.cmdfacturar.Image = My.Resources.printer
        Me.cmdfacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdfacturar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdfacturar.Location = New System.Drawing.Point(30, 2)
        Me.cmdfacturar.Name = "cmdfacturar"
        Me.cmdfacturar.Size = New System.Drawing.Size(140, 28)
        Me.cmdfacturar.TabIndex = 54
        Me.cmdfacturar.Text = "Facturar Selección"
        '
        'btnabonar
        '
        Me.btnabonar.Enabled = False
        Me.btnabonar.UseVisualStyleBackColor = True
        Me.btnabonar.Location = New System.Drawing.Point(174, 2)
        Me.btnabonar.Name = "btnabonar"
        Me.btnabonar.Size = New System.Drawing.Size(90, 28)
        Me.btnabonar.TabIndex = 55
        Me.btnabonar.Text = "Abonar"
        '
        'cmdAjust
        '
        Me.cmdAjust.Enabled = False
        Me.cmdAjust.UseVisualStyleBackColor = True
        Me.cmdAjust.Location = New System.Drawing.Point(268, 2)
        Me.cmdAjust.Name = "cmdAjust"
        Me.cmdAjust.Size = New System.Drawing.Size(110, 28)
        Me.cmdAjust.TabIndex = 56
        Me.cmdAjust.Text = "Facturar Ajuste"
        '
        'cmddel
        '
        Me.cmddel.Enabled = False
        Me.cmddel.UseVisualStyleBackColor = True
        Me.cmddel.Location = New System.Drawing.Point(382, 2)
        Me.cmddel.Name = "cmddel"
        Me.cmddel.Size = New System.Drawing.Size(90, 28)
        Me.cmddel.TabIndex = 57
        Me.cmddel.Text = "Borrar"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.pbpicture)
        Me.Panel3.Controls.Add(Me.tablay1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(900, 125)
        Me.Panel3.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(900, 20)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Datos del Alumno"
        '
        'pbpicture
        '
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpicture.TabStop = False
        Me.pbpicture.Visible = False
        Me.pbpicture.Location = New System.Drawing.Point(4, 23)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(96, 98)
        Me.pbpicture.TabIndex = 60
        '
        'tablay1
        '
        Me.tablay1.Controls.Add(Me.Label19, 0, 0)
        Me.tablay1.Controls.Add(Me.Lblidcl, 1, 0)
        Me.tablay1.Controls.Add(Me.Label1, 2, 0)
        Me.tablay1.Controls.Add(Me.lblgalumno, 3, 0)
        Me.tablay1.Controls.Add(Me.Label3, 4, 0)
        Me.tablay1.Controls.Add(Me.lblrifalumno, 5, 0)
        Me.tablay1.Controls.Add(Me.Label45, 0, 1)
        Me.tablay1.Controls.Add(Me.lblrepresentante, 1, 1)
        Me.tablay1.Controls.Add(Me.Label12, 2, 1)
        Me.tablay1.Controls.Add(Me.lblci, 3, 1)
        Me.tablay1.Controls.Add(Me.Label27, 4, 1)
        Me.tablay1.Controls.Add(Me.lblnombreaquienfacturo, 5, 1)
        Me.tablay1.Controls.Add(Me.Label15, 0, 2)
        Me.tablay1.Controls.Add(Me.txtdir, 1, 2)
        Me.tablay1.Controls.Add(Me.Label20, 2, 2)
        Me.tablay1.Controls.Add(Me.txttel, 3, 2)
        Me.tablay1.Controls.Add(Me.Label22, 4, 2)
        Me.tablay1.Controls.Add(Me.lblrifaquienfacturo, 5, 2)
        Me.tablay1.Controls.Add(Me.Label2, 0, 3)
        Me.tablay1.Controls.Add(Me.txtemail, 1, 3)
        Me.tablay1.Controls.Add(Me.Label6, 2, 3)
        Me.tablay1.Controls.Add(Me.LblPeriodoActual, 3, 3)
        Me.tablay1.Controls.Add(Me.lblafactura, 4, 3)
        Me.tablay1.Controls.Add(Me.LblRetirado, 5, 3)
        Me.tablay1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tablay1.ColumnCount = 6
        Me.tablay1.RowCount = 4
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tablay1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.tablay1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tablay1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tablay1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tablay1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tablay1.Location = New System.Drawing.Point(104, 23)
        Me.tablay1.Name = "tablay1"
        Me.tablay1.Size = New System.Drawing.Size(792, 98)
        Me.tablay1.TabIndex = 61
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "ID Alumno"
        '
        'Lblidcl
        '
        Me.Lblidcl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lblidcl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lblidcl.Name = "Lblidcl"
        Me.Lblidcl.TabIndex = 63
        Me.Lblidcl.Text = "0"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Nombre"
        '
        'lblgalumno
        '
        Me.lblgalumno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblgalumno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblgalumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblgalumno.Name = "lblgalumno"
        Me.lblgalumno.TabIndex = 65
        Me.lblgalumno.Text = ""
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 66
        Me.Label3.Text = ""
        '
        'lblrifalumno
        '
        Me.lblrifalumno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrifalumno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrifalumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblrifalumno.Name = "lblrifalumno"
        Me.lblrifalumno.TabIndex = 67
        Me.lblrifalumno.Text = ""
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 68
        Me.Label45.Text = "Representante"
        '
        'lblrepresentante
        '
        Me.lblrepresentante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrepresentante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrepresentante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblrepresentante.Name = "lblrepresentante"
        Me.lblrepresentante.TabIndex = 69
        Me.lblrepresentante.Text = ""
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 70
        Me.Label12.Text = ""
        '
        'lblci
        '
        Me.lblci.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblci.Name = "lblci"
        Me.lblci.TabIndex = 71
        Me.lblci.Text = ""
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 72
        Me.Label27.Text = "Facturar a"
        '
        'lblnombreaquienfacturo
        '
        Me.lblnombreaquienfacturo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblnombreaquienfacturo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnombreaquienfacturo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblnombreaquienfacturo.Name = "lblnombreaquienfacturo"
        Me.lblnombreaquienfacturo.TabIndex = 73
        Me.lblnombreaquienfacturo.Text = ""
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Dirección"
        '
        'txtdir
        '
        Me.txtdir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtdir.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.TabIndex = 75
        Me.txtdir.Text = ""
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Teléfono"
        '
        'txttel
        '
        Me.txttel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txttel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txttel.Name = "txttel"
        Me.txttel.TabIndex = 77
        Me.txttel.Text = ""
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 78
        Me.Label22.Text = ""
        '
        'lblrifaquienfacturo
        '
        Me.lblrifaquienfacturo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrifaquienfacturo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrifaquienfacturo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblrifaquienfacturo.Name = "lblrifaquienfacturo"
        Me.lblrifaquienfacturo.TabIndex = 79
        Me.lblrifaquienfacturo.Text = ""
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Correo"
        '
        'txtemail
        '
        Me.txtemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtemail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtemail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.TabIndex = 81
        Me.txtemail.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Periodo Actual"
        '
        'LblPeriodoActual
        '
        Me.LblPeriodoActual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPeriodoActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPeriodoActual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPeriodoActual.Name = "LblPeriodoActual"
        Me.LblPeriodoActual.TabIndex = 83
        Me.LblPeriodoActual.Text = ""
        '
        'lblafactura
        '
        Me.lblafactura.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblafactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblafactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblafactura.Visible = False
        Me.lblafactura.Name = "lblafactura"
        Me.lblafactura.TabIndex = 84
        Me.lblafactura.Text = ""
        '
        'LblRetirado
        '
        Me.LblRetirado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblRetirado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRetirado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblRetirado.ForeColor = System.Drawing.Color.Red
        Me.LblRetirado.Visible = False
        Me.LblRetirado.Name = "LblRetirado"
        Me.LblRetirado.TabIndex = 85
        Me.LblRetirado.Text = "ALUMNO RETIRADO"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblpagosel, Me.ToolStripStatusLabel1, Me.lbldetpago})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 558)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(900, 22)
        Me.StatusStrip1.TabIndex = 86
        '
        'lblpagosel
        '
        Me.lblpagosel.Spring = True
        Me.lblpagosel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagosel.Name = "lblpagosel"
        Me.lblpagosel.Size = New System.Drawing.Size(700, 17)
        Me.lblpagosel.Text = "Ningún Pago Seleccionado"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLabel1.Text = "Último Pago:"
        '
        'lbldetpago
        '
        Me.lbldetpago.Name = "lbldetpago"
        Me.lbldetpago.Size = New System.Drawing.Size(200, 17)
        Me.lbldetpago.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tllistado, Me.ToolStripLabel1, Me.txtsearch, Me.ToolStripSeparator1, Me.tlinscribir, Me.TlReserva, Me.ToolStripSeparator4, Me.tleditar, Me.tleliminar, Me.ToolStripSeparator5, Me.tlexonerar, Me.tlenviar, Me.ToolStripSeparator3, Me.tlimprimit, Me.ToolStripSeparator2, Me.tlhelp, Me.ToolStripSeparator6, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 87
        '
        'tllistado
        '
        Me.tllistado.Image = My.Resources.search
        Me.tllistado.Name = "tllistado"
        Me.tllistado.Size = New System.Drawing.Size(47, 22)
        Me.tllistado.Text = "Listado"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripLabel1.Text = "ID Alumno:"
        '
        'txtsearch
        '
        Me.txtsearch.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tlinscribir
        '
        Me.tlinscribir.Image = My.Resources.inscribe
        Me.tlinscribir.Name = "tlinscribir"
        Me.tlinscribir.Size = New System.Drawing.Size(60, 22)
        Me.tlinscribir.Text = "Inscribir"
        '
        'TlReserva
        '
        Me.TlReserva.Enabled = False
        Me.TlReserva.Image = My.Resources.coins_add
        Me.TlReserva.Name = "TlReserva"
        Me.TlReserva.Size = New System.Drawing.Size(60, 22)
        Me.TlReserva.Text = "Reservar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tleditar
        '
        Me.tleditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AumentarDeudaActualToolStripMenuItem, Me.RedefinirPlanDePagoToolStripMenuItem, Me.GradoDeInscipciónToolStripMenuItem, Me.AñoDeInscripciónToolStripMenuItem, Me.DeudaEnNegativoToolStripMenuItem, Me.ToolStripMenuItem3})
        Me.tleditar.Enabled = False
        Me.tleditar.Image = My.Resources.style_edit
        Me.tleditar.Name = "tleditar"
        Me.tleditar.Size = New System.Drawing.Size(60, 22)
        Me.tleditar.Text = "Editar"
        '
        'AumentarDeudaActualToolStripMenuItem
        '
        Me.AumentarDeudaActualToolStripMenuItem.Name = "AumentarDeudaActualToolStripMenuItem"
        Me.AumentarDeudaActualToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AumentarDeudaActualToolStripMenuItem.Text = "Deuda por Ajuste"
        '
        'RedefinirPlanDePagoToolStripMenuItem
        '
        Me.RedefinirPlanDePagoToolStripMenuItem.Name = "RedefinirPlanDePagoToolStripMenuItem"
        Me.RedefinirPlanDePagoToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RedefinirPlanDePagoToolStripMenuItem.Text = "Redefinir Plan de Pago"
        '
        'GradoDeInscipciónToolStripMenuItem
        '
        Me.GradoDeInscipciónToolStripMenuItem.Name = "GradoDeInscipciónToolStripMenuItem"
        Me.GradoDeInscipciónToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.GradoDeInscipciónToolStripMenuItem.Text = "Grado de Inscripción"
        '
        'AñoDeInscripciónToolStripMenuItem
        '
        Me.AñoDeInscripciónToolStripMenuItem.Name = "AñoDeInscripciónToolStripMenuItem"
        Me.AñoDeInscripciónToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AñoDeInscripciónToolStripMenuItem.Text = "Año de Inscripción al Periodo Actual"
        '
        'DeudaEnNegativoToolStripMenuItem
        '
        Me.DeudaEnNegativoToolStripMenuItem.Visible = False
        Me.DeudaEnNegativoToolStripMenuItem.Name = "DeudaEnNegativoToolStripMenuItem"
        Me.DeudaEnNegativoToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.DeudaEnNegativoToolStripMenuItem.Text = "Corregir Deuda en Negativo"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem3.Text = "Agregar Saldo a Favor"
        '
        'tleliminar
        '
        Me.tleliminar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesIncribirToolStripMenuItem, Me.MensualidadesToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.tleliminar.Enabled = False
        Me.tleliminar.Image = My.Resources.delete1
        Me.tleliminar.Name = "tleliminar"
        Me.tleliminar.Size = New System.Drawing.Size(60, 22)
        Me.tleliminar.Text = "Anular"
        '
        'DesIncribirToolStripMenuItem
        '
        Me.DesIncribirToolStripMenuItem.Name = "DesIncribirToolStripMenuItem"
        Me.DesIncribirToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.DesIncribirToolStripMenuItem.Text = "Anular Inscripción"
        '
        'MensualidadesToolStripMenuItem
        '
        Me.MensualidadesToolStripMenuItem.Name = "MensualidadesToolStripMenuItem"
        Me.MensualidadesToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MensualidadesToolStripMenuItem.Text = "Anular Pago de Mensualidades"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem1.Text = "Devolver Saldo a Favor"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem2.Text = "Devolver Reserva de Inscripción"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tlexonerar
        '
        Me.tlexonerar.Enabled = False
        Me.tlexonerar.Image = My.Resources.exonerar
        Me.tlexonerar.Name = "tlexonerar"
        Me.tlexonerar.Size = New System.Drawing.Size(66, 22)
        Me.tlexonerar.Text = "Exonerar"
        '
        'tlenviar
        '
        Me.tlenviar.Enabled = False
        Me.tlenviar.Image = My.Resources.email_attach
        Me.tlenviar.Name = "tlenviar"
        Me.tlenviar.Size = New System.Drawing.Size(90, 22)
        Me.tlenviar.Text = "Enviar Correo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tlimprimit
        '
        Me.tlimprimit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClienteActualToolStripMenuItem, Me.AvisoDeCobroToolStripMenuItem, Me.PortadaExteriorToolStripMenuItem, Me.ControlInternoToolStripMenuItem})
        Me.tlimprimit.Enabled = False
        Me.tlimprimit.Image = My.Resources.printer
        Me.tlimprimit.Name = "tlimprimit"
        Me.tlimprimit.Size = New System.Drawing.Size(70, 22)
        Me.tlimprimit.Text = "Imprimir"
        '
        'ClienteActualToolStripMenuItem
        '
        Me.ClienteActualToolStripMenuItem.Name = "ClienteActualToolStripMenuItem"
        Me.ClienteActualToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ClienteActualToolStripMenuItem.Text = "Estado de Cuenta"
        '
        'AvisoDeCobroToolStripMenuItem
        '
        Me.AvisoDeCobroToolStripMenuItem.Name = "AvisoDeCobroToolStripMenuItem"
        Me.AvisoDeCobroToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AvisoDeCobroToolStripMenuItem.Text = "Aviso de Cobro"
        '
        'PortadaExteriorToolStripMenuItem
        '
        Me.PortadaExteriorToolStripMenuItem.Name = "PortadaExteriorToolStripMenuItem"
        Me.PortadaExteriorToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PortadaExteriorToolStripMenuItem.Text = "Portada Exterior"
        '
        'ControlInternoToolStripMenuItem
        '
        Me.ControlInternoToolStripMenuItem.Name = "ControlInternoToolStripMenuItem"
        Me.ControlInternoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ControlInternoToolStripMenuItem.Text = "Control Interno"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tlhelp
        '
        Me.tlhelp.Image = My.Resources.help_here
        Me.tlhelp.Name = "tlhelp"
        Me.tlhelp.Size = New System.Drawing.Size(50, 22)
        Me.tlhelp.Text = "Ayuda"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.door_out
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(50, 22)
        Me.tlexit.Text = "Salir"
        '
        'tpl1
        '
        '
        'ControlPagosPerid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 580)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Control de Pago (Periodo Escolar)"
        Me.Controls.Add(Me.Panhide)
        Me.Controls.Add(Me.tabcon)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ControlPagosPerid"
        CType(Me.ci1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbpl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tablay1.ResumeLayout(False)
        Me.tablay1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panelcuenta.ResumeLayout(False)
        Me.panelcuenta.PerformLayout()
        Me.tl1.ResumeLayout(False)
        Me.tl1.PerformLayout()
        Me.tabctrlpagos.ResumeLayout(False)
        Me.tabctrlpagos.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tabcon.ResumeLayout(False)
        Me.Panhide.ResumeLayout(False)
        Me.Panhide.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class ControlPagoCursos
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents lblcodecurso As System.Windows.Forms.Label
    Friend WithEvents gpmain As System.Windows.Forms.Panel
    Friend WithEvents lblafactura As System.Windows.Forms.Label
    Friend WithEvents lblgalumno As System.Windows.Forms.Label
    Friend WithEvents lblrifalumno As System.Windows.Forms.Label
    Friend WithEvents lblf11 As System.Windows.Forms.Label
    Friend WithEvents lblrepresentante As System.Windows.Forms.Label
    Friend WithEvents lblci As System.Windows.Forms.Label
    Friend WithEvents lblf1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblncurso As System.Windows.Forms.Label
    Friend WithEvents lblultpago As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblpend As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ino As System.Windows.Forms.PictureBox
    Friend WithEvents lblpag As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents iok As System.Windows.Forms.PictureBox
    Friend WithEvents lbltotalc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnpausa As System.Windows.Forms.ToolStripButton
    Friend WithEvents btneliminar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DesIncribirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MensualidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnemail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnimprime As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ClienteActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AvisoDeCobroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ivenc As System.Windows.Forms.PictureBox
    Friend WithEvents lblvenc As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblinicia As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbltipoperi As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lbltotf As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents cmddel As System.Windows.Forms.Button
    Friend WithEvents cmdfact As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblfechapag As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblcostoinscrib As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblpagaprof As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblpagpcurso As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblcuotapagprof As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblmail As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbldir As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbltel As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Public WithEvents LVw1 As System.Windows.Forms.ListView
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.im2 = New System.Windows.Forms.ImageList(Me.components)
        Me.tblp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LVw1 = New System.Windows.Forms.ListView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Lvw2 = New System.Windows.Forms.ListView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.lbltotf = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmdfact = New System.Windows.Forms.Button()
        Me.cmddel = New System.Windows.Forms.Button()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.gpmain = New System.Windows.Forms.Panel()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.LblRetirado = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblgalumno = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblrifalumno = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblrepresentante = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.lblci = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbldir = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbltel = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblmail = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblf11 = New System.Windows.Forms.Label()
        Me.lblf1 = New System.Windows.Forms.Label()
        Me.lblafactura = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblncurso = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblestatus = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblregimen = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltipoperi = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblinicia = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblvenceal = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblcostoinscrib = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcostocuota = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblpagpcurso = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblcuotapagprof = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblpagaprof = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblultpago = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblfechapag = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblnumpause = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblcuotascurso = New System.Windows.Forms.Label()
        Me.lblfechapause = New System.Windows.Forms.Label()
        Me.lblcodecurso = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbltotalc = New System.Windows.Forms.Label()
        Me.iok = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblpag = New System.Windows.Forms.Label()
        Me.ino = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblpend = New System.Windows.Forms.Label()
        Me.ivenc = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblvenc = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblpagosel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnpausa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btneliminar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DesIncribirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MensualidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnemail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnimprime = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvisoDeCobroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.InsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PeriodosAdicionalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Disminuir1PeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblestadoalumno = New System.Windows.Forms.ToolStripLabel()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tblp1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gpmain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.iok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ivenc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'im2
        '
        Me.im2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.im2.ImageSize = New System.Drawing.Size(16, 16)
        Me.im2.Images.Add(My.Resources.accept)
        Me.im2.Images.Add(My.Resources.cross)
        Me.im2.Images.Add(My.Resources.asterist)
        Me.im2.Images.Add(My.Resources.prohido)
        '
        'tblp1
        '
        Me.tblp1.Controls.Add(Me.TabControl1, 0, 0)
        Me.tblp1.Controls.Add(Me.Panel2, 1, 0)
        Me.tblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblp1.ColumnCount = 2
        Me.tblp1.RowCount = 1
        Me.tblp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tblp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tblp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblp1.Location = New System.Drawing.Point(0, 265)
        Me.tblp1.Name = "tblp1"
        Me.tblp1.Size = New System.Drawing.Size(900, 313)
        Me.tblp1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(624, 307)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LVw1)
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(616, 281)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Cuotas por Pagar"
        '
        'LVw1
        '
        Me.LVw1.View = System.Windows.Forms.View.Details
        Me.LVw1.FullRowSelect = True
        Me.LVw1.GridLines = True
        Me.LVw1.MultiSelect = False
        Me.LVw1.HideSelection = False
        Me.LVw1.SmallImageList = Me.im2
        Me.LVw1.UseCompatibleStateImageBehavior = False
        Me.LVw1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVw1.Location = New System.Drawing.Point(0, 0)
        Me.LVw1.Name = "LVw1"
        Me.LVw1.Size = New System.Drawing.Size(616, 281)
        Me.LVw1.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Lvw2)
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(616, 281)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Cuotas Pagadas"
        '
        'Lvw2
        '
        Me.Lvw2.View = System.Windows.Forms.View.Details
        Me.Lvw2.FullRowSelect = True
        Me.Lvw2.GridLines = True
        Me.Lvw2.MultiSelect = False
        Me.Lvw2.HideSelection = False
        Me.Lvw2.SmallImageList = Me.im2
        Me.Lvw2.UseCompatibleStateImageBehavior = False
        Me.Lvw2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lvw2.Location = New System.Drawing.Point(0, 0)
        Me.Lvw2.Name = "Lvw2"
        Me.Lvw2.Size = New System.Drawing.Size(616, 281)
        Me.Lvw2.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.lb1)
        Me.Panel2.Controls.Add(Me.lbltotf)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.cmdfact)
        Me.Panel2.Controls.Add(Me.cmddel)
        Me.Panel2.Controls.Add(Me.lblPedido)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(633, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(264, 307)
        Me.Panel2.TabIndex = 6
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label44.BackColor = System.Drawing.Color.SteelBlue
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(264, 20)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = ""
        '
        'lb1
        '
        Me.lb1.FormattingEnabled = True
        Me.lb1.Location = New System.Drawing.Point(4, 24)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(256, 108)
        Me.lb1.TabIndex = 8
        '
        'lbltotf
        '
        Me.lbltotf.AutoSize = False
        Me.lbltotf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltotf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotf.Location = New System.Drawing.Point(4, 138)
        Me.lbltotf.Name = "lbltotf"
        Me.lbltotf.Size = New System.Drawing.Size(180, 18)
        Me.lbltotf.TabIndex = 9
        Me.lbltotf.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(190, 140)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 10
        Me.Label14.Text = ""
        '
        'Label22
        '
        Me.Label22.AutoSize = False
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Location = New System.Drawing.Point(4, 160)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(180, 18)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(190, 162)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 12
        Me.Label23.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = False
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(4, 182)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(180, 18)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(190, 184)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 14
        Me.Label28.Text = ""
        '
        'cmdfact
        '
        Me.cmdfact.Enabled = False
        Me.cmdfact.Image = My.Resources.printer
        Me.cmdfact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdfact.UseVisualStyleBackColor = True
        Me.cmdfact.Location = New System.Drawing.Point(4, 210)
        Me.cmdfact.Name = "cmdfact"
        Me.cmdfact.Size = New System.Drawing.Size(256, 34)
        Me.cmdfact.TabIndex = 15
        Me.cmdfact.Text = "Facturar Selección"
        '
        'cmddel
        '
        Me.cmddel.Enabled = False
        Me.cmddel.Image = My.Resources.cross
        Me.cmddel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmddel.UseVisualStyleBackColor = True
        Me.cmddel.Location = New System.Drawing.Point(4, 248)
        Me.cmddel.Name = "cmddel"
        Me.cmddel.Size = New System.Drawing.Size(256, 30)
        Me.cmddel.TabIndex = 16
        Me.cmddel.Text = "Borrar Selección"
        '
        'lblPedido
        '
        Me.lblPedido.AutoSize = False
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPedido.Visible = False
        Me.lblPedido.Location = New System.Drawing.Point(4, 282)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(40, 18)
        Me.lblPedido.TabIndex = 17
        Me.lblPedido.Text = "0"
        '
        'gpmain
        '
        Me.gpmain.Controls.Add(Me.lp1)
        Me.gpmain.Controls.Add(Me.Panel1)
        Me.gpmain.Controls.Add(Me.Label19)
        Me.gpmain.Controls.Add(Me.Label2)
        Me.gpmain.Controls.Add(Me.lblncurso)
        Me.gpmain.Controls.Add(Me.Label11)
        Me.gpmain.Controls.Add(Me.lblestatus)
        Me.gpmain.Controls.Add(Me.Label13)
        Me.gpmain.Controls.Add(Me.lblregimen)
        Me.gpmain.Controls.Add(Me.Label6)
        Me.gpmain.Controls.Add(Me.lbltipoperi)
        Me.gpmain.Controls.Add(Me.Label8)
        Me.gpmain.Controls.Add(Me.lblinicia)
        Me.gpmain.Controls.Add(Me.Label9)
        Me.gpmain.Controls.Add(Me.lblvenceal)
        Me.gpmain.Controls.Add(Me.Label15)
        Me.gpmain.Controls.Add(Me.lblcostoinscrib)
        Me.gpmain.Controls.Add(Me.Label3)
        Me.gpmain.Controls.Add(Me.lblcostocuota)
        Me.gpmain.Controls.Add(Me.Label17)
        Me.gpmain.Controls.Add(Me.lblpagpcurso)
        Me.gpmain.Controls.Add(Me.Label18)
        Me.gpmain.Controls.Add(Me.lblcuotapagprof)
        Me.gpmain.Controls.Add(Me.Label21)
        Me.gpmain.Controls.Add(Me.lblpagaprof)
        Me.gpmain.Controls.Add(Me.Label20)
        Me.gpmain.Controls.Add(Me.lblultpago)
        Me.gpmain.Controls.Add(Me.Label42)
        Me.gpmain.Controls.Add(Me.lblfechapag)
        Me.gpmain.Controls.Add(Me.Label4)
        Me.gpmain.Controls.Add(Me.lblnumpause)
        Me.gpmain.Controls.Add(Me.Label33)
        Me.gpmain.Controls.Add(Me.lblcuotascurso)
        Me.gpmain.Controls.Add(Me.lblfechapause)
        Me.gpmain.Controls.Add(Me.lblcodecurso)
        Me.gpmain.Controls.Add(Me.Label7)
        Me.gpmain.Controls.Add(Me.TableLayoutPanel1)
        Me.gpmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpmain.Location = New System.Drawing.Point(0, 25)
        Me.gpmain.Name = "gpmain"
        Me.gpmain.Size = New System.Drawing.Size(900, 240)
        Me.gpmain.TabIndex = 18
        '
        'lp1
        '
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(900, 20)
        Me.lp1.TabIndex = 19
        Me.lp1.Text = "Control de Pago de Cursos"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lblidcl)
        Me.Panel1.Controls.Add(Me.LblRetirado)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblgalumno)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.lblrifalumno)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.lblrepresentante)
        Me.Panel1.Controls.Add(Me.lbl)
        Me.Panel1.Controls.Add(Me.lblci)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.lbldir)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lbltel)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblmail)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblf11)
        Me.Panel1.Controls.Add(Me.lblf1)
        Me.Panel1.Controls.Add(Me.lblafactura)
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 190)
        Me.Panel1.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(6, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "ID Alumno"
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = False
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblidcl.ForeColor = System.Drawing.Color.White
        Me.lblidcl.Location = New System.Drawing.Point(90, 4)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(70, 18)
        Me.lblidcl.TabIndex = 22
        Me.lblidcl.Text = "0"
        '
        'LblRetirado
        '
        Me.LblRetirado.AutoSize = False
        Me.LblRetirado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRetirado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblRetirado.ForeColor = System.Drawing.Color.Red
        Me.LblRetirado.Visible = False
        Me.LblRetirado.Location = New System.Drawing.Point(170, 4)
        Me.LblRetirado.Name = "LblRetirado"
        Me.LblRetirado.Size = New System.Drawing.Size(150, 18)
        Me.LblRetirado.TabIndex = 23
        Me.LblRetirado.Text = "ALUMNO RETIRADO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Alumno"
        '
        'lblgalumno
        '
        Me.lblgalumno.AutoSize = False
        Me.lblgalumno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblgalumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblgalumno.Location = New System.Drawing.Point(120, 26)
        Me.lblgalumno.Name = "lblgalumno"
        Me.lblgalumno.Size = New System.Drawing.Size(310, 18)
        Me.lblgalumno.TabIndex = 25
        Me.lblgalumno.Text = ""
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 26
        Me.Label45.Text = "Cédula"
        '
        'lblrifalumno
        '
        Me.lblrifalumno.AutoSize = False
        Me.lblrifalumno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrifalumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblrifalumno.Location = New System.Drawing.Point(120, 46)
        Me.lblrifalumno.Name = "lblrifalumno"
        Me.lblrifalumno.Size = New System.Drawing.Size(310, 18)
        Me.lblrifalumno.TabIndex = 27
        Me.lblrifalumno.Text = ""
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Representante"
        '
        'lblrepresentante
        '
        Me.lblrepresentante.AutoSize = False
        Me.lblrepresentante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrepresentante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblrepresentante.Location = New System.Drawing.Point(120, 66)
        Me.lblrepresentante.Name = "lblrepresentante"
        Me.lblrepresentante.Size = New System.Drawing.Size(310, 18)
        Me.lblrepresentante.TabIndex = 29
        Me.lblrepresentante.Text = ""
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(6, 88)
        Me.lbl.Name = "lbl"
        Me.lbl.TabIndex = 30
        Me.lbl.Text = "C.I. Representante"
        '
        'lblci
        '
        Me.lblci.AutoSize = False
        Me.lblci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblci.Location = New System.Drawing.Point(120, 86)
        Me.lblci.Name = "lblci"
        Me.lblci.Size = New System.Drawing.Size(310, 18)
        Me.lblci.TabIndex = 31
        Me.lblci.Text = ""
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 108)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "Dirección"
        '
        'lbldir
        '
        Me.lbldir.AutoSize = False
        Me.lbldir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldir.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldir.Location = New System.Drawing.Point(120, 106)
        Me.lbldir.Name = "lbldir"
        Me.lbldir.Size = New System.Drawing.Size(310, 18)
        Me.lbldir.TabIndex = 33
        Me.lbldir.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Teléfono"
        '
        'lbltel
        '
        Me.lbltel.AutoSize = False
        Me.lbltel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltel.Location = New System.Drawing.Point(120, 126)
        Me.lbltel.Name = "lbltel"
        Me.lbltel.Size = New System.Drawing.Size(310, 18)
        Me.lbltel.TabIndex = 35
        Me.lbltel.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 148)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Correo"
        '
        'lblmail
        '
        Me.lblmail.AutoSize = False
        Me.lblmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblmail.Location = New System.Drawing.Point(120, 146)
        Me.lblmail.Name = "lblmail"
        Me.lblmail.Size = New System.Drawing.Size(310, 18)
        Me.lblmail.TabIndex = 37
        Me.lblmail.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Facturar a"
        '
        'lblf11
        '
        Me.lblf11.AutoSize = False
        Me.lblf11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblf11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblf11.Location = New System.Drawing.Point(120, 166)
        Me.lblf11.Name = "lblf11"
        Me.lblf11.Size = New System.Drawing.Size(310, 18)
        Me.lblf11.TabIndex = 39
        Me.lblf11.Text = ""
        '
        'lblf1
        '
        Me.lblf1.AutoSize = False
        Me.lblf1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblf1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblf1.Location = New System.Drawing.Point(120, 186)
        Me.lblf1.Name = "lblf1"
        Me.lblf1.Size = New System.Drawing.Size(150, 18)
        Me.lblf1.TabIndex = 40
        Me.lblf1.Text = ""
        '
        'lblafactura
        '
        Me.lblafactura.AutoSize = False
        Me.lblafactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblafactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblafactura.Visible = False
        Me.lblafactura.Location = New System.Drawing.Point(280, 186)
        Me.lblafactura.Name = "lblafactura"
        Me.lblafactura.Size = New System.Drawing.Size(40, 18)
        Me.lblafactura.TabIndex = 41
        Me.lblafactura.Text = ""
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label19.Location = New System.Drawing.Point(446, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(448, 18)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Datos del Curso"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(446, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Curso"
        '
        'lblncurso
        '
        Me.lblncurso.AutoSize = False
        Me.lblncurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblncurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblncurso.Location = New System.Drawing.Point(560, 42)
        Me.lblncurso.Name = "lblncurso"
        Me.lblncurso.Size = New System.Drawing.Size(120, 18)
        Me.lblncurso.TabIndex = 44
        Me.lblncurso.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(446, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Estado del Curso"
        '
        'lblestatus
        '
        Me.lblestatus.AutoSize = False
        Me.lblestatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblestatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblestatus.Location = New System.Drawing.Point(560, 62)
        Me.lblestatus.Name = "lblestatus"
        Me.lblestatus.Size = New System.Drawing.Size(120, 18)
        Me.lblestatus.TabIndex = 46
        Me.lblestatus.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(446, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Régimen"
        '
        'lblregimen
        '
        Me.lblregimen.AutoSize = False
        Me.lblregimen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblregimen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblregimen.Location = New System.Drawing.Point(560, 82)
        Me.lblregimen.Name = "lblregimen"
        Me.lblregimen.Size = New System.Drawing.Size(120, 18)
        Me.lblregimen.TabIndex = 48
        Me.lblregimen.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(446, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Tipo de Periodo"
        '
        'lbltipoperi
        '
        Me.lbltipoperi.AutoSize = False
        Me.lbltipoperi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltipoperi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltipoperi.Location = New System.Drawing.Point(560, 102)
        Me.lbltipoperi.Name = "lbltipoperi"
        Me.lbltipoperi.Size = New System.Drawing.Size(120, 18)
        Me.lbltipoperi.TabIndex = 50
        Me.lbltipoperi.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(446, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Inicia el"
        '
        'lblinicia
        '
        Me.lblinicia.AutoSize = False
        Me.lblinicia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblinicia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblinicia.Location = New System.Drawing.Point(560, 122)
        Me.lblinicia.Name = "lblinicia"
        Me.lblinicia.Size = New System.Drawing.Size(120, 18)
        Me.lblinicia.TabIndex = 52
        Me.lblinicia.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(446, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Vence a los (días)"
        '
        'lblvenceal
        '
        Me.lblvenceal.AutoSize = False
        Me.lblvenceal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblvenceal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblvenceal.Location = New System.Drawing.Point(560, 142)
        Me.lblvenceal.Name = "lblvenceal"
        Me.lblvenceal.Size = New System.Drawing.Size(120, 18)
        Me.lblvenceal.TabIndex = 54
        Me.lblvenceal.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(446, 164)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "Costo Inscripción"
        '
        'lblcostoinscrib
        '
        Me.lblcostoinscrib.AutoSize = False
        Me.lblcostoinscrib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcostoinscrib.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcostoinscrib.Location = New System.Drawing.Point(560, 162)
        Me.lblcostoinscrib.Name = "lblcostoinscrib"
        Me.lblcostoinscrib.Size = New System.Drawing.Size(120, 18)
        Me.lblcostoinscrib.TabIndex = 56
        Me.lblcostoinscrib.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(446, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Cuota"
        '
        'lblcostocuota
        '
        Me.lblcostocuota.AutoSize = False
        Me.lblcostocuota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcostocuota.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcostocuota.Location = New System.Drawing.Point(560, 182)
        Me.lblcostocuota.Name = "lblcostocuota"
        Me.lblcostocuota.Size = New System.Drawing.Size(120, 18)
        Me.lblcostocuota.TabIndex = 58
        Me.lblcostocuota.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(686, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Total Pagado"
        '
        'lblpagpcurso
        '
        Me.lblpagpcurso.AutoSize = False
        Me.lblpagpcurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagpcurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagpcurso.Location = New System.Drawing.Point(790, 42)
        Me.lblpagpcurso.Name = "lblpagpcurso"
        Me.lblpagpcurso.Size = New System.Drawing.Size(104, 18)
        Me.lblpagpcurso.TabIndex = 60
        Me.lblpagpcurso.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(686, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Cuotas al Prof."
        '
        'lblcuotapagprof
        '
        Me.lblcuotapagprof.AutoSize = False
        Me.lblcuotapagprof.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcuotapagprof.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcuotapagprof.Location = New System.Drawing.Point(790, 62)
        Me.lblcuotapagprof.Name = "lblcuotapagprof"
        Me.lblcuotapagprof.Size = New System.Drawing.Size(104, 18)
        Me.lblcuotapagprof.TabIndex = 62
        Me.lblcuotapagprof.Text = ""
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(686, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Pagado al Prof."
        '
        'lblpagaprof
        '
        Me.lblpagaprof.AutoSize = False
        Me.lblpagaprof.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagaprof.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagaprof.Location = New System.Drawing.Point(790, 82)
        Me.lblpagaprof.Name = "lblpagaprof"
        Me.lblpagaprof.Size = New System.Drawing.Size(104, 18)
        Me.lblpagaprof.TabIndex = 64
        Me.lblpagaprof.Text = ""
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(686, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Último Pago"
        '
        'lblultpago
        '
        Me.lblultpago.AutoSize = False
        Me.lblultpago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblultpago.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblultpago.Location = New System.Drawing.Point(790, 102)
        Me.lblultpago.Name = "lblultpago"
        Me.lblultpago.Size = New System.Drawing.Size(104, 18)
        Me.lblultpago.TabIndex = 66
        Me.lblultpago.Text = ""
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(686, 124)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 67
        Me.Label42.Text = "Fecha de Pago"
        '
        'lblfechapag
        '
        Me.lblfechapag.AutoSize = False
        Me.lblfechapag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfechapag.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblfechapag.Location = New System.Drawing.Point(790, 122)
        Me.lblfechapag.Name = "lblfechapag"
        Me.lblfechapag.Size = New System.Drawing.Size(104, 18)
        Me.lblfechapag.TabIndex = 68
        Me.lblfechapag.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(686, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Pausas"
        '
        'lblnumpause
        '
        Me.lblnumpause.AutoSize = False
        Me.lblnumpause.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnumpause.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblnumpause.Location = New System.Drawing.Point(790, 142)
        Me.lblnumpause.Name = "lblnumpause"
        Me.lblnumpause.Size = New System.Drawing.Size(30, 18)
        Me.lblnumpause.TabIndex = 70
        Me.lblnumpause.Text = ""
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(686, 164)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "Cuotas del Curso"
        '
        'lblcuotascurso
        '
        Me.lblcuotascurso.AutoSize = False
        Me.lblcuotascurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcuotascurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcuotascurso.Location = New System.Drawing.Point(790, 162)
        Me.lblcuotascurso.Name = "lblcuotascurso"
        Me.lblcuotascurso.Size = New System.Drawing.Size(104, 18)
        Me.lblcuotascurso.TabIndex = 72
        Me.lblcuotascurso.Text = ""
        '
        'lblfechapause
        '
        Me.lblfechapause.AutoSize = False
        Me.lblfechapause.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfechapause.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblfechapause.Location = New System.Drawing.Point(822, 142)
        Me.lblfechapause.Name = "lblfechapause"
        Me.lblfechapause.Size = New System.Drawing.Size(72, 18)
        Me.lblfechapause.TabIndex = 73
        Me.lblfechapause.Text = ""
        '
        'lblcodecurso
        '
        Me.lblcodecurso.AutoSize = False
        Me.lblcodecurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcodecurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcodecurso.Visible = False
        Me.lblcodecurso.Location = New System.Drawing.Point(560, 202)
        Me.lblcodecurso.Name = "lblcodecurso"
        Me.lblcodecurso.Size = New System.Drawing.Size(60, 18)
        Me.lblcodecurso.TabIndex = 74
        Me.lblcodecurso.Text = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Location = New System.Drawing.Point(0, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 26)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "Cuotas"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.Label29, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltotalc, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.iok, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpag, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ino, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label31, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpend, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ivenc, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label32, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblvenc, 10, 0)
        Me.TableLayoutPanel1.ColumnCount = 11
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(132, 212)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(760, 26)
        Me.TableLayoutPanel1.TabIndex = 76
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Total"
        '
        'lbltotalc
        '
        Me.lbltotalc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbltotalc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotalc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltotalc.Name = "lbltotalc"
        Me.lbltotalc.Size = New System.Drawing.Size(50, 18)
        Me.lbltotalc.TabIndex = 78
        Me.lbltotalc.Text = "0"
        '
        'iok
        '
        Me.iok.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.iok.TabStop = False
        Me.iok.Image = My.Resources.accept
        Me.iok.Name = "iok"
        Me.iok.Size = New System.Drawing.Size(20, 20)
        Me.iok.TabIndex = 79
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 80
        Me.Label30.Text = "Pagadas"
        '
        'lblpag
        '
        Me.lblpag.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblpag.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpag.Name = "lblpag"
        Me.lblpag.Size = New System.Drawing.Size(50, 18)
        Me.lblpag.TabIndex = 81
        Me.lblpag.Text = "0"
        '
        'ino
        '
        Me.ino.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ino.TabStop = False
        Me.ino.Image = My.Resources.prohido
        Me.ino.Name = "ino"
        Me.ino.Size = New System.Drawing.Size(20, 20)
        Me.ino.TabIndex = 82
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 83
        Me.Label31.Text = "Pendientes"
        '
        'lblpend
        '
        Me.lblpend.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblpend.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpend.Name = "lblpend"
        Me.lblpend.Size = New System.Drawing.Size(50, 18)
        Me.lblpend.TabIndex = 84
        Me.lblpend.Text = "0"
        '
        'ivenc
        '
        Me.ivenc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ivenc.TabStop = False
        Me.ivenc.Image = My.Resources.cross
        Me.ivenc.Name = "ivenc"
        Me.ivenc.Size = New System.Drawing.Size(20, 20)
        Me.ivenc.TabIndex = 85
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 86
        Me.Label32.Text = "Vencidas"
        '
        'lblvenc
        '
        Me.lblvenc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblvenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblvenc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblvenc.Name = "lblvenc"
        Me.lblvenc.Size = New System.Drawing.Size(50, 18)
        Me.lblvenc.TabIndex = 87
        Me.lblvenc.Text = "0"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblpagosel, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(900, 22)
        Me.StatusStrip1.TabIndex = 88
        '
        'lblpagosel
        '
        Me.lblpagosel.Spring = True
        Me.lblpagosel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagosel.Name = "lblpagosel"
        Me.lblpagosel.Size = New System.Drawing.Size(700, 17)
        Me.lblpagosel.Text = "Ningún Pago Seleccionado"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnpausa, Me.ToolStripSeparator1, Me.btneliminar, Me.ToolStripSeparator5, Me.btnemail, Me.ToolStripSeparator3, Me.btnimprime, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator6, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripLabel2, Me.lblestadoalumno})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 89
        '
        'btnpausa
        '
        Me.btnpausa.Enabled = False
        Me.btnpausa.Image = My.Resources.control_pause_blue
        Me.btnpausa.Name = "btnpausa"
        Me.btnpausa.Size = New System.Drawing.Size(60, 22)
        Me.btnpausa.Text = "Pausar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btneliminar
        '
        Me.btneliminar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesIncribirToolStripMenuItem, Me.MensualidadesToolStripMenuItem})
        Me.btneliminar.Image = My.Resources.delete1
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(60, 22)
        Me.btneliminar.Text = "Anular"
        '
        'DesIncribirToolStripMenuItem
        '
        Me.DesIncribirToolStripMenuItem.Name = "DesIncribirToolStripMenuItem"
        Me.DesIncribirToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.DesIncribirToolStripMenuItem.Text = "Anular Inscripción del Curso"
        '
        'MensualidadesToolStripMenuItem
        '
        Me.MensualidadesToolStripMenuItem.Name = "MensualidadesToolStripMenuItem"
        Me.MensualidadesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.MensualidadesToolStripMenuItem.Text = "Anular el Pago de una Cuota"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnemail
        '
        Me.btnemail.Enabled = False
        Me.btnemail.Image = My.Resources.email_attach
        Me.btnemail.Name = "btnemail"
        Me.btnemail.Size = New System.Drawing.Size(90, 22)
        Me.btnemail.Text = "Enviar Correo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnimprime
        '
        Me.btnimprime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClienteActualToolStripMenuItem, Me.AvisoDeCobroToolStripMenuItem})
        Me.btnimprime.Enabled = False
        Me.btnimprime.Image = My.Resources.printer
        Me.btnimprime.Name = "btnimprime"
        Me.btnimprime.Size = New System.Drawing.Size(70, 22)
        Me.btnimprime.Text = "Imprimir"
        '
        'ClienteActualToolStripMenuItem
        '
        Me.ClienteActualToolStripMenuItem.Name = "ClienteActualToolStripMenuItem"
        Me.ClienteActualToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ClienteActualToolStripMenuItem.Text = "Contrato del Curso"
        '
        'AvisoDeCobroToolStripMenuItem
        '
        Me.AvisoDeCobroToolStripMenuItem.Name = "AvisoDeCobroToolStripMenuItem"
        Me.AvisoDeCobroToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AvisoDeCobroToolStripMenuItem.Text = "Aviso de Cobro"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsToolStripMenuItem, Me.CambiToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.cursosin
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton1.Text = "Cursos"
        '
        'InsToolStripMenuItem
        '
        Me.InsToolStripMenuItem.Name = "InsToolStripMenuItem"
        Me.InsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.InsToolStripMenuItem.Text = "Inscribir en un Nuevo Curso"
        '
        'CambiToolStripMenuItem
        '
        Me.CambiToolStripMenuItem.Name = "CambiToolStripMenuItem"
        Me.CambiToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CambiToolStripMenuItem.Text = "Cambiar de Curso"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodosAdicionalesToolStripMenuItem, Me.Disminuir1PeriodoToolStripMenuItem})
        Me.ToolStripButton2.Image = My.Resources.periodosin
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripButton2.Text = "Periodos"
        '
        'PeriodosAdicionalesToolStripMenuItem
        '
        Me.PeriodosAdicionalesToolStripMenuItem.Name = "PeriodosAdicionalesToolStripMenuItem"
        Me.PeriodosAdicionalesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PeriodosAdicionalesToolStripMenuItem.Text = "Aumentar 1 Periodo Adicional"
        '
        'Disminuir1PeriodoToolStripMenuItem
        '
        Me.Disminuir1PeriodoToolStripMenuItem.Name = "Disminuir1PeriodoToolStripMenuItem"
        Me.Disminuir1PeriodoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.Disminuir1PeriodoToolStripMenuItem.Text = "Disminuir 1 Periodo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.page_white
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripButton3.Text = "Histórico"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.help_here
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton6.Text = "Ayuda"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.door_out
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton4.Text = "Salir"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(45, 22)
        Me.ToolStripLabel2.Text = "Estado:"
        '
        'lblestadoalumno
        '
        Me.lblestadoalumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblestadoalumno.Tag = 0
        Me.lblestadoalumno.Name = "lblestadoalumno"
        Me.lblestadoalumno.Size = New System.Drawing.Size(60, 22)
        Me.lblestadoalumno.Text = ""
        '
        'tpl1
        '
        '
        'ControlPagoCursos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Control de Pago (Cursos)"
        Me.Controls.Add(Me.tblp1)
        Me.Controls.Add(Me.gpmain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ControlPagoCursos"
        CType(Me.iok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ivenc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpmain.ResumeLayout(False)
        Me.gpmain.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tblp1.ResumeLayout(False)
        Me.tblp1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

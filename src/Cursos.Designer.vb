<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Cursos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btneditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btneliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuevo = New System.Windows.Forms.ToolStripButton()
        Me.btneditar = New System.Windows.Forms.ToolStripButton()
        Me.btneliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btncancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcod = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttitulo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdescri = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbperiodo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudur = New System.Windows.Forms.NumericUpDown()
        Me.lblplan = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nuvence = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbstatus = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nucupos = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtidprof = New System.Windows.Forms.TextBox()
        Me.txtprof = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbldates = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblalumnos = New System.Windows.Forms.Label()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtinscribe = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtcuota = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtcuotaregi = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtprforf = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblmonemain = New System.Windows.Forms.Label()
        Me.lblcanins = New System.Windows.Forms.Label()
        Me.lblprecioins = New System.Windows.Forms.Label()
        Me.lblmonchins = New System.Windows.Forms.Label()
        Me.lblcan1 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.lblmonch1 = New System.Windows.Forms.Label()
        Me.lblcan2 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.lblmonch2 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnpagar = New System.Windows.Forms.ToolStripButton()
        Me.btnborrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblalumnoto = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblcuotasven = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblselprpagar = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuvence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucupos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(920, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirListadoToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ImprimirListadoToolStripMenuItem
        '
        Me.ImprimirListadoToolStripMenuItem.Name = "ImprimirListadoToolStripMenuItem"
        Me.ImprimirListadoToolStripMenuItem.Text = "&Imprimir Listado"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuevo, Me.btneditar, Me.btneliminar, Me.ToolStripSeparator1, Me.btnsave, Me.btncancel, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(920, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'btnnuevo
        '
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Text = "Nuevo"
        '
        'btneditar
        '
        Me.btneditar.Name = "btneditar"
        Me.btneditar.Text = "Editar"
        '
        'btneliminar
        '
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'btnsave
        '
        Me.btnsave.Enabled = False
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Text = "Guardar"
        '
        'btncancel
        '
        Me.btncancel.Enabled = False
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Text = "Cancelar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Imprimir Ficha"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Ayuda"
        '
        'lp1
        '
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.Location = New System.Drawing.Point(0, 49)
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(920, 26)
        Me.lp1.TabIndex = 2
        Me.lp1.Text = "Ficha de Cursos"
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 75)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(920, 545)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.db1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(912, 517)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Cursos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(0, 0)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(912, 494)
        Me.db1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Location = New System.Drawing.Point(0, 494)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(912, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(912, 517)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos del Curso"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtcod)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txttitulo)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtdescri)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cmbperiodo)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.nudur)
        Me.Panel2.Controls.Add(Me.lblplan)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.nuvence)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.cmbstatus)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.nucupos)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtidprof)
        Me.Panel2.Controls.Add(Me.txtprof)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.lbldates)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.lblalumnos)
        Me.Panel2.Controls.Add(Me.lblaccion)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(520, 232)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Datos del Curso"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "Código"
        '
        'txtcod
        '
        Me.txtcod.Location = New System.Drawing.Point(100, 25)
        Me.txtcod.MaxLength = 20
        Me.txtcod.Name = "txtcod"
        Me.txtcod.ReadOnly = True
        Me.txtcod.Size = New System.Drawing.Size(120, 23)
        Me.txtcod.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Text = "Título"
        '
        'txttitulo
        '
        Me.txttitulo.Location = New System.Drawing.Point(100, 53)
        Me.txttitulo.MaxLength = 100
        Me.txttitulo.Name = "txttitulo"
        Me.txttitulo.ReadOnly = True
        Me.txttitulo.Size = New System.Drawing.Size(410, 23)
        Me.txttitulo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Text = "Descripción"
        '
        'txtdescri
        '
        Me.txtdescri.Location = New System.Drawing.Point(100, 81)
        Me.txtdescri.MaxLength = 250
        Me.txtdescri.Name = "txtdescri"
        Me.txtdescri.ReadOnly = True
        Me.txtdescri.Size = New System.Drawing.Size(410, 23)
        Me.txtdescri.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.Text = "Tipo de Plan"
        '
        'cmbperiodo
        '
        Me.cmbperiodo.Enabled = False
        Me.cmbperiodo.Location = New System.Drawing.Point(100, 109)
        Me.cmbperiodo.Name = "cmbperiodo"
        Me.cmbperiodo.Size = New System.Drawing.Size(120, 23)
        Me.cmbperiodo.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(230, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.Text = "Duración"
        '
        'nudur
        '
        Me.nudur.Enabled = False
        Me.nudur.Location = New System.Drawing.Point(300, 109)
        Me.nudur.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudur.Name = "nudur"
        Me.nudur.Size = New System.Drawing.Size(60, 23)
        Me.nudur.TabIndex = 5
        '
        'lblplan
        '
        Me.lblplan.Location = New System.Drawing.Point(366, 112)
        Me.lblplan.Name = "lblplan"
        Me.lblplan.Size = New System.Drawing.Size(150, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 20)
        Me.Label8.Text = "Días Vence"
        '
        'nuvence
        '
        Me.nuvence.Enabled = False
        Me.nuvence.Location = New System.Drawing.Point(100, 137)
        Me.nuvence.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.nuvence.Name = "nuvence"
        Me.nuvence.Size = New System.Drawing.Size(60, 23)
        Me.nuvence.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(170, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.Text = "Estado"
        '
        'cmbstatus
        '
        Me.cmbstatus.Enabled = False
        Me.cmbstatus.Location = New System.Drawing.Point(222, 137)
        Me.cmbstatus.Name = "cmbstatus"
        Me.cmbstatus.Size = New System.Drawing.Size(120, 23)
        Me.cmbstatus.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(350, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 20)
        Me.Label11.Text = "Cupos"
        '
        'nucupos
        '
        Me.nucupos.Enabled = False
        Me.nucupos.Location = New System.Drawing.Point(400, 137)
        Me.nucupos.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nucupos.Name = "nucupos"
        Me.nucupos.Size = New System.Drawing.Size(70, 23)
        Me.nucupos.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 20)
        Me.Label12.Text = "Profesor"
        '
        'txtidprof
        '
        Me.txtidprof.Location = New System.Drawing.Point(100, 165)
        Me.txtidprof.Name = "txtidprof"
        Me.txtidprof.ReadOnly = True
        Me.txtidprof.Size = New System.Drawing.Size(50, 23)
        Me.txtidprof.TabIndex = 9
        '
        'txtprof
        '
        Me.txtprof.Location = New System.Drawing.Point(154, 165)
        Me.txtprof.Name = "txtprof"
        Me.txtprof.ReadOnly = True
        Me.txtprof.Size = New System.Drawing.Size(310, 23)
        Me.txtprof.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(468, 164)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 25)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(4, 198)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 20)
        Me.Label13.Text = "Creado"
        '
        'lbldates
        '
        Me.lbldates.Location = New System.Drawing.Point(100, 198)
        Me.lbldates.Name = "lbldates"
        Me.lbldates.Size = New System.Drawing.Size(120, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(230, 198)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Text = "Alumnos Inscritos"
        '
        'lblalumnos
        '
        Me.lblalumnos.Location = New System.Drawing.Point(345, 198)
        Me.lblalumnos.Name = "lblalumnos"
        Me.lblalumnos.Size = New System.Drawing.Size(60, 20)
        Me.lblalumnos.Text = "0"
        '
        'lblaccion
        '
        Me.lblaccion.Location = New System.Drawing.Point(470, 198)
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Size = New System.Drawing.Size(30, 20)
        Me.lblaccion.Text = "0"
        Me.lblaccion.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.txtinscribe)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtcuota)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.txtcuotaregi)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtprforf)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.lblmonemain)
        Me.Panel3.Controls.Add(Me.lblcanins)
        Me.Panel3.Controls.Add(Me.lblprecioins)
        Me.Panel3.Controls.Add(Me.lblmonchins)
        Me.Panel3.Controls.Add(Me.lblcan1)
        Me.Panel3.Controls.Add(Me.lblpreciop1)
        Me.Panel3.Controls.Add(Me.lblmonch1)
        Me.Panel3.Controls.Add(Me.lblcan2)
        Me.Panel3.Controls.Add(Me.lblpreciop2)
        Me.Panel3.Controls.Add(Me.lblmonch2)
        Me.Panel3.Location = New System.Drawing.Point(530, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(376, 232)
        Me.Panel3.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(376, 20)
        Me.Label10.Text = "Costos"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.Text = "Inscripción"
        '
        'txtinscribe
        '
        Me.txtinscribe.Location = New System.Drawing.Point(108, 25)
        Me.txtinscribe.Name = "txtinscribe"
        Me.txtinscribe.ReadOnly = True
        Me.txtinscribe.Size = New System.Drawing.Size(90, 23)
        Me.txtinscribe.TabIndex = 12
        Me.txtinscribe.Text = "0"
        Me.txtinscribe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(4, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 20)
        Me.Label16.Text = "Cuota"
        '
        'txtcuota
        '
        Me.txtcuota.Location = New System.Drawing.Point(108, 53)
        Me.txtcuota.Name = "txtcuota"
        Me.txtcuota.ReadOnly = True
        Me.txtcuota.Size = New System.Drawing.Size(90, 23)
        Me.txtcuota.TabIndex = 13
        Me.txtcuota.Text = "0"
        Me.txtcuota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(4, 84)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 20)
        Me.Label25.Text = "Cuota Régimen"
        '
        'txtcuotaregi
        '
        Me.txtcuotaregi.Location = New System.Drawing.Point(108, 81)
        Me.txtcuotaregi.Name = "txtcuotaregi"
        Me.txtcuotaregi.ReadOnly = True
        Me.txtcuotaregi.Size = New System.Drawing.Size(90, 23)
        Me.txtcuotaregi.TabIndex = 14
        Me.txtcuotaregi.Text = "0"
        Me.txtcuotaregi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.Text = "% Profesor"
        '
        'txtprforf
        '
        Me.txtprforf.Location = New System.Drawing.Point(108, 109)
        Me.txtprforf.Name = "txtprforf"
        Me.txtprforf.ReadOnly = True
        Me.txtprforf.Size = New System.Drawing.Size(90, 23)
        Me.txtprforf.TabIndex = 15
        Me.txtprforf.Text = "0"
        Me.txtprforf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(204, 140)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 20)
        Me.Label26.Text = "Moneda:"
        '
        'lblmonemain
        '
        Me.lblmonemain.Location = New System.Drawing.Point(276, 140)
        Me.lblmonemain.Name = "lblmonemain"
        Me.lblmonemain.Size = New System.Drawing.Size(96, 20)
        '
        'lblcanins
        '
        Me.lblcanins.Location = New System.Drawing.Point(202, 28)
        Me.lblcanins.Name = "lblcanins"
        Me.lblcanins.Size = New System.Drawing.Size(40, 20)
        '
        'lblprecioins
        '
        Me.lblprecioins.Location = New System.Drawing.Point(244, 28)
        Me.lblprecioins.Name = "lblprecioins"
        Me.lblprecioins.Size = New System.Drawing.Size(84, 20)
        Me.lblprecioins.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblmonchins
        '
        Me.lblmonchins.Location = New System.Drawing.Point(330, 28)
        Me.lblmonchins.Name = "lblmonchins"
        Me.lblmonchins.Size = New System.Drawing.Size(44, 20)
        '
        'lblcan1
        '
        Me.lblcan1.Location = New System.Drawing.Point(202, 56)
        Me.lblcan1.Name = "lblcan1"
        Me.lblcan1.Size = New System.Drawing.Size(40, 20)
        '
        'lblpreciop1
        '
        Me.lblpreciop1.Location = New System.Drawing.Point(244, 56)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(84, 20)
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblmonch1
        '
        Me.lblmonch1.Location = New System.Drawing.Point(330, 56)
        Me.lblmonch1.Name = "lblmonch1"
        Me.lblmonch1.Size = New System.Drawing.Size(44, 20)
        '
        'lblcan2
        '
        Me.lblcan2.Location = New System.Drawing.Point(202, 84)
        Me.lblcan2.Name = "lblcan2"
        Me.lblcan2.Size = New System.Drawing.Size(40, 20)
        '
        'lblpreciop2
        '
        Me.lblpreciop2.Location = New System.Drawing.Point(244, 84)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(84, 20)
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblmonch2
        '
        Me.lblmonch2.Location = New System.Drawing.Point(330, 84)
        Me.lblmonch2.Name = "lblmonch2"
        Me.lblmonch2.Size = New System.Drawing.Size(44, 20)
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(4, 240)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(902, 274)
        Me.TabControl2.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.db2)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(894, 246)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Alumnos y Cuotas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(0, 25)
        Me.db2.MultiSelect = False
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.db2.Size = New System.Drawing.Size(894, 195)
        Me.db2.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnpagar, Me.btnborrar, Me.ToolStripSeparator4, Me.ToolStripButton9, Me.ToolStripButton2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(894, 25)
        Me.ToolStrip2.TabIndex = 1
        '
        'btnpagar
        '
        Me.btnpagar.Enabled = False
        Me.btnpagar.Name = "btnpagar"
        Me.btnpagar.Text = "Pagar al Profesor"
        '
        'btnborrar
        '
        Me.btnborrar.Enabled = False
        Me.btnborrar.Name = "btnborrar"
        Me.btnborrar.Text = "Borrar Selección"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Imprimir Alumnos"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Histórico de Pagos al Profesor"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblalumnoto, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblcuotasven, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblselprpagar, 6, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 220)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(894, 26)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Alumnos del Curso"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Total Alumnos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblalumnoto
        '
        Me.lblalumnoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblalumnoto.Name = "lblalumnoto"
        Me.lblalumnoto.Text = "0"
        Me.lblalumnoto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Cuotas Vencidas"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcuotasven
        '
        Me.lblcuotasven.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcuotasven.Name = "lblcuotasven"
        Me.lblcuotasven.Text = "0"
        Me.lblcuotasven.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Cuotas por Pagar Prof."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblselprpagar
        '
        Me.lblselprpagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblselprpagar.Name = "lblselprpagar"
        Me.lblselprpagar.Text = "0"
        Me.lblselprpagar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(894, 246)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Leyenda"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.ForestGreen
        Me.Label21.Location = New System.Drawing.Point(10, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 20)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(46, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(400, 20)
        Me.Label22.Text = "Cuota pagada por el alumno y pagada al profesor"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Lime
        Me.Label27.Location = New System.Drawing.Point(10, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(46, 40)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(400, 20)
        Me.Label28.Text = "Cuota pagada por el alumno, pendiente de pago al profesor"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(10, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 20)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(46, 68)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(400, 20)
        Me.Label30.Text = "Cuota vencida sin pagar"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Label31.Location = New System.Drawing.Point(10, 96)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 20)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(46, 96)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(400, 20)
        Me.Label32.Text = "Cuota por vencer"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.Label36.Location = New System.Drawing.Point(10, 124)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 20)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(46, 124)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(400, 20)
        Me.Label37.Text = "Cuota marcada para pagar al profesor"
        '
        'Cursos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 620)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lp1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Cursos"
        Me.Text = "Ficha de Cursos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuvence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nucupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

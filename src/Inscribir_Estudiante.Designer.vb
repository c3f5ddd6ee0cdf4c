<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class inscribir
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(inscribir))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtgr = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.txtotros = New System.Windows.Forms.TextBox()
        Me.chOtros = New System.Windows.Forms.CheckBox()
        Me.chpadres = New System.Windows.Forms.CheckBox()
        Me.chseguro = New System.Windows.Forms.CheckBox()
        Me.chmatricula = New System.Windows.Forms.CheckBox()
        Me.tab1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.TxtPadres = New System.Windows.Forms.Label()
        Me.TxtSeguro = New System.Windows.Forms.Label()
        Me.Txtinscribe = New System.Windows.Forms.Label()
        Me.TxtTotalOtros = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbldeuda = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chk12 = New System.Windows.Forms.CheckBox()
        Me.chk11 = New System.Windows.Forms.CheckBox()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblinscribe = New System.Windows.Forms.Label()
        Me.lblmonthsel = New System.Windows.Forms.Label()
        Me.lblmesessel = New System.Windows.Forms.Label()
        Me.lblcuota3 = New System.Windows.Forms.Label()
        Me.lblcuota1 = New System.Windows.Forms.Label()
        Me.lblcuota2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lbli = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTototrosconcep = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.lblperiodototal = New System.Windows.Forms.Label()
        Me.lblmensualidad = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbregimen = New System.Windows.Forms.ComboBox()
        Me.lblgradoid = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblperiodoescolar = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblabonoreserva = New System.Windows.Forms.Label()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btninscribe = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(649, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(80, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Alumno"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Código ID"
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = True
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblidcl.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblidcl.Location = New System.Drawing.Point(12, 68)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(30, 13)
        Me.lblidcl.TabIndex = 94
        Me.lblidcl.Text = "0001"
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblname.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblname.Location = New System.Drawing.Point(80, 68)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(59, 13)
        Me.lblname.TabIndex = 95
        Me.lblname.Text = "Jose Perez"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 25)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Grado"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtgr
        '
        Me.txtgr.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtgr.FormattingEnabled = True
        Me.txtgr.Location = New System.Drawing.Point(76, 97)
        Me.txtgr.MaxLength = 10
        Me.txtgr.Name = "txtgr"
        Me.txtgr.Size = New System.Drawing.Size(247, 25)
        Me.txtgr.TabIndex = 125
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(302, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(192, 15)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Descripción personalizada de Otros"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdescribe
        '
        Me.txtdescribe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.Location = New System.Drawing.Point(302, 80)
        Me.txtdescribe.MaxLength = 40
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.Size = New System.Drawing.Size(245, 25)
        Me.txtdescribe.TabIndex = 110
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.BackColor = System.Drawing.Color.Transparent
        Me.chk1.Checked = True
        Me.chk1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1.Location = New System.Drawing.Point(7, 160)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(62, 21)
        Me.chk1.TabIndex = 108
        Me.chk1.Text = "Enero"
        Me.chk1.UseVisualStyleBackColor = False
        '
        'txtotros
        '
        Me.txtotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotros.Location = New System.Drawing.Point(170, 80)
        Me.txtotros.MaxLength = 12
        Me.txtotros.Name = "txtotros"
        Me.txtotros.Size = New System.Drawing.Size(126, 25)
        Me.txtotros.TabIndex = 107
        Me.txtotros.Text = "0"
        Me.txtotros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chOtros
        '
        Me.chOtros.BackColor = System.Drawing.Color.Transparent
        Me.chOtros.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chOtros.ForeColor = System.Drawing.Color.Black
        Me.chOtros.Location = New System.Drawing.Point(9, 81)
        Me.chOtros.Name = "chOtros"
        Me.chOtros.Size = New System.Drawing.Size(122, 24)
        Me.chOtros.TabIndex = 106
        Me.chOtros.Text = "Otro Especifico"
        Me.chOtros.UseVisualStyleBackColor = False
        '
        'chpadres
        '
        Me.chpadres.BackColor = System.Drawing.Color.Transparent
        Me.chpadres.Checked = True
        Me.chpadres.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chpadres.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chpadres.ForeColor = System.Drawing.Color.Black
        Me.chpadres.Location = New System.Drawing.Point(9, 56)
        Me.chpadres.Name = "chpadres"
        Me.chpadres.Size = New System.Drawing.Size(122, 24)
        Me.chpadres.TabIndex = 104
        Me.chpadres.Text = "Padres y Repres."
        Me.chpadres.UseVisualStyleBackColor = False
        '
        'chseguro
        '
        Me.chseguro.BackColor = System.Drawing.Color.Transparent
        Me.chseguro.Checked = True
        Me.chseguro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chseguro.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chseguro.ForeColor = System.Drawing.Color.Black
        Me.chseguro.Location = New System.Drawing.Point(9, 31)
        Me.chseguro.Name = "chseguro"
        Me.chseguro.Size = New System.Drawing.Size(122, 24)
        Me.chseguro.TabIndex = 102
        Me.chseguro.Text = "Seguro Escolar"
        Me.chseguro.UseVisualStyleBackColor = False
        '
        'chmatricula
        '
        Me.chmatricula.BackColor = System.Drawing.Color.Transparent
        Me.chmatricula.Checked = True
        Me.chmatricula.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chmatricula.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chmatricula.ForeColor = System.Drawing.Color.Black
        Me.chmatricula.Location = New System.Drawing.Point(9, 6)
        Me.chmatricula.Name = "chmatricula"
        Me.chmatricula.Size = New System.Drawing.Size(122, 24)
        Me.chmatricula.TabIndex = 0
        Me.chmatricula.Text = "Inscripción"
        Me.chmatricula.UseVisualStyleBackColor = False
        '
        'tab1
        '
        Me.tab1.Controls.Add(Me.TabPage1)
        Me.tab1.Controls.Add(Me.TabPage2)
        Me.tab1.Enabled = False
        Me.tab1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab1.Location = New System.Drawing.Point(11, 163)
        Me.tab1.Name = "tab1"
        Me.tab1.SelectedIndex = 0
        Me.tab1.Size = New System.Drawing.Size(626, 242)
        Me.tab1.TabIndex = 104
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.lblPedido)
        Me.TabPage1.Controls.Add(Me.TxtPadres)
        Me.TabPage1.Controls.Add(Me.TxtSeguro)
        Me.TabPage1.Controls.Add(Me.Txtinscribe)
        Me.TabPage1.Controls.Add(Me.TxtTotalOtros)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.lbldeuda)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.chk12)
        Me.TabPage1.Controls.Add(Me.chk11)
        Me.TabPage1.Controls.Add(Me.chk10)
        Me.TabPage1.Controls.Add(Me.chk9)
        Me.TabPage1.Controls.Add(Me.chk8)
        Me.TabPage1.Controls.Add(Me.chk7)
        Me.TabPage1.Controls.Add(Me.chk6)
        Me.TabPage1.Controls.Add(Me.chk5)
        Me.TabPage1.Controls.Add(Me.chk4)
        Me.TabPage1.Controls.Add(Me.chk3)
        Me.TabPage1.Controls.Add(Me.chk2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.chmatricula)
        Me.TabPage1.Controls.Add(Me.chseguro)
        Me.TabPage1.Controls.Add(Me.chpadres)
        Me.TabPage1.Controls.Add(Me.chOtros)
        Me.TabPage1.Controls.Add(Me.txtotros)
        Me.TabPage1.Controls.Add(Me.chk1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtdescribe)
        Me.TabPage1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(618, 212)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalles de facturación"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(338, 114)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(109, 13)
        Me.Label25.TabIndex = 335
        Me.Label25.Text = "Nro. Control Interno"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPedido
        '
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedido.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblPedido.Location = New System.Drawing.Point(452, 110)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(95, 20)
        Me.lblPedido.TabIndex = 336
        Me.lblPedido.Text = "0"
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtPadres
        '
        Me.TxtPadres.BackColor = System.Drawing.Color.Gray
        Me.TxtPadres.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtPadres.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtPadres.ForeColor = System.Drawing.Color.White
        Me.TxtPadres.Location = New System.Drawing.Point(168, 56)
        Me.TxtPadres.Name = "TxtPadres"
        Me.TxtPadres.Size = New System.Drawing.Size(128, 24)
        Me.TxtPadres.TabIndex = 336
        Me.TxtPadres.Text = "0,00"
        Me.TxtPadres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSeguro
        '
        Me.TxtSeguro.BackColor = System.Drawing.Color.Gray
        Me.TxtSeguro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtSeguro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtSeguro.ForeColor = System.Drawing.Color.White
        Me.TxtSeguro.Location = New System.Drawing.Point(168, 31)
        Me.TxtSeguro.Name = "TxtSeguro"
        Me.TxtSeguro.Size = New System.Drawing.Size(128, 24)
        Me.TxtSeguro.TabIndex = 335
        Me.TxtSeguro.Text = "0,00"
        Me.TxtSeguro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtinscribe
        '
        Me.Txtinscribe.BackColor = System.Drawing.Color.Gray
        Me.Txtinscribe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Txtinscribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Txtinscribe.ForeColor = System.Drawing.Color.White
        Me.Txtinscribe.Location = New System.Drawing.Point(168, 6)
        Me.Txtinscribe.Name = "Txtinscribe"
        Me.Txtinscribe.Size = New System.Drawing.Size(128, 24)
        Me.Txtinscribe.TabIndex = 334
        Me.Txtinscribe.Text = "0,00"
        Me.Txtinscribe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTotalOtros
        '
        Me.TxtTotalOtros.BackColor = System.Drawing.Color.Gray
        Me.TxtTotalOtros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtTotalOtros.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTotalOtros.ForeColor = System.Drawing.Color.White
        Me.TxtTotalOtros.Location = New System.Drawing.Point(168, 106)
        Me.TxtTotalOtros.Name = "TxtTotalOtros"
        Me.TxtTotalOtros.Size = New System.Drawing.Size(127, 24)
        Me.TxtTotalOtros.TabIndex = 333
        Me.TxtTotalOtros.Text = "0"
        Me.TxtTotalOtros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(398, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 24)
        Me.Label22.TabIndex = 332
        Me.Label22.Text = "Bs."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gray
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label21.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(131, 106)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 24)
        Me.Label21.TabIndex = 331
        Me.Label21.Text = "Bs."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Gray
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label20.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(131, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 24)
        Me.Label20.TabIndex = 330
        Me.Label20.Text = "Bs."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldeuda
        '
        Me.lbldeuda.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbldeuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbldeuda.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeuda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbldeuda.Location = New System.Drawing.Point(446, 30)
        Me.lbldeuda.Name = "lbldeuda"
        Me.lbldeuda.Size = New System.Drawing.Size(156, 24)
        Me.lbldeuda.TabIndex = 245
        Me.lbldeuda.Text = "1.500,00"
        Me.lbldeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gray
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(131, 56)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 24)
        Me.Label19.TabIndex = 329
        Me.Label19.Text = "Bs."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Gray
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(131, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 24)
        Me.Label18.TabIndex = 328
        Me.Label18.Text = "Bs."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gray
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(131, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 24)
        Me.Label16.TabIndex = 327
        Me.Label16.Text = "Bs."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(302, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(300, 24)
        Me.Label13.TabIndex = 265
        Me.Label13.Text = "Total saldo a pagar "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.BackColor = System.Drawing.Color.Transparent
        Me.chk12.Checked = True
        Me.chk12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk12.Location = New System.Drawing.Point(522, 181)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(74, 21)
        Me.chk12.TabIndex = 261
        Me.chk12.Text = "Febrero"
        Me.chk12.UseVisualStyleBackColor = False
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.BackColor = System.Drawing.Color.Transparent
        Me.chk11.Checked = True
        Me.chk11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk11.Location = New System.Drawing.Point(413, 181)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(74, 21)
        Me.chk11.TabIndex = 260
        Me.chk11.Text = "Febrero"
        Me.chk11.UseVisualStyleBackColor = False
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.BackColor = System.Drawing.Color.Transparent
        Me.chk10.Checked = True
        Me.chk10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk10.Location = New System.Drawing.Point(304, 181)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(74, 21)
        Me.chk10.TabIndex = 259
        Me.chk10.Text = "Febrero"
        Me.chk10.UseVisualStyleBackColor = False
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.BackColor = System.Drawing.Color.Transparent
        Me.chk9.Checked = True
        Me.chk9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk9.Location = New System.Drawing.Point(197, 181)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(74, 21)
        Me.chk9.TabIndex = 258
        Me.chk9.Text = "Febrero"
        Me.chk9.UseVisualStyleBackColor = False
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.BackColor = System.Drawing.Color.Transparent
        Me.chk8.Checked = True
        Me.chk8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk8.Location = New System.Drawing.Point(99, 181)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(74, 21)
        Me.chk8.TabIndex = 257
        Me.chk8.Text = "Febrero"
        Me.chk8.UseVisualStyleBackColor = False
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.BackColor = System.Drawing.Color.Transparent
        Me.chk7.Checked = True
        Me.chk7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk7.Location = New System.Drawing.Point(7, 181)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(62, 21)
        Me.chk7.TabIndex = 256
        Me.chk7.Text = "Enero"
        Me.chk7.UseVisualStyleBackColor = False
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.BackColor = System.Drawing.Color.Transparent
        Me.chk6.Checked = True
        Me.chk6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk6.Location = New System.Drawing.Point(522, 160)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(74, 21)
        Me.chk6.TabIndex = 255
        Me.chk6.Text = "Febrero"
        Me.chk6.UseVisualStyleBackColor = False
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.BackColor = System.Drawing.Color.Transparent
        Me.chk5.Checked = True
        Me.chk5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5.Location = New System.Drawing.Point(413, 160)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(74, 21)
        Me.chk5.TabIndex = 254
        Me.chk5.Text = "Febrero"
        Me.chk5.UseVisualStyleBackColor = False
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.BackColor = System.Drawing.Color.Transparent
        Me.chk4.Checked = True
        Me.chk4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4.Location = New System.Drawing.Point(304, 160)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(74, 21)
        Me.chk4.TabIndex = 253
        Me.chk4.Text = "Febrero"
        Me.chk4.UseVisualStyleBackColor = False
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.BackColor = System.Drawing.Color.Transparent
        Me.chk3.Checked = True
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk3.Location = New System.Drawing.Point(197, 160)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(74, 21)
        Me.chk3.TabIndex = 252
        Me.chk3.Text = "Febrero"
        Me.chk3.UseVisualStyleBackColor = False
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.BackColor = System.Drawing.Color.Transparent
        Me.chk2.Checked = True
        Me.chk2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2.Location = New System.Drawing.Point(99, 160)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(74, 21)
        Me.chk2.TabIndex = 251
        Me.chk2.Text = "Febrero"
        Me.chk2.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(4, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(612, 19)
        Me.Label9.TabIndex = 250
        Me.Label9.Text = "Meses a Pagar con la Inscripción por un Total de "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblinscribe)
        Me.GroupBox1.Controls.Add(Me.lblmonthsel)
        Me.GroupBox1.Controls.Add(Me.lblmesessel)
        Me.GroupBox1.Controls.Add(Me.lblcuota3)
        Me.GroupBox1.Controls.Add(Me.lblcuota1)
        Me.GroupBox1.Controls.Add(Me.lblcuota2)
        Me.GroupBox1.Location = New System.Drawing.Point(553, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(140, 135)
        Me.GroupBox1.TabIndex = 246
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ocultos"
        Me.GroupBox1.Visible = False
        '
        'lblinscribe
        '
        Me.lblinscribe.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinscribe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblinscribe.Location = New System.Drawing.Point(13, 58)
        Me.lblinscribe.Name = "lblinscribe"
        Me.lblinscribe.Size = New System.Drawing.Size(104, 20)
        Me.lblinscribe.TabIndex = 243
        Me.lblinscribe.Text = "1.500,00"
        Me.lblinscribe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinscribe.Visible = False
        '
        'lblmonthsel
        '
        Me.lblmonthsel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonthsel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblmonthsel.Location = New System.Drawing.Point(42, 80)
        Me.lblmonthsel.Name = "lblmonthsel"
        Me.lblmonthsel.Size = New System.Drawing.Size(26, 20)
        Me.lblmonthsel.TabIndex = 262
        Me.lblmonthsel.Text = "0"
        Me.lblmonthsel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmesessel
        '
        Me.lblmesessel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmesessel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblmesessel.Location = New System.Drawing.Point(16, 80)
        Me.lblmesessel.Name = "lblmesessel"
        Me.lblmesessel.Size = New System.Drawing.Size(108, 20)
        Me.lblmesessel.TabIndex = 264
        Me.lblmesessel.Text = "0"
        Me.lblmesessel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcuota3
        '
        Me.lblcuota3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuota3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuota3.Location = New System.Drawing.Point(13, 46)
        Me.lblcuota3.Name = "lblcuota3"
        Me.lblcuota3.Size = New System.Drawing.Size(104, 20)
        Me.lblcuota3.TabIndex = 242
        Me.lblcuota3.Text = "1.500,00"
        Me.lblcuota3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcuota3.Visible = False
        '
        'lblcuota1
        '
        Me.lblcuota1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuota1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuota1.Location = New System.Drawing.Point(11, 33)
        Me.lblcuota1.Name = "lblcuota1"
        Me.lblcuota1.Size = New System.Drawing.Size(104, 20)
        Me.lblcuota1.TabIndex = 238
        Me.lblcuota1.Text = "1.500,00"
        Me.lblcuota1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcuota1.Visible = False
        '
        'lblcuota2
        '
        Me.lblcuota2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuota2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuota2.Location = New System.Drawing.Point(13, 13)
        Me.lblcuota2.Name = "lblcuota2"
        Me.lblcuota2.Size = New System.Drawing.Size(104, 20)
        Me.lblcuota2.TabIndex = 240
        Me.lblcuota2.Text = "1.500,00"
        Me.lblcuota2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcuota2.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(9, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 24)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Total Otros Conceptos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lbli)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtTototrosconcep)
        Me.TabPage2.Controls.Add(Me.db1)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(618, 212)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Otros Conceptos"
        '
        'lbli
        '
        Me.lbli.AutoSize = True
        Me.lbli.Location = New System.Drawing.Point(335, 9)
        Me.lbli.Name = "lbli"
        Me.lbli.Size = New System.Drawing.Size(15, 17)
        Me.lbli.TabIndex = 132
        Me.lbli.Text = "0"
        Me.lbli.Visible = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(429, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 20)
        Me.Label15.TabIndex = 130
        Me.Label15.Text = "Total Otros Conceptos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTototrosconcep
        '
        Me.txtTototrosconcep.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTototrosconcep.Location = New System.Drawing.Point(429, 28)
        Me.txtTototrosconcep.MaxLength = 12
        Me.txtTototrosconcep.Name = "txtTototrosconcep"
        Me.txtTototrosconcep.ReadOnly = True
        Me.txtTototrosconcep.Size = New System.Drawing.Size(180, 29)
        Me.txtTototrosconcep.TabIndex = 129
        Me.txtTototrosconcep.Text = "0"
        Me.txtTototrosconcep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column1, Me.Column2, Me.Column3, Me.Column5, Me.Column4, Me.Column12, Me.Column7, Me.Column9, Me.Column11, Me.Column8, Me.Column10, Me.Column13, Me.Column14, Me.Column15})
        Me.db1.Location = New System.Drawing.Point(6, 63)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(606, 136)
        Me.db1.TabIndex = 8
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Detalle"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Precio"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Sub Total"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Iva"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "Tipo"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "Garantia"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "Departamento"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "Otros"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.HeaderText = "Seriales"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "Costo"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Visible = False
        '
        'Column13
        '
        Me.Column13.HeaderText = "Obligar"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.HeaderText = "CCE"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.HeaderText = "Empty"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'lp1
        '
        Me.lp1.BackColor = System.Drawing.Color.SteelBlue
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.Location = New System.Drawing.Point(0, 24)
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(649, 22)
        Me.lp1.TabIndex = 117
        Me.lp1.Text = "Datos del Alumno a Inscribir"
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblperiodototal
        '
        Me.lblperiodototal.BackColor = System.Drawing.Color.Transparent
        Me.lblperiodototal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblperiodototal.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblperiodototal.ForeColor = System.Drawing.Color.Maroon
        Me.lblperiodototal.Location = New System.Drawing.Point(480, 125)
        Me.lblperiodototal.Name = "lblperiodototal"
        Me.lblperiodototal.Size = New System.Drawing.Size(139, 20)
        Me.lblperiodototal.TabIndex = 245
        Me.lblperiodototal.Text = "1.500,00"
        Me.lblperiodototal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmensualidad
        '
        Me.lblmensualidad.BackColor = System.Drawing.Color.Transparent
        Me.lblmensualidad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblmensualidad.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmensualidad.ForeColor = System.Drawing.Color.Maroon
        Me.lblmensualidad.Location = New System.Drawing.Point(184, 125)
        Me.lblmensualidad.Name = "lblmensualidad"
        Me.lblmensualidad.Size = New System.Drawing.Size(139, 20)
        Me.lblmensualidad.TabIndex = 244
        Me.lblmensualidad.Text = "1.500,00"
        Me.lblmensualidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(331, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 25)
        Me.Label6.TabIndex = 223
        Me.Label6.Text = "Tipo de Mensualidad"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbregimen
        '
        Me.cmbregimen.Enabled = False
        Me.cmbregimen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbregimen.FormattingEnabled = True
        Me.cmbregimen.Location = New System.Drawing.Point(480, 97)
        Me.cmbregimen.Name = "cmbregimen"
        Me.cmbregimen.Size = New System.Drawing.Size(139, 25)
        Me.cmbregimen.TabIndex = 222
        Me.cmbregimen.Tag = "0"
        Me.cmbregimen.Text = "Estandar"
        '
        'lblgradoid
        '
        Me.lblgradoid.AutoSize = True
        Me.lblgradoid.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblgradoid.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblgradoid.Location = New System.Drawing.Point(624, 109)
        Me.lblgradoid.Name = "lblgradoid"
        Me.lblgradoid.Size = New System.Drawing.Size(13, 13)
        Me.lblgradoid.TabIndex = 131
        Me.lblgradoid.Text = "0"
        Me.lblgradoid.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(439, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 13)
        Me.Label8.TabIndex = 249
        Me.Label8.Text = "A Inscribir en este Periodo Escolar"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblperiodoescolar
        '
        Me.lblperiodoescolar.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblperiodoescolar.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblperiodoescolar.Location = New System.Drawing.Point(478, 66)
        Me.lblperiodoescolar.Name = "lblperiodoescolar"
        Me.lblperiodoescolar.Size = New System.Drawing.Size(139, 20)
        Me.lblperiodoescolar.TabIndex = 250
        Me.lblperiodoescolar.Text = "2018-2019"
        Me.lblperiodoescolar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 20)
        Me.Label5.TabIndex = 251
        Me.Label5.Text = "Costo de Mensualidad"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(331, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 20)
        Me.Label7.TabIndex = 252
        Me.Label7.Text = "Total Periodo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(12, 446)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(171, 27)
        Me.Label11.TabIndex = 322
        Me.Label11.Text = "Costo de Mensualidad"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotal
        '
        Me.lbltotal.BackColor = System.Drawing.Color.Gray
        Me.lbltotal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.White
        Me.lbltotal.Location = New System.Drawing.Point(221, 446)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(138, 27)
        Me.lbltotal.TabIndex = 321
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(12, 415)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(171, 27)
        Me.Label17.TabIndex = 323
        Me.Label17.Text = "Total abono de Reserva"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblabonoreserva
        '
        Me.lblabonoreserva.BackColor = System.Drawing.Color.Gray
        Me.lblabonoreserva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblabonoreserva.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblabonoreserva.ForeColor = System.Drawing.Color.White
        Me.lblabonoreserva.Location = New System.Drawing.Point(221, 415)
        Me.lblabonoreserva.Name = "lblabonoreserva"
        Me.lblabonoreserva.Size = New System.Drawing.Size(138, 27)
        Me.lblabonoreserva.TabIndex = 324
        Me.lblabonoreserva.Text = "0"
        Me.lblabonoreserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gray
        Me.Label23.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(184, 415)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 27)
        Me.Label23.TabIndex = 333
        Me.Label23.Text = "Bs."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(184, 446)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 27)
        Me.Label24.TabIndex = 334
        Me.Label24.Text = "Bs."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.delete1
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(217, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(105, 51)
        Me.Button4.TabIndex = 131
        Me.Button4.Text = "Remover"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.add
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(6, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(205, 51)
        Me.Button3.TabIndex = 103
        Me.Button3.Text = "Incluir Otros Conceptos"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(365, 411)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 62)
        Me.Button2.TabIndex = 103
        Me.Button2.Text = "&Regresar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btninscribe
        '
        Me.btninscribe.Enabled = False
        Me.btninscribe.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btninscribe.Image = My.Resources.Resources.inscribe
        Me.btninscribe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btninscribe.Location = New System.Drawing.Point(489, 411)
        Me.btninscribe.Name = "btninscribe"
        Me.btninscribe.Size = New System.Drawing.Size(148, 62)
        Me.btninscribe.TabIndex = 102
        Me.btninscribe.Text = "&Inscribir"
        Me.btninscribe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btninscribe.UseVisualStyleBackColor = True
        '
        'inscribir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.lblabonoreserva)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.lblgradoid)
        Me.Controls.Add(Me.lblperiodototal)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblmensualidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbregimen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtgr)
        Me.Controls.Add(Me.lp1)
        Me.Controls.Add(Me.tab1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btninscribe)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblperiodoescolar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "inscribir"
        Me.Text = "Inscribir en Periodo Escolar"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tab1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk12 As System.Windows.Forms.CheckBox
    Friend WithEvents lbli As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

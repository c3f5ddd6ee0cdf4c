<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InscribirCurso
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InscribirEnUnaFechaAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lbltotal = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lp1 = New System.Windows.Forms.Label
        Me.cmbregimen = New System.Windows.Forms.ComboBox
        Me.lblgalumno = New System.Windows.Forms.Label
        Me.lblrifalumno = New System.Windows.Forms.Label
        Me.lblrepresentante = New System.Windows.Forms.Label
        Me.lblci = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblidcl = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblcursoid = New System.Windows.Forms.Label
        Me.lblcurito = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtcod = New System.Windows.Forms.TextBox
        Me.btnrepresenta = New System.Windows.Forms.Button
        Me.chkcosto = New System.Windows.Forms.CheckBox
        Me.chksegescolar = New System.Windows.Forms.CheckBox
        Me.chkkit = New System.Windows.Forms.CheckBox
        Me.chkotrose = New System.Windows.Forms.CheckBox
        Me.txtdescribe = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblplan = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblcuotastotal = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblcuotacosto = New System.Windows.Forms.Label
        Me.txtotro = New System.Windows.Forms.TextBox
        Me.chkcuota = New System.Windows.Forms.CheckBox
        Me.lblcuota1 = New System.Windows.Forms.Label
        Me.lblcuota2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtCuota = New System.Windows.Forms.Label
        Me.TxtKit = New System.Windows.Forms.Label
        Me.TxtSeguro = New System.Windows.Forms.Label
        Me.TxtCostoIns = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.date1 = New System.Windows.Forms.DateTimePicker
        Me.lblinscribe = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblPedido = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(605, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InscribirEnUnaFechaAnteriorToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'InscribirEnUnaFechaAnteriorToolStripMenuItem
        '
        Me.InscribirEnUnaFechaAnteriorToolStripMenuItem.Name = "InscribirEnUnaFechaAnteriorToolStripMenuItem"
        Me.InscribirEnUnaFechaAnteriorToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.InscribirEnUnaFechaAnteriorToolStripMenuItem.Text = "&Inscribir en una Fecha Anterior"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(232, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(8, 397)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 65)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "&Salir"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.inscribe
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(436, 397)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 65)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "&Inscribir"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbltotal
        '
        Me.lbltotal.BackColor = System.Drawing.Color.DimGray
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.Yellow
        Me.lbltotal.Location = New System.Drawing.Point(115, 429)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(315, 33)
        Me.lbltotal.TabIndex = 105
        Me.lbltotal.Text = "0,00"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gray
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(115, 397)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(315, 32)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "Total Inscripción Bs. "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lp1
        '
        Me.lp1.BackColor = System.Drawing.Color.SteelBlue
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.Location = New System.Drawing.Point(0, 24)
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(510, 23)
        Me.lp1.TabIndex = 116
        Me.lp1.Text = "Datos del Alumno"
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbregimen
        '
        Me.cmbregimen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregimen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbregimen.FormattingEnabled = True
        Me.cmbregimen.Location = New System.Drawing.Point(133, 22)
        Me.cmbregimen.Name = "cmbregimen"
        Me.cmbregimen.Size = New System.Drawing.Size(162, 25)
        Me.cmbregimen.TabIndex = 3
        '
        'lblgalumno
        '
        Me.lblgalumno.AutoSize = True
        Me.lblgalumno.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgalumno.ForeColor = System.Drawing.Color.Blue
        Me.lblgalumno.Location = New System.Drawing.Point(232, 47)
        Me.lblgalumno.Name = "lblgalumno"
        Me.lblgalumno.Size = New System.Drawing.Size(131, 20)
        Me.lblgalumno.TabIndex = 192
        Me.lblgalumno.Text = "Yo Soy el Alumno"
        '
        'lblrifalumno
        '
        Me.lblrifalumno.AutoSize = True
        Me.lblrifalumno.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrifalumno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblrifalumno.Location = New System.Drawing.Point(109, 48)
        Me.lblrifalumno.Name = "lblrifalumno"
        Me.lblrifalumno.Size = New System.Drawing.Size(117, 20)
        Me.lblrifalumno.TabIndex = 196
        Me.lblrifalumno.Text = "123456789045"
        '
        'lblrepresentante
        '
        Me.lblrepresentante.AutoSize = True
        Me.lblrepresentante.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrepresentante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblrepresentante.Location = New System.Drawing.Point(220, 71)
        Me.lblrepresentante.Name = "lblrepresentante"
        Me.lblrepresentante.Size = New System.Drawing.Size(125, 20)
        Me.lblrepresentante.TabIndex = 193
        Me.lblrepresentante.Text = "Yo Soy el Alumno"
        '
        'lblci
        '
        Me.lblci.AutoSize = True
        Me.lblci.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblci.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblci.Location = New System.Drawing.Point(109, 71)
        Me.lblci.Name = "lblci"
        Me.lblci.Size = New System.Drawing.Size(105, 20)
        Me.lblci.TabIndex = 195
        Me.lblci.Text = "123456789045"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(14, 73)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 17)
        Me.Label45.TabIndex = 194
        Me.Label45.Text = "Representante:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(54, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 17)
        Me.Label27.TabIndex = 191
        Me.Label27.Text = "Alumno:"
        '
        'lblidcl
        '
        Me.lblidcl.BackColor = System.Drawing.Color.White
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblidcl.Location = New System.Drawing.Point(509, 24)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(96, 23)
        Me.lblidcl.TabIndex = 119
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(510, 23)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Datos del Curso a Inscribir"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcursoid
        '
        Me.lblcursoid.BackColor = System.Drawing.Color.White
        Me.lblcursoid.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcursoid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcursoid.Location = New System.Drawing.Point(509, 91)
        Me.lblcursoid.Name = "lblcursoid"
        Me.lblcursoid.Size = New System.Drawing.Size(96, 23)
        Me.lblcursoid.TabIndex = 199
        Me.lblcursoid.Text = "0"
        Me.lblcursoid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcurito
        '
        Me.lblcurito.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcurito.ForeColor = System.Drawing.Color.Blue
        Me.lblcurito.Location = New System.Drawing.Point(201, 117)
        Me.lblcurito.Name = "lblcurito"
        Me.lblcurito.Size = New System.Drawing.Size(395, 26)
        Me.lblcurito.TabIndex = 200
        Me.lblcurito.Text = "Yo Soy el Alumno"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 17)
        Me.Label17.TabIndex = 205
        Me.Label17.Text = "Código"
        '
        'txtcod
        '
        Me.txtcod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod.Location = New System.Drawing.Point(66, 117)
        Me.txtcod.MaxLength = 10
        Me.txtcod.Name = "txtcod"
        Me.txtcod.Size = New System.Drawing.Size(93, 25)
        Me.txtcod.TabIndex = 1
        '
        'btnrepresenta
        '
        Me.btnrepresenta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrepresenta.Location = New System.Drawing.Point(160, 117)
        Me.btnrepresenta.Name = "btnrepresenta"
        Me.btnrepresenta.Size = New System.Drawing.Size(35, 26)
        Me.btnrepresenta.TabIndex = 2
        Me.btnrepresenta.Text = "..."
        Me.btnrepresenta.UseVisualStyleBackColor = True
        '
        'chkcosto
        '
        Me.chkcosto.AutoSize = True
        Me.chkcosto.Checked = True
        Me.chkcosto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcosto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkcosto.Location = New System.Drawing.Point(9, 50)
        Me.chkcosto.Name = "chkcosto"
        Me.chkcosto.Size = New System.Drawing.Size(118, 19)
        Me.chkcosto.TabIndex = 12
        Me.chkcosto.Text = "Costo Inscripción"
        Me.chkcosto.UseVisualStyleBackColor = True
        '
        'chksegescolar
        '
        Me.chksegescolar.AutoSize = True
        Me.chksegescolar.Checked = True
        Me.chksegescolar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chksegescolar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksegescolar.Location = New System.Drawing.Point(9, 77)
        Me.chksegescolar.Name = "chksegescolar"
        Me.chksegescolar.Size = New System.Drawing.Size(103, 19)
        Me.chksegescolar.TabIndex = 13
        Me.chksegescolar.Text = "Seguro Escolar"
        Me.chksegescolar.UseVisualStyleBackColor = True
        '
        'chkkit
        '
        Me.chkkit.AutoSize = True
        Me.chkkit.Checked = True
        Me.chkkit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkkit.Location = New System.Drawing.Point(9, 103)
        Me.chkkit.Name = "chkkit"
        Me.chkkit.Size = New System.Drawing.Size(94, 19)
        Me.chkkit.TabIndex = 14
        Me.chkkit.Text = "Paquete / Kit"
        Me.chkkit.UseVisualStyleBackColor = True
        '
        'chkotrose
        '
        Me.chkotrose.AutoSize = True
        Me.chkotrose.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkotrose.Location = New System.Drawing.Point(9, 155)
        Me.chkotrose.Name = "chkotrose"
        Me.chkotrose.Size = New System.Drawing.Size(106, 19)
        Me.chkotrose.TabIndex = 16
        Me.chkotrose.Text = "Otro Especifico"
        Me.chkotrose.UseVisualStyleBackColor = True
        '
        'txtdescribe
        '
        Me.txtdescribe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.Location = New System.Drawing.Point(302, 151)
        Me.txtdescribe.MaxLength = 40
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Size = New System.Drawing.Size(280, 25)
        Me.txtdescribe.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 15)
        Me.Label6.TabIndex = 221
        Me.Label6.Text = "Tipo de Precio Cuota"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(314, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 22)
        Me.Label5.TabIndex = 222
        Me.Label5.Text = "Costo de Cuota"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblplan
        '
        Me.lblplan.AutoSize = True
        Me.lblplan.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblplan.Location = New System.Drawing.Point(447, 46)
        Me.lblplan.Name = "lblplan"
        Me.lblplan.Size = New System.Drawing.Size(117, 20)
        Me.lblplan.TabIndex = 224
        Me.lblplan.Text = "123456789045"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(406, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 17)
        Me.Label8.TabIndex = 223
        Me.Label8.Text = "Plan:"
        '
        'lblcuotastotal
        '
        Me.lblcuotastotal.AutoSize = True
        Me.lblcuotastotal.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuotastotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuotastotal.Location = New System.Drawing.Point(447, 73)
        Me.lblcuotastotal.Name = "lblcuotastotal"
        Me.lblcuotastotal.Size = New System.Drawing.Size(54, 20)
        Me.lblcuotastotal.TabIndex = 226
        Me.lblcuotastotal.Text = "12345"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(390, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 17)
        Me.Label13.TabIndex = 225
        Me.Label13.Text = "Cuotas:"
        '
        'lblcuotacosto
        '
        Me.lblcuotacosto.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuotacosto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuotacosto.Location = New System.Drawing.Point(447, 20)
        Me.lblcuotacosto.Name = "lblcuotacosto"
        Me.lblcuotacosto.Size = New System.Drawing.Size(104, 20)
        Me.lblcuotacosto.TabIndex = 228
        Me.lblcuotacosto.Text = "1.500,00"
        Me.lblcuotacosto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtotro
        '
        Me.txtotro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotro.Location = New System.Drawing.Point(171, 151)
        Me.txtotro.MaxLength = 12
        Me.txtotro.Name = "txtotro"
        Me.txtotro.ReadOnly = True
        Me.txtotro.Size = New System.Drawing.Size(124, 25)
        Me.txtotro.TabIndex = 8
        Me.txtotro.Text = "0"
        Me.txtotro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkcuota
        '
        Me.chkcuota.AutoSize = True
        Me.chkcuota.Checked = True
        Me.chkcuota.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcuota.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkcuota.Location = New System.Drawing.Point(9, 129)
        Me.chkcuota.Name = "chkcuota"
        Me.chkcuota.Size = New System.Drawing.Size(92, 19)
        Me.chkcuota.TabIndex = 15
        Me.chkcuota.Text = "Cuota Inicial"
        Me.chkcuota.UseVisualStyleBackColor = True
        '
        'lblcuota1
        '
        Me.lblcuota1.BackColor = System.Drawing.Color.Maroon
        Me.lblcuota1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuota1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuota1.Location = New System.Drawing.Point(543, 104)
        Me.lblcuota1.Name = "lblcuota1"
        Me.lblcuota1.Size = New System.Drawing.Size(39, 20)
        Me.lblcuota1.TabIndex = 234
        Me.lblcuota1.Text = "1.500,00"
        Me.lblcuota1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcuota1.Visible = False
        '
        'lblcuota2
        '
        Me.lblcuota2.BackColor = System.Drawing.Color.Maroon
        Me.lblcuota2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuota2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcuota2.Location = New System.Drawing.Point(543, 124)
        Me.lblcuota2.Name = "lblcuota2"
        Me.lblcuota2.Size = New System.Drawing.Size(39, 20)
        Me.lblcuota2.TabIndex = 236
        Me.lblcuota2.Text = "1.500,00"
        Me.lblcuota2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcuota2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtCuota)
        Me.GroupBox1.Controls.Add(Me.TxtKit)
        Me.GroupBox1.Controls.Add(Me.TxtSeguro)
        Me.GroupBox1.Controls.Add(Me.TxtCostoIns)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.date1)
        Me.GroupBox1.Controls.Add(Me.lblinscribe)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblcuotastotal)
        Me.GroupBox1.Controls.Add(Me.lblcuotacosto)
        Me.GroupBox1.Controls.Add(Me.lblcuota2)
        Me.GroupBox1.Controls.Add(Me.lblplan)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblcuota1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtotro)
        Me.GroupBox1.Controls.Add(Me.chkcuota)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkcosto)
        Me.GroupBox1.Controls.Add(Me.chksegescolar)
        Me.GroupBox1.Controls.Add(Me.cmbregimen)
        Me.GroupBox1.Controls.Add(Me.chkkit)
        Me.GroupBox1.Controls.Add(Me.chkotrose)
        Me.GroupBox1.Controls.Add(Me.txtdescribe)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 222)
        Me.GroupBox1.TabIndex = 237
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalles de Inscripción"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(301, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(192, 15)
        Me.Label12.TabIndex = 339
        Me.Label12.Text = "Descripción personalizada de Otros"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCuota
        '
        Me.TxtCuota.BackColor = System.Drawing.Color.Gray
        Me.TxtCuota.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtCuota.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtCuota.ForeColor = System.Drawing.Color.White
        Me.TxtCuota.Location = New System.Drawing.Point(167, 126)
        Me.TxtCuota.Name = "TxtCuota"
        Me.TxtCuota.Size = New System.Drawing.Size(128, 24)
        Me.TxtCuota.TabIndex = 338
        Me.TxtCuota.Text = "0,00"
        Me.TxtCuota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtKit
        '
        Me.TxtKit.BackColor = System.Drawing.Color.Gray
        Me.TxtKit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtKit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtKit.ForeColor = System.Drawing.Color.White
        Me.TxtKit.Location = New System.Drawing.Point(167, 100)
        Me.TxtKit.Name = "TxtKit"
        Me.TxtKit.Size = New System.Drawing.Size(128, 24)
        Me.TxtKit.TabIndex = 337
        Me.TxtKit.Text = "0,00"
        Me.TxtKit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSeguro
        '
        Me.TxtSeguro.BackColor = System.Drawing.Color.Gray
        Me.TxtSeguro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtSeguro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtSeguro.ForeColor = System.Drawing.Color.White
        Me.TxtSeguro.Location = New System.Drawing.Point(167, 74)
        Me.TxtSeguro.Name = "TxtSeguro"
        Me.TxtSeguro.Size = New System.Drawing.Size(128, 24)
        Me.TxtSeguro.TabIndex = 336
        Me.TxtSeguro.Text = "0,00"
        Me.TxtSeguro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCostoIns
        '
        Me.TxtCostoIns.BackColor = System.Drawing.Color.Gray
        Me.TxtCostoIns.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtCostoIns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TxtCostoIns.ForeColor = System.Drawing.Color.White
        Me.TxtCostoIns.Location = New System.Drawing.Point(167, 48)
        Me.TxtCostoIns.Name = "TxtCostoIns"
        Me.TxtCostoIns.Size = New System.Drawing.Size(128, 24)
        Me.TxtCostoIns.TabIndex = 335
        Me.TxtCostoIns.Text = "0,00"
        Me.TxtCostoIns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gray
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Gold
        Me.Label10.Location = New System.Drawing.Point(133, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 24)
        Me.Label10.TabIndex = 332
        Me.Label10.Text = "Bs."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Gold
        Me.Label9.Location = New System.Drawing.Point(133, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 24)
        Me.Label9.TabIndex = 331
        Me.Label9.Text = "Bs."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gray
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(133, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 24)
        Me.Label7.TabIndex = 330
        Me.Label7.Text = "Bs."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(133, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 24)
        Me.Label4.TabIndex = 329
        Me.Label4.Text = "Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gray
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.Gold
        Me.Label16.Location = New System.Drawing.Point(133, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 24)
        Me.Label16.TabIndex = 328
        Me.Label16.Text = "Bs."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(281, 179)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(301, 35)
        Me.Label3.TabIndex = 240
        Me.Label3.Text = "Especifica la fecha en que Inicia el CURSO y se realizarán los Calculos de Pago"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 238
        Me.Label2.Text = "Fecha de Inicio"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(133, 184)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(120, 22)
        Me.date1.TabIndex = 239
        '
        'lblinscribe
        '
        Me.lblinscribe.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinscribe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblinscribe.Location = New System.Drawing.Point(380, 98)
        Me.lblinscribe.Name = "lblinscribe"
        Me.lblinscribe.Size = New System.Drawing.Size(104, 20)
        Me.lblinscribe.TabIndex = 237
        Me.lblinscribe.Text = "1.500,00"
        Me.lblinscribe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinscribe.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(381, 378)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(109, 13)
        Me.Label25.TabIndex = 337
        Me.Label25.Text = "Nro. Control Interno"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPedido
        '
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedido.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblPedido.Location = New System.Drawing.Point(495, 374)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(95, 20)
        Me.lblPedido.TabIndex = 338
        Me.lblPedido.Text = "0"
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InscribirCurso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblPedido)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnrepresenta)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtcod)
        Me.Controls.Add(Me.lblcurito)
        Me.Controls.Add(Me.lblcursoid)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblgalumno)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.lblrifalumno)
        Me.Controls.Add(Me.lblrepresentante)
        Me.Controls.Add(Me.lblci)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.lp1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "InscribirCurso"
        Me.Text = "Menú de Inscripciones en Cursos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents cmbregimen As System.Windows.Forms.ComboBox
    Friend WithEvents lblgalumno As System.Windows.Forms.Label
    Friend WithEvents lblrifalumno As System.Windows.Forms.Label
    Friend WithEvents lblrepresentante As System.Windows.Forms.Label
    Friend WithEvents lblci As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcursoid As System.Windows.Forms.Label
    Friend WithEvents lblcurito As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtcod As System.Windows.Forms.TextBox
    Friend WithEvents btnrepresenta As System.Windows.Forms.Button
    Friend WithEvents chkcosto As System.Windows.Forms.CheckBox
    Friend WithEvents chksegescolar As System.Windows.Forms.CheckBox
    Friend WithEvents chkkit As System.Windows.Forms.CheckBox
    Friend WithEvents chkotrose As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblplan As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblcuotastotal As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblcuotacosto As System.Windows.Forms.Label
    Friend WithEvents txtotro As System.Windows.Forms.TextBox
    Friend WithEvents chkcuota As System.Windows.Forms.CheckBox
    Friend WithEvents lblcuota1 As System.Windows.Forms.Label
    Friend WithEvents lblcuota2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblinscribe As System.Windows.Forms.Label
    Friend WithEvents InscribirEnUnaFechaAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtCuota As System.Windows.Forms.Label
    Friend WithEvents TxtKit As System.Windows.Forms.Label
    Friend WithEvents TxtSeguro As System.Windows.Forms.Label
    Friend WithEvents TxtCostoIns As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblPedido As System.Windows.Forms.Label
End Class

Partial Class act_deuda
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(act_deuda))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmddel = New System.Windows.Forms.Button()
        Me.cmdfact = New System.Windows.Forms.Button()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb12 = New System.Windows.Forms.TextBox()
        Me.tb11 = New System.Windows.Forms.TextBox()
        Me.tb10 = New System.Windows.Forms.TextBox()
        Me.tb9 = New System.Windows.Forms.TextBox()
        Me.tb8 = New System.Windows.Forms.TextBox()
        Me.tb7 = New System.Windows.Forms.TextBox()
        Me.ta12 = New System.Windows.Forms.TextBox()
        Me.ta11 = New System.Windows.Forms.TextBox()
        Me.ta10 = New System.Windows.Forms.TextBox()
        Me.ta9 = New System.Windows.Forms.TextBox()
        Me.ta8 = New System.Windows.Forms.TextBox()
        Me.ta7 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb6 = New System.Windows.Forms.TextBox()
        Me.tb5 = New System.Windows.Forms.TextBox()
        Me.tb4 = New System.Windows.Forms.TextBox()
        Me.tb3 = New System.Windows.Forms.TextBox()
        Me.tb2 = New System.Windows.Forms.TextBox()
        Me.tb1 = New System.Windows.Forms.TextBox()
        Me.ta6 = New System.Windows.Forms.TextBox()
        Me.ta5 = New System.Windows.Forms.TextBox()
        Me.ta4 = New System.Windows.Forms.TextBox()
        Me.ta3 = New System.Windows.Forms.TextBox()
        Me.ta2 = New System.Windows.Forms.TextBox()
        Me.ta1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tc12 = New System.Windows.Forms.TextBox()
        Me.l12 = New System.Windows.Forms.Label()
        Me.tc11 = New System.Windows.Forms.TextBox()
        Me.l11 = New System.Windows.Forms.Label()
        Me.tc10 = New System.Windows.Forms.TextBox()
        Me.l10 = New System.Windows.Forms.Label()
        Me.tc9 = New System.Windows.Forms.TextBox()
        Me.l9 = New System.Windows.Forms.Label()
        Me.tc8 = New System.Windows.Forms.TextBox()
        Me.l8 = New System.Windows.Forms.Label()
        Me.tc7 = New System.Windows.Forms.TextBox()
        Me.l7 = New System.Windows.Forms.Label()
        Me.tc6 = New System.Windows.Forms.TextBox()
        Me.l6 = New System.Windows.Forms.Label()
        Me.tc5 = New System.Windows.Forms.TextBox()
        Me.l5 = New System.Windows.Forms.Label()
        Me.tc4 = New System.Windows.Forms.TextBox()
        Me.l4 = New System.Windows.Forms.Label()
        Me.tc3 = New System.Windows.Forms.TextBox()
        Me.l3 = New System.Windows.Forms.Label()
        Me.tc2 = New System.Windows.Forms.TextBox()
        Me.l2 = New System.Windows.Forms.Label()
        Me.tc1 = New System.Windows.Forms.TextBox()
        Me.l1 = New System.Windows.Forms.Label()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CHKtodos = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcostoinscribe = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblmuestra = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.pb2 = New System.Windows.Forms.ProgressBar()
        Me.grp1.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(813, 32)
        Me.Label2.TabIndex = 174
        Me.Label2.Text = "Asistente para Migrar deuda a nuevo esquema de pago"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(24, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 17)
        Me.Label1.TabIndex = 176
        Me.Label1.Text = "Periodo Escolar Afectado"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(192, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 17)
        Me.Label3.TabIndex = 177
        Me.Label3.Text = "Periodo Escolar Afectado"
        '
        'cmddel
        '
        Me.cmddel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddel.ForeColor = System.Drawing.Color.Black
        Me.cmddel.Image = CType(resources.GetObject("cmddel.Image"), System.Drawing.Image)
        Me.cmddel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmddel.Location = New System.Drawing.Point(586, 184)
        Me.cmddel.Name = "cmddel"
        Me.cmddel.Size = New System.Drawing.Size(206, 56)
        Me.cmddel.TabIndex = 216
        Me.cmddel.Text = "&Salir"
        Me.cmddel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmddel.UseVisualStyleBackColor = True
        '
        'cmdfact
        '
        Me.cmdfact.BackColor = System.Drawing.Color.White
        Me.cmdfact.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdfact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdfact.Image = CType(resources.GetObject("cmdfact.Image"), System.Drawing.Image)
        Me.cmdfact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdfact.Location = New System.Drawing.Point(586, 107)
        Me.cmdfact.Name = "cmdfact"
        Me.cmdfact.Size = New System.Drawing.Size(206, 74)
        Me.cmdfact.TabIndex = 215
        Me.cmdfact.Text = "Aplicar Cambios"
        Me.cmdfact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdfact.UseVisualStyleBackColor = False
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.Label9)
        Me.grp1.Controls.Add(Me.Label7)
        Me.grp1.Controls.Add(Me.Label8)
        Me.grp1.Controls.Add(Me.tb12)
        Me.grp1.Controls.Add(Me.tb11)
        Me.grp1.Controls.Add(Me.tb10)
        Me.grp1.Controls.Add(Me.tb9)
        Me.grp1.Controls.Add(Me.tb8)
        Me.grp1.Controls.Add(Me.tb7)
        Me.grp1.Controls.Add(Me.ta12)
        Me.grp1.Controls.Add(Me.ta11)
        Me.grp1.Controls.Add(Me.ta10)
        Me.grp1.Controls.Add(Me.ta9)
        Me.grp1.Controls.Add(Me.ta8)
        Me.grp1.Controls.Add(Me.ta7)
        Me.grp1.Controls.Add(Me.Label6)
        Me.grp1.Controls.Add(Me.Label5)
        Me.grp1.Controls.Add(Me.tb6)
        Me.grp1.Controls.Add(Me.tb5)
        Me.grp1.Controls.Add(Me.tb4)
        Me.grp1.Controls.Add(Me.tb3)
        Me.grp1.Controls.Add(Me.tb2)
        Me.grp1.Controls.Add(Me.tb1)
        Me.grp1.Controls.Add(Me.ta6)
        Me.grp1.Controls.Add(Me.ta5)
        Me.grp1.Controls.Add(Me.ta4)
        Me.grp1.Controls.Add(Me.ta3)
        Me.grp1.Controls.Add(Me.ta2)
        Me.grp1.Controls.Add(Me.ta1)
        Me.grp1.Controls.Add(Me.Label4)
        Me.grp1.Controls.Add(Me.tc12)
        Me.grp1.Controls.Add(Me.l12)
        Me.grp1.Controls.Add(Me.tc11)
        Me.grp1.Controls.Add(Me.l11)
        Me.grp1.Controls.Add(Me.tc10)
        Me.grp1.Controls.Add(Me.l10)
        Me.grp1.Controls.Add(Me.tc9)
        Me.grp1.Controls.Add(Me.l9)
        Me.grp1.Controls.Add(Me.tc8)
        Me.grp1.Controls.Add(Me.l8)
        Me.grp1.Controls.Add(Me.tc7)
        Me.grp1.Controls.Add(Me.l7)
        Me.grp1.Controls.Add(Me.tc6)
        Me.grp1.Controls.Add(Me.l6)
        Me.grp1.Controls.Add(Me.tc5)
        Me.grp1.Controls.Add(Me.l5)
        Me.grp1.Controls.Add(Me.tc4)
        Me.grp1.Controls.Add(Me.l4)
        Me.grp1.Controls.Add(Me.tc3)
        Me.grp1.Controls.Add(Me.l3)
        Me.grp1.Controls.Add(Me.tc2)
        Me.grp1.Controls.Add(Me.l2)
        Me.grp1.Controls.Add(Me.tc1)
        Me.grp1.Controls.Add(Me.l1)
        Me.grp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1.Location = New System.Drawing.Point(12, 274)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(793, 237)
        Me.grp1.TabIndex = 217
        Me.grp1.TabStop = False
        Me.grp1.Text = "Mensualidades"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(12, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 17)
        Me.Label9.TabIndex = 230
        Me.Label9.Text = "Mensualidad 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(12, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 17)
        Me.Label7.TabIndex = 229
        Me.Label7.Text = "Mensualidad 3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(12, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 17)
        Me.Label8.TabIndex = 228
        Me.Label8.Text = "Mensualidad 2"
        '
        'tb12
        '
        Me.tb12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb12.Location = New System.Drawing.Point(671, 208)
        Me.tb12.MaxLength = 12
        Me.tb12.Name = "tb12"
        Me.tb12.Size = New System.Drawing.Size(106, 25)
        Me.tb12.TabIndex = 227
        Me.tb12.Text = "0"
        Me.tb12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb11
        '
        Me.tb11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb11.Location = New System.Drawing.Point(560, 208)
        Me.tb11.MaxLength = 12
        Me.tb11.Name = "tb11"
        Me.tb11.Size = New System.Drawing.Size(106, 25)
        Me.tb11.TabIndex = 226
        Me.tb11.Text = "0"
        Me.tb11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb10
        '
        Me.tb10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb10.Location = New System.Drawing.Point(449, 208)
        Me.tb10.MaxLength = 12
        Me.tb10.Name = "tb10"
        Me.tb10.Size = New System.Drawing.Size(106, 25)
        Me.tb10.TabIndex = 225
        Me.tb10.Text = "0"
        Me.tb10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb9
        '
        Me.tb9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb9.Location = New System.Drawing.Point(338, 208)
        Me.tb9.MaxLength = 12
        Me.tb9.Name = "tb9"
        Me.tb9.Size = New System.Drawing.Size(106, 25)
        Me.tb9.TabIndex = 224
        Me.tb9.Text = "0"
        Me.tb9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb8
        '
        Me.tb8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb8.Location = New System.Drawing.Point(227, 208)
        Me.tb8.MaxLength = 12
        Me.tb8.Name = "tb8"
        Me.tb8.Size = New System.Drawing.Size(106, 25)
        Me.tb8.TabIndex = 223
        Me.tb8.Text = "0"
        Me.tb8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb7
        '
        Me.tb7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb7.Location = New System.Drawing.Point(116, 208)
        Me.tb7.MaxLength = 12
        Me.tb7.Name = "tb7"
        Me.tb7.Size = New System.Drawing.Size(106, 25)
        Me.tb7.TabIndex = 222
        Me.tb7.Text = "0"
        Me.tb7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta12
        '
        Me.ta12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta12.Location = New System.Drawing.Point(671, 181)
        Me.ta12.MaxLength = 12
        Me.ta12.Name = "ta12"
        Me.ta12.Size = New System.Drawing.Size(106, 25)
        Me.ta12.TabIndex = 221
        Me.ta12.Text = "0"
        Me.ta12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta11
        '
        Me.ta11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta11.Location = New System.Drawing.Point(560, 181)
        Me.ta11.MaxLength = 12
        Me.ta11.Name = "ta11"
        Me.ta11.Size = New System.Drawing.Size(106, 25)
        Me.ta11.TabIndex = 220
        Me.ta11.Text = "0"
        Me.ta11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta10
        '
        Me.ta10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta10.Location = New System.Drawing.Point(449, 181)
        Me.ta10.MaxLength = 12
        Me.ta10.Name = "ta10"
        Me.ta10.Size = New System.Drawing.Size(106, 25)
        Me.ta10.TabIndex = 219
        Me.ta10.Text = "0"
        Me.ta10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta9
        '
        Me.ta9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta9.Location = New System.Drawing.Point(338, 181)
        Me.ta9.MaxLength = 12
        Me.ta9.Name = "ta9"
        Me.ta9.Size = New System.Drawing.Size(106, 25)
        Me.ta9.TabIndex = 218
        Me.ta9.Text = "0"
        Me.ta9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta8
        '
        Me.ta8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta8.Location = New System.Drawing.Point(227, 181)
        Me.ta8.MaxLength = 12
        Me.ta8.Name = "ta8"
        Me.ta8.Size = New System.Drawing.Size(106, 25)
        Me.ta8.TabIndex = 217
        Me.ta8.Text = "0"
        Me.ta8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta7
        '
        Me.ta7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta7.Location = New System.Drawing.Point(116, 181)
        Me.ta7.MaxLength = 12
        Me.ta7.Name = "ta7"
        Me.ta7.Size = New System.Drawing.Size(106, 25)
        Me.ta7.TabIndex = 216
        Me.ta7.Text = "0"
        Me.ta7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(12, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 17)
        Me.Label6.TabIndex = 215
        Me.Label6.Text = "Mensualidad 3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(12, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 17)
        Me.Label5.TabIndex = 214
        Me.Label5.Text = "Mensualidad 2"
        '
        'tb6
        '
        Me.tb6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb6.Location = New System.Drawing.Point(671, 96)
        Me.tb6.MaxLength = 12
        Me.tb6.Name = "tb6"
        Me.tb6.Size = New System.Drawing.Size(106, 25)
        Me.tb6.TabIndex = 213
        Me.tb6.Text = "0"
        Me.tb6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb5
        '
        Me.tb5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb5.Location = New System.Drawing.Point(560, 96)
        Me.tb5.MaxLength = 12
        Me.tb5.Name = "tb5"
        Me.tb5.Size = New System.Drawing.Size(106, 25)
        Me.tb5.TabIndex = 212
        Me.tb5.Text = "0"
        Me.tb5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb4
        '
        Me.tb4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb4.Location = New System.Drawing.Point(449, 96)
        Me.tb4.MaxLength = 12
        Me.tb4.Name = "tb4"
        Me.tb4.Size = New System.Drawing.Size(106, 25)
        Me.tb4.TabIndex = 211
        Me.tb4.Text = "0"
        Me.tb4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb3
        '
        Me.tb3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb3.Location = New System.Drawing.Point(338, 96)
        Me.tb3.MaxLength = 12
        Me.tb3.Name = "tb3"
        Me.tb3.Size = New System.Drawing.Size(106, 25)
        Me.tb3.TabIndex = 210
        Me.tb3.Text = "0"
        Me.tb3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb2
        '
        Me.tb2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb2.Location = New System.Drawing.Point(227, 96)
        Me.tb2.MaxLength = 12
        Me.tb2.Name = "tb2"
        Me.tb2.Size = New System.Drawing.Size(106, 25)
        Me.tb2.TabIndex = 209
        Me.tb2.Text = "0"
        Me.tb2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb1
        '
        Me.tb1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb1.Location = New System.Drawing.Point(116, 96)
        Me.tb1.MaxLength = 12
        Me.tb1.Name = "tb1"
        Me.tb1.Size = New System.Drawing.Size(106, 25)
        Me.tb1.TabIndex = 208
        Me.tb1.Text = "0"
        Me.tb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta6
        '
        Me.ta6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta6.Location = New System.Drawing.Point(671, 69)
        Me.ta6.MaxLength = 12
        Me.ta6.Name = "ta6"
        Me.ta6.Size = New System.Drawing.Size(106, 25)
        Me.ta6.TabIndex = 207
        Me.ta6.Text = "0"
        Me.ta6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta5
        '
        Me.ta5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta5.Location = New System.Drawing.Point(560, 69)
        Me.ta5.MaxLength = 12
        Me.ta5.Name = "ta5"
        Me.ta5.Size = New System.Drawing.Size(106, 25)
        Me.ta5.TabIndex = 206
        Me.ta5.Text = "0"
        Me.ta5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta4
        '
        Me.ta4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta4.Location = New System.Drawing.Point(449, 69)
        Me.ta4.MaxLength = 12
        Me.ta4.Name = "ta4"
        Me.ta4.Size = New System.Drawing.Size(106, 25)
        Me.ta4.TabIndex = 205
        Me.ta4.Text = "0"
        Me.ta4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta3
        '
        Me.ta3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta3.Location = New System.Drawing.Point(338, 69)
        Me.ta3.MaxLength = 12
        Me.ta3.Name = "ta3"
        Me.ta3.Size = New System.Drawing.Size(106, 25)
        Me.ta3.TabIndex = 204
        Me.ta3.Text = "0"
        Me.ta3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta2
        '
        Me.ta2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta2.Location = New System.Drawing.Point(227, 69)
        Me.ta2.MaxLength = 12
        Me.ta2.Name = "ta2"
        Me.ta2.Size = New System.Drawing.Size(106, 25)
        Me.ta2.TabIndex = 203
        Me.ta2.Text = "0"
        Me.ta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ta1
        '
        Me.ta1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ta1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ta1.Location = New System.Drawing.Point(116, 69)
        Me.ta1.MaxLength = 12
        Me.ta1.Name = "ta1"
        Me.ta1.Size = New System.Drawing.Size(106, 25)
        Me.ta1.TabIndex = 202
        Me.ta1.Text = "0"
        Me.ta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 17)
        Me.Label4.TabIndex = 201
        Me.Label4.Text = "Mensualidad 1"
        '
        'tc12
        '
        Me.tc12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc12.Location = New System.Drawing.Point(671, 154)
        Me.tc12.MaxLength = 12
        Me.tc12.Name = "tc12"
        Me.tc12.Size = New System.Drawing.Size(106, 25)
        Me.tc12.TabIndex = 200
        Me.tc12.Text = "0"
        Me.tc12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l12
        '
        Me.l12.BackColor = System.Drawing.Color.Gray
        Me.l12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l12.ForeColor = System.Drawing.Color.Yellow
        Me.l12.Location = New System.Drawing.Point(672, 124)
        Me.l12.Name = "l12"
        Me.l12.Size = New System.Drawing.Size(105, 27)
        Me.l12.TabIndex = 199
        Me.l12.Text = "Enero"
        Me.l12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc11
        '
        Me.tc11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc11.Location = New System.Drawing.Point(560, 154)
        Me.tc11.MaxLength = 12
        Me.tc11.Name = "tc11"
        Me.tc11.Size = New System.Drawing.Size(106, 25)
        Me.tc11.TabIndex = 198
        Me.tc11.Text = "0"
        Me.tc11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l11
        '
        Me.l11.BackColor = System.Drawing.Color.Gray
        Me.l11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l11.ForeColor = System.Drawing.Color.Yellow
        Me.l11.Location = New System.Drawing.Point(561, 124)
        Me.l11.Name = "l11"
        Me.l11.Size = New System.Drawing.Size(105, 27)
        Me.l11.TabIndex = 197
        Me.l11.Text = "Enero"
        Me.l11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc10
        '
        Me.tc10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc10.Location = New System.Drawing.Point(449, 154)
        Me.tc10.MaxLength = 12
        Me.tc10.Name = "tc10"
        Me.tc10.Size = New System.Drawing.Size(106, 25)
        Me.tc10.TabIndex = 196
        Me.tc10.Text = "0"
        Me.tc10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l10
        '
        Me.l10.BackColor = System.Drawing.Color.Gray
        Me.l10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l10.ForeColor = System.Drawing.Color.Yellow
        Me.l10.Location = New System.Drawing.Point(450, 124)
        Me.l10.Name = "l10"
        Me.l10.Size = New System.Drawing.Size(105, 27)
        Me.l10.TabIndex = 195
        Me.l10.Text = "Enero"
        Me.l10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc9
        '
        Me.tc9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc9.Location = New System.Drawing.Point(338, 154)
        Me.tc9.MaxLength = 12
        Me.tc9.Name = "tc9"
        Me.tc9.Size = New System.Drawing.Size(106, 25)
        Me.tc9.TabIndex = 194
        Me.tc9.Text = "0"
        Me.tc9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l9
        '
        Me.l9.BackColor = System.Drawing.Color.Gray
        Me.l9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l9.ForeColor = System.Drawing.Color.Yellow
        Me.l9.Location = New System.Drawing.Point(339, 124)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(105, 27)
        Me.l9.TabIndex = 193
        Me.l9.Text = "Enero"
        Me.l9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc8
        '
        Me.tc8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc8.Location = New System.Drawing.Point(227, 154)
        Me.tc8.MaxLength = 12
        Me.tc8.Name = "tc8"
        Me.tc8.Size = New System.Drawing.Size(106, 25)
        Me.tc8.TabIndex = 192
        Me.tc8.Text = "0"
        Me.tc8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l8
        '
        Me.l8.BackColor = System.Drawing.Color.Gray
        Me.l8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l8.ForeColor = System.Drawing.Color.Yellow
        Me.l8.Location = New System.Drawing.Point(228, 124)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(105, 27)
        Me.l8.TabIndex = 191
        Me.l8.Text = "Enero"
        Me.l8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc7
        '
        Me.tc7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc7.Location = New System.Drawing.Point(116, 154)
        Me.tc7.MaxLength = 12
        Me.tc7.Name = "tc7"
        Me.tc7.Size = New System.Drawing.Size(106, 25)
        Me.tc7.TabIndex = 190
        Me.tc7.Text = "0"
        Me.tc7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l7
        '
        Me.l7.BackColor = System.Drawing.Color.Gray
        Me.l7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l7.ForeColor = System.Drawing.Color.Yellow
        Me.l7.Location = New System.Drawing.Point(117, 124)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(105, 27)
        Me.l7.TabIndex = 189
        Me.l7.Text = "Enero"
        Me.l7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc6
        '
        Me.tc6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc6.Location = New System.Drawing.Point(671, 42)
        Me.tc6.MaxLength = 12
        Me.tc6.Name = "tc6"
        Me.tc6.Size = New System.Drawing.Size(106, 25)
        Me.tc6.TabIndex = 188
        Me.tc6.Text = "0"
        Me.tc6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l6
        '
        Me.l6.BackColor = System.Drawing.Color.Gray
        Me.l6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l6.ForeColor = System.Drawing.Color.Yellow
        Me.l6.Location = New System.Drawing.Point(672, 12)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(105, 27)
        Me.l6.TabIndex = 187
        Me.l6.Text = "Enero"
        Me.l6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc5
        '
        Me.tc5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc5.Location = New System.Drawing.Point(560, 42)
        Me.tc5.MaxLength = 12
        Me.tc5.Name = "tc5"
        Me.tc5.Size = New System.Drawing.Size(106, 25)
        Me.tc5.TabIndex = 186
        Me.tc5.Text = "0"
        Me.tc5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.Gray
        Me.l5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5.ForeColor = System.Drawing.Color.Yellow
        Me.l5.Location = New System.Drawing.Point(561, 12)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(105, 27)
        Me.l5.TabIndex = 185
        Me.l5.Text = "Enero"
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc4
        '
        Me.tc4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc4.Location = New System.Drawing.Point(449, 42)
        Me.tc4.MaxLength = 12
        Me.tc4.Name = "tc4"
        Me.tc4.Size = New System.Drawing.Size(106, 25)
        Me.tc4.TabIndex = 184
        Me.tc4.Text = "0"
        Me.tc4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.Gray
        Me.l4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.ForeColor = System.Drawing.Color.Yellow
        Me.l4.Location = New System.Drawing.Point(450, 12)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(105, 27)
        Me.l4.TabIndex = 183
        Me.l4.Text = "Enero"
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc3
        '
        Me.tc3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc3.Location = New System.Drawing.Point(338, 42)
        Me.tc3.MaxLength = 12
        Me.tc3.Name = "tc3"
        Me.tc3.Size = New System.Drawing.Size(106, 25)
        Me.tc3.TabIndex = 182
        Me.tc3.Text = "0"
        Me.tc3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.Gray
        Me.l3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.ForeColor = System.Drawing.Color.Yellow
        Me.l3.Location = New System.Drawing.Point(339, 12)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(105, 27)
        Me.l3.TabIndex = 181
        Me.l3.Text = "Enero"
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc2
        '
        Me.tc2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc2.Location = New System.Drawing.Point(227, 42)
        Me.tc2.MaxLength = 12
        Me.tc2.Name = "tc2"
        Me.tc2.Size = New System.Drawing.Size(106, 25)
        Me.tc2.TabIndex = 180
        Me.tc2.Text = "0"
        Me.tc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.Gray
        Me.l2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.ForeColor = System.Drawing.Color.Yellow
        Me.l2.Location = New System.Drawing.Point(228, 12)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(105, 27)
        Me.l2.TabIndex = 179
        Me.l2.Text = "Enero"
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc1
        '
        Me.tc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc1.Location = New System.Drawing.Point(116, 42)
        Me.tc1.MaxLength = 12
        Me.tc1.Name = "tc1"
        Me.tc1.Size = New System.Drawing.Size(106, 25)
        Me.tc1.TabIndex = 178
        Me.tc1.Text = "0"
        Me.tc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.Gray
        Me.l1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ForeColor = System.Drawing.Color.Yellow
        Me.l1.Location = New System.Drawing.Point(117, 12)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(105, 27)
        Me.l1.TabIndex = 177
        Me.l1.Text = "Enero"
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.Label12)
        Me.grp2.Controls.Add(Me.Label11)
        Me.grp2.Controls.Add(Me.CHKtodos)
        Me.grp2.Controls.Add(Me.ListBox1)
        Me.grp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp2.Location = New System.Drawing.Point(12, 98)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(556, 142)
        Me.grp2.TabIndex = 218
        Me.grp2.TabStop = False
        Me.grp2.Text = "Lista de Grados Detectados"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(271, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 17)
        Me.Label12.TabIndex = 222
        Me.Label12.Text = "Grado Afectado"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(271, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 17)
        Me.Label11.TabIndex = 221
        Me.Label11.Text = "Todos"
        '
        'CHKtodos
        '
        Me.CHKtodos.AutoSize = True
        Me.CHKtodos.Checked = True
        Me.CHKtodos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKtodos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKtodos.Location = New System.Drawing.Point(274, 26)
        Me.CHKtodos.Name = "CHKtodos"
        Me.CHKtodos.Size = New System.Drawing.Size(270, 21)
        Me.CHKtodos.TabIndex = 220
        Me.CHKtodos.Text = "Aplicar ESTE PRECIO a todos los grados"
        Me.CHKtodos.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Enabled = False
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 17
        Me.ListBox1.Location = New System.Drawing.Point(16, 26)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(240, 106)
        Me.ListBox1.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(457, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 30)
        Me.Label10.TabIndex = 222
        Me.Label10.Text = "Paso 1"
        '
        'txtcostoinscribe
        '
        Me.txtcostoinscribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcostoinscribe.Location = New System.Drawing.Point(231, 246)
        Me.txtcostoinscribe.MaxLength = 12
        Me.txtcostoinscribe.Name = "txtcostoinscribe"
        Me.txtcostoinscribe.Size = New System.Drawing.Size(106, 25)
        Me.txtcostoinscribe.TabIndex = 231
        Me.txtcostoinscribe.Text = "0"
        Me.txtcostoinscribe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(12, 248)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(213, 23)
        Me.Label13.TabIndex = 231
        Me.Label13.Text = "Costo de Inscripción Inicial"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblmuestra)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(573, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 50)
        Me.Panel1.TabIndex = 232
        Me.Panel1.Visible = False
        '
        'lblmuestra
        '
        Me.lblmuestra.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmuestra.Location = New System.Drawing.Point(28, 27)
        Me.lblmuestra.Name = "lblmuestra"
        Me.lblmuestra.Size = New System.Drawing.Size(749, 291)
        Me.lblmuestra.TabIndex = 217
        Me.lblmuestra.Text = "Label14"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(195, 343)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(390, 74)
        Me.Button1.TabIndex = 216
        Me.Button1.Text = "Continuar con la Migración"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(351, 246)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(441, 25)
        Me.pb1.TabIndex = 233
        '
        'pb2
        '
        Me.pb2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pb2.Location = New System.Drawing.Point(0, 32)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(813, 25)
        Me.pb2.TabIndex = 234
        Me.pb2.Visible = False
        '
        'act_deuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 513)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.txtcostoinscribe)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.cmddel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdfact)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "act_deuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Definición de parametros de Deuda"
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

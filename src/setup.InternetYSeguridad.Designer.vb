Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Me.Label25.Text = "Correlativos Generales"
        Me.TabPage8.Controls.Add(Me.Label44)
        Me.TabPage8.Controls.Add(Me.Label92)
        Me.TabPage8.Controls.Add(Me.Label18)
        Me.TabPage8.Controls.Add(Me.Label73)
        Me.TabPage8.Controls.Add(Me.Label52)
        Me.TabPage8.Controls.Add(Me.txtperiodo)
        Me.TabPage8.Controls.Add(Me.Label83)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(742, 444)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Periodo"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(31, 192)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(542, 17)
        Me.Label44.TabIndex = 325
        Me.Label44.Text = "Recuerde que el formato debe Incluir un guión en medio de los dos años (20XX-20XX" & _
    ")"
        '
        'Label92
        '
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label92.Location = New System.Drawing.Point(31, 141)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(291, 39)
        Me.Label92.TabIndex = 324
        Me.Label92.Text = "Recuerde definir los grados y costos,ingrese en el menú Avanzados-Grados y costos" & _
    ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(31, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 321
        Me.Label18.Text = "Cambiar"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.DarkCyan
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(742, 18)
        Me.Label73.TabIndex = 320
        Me.Label73.Text = "Periodo Escolar"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(28, 47)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(136, 32)
        Me.Label52.TabIndex = 314
        Me.Label52.Text = "2010-2011"
        '
        'txtperiodo
        '
        Me.txtperiodo.Enabled = False
        Me.txtperiodo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtperiodo.Location = New System.Drawing.Point(34, 113)
        Me.txtperiodo.MaxLength = 9
        Me.txtperiodo.Name = "txtperiodo"
        Me.txtperiodo.Size = New System.Drawing.Size(143, 25)
        Me.txtperiodo.TabIndex = 313
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label83.Location = New System.Drawing.Point(19, 30)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(146, 17)
        Me.Label83.TabIndex = 284
        Me.Label83.Text = "Periodo Escolar Actual"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.chkenviafinal)
        Me.TabPage9.Controls.Add(Me.chkenviainicio)
        Me.TabPage9.Controls.Add(Me.Label163)
        Me.TabPage9.Controls.Add(Me.Label110)
        Me.TabPage9.Controls.Add(Me.chkenviar)
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Controls.Add(Me.Label87)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(742, 444)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Internet"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'chkenviafinal
        '
        Me.chkenviafinal.AutoSize = True
        Me.chkenviafinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviafinal.Enabled = False
        Me.chkenviafinal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviafinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviafinal.Location = New System.Drawing.Point(144, 76)
        Me.chkenviafinal.Name = "chkenviafinal"
        Me.chkenviafinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviafinal.Size = New System.Drawing.Size(123, 21)
        Me.chkenviafinal.TabIndex = 317
        Me.chkenviafinal.Text = "Al finalizar el día"
        Me.chkenviafinal.UseVisualStyleBackColor = False
        '
        'chkenviainicio
        '
        Me.chkenviainicio.AutoSize = True
        Me.chkenviainicio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviainicio.Enabled = False
        Me.chkenviainicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviainicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviainicio.Location = New System.Drawing.Point(22, 76)
        Me.chkenviainicio.Name = "chkenviainicio"
        Me.chkenviainicio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviainicio.Size = New System.Drawing.Size(112, 21)
        Me.chkenviainicio.TabIndex = 318
        Me.chkenviainicio.Text = "Al Iniciar el día"
        Me.chkenviainicio.UseVisualStyleBackColor = False
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.Gray
        Me.Label163.Location = New System.Drawing.Point(19, 29)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(95, 17)
        Me.Label163.TabIndex = 322
        Me.Label163.Text = "Configuración"
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(19, 274)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(261, 66)
        Me.Label110.TabIndex = 321
        Me.Label110.Text = "La Configuración de Correo depende del tipo de servidor de correo que esté utiliz" & _
    "ando,para configurarlo estos datos debe conocer la Información de servidor y pro" & _
    "tocolos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkenviar
        '
        Me.chkenviar.AutoSize = True
        Me.chkenviar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviar.Enabled = False
        Me.chkenviar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviar.Location = New System.Drawing.Point(22, 49)
        Me.chkenviar.Name = "chkenviar"
        Me.chkenviar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviar.Size = New System.Drawing.Size(192, 21)
        Me.chkenviar.TabIndex = 316
        Me.chkenviar.Text = "Enviar Información al correo"
        Me.chkenviar.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chksend10)
        Me.GroupBox3.Controls.Add(Me.chksend8)
        Me.GroupBox3.Controls.Add(Me.chksend9)
        Me.GroupBox3.Controls.Add(Me.lbldatosenviasend)
        Me.GroupBox3.Controls.Add(Me.chksend6)
        Me.GroupBox3.Controls.Add(Me.chksend5)
        Me.GroupBox3.Controls.Add(Me.chksend4)
        Me.GroupBox3.Controls.Add(Me.chksend2)
        Me.GroupBox3.Controls.Add(Me.chksend7)
        Me.GroupBox3.Controls.Add(Me.chksend3)
        Me.GroupBox3.Controls.Add(Me.chksend1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(22, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 167)
        Me.GroupBox3.TabIndex = 320
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Información que Requiero"
        '
        'chksend10
        '
        Me.chksend10.AutoSize = True
        Me.chksend10.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend10.Enabled = False
        Me.chksend10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend10.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend10.Location = New System.Drawing.Point(198, 120)
        Me.chksend10.Name = "chksend10"
        Me.chksend10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend10.Size = New System.Drawing.Size(90, 19)
        Me.chksend10.TabIndex = 326
        Me.chksend10.Text = "No Definido"
        Me.chksend10.UseVisualStyleBackColor = False
        Me.chksend10.Visible = False
        '
        'chksend8
        '
        Me.chksend8.AutoSize = True
        Me.chksend8.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend8.Enabled = False
        Me.chksend8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend8.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend8.Location = New System.Drawing.Point(198, 140)
        Me.chksend8.Name = "chksend8"
        Me.chksend8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend8.Size = New System.Drawing.Size(90, 19)
        Me.chksend8.TabIndex = 325
        Me.chksend8.Text = "No Definido"
        Me.chksend8.UseVisualStyleBackColor = False
        Me.chksend8.Visible = False
        '
        'chksend9
        '
        Me.chksend9.AutoSize = True
        Me.chksend9.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend9.Enabled = False
        Me.chksend9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend9.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend9.Location = New System.Drawing.Point(198, 106)
        Me.chksend9.Name = "chksend9"
        Me.chksend9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend9.Size = New System.Drawing.Size(90, 19)
        Me.chksend9.TabIndex = 324
        Me.chksend9.Text = "No Definido"
        Me.chksend9.UseVisualStyleBackColor = False
        Me.chksend9.Visible = False
        '
        'lbldatosenviasend
        '
        Me.lbldatosenviasend.AutoSize = True
        Me.lbldatosenviasend.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatosenviasend.Location = New System.Drawing.Point(183, 142)
        Me.lbldatosenviasend.Name = "lbldatosenviasend"
        Me.lbldatosenviasend.Size = New System.Drawing.Size(78, 17)
        Me.lbldatosenviasend.TabIndex = 323
        Me.lbldatosenviasend.Text = "1000000000"
        Me.lbldatosenviasend.Visible = False
        '
        'chksend6
        '
        Me.chksend6.AutoSize = True
        Me.chksend6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend6.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend6.Location = New System.Drawing.Point(20, 120)
        Me.chksend6.Name = "chksend6"
        Me.chksend6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend6.Size = New System.Drawing.Size(129, 19)
        Me.chksend6.TabIndex = 322
        Me.chksend6.Text = "Cuentas por Cobrar"
        Me.chksend6.UseVisualStyleBackColor = False
        '
        'chksend5
        '
        Me.chksend5.AutoSize = True
        Me.chksend5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend5.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend5.Location = New System.Drawing.Point(20, 100)
        Me.chksend5.Name = "chksend5"
        Me.chksend5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend5.Size = New System.Drawing.Size(112, 19)
        Me.chksend5.TabIndex = 321
        Me.chksend5.Text = "No definido aun"
        Me.chksend5.UseVisualStyleBackColor = False
        '
        'chksend4
        '
        Me.chksend4.AutoSize = True
        Me.chksend4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend4.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend4.Location = New System.Drawing.Point(20, 80)
        Me.chksend4.Name = "chksend4"
        Me.chksend4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend4.Size = New System.Drawing.Size(112, 19)
        Me.chksend4.TabIndex = 320
        Me.chksend4.Text = "No definido aun"
        Me.chksend4.UseVisualStyleBackColor = False
        '
        'chksend2
        '
        Me.chksend2.AutoSize = True
        Me.chksend2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend2.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend2.Location = New System.Drawing.Point(20, 40)
        Me.chksend2.Name = "chksend2"
        Me.chksend2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend2.Size = New System.Drawing.Size(148, 19)
        Me.chksend2.TabIndex = 319
        Me.chksend2.Text = "Reporte Administrativo"
        Me.chksend2.UseVisualStyleBackColor = False
        '
        'chksend7
        '
        Me.chksend7.AutoSize = True
        Me.chksend7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend7.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend7.Location = New System.Drawing.Point(20, 140)
        Me.chksend7.Name = "chksend7"
        Me.chksend7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend7.Size = New System.Drawing.Size(140, 19)
        Me.chksend7.TabIndex = 318
        Me.chksend7.Text = "Informe de Seguridad"
        Me.chksend7.UseVisualStyleBackColor = False
        '
        'chksend3
        '
        Me.chksend3.AutoSize = True
        Me.chksend3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend3.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend3.Location = New System.Drawing.Point(20, 60)
        Me.chksend3.Name = "chksend3"
        Me.chksend3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend3.Size = New System.Drawing.Size(219, 19)
        Me.chksend3.TabIndex = 317
        Me.chksend3.Text = "Reporte de Ventas por departamento"
        Me.chksend3.UseVisualStyleBackColor = False
        '
        'chksend1
        '
        Me.chksend1.AutoSize = True
        Me.chksend1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend1.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend1.Location = New System.Drawing.Point(20, 20)
        Me.chksend1.Name = "chksend1"
        Me.chksend1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend1.Size = New System.Drawing.Size(169, 19)
        Me.chksend1.TabIndex = 316
        Me.chksend1.Text = "Resumen financiero del día"
        Me.chksend1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.txtfrom)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.txtrecip)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(297, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 318)
        Me.GroupBox1.TabIndex = 319
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuración de Correo Electronico"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.DarkGray
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(19, 62)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(323, 19)
        Me.Label76.TabIndex = 365
        Me.Label76.Text = "Dirección de Correo que recibe"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfrom
        '
        Me.txtfrom.AutoSize = True
        Me.txtfrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfrom.ForeColor = System.Drawing.Color.Green
        Me.txtfrom.Location = New System.Drawing.Point(16, 36)
        Me.txtfrom.Name = "txtfrom"
        Me.txtfrom.Size = New System.Drawing.Size(170, 17)
        Me.txtfrom.TabIndex = 9
        Me.txtfrom.Text = "programa@programa.com"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Controls.Add(Me.Label123)
        Me.GroupBox2.Controls.Add(Me.chkssl)
        Me.GroupBox2.Controls.Add(Me.txtstmp)
        Me.GroupBox2.Controls.Add(Me.txthostpassword)
        Me.GroupBox2.Controls.Add(Me.txthostuser)
        Me.GroupBox2.Controls.Add(Me.txtmailport)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 157)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Avanzados"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.DarkGray
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(165, 85)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(150, 19)
        Me.Label80.TabIndex = 369
        Me.Label80.Text = "Password del HOST"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.DarkGray
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(12, 85)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(147, 19)
        Me.Label79.TabIndex = 368
        Me.Label79.Text = "Usuario de HOST"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.DarkGray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(12, 35)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(53, 19)
        Me.Label82.TabIndex = 367
        Me.Label82.Text = "Puerto"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.DarkGray
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(71, 35)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(244, 19)
        Me.Label123.TabIndex = 366
        Me.Label123.Text = "Servidor SMTP"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkssl
        '
        Me.chkssl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkssl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkssl.Location = New System.Drawing.Point(12, 135)
        Me.chkssl.Name = "chkssl"
        Me.chkssl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkssl.Size = New System.Drawing.Size(234, 22)
        Me.chkssl.TabIndex = 279
        Me.chkssl.Text = "Requiere Seguridad SSL"
        Me.chkssl.UseVisualStyleBackColor = False
        '
        'txtstmp
        '
        Me.txtstmp.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtstmp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstmp.Location = New System.Drawing.Point(71, 55)
        Me.txtstmp.MaxLength = 100
        Me.txtstmp.Name = "txtstmp"
        Me.txtstmp.Size = New System.Drawing.Size(244, 25)
        Me.txtstmp.TabIndex = 13
        Me.txtstmp.Text = "smtp.live.com"
        '
        'txthostpassword
        '
        Me.txthostpassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostpassword.Location = New System.Drawing.Point(165, 106)
        Me.txthostpassword.MaxLength = 100
        Me.txthostpassword.Name = "txthostpassword"
        Me.txthostpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txthostpassword.Size = New System.Drawing.Size(150, 25)
        Me.txthostpassword.TabIndex = 11
        Me.txthostpassword.Text = "Admin"
        '
        'txthostuser
        '
        Me.txthostuser.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txthostuser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostuser.Location = New System.Drawing.Point(12, 106)
        Me.txthostuser.MaxLength = 100
        Me.txthostuser.Name = "txthostuser"
        Me.txthostuser.Size = New System.Drawing.Size(147, 25)
        Me.txthostuser.TabIndex = 9
        Me.txthostuser.Text = "tucorreo"
        '
        'txtmailport
        '
        Me.txtmailport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmailport.Location = New System.Drawing.Point(12, 55)
        Me.txtmailport.MaxLength = 100
        Me.txtmailport.Name = "txtmailport"
        Me.txtmailport.Size = New System.Drawing.Size(53, 25)
        Me.txtmailport.TabIndex = 7
        Me.txtmailport.Text = "587"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label78.ForeColor = System.Drawing.Color.Green
        Me.Label78.Location = New System.Drawing.Point(6, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(267, 15)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "¡Especifique los datos de su servidor de correo!"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.Maroon
        Me.Label77.Location = New System.Drawing.Point(19, 110)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(257, 15)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "Si es mas de un correo separar por una coma (,)"
        '
        'txtrecip
        '
        Me.txtrecip.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecip.Location = New System.Drawing.Point(19, 82)
        Me.txtrecip.MaxLength = 100
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Size = New System.Drawing.Size(323, 25)
        Me.txtrecip.TabIndex = 3
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(16, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(186, 17)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Dirección de Correo que Envia"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(19, 291)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 17)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Almacenar Cambios"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(184, 291)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(168, 17)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Comprobar Configuración"
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.DarkCyan
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label87.ForeColor = System.Drawing.Color.White
        Me.Label87.Location = New System.Drawing.Point(0, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(742, 18)
        Me.Label87.TabIndex = 315
        Me.Label87.Text = "Envio de Correo y Reportes"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label93)
        Me.TabPage7.Controls.Add(Me.TxtApKey)
        Me.TabPage7.Controls.Add(Me.Label119)
        Me.TabPage7.Controls.Add(Me.chkCambioVuelto)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.lblnameU)
        Me.TabPage7.Controls.Add(Me.Label75)
        Me.TabPage7.Controls.Add(Me.lblmodifi)
        Me.TabPage7.Controls.Add(Me.Label70)
        Me.TabPage7.Controls.Add(Me.ChkCaptahuella)
        Me.TabPage7.Controls.Add(Me.Label33)
        Me.TabPage7.Controls.Add(Me.chkenddays)
        Me.TabPage7.Controls.Add(Me.Label88)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.chkdescuentos)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(742, 444)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Seguridad"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label93.Location = New System.Drawing.Point(32, 206)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(286, 15)
        Me.Label93.TabIndex = 397
        Me.Label93.Text = "Determina la clave de conexión de las app vinculadas"
        '
        'TxtApKey
        '
        Me.TxtApKey.Enabled = False
        Me.TxtApKey.Location = New System.Drawing.Point(35, 183)
        Me.TxtApKey.MaxLength = 100
        Me.TxtApKey.Name = "TxtApKey"
        Me.TxtApKey.Size = New System.Drawing.Size(295, 20)
        Me.TxtApKey.TabIndex = 396
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(19, 163)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(126, 17)
        Me.Label119.TabIndex = 395
        Me.Label119.Text = "Key de App remota"
        '
        'chkCambioVuelto
        '
        Me.chkCambioVuelto.AutoSize = True
        Me.chkCambioVuelto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCambioVuelto.Enabled = False
        Me.chkCambioVuelto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkCambioVuelto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCambioVuelto.Location = New System.Drawing.Point(29, 102)
        Me.chkCambioVuelto.Name = "chkCambioVuelto"
        Me.chkCambioVuelto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCambioVuelto.Size = New System.Drawing.Size(233, 19)
        Me.chkCambioVuelto.TabIndex = 394
        Me.chkCambioVuelto.Text = "Exigir Contraseña para Cambio / Vuelto"
        Me.chkCambioVuelto.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(388, 265)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(168, 17)
        Me.Label31.TabIndex = 393
        Me.Label31.Text = "Ultimo acceso de cambios"
        '
        'lblnameU
        '
        Me.lblnameU.AutoSize = True
        Me.lblnameU.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnameU.Location = New System.Drawing.Point(552, 316)
        Me.lblnameU.Name = "lblnameU"
        Me.lblnameU.Size = New System.Drawing.Size(58, 17)
        Me.lblnameU.TabIndex = 392
        Me.lblnameU.Text = "Ninguno"
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Gray
        Me.Label75.Location = New System.Drawing.Point(400, 313)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(150, 22)
        Me.Label75.TabIndex = 391
        Me.Label75.Text = "Usuario"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodifi
        '
        Me.lblmodifi.AutoSize = True
        Me.lblmodifi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodifi.Location = New System.Drawing.Point(552, 294)
        Me.lblmodifi.Name = "lblmodifi"
        Me.lblmodifi.Size = New System.Drawing.Size(31, 17)
        Me.lblmodifi.TabIndex = 390
        Me.lblmodifi.Text = "Hoy"
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(396, 291)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(150, 22)
        Me.Label70.TabIndex = 389
        Me.Label70.Text = "Ultima modificación"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkCaptahuella
        '
        Me.ChkCaptahuella.AutoSize = True
        Me.ChkCaptahuella.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCaptahuella.Enabled = False
        Me.ChkCaptahuella.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkCaptahuella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCaptahuella.Location = New System.Drawing.Point(404, 50)
        Me.ChkCaptahuella.Name = "ChkCaptahuella"
        Me.ChkCaptahuella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCaptahuella.Size = New System.Drawing.Size(296, 19)
        Me.ChkCaptahuella.TabIndex = 388
        Me.ChkCaptahuella.Text = "Usar dispositivo capta huella en reemplazo de clave"
        Me.ChkCaptahuella.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(388, 30)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 17)
        Me.Label33.TabIndex = 387
        Me.Label33.Text = "Biometrica"
        '
        'chkenddays
        '
        Me.chkenddays.AutoSize = True
        Me.chkenddays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenddays.Enabled = False
        Me.chkenddays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkenddays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenddays.Location = New System.Drawing.Point(29, 77)
        Me.chkenddays.Name = "chkenddays"
        Me.chkenddays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenddays.Size = New System.Drawing.Size(220, 19)
        Me.chkenddays.TabIndex = 386
        Me.chkenddays.Text = "Exigir Contraseña para Finalizar el día"
        Me.chkenddays.UseVisualStyleBackColor = False
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.DarkCyan
        Me.Label88.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label88.ForeColor = System.Drawing.Color.White
        Me.Label88.Location = New System.Drawing.Point(3, 3)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(736, 18)
        Me.Label88.TabIndex = 315
        Me.Label88.Text = "Opciones de Seguridad y Protección"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(19, 30)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(149, 17)
        Me.Label30.TabIndex = 293
        Me.Label30.Text = "Opciones de seguridad"
        '
        'chkdescuentos
        '
        Me.chkdescuentos.AutoSize = True
        Me.chkdescuentos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdescuentos.Enabled = False
        Me.chkdescuentos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdescuentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdescuentos.Location = New System.Drawing.Point(29, 50)
        Me.chkdescuentos.Name = "chkdescuentos"
        Me.chkdescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdescuentos.Size = New System.Drawing.Size(275, 21)
        Me.chkdescuentos.TabIndex = 198
        Me.chkdescuentos.Text = "Exigir contraseña para realizar descuentos"
        Me.chkdescuentos.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.Label150)
        Me.TabPage6.Controls.Add(Me.Label99)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(742, 444)
        Me.TabPage6.TabIndex = 11
        Me.TabPage6.Text = "Modulos"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label198)
        Me.GroupBox13.Controls.Add(Me.ChkSmsCheck)
        Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(373, 30)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox13.TabIndex = 368
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Notficaciones por SMS"
        '
        'Label198
        '
        Me.Label198.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label198.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Location = New System.Drawing.Point(3, 48)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(339, 34)
        Me.Label198.TabIndex = 348
        Me.Label198.Text = "Habilita funciones para el envio masivo de SMS (Estas opciones requieren de un se" & _
    "rvicio de SMS contratado)"
        '
        'ChkSmsCheck
        '
        Me.ChkSmsCheck.AutoSize = True
        Me.ChkSmsCheck.Enabled = False
        Me.ChkSmsCheck.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChkSmsCheck.Location = New System.Drawing.Point(8, 24)
        Me.ChkSmsCheck.Name = "ChkSmsCheck"
        Me.ChkSmsCheck.Size = New System.Drawing.Size(174, 21)
        Me.ChkSmsCheck.TabIndex = 333
        Me.ChkSmsCheck.Text = "Habilitar Servicio de SMS"
        Me.ChkSmsCheck.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label120)
        Me.GroupBox7.Controls.Add(Me.chkvpos)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(22, 35)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(345, 80)
        Me.GroupBox7.TabIndex = 364
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Merchant Server"
        '
        'Label120
        '
        Me.Label120.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(3, 55)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(339, 22)
        Me.Label120.TabIndex = 348
        Me.Label120.Text = "Habilita la integración de Merchant Sever y sus funciones"
        '
        'chkvpos
        '
        Me.chkvpos.AutoSize = True
        Me.chkvpos.Enabled = False
        Me.chkvpos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkvpos.Location = New System.Drawing.Point(16, 27)
        Me.chkvpos.Name = "chkvpos"
        Me.chkvpos.Size = New System.Drawing.Size(321, 21)
        Me.chkvpos.TabIndex = 326
        Me.chkvpos.Text = "Permitir Integración con Servicios Merchant Server"
        Me.chkvpos.UseVisualStyleBackColor = True
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label150.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label150.Location = New System.Drawing.Point(18, 343)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(416, 19)
        Me.Label150.TabIndex = 329
        Me.Label150.Text = "*** Estos módulos tienen un contrato de servicios de terceros"
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(3, 3)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(736, 22)
        Me.Label99.TabIndex = 313
        Me.Label99.Text = "Módulos adicionales"
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.Label56)
        Me.TabPage18.Controls.Add(Me.Label124)
        Me.TabPage18.Controls.Add(Me.Label196)
        Me.TabPage18.Controls.Add(Me.Label279)
        Me.TabPage18.Controls.Add(Me.Label280)
        Me.TabPage18.Controls.Add(Me.Label306)
        Me.TabPage18.Controls.Add(Me.btncolofbann)
        Me.TabPage18.Controls.Add(Me.Label50)
        Me.TabPage18.Controls.Add(Me.lblespcolor)
        Me.TabPage18.Controls.Add(Me.lblcolorbanners)
        Me.TabPage18.Controls.Add(Me.Label179)
        Me.TabPage18.Controls.Add(Me.Pbsello)
        Me.TabPage18.Controls.Add(Me.pbfondo)
        Me.TabPage18.Controls.Add(Me.pboxlogo)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(742, 444)
        Me.TabPage18.TabIndex = 14
        Me.TabPage18.Text = "Apariencia"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DimGray
        Me.Label56.Location = New System.Drawing.Point(436, 203)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(205, 33)
        Me.Label56.TabIndex = 444
        Me.Label56.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label124.Location = New System.Drawing.Point(436, 44)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(185, 17)
        Me.Label124.TabIndex = 443
        Me.Label124.Text = "Sello y Firma de Retenciones"
        '
        'Label196
        '
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.DimGray
        Me.Label196.Location = New System.Drawing.Point(198, 205)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(205, 39)
        Me.Label196.TabIndex = 441
        Me.Label196.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label279.Location = New System.Drawing.Point(198, 44)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(116, 17)
        Me.Label279.TabIndex = 439
        Me.Label279.Text = "Imagen de Fondo"
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label280.Location = New System.Drawing.Point(21, 44)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(129, 17)
        Me.Label280.TabIndex = 437
        Me.Label280.Text = "Logo de la empresa"
        '
        'Label306
        '
        Me.Label306.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DimGray
        Me.Label306.Location = New System.Drawing.Point(21, 179)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(126, 38)
        Me.Label306.TabIndex = 438
        Me.Label306.Text = "Para cambiar el logo pulse sobre la imagen."
        '
        'btncolofbann
        '
        Me.btncolofbann.Enabled = False
        Me.btncolofbann.Location = New System.Drawing.Point(444, 286)
        Me.btncolofbann.Name = "btncolofbann"
        Me.btncolofbann.Size = New System.Drawing.Size(51, 25)
        Me.btncolofbann.TabIndex = 411
        Me.btncolofbann.Text = "..."
        Me.btncolofbann.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(436, 263)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(118, 17)
        Me.Label50.TabIndex = 410
        Me.Label50.Text = "Color de Titulares"
        '
        'lblespcolor
        '
        Me.lblespcolor.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblespcolor.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblespcolor.Location = New System.Drawing.Point(501, 286)
        Me.lblespcolor.Name = "lblespcolor"
        Me.lblespcolor.Size = New System.Drawing.Size(107, 23)
        Me.lblespcolor.TabIndex = 409
        '
        'lblcolorbanners
        '
        Me.lblcolorbanners.AutoSize = True
        Me.lblcolorbanners.Location = New System.Drawing.Point(555, 263)
        Me.lblcolorbanners.Name = "lblcolorbanners"
        Me.lblcolorbanners.Size = New System.Drawing.Size(51, 13)
        Me.lblcolorbanners.TabIndex = 408
        Me.lblcolorbanners.Text = "Label203"
        Me.lblcolorbanners.Visible = False
        '
        'Label179
        '
        Me.Label179.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label179.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label179.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label179.ForeColor = System.Drawing.Color.White
        Me.Label179.Location = New System.Drawing.Point(3, 3)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(736, 20)
        Me.Label179.TabIndex = 314
        Me.Label179.Text = "Imagenes y Apariencia Global"
        '
        'Pbsello
        '
        Me.Pbsello.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbsello.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pbsello.Enabled = False
        Me.Pbsello.Location = New System.Drawing.Point(439, 64)
        Me.Pbsello.Name = "Pbsello"
        Me.Pbsello.Size = New System.Drawing.Size(217, 138)
        Me.Pbsello.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pbsello.TabIndex = 442
        Me.Pbsello.TabStop = False
        '
        'pbfondo
        '
        Me.pbfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbfondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbfondo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbfondo.Enabled = False
        Me.pbfondo.Location = New System.Drawing.Point(201, 64)
        Me.pbfondo.Name = "pbfondo"
        Me.pbfondo.Size = New System.Drawing.Size(202, 138)
        Me.pbfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbfondo.TabIndex = 440
        Me.pbfondo.TabStop = False
        '
        'pboxlogo
        '
        Me.pboxlogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxlogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pboxlogo.Enabled = False
        Me.pboxlogo.Location = New System.Drawing.Point(24, 64)
        Me.pboxlogo.Name = "pboxlogo"
        Me.pboxlogo.Size = New System.Drawing.Size(126, 112)
        Me.pboxlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pboxlogo.TabIndex = 436
        Me.pboxlogo.TabStop = False
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.Label106)
        Me.TabPage19.Controls.Add(Me.Label138)
        Me.TabPage19.Controls.Add(Me.BtnCajas)
        Me.TabPage19.Controls.Add(Me.lblcuanto)
        Me.TabPage19.Controls.Add(Me.Label137)
        Me.TabPage19.Controls.Add(Me.Label170)
        Me.TabPage19.Controls.Add(Me.Label178)
        Me.TabPage19.Controls.Add(Me.nsobregiro1)
        Me.TabPage19.Controls.Add(Me.Label191)
        Me.TabPage19.Controls.Add(Me.Label169)
        Me.TabPage19.Controls.Add(Me.Label189)
        Me.TabPage19.Controls.Add(Me.txtmax2)
        Me.TabPage19.Controls.Add(Me.Label21)
        Me.TabPage19.Controls.Add(Me.txtmax1)
        Me.TabPage19.Controls.Add(Me.Label22)
        Me.TabPage19.Controls.Add(Me.Label190)
        Me.TabPage19.Controls.Add(Me.Label107)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(742, 444)
        Me.TabPage19.TabIndex = 15
        Me.TabPage19.Text = "Estaciones"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Maroon
        Me.Label106.Location = New System.Drawing.Point(29, 59)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(307, 17)
        Me.Label106.TabIndex = 483
        Me.Label106.Text = "Se requieren operadores para el control de Cajas"
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DimGray
        Me.Label138.Location = New System.Drawing.Point(49, 83)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(314, 37)
        Me.Label138.TabIndex = 482
        Me.Label138.Text = "Debe existir al menos un operador y estación para el control de las Cajas y sus c" & _
    "uentas."
        '
        'BtnCajas
        '
        Me.BtnCajas.Enabled = False
        Me.BtnCajas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCajas.Location = New System.Drawing.Point(52, 141)
        Me.BtnCajas.Name = "BtnCajas"
        Me.BtnCajas.Size = New System.Drawing.Size(195, 42)
        Me.BtnCajas.TabIndex = 481
        Me.BtnCajas.Text = "Crear o Editar Cajas"
        Me.BtnCajas.UseVisualStyleBackColor = True
        '
        'lblcuanto
        '
        Me.lblcuanto.AutoSize = True
        Me.lblcuanto.Location = New System.Drawing.Point(113, 254)
        Me.lblcuanto.Name = "lblcuanto"
        Me.lblcuanto.Size = New System.Drawing.Size(79, 13)
        Me.lblcuanto.TabIndex = 468
        Me.lblcuanto.Text = "Máximo 10.000"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label137.ForeColor = System.Drawing.Color.Gray
        Me.Label137.Location = New System.Drawing.Point(15, 37)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(213, 17)
        Me.Label137.TabIndex = 382
        Me.Label137.Text = "Vinculación de los saldos de Caja"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label170.Location = New System.Drawing.Point(15, 215)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(138, 17)
        Me.Label170.TabIndex = 466
        Me.Label170.Text = "Sobregiro en Vueltos"
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Location = New System.Drawing.Point(29, 283)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(343, 85)
        Me.Label178.TabIndex = 467
        Me.Label178.Text = resources.GetString("Label178.Text")
        '
        'nsobregiro1
        '
        Me.nsobregiro1.Enabled = False
        Me.nsobregiro1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.nsobregiro1.Location = New System.Drawing.Point(32, 254)
        Me.nsobregiro1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nsobregiro1.Name = "nsobregiro1"
        Me.nsobregiro1.Size = New System.Drawing.Size(75, 23)
        Me.nsobregiro1.TabIndex = 464
        '
        'Label191
        '
        Me.Label191.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Location = New System.Drawing.Point(425, 141)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(267, 19)
        Me.Label191.TabIndex = 471
        Me.Label191.Text = "Función disponible solo si utiliza operadores"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(29, 234)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(213, 13)
        Me.Label169.TabIndex = 465
        Me.Label169.Text = "Permitir sobre giro en Cambio / Vuelto hasta"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(534, 119)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(163, 13)
        Me.Label189.TabIndex = 470
        Me.Label189.Text = "Saldo Máximo en Otras Monedas"
        '
        'txtmax2
        '
        Me.txtmax2.Enabled = False
        Me.txtmax2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax2.Location = New System.Drawing.Point(428, 113)
        Me.txtmax2.MaxLength = 8
        Me.txtmax2.Name = "txtmax2"
        Me.txtmax2.Size = New System.Drawing.Size(100, 25)
        Me.txtmax2.TabIndex = 469
        Me.txtmax2.Text = "0"
        Me.txtmax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(534, 86)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(173, 13)
        Me.Label21.TabIndex = 468
        Me.Label21.Text = "Saldo Máximo en Moneda Principal"
        '
        'txtmax1
        '
        Me.txtmax1.Enabled = False
        Me.txtmax1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax1.Location = New System.Drawing.Point(428, 80)
        Me.txtmax1.MaxLength = 8
        Me.txtmax1.Name = "txtmax1"
        Me.txtmax1.Size = New System.Drawing.Size(100, 25)
        Me.txtmax1.TabIndex = 467
        Me.txtmax1.Text = "0"
        Me.txtmax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(410, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(135, 17)
        Me.Label22.TabIndex = 466
        Me.Label22.Text = "Emitir Alerta en Caja"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(425, 59)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(267, 13)
        Me.Label190.TabIndex = 465
        Me.Label190.Text = "Llamar al superisor al superar el saldo en caja (efectivo)"
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label107.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label107.ForeColor = System.Drawing.Color.White
        Me.Label107.Location = New System.Drawing.Point(3, 3)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(736, 20)
        Me.Label107.TabIndex = 317
        Me.Label107.Text = "Opciones de Operadores y Caja"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.Label58)
        Me.TabPage3.Controls.Add(Me.txtseguro)
        Me.TabPage3.Controls.Add(Me.Lblcol1)
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(742, 444)
        Me.TabPage3.TabIndex = 16
        Me.TabPage3.Text = "Inscripciones"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtOtrosCurso)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.LblCurs2)
        Me.GroupBox5.Controls.Add(Me.Label125)
        Me.GroupBox5.Controls.Add(Me.Label128)
        Me.GroupBox5.Controls.Add(Me.TxtKitcurso)
        Me.GroupBox5.Controls.Add(Me.Lblcurs1)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(370, 26)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(355, 167)
        Me.GroupBox5.TabIndex = 372
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Opciones por Cursos"
        '
        'TxtOtrosCurso
        '
        Me.TxtOtrosCurso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOtrosCurso.Location = New System.Drawing.Point(208, 97)
        Me.TxtOtrosCurso.MaxLength = 12
        Me.TxtOtrosCurso.Name = "TxtOtrosCurso"
        Me.TxtOtrosCurso.Size = New System.Drawing.Size(126, 25)
        Me.TxtOtrosCurso.TabIndex = 358
        Me.TxtOtrosCurso.Text = "0"
        Me.TxtOtrosCurso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(41, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 17)
        Me.Label39.TabIndex = 357
        Me.Label39.Text = "Otros Específicos"
        '
        'LblCurs2
        '
        Me.LblCurs2.BackColor = System.Drawing.Color.Gray
        Me.LblCurs2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCurs2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblCurs2.ForeColor = System.Drawing.Color.Gold
    End Sub

End Class

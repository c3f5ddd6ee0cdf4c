Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.Label325.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label325.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label325.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label325.ForeColor = System.Drawing.Color.White
        Me.Label325.Location = New System.Drawing.Point(3, 3)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(736, 18)
        Me.Label325.TabIndex = 315
        Me.Label325.Text = "Configuración de Documentos e Impresiones (Afecta solo a este equipo)"
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.GroupBox12)
        Me.TabPage30.Controls.Add(Me.GHuella)
        Me.TabPage30.Controls.Add(Me.G4)
        Me.TabPage30.Controls.Add(Me.G3)
        Me.TabPage30.Controls.Add(Me.G1)
        Me.TabPage30.Controls.Add(Me.Label332)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(742, 444)
        Me.TabPage30.TabIndex = 3
        Me.TabPage30.Text = "Dispositivos"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label145)
        Me.GroupBox12.Controls.Add(Me.TxtfiscalIPAlterna)
        Me.GroupBox12.Controls.Add(Me.Label152)
        Me.GroupBox12.Controls.Add(Me.chkstarptoprinterAlterna)
        Me.GroupBox12.Controls.Add(Me.BtnFiscalPortAddAlterna)
        Me.GroupBox12.Controls.Add(Me.TxtpuertoprinterAlterna)
        Me.GroupBox12.Enabled = False
        Me.GroupBox12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(3, 257)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(368, 116)
        Me.GroupBox12.TabIndex = 278
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Impresora Fiscal Secundaria"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label145.ForeColor = System.Drawing.Color.DimGray
        Me.Label145.Location = New System.Drawing.Point(37, 62)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(18, 15)
        Me.Label145.TabIndex = 275
        Me.Label145.Text = "IP"
        '
        'TxtfiscalIPAlterna
        '
        Me.TxtfiscalIPAlterna.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIPAlterna.MaxLength = 100
        Me.TxtfiscalIPAlterna.Name = "TxtfiscalIPAlterna"
        Me.TxtfiscalIPAlterna.ReadOnly = True
        Me.TxtfiscalIPAlterna.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIPAlterna.TabIndex = 273
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label152.ForeColor = System.Drawing.Color.DimGray
        Me.Label152.Location = New System.Drawing.Point(10, 31)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(45, 15)
        Me.Label152.TabIndex = 272
        Me.Label152.Text = "Puerto"
        '
        'chkstarptoprinterAlterna
        '
        Me.chkstarptoprinterAlterna.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinterAlterna.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinterAlterna.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinterAlterna.Name = "chkstarptoprinterAlterna"
        Me.chkstarptoprinterAlterna.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinterAlterna.TabIndex = 266
        Me.chkstarptoprinterAlterna.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinterAlterna.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAddAlterna
        '
        Me.BtnFiscalPortAddAlterna.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAddAlterna.Name = "BtnFiscalPortAddAlterna"
        Me.BtnFiscalPortAddAlterna.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAddAlterna.TabIndex = 265
        Me.BtnFiscalPortAddAlterna.Text = "..."
        Me.BtnFiscalPortAddAlterna.UseVisualStyleBackColor = True
        '
        'TxtpuertoprinterAlterna
        '
        Me.TxtpuertoprinterAlterna.Location = New System.Drawing.Point(61, 26)
        Me.TxtpuertoprinterAlterna.Name = "TxtpuertoprinterAlterna"
        Me.TxtpuertoprinterAlterna.ReadOnly = True
        Me.TxtpuertoprinterAlterna.Size = New System.Drawing.Size(70, 25)
        Me.TxtpuertoprinterAlterna.TabIndex = 264
        Me.TxtpuertoprinterAlterna.Text = "COM1"
        '
        'GHuella
        '
        Me.GHuella.Controls.Add(Me.Label37)
        Me.GHuella.Controls.Add(Me.Label38)
        Me.GHuella.Controls.Add(Me.CmbLectorHuellas)
        Me.GHuella.Controls.Add(Me.Button6)
        Me.GHuella.Controls.Add(Me.TextBox1)
        Me.GHuella.Enabled = False
        Me.GHuella.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GHuella.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GHuella.Location = New System.Drawing.Point(381, 24)
        Me.GHuella.Name = "GHuella"
        Me.GHuella.Size = New System.Drawing.Size(179, 105)
        Me.GHuella.TabIndex = 324
        Me.GHuella.TabStop = False
        Me.GHuella.Text = "Lector de Huellas"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(6, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(49, 15)
        Me.Label37.TabIndex = 270
        Me.Label37.Text = "Modelo"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(6, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 15)
        Me.Label38.TabIndex = 269
        Me.Label38.Text = "Puerto"
        '
        'CmbLectorHuellas
        '
        Me.CmbLectorHuellas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLectorHuellas.FormattingEnabled = True
        Me.CmbLectorHuellas.Location = New System.Drawing.Point(11, 40)
        Me.CmbLectorHuellas.Name = "CmbLectorHuellas"
        Me.CmbLectorHuellas.Size = New System.Drawing.Size(153, 25)
        Me.CmbLectorHuellas.TabIndex = 266
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(132, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(32, 26)
        Me.Button6.TabIndex = 265
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 67)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(71, 25)
        Me.TextBox1.TabIndex = 264
        Me.TextBox1.Text = "USB"
        '
        'G4
        '
        Me.G4.Controls.Add(Me.Label214)
        Me.G4.Controls.Add(Me.TxtfiscalIP)
        Me.G4.Controls.Add(Me.Label29)
        Me.G4.Controls.Add(Me.chkstarptoprinter)
        Me.G4.Controls.Add(Me.BtnFiscalPortAdd)
        Me.G4.Controls.Add(Me.Txtpuertoprinter)
        Me.G4.Enabled = False
        Me.G4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G4.Location = New System.Drawing.Point(3, 135)
        Me.G4.Name = "G4"
        Me.G4.Size = New System.Drawing.Size(368, 116)
        Me.G4.TabIndex = 277
        Me.G4.TabStop = False
        Me.G4.Text = "Impresora Fiscal Principal"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label214.ForeColor = System.Drawing.Color.DimGray
        Me.Label214.Location = New System.Drawing.Point(37, 62)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(18, 15)
        Me.Label214.TabIndex = 275
        Me.Label214.Text = "IP"
        '
        'TxtfiscalIP
        '
        Me.TxtfiscalIP.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIP.MaxLength = 100
        Me.TxtfiscalIP.Name = "TxtfiscalIP"
        Me.TxtfiscalIP.ReadOnly = True
        Me.TxtfiscalIP.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIP.TabIndex = 273
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(10, 31)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 15)
        Me.Label29.TabIndex = 272
        Me.Label29.Text = "Puerto"
        '
        'chkstarptoprinter
        '
        Me.chkstarptoprinter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinter.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinter.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinter.Name = "chkstarptoprinter"
        Me.chkstarptoprinter.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinter.TabIndex = 266
        Me.chkstarptoprinter.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinter.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAdd
        '
        Me.BtnFiscalPortAdd.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAdd.Name = "BtnFiscalPortAdd"
        Me.BtnFiscalPortAdd.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAdd.TabIndex = 265
        Me.BtnFiscalPortAdd.Text = "..."
        Me.BtnFiscalPortAdd.UseVisualStyleBackColor = True
        '
        'Txtpuertoprinter
        '
        Me.Txtpuertoprinter.Location = New System.Drawing.Point(61, 26)
        Me.Txtpuertoprinter.Name = "Txtpuertoprinter"
        Me.Txtpuertoprinter.ReadOnly = True
        Me.Txtpuertoprinter.Size = New System.Drawing.Size(70, 25)
        Me.Txtpuertoprinter.TabIndex = 264
        Me.Txtpuertoprinter.Text = "COM1"
        '
        'G3
        '
        Me.G3.Controls.Add(Me.Label112)
        Me.G3.Controls.Add(Me.cmbdisplay)
        Me.G3.Controls.Add(Me.Label113)
        Me.G3.Controls.Add(Me.Button2)
        Me.G3.Controls.Add(Me.txtpuertodisplay)
        Me.G3.Enabled = False
        Me.G3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G3.Location = New System.Drawing.Point(192, 24)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(183, 105)
        Me.G3.TabIndex = 321
        Me.G3.TabStop = False
        Me.G3.Text = "Display"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label112.ForeColor = System.Drawing.Color.DimGray
        Me.Label112.Location = New System.Drawing.Point(9, 21)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(49, 15)
        Me.Label112.TabIndex = 273
        Me.Label112.Text = "Modelo"
        '
        'cmbdisplay
        '
        Me.cmbdisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdisplay.FormattingEnabled = True
        Me.cmbdisplay.Location = New System.Drawing.Point(11, 39)
        Me.cmbdisplay.Name = "cmbdisplay"
        Me.cmbdisplay.Size = New System.Drawing.Size(153, 25)
        Me.cmbdisplay.TabIndex = 272
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label113.ForeColor = System.Drawing.Color.DimGray
        Me.Label113.Location = New System.Drawing.Point(9, 71)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(45, 15)
        Me.Label113.TabIndex = 269
        Me.Label113.Text = "Puerto"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(132, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 27)
        Me.Button2.TabIndex = 265
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtpuertodisplay
        '
        Me.txtpuertodisplay.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertodisplay.Name = "txtpuertodisplay"
        Me.txtpuertodisplay.ReadOnly = True
        Me.txtpuertodisplay.Size = New System.Drawing.Size(70, 25)
        Me.txtpuertodisplay.TabIndex = 264
        Me.txtpuertodisplay.Text = "COM2"
        '
        'G1
        '
        Me.G1.Controls.Add(Me.Label183)
        Me.G1.Controls.Add(Me.cmbgavetamodelo)
        Me.G1.Controls.Add(Me.Label114)
        Me.G1.Controls.Add(Me.Button1)
        Me.G1.Controls.Add(Me.txtpuertogaveta)
        Me.G1.Enabled = False
        Me.G1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G1.Location = New System.Drawing.Point(3, 24)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(183, 105)
        Me.G1.TabIndex = 320
        Me.G1.TabStop = False
        Me.G1.Text = "Gaveta de Dinero"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label183.ForeColor = System.Drawing.Color.DimGray
        Me.Label183.Location = New System.Drawing.Point(9, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(49, 15)
        Me.Label183.TabIndex = 268
        Me.Label183.Text = "Modelo"
        '
        'cmbgavetamodelo
        '
        Me.cmbgavetamodelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgavetamodelo.FormattingEnabled = True
        Me.cmbgavetamodelo.Location = New System.Drawing.Point(11, 40)
        Me.cmbgavetamodelo.Name = "cmbgavetamodelo"
        Me.cmbgavetamodelo.Size = New System.Drawing.Size(153, 25)
        Me.cmbgavetamodelo.TabIndex = 267
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label114.ForeColor = System.Drawing.Color.DimGray
        Me.Label114.Location = New System.Drawing.Point(9, 72)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(45, 15)
        Me.Label114.TabIndex = 263
        Me.Label114.Text = "Puerto"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(132, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 27)
        Me.Button1.TabIndex = 265
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtpuertogaveta
        '
        Me.txtpuertogaveta.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertogaveta.Name = "txtpuertogaveta"
        Me.txtpuertogaveta.ReadOnly = True
        Me.txtpuertogaveta.Size = New System.Drawing.Size(71, 25)
        Me.txtpuertogaveta.TabIndex = 264
        Me.txtpuertogaveta.Text = "COM3"
        '
        'Label332
        '
        Me.Label332.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label332.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label332.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label332.ForeColor = System.Drawing.Color.White
        Me.Label332.Location = New System.Drawing.Point(3, 3)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(736, 18)
        Me.Label332.TabIndex = 313
        Me.Label332.Text = "Dispositivos Locales (Afecta solo a este Equipo)"
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.pnloptnouse)
        Me.TabPage20.Controls.Add(Me.Label26)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(742, 444)
        Me.TabPage20.TabIndex = 14
        Me.TabPage20.Text = "Accesos"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'pnloptnouse
        '
        Me.pnloptnouse.AutoScroll = True
        Me.pnloptnouse.Controls.Add(Me.Chl63e)
        Me.pnloptnouse.Controls.Add(Me.Chl51e)
        Me.pnloptnouse.Controls.Add(Me.chl50e)
        Me.pnloptnouse.Controls.Add(Me.chl56)
        Me.pnloptnouse.Controls.Add(Me.chl55)
        Me.pnloptnouse.Controls.Add(Me.Label212)
        Me.pnloptnouse.Controls.Add(Me.Label211)
        Me.pnloptnouse.Controls.Add(Me.Label210)
        Me.pnloptnouse.Controls.Add(Me.Label209)
        Me.pnloptnouse.Controls.Add(Me.Label208)
        Me.pnloptnouse.Controls.Add(Me.Label207)
        Me.pnloptnouse.Controls.Add(Me.chl54)
        Me.pnloptnouse.Controls.Add(Me.chl53)
        Me.pnloptnouse.Controls.Add(Me.chl51)
        Me.pnloptnouse.Controls.Add(Me.chl52)
        Me.pnloptnouse.Controls.Add(Me.chl50)
        Me.pnloptnouse.Controls.Add(Me.chl44)
        Me.pnloptnouse.Controls.Add(Me.chl43)
        Me.pnloptnouse.Controls.Add(Me.chl42)
        Me.pnloptnouse.Controls.Add(Me.chl41)
        Me.pnloptnouse.Controls.Add(Me.chl40)
        Me.pnloptnouse.Controls.Add(Me.chl39)
        Me.pnloptnouse.Controls.Add(Me.chl38)
        Me.pnloptnouse.Controls.Add(Me.chl37)
        Me.pnloptnouse.Controls.Add(Me.chl36)
        Me.pnloptnouse.Controls.Add(Me.chl35)
        Me.pnloptnouse.Controls.Add(Me.chl34)
        Me.pnloptnouse.Controls.Add(Me.chl33)
        Me.pnloptnouse.Controls.Add(Me.chl32)
        Me.pnloptnouse.Controls.Add(Me.chl31)
        Me.pnloptnouse.Controls.Add(Me.chl30)
        Me.pnloptnouse.Controls.Add(Me.chl29)
        Me.pnloptnouse.Controls.Add(Me.chl28)
        Me.pnloptnouse.Controls.Add(Me.chl27)
        Me.pnloptnouse.Controls.Add(Me.chl26)
        Me.pnloptnouse.Controls.Add(Me.chl25)
        Me.pnloptnouse.Controls.Add(Me.chl24)
        Me.pnloptnouse.Controls.Add(Me.chl23)
        Me.pnloptnouse.Controls.Add(Me.chl22)
        Me.pnloptnouse.Controls.Add(Me.chl21)
        Me.pnloptnouse.Controls.Add(Me.chl20)
        Me.pnloptnouse.Controls.Add(Me.chl19)
        Me.pnloptnouse.Controls.Add(Me.chl49)
        Me.pnloptnouse.Controls.Add(Me.chl48)
        Me.pnloptnouse.Controls.Add(Me.Label206)
        Me.pnloptnouse.Controls.Add(Me.chl47)
        Me.pnloptnouse.Controls.Add(Me.Label205)
        Me.pnloptnouse.Controls.Add(Me.chl18)
        Me.pnloptnouse.Controls.Add(Me.chl17)
        Me.pnloptnouse.Controls.Add(Me.Label204)
        Me.pnloptnouse.Controls.Add(Me.chl16)
        Me.pnloptnouse.Controls.Add(Me.chl15)
        Me.pnloptnouse.Controls.Add(Me.Label203)
        Me.pnloptnouse.Controls.Add(Me.chl14)
        Me.pnloptnouse.Controls.Add(Me.chl13)
        Me.pnloptnouse.Controls.Add(Me.chl12)
        Me.pnloptnouse.Controls.Add(Me.Label202)
        Me.pnloptnouse.Controls.Add(Me.chl11)
        Me.pnloptnouse.Controls.Add(Me.chl10)
        Me.pnloptnouse.Controls.Add(Me.chl9)
        Me.pnloptnouse.Controls.Add(Me.chl8)
        Me.pnloptnouse.Controls.Add(Me.chl7)
        Me.pnloptnouse.Controls.Add(Me.chl6)
        Me.pnloptnouse.Controls.Add(Me.chl5)
        Me.pnloptnouse.Controls.Add(Me.Label201)
        Me.pnloptnouse.Controls.Add(Me.chl3)
        Me.pnloptnouse.Controls.Add(Me.chl2)
        Me.pnloptnouse.Controls.Add(Me.chl1)
        Me.pnloptnouse.Controls.Add(Me.Label200)
        Me.pnloptnouse.Enabled = False
        Me.pnloptnouse.Location = New System.Drawing.Point(6, 28)
        Me.pnloptnouse.Name = "pnloptnouse"
        Me.pnloptnouse.Size = New System.Drawing.Size(726, 322)
        Me.pnloptnouse.TabIndex = 334
        '
        'Chl63e
        '
        Me.Chl63e.AutoSize = True
        Me.Chl63e.Checked = True
        Me.Chl63e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chl63e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chl63e.Location = New System.Drawing.Point(268, 568)
        Me.Chl63e.Name = "Chl63e"
        Me.Chl63e.Size = New System.Drawing.Size(82, 19)
        Me.Chl63e.TabIndex = 405
        Me.Chl63e.Text = "Auto Pago"
        Me.Chl63e.UseVisualStyleBackColor = True
        '
        'Chl51e
        '
        Me.Chl51e.AutoSize = True
        Me.Chl51e.Checked = True
        Me.Chl51e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chl51e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chl51e.Location = New System.Drawing.Point(268, 475)
        Me.Chl51e.Name = "Chl51e"
        Me.Chl51e.Size = New System.Drawing.Size(126, 19)
        Me.Chl51e.TabIndex = 404
        Me.Chl51e.Text = "Reporte de Egresos"
        Me.Chl51e.UseVisualStyleBackColor = True
        '
        'chl50e
        '
        Me.chl50e.AutoSize = True
        Me.chl50e.Checked = True
        Me.chl50e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl50e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl50e.Location = New System.Drawing.Point(29, 475)
        Me.chl50e.Name = "chl50e"
        Me.chl50e.Size = New System.Drawing.Size(125, 19)
        Me.chl50e.TabIndex = 403
        Me.chl50e.Text = "Reporte Financiero"
        Me.chl50e.UseVisualStyleBackColor = True
        '
        'chl56
        '
        Me.chl56.AutoSize = True
        Me.chl56.Checked = True
        Me.chl56.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl56.Location = New System.Drawing.Point(29, 568)
        Me.chl56.Name = "chl56"
        Me.chl56.Size = New System.Drawing.Size(148, 19)
        Me.chl56.TabIndex = 398
        Me.chl56.Text = "Notificaciones y alertas"
        Me.chl56.UseVisualStyleBackColor = True
        '
        'chl55
        '
        Me.chl55.AutoSize = True
        Me.chl55.Checked = True
        Me.chl55.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl55.Location = New System.Drawing.Point(518, 548)
        Me.chl55.Name = "chl55"
        Me.chl55.Size = New System.Drawing.Size(166, 19)
        Me.chl55.TabIndex = 397
        Me.chl55.Text = "Ver Barra de herramientas.."
        Me.chl55.UseVisualStyleBackColor = True
        '
        'Label212
        '
        Me.Label212.BackColor = System.Drawing.Color.Gray
        Me.Label212.Location = New System.Drawing.Point(14, 497)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(680, 2)
        Me.Label212.TabIndex = 396
        '
        'Label211
        '
        Me.Label211.BackColor = System.Drawing.Color.Gray
        Me.Label211.Location = New System.Drawing.Point(14, 434)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(680, 2)
        Me.Label211.TabIndex = 395
        '
        'Label210
        '
        Me.Label210.BackColor = System.Drawing.Color.Gray
        Me.Label210.Location = New System.Drawing.Point(14, 210)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(680, 2)
        Me.Label210.TabIndex = 394
        '
        'Label209
        '
        Me.Label209.BackColor = System.Drawing.Color.Gray
        Me.Label209.Location = New System.Drawing.Point(14, 168)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(680, 2)
        Me.Label209.TabIndex = 393
        '
        'Label208
        '
        Me.Label208.BackColor = System.Drawing.Color.Gray
        Me.Label208.Location = New System.Drawing.Point(14, 108)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(680, 2)
        Me.Label208.TabIndex = 392
        '
        'Label207
        '
        Me.Label207.BackColor = System.Drawing.Color.Gray
        Me.Label207.Location = New System.Drawing.Point(12, 41)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(680, 2)
        Me.Label207.TabIndex = 391
        '
        'chl54
        '
        Me.chl54.AutoSize = True
        Me.chl54.Checked = True
        Me.chl54.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl54.Location = New System.Drawing.Point(268, 548)
        Me.chl54.Name = "chl54"
        Me.chl54.Size = New System.Drawing.Size(134, 19)
        Me.chl54.TabIndex = 390
        Me.chl54.Text = "Funciones Merchant"
        Me.chl54.UseVisualStyleBackColor = True
        '
        'chl53
        '
        Me.chl53.AutoSize = True
        Me.chl53.Checked = True
        Me.chl53.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl53.Location = New System.Drawing.Point(29, 548)
        Me.chl53.Name = "chl53"
        Me.chl53.Size = New System.Drawing.Size(134, 19)
        Me.chl53.TabIndex = 388
        Me.chl53.Text = "Otras integraciones"
        Me.chl53.UseVisualStyleBackColor = True
        '
        'chl51
        '
        Me.chl51.AutoSize = True
        Me.chl51.Checked = True
        Me.chl51.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl51.Location = New System.Drawing.Point(268, 528)
        Me.chl51.Name = "chl51"
        Me.chl51.Size = New System.Drawing.Size(117, 19)
        Me.chl51.TabIndex = 380
        Me.chl51.Text = "Bancos y cuentas"
        Me.chl51.UseVisualStyleBackColor = True
        '
        'chl52
        '
        Me.chl52.AutoSize = True
        Me.chl52.Checked = True
        Me.chl52.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl52.Location = New System.Drawing.Point(518, 528)
        Me.chl52.Name = "chl52"
        Me.chl52.Size = New System.Drawing.Size(95, 19)
        Me.chl52.TabIndex = 379
        Me.chl52.Text = "Enviar correo"
        Me.chl52.UseVisualStyleBackColor = True
        '
        'chl50
        '
        Me.chl50.AutoSize = True
        Me.chl50.Checked = True
        Me.chl50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl50.Location = New System.Drawing.Point(29, 528)
        Me.chl50.Name = "chl50"
        Me.chl50.Size = New System.Drawing.Size(89, 19)
        Me.chl50.TabIndex = 378
        Me.chl50.Text = "Calculadora"
        Me.chl50.UseVisualStyleBackColor = True
        '
        'chl44
        '
        Me.chl44.AutoSize = True
        Me.chl44.Checked = True
        Me.chl44.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl44.Location = New System.Drawing.Point(29, 414)
        Me.chl44.Name = "chl44"
        Me.chl44.Size = New System.Drawing.Size(146, 19)
        Me.chl44.TabIndex = 375
        Me.chl44.Text = "Definir Tasa de cambio"
        Me.chl44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chl44.UseVisualStyleBackColor = True
        '
        'chl43
        '
        Me.chl43.AutoSize = True
        Me.chl43.Checked = True
        Me.chl43.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl43.Location = New System.Drawing.Point(518, 394)
        Me.chl43.Name = "chl43"
        Me.chl43.Size = New System.Drawing.Size(156, 19)
        Me.chl43.TabIndex = 374
        Me.chl43.Text = "Importar base de datos..."
        Me.chl43.UseVisualStyleBackColor = True
        '
        'chl42
        '
        Me.chl42.AutoSize = True
        Me.chl42.Checked = True
        Me.chl42.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl42.Location = New System.Drawing.Point(268, 394)
        Me.chl42.Name = "chl42"
        Me.chl42.Size = New System.Drawing.Size(164, 19)
        Me.chl42.TabIndex = 373
        Me.chl42.Text = "Funciones avanzadas bas.."
        Me.chl42.UseVisualStyleBackColor = True
        '
        'chl41
        '
        Me.chl41.AutoSize = True
        Me.chl41.Checked = True
        Me.chl41.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl41.Location = New System.Drawing.Point(29, 394)
        Me.chl41.Name = "chl41"
        Me.chl41.Size = New System.Drawing.Size(121, 19)
        Me.chl41.TabIndex = 372
        Me.chl41.Text = "Datos del Servidor"
        Me.chl41.UseVisualStyleBackColor = True
        '
        'chl40
        '
        Me.chl40.AutoSize = True
        Me.chl40.Checked = True
        Me.chl40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl40.Location = New System.Drawing.Point(518, 374)
        Me.chl40.Name = "chl40"
        Me.chl40.Size = New System.Drawing.Size(129, 19)
        Me.chl40.TabIndex = 371
        Me.chl40.Text = "Copia de Seguridad"
        Me.chl40.UseVisualStyleBackColor = True
        '
        'chl39
        '
        Me.chl39.AutoSize = True
        Me.chl39.Checked = True
        Me.chl39.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl39.Location = New System.Drawing.Point(268, 374)
        Me.chl39.Name = "chl39"
        Me.chl39.Size = New System.Drawing.Size(71, 19)
        Me.chl39.TabIndex = 370
        Me.chl39.Text = "Usuarios"
        Me.chl39.UseVisualStyleBackColor = True
        '
        'chl38
        '
        Me.chl38.AutoSize = True
        Me.chl38.Checked = True
        Me.chl38.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl38.Location = New System.Drawing.Point(29, 374)
        Me.chl38.Name = "chl38"
        Me.chl38.Size = New System.Drawing.Size(162, 19)
        Me.chl38.TabIndex = 369
        Me.chl38.Text = "Selección de instituciones"
        Me.chl38.UseVisualStyleBackColor = True
        '
        'chl37
        '
        Me.chl37.AutoSize = True
        Me.chl37.Checked = True
        Me.chl37.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl37.Location = New System.Drawing.Point(518, 354)
        Me.chl37.Name = "chl37"
        Me.chl37.Size = New System.Drawing.Size(84, 19)
        Me.chl37.TabIndex = 368
        Me.chl37.Text = "Empleados"
        Me.chl37.UseVisualStyleBackColor = True
        '
        'chl36
        '
        Me.chl36.AutoSize = True
        Me.chl36.Checked = True
        Me.chl36.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl36.Location = New System.Drawing.Point(268, 354)
        Me.chl36.Name = "chl36"
        Me.chl36.Size = New System.Drawing.Size(58, 19)
        Me.chl36.TabIndex = 367
        Me.chl36.Text = "Libros"
        Me.chl36.UseVisualStyleBackColor = True
        '
        'chl35
        '
        Me.chl35.AutoSize = True
        Me.chl35.Checked = True
        Me.chl35.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl35.Location = New System.Drawing.Point(29, 354)
        Me.chl35.Name = "chl35"
        Me.chl35.Size = New System.Drawing.Size(95, 19)
        Me.chl35.TabIndex = 366
        Me.chl35.Text = "Retenciones"
        Me.chl35.UseVisualStyleBackColor = True
        '
        'chl34
        '
        Me.chl34.AutoSize = True
        Me.chl34.Checked = True
        Me.chl34.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl34.Location = New System.Drawing.Point(518, 334)
        Me.chl34.Name = "chl34"
        Me.chl34.Size = New System.Drawing.Size(177, 19)
        Me.chl34.TabIndex = 365
        Me.chl34.Text = "Consola de Control de Imp..."
        Me.chl34.UseVisualStyleBackColor = True
        '
        'chl33
        '
        Me.chl33.AutoSize = True
        Me.chl33.Checked = True
        Me.chl33.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl33.Location = New System.Drawing.Point(268, 334)
        Me.chl33.Name = "chl33"
        Me.chl33.Size = New System.Drawing.Size(205, 19)
        Me.chl33.TabIndex = 364
        Me.chl33.Text = "Inventario de Equipos y Mobiliario"
        Me.chl33.UseVisualStyleBackColor = True
        '
        'chl32
        '
        Me.chl32.AutoSize = True
        Me.chl32.Checked = True
        Me.chl32.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl32.Location = New System.Drawing.Point(29, 334)
        Me.chl32.Name = "chl32"
        Me.chl32.Size = New System.Drawing.Size(135, 19)
        Me.chl32.TabIndex = 363
        Me.chl32.Text = "Equipos y Mobiliario"
        Me.chl32.UseVisualStyleBackColor = True
        '
        'chl31
        '
        Me.chl31.AutoSize = True
        Me.chl31.Checked = True
        Me.chl31.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl31.Location = New System.Drawing.Point(518, 314)
        Me.chl31.Name = "chl31"
        Me.chl31.Size = New System.Drawing.Size(130, 19)
        Me.chl31.TabIndex = 362
        Me.chl31.Text = "Ordenes de compra"
        Me.chl31.UseVisualStyleBackColor = True
        '
        'chl30
        '
        Me.chl30.AutoSize = True
        Me.chl30.Checked = True
        Me.chl30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl30.Location = New System.Drawing.Point(268, 314)
        Me.chl30.Name = "chl30"
        Me.chl30.Size = New System.Drawing.Size(184, 19)
        Me.chl30.TabIndex = 361
        Me.chl30.Text = "Compras de gastos y servicios"
        Me.chl30.UseVisualStyleBackColor = True
        '
        'chl29
        '
        Me.chl29.AutoSize = True
        Me.chl29.Checked = True
        Me.chl29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl29.Location = New System.Drawing.Point(29, 314)
        Me.chl29.Name = "chl29"
        Me.chl29.Size = New System.Drawing.Size(74, 19)
        Me.chl29.TabIndex = 360
        Me.chl29.Text = "Compras"
        Me.chl29.UseVisualStyleBackColor = True
        '
        'chl28
        '
        Me.chl28.AutoSize = True
        Me.chl28.Checked = True
        Me.chl28.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl28.Location = New System.Drawing.Point(518, 294)
        Me.chl28.Name = "chl28"
        Me.chl28.Size = New System.Drawing.Size(183, 19)
        Me.chl28.TabIndex = 359
        Me.chl28.Text = "Inventario de otros conceptos"
        Me.chl28.UseVisualStyleBackColor = True
        '
        'chl27
        '
        Me.chl27.AutoSize = True
        Me.chl27.Checked = True
        Me.chl27.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl27.Location = New System.Drawing.Point(268, 294)
        Me.chl27.Name = "chl27"
        Me.chl27.Size = New System.Drawing.Size(117, 19)
        Me.chl27.TabIndex = 358
        Me.chl27.Text = "Otros conceptos"
        Me.chl27.UseVisualStyleBackColor = True
        '
        'chl26
        '
        Me.chl26.AutoSize = True
        Me.chl26.Checked = True
        Me.chl26.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl26.Location = New System.Drawing.Point(29, 294)
        Me.chl26.Name = "chl26"
        Me.chl26.Size = New System.Drawing.Size(107, 19)
        Me.chl26.TabIndex = 357
        Me.chl26.Text = "Ficha de cursos"
        Me.chl26.UseVisualStyleBackColor = True
        '
        'chl25
        '
        Me.chl25.AutoSize = True
        Me.chl25.Checked = True
        Me.chl25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl25.Location = New System.Drawing.Point(518, 274)
        Me.chl25.Name = "chl25"
        Me.chl25.Size = New System.Drawing.Size(62, 19)
        Me.chl25.TabIndex = 356
        Me.chl25.Text = "Cursos"
        Me.chl25.UseVisualStyleBackColor = True
        '
        'chl24
        '
        Me.chl24.AutoSize = True
        Me.chl24.Checked = True
        Me.chl24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl24.Location = New System.Drawing.Point(268, 274)
        Me.chl24.Name = "chl24"
        Me.chl24.Size = New System.Drawing.Size(119, 19)
        Me.chl24.TabIndex = 355
        Me.chl24.Text = "Secciones y Aulas"
        Me.chl24.UseVisualStyleBackColor = True
        '
        'chl23
        '
        Me.chl23.AutoSize = True
        Me.chl23.Checked = True
        Me.chl23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl23.Location = New System.Drawing.Point(29, 274)
        Me.chl23.Name = "chl23"
        Me.chl23.Size = New System.Drawing.Size(99, 19)
        Me.chl23.TabIndex = 354
        Me.chl23.Text = "Matriculación"
        Me.chl23.UseVisualStyleBackColor = True
        '
        'chl22
        '
        Me.chl22.AutoSize = True
        Me.chl22.Checked = True
        Me.chl22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl22.Location = New System.Drawing.Point(518, 254)
        Me.chl22.Name = "chl22"
        Me.chl22.Size = New System.Drawing.Size(153, 19)
        Me.chl22.TabIndex = 353
        Me.chl22.Text = "Mensualidades y Costos"
        Me.chl22.UseVisualStyleBackColor = True
        '
        'chl21
        '
        Me.chl21.AutoSize = True
        Me.chl21.Checked = True
        Me.chl21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl21.Location = New System.Drawing.Point(268, 254)
        Me.chl21.Name = "chl21"
        Me.chl21.Size = New System.Drawing.Size(65, 19)
        Me.chl21.TabIndex = 352
        Me.chl21.Text = "Grados"
        Me.chl21.UseVisualStyleBackColor = True
        '
        'chl20
        '
        Me.chl20.AutoSize = True
        Me.chl20.Checked = True
        Me.chl20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl20.Location = New System.Drawing.Point(29, 254)
        Me.chl20.Name = "chl20"
        Me.chl20.Size = New System.Drawing.Size(91, 19)
        Me.chl20.TabIndex = 351
        Me.chl20.Text = "Proveedores"
        Me.chl20.UseVisualStyleBackColor = True
        '
        'chl19
        '
        Me.chl19.AutoSize = True
        Me.chl19.Checked = True
        Me.chl19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl19.Location = New System.Drawing.Point(518, 234)
        Me.chl19.Name = "chl19"
        Me.chl19.Size = New System.Drawing.Size(81, 19)
        Me.chl19.TabIndex = 350
        Me.chl19.Text = "Profesores"
        Me.chl19.UseVisualStyleBackColor = True
        '
        'chl49
        '
        Me.chl49.AutoSize = True
        Me.chl49.Checked = True
        Me.chl49.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl49.Location = New System.Drawing.Point(518, 457)
        Me.chl49.Name = "chl49"
        Me.chl49.Size = New System.Drawing.Size(156, 19)
        Me.chl49.TabIndex = 349
        Me.chl49.Text = "Reportes administrativos"
        Me.chl49.UseVisualStyleBackColor = True
        '
        'chl48
        '
        Me.chl48.AutoSize = True
        Me.chl48.Checked = True
        Me.chl48.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl48.Location = New System.Drawing.Point(268, 457)
        Me.chl48.Name = "chl48"
        Me.chl48.Size = New System.Drawing.Size(128, 19)
        Me.chl48.TabIndex = 348
        Me.chl48.Text = "Reportes Históricos"
        Me.chl48.UseVisualStyleBackColor = True
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.ForeColor = System.Drawing.Color.Gray
        Me.Label206.Location = New System.Drawing.Point(9, 508)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(83, 17)
        Me.Label206.TabIndex = 347
        Me.Label206.Text = "Miscelaneos"
        '
        'chl47
        '
        Me.chl47.AutoSize = True
        Me.chl47.Checked = True
        Me.chl47.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl47.Location = New System.Drawing.Point(29, 457)
        Me.chl47.Name = "chl47"
        Me.chl47.Size = New System.Drawing.Size(154, 19)
        Me.chl47.TabIndex = 345
        Me.chl47.Text = "Reporte de Documentos"
        Me.chl47.UseVisualStyleBackColor = True
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.ForeColor = System.Drawing.Color.Gray
        Me.Label205.Location = New System.Drawing.Point(9, 437)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(62, 17)
        Me.Label205.TabIndex = 344
        Me.Label205.Text = "Reportes"
        '
        'chl18
        '
        Me.chl18.AutoSize = True
        Me.chl18.Checked = True
        Me.chl18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl18.Location = New System.Drawing.Point(268, 234)
        Me.chl18.Name = "chl18"
        Me.chl18.Size = New System.Drawing.Size(68, 19)
        Me.chl18.TabIndex = 343
        Me.chl18.Text = "Clientes"
        Me.chl18.UseVisualStyleBackColor = True
        '
        'chl17
        '
        Me.chl17.AutoSize = True
        Me.chl17.Checked = True
        Me.chl17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl17.Location = New System.Drawing.Point(29, 234)
        Me.chl17.Name = "chl17"
        Me.chl17.Size = New System.Drawing.Size(74, 19)
        Me.chl17.TabIndex = 342
        Me.chl17.Text = "Alumnos"
        Me.chl17.UseVisualStyleBackColor = True
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.ForeColor = System.Drawing.Color.Gray
        Me.Label204.Location = New System.Drawing.Point(9, 214)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(74, 17)
        Me.Label204.TabIndex = 341
        Me.Label204.Text = "Avanzados"
        '
        'chl16
        '
        Me.chl16.AutoSize = True
        Me.chl16.Checked = True
        Me.chl16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl16.Location = New System.Drawing.Point(268, 190)
        Me.chl16.Name = "chl16"
        Me.chl16.Size = New System.Drawing.Size(97, 19)
        Me.chl16.TabIndex = 340
        Me.chl16.Text = "Proveedores"
        Me.chl16.UseVisualStyleBackColor = True
        '
        'chl15
        '
        Me.chl15.AutoSize = True
        Me.chl15.Checked = True
        Me.chl15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl15.Location = New System.Drawing.Point(29, 190)
        Me.chl15.Name = "chl15"
        Me.chl15.Size = New System.Drawing.Size(70, 19)
        Me.chl15.TabIndex = 339
        Me.chl15.Text = "Clientes"
        Me.chl15.UseVisualStyleBackColor = True
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.ForeColor = System.Drawing.Color.Gray
        Me.Label203.Location = New System.Drawing.Point(9, 170)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(57, 17)
        Me.Label203.TabIndex = 338
        Me.Label203.Text = "Cuentas"
        '
        'chl14
        '
        Me.chl14.AutoSize = True
        Me.chl14.Checked = True
        Me.chl14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl14.Location = New System.Drawing.Point(518, 130)
        Me.chl14.Name = "chl14"
        Me.chl14.Size = New System.Drawing.Size(137, 19)
        Me.chl14.TabIndex = 337
        Me.chl14.Text = "Listar Representantes"
        Me.chl14.UseVisualStyleBackColor = True
        '
        'chl13
        '
        Me.chl13.AutoSize = True
        Me.chl13.Checked = True
        Me.chl13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl13.Location = New System.Drawing.Point(29, 150)
        Me.chl13.Name = "chl13"
        Me.chl13.Size = New System.Drawing.Size(144, 19)
        Me.chl13.TabIndex = 336
        Me.chl13.Text = "Listar Otros conceptos"
        Me.chl13.UseVisualStyleBackColor = True
        '
        'chl12
        '
        Me.chl12.AutoSize = True
        Me.chl12.Checked = True
        Me.chl12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl12.Location = New System.Drawing.Point(268, 130)
        Me.chl12.Name = "chl12"
        Me.chl12.Size = New System.Drawing.Size(99, 19)
        Me.chl12.TabIndex = 335
        Me.chl12.Text = "Listar Clientes"
        Me.chl12.UseVisualStyleBackColor = True
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.ForeColor = System.Drawing.Color.Gray
        Me.Label202.Location = New System.Drawing.Point(9, 110)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(59, 17)
        Me.Label202.TabIndex = 334
        Me.Label202.Text = "Listados"
        '
        'chl11
        '
        Me.chl11.AutoSize = True
        Me.chl11.Checked = True
        Me.chl11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl11.Location = New System.Drawing.Point(29, 130)
        Me.chl11.Name = "chl11"
        Me.chl11.Size = New System.Drawing.Size(101, 19)
        Me.chl11.TabIndex = 333
        Me.chl11.Text = "Lista Alumnos"
        Me.chl11.UseVisualStyleBackColor = True
        '
        'chl10
        '
        Me.chl10.AutoSize = True
        Me.chl10.Checked = True
        Me.chl10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl10.Location = New System.Drawing.Point(518, 86)
        Me.chl10.Name = "chl10"
        Me.chl10.Size = New System.Drawing.Size(197, 19)
        Me.chl10.TabIndex = 332
        Me.chl10.Text = "Devoluciones (Notas de Crédito)"
        Me.chl10.UseVisualStyleBackColor = True
        '
        'chl9
        '
        Me.chl9.AutoSize = True
        Me.chl9.Checked = True
        Me.chl9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl9.Location = New System.Drawing.Point(268, 86)
        Me.chl9.Name = "chl9"
        Me.chl9.Size = New System.Drawing.Size(162, 19)
        Me.chl9.TabIndex = 331
        Me.chl9.Text = "Eliminar factura agrupada"
        Me.chl9.UseVisualStyleBackColor = True
        '
        'chl8
        '
        Me.chl8.AutoSize = True
        Me.chl8.Checked = True
        Me.chl8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl8.Location = New System.Drawing.Point(29, 86)
        Me.chl8.Name = "chl8"
        Me.chl8.Size = New System.Drawing.Size(168, 19)
        Me.chl8.TabIndex = 330
        Me.chl8.Text = "Abrir una factura agrupada"
        Me.chl8.UseVisualStyleBackColor = True
        '
        'chl7
        '
        Me.chl7.AutoSize = True
        Me.chl7.Checked = True
        Me.chl7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl7.Location = New System.Drawing.Point(518, 66)
        Me.chl7.Name = "chl7"
        Me.chl7.Size = New System.Drawing.Size(157, 19)
        Me.chl7.TabIndex = 329
        Me.chl7.Text = "Facturar otros conceptos"
        Me.chl7.UseVisualStyleBackColor = True
        '
        'chl6
        '
        Me.chl6.AutoSize = True
        Me.chl6.Checked = True
        Me.chl6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl6.Location = New System.Drawing.Point(268, 66)
        Me.chl6.Name = "chl6"
        Me.chl6.Size = New System.Drawing.Size(159, 19)
        Me.chl6.TabIndex = 328
        Me.chl6.Text = "Control de Pago (Cursos)"
        Me.chl6.UseVisualStyleBackColor = True
        '
        'chl5
        '
        Me.chl5.AutoSize = True
        Me.chl5.Checked = True
        Me.chl5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl5.Location = New System.Drawing.Point(29, 66)
        Me.chl5.Name = "chl5"
        Me.chl5.Size = New System.Drawing.Size(204, 19)
        Me.chl5.TabIndex = 327
        Me.chl5.Text = "Control de pago (periodo escolar)"
        Me.chl5.UseVisualStyleBackColor = True
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.Color.Gray
        Me.Label201.Location = New System.Drawing.Point(9, 46)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(62, 17)
        Me.Label201.TabIndex = 326
        Me.Label201.Text = "Procesos"
        '
        'chl3
        '
        Me.chl3.AutoSize = True
        Me.chl3.Checked = True
        Me.chl3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl3.Location = New System.Drawing.Point(518, 24)
        Me.chl3.Name = "chl3"
        Me.chl3.Size = New System.Drawing.Size(82, 19)
        Me.chl3.TabIndex = 324
        Me.chl3.Text = "Caja Chica"
        Me.chl3.UseVisualStyleBackColor = True
        '
        'chl2
        '
        Me.chl2.AutoSize = True
        Me.chl2.Checked = True
        Me.chl2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl2.Location = New System.Drawing.Point(268, 24)
        Me.chl2.Name = "chl2"
        Me.chl2.Size = New System.Drawing.Size(154, 19)
        Me.chl2.TabIndex = 323
        Me.chl2.Text = "Estaciones y Operadores"
        Me.chl2.UseVisualStyleBackColor = True
        '
        'chl1
        '
        Me.chl1.AutoSize = True
        Me.chl1.Checked = True
        Me.chl1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl1.Location = New System.Drawing.Point(29, 24)
        Me.chl1.Name = "chl1"
        Me.chl1.Size = New System.Drawing.Size(131, 19)
        Me.chl1.TabIndex = 322
        Me.chl1.Text = "Iniciar - Finalizar día"
        Me.chl1.UseVisualStyleBackColor = True
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.Color.Gray
        Me.Label200.Location = New System.Drawing.Point(9, 4)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(29, 17)
        Me.Label200.TabIndex = 321
        Me.Label200.Text = "Día"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(3, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(736, 20)
        Me.Label26.TabIndex = 314
        Me.Label26.Text = "Opciones de Configuración a acceso a menu principales"
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.mtime1)
        Me.TabPage14.Controls.Add(Me.Label141)
        Me.TabPage14.Controls.Add(Me.Label140)
        Me.TabPage14.Controls.Add(Me.Label118)
        Me.TabPage14.Controls.Add(Me.Label132)
        Me.TabPage14.Controls.Add(Me.Label134)
        Me.TabPage14.Controls.Add(Me.Label135)
        Me.TabPage14.Controls.Add(Me.ChkRecomendarBackup)
        Me.TabPage14.Controls.Add(Me.chkMakeBackup)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(742, 444)
        Me.TabPage14.TabIndex = 16
        Me.TabPage14.Text = "Respaldos Automáticos"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'mtime1
        '
        Me.mtime1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtime1.Location = New System.Drawing.Point(186, 116)
        Me.mtime1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.mtime1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.mtime1.Name = "mtime1"
        Me.mtime1.Size = New System.Drawing.Size(51, 25)
        Me.mtime1.TabIndex = 377
        Me.mtime1.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label141.ForeColor = System.Drawing.Color.Silver
        Me.Label141.Location = New System.Drawing.Point(243, 118)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(163, 17)
        Me.Label141.TabIndex = 376
        Me.Label141.Text = "formato de 24 horas 1-24"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label140.ForeColor = System.Drawing.Color.Silver
        Me.Label140.Location = New System.Drawing.Point(63, 118)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(117, 17)
        Me.Label140.TabIndex = 375
        Me.Label140.Text = "Hora de Respaldo"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label118.ForeColor = System.Drawing.Color.Silver
        Me.Label118.Location = New System.Drawing.Point(63, 84)
        Me.Label118.Name = "Label118"
    End Sub

End Class

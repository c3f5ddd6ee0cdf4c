Partial Class setup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.LblCurs2.Location = New System.Drawing.Point(160, 97)
        Me.LblCurs2.Name = "LblCurs2"
        Me.LblCurs2.Size = New System.Drawing.Size(46, 24)
        Me.LblCurs2.TabIndex = 356
        Me.LblCurs2.Text = "Bs."
        Me.LblCurs2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.ForeColor = System.Drawing.Color.Maroon
        Me.Label125.Location = New System.Drawing.Point(35, 30)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(203, 17)
        Me.Label125.TabIndex = 353
        Me.Label125.Text = "Montos en Moneda Predefinida"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(65, 70)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(89, 17)
        Me.Label128.TabIndex = 0
        Me.Label128.Text = "Paquete / Kit"
        '
        'TxtKitcurso
        '
        Me.TxtKitcurso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtKitcurso.Location = New System.Drawing.Point(208, 66)
        Me.TxtKitcurso.MaxLength = 12
        Me.TxtKitcurso.Name = "TxtKitcurso"
        Me.TxtKitcurso.Size = New System.Drawing.Size(126, 25)
        Me.TxtKitcurso.TabIndex = 346
        Me.TxtKitcurso.Text = "0"
        Me.TxtKitcurso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblcurs1
        '
        Me.Lblcurs1.BackColor = System.Drawing.Color.Gray
        Me.Lblcurs1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lblcurs1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lblcurs1.ForeColor = System.Drawing.Color.Gold
        Me.Lblcurs1.Location = New System.Drawing.Point(160, 67)
        Me.Lblcurs1.Name = "Lblcurs1"
        Me.Lblcurs1.Size = New System.Drawing.Size(46, 24)
        Me.Lblcurs1.TabIndex = 352
        Me.Lblcurs1.Text = "Bs."
        Me.Lblcurs1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtotros)
        Me.GroupBox4.Controls.Add(Me.Label117)
        Me.GroupBox4.Controls.Add(Me.LblCol3)
        Me.GroupBox4.Controls.Add(Me.Label115)
        Me.GroupBox4.Controls.Add(Me.Label111)
        Me.GroupBox4.Controls.Add(Me.txtpadres)
        Me.GroupBox4.Controls.Add(Me.LblCol2)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(7, 26)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(355, 167)
        Me.GroupBox4.TabIndex = 371
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Opciones por Colegio"
        '
        'txtotros
        '
        Me.txtotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotros.Location = New System.Drawing.Point(223, 102)
        Me.txtotros.MaxLength = 12
        Me.txtotros.Name = "txtotros"
        Me.txtotros.Size = New System.Drawing.Size(126, 25)
        Me.txtotros.TabIndex = 358
        Me.txtotros.Text = "0"
        Me.txtotros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(53, 105)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(113, 17)
        Me.Label117.TabIndex = 357
        Me.Label117.Text = "Otros Específicos"
        '
        'LblCol3
        '
        Me.LblCol3.BackColor = System.Drawing.Color.Gray
        Me.LblCol3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCol3.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblCol3.ForeColor = System.Drawing.Color.Gold
        Me.LblCol3.Location = New System.Drawing.Point(172, 102)
        Me.LblCol3.Name = "LblCol3"
        Me.LblCol3.Size = New System.Drawing.Size(48, 24)
        Me.LblCol3.TabIndex = 356
        Me.LblCol3.Text = "Bs."
        Me.LblCol3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(9, 74)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(158, 17)
        Me.Label115.TabIndex = 354
        Me.Label115.Text = "Padres y Representantes"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.ForeColor = System.Drawing.Color.Maroon
        Me.Label111.Location = New System.Drawing.Point(35, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(203, 17)
        Me.Label111.TabIndex = 353
        Me.Label111.Text = "Montos en Moneda Predefinida"
        '
        'txtpadres
        '
        Me.txtpadres.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpadres.Location = New System.Drawing.Point(223, 70)
        Me.txtpadres.MaxLength = 12
        Me.txtpadres.Name = "txtpadres"
        Me.txtpadres.Size = New System.Drawing.Size(126, 25)
        Me.txtpadres.TabIndex = 348
        Me.txtpadres.Text = "0"
        Me.txtpadres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCol2
        '
        Me.LblCol2.BackColor = System.Drawing.Color.Gray
        Me.LblCol2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCol2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblCol2.ForeColor = System.Drawing.Color.Gold
        Me.LblCol2.Location = New System.Drawing.Point(172, 71)
        Me.LblCol2.Name = "LblCol2"
        Me.LblCol2.Size = New System.Drawing.Size(48, 24)
        Me.LblCol2.TabIndex = 353
        Me.LblCol2.Text = "Bs."
        Me.LblCol2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(3, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(736, 20)
        Me.Label58.TabIndex = 318
        Me.Label58.Text = "Opciones comunes en la Inscripción"
        '
        'txtseguro
        '
        Me.txtseguro.Enabled = False
        Me.txtseguro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtseguro.Location = New System.Drawing.Point(326, 213)
        Me.txtseguro.MaxLength = 12
        Me.txtseguro.Name = "txtseguro"
        Me.txtseguro.Size = New System.Drawing.Size(126, 25)
        Me.txtseguro.TabIndex = 346
        Me.txtseguro.Text = "0"
        Me.txtseguro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblcol1
        '
        Me.Lblcol1.BackColor = System.Drawing.Color.Gray
        Me.Lblcol1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lblcol1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lblcol1.ForeColor = System.Drawing.Color.Gold
        Me.Lblcol1.Location = New System.Drawing.Point(275, 214)
        Me.Lblcol1.Name = "Lblcol1"
        Me.Lblcol1.Size = New System.Drawing.Size(48, 24)
        Me.Lblcol1.TabIndex = 352
        Me.Lblcol1.Text = "Bs."
        Me.Lblcol1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(186, 220)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Seguro Escolar"
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.chkExigeRefPaysAll)
        Me.TabPage17.Controls.Add(Me.Label81)
        Me.TabPage17.Controls.Add(Me.Label84)
        Me.TabPage17.Controls.Add(Me.Label264)
        Me.TabPage17.Controls.Add(Me.Label263)
        Me.TabPage17.Controls.Add(Me.Label262)
        Me.TabPage17.Controls.Add(Me.Label260)
        Me.TabPage17.Controls.Add(Me.Label258)
        Me.TabPage17.Controls.Add(Me.Label255)
        Me.TabPage17.Controls.Add(Me.Label254)
        Me.TabPage17.Controls.Add(Me.Label252)
        Me.TabPage17.Controls.Add(Me.BtnMakeMedios)
        Me.TabPage17.Controls.Add(Me.Label253)
        Me.TabPage17.Controls.Add(Me.Label257)
        Me.TabPage17.Controls.Add(Me.Label259)
        Me.TabPage17.Controls.Add(Me.Label261)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(742, 444)
        Me.TabPage17.TabIndex = 17
        Me.TabPage17.Text = "Medios de Pago"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'chkExigeRefPaysAll
        '
        Me.chkExigeRefPaysAll.AutoSize = True
        Me.chkExigeRefPaysAll.Enabled = False
        Me.chkExigeRefPaysAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkExigeRefPaysAll.Location = New System.Drawing.Point(303, 240)
        Me.chkExigeRefPaysAll.Name = "chkExigeRefPaysAll"
        Me.chkExigeRefPaysAll.Size = New System.Drawing.Size(289, 19)
        Me.chkExigeRefPaysAll.TabIndex = 439
        Me.chkExigeRefPaysAll.Text = "Exigir Números de Referencias en Medios de Pago"
        Me.chkExigeRefPaysAll.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(32, 318)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(214, 23)
        Me.Label81.TabIndex = 437
        Me.Label81.Text = "Saldo a Favor"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(21, 274)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(330, 17)
        Me.Label84.TabIndex = 436
        Me.Label84.Text = "Categorías de Medios de Pago - Propios del Sistema"
        '
        'Label264
        '
        Me.Label264.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label264.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label264.Location = New System.Drawing.Point(32, 240)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(214, 23)
        Me.Label264.TabIndex = 435
        Me.Label264.Text = "Apps"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label263
        '
        Me.Label263.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label263.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label263.Location = New System.Drawing.Point(32, 291)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(214, 23)
        Me.Label263.TabIndex = 434
        Me.Label263.Text = "Crédito - Por cobrar"
        Me.Label263.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label262
        '
        Me.Label262.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label262.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label262.Location = New System.Drawing.Point(32, 215)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(214, 23)
        Me.Label262.TabIndex = 433
        Me.Label262.Text = "Pasarela de Pago Integrada"
        Me.Label262.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label260
        '
        Me.Label260.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label260.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label260.Location = New System.Drawing.Point(32, 190)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(214, 23)
        Me.Label260.TabIndex = 432
        Me.Label260.Text = "Documentos"
        Me.Label260.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label258
        '
        Me.Label258.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label258.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label258.Location = New System.Drawing.Point(32, 165)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(214, 23)
        Me.Label258.TabIndex = 431
        Me.Label258.Text = "Criptomonedas"
        Me.Label258.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label255
        '
        Me.Label255.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label255.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label255.Location = New System.Drawing.Point(32, 139)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(214, 23)
        Me.Label255.TabIndex = 429
        Me.Label255.Text = "Tarjetas Crédito"
        Me.Label255.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label254
        '
        Me.Label254.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label254.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label254.Location = New System.Drawing.Point(32, 114)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(214, 23)
        Me.Label254.TabIndex = 428
        Me.Label254.Text = "Tarjetas Debito"
        Me.Label254.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label252
        '
        Me.Label252.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label252.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label252.Location = New System.Drawing.Point(32, 89)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(214, 23)
        Me.Label252.TabIndex = 427
        Me.Label252.Text = "Bancos"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnMakeMedios
        '
        Me.BtnMakeMedios.Enabled = False
        Me.BtnMakeMedios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMakeMedios.Location = New System.Drawing.Point(303, 64)
        Me.BtnMakeMedios.Name = "BtnMakeMedios"
        Me.BtnMakeMedios.Size = New System.Drawing.Size(273, 123)
        Me.BtnMakeMedios.TabIndex = 426
        Me.BtnMakeMedios.Text = "Crear o Editar Medios de Pago"
        Me.BtnMakeMedios.UseVisualStyleBackColor = True
        '
        'Label253
        '
        Me.Label253.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label253.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label253.Location = New System.Drawing.Point(300, 195)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(366, 42)
        Me.Label253.TabIndex = 424
        Me.Label253.Text = "Módulo de configuración y personalziación de medios de Pago globales con funciones" & _
    " unicas por cada tipo y sección."
        '
        'Label257
        '
        Me.Label257.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label257.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label257.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label257.Location = New System.Drawing.Point(32, 64)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(214, 23)
        Me.Label257.TabIndex = 419
        Me.Label257.Text = "Efectivo"
        Me.Label257.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label259.Location = New System.Drawing.Point(21, 41)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(255, 17)
        Me.Label259.TabIndex = 418
        Me.Label259.Text = "Categorías de Medios de Pago Editables"
        '
        'Label261
        '
        Me.Label261.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label261.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label261.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label261.ForeColor = System.Drawing.Color.White
        Me.Label261.Location = New System.Drawing.Point(3, 3)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(736, 20)
        Me.Label261.TabIndex = 406
        Me.Label261.Text = "Medios de Cobro y Pago"
        '
        'g11
        '
        Me.g11.Controls.Add(Me.TabPage11)
        Me.g11.Controls.Add(Me.TabPage13)
        Me.g11.Enabled = False
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g11.Location = New System.Drawing.Point(7, 26)
        Me.g11.Name = "g11"
        Me.g11.SelectedIndex = 0
        Me.g11.Size = New System.Drawing.Size(738, 382)
        Me.g11.TabIndex = 319
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.Transparent
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberB)
        Me.TabPage11.Controls.Add(Me.Label272)
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberA)
        Me.TabPage11.Controls.Add(Me.Label51)
        Me.TabPage11.Controls.Add(Me.nucopiafactAlterna)
        Me.TabPage11.Controls.Add(Me.Label144)
        Me.TabPage11.Controls.Add(Me.Label6)
        Me.TabPage11.Controls.Add(Me.Label142)
        Me.TabPage11.Controls.Add(Me.btnprinterfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.Label143)
        Me.TabPage11.Controls.Add(Me.btnconfigfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.txtimpresorafactAlterna)
        Me.TabPage11.Controls.Add(Me.cmfacturaaquiAlterna)
        Me.TabPage11.Controls.Add(Me.nucopiremote)
        Me.TabPage11.Controls.Add(Me.Label226)
        Me.TabPage11.Controls.Add(Me.Label159)
        Me.TabPage11.Controls.Add(Me.Label168)
        Me.TabPage11.Controls.Add(Me.Label28)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.btnconfigcopiafact)
        Me.TabPage11.Controls.Add(Me.Chkcbhojaser)
        Me.TabPage11.Controls.Add(Me.btnprintercopiafactura)
        Me.TabPage11.Controls.Add(Me.chkotros)
        Me.TabPage11.Controls.Add(Me.cmbremotafact)
        Me.TabPage11.Controls.Add(Me.Label155)
        Me.TabPage11.Controls.Add(Me.txtImpresoraRemota)
        Me.TabPage11.Controls.Add(Me.btnprinterfactura)
        Me.TabPage11.Controls.Add(Me.Label154)
        Me.TabPage11.Controls.Add(Me.btnconfigfactura)
        Me.TabPage11.Controls.Add(Me.nucopiafact)
        Me.TabPage11.Controls.Add(Me.txtimpresorafact)
        Me.TabPage11.Controls.Add(Me.cmfacturaaqui)
        Me.TabPage11.Controls.Add(Me.Label32)
        Me.TabPage11.Controls.Add(Me.chkexigectrl)
        Me.TabPage11.ForeColor = System.Drawing.Color.Black
        Me.TabPage11.Location = New System.Drawing.Point(4, 26)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(730, 352)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Facturación"
        '
        'TxtSerieNumberA
        '
        Me.TxtSerieNumberA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerieNumberA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerieNumberA.Location = New System.Drawing.Point(157, 86)
        Me.TxtSerieNumberA.MaxLength = 2
        Me.TxtSerieNumberA.Name = "TxtSerieNumberA"
        Me.TxtSerieNumberA.Size = New System.Drawing.Size(73, 25)
        Me.TxtSerieNumberA.TabIndex = 444
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(37, 86)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(119, 25)
        Me.Label51.TabIndex = 443
        Me.Label51.Text = "Numero de Serie"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nucopiafactAlterna
        '
        Me.nucopiafactAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiafactAlterna.Location = New System.Drawing.Point(534, 166)
        Me.nucopiafactAlterna.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiafactAlterna.Name = "nucopiafactAlterna"
        Me.nucopiafactAlterna.Size = New System.Drawing.Size(51, 25)
        Me.nucopiafactAlterna.TabIndex = 441
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Enabled = False
        Me.Label144.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(531, 146)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(122, 17)
        Me.Label144.TabIndex = 442
        Me.Label144.Text = "Copias adicionales"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(37, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 25)
        Me.Label6.TabIndex = 440
        Me.Label6.Text = "Impresora"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.Black
        Me.Label142.Location = New System.Drawing.Point(37, 143)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(119, 25)
        Me.Label142.TabIndex = 439
        Me.Label142.Text = "Modelo Actual"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprinterfacturaAlterna
        '
        Me.btnprinterfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfacturaAlterna.Location = New System.Drawing.Point(477, 169)
        Me.btnprinterfacturaAlterna.Name = "btnprinterfacturaAlterna"
        Me.btnprinterfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfacturaAlterna.TabIndex = 437
        Me.btnprinterfacturaAlterna.Text = "..."
        Me.btnprinterfacturaAlterna.UseVisualStyleBackColor = True
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.Navy
        Me.Label143.Location = New System.Drawing.Point(17, 123)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(226, 17)
        Me.Label143.TabIndex = 438
        Me.Label143.Text = "Modelos de Facturación Secundaria"
        '
        'btnconfigfacturaAlterna
        '
        Me.btnconfigfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfacturaAlterna.Location = New System.Drawing.Point(477, 142)
        Me.btnconfigfacturaAlterna.Name = "btnconfigfacturaAlterna"
        Me.btnconfigfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfacturaAlterna.TabIndex = 434
        Me.btnconfigfacturaAlterna.Text = "..."
        Me.btnconfigfacturaAlterna.UseVisualStyleBackColor = True
        '
        'txtimpresorafactAlterna
        '
        Me.txtimpresorafactAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafactAlterna.Location = New System.Drawing.Point(157, 170)
        Me.txtimpresorafactAlterna.Name = "txtimpresorafactAlterna"
        Me.txtimpresorafactAlterna.ReadOnly = True
        Me.txtimpresorafactAlterna.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafactAlterna.TabIndex = 436
        '
        'cmfacturaaquiAlterna
        '
        Me.cmfacturaaquiAlterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaquiAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaquiAlterna.FormattingEnabled = True
        Me.cmfacturaaquiAlterna.Location = New System.Drawing.Point(157, 143)
        Me.cmfacturaaquiAlterna.Name = "cmfacturaaquiAlterna"
        Me.cmfacturaaquiAlterna.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaquiAlterna.TabIndex = 435
        '
        'nucopiremote
        '
        Me.nucopiremote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiremote.Location = New System.Drawing.Point(535, 319)
        Me.nucopiremote.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiremote.Name = "nucopiremote"
        Me.nucopiremote.Size = New System.Drawing.Size(51, 25)
        Me.nucopiremote.TabIndex = 432
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Enabled = False
        Me.Label226.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label226.Location = New System.Drawing.Point(533, 304)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(89, 12)
        Me.Label226.TabIndex = 433
        Me.Label226.Text = "Copias adicionales"
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.Transparent
        Me.Label159.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.Black
        Me.Label159.Location = New System.Drawing.Point(37, 307)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(119, 25)
        Me.Label159.TabIndex = 431
        Me.Label159.Text = "Impresora"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.ForeColor = System.Drawing.Color.Black
        Me.Label168.Location = New System.Drawing.Point(37, 280)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(119, 25)
        Me.Label168.TabIndex = 430
        Me.Label168.Text = "Modelo Actual"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(37, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(119, 25)
        Me.Label28.TabIndex = 429
        Me.Label28.Text = "Impresora"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(37, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 25)
        Me.Label27.TabIndex = 428
        Me.Label27.Text = "Modelo Actual"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnconfigcopiafact
        '
        Me.btnconfigcopiafact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigcopiafact.Location = New System.Drawing.Point(477, 280)
        Me.btnconfigcopiafact.Name = "btnconfigcopiafact"
        Me.btnconfigcopiafact.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigcopiafact.TabIndex = 427
        Me.btnconfigcopiafact.Text = "..."
        Me.btnconfigcopiafact.UseVisualStyleBackColor = True
        '
        'Chkcbhojaser
        '
        Me.Chkcbhojaser.AutoSize = True
        Me.Chkcbhojaser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Chkcbhojaser.Location = New System.Drawing.Point(20, 229)
        Me.Chkcbhojaser.Name = "Chkcbhojaser"
        Me.Chkcbhojaser.Size = New System.Drawing.Size(298, 19)
        Me.Chkcbhojaser.TabIndex = 420
        Me.Chkcbhojaser.Text = "Imprimir  Seriales al facturar (Documento No Fiscal)"
        Me.Chkcbhojaser.UseVisualStyleBackColor = True
        '
        'btnprintercopiafactura
        '
        Me.btnprintercopiafactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprintercopiafactura.Location = New System.Drawing.Point(477, 307)
        Me.btnprintercopiafactura.Name = "btnprintercopiafactura"
        Me.btnprintercopiafactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprintercopiafactura.TabIndex = 418
        Me.btnprintercopiafactura.Text = "..."
        Me.btnprintercopiafactura.UseVisualStyleBackColor = True
        '
        'chkotros
        '
        Me.chkotros.AutoSize = True
        Me.chkotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkotros.Location = New System.Drawing.Point(534, 280)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(123, 21)
        Me.chkotros.TabIndex = 423
        Me.chkotros.Text = "Activar Función"
        Me.chkotros.UseVisualStyleBackColor = True
        '
        'cmbremotafact
        '
        Me.cmbremotafact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbremotafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbremotafact.FormattingEnabled = True
        Me.cmbremotafact.Location = New System.Drawing.Point(157, 281)
        Me.cmbremotafact.Name = "cmbremotafact"
        Me.cmbremotafact.Size = New System.Drawing.Size(318, 25)
        Me.cmbremotafact.TabIndex = 424
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Gray
        Me.Label155.Location = New System.Drawing.Point(17, 261)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(162, 17)
        Me.Label155.TabIndex = 426
        Me.Label155.Text = "Copia Remota de Factura"
        '
        'txtImpresoraRemota
        '
        Me.txtImpresoraRemota.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpresoraRemota.Location = New System.Drawing.Point(157, 308)
        Me.txtImpresoraRemota.Name = "txtImpresoraRemota"
        Me.txtImpresoraRemota.ReadOnly = True
        Me.txtImpresoraRemota.Size = New System.Drawing.Size(318, 25)
        Me.txtImpresoraRemota.TabIndex = 417
        '
        'btnprinterfactura
        '
        Me.btnprinterfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfactura.Location = New System.Drawing.Point(477, 57)
        Me.btnprinterfactura.Name = "btnprinterfactura"
        Me.btnprinterfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfactura.TabIndex = 416
        Me.btnprinterfactura.Text = "..."
        Me.btnprinterfactura.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Navy
        Me.Label154.Location = New System.Drawing.Point(17, 12)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(213, 17)
        Me.Label154.TabIndex = 425
        Me.Label154.Text = "Modelos de Facturación Principal"
        '
        'btnconfigfactura
        '
        Me.btnconfigfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfactura.Location = New System.Drawing.Point(477, 30)
        Me.btnconfigfactura.Name = "btnconfigfactura"
        Me.btnconfigfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfactura.TabIndex = 413
        Me.btnconfigfactura.Text = "..."
        Me.btnconfigfactura.UseVisualStyleBackColor = True
        '
        'nucopiafact
        '
        Me.nucopiafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiafact.Location = New System.Drawing.Point(534, 50)
        Me.nucopiafact.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiafact.Name = "nucopiafact"
        Me.nucopiafact.Size = New System.Drawing.Size(51, 25)
        Me.nucopiafact.TabIndex = 421
        '
        'txtimpresorafact
        '
        Me.txtimpresorafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafact.Location = New System.Drawing.Point(157, 58)
        Me.txtimpresorafact.Name = "txtimpresorafact"
        Me.txtimpresorafact.ReadOnly = True
        Me.txtimpresorafact.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafact.TabIndex = 415
        '
        'cmfacturaaqui
        '
        Me.cmfacturaaqui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaqui.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaqui.FormattingEnabled = True
        Me.cmfacturaaqui.Location = New System.Drawing.Point(157, 31)
        Me.cmfacturaaqui.Name = "cmfacturaaqui"
        Me.cmfacturaaqui.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaqui.TabIndex = 414
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Enabled = False
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(531, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(122, 17)
        Me.Label32.TabIndex = 422
        Me.Label32.Text = "Copias adicionales"
        '
        'chkexigectrl
        '
        Me.chkexigectrl.AutoSize = True
        Me.chkexigectrl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigectrl.Location = New System.Drawing.Point(361, 229)
        Me.chkexigectrl.Name = "chkexigectrl"
        Me.chkexigectrl.Size = New System.Drawing.Size(288, 19)
        Me.chkexigectrl.TabIndex = 419
        Me.chkexigectrl.Text = "Exigir el Numero de Control (Facturas forma libre)"
        Me.chkexigectrl.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label309)
        Me.TabPage13.Controls.Add(Me.CmbOrdenCompra)
        Me.TabPage13.Controls.Add(Me.BtnOrdenCompra)
        Me.TabPage13.Controls.Add(Me.Label310)
        Me.TabPage13.Controls.Add(Me.Label35)
        Me.TabPage13.Controls.Add(Me.cmbtiporecibos)
        Me.TabPage13.Controls.Add(Me.Label42)
        Me.TabPage13.Controls.Add(Me.cmbrecip)
        Me.TabPage13.Controls.Add(Me.Label63)
        Me.TabPage13.Location = New System.Drawing.Point(4, 26)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(730, 352)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "Recibos, Ordenes de Compra"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label309
        '
        Me.Label309.BackColor = System.Drawing.Color.Gainsboro
        Me.Label309.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label309.Location = New System.Drawing.Point(26, 132)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(119, 25)
        Me.Label309.TabIndex = 435
        Me.Label309.Text = "Modelo Actual"
        Me.Label309.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOrdenCompra
        '
        Me.CmbOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbOrdenCompra.FormattingEnabled = True
        Me.CmbOrdenCompra.Location = New System.Drawing.Point(146, 133)
        Me.CmbOrdenCompra.Name = "CmbOrdenCompra"
        Me.CmbOrdenCompra.Size = New System.Drawing.Size(367, 25)
        Me.CmbOrdenCompra.TabIndex = 434
        '
        'BtnOrdenCompra
        '
        Me.BtnOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOrdenCompra.Location = New System.Drawing.Point(515, 131)
        Me.BtnOrdenCompra.Name = "BtnOrdenCompra"
        Me.BtnOrdenCompra.Size = New System.Drawing.Size(40, 27)
        Me.BtnOrdenCompra.TabIndex = 433
        Me.BtnOrdenCompra.Text = "..."
        Me.BtnOrdenCompra.UseVisualStyleBackColor = True
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.Gray
        Me.Label310.Location = New System.Drawing.Point(13, 115)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(130, 17)
        Me.Label310.TabIndex = 432
        Me.Label310.Text = "Ordenes de Compra"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Gainsboro
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(33, 31)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(119, 25)
        Me.Label35.TabIndex = 413
        Me.Label35.Text = "Modelo Actual"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtiporecibos
        '
        Me.cmbtiporecibos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiporecibos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtiporecibos.FormattingEnabled = True
        Me.cmbtiporecibos.Location = New System.Drawing.Point(154, 31)
        Me.cmbtiporecibos.Name = "cmbtiporecibos"
        Me.cmbtiporecibos.Size = New System.Drawing.Size(359, 25)
        Me.cmbtiporecibos.TabIndex = 412
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Gainsboro
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(33, 59)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(119, 25)
        Me.Label42.TabIndex = 411
        Me.Label42.Text = "Impresora"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrecip
        '
        Me.cmbrecip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrecip.FormattingEnabled = True
        Me.cmbrecip.Items.AddRange(New Object() {"Usar Impresora Fiscal", "Selección de Impresoras Instaladas"})
        Me.cmbrecip.Location = New System.Drawing.Point(154, 59)
        Me.cmbrecip.Name = "cmbrecip"
        Me.cmbrecip.Size = New System.Drawing.Size(359, 25)
        Me.cmbrecip.TabIndex = 403
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Gray
        Me.Label63.Location = New System.Drawing.Point(13, 14)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(97, 17)
        Me.Label63.TabIndex = 404
        Me.Label63.Text = "Recibos Varios"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(236, 413)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(332, 15)
        Me.Label68.TabIndex = 318
        Me.Label68.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(28, 411)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel3.TabIndex = 317
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Restaurar valores por defecto"
        '
        'PRT1
        '
        Me.PRT1.UseEXDialog = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripSeparator11, Me.tlsoporte, Me.ToolStripSeparator5, Me.tlsave, Me.ToolStripSeparator2, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(764, 39)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlmodif
        '
        Me.tlmodif.Image = My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(134, 36)
        Me.tlmodif.Text = "Modificar Valores"
        Me.tlmodif.ToolTipText = "Modificar Valores"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'tlsoporte
        '
        Me.tlsoporte.Image = My.Resources.Resources.cog_error
        Me.tlsoporte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsoporte.Name = "tlsoporte"
        Me.tlsoporte.Size = New System.Drawing.Size(125, 36)
        Me.tlsoporte.Text = "Soporte Partner"
        Me.tlsoporte.ToolTipText = "Soporte del Producto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(190, 36)
        Me.tlsave.Text = "Guardar los Cambios  y Salir"
        Me.tlsave.ToolTipText = "Salir y Guardar los Cambios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(65, 36)
        Me.tlexit.Text = "Salir"
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPage16)
        Me.TabMain.Controls.Add(Me.TabPage24)
        Me.TabMain.Controls.Add(Me.TabPage4)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 39)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(764, 502)
        Me.TabMain.TabIndex = 54
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.TabGlobal)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(756, 476)
        Me.TabPage16.TabIndex = 0
        Me.TabPage16.Text = "Configuración Global - Todos los equipos"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.TabLocal)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(756, 476)
        Me.TabPage24.TabIndex = 1
        Me.TabPage24.Text = "Configuración Local - Este equipo"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'TabLocal
        '
        Me.TabLocal.Controls.Add(Me.TabPage25)
        Me.TabLocal.Controls.Add(Me.TabPage26)
        Me.TabLocal.Controls.Add(Me.TabPage30)
        Me.TabLocal.Controls.Add(Me.TabPage20)
        Me.TabLocal.Controls.Add(Me.TabPage14)
        Me.TabLocal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabLocal.Location = New System.Drawing.Point(3, 3)
        Me.TabLocal.Name = "TabLocal"
        Me.TabLocal.SelectedIndex = 0
        Me.TabLocal.Size = New System.Drawing.Size(750, 470)
        Me.TabLocal.TabIndex = 0
        '
        'TabPage25
        '
        Me.TabPage25.Controls.Add(Me.Label273)
        Me.TabPage25.Controls.Add(Me.cmbEquipoDefault)
        Me.TabPage25.Controls.Add(Me.Label34)
        Me.TabPage25.Controls.Add(Me.ChkBiometricoNo)
        Me.TabPage25.Controls.Add(Me.LinkLabel4)
        Me.TabPage25.Controls.Add(Me.Label65)
        Me.TabPage25.Controls.Add(Me.Label165)
        Me.TabPage25.Controls.Add(Me.chkmnotifica)
        Me.TabPage25.Controls.Add(Me.btnsetvpos)
        Me.TabPage25.Controls.Add(Me.Label20)
        Me.TabPage25.Controls.Add(Me.Label43)
        Me.TabPage25.Controls.Add(Me.cmbmercanht)
        Me.TabPage25.Controls.Add(Me.Label109)
        Me.TabPage25.Controls.Add(Me.chknomasclave)
        Me.TabPage25.Controls.Add(Me.Label303)
        Me.TabPage25.Controls.Add(Me.Label304)
        Me.TabPage25.Controls.Add(Me.CheckBox25)
        Me.TabPage25.Controls.Add(Me.chkfacturaraqui)
        Me.TabPage25.Controls.Add(Me.chkstartday)
        Me.TabPage25.Location = New System.Drawing.Point(4, 22)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(742, 444)
        Me.TabPage25.TabIndex = 9
        Me.TabPage25.Text = "Opciones Locales"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.Maroon
        Me.Label34.Location = New System.Drawing.Point(184, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(131, 15)
        Me.Label34.TabIndex = 477
        Me.Label34.Text = "*** Limitado por el Plan"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkBiometricoNo
        '
        Me.ChkBiometricoNo.AutoSize = True
        Me.ChkBiometricoNo.Enabled = False
        Me.ChkBiometricoNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBiometricoNo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ChkBiometricoNo.Location = New System.Drawing.Point(30, 144)
        Me.ChkBiometricoNo.Name = "ChkBiometricoNo"
        Me.ChkBiometricoNo.Size = New System.Drawing.Size(308, 19)
        Me.ChkBiometricoNo.TabIndex = 476
        Me.ChkBiometricoNo.Text = "No solicitar Biometrico para funciones en este Equipo"
        Me.ChkBiometricoNo.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(28, 410)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel4.TabIndex = 475
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Restaurar valores por defecto"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(223, 412)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(369, 15)
        Me.Label65.TabIndex = 470
        Me.Label65.Text = "NOTA: Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Gray
        Me.Label165.Location = New System.Drawing.Point(371, 30)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(188, 17)
        Me.Label165.TabIndex = 337
        Me.Label165.Text = "Opciones de Funcionamiento"
        '
        'chkmnotifica
        '
        Me.chkmnotifica.AutoSize = True
        Me.chkmnotifica.Enabled = False
        Me.chkmnotifica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmnotifica.Location = New System.Drawing.Point(396, 50)
        Me.chkmnotifica.Name = "chkmnotifica"
        Me.chkmnotifica.Size = New System.Drawing.Size(241, 19)
        Me.chkmnotifica.TabIndex = 336
        Me.chkmnotifica.Text = "Mostrar Notificaciones y Alertas al Iniciar"
        Me.chkmnotifica.UseVisualStyleBackColor = True
        '
        'btnsetvpos
        '
        Me.btnsetvpos.Enabled = False
        Me.btnsetvpos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsetvpos.Location = New System.Drawing.Point(664, 143)
        Me.btnsetvpos.Name = "btnsetvpos"
        Me.btnsetvpos.Size = New System.Drawing.Size(40, 27)
        Me.btnsetvpos.TabIndex = 334
        Me.btnsetvpos.Text = "..."
        Me.btnsetvpos.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(381, 111)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(257, 30)
        Me.Label20.TabIndex = 333
        Me.Label20.Text = "Permite el Enlace Merchant Server (Sistema de Cobro en Linea) "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(381, 147)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(66, 15)
        Me.Label43.TabIndex = 332
        Me.Label43.Text = "Proveedor"
        '
        'cmbmercanht
        '
        Me.cmbmercanht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmercanht.Enabled = False
        Me.cmbmercanht.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbmercanht.FormattingEnabled = True
        Me.cmbmercanht.Location = New System.Drawing.Point(453, 144)
        Me.cmbmercanht.Name = "cmbmercanht"
        Me.cmbmercanht.Size = New System.Drawing.Size(209, 25)
        Me.cmbmercanht.TabIndex = 331
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.Gray
        Me.Label109.Location = New System.Drawing.Point(371, 91)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(102, 17)
        Me.Label109.TabIndex = 330
        Me.Label109.Text = "Otras Opciones"
        '
        'chknomasclave
        '
        Me.chknomasclave.AutoSize = True
        Me.chknomasclave.Enabled = False
        Me.chknomasclave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknomasclave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chknomasclave.Location = New System.Drawing.Point(30, 119)
        Me.chknomasclave.Name = "chknomasclave"
        Me.chknomasclave.Size = New System.Drawing.Size(303, 19)
        Me.chknomasclave.TabIndex = 324
        Me.chknomasclave.Text = "No solicitar contraseñas en este Equipo (Uso Seguro)"
        Me.chknomasclave.UseVisualStyleBackColor = True
        '
        'Label303
        '
        Me.Label303.AutoSize = True
        Me.Label303.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.ForeColor = System.Drawing.Color.Gray
        Me.Label303.Location = New System.Drawing.Point(19, 30)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(153, 17)
        Me.Label303.TabIndex = 320
        Me.Label303.Text = "Opciones de Protección"
        '
        'Label304
        '
        Me.Label304.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label304.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label304.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label304.ForeColor = System.Drawing.Color.White
        Me.Label304.Location = New System.Drawing.Point(0, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(742, 18)
        Me.Label304.TabIndex = 313
        Me.Label304.Text = "Opciones de Configuración Local (Afecta Solo a este Equipo)"
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Enabled = False
        Me.CheckBox25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox25.Location = New System.Drawing.Point(30, 94)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(211, 19)
        Me.CheckBox25.TabIndex = 296
        Me.CheckBox25.Text = "Bloquear los opciones no utilizadas"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'chkfacturaraqui
        '
        Me.chkfacturaraqui.AutoSize = True
        Me.chkfacturaraqui.Checked = True
        Me.chkfacturaraqui.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfacturaraqui.Enabled = False
        Me.chkfacturaraqui.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfacturaraqui.Location = New System.Drawing.Point(30, 72)
        Me.chkfacturaraqui.Name = "chkfacturaraqui"
        Me.chkfacturaraqui.Size = New System.Drawing.Size(115, 19)
        Me.chkfacturaraqui.TabIndex = 294
        Me.chkfacturaraqui.Text = "Permitir facturar "
        Me.chkfacturaraqui.UseVisualStyleBackColor = True
        '
        'chkstartday
        '
        Me.chkstartday.AutoSize = True
        Me.chkstartday.Checked = True
        Me.chkstartday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkstartday.Enabled = False
        Me.chkstartday.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkstartday.Location = New System.Drawing.Point(30, 50)
        Me.chkstartday.Name = "chkstartday"
        Me.chkstartday.Size = New System.Drawing.Size(181, 19)
        Me.chkstartday.TabIndex = 293
        Me.chkstartday.Text = "Permitir Finalizar o Iniciar día "
        Me.chkstartday.UseVisualStyleBackColor = True
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.g11)
        Me.TabPage26.Controls.Add(Me.LinkLabel3)
        Me.TabPage26.Controls.Add(Me.Label325)
        Me.TabPage26.Controls.Add(Me.Label68)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(742, 444)
        Me.TabPage26.TabIndex = 2
        Me.TabPage26.Text = "Documentos"
        Me.TabPage26.UseVisualStyleBackColor = True
    End Sub

End Class

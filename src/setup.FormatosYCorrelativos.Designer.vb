Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Tabpagex.Controls.Add(Me.lblmonesimbol1)
        Me.Tabpagex.Controls.Add(Me.lblelifisc)
        Me.Tabpagex.Controls.Add(Me.lblidcountry)
        Me.Tabpagex.Controls.Add(Me.Label13)
        Me.Tabpagex.Controls.Add(Me.Label129)
        Me.Tabpagex.Controls.Add(Me.Label126)
        Me.Tabpagex.Controls.Add(Me.txtmireten)
        Me.Tabpagex.Controls.Add(Me.lblidcontribuye)
        Me.Tabpagex.Controls.Add(Me.Label121)
        Me.Tabpagex.Controls.Add(Me.Label61)
        Me.Tabpagex.Controls.Add(Me.lblformatoseimp)
        Me.Tabpagex.Controls.Add(Me.Label102)
        Me.Tabpagex.Controls.Add(Me.rbt2)
        Me.Tabpagex.Controls.Add(Me.Label100)
        Me.Tabpagex.Controls.Add(Me.rbt1)
        Me.Tabpagex.Controls.Add(Me.cmbcountry)
        Me.Tabpagex.Controls.Add(Me.Label60)
        Me.Tabpagex.Controls.Add(Me.Label59)
        Me.Tabpagex.Controls.Add(Me.txtiva3)
        Me.Tabpagex.Controls.Add(Me.Label91)
        Me.Tabpagex.Controls.Add(Me.txtiva2)
        Me.Tabpagex.Controls.Add(Me.Label94)
        Me.Tabpagex.Controls.Add(Me.txtiva1)
        Me.Tabpagex.Controls.Add(Me.cmbuseriva)
        Me.Tabpagex.Location = New System.Drawing.Point(4, 22)
        Me.Tabpagex.Name = "Tabpagex"
        Me.Tabpagex.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabpagex.Size = New System.Drawing.Size(742, 444)
        Me.Tabpagex.TabIndex = 5
        Me.Tabpagex.Text = "Formatos"
        Me.Tabpagex.UseVisualStyleBackColor = True
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.DarkGray
        Me.Label153.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.White
        Me.Label153.Location = New System.Drawing.Point(359, 130)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(112, 19)
        Me.Label153.TabIndex = 450
        Me.Label153.Text = "Unidad tributaría"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUnidadTributaria
        '
        Me.TxtUnidadTributaria.Enabled = False
        Me.TxtUnidadTributaria.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnidadTributaria.Location = New System.Drawing.Point(359, 150)
        Me.TxtUnidadTributaria.MaxLength = 8
        Me.TxtUnidadTributaria.Name = "TxtUnidadTributaria"
        Me.TxtUnidadTributaria.Size = New System.Drawing.Size(112, 25)
        Me.TxtUnidadTributaria.TabIndex = 449
        '
        'lblmonedab
        '
        Me.lblmonedab.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedab.ForeColor = System.Drawing.Color.White
        Me.lblmonedab.Location = New System.Drawing.Point(199, 267)
        Me.lblmonedab.Name = "lblmonedab"
        Me.lblmonedab.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedab.TabIndex = 448
        Me.lblmonedab.Text = "0"
        Me.lblmonedab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonedaa
        '
        Me.lblmonedaa.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedaa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedaa.ForeColor = System.Drawing.Color.White
        Me.lblmonedaa.Location = New System.Drawing.Point(199, 220)
        Me.lblmonedaa.Name = "lblmonedaa"
        Me.lblmonedaa.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedaa.TabIndex = 447
        Me.lblmonedaa.Text = "0"
        Me.lblmonedaa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.DarkGray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(199, 247)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(163, 19)
        Me.Label49.TabIndex = 446
        Me.Label49.Text = "Moneda B Pre-Definida"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnmoneychangue
        '
        Me.btnmoneychangue.Enabled = False
        Me.btnmoneychangue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmoneychangue.Location = New System.Drawing.Point(362, 199)
        Me.btnmoneychangue.Name = "btnmoneychangue"
        Me.btnmoneychangue.Size = New System.Drawing.Size(40, 91)
        Me.btnmoneychangue.TabIndex = 445
        Me.btnmoneychangue.Text = "..."
        Me.btnmoneychangue.UseVisualStyleBackColor = True
        '
        'Label213
        '
        Me.Label213.BackColor = System.Drawing.Color.DarkGray
        Me.Label213.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.ForeColor = System.Drawing.Color.White
        Me.Label213.Location = New System.Drawing.Point(199, 200)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(163, 19)
        Me.Label213.TabIndex = 444
        Me.Label213.Text = "Moneda A Pre-Definida"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.DarkGray
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(28, 200)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(165, 19)
        Me.Label23.TabIndex = 443
        Me.Label23.Text = "Moneda Principal del País"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label130
        '
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label130.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(25, 248)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(168, 43)
        Me.Label130.TabIndex = 442
        Me.Label130.Text = "Las Monedas A y B deben tener un valor de cambio en relación con la Moneda princi" & _
    "pal."
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.ForeColor = System.Drawing.Color.Gray
        Me.Label215.Location = New System.Drawing.Point(19, 180)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(137, 17)
        Me.Label215.TabIndex = 441
        Me.Label215.Text = "Formatos y Monedas"
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Enabled = False
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(28, 221)
        Me.cmbmoneda.MaxLength = 5
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(165, 21)
        Me.cmbmoneda.TabIndex = 440
        '
        'chkSiPvpOtra
        '
        Me.chkSiPvpOtra.AutoSize = True
        Me.chkSiPvpOtra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSiPvpOtra.ForeColor = System.Drawing.Color.Black
        Me.chkSiPvpOtra.Location = New System.Drawing.Point(22, 295)
        Me.chkSiPvpOtra.Name = "chkSiPvpOtra"
        Me.chkSiPvpOtra.Size = New System.Drawing.Size(249, 21)
        Me.chkSiPvpOtra.TabIndex = 439
        Me.chkSiPvpOtra.Text = "Permitir los precios en otra moneda"
        Me.chkSiPvpOtra.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(507, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 19)
        Me.Label7.TabIndex = 426
        Me.Label7.Text = "En Renglón y Totales"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(507, 106)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(149, 17)
        Me.Label40.TabIndex = 425
        Me.Label40.Text = "Cantidad de Decimales"
        '
        'Nutotales
        '
        Me.Nutotales.Enabled = False
        Me.Nutotales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nutotales.Location = New System.Drawing.Point(507, 148)
        Me.Nutotales.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nutotales.Name = "Nutotales"
        Me.Nutotales.Size = New System.Drawing.Size(144, 25)
        Me.Nutotales.TabIndex = 424
        Me.Nutotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(406, 328)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(285, 39)
        Me.Label17.TabIndex = 423
        Me.Label17.Text = "Importante. Si usted cambia la moneda predefinida,no se cambiaran los precios por " & _
    "si mismos."
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Silver
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(28, 328)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(279, 25)
        Me.Label15.TabIndex = 421
        Me.Label15.Text = "Moneda predefinida. para Grados y Cursos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedappal.Enabled = False
        Me.cmbmonedappal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedappal.FormattingEnabled = True
        Me.cmbmonedappal.Location = New System.Drawing.Point(313, 328)
        Me.cmbmonedappal.MaxLength = 5
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Size = New System.Drawing.Size(87, 25)
        Me.cmbmonedappal.TabIndex = 422
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.DarkGray
        Me.Label174.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.White
        Me.Label174.Location = New System.Drawing.Point(620, 36)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(101, 19)
        Me.Label174.TabIndex = 420
        Me.Label174.Text = "Impuesto"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.DarkGray
        Me.Label173.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.White
        Me.Label173.Location = New System.Drawing.Point(527, 36)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(87, 19)
        Me.Label173.TabIndex = 419
        Me.Label173.Text = "Moneda"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label172
        '
        Me.Label172.BackColor = System.Drawing.Color.DarkGray
        Me.Label172.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.White
        Me.Label172.Location = New System.Drawing.Point(449, 36)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(72, 19)
        Me.Label172.TabIndex = 418
        Me.Label172.Text = "ID Fiscal"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.DarkGray
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(355, 36)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(89, 19)
        Me.Label98.TabIndex = 417
        Me.Label98.Text = "Código País"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.DarkGray
        Me.Label171.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.White
        Me.Label171.Location = New System.Drawing.Point(28, 52)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(43, 25)
        Me.Label171.TabIndex = 416
        Me.Label171.Text = "País"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltaxname
        '
        Me.lbltaxname.BackColor = System.Drawing.Color.DimGray
        Me.lbltaxname.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxname.ForeColor = System.Drawing.Color.White
        Me.lbltaxname.Location = New System.Drawing.Point(620, 55)
        Me.lbltaxname.Name = "lbltaxname"
        Me.lbltaxname.Size = New System.Drawing.Size(101, 22)
        Me.lbltaxname.TabIndex = 415
        Me.lbltaxname.Text = "134439030"
        Me.lbltaxname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonesimbol1
        '
        Me.lblmonesimbol1.BackColor = System.Drawing.Color.DimGray
        Me.lblmonesimbol1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonesimbol1.ForeColor = System.Drawing.Color.White
        Me.lblmonesimbol1.Location = New System.Drawing.Point(527, 55)
        Me.lblmonesimbol1.Name = "lblmonesimbol1"
        Me.lblmonesimbol1.Size = New System.Drawing.Size(87, 22)
        Me.lblmonesimbol1.TabIndex = 414
        Me.lblmonesimbol1.Text = "134439030"
        Me.lblmonesimbol1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblelifisc
        '
        Me.lblelifisc.BackColor = System.Drawing.Color.DimGray
        Me.lblelifisc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelifisc.ForeColor = System.Drawing.Color.White
        Me.lblelifisc.Location = New System.Drawing.Point(449, 55)
        Me.lblelifisc.Name = "lblelifisc"
        Me.lblelifisc.Size = New System.Drawing.Size(72, 22)
        Me.lblelifisc.TabIndex = 413
        Me.lblelifisc.Text = "134439030"
        Me.lblelifisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcountry
        '
        Me.lblidcountry.BackColor = System.Drawing.Color.DimGray
        Me.lblidcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcountry.ForeColor = System.Drawing.Color.White
        Me.lblidcountry.Location = New System.Drawing.Point(355, 55)
        Me.lblidcountry.Name = "lblidcountry"
        Me.lblidcountry.Size = New System.Drawing.Size(89, 22)
        Me.lblidcountry.TabIndex = 412
        Me.lblidcountry.Text = "0"
        Me.lblidcountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(19, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(238, 17)
        Me.Label13.TabIndex = 411
        Me.Label13.Text = "Configuración de Región  (Rif,ID,NIT)"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(586, 203)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 17)
        Me.Label129.TabIndex = 403
        Me.Label129.Text = " %"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(507, 180)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(118, 17)
        Me.Label126.TabIndex = 402
        Me.Label126.Text = "Retenerme en IVA"
        '
        'txtmireten
        '
        Me.txtmireten.Enabled = False
        Me.txtmireten.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmireten.Location = New System.Drawing.Point(510, 200)
        Me.txtmireten.MaxLength = 5
        Me.txtmireten.Name = "txtmireten"
        Me.txtmireten.Size = New System.Drawing.Size(70, 25)
        Me.txtmireten.TabIndex = 401
        '
        'lblidcontribuye
        '
        Me.lblidcontribuye.AutoSize = True
        Me.lblidcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcontribuye.Location = New System.Drawing.Point(418, 103)
        Me.lblidcontribuye.Name = "lblidcontribuye"
        Me.lblidcontribuye.Size = New System.Drawing.Size(15, 17)
        Me.lblidcontribuye.TabIndex = 398
        Me.lblidcontribuye.Text = "0"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label121.Location = New System.Drawing.Point(390, 103)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(22, 17)
        Me.Label121.TabIndex = 397
        Me.Label121.Text = "ID"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Gray
        Me.Label61.Location = New System.Drawing.Point(19, 30)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(238, 17)
        Me.Label61.TabIndex = 394
        Me.Label61.Text = "Configuración de Región  (Rif,ID,NIT)"
        '
        'lblformatoseimp
        '
        Me.lblformatoseimp.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblformatoseimp.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblformatoseimp.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblformatoseimp.ForeColor = System.Drawing.Color.White
        Me.lblformatoseimp.Location = New System.Drawing.Point(3, 3)
        Me.lblformatoseimp.Name = "lblformatoseimp"
        Me.lblformatoseimp.Size = New System.Drawing.Size(736, 18)
        Me.lblformatoseimp.TabIndex = 393
        Me.lblformatoseimp.Text = "Contribuyentes,Impuestos,Monedas"
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label102.Location = New System.Drawing.Point(507, 276)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(231, 39)
        Me.Label102.TabIndex = 392
        Me.Label102.Text = "El formato de fecha se hereda de la configuración regional del equipo"
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Enabled = False
        Me.rbt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt2.Location = New System.Drawing.Point(624, 252)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(98, 21)
        Me.rbt2.TabIndex = 391
        Me.rbt2.Text = "mm/dd/yyyy"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(507, 232)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(118, 17)
        Me.Label100.TabIndex = 390
        Me.Label100.Text = "Formato de Fecha"
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Checked = True
        Me.rbt1.Enabled = False
        Me.rbt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt1.Location = New System.Drawing.Point(510, 252)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(98, 21)
        Me.rbt1.TabIndex = 389
        Me.rbt1.TabStop = True
        Me.rbt1.Text = "dd/mm/yyyy"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'cmbcountry
        '
        Me.cmbcountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbcountry.Enabled = False
        Me.cmbcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcountry.FormattingEnabled = True
        Me.cmbcountry.Location = New System.Drawing.Point(74, 52)
        Me.cmbcountry.MaxLength = 10
        Me.cmbcountry.Name = "cmbcountry"
        Me.cmbcountry.Size = New System.Drawing.Size(272, 25)
        Me.cmbcountry.TabIndex = 388
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Gray
        Me.Label60.Location = New System.Drawing.Point(19, 80)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(234, 17)
        Me.Label60.TabIndex = 383
        Me.Label60.Text = "Tipo de Contribuyente de Impuestos"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(242, 130)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(85, 17)
        Me.Label59.TabIndex = 368
        Me.Label59.Text = "Tasa 3 (Iva3)"
        '
        'txtiva3
        '
        Me.txtiva3.Enabled = False
        Me.txtiva3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva3.Location = New System.Drawing.Point(243, 150)
        Me.txtiva3.MaxLength = 8
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.Size = New System.Drawing.Size(100, 25)
        Me.txtiva3.TabIndex = 367
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(134, 130)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(85, 17)
        Me.Label91.TabIndex = 366
        Me.Label91.Text = "Tasa 2 (Iva2)"
        '
        'txtiva2
        '
        Me.txtiva2.Enabled = False
        Me.txtiva2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva2.Location = New System.Drawing.Point(137, 150)
        Me.txtiva2.MaxLength = 8
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.Size = New System.Drawing.Size(100, 25)
        Me.txtiva2.TabIndex = 365
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(28, 130)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(85, 17)
        Me.Label94.TabIndex = 364
        Me.Label94.Text = "Tasa 1 (Iva1)"
        '
        'txtiva1
        '
        Me.txtiva1.Enabled = False
        Me.txtiva1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva1.Location = New System.Drawing.Point(31, 150)
        Me.txtiva1.MaxLength = 8
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.Size = New System.Drawing.Size(100, 25)
        Me.txtiva1.TabIndex = 363
        '
        'cmbuseriva
        '
        Me.cmbuseriva.Enabled = False
        Me.cmbuseriva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbuseriva.FormattingEnabled = True
        Me.cmbuseriva.Location = New System.Drawing.Point(31, 100)
        Me.cmbuseriva.Name = "cmbuseriva"
        Me.cmbuseriva.Size = New System.Drawing.Size(352, 25)
        Me.cmbuseriva.TabIndex = 362
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage5.Controls.Add(Me.lblTitSec7)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia7)
        Me.TabPage5.Controls.Add(Me.lblTitSec6)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia6)
        Me.TabPage5.Controls.Add(Me.lblTitSec5)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia5)
        Me.TabPage5.Controls.Add(Me.lblTitSec4)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia4)
        Me.TabPage5.Controls.Add(Me.lblTitSec3)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia3)
        Me.TabPage5.Controls.Add(Me.lblTitSec2)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia2)
        Me.TabPage5.Controls.Add(Me.lblTitSec1)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia1)
        Me.TabPage5.Controls.Add(Me.Label175)
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.txtrecepcionmercancia)
        Me.TabPage5.Controls.Add(Me.txtpagoprof)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.txtguiadespacho)
        Me.TabPage5.Controls.Add(Me.btncancel)
        Me.TabPage5.Controls.Add(Me.butsavec)
        Me.TabPage5.Controls.Add(Me.Label116)
        Me.TabPage5.Controls.Add(Me.Label104)
        Me.TabPage5.Controls.Add(Me.txtinternofn)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.txtlistadespfn)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.txthojaserfn)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.txtordencfn)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.txtajustafn)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.txttrasfn)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.txttiquetepos)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.txtventafn)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.txtpedidos)
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.txtpresfn)
        Me.TabPage5.Controls.Add(Me.Label64)
        Me.TabPage5.Controls.Add(Me.txtrecibefn)
        Me.TabPage5.Controls.Add(Me.Label95)
        Me.TabPage5.Controls.Add(Me.TxtNumcompras)
        Me.TabPage5.Controls.Add(Me.Label96)
        Me.TabPage5.Controls.Add(Me.txtformafn)
        Me.TabPage5.Controls.Add(Me.Label97)
        Me.TabPage5.Controls.Add(Me.TxtNotadeentrega)
        Me.TabPage5.Controls.Add(Me.Label101)
        Me.TabPage5.Controls.Add(Me.txtdebfn)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Controls.Add(Me.txtnotafn)
        Me.TabPage5.Controls.Add(Me.Label108)
        Me.TabPage5.Controls.Add(Me.txtfacn)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(742, 444)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Correlativos"
        '
        'lblTitSec7
        '
        Me.lblTitSec7.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec7.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec7.Location = New System.Drawing.Point(490, 189)
        Me.lblTitSec7.Name = "lblTitSec7"
        Me.lblTitSec7.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec7.TabIndex = 396
        Me.lblTitSec7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia7
        '
        Me.TxtSecuencia7.Enabled = False
        Me.TxtSecuencia7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia7.Location = New System.Drawing.Point(612, 189)
        Me.TxtSecuencia7.Name = "TxtSecuencia7"
        Me.TxtSecuencia7.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia7.TabIndex = 395
        Me.TxtSecuencia7.Text = "0"
        Me.TxtSecuencia7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec6
        '
        Me.lblTitSec6.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec6.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec6.Location = New System.Drawing.Point(490, 163)
        Me.lblTitSec6.Name = "lblTitSec6"
        Me.lblTitSec6.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec6.TabIndex = 394
        Me.lblTitSec6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia6
        '
        Me.TxtSecuencia6.Enabled = False
        Me.TxtSecuencia6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia6.Location = New System.Drawing.Point(612, 163)
        Me.TxtSecuencia6.Name = "TxtSecuencia6"
        Me.TxtSecuencia6.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia6.TabIndex = 393
        Me.TxtSecuencia6.Text = "0"
        Me.TxtSecuencia6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec5
        '
        Me.lblTitSec5.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec5.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec5.Location = New System.Drawing.Point(490, 137)
        Me.lblTitSec5.Name = "lblTitSec5"
        Me.lblTitSec5.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec5.TabIndex = 392
        Me.lblTitSec5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia5
        '
        Me.TxtSecuencia5.Enabled = False
        Me.TxtSecuencia5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia5.Location = New System.Drawing.Point(612, 137)
        Me.TxtSecuencia5.Name = "TxtSecuencia5"
        Me.TxtSecuencia5.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia5.TabIndex = 391
        Me.TxtSecuencia5.Text = "0"
        Me.TxtSecuencia5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec4
        '
        Me.lblTitSec4.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec4.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec4.Location = New System.Drawing.Point(490, 111)
        Me.lblTitSec4.Name = "lblTitSec4"
        Me.lblTitSec4.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec4.TabIndex = 390
        Me.lblTitSec4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia4
        '
        Me.TxtSecuencia4.Enabled = False
        Me.TxtSecuencia4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia4.Location = New System.Drawing.Point(612, 111)
        Me.TxtSecuencia4.Name = "TxtSecuencia4"
        Me.TxtSecuencia4.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia4.TabIndex = 389
        Me.TxtSecuencia4.Text = "0"
        Me.TxtSecuencia4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec3
        '
        Me.lblTitSec3.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec3.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec3.Location = New System.Drawing.Point(490, 85)
        Me.lblTitSec3.Name = "lblTitSec3"
        Me.lblTitSec3.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec3.TabIndex = 388
        Me.lblTitSec3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia3
        '
        Me.TxtSecuencia3.Enabled = False
        Me.TxtSecuencia3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia3.Location = New System.Drawing.Point(612, 85)
        Me.TxtSecuencia3.Name = "TxtSecuencia3"
        Me.TxtSecuencia3.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia3.TabIndex = 387
        Me.TxtSecuencia3.Text = "0"
        Me.TxtSecuencia3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec2
        '
        Me.lblTitSec2.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec2.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec2.Location = New System.Drawing.Point(490, 59)
        Me.lblTitSec2.Name = "lblTitSec2"
        Me.lblTitSec2.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec2.TabIndex = 386
        Me.lblTitSec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia2
        '
        Me.TxtSecuencia2.Enabled = False
        Me.TxtSecuencia2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia2.Location = New System.Drawing.Point(612, 59)
        Me.TxtSecuencia2.Name = "TxtSecuencia2"
        Me.TxtSecuencia2.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia2.TabIndex = 385
        Me.TxtSecuencia2.Text = "0"
        Me.TxtSecuencia2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec1
        '
        Me.lblTitSec1.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec1.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec1.Location = New System.Drawing.Point(490, 33)
        Me.lblTitSec1.Name = "lblTitSec1"
        Me.lblTitSec1.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec1.TabIndex = 384
        Me.lblTitSec1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia1
        '
        Me.TxtSecuencia1.Enabled = False
        Me.TxtSecuencia1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia1.Location = New System.Drawing.Point(612, 33)
        Me.TxtSecuencia1.Name = "TxtSecuencia1"
        Me.TxtSecuencia1.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia1.TabIndex = 383
        Me.TxtSecuencia1.Text = "0"
        Me.TxtSecuencia1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label175
        '
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.Black
        Me.Label175.Location = New System.Drawing.Point(13, 267)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(116, 25)
        Me.Label175.TabIndex = 382
        Me.Label175.Text = "Pago a Profesores"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label127.ForeColor = System.Drawing.Color.Black
        Me.Label127.Location = New System.Drawing.Point(239, 267)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(130, 25)
        Me.Label127.TabIndex = 381
        Me.Label127.Text = "-"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecepcionmercancia
        '
        Me.txtrecepcionmercancia.Enabled = False
        Me.txtrecepcionmercancia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecepcionmercancia.Location = New System.Drawing.Point(375, 267)
        Me.txtrecepcionmercancia.Name = "txtrecepcionmercancia"
        Me.txtrecepcionmercancia.Size = New System.Drawing.Size(98, 25)
        Me.txtrecepcionmercancia.TabIndex = 380
        Me.txtrecepcionmercancia.Text = "0"
        Me.txtrecepcionmercancia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpagoprof
        '
        Me.txtpagoprof.Enabled = False
        Me.txtpagoprof.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpagoprof.Location = New System.Drawing.Point(135, 267)
        Me.txtpagoprof.Name = "txtpagoprof"
        Me.txtpagoprof.Size = New System.Drawing.Size(98, 25)
        Me.txtpagoprof.TabIndex = 379
        Me.txtpagoprof.Text = "0"
        Me.txtpagoprof.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(253, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 25)
        Me.Label8.TabIndex = 378
        Me.Label8.Text = "-"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtguiadespacho
        '
        Me.txtguiadespacho.Enabled = False
        Me.txtguiadespacho.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtguiadespacho.Location = New System.Drawing.Point(375, 241)
        Me.txtguiadespacho.Name = "txtguiadespacho"
        Me.txtguiadespacho.Size = New System.Drawing.Size(98, 25)
        Me.txtguiadespacho.TabIndex = 377
        Me.txtguiadespacho.Text = "0"
        Me.txtguiadespacho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.Enabled = False
        Me.btncancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btncancel.Location = New System.Drawing.Point(519, 277)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(103, 15)
        Me.btncancel.TabIndex = 376
        Me.btncancel.TabStop = True
        Me.btncancel.Text = "Cancelar Cambios"
        '
        'butsavec
        '
        Me.butsavec.AutoSize = True
        Me.butsavec.Enabled = False
        Me.butsavec.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.butsavec.Location = New System.Drawing.Point(518, 241)
        Me.butsavec.Name = "butsavec"
        Me.butsavec.Size = New System.Drawing.Size(162, 21)
        Me.butsavec.TabIndex = 375
        Me.butsavec.TabStop = True
        Me.butsavec.Text = "Almacenar Cambios"
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Gray
        Me.Label116.Location = New System.Drawing.Point(13, 314)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(676, 34)
        Me.Label116.TabIndex = 374
        Me.Label116.Text = "Para modificar estos numeros debe pulsar en el Botón: *Soporte* y luego desde all" & _
    "í seleccione la Opción: *Modificar Números Correlativos*"
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Location = New System.Drawing.Point(253, 215)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(116, 25)
        Me.Label104.TabIndex = 373
        Me.Label104.Text = "Control Interno"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtinternofn
        '
        Me.txtinternofn.Enabled = False
        Me.txtinternofn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinternofn.Location = New System.Drawing.Point(375, 215)
        Me.txtinternofn.Name = "txtinternofn"
        Me.txtinternofn.Size = New System.Drawing.Size(98, 25)
        Me.txtinternofn.TabIndex = 372
        Me.txtinternofn.Text = "0"
        Me.txtinternofn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(253, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 25)
        Me.Label9.TabIndex = 371
        Me.Label9.Text = "-"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlistadespfn
        '
        Me.txtlistadespfn.Enabled = False
        Me.txtlistadespfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlistadespfn.Location = New System.Drawing.Point(375, 189)
        Me.txtlistadespfn.Name = "txtlistadespfn"
        Me.txtlistadespfn.Size = New System.Drawing.Size(98, 25)
        Me.txtlistadespfn.TabIndex = 370
        Me.txtlistadespfn.Text = "0"
        Me.txtlistadespfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(253, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 25)
        Me.Label10.TabIndex = 369
        Me.Label10.Text = "Orden de Servicios"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txthojaserfn
        '
        Me.txthojaserfn.Enabled = False
        Me.txthojaserfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthojaserfn.Location = New System.Drawing.Point(375, 163)
        Me.txthojaserfn.Name = "txthojaserfn"
        Me.txthojaserfn.Size = New System.Drawing.Size(98, 25)
        Me.txthojaserfn.TabIndex = 368
        Me.txthojaserfn.Text = "0"
        Me.txthojaserfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(253, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 25)
        Me.Label11.TabIndex = 367
        Me.Label11.Text = "Orden de Compra"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtordencfn
        '
        Me.txtordencfn.Enabled = False
        Me.txtordencfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtordencfn.Location = New System.Drawing.Point(375, 137)
        Me.txtordencfn.Name = "txtordencfn"
        Me.txtordencfn.Size = New System.Drawing.Size(98, 25)
        Me.txtordencfn.TabIndex = 366
        Me.txtordencfn.Text = "0"
        Me.txtordencfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(253, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 25)
        Me.Label12.TabIndex = 365
        Me.Label12.Text = "-"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtajustafn
        '
        Me.txtajustafn.Enabled = False
        Me.txtajustafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtajustafn.Location = New System.Drawing.Point(375, 111)
        Me.txtajustafn.Name = "txtajustafn"
        Me.txtajustafn.Size = New System.Drawing.Size(98, 25)
        Me.txtajustafn.TabIndex = 364
        Me.txtajustafn.Text = "0"
        Me.txtajustafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(253, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 25)
        Me.Label14.TabIndex = 363
        Me.Label14.Text = "-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttrasfn
        '
        Me.txttrasfn.Enabled = False
        Me.txttrasfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttrasfn.Location = New System.Drawing.Point(375, 85)
        Me.txttrasfn.Name = "txttrasfn"
        Me.txttrasfn.Size = New System.Drawing.Size(98, 25)
        Me.txttrasfn.TabIndex = 362
        Me.txttrasfn.Text = "0"
        Me.txttrasfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(239, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 25)
        Me.Label16.TabIndex = 361
        Me.Label16.Text = "Ticket POS Merchant"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttiquetepos
        '
        Me.txttiquetepos.Enabled = False
        Me.txttiquetepos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttiquetepos.Location = New System.Drawing.Point(375, 59)
        Me.txttiquetepos.Name = "txttiquetepos"
        Me.txttiquetepos.Size = New System.Drawing.Size(98, 25)
        Me.txttiquetepos.TabIndex = 360
        Me.txttiquetepos.Text = "0"
        Me.txttiquetepos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(253, 33)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(116, 25)
        Me.Label46.TabIndex = 359
        Me.Label46.Text = "-"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtventafn
        '
        Me.txtventafn.Enabled = False
        Me.txtventafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtventafn.Location = New System.Drawing.Point(375, 33)
        Me.txtventafn.Name = "txtventafn"
        Me.txtventafn.Size = New System.Drawing.Size(98, 25)
        Me.txtventafn.TabIndex = 358
        Me.txtventafn.Text = "0"
        Me.txtventafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(13, 241)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(116, 25)
        Me.Label48.TabIndex = 357
        Me.Label48.Text = "Pedidos"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpedidos
        '
        Me.txtpedidos.Enabled = False
        Me.txtpedidos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpedidos.Location = New System.Drawing.Point(135, 241)
        Me.txtpedidos.Name = "txtpedidos"
        Me.txtpedidos.Size = New System.Drawing.Size(98, 25)
        Me.txtpedidos.TabIndex = 356
        Me.txtpedidos.Text = "0"
        Me.txtpedidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(13, 215)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(116, 25)
        Me.Label62.TabIndex = 355
        Me.Label62.Text = "Presupuestos"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpresfn
        '
        Me.txtpresfn.Enabled = False
        Me.txtpresfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpresfn.Location = New System.Drawing.Point(135, 215)
        Me.txtpresfn.Name = "txtpresfn"
        Me.txtpresfn.Size = New System.Drawing.Size(98, 25)
        Me.txtpresfn.TabIndex = 354
        Me.txtpresfn.Text = "0"
        Me.txtpresfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(13, 189)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(116, 25)
        Me.Label64.TabIndex = 353
        Me.Label64.Text = "Recibos"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecibefn
        '
        Me.txtrecibefn.Enabled = False
        Me.txtrecibefn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecibefn.Location = New System.Drawing.Point(135, 189)
        Me.txtrecibefn.Name = "txtrecibefn"
        Me.txtrecibefn.Size = New System.Drawing.Size(98, 25)
        Me.txtrecibefn.TabIndex = 352
        Me.txtrecibefn.Text = "0"
        Me.txtrecibefn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.Black
        Me.Label95.Location = New System.Drawing.Point(13, 163)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(116, 25)
        Me.Label95.TabIndex = 351
        Me.Label95.Text = "Control de Compras"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNumcompras
        '
        Me.TxtNumcompras.Enabled = False
        Me.TxtNumcompras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNumcompras.Location = New System.Drawing.Point(135, 163)
        Me.TxtNumcompras.Name = "TxtNumcompras"
        Me.TxtNumcompras.Size = New System.Drawing.Size(98, 25)
        Me.TxtNumcompras.TabIndex = 350
        Me.TxtNumcompras.Text = "0"
        Me.TxtNumcompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.Black
        Me.Label96.Location = New System.Drawing.Point(13, 137)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(116, 25)
        Me.Label96.TabIndex = 349
        Me.Label96.Text = "Forma Libre"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtformafn
        '
        Me.txtformafn.Enabled = False
        Me.txtformafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtformafn.Location = New System.Drawing.Point(135, 137)
        Me.txtformafn.Name = "txtformafn"
        Me.txtformafn.Size = New System.Drawing.Size(98, 25)
        Me.txtformafn.TabIndex = 348
        Me.txtformafn.Text = "0"
        Me.txtformafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.Black
        Me.Label97.Location = New System.Drawing.Point(13, 111)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(116, 25)
        Me.Label97.TabIndex = 347
        Me.Label97.Text = "Orden de entrega"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotadeentrega
        '
        Me.TxtNotadeentrega.Enabled = False
        Me.TxtNotadeentrega.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotadeentrega.Location = New System.Drawing.Point(135, 111)
        Me.TxtNotadeentrega.Name = "TxtNotadeentrega"
        Me.TxtNotadeentrega.Size = New System.Drawing.Size(98, 25)
        Me.TxtNotadeentrega.TabIndex = 346
        Me.TxtNotadeentrega.Text = "0"
        Me.TxtNotadeentrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Location = New System.Drawing.Point(13, 85)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(116, 25)
        Me.Label101.TabIndex = 345
        Me.Label101.Text = "Nota de Debito"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdebfn
        '
        Me.txtdebfn.Enabled = False
        Me.txtdebfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdebfn.Location = New System.Drawing.Point(135, 85)
        Me.txtdebfn.Name = "txtdebfn"
        Me.txtdebfn.Size = New System.Drawing.Size(98, 25)
        Me.txtdebfn.TabIndex = 344
        Me.txtdebfn.Text = "0"
        Me.txtdebfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Location = New System.Drawing.Point(13, 59)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(116, 25)
        Me.Label103.TabIndex = 343
        Me.Label103.Text = "Nota de Credito"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnotafn
        '
        Me.txtnotafn.Enabled = False
        Me.txtnotafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnotafn.Location = New System.Drawing.Point(135, 59)
        Me.txtnotafn.Name = "txtnotafn"
        Me.txtnotafn.Size = New System.Drawing.Size(98, 25)
        Me.txtnotafn.TabIndex = 342
        Me.txtnotafn.Text = "0"
        Me.txtnotafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(13, 33)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(116, 25)
        Me.Label108.TabIndex = 341
        Me.Label108.Text = "Factura"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfacn
        '
        Me.txtfacn.Enabled = False
        Me.txtfacn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfacn.Location = New System.Drawing.Point(135, 33)
        Me.txtfacn.Name = "txtfacn"
        Me.txtfacn.Size = New System.Drawing.Size(98, 25)
        Me.txtfacn.TabIndex = 340
        Me.txtfacn.Text = "0"
        Me.txtfacn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.DarkCyan
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(3, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(736, 18)
        Me.Label25.TabIndex = 315
    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Gastos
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblref = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtfecha = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtvence = New System.Windows.Forms.DateTimePicker()
        Me.chkcredito = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbproveedor = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtfactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcontrol = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbgastos = New System.Windows.Forms.ComboBox()
        Me.btncuenta = New System.Windows.Forms.Button()
        Me.btncuentas = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtexento = New System.Windows.Forms.TextBox()
        Me.lbltax1 = New System.Windows.Forms.Label()
        Me.txtbase1 = New System.Windows.Forms.TextBox()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbltax2 = New System.Windows.Forms.Label()
        Me.txtbase2 = New System.Windows.Forms.TextBox()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbltax3 = New System.Windows.Forms.Label()
        Me.txtbase3 = New System.Windows.Forms.TextBox()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lblpcosto1 = New System.Windows.Forms.Label()
        Me.lblpcosto2 = New System.Windows.Forms.Label()
        Me.lblpcosto3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblcuenta = New System.Windows.Forms.Label()
        Me.btnnuevo = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lp1
        '
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.BackColor = System.Drawing.Color.Indigo
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(800, 26)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = "Gastos y Servicios"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblref)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtfecha)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtvence)
        Me.GroupBox1.Controls.Add(Me.chkcredito)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbproveedor)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtfactura)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtcontrol)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbgastos)
        Me.GroupBox1.Controls.Add(Me.btncuenta)
        Me.GroupBox1.Controls.Add(Me.btncuentas)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtexento)
        Me.GroupBox1.Controls.Add(Me.lbltax1)
        Me.GroupBox1.Controls.Add(Me.txtbase1)
        Me.GroupBox1.Controls.Add(Me.lbli1)
        Me.GroupBox1.Controls.Add(Me.lbltax2)
        Me.GroupBox1.Controls.Add(Me.txtbase2)
        Me.GroupBox1.Controls.Add(Me.lbli2)
        Me.GroupBox1.Controls.Add(Me.lbltax3)
        Me.GroupBox1.Controls.Add(Me.txtbase3)
        Me.GroupBox1.Controls.Add(Me.lbli3)
        Me.GroupBox1.Controls.Add(Me.lblpcosto1)
        Me.GroupBox1.Controls.Add(Me.lblpcosto2)
        Me.GroupBox1.Controls.Add(Me.lblpcosto3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lbltotal)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(800, 222)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Datos del Gasto"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Referencia"
        '
        'lblref
        '
        Me.lblref.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblref.Location = New System.Drawing.Point(85, 20)
        Me.lblref.Name = "lblref"
        Me.lblref.Size = New System.Drawing.Size(70, 20)
        Me.lblref.TabIndex = 3
        Me.lblref.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(170, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fecha"
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtfecha.Location = New System.Drawing.Point(220, 20)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(100, 20)
        Me.dtfecha.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(335, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Vence"
        '
        'dtvence
        '
        Me.dtvence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtvence.Location = New System.Drawing.Point(385, 20)
        Me.dtvence.Name = "dtvence"
        Me.dtvence.Size = New System.Drawing.Size(100, 20)
        Me.dtvence.TabIndex = 7
        '
        'chkcredito
        '
        Me.chkcredito.Location = New System.Drawing.Point(510, 20)
        Me.chkcredito.Name = "chkcredito"
        Me.chkcredito.Size = New System.Drawing.Size(180, 20)
        Me.chkcredito.TabIndex = 8
        Me.chkcredito.Text = "A crédito (por pagar)"
        Me.chkcredito.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Proveedor"
        '
        'cmbproveedor
        '
        Me.cmbproveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbproveedor.FormattingEnabled = True
        Me.cmbproveedor.Location = New System.Drawing.Point(85, 48)
        Me.cmbproveedor.Name = "cmbproveedor"
        Me.cmbproveedor.Size = New System.Drawing.Size(400, 21)
        Me.cmbproveedor.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Nº Factura"
        '
        'txtfactura
        '
        Me.txtfactura.Location = New System.Drawing.Point(85, 76)
        Me.txtfactura.Name = "txtfactura"
        Me.txtfactura.Size = New System.Drawing.Size(150, 20)
        Me.txtfactura.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(250, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Nº Control"
        '
        'txtcontrol
        '
        Me.txtcontrol.Location = New System.Drawing.Point(325, 76)
        Me.txtcontrol.Name = "txtcontrol"
        Me.txtcontrol.Size = New System.Drawing.Size(160, 20)
        Me.txtcontrol.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Cuenta"
        '
        'cmbgastos
        '
        Me.cmbgastos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgastos.FormattingEnabled = True
        Me.cmbgastos.Location = New System.Drawing.Point(85, 104)
        Me.cmbgastos.Name = "cmbgastos"
        Me.cmbgastos.Size = New System.Drawing.Size(400, 21)
        Me.cmbgastos.TabIndex = 16
        '
        'btncuenta
        '
        Me.btncuenta.Location = New System.Drawing.Point(490, 102)
        Me.btncuenta.Name = "btncuenta"
        Me.btncuenta.Size = New System.Drawing.Size(30, 24)
        Me.btncuenta.TabIndex = 17
        Me.btncuenta.Text = "..."
        Me.btncuenta.UseVisualStyleBackColor = True
        '
        'btncuentas
        '
        Me.btncuentas.Location = New System.Drawing.Point(525, 102)
        Me.btncuentas.Name = "btncuentas"
        Me.btncuentas.Size = New System.Drawing.Size(80, 24)
        Me.btncuentas.TabIndex = 18
        Me.btncuentas.Text = "Cuentas"
        Me.btncuentas.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Exento"
        '
        'txtexento
        '
        Me.txtexento.Location = New System.Drawing.Point(85, 134)
        Me.txtexento.Name = "txtexento"
        Me.txtexento.Size = New System.Drawing.Size(100, 20)
        Me.txtexento.TabIndex = 20
        Me.txtexento.Text = "0"
        '
        'lbltax1
        '
        Me.lbltax1.Location = New System.Drawing.Point(200, 136)
        Me.lbltax1.Name = "lbltax1"
        Me.lbltax1.Size = New System.Drawing.Size(100, 17)
        Me.lbltax1.TabIndex = 21
        Me.lbltax1.Text = "IVA1"
        '
        'txtbase1
        '
        Me.txtbase1.Location = New System.Drawing.Point(305, 134)
        Me.txtbase1.Name = "txtbase1"
        Me.txtbase1.Size = New System.Drawing.Size(100, 20)
        Me.txtbase1.TabIndex = 22
        Me.txtbase1.Text = "0"
        '
        'lbli1
        '
        Me.lbli1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbli1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbli1.Location = New System.Drawing.Point(410, 134)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(90, 20)
        Me.lbli1.TabIndex = 23
        Me.lbli1.Text = "0"
        '
        'lbltax2
        '
        Me.lbltax2.Location = New System.Drawing.Point(200, 162)
        Me.lbltax2.Name = "lbltax2"
        Me.lbltax2.Size = New System.Drawing.Size(100, 17)
        Me.lbltax2.TabIndex = 24
        Me.lbltax2.Text = "IVA2"
        '
        'txtbase2
        '
        Me.txtbase2.Location = New System.Drawing.Point(305, 160)
        Me.txtbase2.Name = "txtbase2"
        Me.txtbase2.Size = New System.Drawing.Size(100, 20)
        Me.txtbase2.TabIndex = 25
        Me.txtbase2.Text = "0"
        '
        'lbli2
        '
        Me.lbli2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbli2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbli2.Location = New System.Drawing.Point(410, 160)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(90, 20)
        Me.lbli2.TabIndex = 26
        Me.lbli2.Text = "0"
        '
        'lbltax3
        '
        Me.lbltax3.Location = New System.Drawing.Point(200, 188)
        Me.lbltax3.Name = "lbltax3"
        Me.lbltax3.Size = New System.Drawing.Size(100, 17)
        Me.lbltax3.TabIndex = 27
        Me.lbltax3.Text = "IVA3"
        '
        'txtbase3
        '
        Me.txtbase3.Location = New System.Drawing.Point(305, 186)
        Me.txtbase3.Name = "txtbase3"
        Me.txtbase3.Size = New System.Drawing.Size(100, 20)
        Me.txtbase3.TabIndex = 28
        Me.txtbase3.Text = "0"
        '
        'lbli3
        '
        Me.lbli3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbli3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbli3.Location = New System.Drawing.Point(410, 186)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(90, 20)
        Me.lbli3.TabIndex = 29
        Me.lbli3.Text = "0"
        '
        'lblpcosto1
        '
        Me.lblpcosto1.Visible = False
        Me.lblpcosto1.Location = New System.Drawing.Point(510, 134)
        Me.lblpcosto1.Name = "lblpcosto1"
        Me.lblpcosto1.Size = New System.Drawing.Size(10, 17)
        Me.lblpcosto1.TabIndex = 30
        Me.lblpcosto1.Text = "0"
        '
        'lblpcosto2
        '
        Me.lblpcosto2.Visible = False
        Me.lblpcosto2.Location = New System.Drawing.Point(510, 160)
        Me.lblpcosto2.Name = "lblpcosto2"
        Me.lblpcosto2.Size = New System.Drawing.Size(10, 17)
        Me.lblpcosto2.TabIndex = 31
        Me.lblpcosto2.Text = "0"
        '
        'lblpcosto3
        '
        Me.lblpcosto3.Visible = False
        Me.lblpcosto3.Location = New System.Drawing.Point(510, 186)
        Me.lblpcosto3.Name = "lblpcosto3"
        Me.lblpcosto3.Size = New System.Drawing.Size(10, 17)
        Me.lblpcosto3.TabIndex = 32
        Me.lblpcosto3.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(560, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 17)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Total"
        '
        'lbltotal
        '
        Me.lbltotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotal.Location = New System.Drawing.Point(620, 160)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(120, 20)
        Me.lbltotal.TabIndex = 34
        Me.lbltotal.Text = "0"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.Size = New System.Drawing.Size(800, 200)
        Me.db1.TabIndex = 35
        '
        'Column1
        '
        Me.Column1.HeaderText = "Ref."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 55
        '
        'Column2
        '
        Me.Column2.HeaderText = "Fecha"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Proveedor"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "Factura"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "Cuenta"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 150
        '
        'Column6
        '
        Me.Column6.HeaderText = "Total"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 90
        '
        'Column7
        '
        Me.Column7.HeaderText = "Pagado"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 90
        '
        'Column8
        '
        Me.Column8.HeaderText = "Id Prov"
        Me.Column8.Name = "Column8"
        Me.Column8.Visible = False
        Me.Column8.Width = 40
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcuenta)
        Me.Panel1.Controls.Add(Me.btnnuevo)
        Me.Panel1.Controls.Add(Me.btnguardar)
        Me.Panel1.Controls.Add(Me.btneliminar)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 36)
        Me.Panel1.TabIndex = 36
        '
        'lblcuenta
        '
        Me.lblcuenta.Location = New System.Drawing.Point(8, 10)
        Me.lblcuenta.Name = "lblcuenta"
        Me.lblcuenta.Size = New System.Drawing.Size(150, 17)
        Me.lblcuenta.TabIndex = 37
        Me.lblcuenta.Text = "0 Gastos"
        '
        'btnnuevo
        '
        Me.btnnuevo.Location = New System.Drawing.Point(330, 5)
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Size = New System.Drawing.Size(90, 26)
        Me.btnnuevo.TabIndex = 38
        Me.btnnuevo.Text = "Nuevo"
        Me.btnnuevo.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(425, 5)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(90, 26)
        Me.btnguardar.TabIndex = 39
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btneliminar
        '
        Me.btneliminar.Location = New System.Drawing.Point(520, 5)
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(90, 26)
        Me.btneliminar.TabIndex = 40
        Me.btneliminar.Text = "Eliminar"
        Me.btneliminar.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(700, 5)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(90, 26)
        Me.btnsalir.TabIndex = 41
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'Gastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lp1)
        Me.Name = "Gastos"
        Me.Text = "Gastos y servicios"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblref As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtvence As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkcredito As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbproveedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtfactura As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcontrol As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbgastos As System.Windows.Forms.ComboBox
    Friend WithEvents btncuenta As System.Windows.Forms.Button
    Friend WithEvents btncuentas As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtexento As System.Windows.Forms.TextBox
    Friend WithEvents lbltax1 As System.Windows.Forms.Label
    Friend WithEvents txtbase1 As System.Windows.Forms.TextBox
    Friend WithEvents lbli1 As System.Windows.Forms.Label
    Friend WithEvents lbltax2 As System.Windows.Forms.Label
    Friend WithEvents txtbase2 As System.Windows.Forms.TextBox
    Friend WithEvents lbli2 As System.Windows.Forms.Label
    Friend WithEvents lbltax3 As System.Windows.Forms.Label
    Friend WithEvents txtbase3 As System.Windows.Forms.TextBox
    Friend WithEvents lbli3 As System.Windows.Forms.Label
    Friend WithEvents lblpcosto1 As System.Windows.Forms.Label
    Friend WithEvents lblpcosto2 As System.Windows.Forms.Label
    Friend WithEvents lblpcosto3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblcuenta As System.Windows.Forms.Label
    Friend WithEvents btnnuevo As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

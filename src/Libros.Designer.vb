<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Libros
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.cmbmodo = New System.Windows.Forms.ComboBox()
        Me.BtnConsultar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.lbldondeE = New System.Windows.Forms.Label()
        Me.TabLibros = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dbv = New System.Windows.Forms.DataGridView()
        Me.dbc = New System.Windows.Forms.DataGridView()
        Me.dbr = New System.Windows.Forms.DataGridView()
        Me.FlowVentas = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowCompras = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblc1 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lblc2 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lblc3 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblc4 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblc5 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblc6 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblc7 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblc8 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblc9 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblc13 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.lblc14 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.lblc20 = New System.Windows.Forms.Label()
        Me.lblp20 = New System.Windows.Forms.Label()
        Me.elblc1 = New System.Windows.Forms.Label()
        Me.elblp1 = New System.Windows.Forms.Label()
        Me.elblc2 = New System.Windows.Forms.Label()
        Me.elblp2 = New System.Windows.Forms.Label()
        Me.elblc3 = New System.Windows.Forms.Label()
        Me.elblp3 = New System.Windows.Forms.Label()
        Me.elblc4 = New System.Windows.Forms.Label()
        Me.elblp4 = New System.Windows.Forms.Label()
        Me.elblc5 = New System.Windows.Forms.Label()
        Me.elblp5 = New System.Windows.Forms.Label()
        Me.elblc6 = New System.Windows.Forms.Label()
        Me.elblp6 = New System.Windows.Forms.Label()
        Me.elblc7 = New System.Windows.Forms.Label()
        Me.elblp7 = New System.Windows.Forms.Label()
        Me.elblc8 = New System.Windows.Forms.Label()
        Me.elblp8 = New System.Windows.Forms.Label()
        Me.elblc9 = New System.Windows.Forms.Label()
        Me.elblp9 = New System.Windows.Forms.Label()
        CType(Me.dbv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        Me.TabLibros.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.FlowVentas.SuspendLayout()
        Me.FlowCompras.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.date1)
        Me.PanelTop.Controls.Add(Me.Label3)
        Me.PanelTop.Controls.Add(Me.date2)
        Me.PanelTop.Controls.Add(Me.Label4)
        Me.PanelTop.Controls.Add(Me.cmbmoving)
        Me.PanelTop.Controls.Add(Me.Label5)
        Me.PanelTop.Controls.Add(Me.cmbmodo)
        Me.PanelTop.Controls.Add(Me.BtnConsultar)
        Me.PanelTop.Controls.Add(Me.BtnSalir)
        Me.PanelTop.Controls.Add(Me.lbldondeE)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1000, 36)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Desde"
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(48, 6)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(105, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hasta"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(198, 6)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(105, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(310, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Período"
        '
        'cmbmoving
        '
        Me.cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoving.Items.AddRange(New Object() {"Mes", "Rango"})
        Me.cmbmoving.Location = New System.Drawing.Point(360, 6)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(80, 21)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(448, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Modo"
        '
        'cmbmodo
        '
        Me.cmbmodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodo.Items.AddRange(New Object() {"Completo", "Resumido"})
        Me.cmbmodo.Location = New System.Drawing.Point(486, 6)
        Me.cmbmodo.Name = "cmbmodo"
        Me.cmbmodo.Size = New System.Drawing.Size(90, 21)
        '
        'BtnConsultar
        '
        Me.BtnConsultar.Location = New System.Drawing.Point(586, 5)
        Me.BtnConsultar.Name = "BtnConsultar"
        Me.BtnConsultar.Size = New System.Drawing.Size(90, 23)
        Me.BtnConsultar.Text = "Consultar"
        Me.BtnConsultar.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(680, 5)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(60, 23)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        '
        'lbldondeE
        '
        Me.lbldondeE.AutoSize = True
        Me.lbldondeE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldondeE.Location = New System.Drawing.Point(846, 10)
        Me.lbldondeE.Name = "lbldondeE"
        Me.lbldondeE.Text = ""
        '
        'TabLibros
        '
        Me.TabLibros.Controls.Add(Me.TabPage1)
        Me.TabLibros.Controls.Add(Me.TabPage2)
        Me.TabLibros.Controls.Add(Me.TabPage3)
        Me.TabLibros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabLibros.Name = "TabLibros"
        Me.TabLibros.SelectedIndex = 0
        Me.TabLibros.Size = New System.Drawing.Size(1000, 584)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dbv)
        Me.TabPage1.Controls.Add(Me.FlowVentas)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(992, 558)
        Me.TabPage1.Text = "Libro de Ventas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dbc)
        Me.TabPage2.Controls.Add(Me.FlowCompras)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(992, 558)
        Me.TabPage2.Text = "Libro de Compras"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dbr)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(992, 558)
        Me.TabPage3.Text = "Resumen"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dbv
        '
        Me.dbv.AllowUserToAddRows = False
        Me.dbv.AllowUserToDeleteRows = False
        Me.dbv.BackgroundColor = System.Drawing.Color.White
        Me.dbv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbv.Location = New System.Drawing.Point(0, 0)
        Me.dbv.Name = "dbv"
        Me.dbv.ReadOnly = True
        Me.dbv.RowHeadersVisible = False
        Me.dbv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbv.Size = New System.Drawing.Size(992, 470)
        Me.dbv.TabIndex = 0
        '
        'dbc
        '
        Me.dbc.AllowUserToAddRows = False
        Me.dbc.AllowUserToDeleteRows = False
        Me.dbc.BackgroundColor = System.Drawing.Color.White
        Me.dbc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbc.Location = New System.Drawing.Point(0, 0)
        Me.dbc.Name = "dbc"
        Me.dbc.ReadOnly = True
        Me.dbc.RowHeadersVisible = False
        Me.dbc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbc.Size = New System.Drawing.Size(992, 470)
        Me.dbc.TabIndex = 0
        '
        'dbr
        '
        Me.dbr.AllowUserToAddRows = False
        Me.dbr.AllowUserToDeleteRows = False
        Me.dbr.BackgroundColor = System.Drawing.Color.White
        Me.dbr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbr.Location = New System.Drawing.Point(0, 0)
        Me.dbr.Name = "dbr"
        Me.dbr.ReadOnly = True
        Me.dbr.RowHeadersVisible = False
        Me.dbr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbr.Size = New System.Drawing.Size(992, 558)
        Me.dbr.TabIndex = 0
        '
        'FlowVentas
        '
        Me.FlowVentas.Controls.Add(Me.lblc1)
        Me.FlowVentas.Controls.Add(Me.lblp1)
        Me.FlowVentas.Controls.Add(Me.lblc2)
        Me.FlowVentas.Controls.Add(Me.lblp2)
        Me.FlowVentas.Controls.Add(Me.lblc3)
        Me.FlowVentas.Controls.Add(Me.lblp3)
        Me.FlowVentas.Controls.Add(Me.lblc4)
        Me.FlowVentas.Controls.Add(Me.lblp4)
        Me.FlowVentas.Controls.Add(Me.lblc5)
        Me.FlowVentas.Controls.Add(Me.lblp5)
        Me.FlowVentas.Controls.Add(Me.lblc6)
        Me.FlowVentas.Controls.Add(Me.lblp6)
        Me.FlowVentas.Controls.Add(Me.lblc7)
        Me.FlowVentas.Controls.Add(Me.lblp7)
        Me.FlowVentas.Controls.Add(Me.lblc8)
        Me.FlowVentas.Controls.Add(Me.lblp8)
        Me.FlowVentas.Controls.Add(Me.lblc9)
        Me.FlowVentas.Controls.Add(Me.lblp9)
        Me.FlowVentas.Controls.Add(Me.lblc13)
        Me.FlowVentas.Controls.Add(Me.lblp13)
        Me.FlowVentas.Controls.Add(Me.lblc14)
        Me.FlowVentas.Controls.Add(Me.lblp14)
        Me.FlowVentas.Controls.Add(Me.lblc20)
        Me.FlowVentas.Controls.Add(Me.lblp20)
        Me.FlowVentas.AutoScroll = True
        Me.FlowVentas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowVentas.Name = "FlowVentas"
        Me.FlowVentas.Size = New System.Drawing.Size(992, 88)
        '
        'FlowCompras
        '
        Me.FlowCompras.Controls.Add(Me.elblc1)
        Me.FlowCompras.Controls.Add(Me.elblp1)
        Me.FlowCompras.Controls.Add(Me.elblc2)
        Me.FlowCompras.Controls.Add(Me.elblp2)
        Me.FlowCompras.Controls.Add(Me.elblc3)
        Me.FlowCompras.Controls.Add(Me.elblp3)
        Me.FlowCompras.Controls.Add(Me.elblc4)
        Me.FlowCompras.Controls.Add(Me.elblp4)
        Me.FlowCompras.Controls.Add(Me.elblc5)
        Me.FlowCompras.Controls.Add(Me.elblp5)
        Me.FlowCompras.Controls.Add(Me.elblc6)
        Me.FlowCompras.Controls.Add(Me.elblp6)
        Me.FlowCompras.Controls.Add(Me.elblc7)
        Me.FlowCompras.Controls.Add(Me.elblp7)
        Me.FlowCompras.Controls.Add(Me.elblc8)
        Me.FlowCompras.Controls.Add(Me.elblp8)
        Me.FlowCompras.Controls.Add(Me.elblc9)
        Me.FlowCompras.Controls.Add(Me.elblp9)
        Me.FlowCompras.AutoScroll = True
        Me.FlowCompras.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowCompras.Name = "FlowCompras"
        Me.FlowCompras.Size = New System.Drawing.Size(992, 88)
        '
        'lblc1
        '
        Me.lblc1.AutoSize = True
        Me.lblc1.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc1.Name = "lblc1"
        Me.lblc1.Text = "Total Facturado mas IVA:"
        '
        'lblp1
        '
        Me.lblp1.AutoSize = True
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Text = "0"
        '
        'lblc2
        '
        Me.lblc2.AutoSize = True
        Me.lblc2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc2.Name = "lblc2"
        Me.lblc2.Text = "Exento:"
        '
        'lblp2
        '
        Me.lblp2.AutoSize = True
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp2.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Text = "0"
        '
        'lblc3
        '
        Me.lblc3.AutoSize = True
        Me.lblc3.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc3.Name = "lblc3"
        Me.lblc3.Text = "Base Imp. 1:"
        '
        'lblp3
        '
        Me.lblp3.AutoSize = True
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp3.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Text = "0"
        '
        'lblc4
        '
        Me.lblc4.AutoSize = True
        Me.lblc4.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc4.Name = "lblc4"
        Me.lblc4.Text = "IVA 1:"
        '
        'lblp4
        '
        Me.lblp4.AutoSize = True
        Me.lblp4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp4.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Text = "0"
        '
        'lblc5
        '
        Me.lblc5.AutoSize = True
        Me.lblc5.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc5.Name = "lblc5"
        Me.lblc5.Text = "Base Imp. 2:"
        '
        'lblp5
        '
        Me.lblp5.AutoSize = True
        Me.lblp5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp5.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Text = "0"
        '
        'lblc6
        '
        Me.lblc6.AutoSize = True
        Me.lblc6.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc6.Name = "lblc6"
        Me.lblc6.Text = "IVA 2:"
        '
        'lblp6
        '
        Me.lblp6.AutoSize = True
        Me.lblp6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp6.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Text = "0"
        '
        'lblc7
        '
        Me.lblc7.AutoSize = True
        Me.lblc7.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc7.Name = "lblc7"
        Me.lblc7.Text = "Base Imp. 3:"
        '
        'lblp7
        '
        Me.lblp7.AutoSize = True
        Me.lblp7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp7.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp7.Name = "lblp7"
        Me.lblp7.Text = "0"
        '
        'lblc8
        '
        Me.lblc8.AutoSize = True
        Me.lblc8.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc8.Name = "lblc8"
        Me.lblc8.Text = "IVA 3:"
        '
        'lblp8
        '
        Me.lblp8.AutoSize = True
        Me.lblp8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp8.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp8.Name = "lblp8"
        Me.lblp8.Text = "0"
        '
        'lblc9
        '
        Me.lblc9.AutoSize = True
        Me.lblc9.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc9.Name = "lblc9"
        Me.lblc9.Text = "IVA Retenido por el Comprador:"
        '
        'lblp9
        '
        Me.lblp9.AutoSize = True
        Me.lblp9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp9.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp9.Name = "lblp9"
        Me.lblp9.Text = "0"
        '
        'lblc13
        '
        Me.lblc13.AutoSize = True
        Me.lblc13.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc13.Name = "lblc13"
        Me.lblc13.Text = "Ventas a Jurídicos:"
        '
        'lblp13
        '
        Me.lblp13.AutoSize = True
        Me.lblp13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp13.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp13.Name = "lblp13"
        Me.lblp13.Text = "0"
        '
        'lblc14
        '
        Me.lblc14.AutoSize = True
        Me.lblc14.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc14.Name = "lblc14"
        Me.lblc14.Text = "Ventas a Naturales:"
        '
        'lblp14
        '
        Me.lblp14.AutoSize = True
        Me.lblp14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp14.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp14.Name = "lblp14"
        Me.lblp14.Text = "0"
        '
        'lblc20
        '
        Me.lblc20.AutoSize = True
        Me.lblc20.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lblc20.Name = "lblc20"
        Me.lblc20.Text = "IGTF Percibido:"
        '
        'lblp20
        '
        Me.lblp20.AutoSize = True
        Me.lblp20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp20.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp20.Name = "lblp20"
        Me.lblp20.Text = "0"
        '
        'elblc1
        '
        Me.elblc1.AutoSize = True
        Me.elblc1.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc1.Name = "elblc1"
        Me.elblc1.Text = "Total Compras mas IVA:"
        '
        'elblp1
        '
        Me.elblp1.AutoSize = True
        Me.elblp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp1.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp1.Name = "elblp1"
        Me.elblp1.Text = "0"
        '
        'elblc2
        '
        Me.elblc2.AutoSize = True
        Me.elblc2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc2.Name = "elblc2"
        Me.elblc2.Text = "Compras Exentas:"
        '
        'elblp2
        '
        Me.elblp2.AutoSize = True
        Me.elblp2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp2.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp2.Name = "elblp2"
        Me.elblp2.Text = "0"
        '
        'elblc3
        '
        Me.elblc3.AutoSize = True
        Me.elblc3.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc3.Name = "elblc3"
        Me.elblc3.Text = "Base Imp. 1:"
        '
        'elblp3
        '
        Me.elblp3.AutoSize = True
        Me.elblp3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp3.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp3.Name = "elblp3"
        Me.elblp3.Text = "0"
        '
        'elblc4
        '
        Me.elblc4.AutoSize = True
        Me.elblc4.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc4.Name = "elblc4"
        Me.elblc4.Text = "IVA 1:"
        '
        'elblp4
        '
        Me.elblp4.AutoSize = True
        Me.elblp4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp4.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp4.Name = "elblp4"
        Me.elblp4.Text = "0"
        '
        'elblc5
        '
        Me.elblc5.AutoSize = True
        Me.elblc5.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc5.Name = "elblc5"
        Me.elblc5.Text = "Base Imp. 2:"
        '
        'elblp5
        '
        Me.elblp5.AutoSize = True
        Me.elblp5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp5.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp5.Name = "elblp5"
        Me.elblp5.Text = "0"
        '
        'elblc6
        '
        Me.elblc6.AutoSize = True
        Me.elblc6.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc6.Name = "elblc6"
        Me.elblc6.Text = "IVA 2:"
        '
        'elblp6
        '
        Me.elblp6.AutoSize = True
        Me.elblp6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp6.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp6.Name = "elblp6"
        Me.elblp6.Text = "0"
        '
        'elblc7
        '
        Me.elblc7.AutoSize = True
        Me.elblc7.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc7.Name = "elblc7"
        Me.elblc7.Text = "Base Imp. 3:"
        '
        'elblp7
        '
        Me.elblp7.AutoSize = True
        Me.elblp7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp7.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp7.Name = "elblp7"
        Me.elblp7.Text = "0"
        '
        'elblc8
        '
        Me.elblc8.AutoSize = True
        Me.elblc8.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc8.Name = "elblc8"
        Me.elblc8.Text = "IVA 3:"
        '
        'elblp8
        '
        Me.elblp8.AutoSize = True
        Me.elblp8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp8.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp8.Name = "elblp8"
        Me.elblp8.Text = "0"
        '
        'elblc9
        '
        Me.elblc9.AutoSize = True
        Me.elblc9.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.elblc9.Name = "elblc9"
        Me.elblc9.Text = "IVA Retenido al Vendedor:"
        '
        'elblp9
        '
        Me.elblp9.AutoSize = True
        Me.elblp9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp9.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.elblp9.Name = "elblp9"
        Me.elblp9.Text = "0"
        '
        'Libros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 430)
        Me.Controls.Add(Me.TabLibros)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "Libros"
        Me.Text = "Libros de Ventas, Compras y Resumen"
        CType(Me.dbv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.TabLibros.ResumeLayout(False)
        Me.TabLibros.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.FlowVentas.ResumeLayout(False)
        Me.FlowVentas.PerformLayout()
        Me.FlowCompras.ResumeLayout(False)
        Me.FlowCompras.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents cmbmodo As System.Windows.Forms.ComboBox
    Friend WithEvents BtnConsultar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
    Friend WithEvents lbldondeE As System.Windows.Forms.Label
    Friend WithEvents TabLibros As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dbv As System.Windows.Forms.DataGridView
    Friend WithEvents dbc As System.Windows.Forms.DataGridView
    Friend WithEvents dbr As System.Windows.Forms.DataGridView
    Friend WithEvents FlowVentas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowCompras As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblc1 As System.Windows.Forms.Label
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lblc2 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents lblc3 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents lblc4 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents lblc5 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents lblc6 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents lblc7 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents lblc8 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents lblc9 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents lblc13 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents lblc14 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents lblc20 As System.Windows.Forms.Label
    Friend WithEvents lblp20 As System.Windows.Forms.Label
    Friend WithEvents elblc1 As System.Windows.Forms.Label
    Friend WithEvents elblp1 As System.Windows.Forms.Label
    Friend WithEvents elblc2 As System.Windows.Forms.Label
    Friend WithEvents elblp2 As System.Windows.Forms.Label
    Friend WithEvents elblc3 As System.Windows.Forms.Label
    Friend WithEvents elblp3 As System.Windows.Forms.Label
    Friend WithEvents elblc4 As System.Windows.Forms.Label
    Friend WithEvents elblp4 As System.Windows.Forms.Label
    Friend WithEvents elblc5 As System.Windows.Forms.Label
    Friend WithEvents elblp5 As System.Windows.Forms.Label
    Friend WithEvents elblc6 As System.Windows.Forms.Label
    Friend WithEvents elblp6 As System.Windows.Forms.Label
    Friend WithEvents elblc7 As System.Windows.Forms.Label
    Friend WithEvents elblp7 As System.Windows.Forms.Label
    Friend WithEvents elblc8 As System.Windows.Forms.Label
    Friend WithEvents elblp8 As System.Windows.Forms.Label
    Friend WithEvents elblc9 As System.Windows.Forms.Label
    Friend WithEvents elblp9 As System.Windows.Forms.Label
End Class

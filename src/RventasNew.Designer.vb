<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RventasNew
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MnuReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SorteoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Date2 = New System.Windows.Forms.DateTimePicker()
        Me.CmbMoving = New System.Windows.Forms.ComboBox()
        Me.lblCriterio = New System.Windows.Forms.Label()
        Me.TxtCriterio = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.Lblmoneda = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.TabTotales = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FlowOperaciones = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowFiscal = New System.Windows.Forms.FlowLayoutPanel()
        Me.LblTit1 = New System.Windows.Forms.Label()
        Me.LblCampo1 = New System.Windows.Forms.Label()
        Me.LblTit2 = New System.Windows.Forms.Label()
        Me.LblCampo2 = New System.Windows.Forms.Label()
        Me.LblTit3 = New System.Windows.Forms.Label()
        Me.LblCampo3 = New System.Windows.Forms.Label()
        Me.LblTit4 = New System.Windows.Forms.Label()
        Me.LblCampo4 = New System.Windows.Forms.Label()
        Me.LblTit5 = New System.Windows.Forms.Label()
        Me.LblCampo5 = New System.Windows.Forms.Label()
        Me.LblTit6 = New System.Windows.Forms.Label()
        Me.LblCampo6 = New System.Windows.Forms.Label()
        Me.LblTit7 = New System.Windows.Forms.Label()
        Me.LblCampo7 = New System.Windows.Forms.Label()
        Me.LblTit8 = New System.Windows.Forms.Label()
        Me.LblCampo8 = New System.Windows.Forms.Label()
        Me.LblTit9 = New System.Windows.Forms.Label()
        Me.LblCampo9 = New System.Windows.Forms.Label()
        Me.LblTit10 = New System.Windows.Forms.Label()
        Me.LblCampo10 = New System.Windows.Forms.Label()
        Me.LblTit11 = New System.Windows.Forms.Label()
        Me.LblCampo11 = New System.Windows.Forms.Label()
        Me.LblTit12 = New System.Windows.Forms.Label()
        Me.LblCampo12 = New System.Windows.Forms.Label()
        Me.LblTit13 = New System.Windows.Forms.Label()
        Me.LblCampo13 = New System.Windows.Forms.Label()
        Me.LblTit14 = New System.Windows.Forms.Label()
        Me.LblCampo14 = New System.Windows.Forms.Label()
        Me.LblTit15 = New System.Windows.Forms.Label()
        Me.LblCampo15 = New System.Windows.Forms.Label()
        Me.LblTit16 = New System.Windows.Forms.Label()
        Me.LblCampo16 = New System.Windows.Forms.Label()
        Me.LblTit17 = New System.Windows.Forms.Label()
        Me.LblCampo17 = New System.Windows.Forms.Label()
        Me.LblTit18 = New System.Windows.Forms.Label()
        Me.LblCampo18 = New System.Windows.Forms.Label()
        Me.LblTit19 = New System.Windows.Forms.Label()
        Me.LblCampo19 = New System.Windows.Forms.Label()
        Me.LblTit20 = New System.Windows.Forms.Label()
        Me.LblCampo20 = New System.Windows.Forms.Label()
        Me.LblTit21 = New System.Windows.Forms.Label()
        Me.LblCampo21 = New System.Windows.Forms.Label()
        Me.LblTit22 = New System.Windows.Forms.Label()
        Me.LblCampo22 = New System.Windows.Forms.Label()
        Me.LblTit23 = New System.Windows.Forms.Label()
        Me.LblCampo23 = New System.Windows.Forms.Label()
        Me.LblTit24 = New System.Windows.Forms.Label()
        Me.LblCampo24 = New System.Windows.Forms.Label()
        Me.lt1 = New System.Windows.Forms.Label()
        Me.lte1 = New System.Windows.Forms.Label()
        Me.lt2 = New System.Windows.Forms.Label()
        Me.lte2 = New System.Windows.Forms.Label()
        Me.lt3 = New System.Windows.Forms.Label()
        Me.lte3 = New System.Windows.Forms.Label()
        Me.lt4 = New System.Windows.Forms.Label()
        Me.lte4 = New System.Windows.Forms.Label()
        Me.lt5 = New System.Windows.Forms.Label()
        Me.lte5 = New System.Windows.Forms.Label()
        Me.lt6 = New System.Windows.Forms.Label()
        Me.lte6 = New System.Windows.Forms.Label()
        Me.lt7 = New System.Windows.Forms.Label()
        Me.lte7 = New System.Windows.Forms.Label()
        Me.lt8 = New System.Windows.Forms.Label()
        Me.lte8 = New System.Windows.Forms.Label()
        Me.lt9 = New System.Windows.Forms.Label()
        Me.lte9 = New System.Windows.Forms.Label()
        Me.lt10 = New System.Windows.Forms.Label()
        Me.lte10 = New System.Windows.Forms.Label()
        Me.lt11 = New System.Windows.Forms.Label()
        Me.lte11 = New System.Windows.Forms.Label()
        Me.lt12 = New System.Windows.Forms.Label()
        Me.lte12 = New System.Windows.Forms.Label()
        Me.lt13 = New System.Windows.Forms.Label()
        Me.lte13 = New System.Windows.Forms.Label()
        Me.lt14 = New System.Windows.Forms.Label()
        Me.lte14 = New System.Windows.Forms.Label()
        Me.lt15 = New System.Windows.Forms.Label()
        Me.lte15 = New System.Windows.Forms.Label()
        Me.lt16 = New System.Windows.Forms.Label()
        Me.lte16 = New System.Windows.Forms.Label()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.TabTotales.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.FlowOperaciones.SuspendLayout()
        Me.FlowFiscal.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportes, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(980, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'MnuReportes
        '
        Me.MnuReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteDeUtilidadOGananciaToolStripMenuItem, Me.SorteoToolStripMenuItem})
        Me.MnuReportes.Name = "MnuReportes"
        Me.MnuReportes.Size = New System.Drawing.Size(65, 20)
        Me.MnuReportes.Text = "Reportes"
        '
        'ReporteDeUtilidadOGananciaToolStripMenuItem
        '
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem.Name = "ReporteDeUtilidadOGananciaToolStripMenuItem"
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem.Text = "Reporte de Utilidad o Ganancia"
        '
        'SorteoToolStripMenuItem
        '
        Me.SorteoToolStripMenuItem.Name = "SorteoToolStripMenuItem"
        Me.SorteoToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SorteoToolStripMenuItem.Text = "Sorteo entre Documentos"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.Date1)
        Me.PanelTop.Controls.Add(Me.Label3)
        Me.PanelTop.Controls.Add(Me.Date2)
        Me.PanelTop.Controls.Add(Me.Label4)
        Me.PanelTop.Controls.Add(Me.CmbMoving)
        Me.PanelTop.Controls.Add(Me.Label5)
        Me.PanelTop.Controls.Add(Me.lblCriterio)
        Me.PanelTop.Controls.Add(Me.TxtCriterio)
        Me.PanelTop.Controls.Add(Me.BtnBuscar)
        Me.PanelTop.Controls.Add(Me.Lblmoneda)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 24)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(980, 36)
        Me.PanelTop.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Desde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(170, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hasta"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(334, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Modo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(500, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Criterio"
        '
        'Date1
        '
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Date1.Location = New System.Drawing.Point(48, 6)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(110, 20)
        '
        'Date2
        '
        Me.Date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Date2.Location = New System.Drawing.Point(210, 6)
        Me.Date2.Name = "Date2"
        Me.Date2.Size = New System.Drawing.Size(110, 20)
        '
        'CmbMoving
        '
        Me.CmbMoving.Items.AddRange(New Object() {"EL DIA", "MES", "POR RANGO"})
        Me.CmbMoving.Location = New System.Drawing.Point(372, 6)
        Me.CmbMoving.Name = "CmbMoving"
        Me.CmbMoving.Size = New System.Drawing.Size(110, 21)
        Me.CmbMoving.Text = "EL DIA"
        '
        'lblCriterio
        '
        Me.lblCriterio.AutoSize = True
        Me.lblCriterio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCriterio.Location = New System.Drawing.Point(550, 10)
        Me.lblCriterio.Name = "lblCriterio"
        Me.lblCriterio.Text = "Todos"
        '
        'TxtCriterio
        '
        Me.TxtCriterio.Location = New System.Drawing.Point(600, 6)
        Me.TxtCriterio.Name = "TxtCriterio"
        Me.TxtCriterio.Size = New System.Drawing.Size(120, 20)
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(726, 5)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(75, 23)
        Me.BtnBuscar.Text = "Buscar"
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'Lblmoneda
        '
        Me.Lblmoneda.AutoSize = True
        Me.Lblmoneda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblmoneda.Location = New System.Drawing.Point(806, 10)
        Me.Lblmoneda.Name = "Lblmoneda"
        Me.Lblmoneda.Text = ""
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.Color.White
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(0, 60)
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.RowHeadersVisible = False
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(980, 400)
        Me.Db1.TabIndex = 2
        '
        'TabTotales
        '
        Me.TabTotales.Controls.Add(Me.TabPage1)
        Me.TabTotales.Controls.Add(Me.TabPage2)
        Me.TabTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabTotales.Location = New System.Drawing.Point(0, 460)
        Me.TabTotales.Name = "TabTotales"
        Me.TabTotales.SelectedIndex = 0
        Me.TabTotales.Size = New System.Drawing.Size(840, 130)
        Me.TabTotales.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FlowOperaciones)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(972, 134)
        Me.TabPage1.Text = "Operaciones"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FlowFiscal)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(972, 134)
        Me.TabPage2.Text = "Totales por Moneda"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FlowOperaciones
        '
        Me.FlowOperaciones.Controls.Add(Me.LblTit1)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo1)
        Me.FlowOperaciones.Controls.Add(Me.LblTit2)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo2)
        Me.FlowOperaciones.Controls.Add(Me.LblTit3)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo3)
        Me.FlowOperaciones.Controls.Add(Me.LblTit4)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo4)
        Me.FlowOperaciones.Controls.Add(Me.LblTit5)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo5)
        Me.FlowOperaciones.Controls.Add(Me.LblTit6)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo6)
        Me.FlowOperaciones.Controls.Add(Me.LblTit7)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo7)
        Me.FlowOperaciones.Controls.Add(Me.LblTit8)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo8)
        Me.FlowOperaciones.Controls.Add(Me.LblTit9)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo9)
        Me.FlowOperaciones.Controls.Add(Me.LblTit10)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo10)
        Me.FlowOperaciones.Controls.Add(Me.LblTit11)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo11)
        Me.FlowOperaciones.Controls.Add(Me.LblTit12)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo12)
        Me.FlowOperaciones.Controls.Add(Me.LblTit13)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo13)
        Me.FlowOperaciones.Controls.Add(Me.LblTit14)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo14)
        Me.FlowOperaciones.Controls.Add(Me.LblTit15)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo15)
        Me.FlowOperaciones.Controls.Add(Me.LblTit16)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo16)
        Me.FlowOperaciones.Controls.Add(Me.LblTit17)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo17)
        Me.FlowOperaciones.Controls.Add(Me.LblTit18)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo18)
        Me.FlowOperaciones.Controls.Add(Me.LblTit19)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo19)
        Me.FlowOperaciones.Controls.Add(Me.LblTit20)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo20)
        Me.FlowOperaciones.Controls.Add(Me.LblTit21)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo21)
        Me.FlowOperaciones.Controls.Add(Me.LblTit22)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo22)
        Me.FlowOperaciones.Controls.Add(Me.LblTit23)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo23)
        Me.FlowOperaciones.Controls.Add(Me.LblTit24)
        Me.FlowOperaciones.Controls.Add(Me.LblCampo24)
        Me.FlowOperaciones.AutoScroll = True
        Me.FlowOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowOperaciones.Location = New System.Drawing.Point(0, 0)
        Me.FlowOperaciones.Name = "FlowOperaciones"
        Me.FlowOperaciones.Size = New System.Drawing.Size(972, 134)
        '
        'LblTit1
        '
        Me.LblTit1.AutoSize = True
        Me.LblTit1.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit1.Name = "LblTit1"
        Me.LblTit1.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo1
        '
        Me.LblCampo1.AutoSize = True
        Me.LblCampo1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo1.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo1.Name = "LblCampo1"
        Me.LblCampo1.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo1.Text = "0"
        '
        'LblTit2
        '
        Me.LblTit2.AutoSize = True
        Me.LblTit2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit2.Name = "LblTit2"
        Me.LblTit2.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo2
        '
        Me.LblCampo2.AutoSize = True
        Me.LblCampo2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo2.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo2.Name = "LblCampo2"
        Me.LblCampo2.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo2.Text = "0"
        '
        'LblTit3
        '
        Me.LblTit3.AutoSize = True
        Me.LblTit3.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit3.Name = "LblTit3"
        Me.LblTit3.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo3
        '
        Me.LblCampo3.AutoSize = True
        Me.LblCampo3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo3.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo3.Name = "LblCampo3"
        Me.LblCampo3.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo3.Text = "0"
        '
        'LblTit4
        '
        Me.LblTit4.AutoSize = True
        Me.LblTit4.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit4.Name = "LblTit4"
        Me.LblTit4.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo4
        '
        Me.LblCampo4.AutoSize = True
        Me.LblCampo4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo4.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo4.Name = "LblCampo4"
        Me.LblCampo4.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo4.Text = "0"
        '
        'LblTit5
        '
        Me.LblTit5.AutoSize = True
        Me.LblTit5.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit5.Name = "LblTit5"
        Me.LblTit5.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo5
        '
        Me.LblCampo5.AutoSize = True
        Me.LblCampo5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo5.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo5.Name = "LblCampo5"
        Me.LblCampo5.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo5.Text = "0"
        '
        'LblTit6
        '
        Me.LblTit6.AutoSize = True
        Me.LblTit6.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit6.Name = "LblTit6"
        Me.LblTit6.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo6
        '
        Me.LblCampo6.AutoSize = True
        Me.LblCampo6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo6.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo6.Name = "LblCampo6"
        Me.LblCampo6.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo6.Text = "0"
        '
        'LblTit7
        '
        Me.LblTit7.AutoSize = True
        Me.LblTit7.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit7.Name = "LblTit7"
        Me.LblTit7.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo7
        '
        Me.LblCampo7.AutoSize = True
        Me.LblCampo7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo7.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo7.Name = "LblCampo7"
        Me.LblCampo7.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo7.Text = "0"
        '
        'LblTit8
        '
        Me.LblTit8.AutoSize = True
        Me.LblTit8.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit8.Name = "LblTit8"
        Me.LblTit8.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo8
        '
        Me.LblCampo8.AutoSize = True
        Me.LblCampo8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo8.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo8.Name = "LblCampo8"
        Me.LblCampo8.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo8.Text = "0"
        '
        'LblTit9
        '
        Me.LblTit9.AutoSize = True
        Me.LblTit9.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit9.Name = "LblTit9"
        Me.LblTit9.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo9
        '
        Me.LblCampo9.AutoSize = True
        Me.LblCampo9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo9.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo9.Name = "LblCampo9"
        Me.LblCampo9.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo9.Text = "0"
        '
        'LblTit10
        '
        Me.LblTit10.AutoSize = True
        Me.LblTit10.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit10.Name = "LblTit10"
        Me.LblTit10.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo10
        '
        Me.LblCampo10.AutoSize = True
        Me.LblCampo10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo10.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo10.Name = "LblCampo10"
        Me.LblCampo10.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo10.Text = "0"
        '
        'LblTit11
        '
        Me.LblTit11.AutoSize = True
        Me.LblTit11.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit11.Name = "LblTit11"
        Me.LblTit11.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo11
        '
        Me.LblCampo11.AutoSize = True
        Me.LblCampo11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo11.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo11.Name = "LblCampo11"
        Me.LblCampo11.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo11.Text = "0"
        '
        'LblTit12
        '
        Me.LblTit12.AutoSize = True
        Me.LblTit12.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit12.Name = "LblTit12"
        Me.LblTit12.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo12
        '
        Me.LblCampo12.AutoSize = True
        Me.LblCampo12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo12.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo12.Name = "LblCampo12"
        Me.LblCampo12.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo12.Text = "0"
        '
        'LblTit13
        '
        Me.LblTit13.AutoSize = True
        Me.LblTit13.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit13.Name = "LblTit13"
        Me.LblTit13.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo13
        '
        Me.LblCampo13.AutoSize = True
        Me.LblCampo13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo13.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo13.Name = "LblCampo13"
        Me.LblCampo13.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo13.Text = "0"
        '
        'LblTit14
        '
        Me.LblTit14.AutoSize = True
        Me.LblTit14.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit14.Name = "LblTit14"
        Me.LblTit14.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo14
        '
        Me.LblCampo14.AutoSize = True
        Me.LblCampo14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo14.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo14.Name = "LblCampo14"
        Me.LblCampo14.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo14.Text = "0"
        '
        'LblTit15
        '
        Me.LblTit15.AutoSize = True
        Me.LblTit15.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit15.Name = "LblTit15"
        Me.LblTit15.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo15
        '
        Me.LblCampo15.AutoSize = True
        Me.LblCampo15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo15.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo15.Name = "LblCampo15"
        Me.LblCampo15.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo15.Text = "0"
        '
        'LblTit16
        '
        Me.LblTit16.AutoSize = True
        Me.LblTit16.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit16.Name = "LblTit16"
        Me.LblTit16.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo16
        '
        Me.LblCampo16.AutoSize = True
        Me.LblCampo16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo16.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo16.Name = "LblCampo16"
        Me.LblCampo16.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo16.Text = "0"
        '
        'LblTit17
        '
        Me.LblTit17.AutoSize = True
        Me.LblTit17.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit17.Name = "LblTit17"
        Me.LblTit17.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo17
        '
        Me.LblCampo17.AutoSize = True
        Me.LblCampo17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo17.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo17.Name = "LblCampo17"
        Me.LblCampo17.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo17.Text = "0"
        '
        'LblTit18
        '
        Me.LblTit18.AutoSize = True
        Me.LblTit18.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit18.Name = "LblTit18"
        Me.LblTit18.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo18
        '
        Me.LblCampo18.AutoSize = True
        Me.LblCampo18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo18.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo18.Name = "LblCampo18"
        Me.LblCampo18.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo18.Text = "0"
        '
        'LblTit19
        '
        Me.LblTit19.AutoSize = True
        Me.LblTit19.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit19.Name = "LblTit19"
        Me.LblTit19.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo19
        '
        Me.LblCampo19.AutoSize = True
        Me.LblCampo19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo19.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo19.Name = "LblCampo19"
        Me.LblCampo19.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo19.Text = "0"
        '
        'LblTit20
        '
        Me.LblTit20.AutoSize = True
        Me.LblTit20.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit20.Name = "LblTit20"
        Me.LblTit20.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo20
        '
        Me.LblCampo20.AutoSize = True
        Me.LblCampo20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo20.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo20.Name = "LblCampo20"
        Me.LblCampo20.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo20.Text = "0"
        '
        'LblTit21
        '
        Me.LblTit21.AutoSize = True
        Me.LblTit21.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit21.Name = "LblTit21"
        Me.LblTit21.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo21
        '
        Me.LblCampo21.AutoSize = True
        Me.LblCampo21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo21.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo21.Name = "LblCampo21"
        Me.LblCampo21.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo21.Text = "0"
        '
        'LblTit22
        '
        Me.LblTit22.AutoSize = True
        Me.LblTit22.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit22.Name = "LblTit22"
        Me.LblTit22.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo22
        '
        Me.LblCampo22.AutoSize = True
        Me.LblCampo22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo22.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo22.Name = "LblCampo22"
        Me.LblCampo22.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo22.Text = "0"
        '
        'LblTit23
        '
        Me.LblTit23.AutoSize = True
        Me.LblTit23.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit23.Name = "LblTit23"
        Me.LblTit23.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo23
        '
        Me.LblCampo23.AutoSize = True
        Me.LblCampo23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo23.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo23.Name = "LblCampo23"
        Me.LblCampo23.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo23.Text = "0"
        '
        'LblTit24
        '
        Me.LblTit24.AutoSize = True
        Me.LblTit24.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.LblTit24.Name = "LblTit24"
        Me.LblTit24.Size = New System.Drawing.Size(0, 15)
        '
        'LblCampo24
        '
        Me.LblCampo24.AutoSize = True
        Me.LblCampo24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCampo24.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.LblCampo24.Name = "LblCampo24"
        Me.LblCampo24.Size = New System.Drawing.Size(0, 15)
        Me.LblCampo24.Text = "0"
        '
        'FlowFiscal
        '
        Me.FlowFiscal.Controls.Add(Me.lt1)
        Me.FlowFiscal.Controls.Add(Me.lte1)
        Me.FlowFiscal.Controls.Add(Me.lt2)
        Me.FlowFiscal.Controls.Add(Me.lte2)
        Me.FlowFiscal.Controls.Add(Me.lt3)
        Me.FlowFiscal.Controls.Add(Me.lte3)
        Me.FlowFiscal.Controls.Add(Me.lt4)
        Me.FlowFiscal.Controls.Add(Me.lte4)
        Me.FlowFiscal.Controls.Add(Me.lt5)
        Me.FlowFiscal.Controls.Add(Me.lte5)
        Me.FlowFiscal.Controls.Add(Me.lt6)
        Me.FlowFiscal.Controls.Add(Me.lte6)
        Me.FlowFiscal.Controls.Add(Me.lt7)
        Me.FlowFiscal.Controls.Add(Me.lte7)
        Me.FlowFiscal.Controls.Add(Me.lt8)
        Me.FlowFiscal.Controls.Add(Me.lte8)
        Me.FlowFiscal.Controls.Add(Me.lt9)
        Me.FlowFiscal.Controls.Add(Me.lte9)
        Me.FlowFiscal.Controls.Add(Me.lt10)
        Me.FlowFiscal.Controls.Add(Me.lte10)
        Me.FlowFiscal.Controls.Add(Me.lt11)
        Me.FlowFiscal.Controls.Add(Me.lte11)
        Me.FlowFiscal.Controls.Add(Me.lt12)
        Me.FlowFiscal.Controls.Add(Me.lte12)
        Me.FlowFiscal.Controls.Add(Me.lt13)
        Me.FlowFiscal.Controls.Add(Me.lte13)
        Me.FlowFiscal.Controls.Add(Me.lt14)
        Me.FlowFiscal.Controls.Add(Me.lte14)
        Me.FlowFiscal.Controls.Add(Me.lt15)
        Me.FlowFiscal.Controls.Add(Me.lte15)
        Me.FlowFiscal.Controls.Add(Me.lt16)
        Me.FlowFiscal.Controls.Add(Me.lte16)
        Me.FlowFiscal.AutoScroll = True
        Me.FlowFiscal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowFiscal.Location = New System.Drawing.Point(0, 0)
        Me.FlowFiscal.Name = "FlowFiscal"
        Me.FlowFiscal.Size = New System.Drawing.Size(972, 134)
        '
        'lt1
        '
        Me.lt1.AutoSize = True
        Me.lt1.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt1.Name = "lt1"
        Me.lt1.Size = New System.Drawing.Size(0, 15)
        '
        'lte1
        '
        Me.lte1.AutoSize = True
        Me.lte1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte1.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte1.Name = "lte1"
        Me.lte1.Size = New System.Drawing.Size(0, 15)
        Me.lte1.Text = "0"
        '
        'lt2
        '
        Me.lt2.AutoSize = True
        Me.lt2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt2.Name = "lt2"
        Me.lt2.Size = New System.Drawing.Size(0, 15)
        '
        'lte2
        '
        Me.lte2.AutoSize = True
        Me.lte2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte2.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte2.Name = "lte2"
        Me.lte2.Size = New System.Drawing.Size(0, 15)
        Me.lte2.Text = "0"
        '
        'lt3
        '
        Me.lt3.AutoSize = True
        Me.lt3.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt3.Name = "lt3"
        Me.lt3.Size = New System.Drawing.Size(0, 15)
        '
        'lte3
        '
        Me.lte3.AutoSize = True
        Me.lte3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte3.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte3.Name = "lte3"
        Me.lte3.Size = New System.Drawing.Size(0, 15)
        Me.lte3.Text = "0"
        '
        'lt4
        '
        Me.lt4.AutoSize = True
        Me.lt4.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt4.Name = "lt4"
        Me.lt4.Size = New System.Drawing.Size(0, 15)
        '
        'lte4
        '
        Me.lte4.AutoSize = True
        Me.lte4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte4.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte4.Name = "lte4"
        Me.lte4.Size = New System.Drawing.Size(0, 15)
        Me.lte4.Text = "0"
        '
        'lt5
        '
        Me.lt5.AutoSize = True
        Me.lt5.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt5.Name = "lt5"
        Me.lt5.Size = New System.Drawing.Size(0, 15)
        '
        'lte5
        '
        Me.lte5.AutoSize = True
        Me.lte5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte5.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte5.Name = "lte5"
        Me.lte5.Size = New System.Drawing.Size(0, 15)
        Me.lte5.Text = "0"
        '
        'lt6
        '
        Me.lt6.AutoSize = True
        Me.lt6.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt6.Name = "lt6"
        Me.lt6.Size = New System.Drawing.Size(0, 15)
        '
        'lte6
        '
        Me.lte6.AutoSize = True
        Me.lte6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte6.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte6.Name = "lte6"
        Me.lte6.Size = New System.Drawing.Size(0, 15)
        Me.lte6.Text = "0"
        '
        'lt7
        '
        Me.lt7.AutoSize = True
        Me.lt7.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt7.Name = "lt7"
        Me.lt7.Size = New System.Drawing.Size(0, 15)
        '
        'lte7
        '
        Me.lte7.AutoSize = True
        Me.lte7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte7.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte7.Name = "lte7"
        Me.lte7.Size = New System.Drawing.Size(0, 15)
        Me.lte7.Text = "0"
        '
        'lt8
        '
        Me.lt8.AutoSize = True
        Me.lt8.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt8.Name = "lt8"
        Me.lt8.Size = New System.Drawing.Size(0, 15)
        '
        'lte8
        '
        Me.lte8.AutoSize = True
        Me.lte8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte8.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte8.Name = "lte8"
        Me.lte8.Size = New System.Drawing.Size(0, 15)
        Me.lte8.Text = "0"
        '
        'lt9
        '
        Me.lt9.AutoSize = True
        Me.lt9.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt9.Name = "lt9"
        Me.lt9.Size = New System.Drawing.Size(0, 15)
        '
        'lte9
        '
        Me.lte9.AutoSize = True
        Me.lte9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte9.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte9.Name = "lte9"
        Me.lte9.Size = New System.Drawing.Size(0, 15)
        Me.lte9.Text = "0"
        '
        'lt10
        '
        Me.lt10.AutoSize = True
        Me.lt10.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt10.Name = "lt10"
        Me.lt10.Size = New System.Drawing.Size(0, 15)
        '
        'lte10
        '
        Me.lte10.AutoSize = True
        Me.lte10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte10.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte10.Name = "lte10"
        Me.lte10.Size = New System.Drawing.Size(0, 15)
        Me.lte10.Text = "0"
        '
        'lt11
        '
        Me.lt11.AutoSize = True
        Me.lt11.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt11.Name = "lt11"
        Me.lt11.Size = New System.Drawing.Size(0, 15)
        '
        'lte11
        '
        Me.lte11.AutoSize = True
        Me.lte11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte11.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte11.Name = "lte11"
        Me.lte11.Size = New System.Drawing.Size(0, 15)
        Me.lte11.Text = "0"
        '
        'lt12
        '
        Me.lt12.AutoSize = True
        Me.lt12.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt12.Name = "lt12"
        Me.lt12.Size = New System.Drawing.Size(0, 15)
        '
        'lte12
        '
        Me.lte12.AutoSize = True
        Me.lte12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte12.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte12.Name = "lte12"
        Me.lte12.Size = New System.Drawing.Size(0, 15)
        Me.lte12.Text = "0"
        '
        'lt13
        '
        Me.lt13.AutoSize = True
        Me.lt13.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt13.Name = "lt13"
        Me.lt13.Size = New System.Drawing.Size(0, 15)
        '
        'lte13
        '
        Me.lte13.AutoSize = True
        Me.lte13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte13.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte13.Name = "lte13"
        Me.lte13.Size = New System.Drawing.Size(0, 15)
        Me.lte13.Text = "0"
        '
        'lt14
        '
        Me.lt14.AutoSize = True
        Me.lt14.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt14.Name = "lt14"
        Me.lt14.Size = New System.Drawing.Size(0, 15)
        '
        'lte14
        '
        Me.lte14.AutoSize = True
        Me.lte14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte14.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte14.Name = "lte14"
        Me.lte14.Size = New System.Drawing.Size(0, 15)
        Me.lte14.Text = "0"
        '
        'lt15
        '
        Me.lt15.AutoSize = True
        Me.lt15.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt15.Name = "lt15"
        Me.lt15.Size = New System.Drawing.Size(0, 15)
        '
        'lte15
        '
        Me.lte15.AutoSize = True
        Me.lte15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte15.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte15.Name = "lte15"
        Me.lte15.Size = New System.Drawing.Size(0, 15)
        Me.lte15.Text = "0"
        '
        'lt16
        '
        Me.lt16.AutoSize = True
        Me.lt16.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lt16.Name = "lt16"
        Me.lt16.Size = New System.Drawing.Size(0, 15)
        '
        'lte16
        '
        Me.lte16.AutoSize = True
        Me.lte16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lte16.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lte16.Name = "lte16"
        Me.lte16.Size = New System.Drawing.Size(0, 15)
        Me.lte16.Text = "0"
        '
        'RventasNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 430)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.TabTotales)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "RventasNew"
        Me.Text = "Reporte de Documentos"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.TabTotales.ResumeLayout(False)
        Me.TabTotales.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.FlowOperaciones.ResumeLayout(False)
        Me.FlowOperaciones.PerformLayout()
        Me.FlowFiscal.ResumeLayout(False)
        Me.FlowFiscal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuReportes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeUtilidadOGananciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SorteoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbMoving As System.Windows.Forms.ComboBox
    Friend WithEvents lblCriterio As System.Windows.Forms.Label
    Friend WithEvents TxtCriterio As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents Lblmoneda As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabTotales As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FlowOperaciones As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowFiscal As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LblTit1 As System.Windows.Forms.Label
    Friend WithEvents LblCampo1 As System.Windows.Forms.Label
    Friend WithEvents LblTit2 As System.Windows.Forms.Label
    Friend WithEvents LblCampo2 As System.Windows.Forms.Label
    Friend WithEvents LblTit3 As System.Windows.Forms.Label
    Friend WithEvents LblCampo3 As System.Windows.Forms.Label
    Friend WithEvents LblTit4 As System.Windows.Forms.Label
    Friend WithEvents LblCampo4 As System.Windows.Forms.Label
    Friend WithEvents LblTit5 As System.Windows.Forms.Label
    Friend WithEvents LblCampo5 As System.Windows.Forms.Label
    Friend WithEvents LblTit6 As System.Windows.Forms.Label
    Friend WithEvents LblCampo6 As System.Windows.Forms.Label
    Friend WithEvents LblTit7 As System.Windows.Forms.Label
    Friend WithEvents LblCampo7 As System.Windows.Forms.Label
    Friend WithEvents LblTit8 As System.Windows.Forms.Label
    Friend WithEvents LblCampo8 As System.Windows.Forms.Label
    Friend WithEvents LblTit9 As System.Windows.Forms.Label
    Friend WithEvents LblCampo9 As System.Windows.Forms.Label
    Friend WithEvents LblTit10 As System.Windows.Forms.Label
    Friend WithEvents LblCampo10 As System.Windows.Forms.Label
    Friend WithEvents LblTit11 As System.Windows.Forms.Label
    Friend WithEvents LblCampo11 As System.Windows.Forms.Label
    Friend WithEvents LblTit12 As System.Windows.Forms.Label
    Friend WithEvents LblCampo12 As System.Windows.Forms.Label
    Friend WithEvents LblTit13 As System.Windows.Forms.Label
    Friend WithEvents LblCampo13 As System.Windows.Forms.Label
    Friend WithEvents LblTit14 As System.Windows.Forms.Label
    Friend WithEvents LblCampo14 As System.Windows.Forms.Label
    Friend WithEvents LblTit15 As System.Windows.Forms.Label
    Friend WithEvents LblCampo15 As System.Windows.Forms.Label
    Friend WithEvents LblTit16 As System.Windows.Forms.Label
    Friend WithEvents LblCampo16 As System.Windows.Forms.Label
    Friend WithEvents LblTit17 As System.Windows.Forms.Label
    Friend WithEvents LblCampo17 As System.Windows.Forms.Label
    Friend WithEvents LblTit18 As System.Windows.Forms.Label
    Friend WithEvents LblCampo18 As System.Windows.Forms.Label
    Friend WithEvents LblTit19 As System.Windows.Forms.Label
    Friend WithEvents LblCampo19 As System.Windows.Forms.Label
    Friend WithEvents LblTit20 As System.Windows.Forms.Label
    Friend WithEvents LblCampo20 As System.Windows.Forms.Label
    Friend WithEvents LblTit21 As System.Windows.Forms.Label
    Friend WithEvents LblCampo21 As System.Windows.Forms.Label
    Friend WithEvents LblTit22 As System.Windows.Forms.Label
    Friend WithEvents LblCampo22 As System.Windows.Forms.Label
    Friend WithEvents LblTit23 As System.Windows.Forms.Label
    Friend WithEvents LblCampo23 As System.Windows.Forms.Label
    Friend WithEvents LblTit24 As System.Windows.Forms.Label
    Friend WithEvents LblCampo24 As System.Windows.Forms.Label
    Friend WithEvents lt1 As System.Windows.Forms.Label
    Friend WithEvents lte1 As System.Windows.Forms.Label
    Friend WithEvents lt2 As System.Windows.Forms.Label
    Friend WithEvents lte2 As System.Windows.Forms.Label
    Friend WithEvents lt3 As System.Windows.Forms.Label
    Friend WithEvents lte3 As System.Windows.Forms.Label
    Friend WithEvents lt4 As System.Windows.Forms.Label
    Friend WithEvents lte4 As System.Windows.Forms.Label
    Friend WithEvents lt5 As System.Windows.Forms.Label
    Friend WithEvents lte5 As System.Windows.Forms.Label
    Friend WithEvents lt6 As System.Windows.Forms.Label
    Friend WithEvents lte6 As System.Windows.Forms.Label
    Friend WithEvents lt7 As System.Windows.Forms.Label
    Friend WithEvents lte7 As System.Windows.Forms.Label
    Friend WithEvents lt8 As System.Windows.Forms.Label
    Friend WithEvents lte8 As System.Windows.Forms.Label
    Friend WithEvents lt9 As System.Windows.Forms.Label
    Friend WithEvents lte9 As System.Windows.Forms.Label
    Friend WithEvents lt10 As System.Windows.Forms.Label
    Friend WithEvents lte10 As System.Windows.Forms.Label
    Friend WithEvents lt11 As System.Windows.Forms.Label
    Friend WithEvents lte11 As System.Windows.Forms.Label
    Friend WithEvents lt12 As System.Windows.Forms.Label
    Friend WithEvents lte12 As System.Windows.Forms.Label
    Friend WithEvents lt13 As System.Windows.Forms.Label
    Friend WithEvents lte13 As System.Windows.Forms.Label
    Friend WithEvents lt14 As System.Windows.Forms.Label
    Friend WithEvents lte14 As System.Windows.Forms.Label
    Friend WithEvents lt15 As System.Windows.Forms.Label
    Friend WithEvents lte15 As System.Windows.Forms.Label
    Friend WithEvents lt16 As System.Windows.Forms.Label
    Friend WithEvents lte16 As System.Windows.Forms.Label
End Class

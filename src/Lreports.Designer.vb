<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Lreports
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
        Me.Dbh = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.tlpdf = New System.Windows.Forms.ToolStripButton()
        Me.tlticket = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MnuTicket = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTicketMini = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTicketSF40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTicketSF30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltitulor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmor = New System.Windows.Forms.Label()
        Me.FlowTotales = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lblp10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lblp11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lblp12 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lblp15 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lblp16 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lblp17 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lblp18 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lblp19 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lblp20 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lblp21 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lblp22 = New System.Windows.Forms.Label()
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowTotales.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlexportar, Me.tlpdf, Me.tlticket, Me.ToolStripSeparator1, Me.tlsalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tlexportar
        '
        Me.tlexportar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Size = New System.Drawing.Size(80, 22)
        Me.tlexportar.Text = "Exportar"
        '
        'tlpdf
        '
        Me.tlpdf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlpdf.Name = "tlpdf"
        Me.tlpdf.Size = New System.Drawing.Size(80, 22)
        Me.tlpdf.Text = "Exportar PDF"
        '
        'tlticket
        '
        Me.tlticket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlticket.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuTicket, Me.MnuTicketMini, Me.MnuTicketSF40, Me.MnuTicketSF30})
        Me.tlticket.Name = "tlticket"
        Me.tlticket.Size = New System.Drawing.Size(120, 22)
        Me.tlticket.Text = "Imprimir Ticket X/Z"
        Me.tlticket.Visible = False
        '
        'MnuTicket
        '
        Me.MnuTicket.Name = "MnuTicket"
        Me.MnuTicket.Size = New System.Drawing.Size(150, 22)
        Me.MnuTicket.Text = "Ticket"
        '
        'MnuTicketMini
        '
        Me.MnuTicketMini.Name = "MnuTicketMini"
        Me.MnuTicketMini.Size = New System.Drawing.Size(150, 22)
        Me.MnuTicketMini.Text = "Ticket Mini"
        '
        'MnuTicketSF40
        '
        Me.MnuTicketSF40.Name = "MnuTicketSF40"
        Me.MnuTicketSF40.Size = New System.Drawing.Size(150, 22)
        Me.MnuTicketSF40.Text = "Ticket SF 40"
        '
        'MnuTicketSF30
        '
        Me.MnuTicketSF30.Name = "MnuTicketSF30"
        Me.MnuTicketSF30.Size = New System.Drawing.Size(150, 22)
        Me.MnuTicketSF30.Text = "Ticket SF 30"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tlsalir
        '
        Me.tlsalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tlsalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Size = New System.Drawing.Size(40, 22)
        Me.tlsalir.Text = "Salir"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblmor)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbltitulor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 30)
        Me.Panel1.TabIndex = 1
        '
        'lbltitulor
        '
        Me.lbltitulor.AutoSize = True
        Me.lbltitulor.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulor.ForeColor = System.Drawing.Color.Navy
        Me.lbltitulor.Location = New System.Drawing.Point(8, 6)
        Me.lbltitulor.Name = "lbltitulor"
        Me.lbltitulor.Size = New System.Drawing.Size(60, 20)
        Me.lbltitulor.TabIndex = 0
        Me.lbltitulor.Text = "Reporte"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(860, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "0"
        Me.Label1.Visible = False
        '
        'lblmor
        '
        Me.lblmor.AutoSize = True
        Me.lblmor.Location = New System.Drawing.Point(500, 8)
        Me.lblmor.Name = "lblmor"
        Me.lblmor.Size = New System.Drawing.Size(0, 13)
        Me.lblmor.TabIndex = 2
        '
        'Dbh
        '
        Me.Dbh.AllowUserToAddRows = False
        Me.Dbh.AllowUserToDeleteRows = False
        Me.Dbh.BackgroundColor = System.Drawing.Color.White
        Me.Dbh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbh.Location = New System.Drawing.Point(0, 55)
        Me.Dbh.Name = "Dbh"
        Me.Dbh.ReadOnly = True
        Me.Dbh.RowHeadersVisible = False
        Me.Dbh.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbh.Size = New System.Drawing.Size(900, 375)
        Me.Dbh.TabIndex = 2
        '
        'FlowTotales
        '
        Me.FlowTotales.AutoScroll = True
        Me.FlowTotales.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FlowTotales.Controls.Add(Me.lbl1)
        Me.FlowTotales.Controls.Add(Me.lblp1)
        Me.FlowTotales.Controls.Add(Me.lbl2)
        Me.FlowTotales.Controls.Add(Me.lblp2)
        Me.FlowTotales.Controls.Add(Me.lbl3)
        Me.FlowTotales.Controls.Add(Me.lblp3)
        Me.FlowTotales.Controls.Add(Me.lbl4)
        Me.FlowTotales.Controls.Add(Me.lblp4)
        Me.FlowTotales.Controls.Add(Me.lbl5)
        Me.FlowTotales.Controls.Add(Me.lblp5)
        Me.FlowTotales.Controls.Add(Me.lbl6)
        Me.FlowTotales.Controls.Add(Me.lblp6)
        Me.FlowTotales.Controls.Add(Me.lbl7)
        Me.FlowTotales.Controls.Add(Me.lblp7)
        Me.FlowTotales.Controls.Add(Me.lbl8)
        Me.FlowTotales.Controls.Add(Me.lblp8)
        Me.FlowTotales.Controls.Add(Me.lbl9)
        Me.FlowTotales.Controls.Add(Me.lblp9)
        Me.FlowTotales.Controls.Add(Me.lbl10)
        Me.FlowTotales.Controls.Add(Me.lblp10)
        Me.FlowTotales.Controls.Add(Me.lbl11)
        Me.FlowTotales.Controls.Add(Me.lblp11)
        Me.FlowTotales.Controls.Add(Me.lbl12)
        Me.FlowTotales.Controls.Add(Me.lblp12)
        Me.FlowTotales.Controls.Add(Me.lbl13)
        Me.FlowTotales.Controls.Add(Me.lblp13)
        Me.FlowTotales.Controls.Add(Me.lbl14)
        Me.FlowTotales.Controls.Add(Me.lblp14)
        Me.FlowTotales.Controls.Add(Me.lbl15)
        Me.FlowTotales.Controls.Add(Me.lblp15)
        Me.FlowTotales.Controls.Add(Me.lbl16)
        Me.FlowTotales.Controls.Add(Me.lblp16)
        Me.FlowTotales.Controls.Add(Me.lbl17)
        Me.FlowTotales.Controls.Add(Me.lblp17)
        Me.FlowTotales.Controls.Add(Me.lbl18)
        Me.FlowTotales.Controls.Add(Me.lblp18)
        Me.FlowTotales.Controls.Add(Me.lbl19)
        Me.FlowTotales.Controls.Add(Me.lblp19)
        Me.FlowTotales.Controls.Add(Me.lbl20)
        Me.FlowTotales.Controls.Add(Me.lblp20)
        Me.FlowTotales.Controls.Add(Me.lbl21)
        Me.FlowTotales.Controls.Add(Me.lblp21)
        Me.FlowTotales.Controls.Add(Me.lbl22)
        Me.FlowTotales.Controls.Add(Me.lblp22)
        Me.FlowTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowTotales.Location = New System.Drawing.Point(0, 430)
        Me.FlowTotales.Name = "FlowTotales"
        Me.FlowTotales.Size = New System.Drawing.Size(840, 80)
        Me.FlowTotales.TabIndex = 3
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(0, 15)
        Me.lbl1.TabIndex = 0
        '
        'lblp1
        '
        Me.lblp1.AutoSize = True
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(0, 15)
        Me.lblp1.TabIndex = 1
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(0, 15)
        Me.lbl2.TabIndex = 2
        '
        'lblp2
        '
        Me.lblp2.AutoSize = True
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp2.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(0, 15)
        Me.lblp2.TabIndex = 3
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(0, 15)
        Me.lbl3.TabIndex = 4
        '
        'lblp3
        '
        Me.lblp3.AutoSize = True
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp3.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(0, 15)
        Me.lblp3.TabIndex = 5
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(0, 15)
        Me.lbl4.TabIndex = 6
        '
        'lblp4
        '
        Me.lblp4.AutoSize = True
        Me.lblp4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp4.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(0, 15)
        Me.lblp4.TabIndex = 7
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(0, 15)
        Me.lbl5.TabIndex = 8
        '
        'lblp5
        '
        Me.lblp5.AutoSize = True
        Me.lblp5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp5.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(0, 15)
        Me.lblp5.TabIndex = 9
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(0, 15)
        Me.lbl6.TabIndex = 10
        '
        'lblp6
        '
        Me.lblp6.AutoSize = True
        Me.lblp6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp6.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Size = New System.Drawing.Size(0, 15)
        Me.lblp6.TabIndex = 11
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(0, 15)
        Me.lbl7.TabIndex = 12
        '
        'lblp7
        '
        Me.lblp7.AutoSize = True
        Me.lblp7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp7.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp7.Name = "lblp7"
        Me.lblp7.Size = New System.Drawing.Size(0, 15)
        Me.lblp7.TabIndex = 13
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(0, 15)
        Me.lbl8.TabIndex = 14
        '
        'lblp8
        '
        Me.lblp8.AutoSize = True
        Me.lblp8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp8.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp8.Name = "lblp8"
        Me.lblp8.Size = New System.Drawing.Size(0, 15)
        Me.lblp8.TabIndex = 15
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(0, 15)
        Me.lbl9.TabIndex = 16
        '
        'lblp9
        '
        Me.lblp9.AutoSize = True
        Me.lblp9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp9.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp9.Name = "lblp9"
        Me.lblp9.Size = New System.Drawing.Size(0, 15)
        Me.lblp9.TabIndex = 17
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(0, 15)
        Me.lbl10.TabIndex = 18
        '
        'lblp10
        '
        Me.lblp10.AutoSize = True
        Me.lblp10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp10.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp10.Name = "lblp10"
        Me.lblp10.Size = New System.Drawing.Size(0, 15)
        Me.lblp10.TabIndex = 19
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(0, 15)
        Me.lbl11.TabIndex = 20
        '
        'lblp11
        '
        Me.lblp11.AutoSize = True
        Me.lblp11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp11.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp11.Name = "lblp11"
        Me.lblp11.Size = New System.Drawing.Size(0, 15)
        Me.lblp11.TabIndex = 21
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(0, 15)
        Me.lbl12.TabIndex = 22
        '
        'lblp12
        '
        Me.lblp12.AutoSize = True
        Me.lblp12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp12.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp12.Name = "lblp12"
        Me.lblp12.Size = New System.Drawing.Size(0, 15)
        Me.lblp12.TabIndex = 23
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(0, 15)
        Me.lbl13.TabIndex = 24
        '
        'lblp13
        '
        Me.lblp13.AutoSize = True
        Me.lblp13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp13.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp13.Name = "lblp13"
        Me.lblp13.Size = New System.Drawing.Size(0, 15)
        Me.lblp13.TabIndex = 25
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(0, 15)
        Me.lbl14.TabIndex = 26
        '
        'lblp14
        '
        Me.lblp14.AutoSize = True
        Me.lblp14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp14.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp14.Name = "lblp14"
        Me.lblp14.Size = New System.Drawing.Size(0, 15)
        Me.lblp14.TabIndex = 27
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(0, 15)
        Me.lbl15.TabIndex = 28
        '
        'lblp15
        '
        Me.lblp15.AutoSize = True
        Me.lblp15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp15.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp15.Name = "lblp15"
        Me.lblp15.Size = New System.Drawing.Size(0, 15)
        Me.lblp15.TabIndex = 29
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(0, 15)
        Me.lbl16.TabIndex = 30
        '
        'lblp16
        '
        Me.lblp16.AutoSize = True
        Me.lblp16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp16.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp16.Name = "lblp16"
        Me.lblp16.Size = New System.Drawing.Size(0, 15)
        Me.lblp16.TabIndex = 31
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(0, 15)
        Me.lbl17.TabIndex = 32
        '
        'lblp17
        '
        Me.lblp17.AutoSize = True
        Me.lblp17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp17.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp17.Name = "lblp17"
        Me.lblp17.Size = New System.Drawing.Size(0, 15)
        Me.lblp17.TabIndex = 33
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(0, 15)
        Me.lbl18.TabIndex = 34
        '
        'lblp18
        '
        Me.lblp18.AutoSize = True
        Me.lblp18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp18.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp18.Name = "lblp18"
        Me.lblp18.Size = New System.Drawing.Size(0, 15)
        Me.lblp18.TabIndex = 35
        '
        'lbl19
        '
        Me.lbl19.AutoSize = True
        Me.lbl19.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(0, 15)
        Me.lbl19.TabIndex = 36
        '
        'lblp19
        '
        Me.lblp19.AutoSize = True
        Me.lblp19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp19.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp19.Name = "lblp19"
        Me.lblp19.Size = New System.Drawing.Size(0, 15)
        Me.lblp19.TabIndex = 37
        '
        'lbl20
        '
        Me.lbl20.AutoSize = True
        Me.lbl20.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(0, 15)
        Me.lbl20.TabIndex = 38
        '
        'lblp20
        '
        Me.lblp20.AutoSize = True
        Me.lblp20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp20.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp20.Name = "lblp20"
        Me.lblp20.Size = New System.Drawing.Size(0, 15)
        Me.lblp20.TabIndex = 39
        '
        'lbl21
        '
        Me.lbl21.AutoSize = True
        Me.lbl21.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(0, 15)
        Me.lbl21.TabIndex = 40
        '
        'lblp21
        '
        Me.lblp21.AutoSize = True
        Me.lblp21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp21.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp21.Name = "lblp21"
        Me.lblp21.Size = New System.Drawing.Size(0, 15)
        Me.lblp21.TabIndex = 41
        '
        'lbl22
        '
        Me.lbl22.AutoSize = True
        Me.lbl22.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(0, 15)
        Me.lbl22.TabIndex = 42
        '
        'lblp22
        '
        Me.lblp22.AutoSize = True
        Me.lblp22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp22.Margin = New System.Windows.Forms.Padding(0, 4, 18, 4)
        Me.lblp22.Name = "lblp22"
        Me.lblp22.Size = New System.Drawing.Size(0, 15)
        Me.lblp22.TabIndex = 43
        '
        'Lreports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 430)
        Me.Controls.Add(Me.Dbh)
        Me.Controls.Add(Me.FlowTotales)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Lreports"
        Me.Text = "Reportes"
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowTotales.ResumeLayout(False)
        Me.FlowTotales.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Dbh As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpdf As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlticket As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MnuTicket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTicketMini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTicketSF40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTicketSF30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltitulor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmor As System.Windows.Forms.Label
    Friend WithEvents FlowTotales As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lblp10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lblp11 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lblp12 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lblp15 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lblp16 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lblp17 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lblp18 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lblp19 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lblp20 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lblp21 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lblp22 As System.Windows.Forms.Label
End Class

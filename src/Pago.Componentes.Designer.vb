Partial Class Pago
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaDeFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoPrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoSecundarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorRIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorMembresíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturaciónATercerosImplementarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbltitle = New System.Windows.Forms.TableLayoutPanel()
        Me.lblavisa = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.lbltipodevenTa = New System.Windows.Forms.Label()
        Me.Tbltop = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblfinalE = New System.Windows.Forms.Label()
        Me.LblfinalEDIV = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblPagadoE = New System.Windows.Forms.Label()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Btndeletepay = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnDescuento = New System.Windows.Forms.Button()
        Me.pidcto = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.BtnVuelto = New System.Windows.Forms.Button()
        Me.piVuelto = New System.Windows.Forms.PictureBox()
        Me.BtnAbonoAjuste = New System.Windows.Forms.Button()
        Me.pipropinas = New System.Windows.Forms.PictureBox()
        Me.BtnAfavorCliente = New System.Windows.Forms.Button()
        Me.TlAgruparfct = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LblDctoEDIV = New System.Windows.Forms.Label()
        Me.LblCambioEDIV = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.BtnFacturar = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbfacturaA = New System.Windows.Forms.ComboBox()
        Me.LblPordonde = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNcliente = New System.Windows.Forms.TextBox()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.lblStatusCliente = New System.Windows.Forms.Label()
        Me.TxtDirv = New System.Windows.Forms.Label()
        Me.TxtTelV = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LBLNAME = New System.Windows.Forms.Label()
        Me.lblgrado = New System.Windows.Forms.Label()
        Me.lblseccion = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlAddOtros = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblInformar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTotalOtr = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.LblSaldoExplica = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlIGTF = New System.Windows.Forms.ToolStrip()
        Me.LblIgtfMUestra = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.IGTFSobreElMontoTotalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobrePagoDeterminadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.piIgtf = New System.Windows.Forms.ToolStripButton()
        Me.lbltotigtf = New System.Windows.Forms.ToolStripLabel()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.PnlTerceros = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblNombreTerceros = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblRifTerceros = New System.Windows.Forms.Label()
        Me.btncloseFctThirds = New System.Windows.Forms.Button()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblsaldoinscribe = New System.Windows.Forms.Label()
        Me.lblafavorcliente = New System.Windows.Forms.Label()
        Me.lblafavoralumno = New System.Windows.Forms.Label()
        Me.lblaquienfacturo = New System.Windows.Forms.Label()
        Me.LblIDalumno = New System.Windows.Forms.Label()
        Me.lblDeudaajuste = New System.Windows.Forms.Label()
        Me.lblTotalTerceros = New System.Windows.Forms.Label()
        Me.lblb4T = New System.Windows.Forms.Label()
        Me.lbli3T = New System.Windows.Forms.Label()
        Me.lbli1T = New System.Windows.Forms.Label()
        Me.lbli2T = New System.Windows.Forms.Label()
        Me.lblexT = New System.Windows.Forms.Label()
        Me.lblb3T = New System.Windows.Forms.Label()
        Me.lblb2T = New System.Windows.Forms.Label()
        Me.lblB1T = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblidterceros = New System.Windows.Forms.Label()
        Me.lblFacturacaTercerosPro = New System.Windows.Forms.Label()
        Me.lblagente = New System.Windows.Forms.Label()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.lblcaligtf = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.LblDaysCredit = New System.Windows.Forms.Label()
        Me.lblafav1 = New System.Windows.Forms.Label()
        Me.lblafav2 = New System.Windows.Forms.Label()
        Me.lblafav3 = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.lbllimite = New System.Windows.Forms.Label()
        Me.lblpayprev = New System.Windows.Forms.Label()
        Me.LblFinal = New System.Windows.Forms.Label()
        Me.Lblespecial = New System.Windows.Forms.Label()
        Me.lblinternacional = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblPagado = New System.Windows.Forms.Label()
        Me.lblSaldoDispo = New System.Windows.Forms.Label()
        Me.LblIdMembresia = New System.Windows.Forms.Label()
        Me.lblgroupDone = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.lbltr = New System.Windows.Forms.Label()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.lblmonedaNTE = New System.Windows.Forms.Label()
        Me.LblPredefinirPagos = New System.Windows.Forms.Label()
        Me.LblLineaSaldoaFavor = New System.Windows.Forms.Label()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.tbltitle.SuspendLayout()
        Me.Tbltop.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PnlIGTF.SuspendLayout()
        Me.PnlTerceros.SuspendLayout()
        Me.Plock.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piVuelto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pipropinas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.FacturarPorToolStripMenuItem, Me.OpcionesDeBusquedaDeClienteToolStripMenuItem, Me.FacturaciónATercerosImplementarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(1200, 24)
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.ToolStripSeparator2, Me.SeleccionarClienteToolStripMenuItem, Me.VistaPreviaDeFacturaToolStripMenuItem, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(200, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.FacturarToolStripMenuItem.Text = "&Facturar"
        '
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        Me.FacturadoManualmenteToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado &Manualmente"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(260, 6)
        '
        'SeleccionarClienteToolStripMenuItem
        '
        Me.SeleccionarClienteToolStripMenuItem.Name = "SeleccionarClienteToolStripMenuItem"
        Me.SeleccionarClienteToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SeleccionarClienteToolStripMenuItem.Text = "&Seleccionar Cliente"
        '
        'VistaPreviaDeFacturaToolStripMenuItem
        '
        Me.VistaPreviaDeFacturaToolStripMenuItem.Name = "VistaPreviaDeFacturaToolStripMenuItem"
        Me.VistaPreviaDeFacturaToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.VistaPreviaDeFacturaToolStripMenuItem.Text = "&Vista Previa de Factura"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(260, 6)
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "&Regresar a Ventas"
        '
        'FacturarPorToolStripMenuItem
        '
        Me.FacturarPorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetodoPrincipalToolStripMenuItem, Me.MetodoSecundarioToolStripMenuItem})
        Me.FacturarPorToolStripMenuItem.Name = "FacturarPorToolStripMenuItem"
        Me.FacturarPorToolStripMenuItem.Size = New System.Drawing.Size(200, 20)
        Me.FacturarPorToolStripMenuItem.Text = "Facturar &por"
        '
        'MetodoPrincipalToolStripMenuItem
        '
        Me.MetodoPrincipalToolStripMenuItem.Name = "MetodoPrincipalToolStripMenuItem"
        Me.MetodoPrincipalToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MetodoPrincipalToolStripMenuItem.Text = "Método Principal"
        '
        'MetodoSecundarioToolStripMenuItem
        '
        Me.MetodoSecundarioToolStripMenuItem.Name = "MetodoSecundarioToolStripMenuItem"
        Me.MetodoSecundarioToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MetodoSecundarioToolStripMenuItem.Text = "Método Secundario"
        '
        'OpcionesDeBusquedaDeClienteToolStripMenuItem
        '
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorRIFToolStripMenuItem, Me.PorMembresíaToolStripMenuItem})
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Name = "OpcionesDeBusquedaDeClienteToolStripMenuItem"
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Size = New System.Drawing.Size(200, 20)
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Text = "&Opciones de Búsqueda de Cliente"
        '
        'PorRIFToolStripMenuItem
        '
        Me.PorRIFToolStripMenuItem.Name = "PorRIFToolStripMenuItem"
        Me.PorRIFToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PorRIFToolStripMenuItem.Text = "Por RIF"
        '
        'PorMembresíaToolStripMenuItem
        '
        Me.PorMembresíaToolStripMenuItem.Name = "PorMembresíaToolStripMenuItem"
        Me.PorMembresíaToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PorMembresíaToolStripMenuItem.Text = "Por Membresía"
        '
        'FacturaciónATercerosImplementarToolStripMenuItem
        '
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Name = "FacturaciónATercerosImplementarToolStripMenuItem"
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Size = New System.Drawing.Size(200, 20)
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Text = "Facturación a &Terceros (Implementar)"
        '
        'tbltitle
        '
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tbltitle.Controls.Add(Me.lblavisa, 0, 0)
        Me.tbltitle.Controls.Add(Me.LblPedidoE, 1, 0)
        Me.tbltitle.Controls.Add(Me.lblpgo, 2, 0)
        Me.tbltitle.Controls.Add(Me.lbltipodevenTa, 3, 0)
        Me.tbltitle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbltitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbltitle.Location = New System.Drawing.Point(0, 24)
        Me.tbltitle.Size = New System.Drawing.Size(1200, 34)
        Me.tbltitle.ColumnCount = 4
        Me.tbltitle.RowCount = 1
        Me.tbltitle.Name = "tbltitle"
        Me.tbltitle.TabIndex = 16
        '
        'lblavisa
        '
        Me.lblavisa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblavisa.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblavisa.ForeColor = System.Drawing.Color.White
        Me.lblavisa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblavisa.Text = ""
        Me.lblavisa.Size = New System.Drawing.Size(290, 34)
        Me.lblavisa.Name = "lblavisa"
        Me.lblavisa.TabIndex = 17
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPedidoE.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedidoE.ForeColor = System.Drawing.Color.White
        Me.LblPedidoE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblPedidoE.Text = ""
        Me.LblPedidoE.Size = New System.Drawing.Size(290, 34)
        Me.LblPedidoE.Name = "LblPedidoE"
        Me.LblPedidoE.TabIndex = 18
        '
        'lblpgo
        '
        Me.lblpgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpgo.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpgo.Text = ""
        Me.lblpgo.Size = New System.Drawing.Size(290, 34)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.TabIndex = 19
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipodevenTa.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipodevenTa.ForeColor = System.Drawing.Color.White
        Me.lbltipodevenTa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbltipodevenTa.Text = "CONTADO"
        Me.lbltipodevenTa.Size = New System.Drawing.Size(290, 34)
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        Me.lbltipodevenTa.TabIndex = 20
        '
        'Tbltop
        '
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.Tbltop.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.Tbltop.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.Tbltop.Controls.Add(Me.TableLayoutPanel3, 2, 0)
        Me.Tbltop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbltop.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tbltop.Location = New System.Drawing.Point(0, 58)
        Me.Tbltop.Size = New System.Drawing.Size(1200, 84)
        Me.Tbltop.ColumnCount = 3
        Me.Tbltop.RowCount = 1
        Me.Tbltop.Name = "Tbltop"
        Me.Tbltop.TabIndex = 21
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalE, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalEDIV, 0, 2)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(390, 78)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Text = "Total a Pagar"
        Me.Label7.Size = New System.Drawing.Size(380, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 23
        '
        'LblfinalE
        '
        Me.LblfinalE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblfinalE.ForeColor = System.Drawing.Color.White
        Me.LblfinalE.Font = New System.Drawing.Font("Segoe UI", 18!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblfinalE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblfinalE.Text = "0"
        Me.LblfinalE.Size = New System.Drawing.Size(380, 36)
        Me.LblfinalE.Name = "LblfinalE"
        Me.LblfinalE.TabIndex = 24
        '
        'LblfinalEDIV
        '
        Me.LblfinalEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblfinalEDIV.ForeColor = System.Drawing.Color.White
        Me.LblfinalEDIV.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblfinalEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblfinalEDIV.Text = ""
        Me.LblfinalEDIV.Size = New System.Drawing.Size(380, 20)
        Me.LblfinalEDIV.Name = "LblfinalEDIV"
        Me.LblfinalEDIV.TabIndex = 25
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoE, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoEDIV, 0, 2)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(390, 78)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.TabIndex = 26
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label21.Text = "Total Pagado"
        Me.Label21.Size = New System.Drawing.Size(380, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 27
        '
        'LblPagadoE
        '
        Me.LblPagadoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoE.ForeColor = System.Drawing.Color.White
        Me.LblPagadoE.Font = New System.Drawing.Font("Segoe UI", 18!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblPagadoE.Text = "0"
        Me.LblPagadoE.Size = New System.Drawing.Size(380, 36)
        Me.LblPagadoE.Name = "LblPagadoE"
        Me.LblPagadoE.TabIndex = 28
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoEDIV.ForeColor = System.Drawing.Color.White
        Me.LblPagadoEDIV.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblPagadoEDIV.Text = ""
        Me.LblPagadoEDIV.Size = New System.Drawing.Size(380, 20)
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        Me.LblPagadoEDIV.TabIndex = 29
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LblFaltaE, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LblFaltaEDIV, 0, 2)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(390, 78)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Text = "Falta"
        Me.Label4.Size = New System.Drawing.Size(380, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 31
        '
        'LblFaltaE
        '
        Me.LblFaltaE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaE.ForeColor = System.Drawing.Color.White
        Me.LblFaltaE.Font = New System.Drawing.Font("Segoe UI", 18!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblFaltaE.Text = "0"
        Me.LblFaltaE.Size = New System.Drawing.Size(380, 36)
        Me.LblFaltaE.Name = "LblFaltaE"
        Me.LblFaltaE.TabIndex = 32
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaEDIV.ForeColor = System.Drawing.Color.White
        Me.LblFaltaEDIV.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblFaltaEDIV.Text = ""
        Me.LblFaltaEDIV.Size = New System.Drawing.Size(380, 20)
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        Me.LblFaltaEDIV.TabIndex = 33
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button7)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.Btndeletepay)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.BtnAbonoAjuste)
        Me.Panel6.Controls.Add(Me.pipropinas)
        Me.Panel6.Controls.Add(Me.BtnAfavorCliente)
        Me.Panel6.Controls.Add(Me.TlAgruparfct)
        Me.Panel6.Controls.Add(Me.Button8)
        Me.Panel6.Controls.Add(Me.LblDctoEDIV)
        Me.Panel6.Controls.Add(Me.LblCambioEDIV)
        Me.Panel6.Controls.Add(Me.Button6)
        Me.Panel6.Controls.Add(Me.BtnFacturar)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(990, 142)
        Me.Panel6.Size = New System.Drawing.Size(210, 598)
        Me.Panel6.AutoScroll = True
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 34
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(5, 5)
        Me.Button7.Size = New System.Drawing.Size(198, 45)
        Me.Button7.Text = "Agregar Pago"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 35
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(5, 55)
        Me.Button4.Size = New System.Drawing.Size(198, 40)
        Me.Button4.Text = "Venta a Crédito"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 36
        '
        'Btndeletepay
        '
        Me.Btndeletepay.Location = New System.Drawing.Point(5, 100)
        Me.Btndeletepay.Size = New System.Drawing.Size(198, 40)
        Me.Btndeletepay.Text = "Eliminar Pago"
        Me.Btndeletepay.UseVisualStyleBackColor = True
        Me.Btndeletepay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btndeletepay.Enabled = False
        Me.Btndeletepay.Name = "Btndeletepay"
        Me.Btndeletepay.TabIndex = 37
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnDescuento)
        Me.Panel3.Controls.Add(Me.pidcto)
        Me.Panel3.Location = New System.Drawing.Point(5, 145)
        Me.Panel3.Size = New System.Drawing.Size(198, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 38
        '
        'BtnDescuento
        '
        Me.BtnDescuento.Location = New System.Drawing.Point(0, 0)
        Me.BtnDescuento.Size = New System.Drawing.Size(155, 40)
        Me.BtnDescuento.Text = "Descuento"
        Me.BtnDescuento.UseVisualStyleBackColor = True
        Me.BtnDescuento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDescuento.Name = "BtnDescuento"
        Me.BtnDescuento.TabIndex = 39
        '
        'pidcto
        '
        Me.pidcto.Location = New System.Drawing.Point(160, 3)
        Me.pidcto.Size = New System.Drawing.Size(34, 34)
        Me.pidcto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pidcto.TabStop = False
        Me.pidcto.Name = "pidcto"
        Me.pidcto.TabIndex = 40
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.BtnVuelto)
        Me.Panel7.Controls.Add(Me.piVuelto)
        Me.Panel7.Location = New System.Drawing.Point(5, 192)
        Me.Panel7.Size = New System.Drawing.Size(198, 42)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 41
        '
        'BtnVuelto
        '
        Me.BtnVuelto.Location = New System.Drawing.Point(0, 0)
        Me.BtnVuelto.Size = New System.Drawing.Size(155, 40)
        Me.BtnVuelto.Text = "Vuelto / Cambio"
        Me.BtnVuelto.UseVisualStyleBackColor = True
        Me.BtnVuelto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVuelto.Enabled = False
        Me.BtnVuelto.Name = "BtnVuelto"
        Me.BtnVuelto.TabIndex = 42
        '
        'piVuelto
        '
        Me.piVuelto.Location = New System.Drawing.Point(160, 3)
        Me.piVuelto.Size = New System.Drawing.Size(34, 34)
        Me.piVuelto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piVuelto.TabStop = False
        Me.piVuelto.Name = "piVuelto"
        Me.piVuelto.TabIndex = 43
        '
        'BtnAbonoAjuste
        '
        Me.BtnAbonoAjuste.Location = New System.Drawing.Point(5, 239)
        Me.BtnAbonoAjuste.Size = New System.Drawing.Size(155, 40)
        Me.BtnAbonoAjuste.Text = "Abono Ajuste"
        Me.BtnAbonoAjuste.UseVisualStyleBackColor = True
        Me.BtnAbonoAjuste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAbonoAjuste.Enabled = False
        Me.BtnAbonoAjuste.Name = "BtnAbonoAjuste"
        Me.BtnAbonoAjuste.TabIndex = 44
        '
        'pipropinas
        '
        Me.pipropinas.Location = New System.Drawing.Point(165, 242)
        Me.pipropinas.Size = New System.Drawing.Size(34, 34)
        Me.pipropinas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pipropinas.TabStop = False
        Me.pipropinas.Name = "pipropinas"
        Me.pipropinas.TabIndex = 45
        '
        'BtnAfavorCliente
        '
        Me.BtnAfavorCliente.Location = New System.Drawing.Point(5, 284)
        Me.BtnAfavorCliente.Size = New System.Drawing.Size(198, 40)
        Me.BtnAfavorCliente.Text = "Saldo a Favor Cliente"
        Me.BtnAfavorCliente.UseVisualStyleBackColor = True
        Me.BtnAfavorCliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAfavorCliente.Enabled = False
        Me.BtnAfavorCliente.Name = "BtnAfavorCliente"
        Me.BtnAfavorCliente.TabIndex = 46
        '
        'TlAgruparfct
        '
        Me.TlAgruparfct.Location = New System.Drawing.Point(5, 329)
        Me.TlAgruparfct.Size = New System.Drawing.Size(198, 40)
        Me.TlAgruparfct.Text = "Agrupar Factura"
        Me.TlAgruparfct.UseVisualStyleBackColor = True
        Me.TlAgruparfct.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TlAgruparfct.Enabled = False
        Me.TlAgruparfct.Name = "TlAgruparfct"
        Me.TlAgruparfct.TabIndex = 47
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(5, 374)
        Me.Button8.Size = New System.Drawing.Size(198, 34)
        Me.Button8.Text = "Teclado"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 48
        '
        'LblDctoEDIV
        '
        Me.LblDctoEDIV.Location = New System.Drawing.Point(5, 413)
        Me.LblDctoEDIV.Size = New System.Drawing.Size(198, 20)
        Me.LblDctoEDIV.Text = ""
        Me.LblDctoEDIV.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblDctoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDctoEDIV.Name = "LblDctoEDIV"
        Me.LblDctoEDIV.TabIndex = 49
        '
        'LblCambioEDIV
        '
        Me.LblCambioEDIV.Location = New System.Drawing.Point(5, 435)
        Me.LblCambioEDIV.Size = New System.Drawing.Size(198, 20)
        Me.LblCambioEDIV.Text = ""
        Me.LblCambioEDIV.ForeColor = System.Drawing.Color.Blue
        Me.LblCambioEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCambioEDIV.Name = "LblCambioEDIV"
        Me.LblCambioEDIV.TabIndex = 50
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(5, 460)
        Me.Button6.Size = New System.Drawing.Size(198, 40)
        Me.Button6.Text = "Regresar"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 51
        '
        'BtnFacturar
        '
        Me.BtnFacturar.Location = New System.Drawing.Point(5, 508)
        Me.BtnFacturar.Size = New System.Drawing.Size(198, 70)
        Me.BtnFacturar.Text = "FACTURAR"
        Me.BtnFacturar.UseVisualStyleBackColor = True
        Me.BtnFacturar.Font = New System.Drawing.Font("Segoe UI", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFacturar.Name = "BtnFacturar"
        Me.BtnFacturar.TabIndex = 52
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 142)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(990, 598)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 53
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbfacturaA, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblPordonde, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtSearch, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button5, 4, 0)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(984, 30)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Text = "Facturar a:"
        Me.Label3.Size = New System.Drawing.Size(74, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 55
        '
        'cmbfacturaA
        '
        Me.cmbfacturaA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbfacturaA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfacturaA.FormattingEnabled = True
        Me.cmbfacturaA.Size = New System.Drawing.Size(144, 23)
        Me.cmbfacturaA.Name = "cmbfacturaA"
        Me.cmbfacturaA.TabIndex = 56
        '
        'LblPordonde
        '
        Me.LblPordonde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPordonde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPordonde.Text = ""
        Me.LblPordonde.Size = New System.Drawing.Size(104, 30)
        Me.LblPordonde.Name = "LblPordonde"
        Me.LblPordonde.TabIndex = 57
        '
        'TxtSearch
        '
        Me.TxtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSearch.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSearch.Size = New System.Drawing.Size(400, 27)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.TabIndex = 58
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(0, 0)
        Me.Button5.Size = New System.Drawing.Size(124, 28)
        Me.Button5.Text = "Buscar Cliente"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 59
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblNcliente, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtRif, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblStatusCliente, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtDirv, 1, 1)
        Me.TableLayoutPanel4.SetColumnSpan(Me.TxtDirv, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtTelV, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblEmail, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.LBLNAME, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblgrado, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblseccion, 3, 2)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(984, 90)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Text = "Cliente:"
        Me.Label1.Size = New System.Drawing.Size(74, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 61
        '
        'LblNcliente
        '
        Me.LblNcliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNcliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNcliente.Size = New System.Drawing.Size(400, 25)
        Me.LblNcliente.Name = "LblNcliente"
        Me.LblNcliente.TabIndex = 62
        '
        'TxtRif
        '
        Me.TxtRif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRif.Size = New System.Drawing.Size(200, 25)
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.TabIndex = 63
        '
        'lblStatusCliente
        '
        Me.lblStatusCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatusCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatusCliente.Text = ""
        Me.lblStatusCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatusCliente.Size = New System.Drawing.Size(200, 30)
        Me.lblStatusCliente.Name = "lblStatusCliente"
        Me.lblStatusCliente.TabIndex = 64
        '
        'TxtDirv
        '
        Me.TxtDirv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDirv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtDirv.Text = ""
        Me.TxtDirv.Size = New System.Drawing.Size(400, 30)
        Me.TxtDirv.Name = "TxtDirv"
        Me.TxtDirv.TabIndex = 65
        '
        'TxtTelV
        '
        Me.TxtTelV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTelV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtTelV.Text = ""
        Me.TxtTelV.Size = New System.Drawing.Size(200, 30)
        Me.TxtTelV.Name = "TxtTelV"
        Me.TxtTelV.TabIndex = 66
        '
        'LblEmail
        '
        Me.LblEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEmail.Text = ""
        Me.LblEmail.Size = New System.Drawing.Size(74, 30)
        Me.LblEmail.Visible = False
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.TabIndex = 67
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Text = "Alumno:"
        Me.Label5.Size = New System.Drawing.Size(74, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 68
        '
        'LBLNAME
        '
        Me.LBLNAME.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLNAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBLNAME.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLNAME.Text = ""
        Me.LBLNAME.Size = New System.Drawing.Size(400, 30)
        Me.LBLNAME.Name = "LBLNAME"
        Me.LBLNAME.TabIndex = 69
        '
        'lblgrado
        '
        Me.lblgrado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblgrado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblgrado.Text = ""
        Me.lblgrado.Size = New System.Drawing.Size(200, 30)
        Me.lblgrado.Name = "lblgrado"
        Me.lblgrado.TabIndex = 70
        '
        'lblseccion
        '
        Me.lblseccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblseccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblseccion.Text = ""
        Me.lblseccion.Size = New System.Drawing.Size(200, 30)
        Me.lblseccion.Name = "lblseccion"
        Me.lblseccion.TabIndex = 71
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 240)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 72
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 212)
        Me.TabPage1.Text = "Conceptos a Facturar"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 73
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(976, 212)
        Me.TabPage2.Text = "Totales y Control"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 74
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(970, 206)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.TabIndex = 75
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlAddOtros, Me.ToolStripSeparator3, Me.btnremove, Me.ToolStripSeparator4, Me.lblInformar, Me.ToolStripSeparator5, Me.lblTotalOtr, Me.ToolStripSeparator6})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Size = New System.Drawing.Size(970, 28)
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 76
        '
        'TlAddOtros
        '
        Me.TlAddOtros.Name = "TlAddOtros"
        Me.TlAddOtros.Size = New System.Drawing.Size(120, 25)
        Me.TlAddOtros.Text = "Agregar Concepto"
        Me.TlAddOtros.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'btnremove
        '
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(120, 25)
        Me.btnremove.Text = "Quitar Concepto"
        Me.btnremove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnremove.Enabled = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'lblInformar
        '
        Me.lblInformar.Name = "lblInformar"
        Me.lblInformar.Size = New System.Drawing.Size(120, 25)
        Me.lblInformar.Text = "Total Otros Conceptos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 28)
        '
        'lblTotalOtr
        '
        Me.lblTotalOtr.Name = "lblTotalOtr"
        Me.lblTotalOtr.Size = New System.Drawing.Size(120, 25)
        Me.lblTotalOtr.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 28)
        '
        'Db1
        '
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.RowHeadersVisible = False
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.BackgroundColor = System.Drawing.Color.White
        Me.Db1.Size = New System.Drawing.Size(964, 172)
        Me.Db1.Name = "Db1"
        Me.Db1.TabIndex = 85
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label29, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblSubTotal, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label30, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lbliva, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label39, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldesc1, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label15, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblprd, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblrecar, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label16, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblrper, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label31, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbcontrol, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.LblSaldoExplica, 0, 4)
        Me.TableLayoutPanel7.SetColumnSpan(Me.LblSaldoExplica, 4)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(970, 206)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.TabIndex = 86
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Text = "Sub Total:"
        Me.Label29.Size = New System.Drawing.Size(120, 36)
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 87
        '
        'lblSubTotal
        '
        Me.lblSubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSubTotal.Text = "0"
        Me.lblSubTotal.Size = New System.Drawing.Size(120, 36)
        Me.lblSubTotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.TabIndex = 88
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Text = "I.V.A.:"
        Me.Label30.Size = New System.Drawing.Size(120, 36)
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 89
        '
        'lbliva
        '
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbliva.Text = ""
        Me.lbliva.Size = New System.Drawing.Size(120, 36)
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.Name = "lbliva"
        Me.lbliva.TabIndex = 90
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.Text = "Descuento:"
        Me.Label39.Size = New System.Drawing.Size(120, 36)
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 91
        '
        'lbldesc1
        '
        Me.lbldesc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.Size = New System.Drawing.Size(120, 36)
        Me.lbldesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.TabIndex = 92
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Text = "% Descuento:"
        Me.Label15.Size = New System.Drawing.Size(120, 36)
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 93
        '
        'lblprd
        '
        Me.lblprd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblprd.Text = "0"
        Me.lblprd.Size = New System.Drawing.Size(120, 36)
        Me.lblprd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprd.Name = "lblprd"
        Me.lblprd.TabIndex = 94
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = "Recargo:"
        Me.Label2.Size = New System.Drawing.Size(120, 36)
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 95
        '
        'lblrecar
        '
        Me.lblrecar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrecar.Text = "0"
        Me.lblrecar.Size = New System.Drawing.Size(120, 36)
        Me.lblrecar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecar.Name = "lblrecar"
        Me.lblrecar.TabIndex = 96
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Text = "% Recargo:"
        Me.Label16.Size = New System.Drawing.Size(120, 36)
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 97
        '
        'lblrper
        '
        Me.lblrper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrper.Text = "0"
        Me.lblrper.Size = New System.Drawing.Size(120, 36)
        Me.lblrper.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrper.Name = "lblrper"
        Me.lblrper.TabIndex = 98
        '
        'Label31
        '
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Text = "Nro. de Control:"
        Me.Label31.Size = New System.Drawing.Size(120, 36)
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 99
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcontrol.FormattingEnabled = True
        Me.cmbcontrol.Size = New System.Drawing.Size(300, 23)
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.TabIndex = 100
        '
        'LblSaldoExplica
        '
        Me.LblSaldoExplica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSaldoExplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSaldoExplica.Text = ""
        Me.LblSaldoExplica.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblSaldoExplica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSaldoExplica.Size = New System.Drawing.Size(400, 36)
        Me.LblSaldoExplica.Name = "LblSaldoExplica"
        Me.LblSaldoExplica.TabIndex = 101
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PnlIGTF, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DbPagos, 0, 1)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 200)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 102
        '
        'PnlIGTF
        '
        Me.PnlIGTF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblIgtfMUestra, Me.ToolStripButton6, Me.piIgtf, Me.lbltotigtf})
        Me.PnlIGTF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlIGTF.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PnlIGTF.Size = New System.Drawing.Size(984, 28)
        Me.PnlIGTF.Text = "IGTF"
        Me.PnlIGTF.Name = "PnlIGTF"
        Me.PnlIGTF.TabIndex = 103
        '
        'LblIgtfMUestra
        '
        Me.LblIgtfMUestra.Name = "LblIgtfMUestra"
        Me.LblIgtfMUestra.Size = New System.Drawing.Size(40, 25)
        Me.LblIgtfMUestra.Text = "Auto"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IGTFSobreElMontoTotalToolStripMenuItem, Me.SobrePagoDeterminadoToolStripMenuItem})
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripButton6.Text = "IGTF"
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'IGTFSobreElMontoTotalToolStripMenuItem
        '
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Name = "IGTFSobreElMontoTotalToolStripMenuItem"
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Text = "IGTF sobre el Monto Total"
        '
        'SobrePagoDeterminadoToolStripMenuItem
        '
        Me.SobrePagoDeterminadoToolStripMenuItem.Name = "SobrePagoDeterminadoToolStripMenuItem"
        Me.SobrePagoDeterminadoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SobrePagoDeterminadoToolStripMenuItem.Text = "Sobre Pago Determinado"
        '
        'piIgtf
        '
        Me.piIgtf.Name = "piIgtf"
        Me.piIgtf.Size = New System.Drawing.Size(23, 25)
        Me.piIgtf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        '
        'lbltotigtf
        '
        Me.lbltotigtf.Name = "lbltotigtf"
        Me.lbltotigtf.Size = New System.Drawing.Size(60, 25)
        Me.lbltotigtf.Text = "0"
        '
        'DbPagos
        '
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.RowHeadersVisible = False
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.BackgroundColor = System.Drawing.Color.White
        Me.DbPagos.Size = New System.Drawing.Size(978, 166)
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.TabIndex = 110
        '
        'PnlTerceros
        '
        Me.PnlTerceros.Controls.Add(Me.Label10)
        Me.PnlTerceros.Controls.Add(Me.Label6)
        Me.PnlTerceros.Controls.Add(Me.LblNombreTerceros)
        Me.PnlTerceros.Controls.Add(Me.Label8)
        Me.PnlTerceros.Controls.Add(Me.LblRifTerceros)
        Me.PnlTerceros.Controls.Add(Me.btncloseFctThirds)
        Me.PnlTerceros.Location = New System.Drawing.Point(320, 260)
        Me.PnlTerceros.Size = New System.Drawing.Size(420, 112)
        Me.PnlTerceros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTerceros.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTerceros.Visible = False
        Me.PnlTerceros.Name = "PnlTerceros"
        Me.PnlTerceros.TabIndex = 111
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Size = New System.Drawing.Size(418, 22)
        Me.Label10.Text = "Facturación a Terceros"
        Me.Label10.BackColor = System.Drawing.Color.Khaki
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 112
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 30)
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        Me.Label6.Text = "Nombre:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 113
        '
        'LblNombreTerceros
        '
        Me.LblNombreTerceros.Location = New System.Drawing.Point(80, 30)
        Me.LblNombreTerceros.Size = New System.Drawing.Size(330, 20)
        Me.LblNombreTerceros.Text = ""
        Me.LblNombreTerceros.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNombreTerceros.Name = "LblNombreTerceros"
        Me.LblNombreTerceros.TabIndex = 114
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 55)
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.Text = "RIF:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 115
        '
        'LblRifTerceros
        '
        Me.LblRifTerceros.Location = New System.Drawing.Point(80, 55)
        Me.LblRifTerceros.Size = New System.Drawing.Size(200, 20)
        Me.LblRifTerceros.Text = ""
        Me.LblRifTerceros.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifTerceros.Name = "LblRifTerceros"
        Me.LblRifTerceros.TabIndex = 116
        '
        'btncloseFctThirds
        '
        Me.btncloseFctThirds.Location = New System.Drawing.Point(300, 76)
        Me.btncloseFctThirds.Size = New System.Drawing.Size(110, 30)
        Me.btncloseFctThirds.Text = "Quitar Terceros"
        Me.btncloseFctThirds.UseVisualStyleBackColor = True
        Me.btncloseFctThirds.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncloseFctThirds.Name = "btncloseFctThirds"
        Me.btncloseFctThirds.TabIndex = 117
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Location = New System.Drawing.Point(0, 142)
        Me.Plock.Size = New System.Drawing.Size(300, 100)
        Me.Plock.BackColor = System.Drawing.Color.White
        Me.Plock.Visible = False
        Me.Plock.Name = "Plock"
        Me.Plock.TabIndex = 118
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllinka.Text = ""
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbllinka.Font = New System.Drawing.Font("Segoe UI", 16!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.Size = New System.Drawing.Size(300, 100)
        Me.lbllinka.Name = "lbllinka"
        Me.lbllinka.TabIndex = 119
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblsaldoinscribe)
        Me.Panel2.Controls.Add(Me.lblafavorcliente)
        Me.Panel2.Controls.Add(Me.lblafavoralumno)
        Me.Panel2.Controls.Add(Me.lblaquienfacturo)
        Me.Panel2.Controls.Add(Me.LblIDalumno)
        Me.Panel2.Controls.Add(Me.lblDeudaajuste)
        Me.Panel2.Controls.Add(Me.lblTotalTerceros)
        Me.Panel2.Controls.Add(Me.lblb4T)
        Me.Panel2.Controls.Add(Me.lbli3T)
        Me.Panel2.Controls.Add(Me.lbli1T)
        Me.Panel2.Controls.Add(Me.lbli2T)
        Me.Panel2.Controls.Add(Me.lblexT)
        Me.Panel2.Controls.Add(Me.lblb3T)
        Me.Panel2.Controls.Add(Me.lblb2T)
        Me.Panel2.Controls.Add(Me.lblB1T)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lbli3)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblidterceros)
        Me.Panel2.Controls.Add(Me.lblFacturacaTercerosPro)
        Me.Panel2.Controls.Add(Me.lblagente)
        Me.Panel2.Controls.Add(Me.lblidvende)
        Me.Panel2.Controls.Add(Me.lblsiniva)
        Me.Panel2.Controls.Add(Me.lblcaligtf)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.lblidcl)
        Me.Panel2.Controls.Add(Me.LblDaysCredit)
        Me.Panel2.Controls.Add(Me.lblafav1)
        Me.Panel2.Controls.Add(Me.lblafav2)
        Me.Panel2.Controls.Add(Me.lblafav3)
        Me.Panel2.Controls.Add(Me.lblafavorA)
        Me.Panel2.Controls.Add(Me.lblafavorB)
        Me.Panel2.Controls.Add(Me.lblafavorC)
        Me.Panel2.Controls.Add(Me.lbldeuda1)
        Me.Panel2.Controls.Add(Me.lbllimite)
        Me.Panel2.Controls.Add(Me.lblpayprev)
        Me.Panel2.Controls.Add(Me.LblFinal)
        Me.Panel2.Controls.Add(Me.Lblespecial)
        Me.Panel2.Controls.Add(Me.lblinternacional)
        Me.Panel2.Controls.Add(Me.LblFalta)
        Me.Panel2.Controls.Add(Me.LblPagado)
        Me.Panel2.Controls.Add(Me.lblSaldoDispo)
        Me.Panel2.Controls.Add(Me.LblIdMembresia)
        Me.Panel2.Controls.Add(Me.lblgroupDone)
        Me.Panel2.Controls.Add(Me.lblextradatos)
        Me.Panel2.Controls.Add(Me.lbladjuntar)
        Me.Panel2.Controls.Add(Me.lbltr)
        Me.Panel2.Controls.Add(Me.lblmensaje)
        Me.Panel2.Controls.Add(Me.lblfechae)
        Me.Panel2.Controls.Add(Me.lblfechavence)
        Me.Panel2.Controls.Add(Me.lblultimafecha)
        Me.Panel2.Controls.Add(Me.lblmonedaNTE)
        Me.Panel2.Controls.Add(Me.LblPredefinirPagos)
        Me.Panel2.Controls.Add(Me.LblLineaSaldoaFavor)
        Me.Panel2.Location = New System.Drawing.Point(0, 700)
        Me.Panel2.Size = New System.Drawing.Size(10, 10)
        Me.Panel2.Visible = False
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 120
        '
        'lblsaldoinscribe
        '
        Me.lblsaldoinscribe.Location = New System.Drawing.Point(0, 0)
        Me.lblsaldoinscribe.Size = New System.Drawing.Size(10, 10)
        Me.lblsaldoinscribe.Text = "0"
        Me.lblsaldoinscribe.Name = "lblsaldoinscribe"
        Me.lblsaldoinscribe.TabIndex = 121
        '
        'lblafavorcliente
        '
        Me.lblafavorcliente.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorcliente.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorcliente.Text = "0"
        Me.lblafavorcliente.Name = "lblafavorcliente"
        Me.lblafavorcliente.TabIndex = 122
        '
        'lblafavoralumno
        '
        Me.lblafavoralumno.Location = New System.Drawing.Point(0, 0)
        Me.lblafavoralumno.Size = New System.Drawing.Size(10, 10)
        Me.lblafavoralumno.Text = "0"
        Me.lblafavoralumno.Name = "lblafavoralumno"
        Me.lblafavoralumno.TabIndex = 123
        '
        'lblaquienfacturo
        '
        Me.lblaquienfacturo.Location = New System.Drawing.Point(0, 0)
        Me.lblaquienfacturo.Size = New System.Drawing.Size(10, 10)
        Me.lblaquienfacturo.Text = "0"
        Me.lblaquienfacturo.Name = "lblaquienfacturo"
        Me.lblaquienfacturo.TabIndex = 124
        '
        'LblIDalumno
        '
        Me.LblIDalumno.Location = New System.Drawing.Point(0, 0)
        Me.LblIDalumno.Size = New System.Drawing.Size(10, 10)
        Me.LblIDalumno.Text = "0"
        Me.LblIDalumno.Name = "LblIDalumno"
        Me.LblIDalumno.TabIndex = 125
        '
        'lblDeudaajuste
        '
        Me.lblDeudaajuste.Location = New System.Drawing.Point(0, 0)
        Me.lblDeudaajuste.Size = New System.Drawing.Size(10, 10)
        Me.lblDeudaajuste.Text = "0"
        Me.lblDeudaajuste.Name = "lblDeudaajuste"
        Me.lblDeudaajuste.TabIndex = 126
        '
        'lblTotalTerceros
        '
        Me.lblTotalTerceros.Location = New System.Drawing.Point(0, 0)
        Me.lblTotalTerceros.Size = New System.Drawing.Size(10, 10)
        Me.lblTotalTerceros.Text = "0"
        Me.lblTotalTerceros.Name = "lblTotalTerceros"
        Me.lblTotalTerceros.TabIndex = 127
        '
        'lblb4T
        '
        Me.lblb4T.Location = New System.Drawing.Point(0, 0)
        Me.lblb4T.Size = New System.Drawing.Size(10, 10)
        Me.lblb4T.Text = "0"
        Me.lblb4T.Name = "lblb4T"
        Me.lblb4T.TabIndex = 128
        '
        'lbli3T
        '
        Me.lbli3T.Location = New System.Drawing.Point(0, 0)
        Me.lbli3T.Size = New System.Drawing.Size(10, 10)
        Me.lbli3T.Text = "0"
        Me.lbli3T.Name = "lbli3T"
        Me.lbli3T.TabIndex = 129
        '
        'lbli1T
        '
        Me.lbli1T.Location = New System.Drawing.Point(0, 0)
        Me.lbli1T.Size = New System.Drawing.Size(10, 10)
        Me.lbli1T.Text = "0"
        Me.lbli1T.Name = "lbli1T"
        Me.lbli1T.TabIndex = 130
        '
        'lbli2T
        '
        Me.lbli2T.Location = New System.Drawing.Point(0, 0)
        Me.lbli2T.Size = New System.Drawing.Size(10, 10)
        Me.lbli2T.Text = "0"
        Me.lbli2T.Name = "lbli2T"
        Me.lbli2T.TabIndex = 131
        '
        'lblexT
        '
        Me.lblexT.Location = New System.Drawing.Point(0, 0)
        Me.lblexT.Size = New System.Drawing.Size(10, 10)
        Me.lblexT.Text = "0"
        Me.lblexT.Name = "lblexT"
        Me.lblexT.TabIndex = 132
        '
        'lblb3T
        '
        Me.lblb3T.Location = New System.Drawing.Point(0, 0)
        Me.lblb3T.Size = New System.Drawing.Size(10, 10)
        Me.lblb3T.Text = "0"
        Me.lblb3T.Name = "lblb3T"
        Me.lblb3T.TabIndex = 133
        '
        'lblb2T
        '
        Me.lblb2T.Location = New System.Drawing.Point(0, 0)
        Me.lblb2T.Size = New System.Drawing.Size(10, 10)
        Me.lblb2T.Text = "0"
        Me.lblb2T.Name = "lblb2T"
        Me.lblb2T.TabIndex = 134
        '
        'lblB1T
        '
        Me.lblB1T.Location = New System.Drawing.Point(0, 0)
        Me.lblB1T.Size = New System.Drawing.Size(10, 10)
        Me.lblB1T.Text = "0"
        Me.lblB1T.Name = "lblB1T"
        Me.lblB1T.TabIndex = 135
        '
        'lblb4
        '
        Me.lblb4.Location = New System.Drawing.Point(0, 0)
        Me.lblb4.Size = New System.Drawing.Size(10, 10)
        Me.lblb4.Text = "0"
        Me.lblb4.Name = "lblb4"
        Me.lblb4.TabIndex = 136
        '
        'lbli3
        '
        Me.lbli3.Location = New System.Drawing.Point(0, 0)
        Me.lbli3.Size = New System.Drawing.Size(10, 10)
        Me.lbli3.Text = "0"
        Me.lbli3.Name = "lbli3"
        Me.lbli3.TabIndex = 137
        '
        'lbli1
        '
        Me.lbli1.Location = New System.Drawing.Point(0, 0)
        Me.lbli1.Size = New System.Drawing.Size(10, 10)
        Me.lbli1.Text = "0"
        Me.lbli1.Name = "lbli1"
        Me.lbli1.TabIndex = 138
        '
        'lbli2
        '
        Me.lbli2.Location = New System.Drawing.Point(0, 0)
        Me.lbli2.Size = New System.Drawing.Size(10, 10)
        Me.lbli2.Text = "0"
        Me.lbli2.Name = "lbli2"
        Me.lbli2.TabIndex = 139
        '
        'lblex
        '
        Me.lblex.Location = New System.Drawing.Point(0, 0)
        Me.lblex.Size = New System.Drawing.Size(10, 10)
        Me.lblex.Text = "0"
        Me.lblex.Name = "lblex"
        Me.lblex.TabIndex = 140
        '
        'lblb3
        '
        Me.lblb3.Location = New System.Drawing.Point(0, 0)
        Me.lblb3.Size = New System.Drawing.Size(10, 10)
        Me.lblb3.Text = "0"
        Me.lblb3.Name = "lblb3"
        Me.lblb3.TabIndex = 141
        '
        'lblb2
        '
        Me.lblb2.Location = New System.Drawing.Point(0, 0)
        Me.lblb2.Size = New System.Drawing.Size(10, 10)
        Me.lblb2.Text = "0"
        Me.lblb2.Name = "lblb2"
        Me.lblb2.TabIndex = 142
        '
        'lblb1
        '
        Me.lblb1.Location = New System.Drawing.Point(0, 0)
        Me.lblb1.Size = New System.Drawing.Size(10, 10)
        Me.lblb1.Text = "0"
        Me.lblb1.Name = "lblb1"
        Me.lblb1.TabIndex = 143
        '
        'lblidterceros
        '
        Me.lblidterceros.Location = New System.Drawing.Point(0, 0)
        Me.lblidterceros.Size = New System.Drawing.Size(10, 10)
        Me.lblidterceros.Text = "0"
        Me.lblidterceros.Name = "lblidterceros"
        Me.lblidterceros.TabIndex = 144
        '
        'lblFacturacaTercerosPro
        '
        Me.lblFacturacaTercerosPro.Location = New System.Drawing.Point(0, 0)
        Me.lblFacturacaTercerosPro.Size = New System.Drawing.Size(10, 10)
        Me.lblFacturacaTercerosPro.Text = "0"
        Me.lblFacturacaTercerosPro.Name = "lblFacturacaTercerosPro"
        Me.lblFacturacaTercerosPro.TabIndex = 145
        '
        'lblagente
        '
        Me.lblagente.Location = New System.Drawing.Point(0, 0)
        Me.lblagente.Size = New System.Drawing.Size(10, 10)
        Me.lblagente.Text = "0"
        Me.lblagente.Name = "lblagente"
        Me.lblagente.TabIndex = 146
        '
        'lblidvende
        '
        Me.lblidvende.Location = New System.Drawing.Point(0, 0)
        Me.lblidvende.Size = New System.Drawing.Size(10, 10)
        Me.lblidvende.Text = "0"
        Me.lblidvende.Name = "lblidvende"
        Me.lblidvende.TabIndex = 147
        '
        'lblsiniva
        '
        Me.lblsiniva.Location = New System.Drawing.Point(0, 0)
        Me.lblsiniva.Size = New System.Drawing.Size(10, 10)
        Me.lblsiniva.Text = "0"
        Me.lblsiniva.Name = "lblsiniva"
        Me.lblsiniva.TabIndex = 148
        '
        'lblcaligtf
        '
        Me.lblcaligtf.Location = New System.Drawing.Point(0, 0)
        Me.lblcaligtf.Size = New System.Drawing.Size(10, 10)
        Me.lblcaligtf.Text = "0"
        Me.lblcaligtf.Name = "lblcaligtf"
        Me.lblcaligtf.TabIndex = 149
        '
        'LblContribuyente
        '
        Me.LblContribuyente.Location = New System.Drawing.Point(0, 0)
        Me.LblContribuyente.Size = New System.Drawing.Size(10, 10)
        Me.LblContribuyente.Text = "0"
        Me.LblContribuyente.Name = "LblContribuyente"
        Me.LblContribuyente.TabIndex = 150
        '
        'LblIdentifica
        '
        Me.LblIdentifica.Location = New System.Drawing.Point(0, 0)
        Me.LblIdentifica.Size = New System.Drawing.Size(10, 10)
        Me.LblIdentifica.Text = "0"
        Me.LblIdentifica.Name = "LblIdentifica"
        Me.LblIdentifica.TabIndex = 151
        '
        'LblJuridico
        '
        Me.LblJuridico.Location = New System.Drawing.Point(0, 0)
        Me.LblJuridico.Size = New System.Drawing.Size(10, 10)
        Me.LblJuridico.Text = "0"
        Me.LblJuridico.Name = "LblJuridico"
        Me.LblJuridico.TabIndex = 152
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(0, 0)
        Me.lblidcl.Size = New System.Drawing.Size(10, 10)
        Me.lblidcl.Text = "0"
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.TabIndex = 153
        '
        'LblDaysCredit
        '
        Me.LblDaysCredit.Location = New System.Drawing.Point(0, 0)
        Me.LblDaysCredit.Size = New System.Drawing.Size(10, 10)
        Me.LblDaysCredit.Text = "0"
        Me.LblDaysCredit.Name = "LblDaysCredit"
        Me.LblDaysCredit.TabIndex = 154
        '
        'lblafav1
        '
        Me.lblafav1.Location = New System.Drawing.Point(0, 0)
        Me.lblafav1.Size = New System.Drawing.Size(10, 10)
        Me.lblafav1.Text = "0"
        Me.lblafav1.Name = "lblafav1"
        Me.lblafav1.TabIndex = 155
        '
        'lblafav2
        '
        Me.lblafav2.Location = New System.Drawing.Point(0, 0)
        Me.lblafav2.Size = New System.Drawing.Size(10, 10)
        Me.lblafav2.Text = "0"
        Me.lblafav2.Name = "lblafav2"
        Me.lblafav2.TabIndex = 156
        '
        'lblafav3
        '
        Me.lblafav3.Location = New System.Drawing.Point(0, 0)
        Me.lblafav3.Size = New System.Drawing.Size(10, 10)
        Me.lblafav3.Text = "0"
        Me.lblafav3.Name = "lblafav3"
        Me.lblafav3.TabIndex = 157
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorA.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorA.Text = "0"
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.TabIndex = 158
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorB.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorB.Text = "0"
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.TabIndex = 159
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorC.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorC.Text = "0"
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.TabIndex = 160
        '
        'lbldeuda1
        '
        Me.lbldeuda1.Location = New System.Drawing.Point(0, 0)
        Me.lbldeuda1.Size = New System.Drawing.Size(10, 10)
        Me.lbldeuda1.Text = "0"
        Me.lbldeuda1.Name = "lbldeuda1"
        Me.lbldeuda1.TabIndex = 161
        '
        'lbllimite
        '
        Me.lbllimite.Location = New System.Drawing.Point(0, 0)
        Me.lbllimite.Size = New System.Drawing.Size(10, 10)
        Me.lbllimite.Text = "0"
        Me.lbllimite.Name = "lbllimite"
        Me.lbllimite.TabIndex = 162
        '
        'lblpayprev
        '
        Me.lblpayprev.Location = New System.Drawing.Point(0, 0)
        Me.lblpayprev.Size = New System.Drawing.Size(10, 10)
        Me.lblpayprev.Text = "0"
        Me.lblpayprev.Name = "lblpayprev"
        Me.lblpayprev.TabIndex = 163
        '
        'LblFinal
        '
        Me.LblFinal.Location = New System.Drawing.Point(0, 0)
        Me.LblFinal.Size = New System.Drawing.Size(10, 10)
        Me.LblFinal.Text = "0"
        Me.LblFinal.Name = "LblFinal"
        Me.LblFinal.TabIndex = 164
        '
        'Lblespecial
        '
        Me.Lblespecial.Location = New System.Drawing.Point(0, 0)
        Me.Lblespecial.Size = New System.Drawing.Size(10, 10)
        Me.Lblespecial.Text = "0"
        Me.Lblespecial.Name = "Lblespecial"
        Me.Lblespecial.TabIndex = 165
        '
        'lblinternacional
        '
        Me.lblinternacional.Location = New System.Drawing.Point(0, 0)
        Me.lblinternacional.Size = New System.Drawing.Size(10, 10)
        Me.lblinternacional.Text = "0"
        Me.lblinternacional.Name = "lblinternacional"
        Me.lblinternacional.TabIndex = 166
        '
        'LblFalta
        '
        Me.LblFalta.Location = New System.Drawing.Point(0, 0)
        Me.LblFalta.Size = New System.Drawing.Size(10, 10)
        Me.LblFalta.Text = "0"
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.TabIndex = 167
        '
        'LblPagado
        '
        Me.LblPagado.Location = New System.Drawing.Point(0, 0)
        Me.LblPagado.Size = New System.Drawing.Size(10, 10)
        Me.LblPagado.Text = "0"
        Me.LblPagado.Name = "LblPagado"
        Me.LblPagado.TabIndex = 168
        '
        'lblSaldoDispo
        '
        Me.lblSaldoDispo.Location = New System.Drawing.Point(0, 0)
        Me.lblSaldoDispo.Size = New System.Drawing.Size(10, 10)
        Me.lblSaldoDispo.Text = "0"
        Me.lblSaldoDispo.Name = "lblSaldoDispo"
        Me.lblSaldoDispo.TabIndex = 169
        '
        'LblIdMembresia
        '
        Me.LblIdMembresia.Location = New System.Drawing.Point(0, 0)
        Me.LblIdMembresia.Size = New System.Drawing.Size(10, 10)
        Me.LblIdMembresia.Text = "0"
        Me.LblIdMembresia.Name = "LblIdMembresia"
        Me.LblIdMembresia.TabIndex = 170
        '
        'lblgroupDone
        '
        Me.lblgroupDone.Location = New System.Drawing.Point(0, 0)
        Me.lblgroupDone.Size = New System.Drawing.Size(10, 10)
        Me.lblgroupDone.Text = ""
        Me.lblgroupDone.Name = "lblgroupDone"
        Me.lblgroupDone.TabIndex = 171
        '
        'lblextradatos
        '
        Me.lblextradatos.Location = New System.Drawing.Point(0, 0)
        Me.lblextradatos.Size = New System.Drawing.Size(10, 10)
        Me.lblextradatos.Text = ""
        Me.lblextradatos.Name = "lblextradatos"
        Me.lblextradatos.TabIndex = 172
        '
        'lbladjuntar
        '
        Me.lbladjuntar.Location = New System.Drawing.Point(0, 0)
        Me.lbladjuntar.Size = New System.Drawing.Size(10, 10)
        Me.lbladjuntar.Text = ""
        Me.lbladjuntar.Name = "lbladjuntar"
        Me.lbladjuntar.TabIndex = 173
        '
        'lbltr
        '
        Me.lbltr.Location = New System.Drawing.Point(0, 0)
        Me.lbltr.Size = New System.Drawing.Size(10, 10)
        Me.lbltr.Text = ""
        Me.lbltr.Name = "lbltr"
        Me.lbltr.TabIndex = 174
        '
        'lblmensaje
        '
        Me.lblmensaje.Location = New System.Drawing.Point(0, 0)
        Me.lblmensaje.Size = New System.Drawing.Size(10, 10)
        Me.lblmensaje.Text = ""
        Me.lblmensaje.Name = "lblmensaje"
        Me.lblmensaje.TabIndex = 175
        '
        'lblfechae
        '
        Me.lblfechae.Location = New System.Drawing.Point(0, 0)
        Me.lblfechae.Size = New System.Drawing.Size(10, 10)
        Me.lblfechae.Text = ""
        Me.lblfechae.Name = "lblfechae"
        Me.lblfechae.TabIndex = 176
        '
        'lblfechavence
        '
        Me.lblfechavence.Location = New System.Drawing.Point(0, 0)
        Me.lblfechavence.Size = New System.Drawing.Size(10, 10)
        Me.lblfechavence.Text = ""
        Me.lblfechavence.Name = "lblfechavence"
        Me.lblfechavence.TabIndex = 177
        '
        'lblultimafecha
        '
        Me.lblultimafecha.Location = New System.Drawing.Point(0, 0)
        Me.lblultimafecha.Size = New System.Drawing.Size(10, 10)
        Me.lblultimafecha.Text = ""
        Me.lblultimafecha.Name = "lblultimafecha"
        Me.lblultimafecha.TabIndex = 178
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Location = New System.Drawing.Point(0, 0)
        Me.lblmonedaNTE.Size = New System.Drawing.Size(10, 10)
        Me.lblmonedaNTE.Text = ""
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        Me.lblmonedaNTE.TabIndex = 179
        '
        'LblPredefinirPagos
        '
        Me.LblPredefinirPagos.Location = New System.Drawing.Point(0, 0)
        Me.LblPredefinirPagos.Size = New System.Drawing.Size(10, 10)
        Me.LblPredefinirPagos.Text = ""
        Me.LblPredefinirPagos.Name = "LblPredefinirPagos"
        Me.LblPredefinirPagos.TabIndex = 180
        '
        'LblLineaSaldoaFavor
        '
        Me.LblLineaSaldoaFavor.Location = New System.Drawing.Point(0, 0)
        Me.LblLineaSaldoaFavor.Size = New System.Drawing.Size(10, 10)
        Me.LblLineaSaldoaFavor.Text = ""
        Me.LblLineaSaldoaFavor.Name = "LblLineaSaldoaFavor"
        Me.LblLineaSaldoaFavor.TabIndex = 181
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        '
        'Pago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 740)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.PnlTerceros)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Tbltop)
        Me.Controls.Add(Me.tbltitle)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1000, 640)
        Me.Name = "Pago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pagos y Facturación"
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piVuelto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pipropinas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Plock.ResumeLayout(False)
        Me.PnlTerceros.ResumeLayout(False)
        Me.PnlIGTF.ResumeLayout(False)
        Me.PnlIGTF.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Tbltop.ResumeLayout(False)
        Me.tbltitle.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuinfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CajaChicaValoresAcumuladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuventas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuperiodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuctrlcurso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnufctotros = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirUnaFacturaAgrupadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudevolverventa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscaalumnos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscaclientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarepresentantes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscaotros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuctas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuclientesctas = New System.Windows.Forms.ToolStripMenuItem()
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuproveectas = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorPagarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuavanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnualumnos = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepresentantesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprofsores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuclientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprovee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagoAProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnugrados = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumensycostos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumatricula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuseccionesyaulas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucursos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnufichacursos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuotrosmain = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioDeOtrosConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucomprasTodas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnugastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuordencompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquiposYMobiliarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuequiposymov = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInsumos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCososFijos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnufiscal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline = New System.Windows.Forms.ToolStripSeparator()
        Me.RetenMnuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetIvaEmite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetIvaRecibe = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesISLRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetISLREmite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetISLRRecibe = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesMunicipalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmisiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpleadosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelecciónDeInstitucionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline4 = New System.Windows.Forms.ToolStripSeparator()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuparametros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuutilidades = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuditoriaSeniatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusavedcopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatosDelServidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteFinancieroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudetalles = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceAdministrativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRepEgresos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumisce = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucalculadora = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheqdep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusendcorreo = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarSMSMasivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuotrasintegrad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvpos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraDeHerramientasEstandarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotificacionesYAlertasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuayuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuscarHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuauxilio = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoNuevoDelProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuactivarSofware = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrtime = New System.Windows.Forms.Timer(Me.components)
        Me.vPORT = New System.IO.Ports.SerialPort(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pblogomain = New System.Windows.Forms.PictureBox()
        Me.lblconfiguration = New System.Windows.Forms.Label()
        Me.lblhora = New System.Windows.Forms.Label()
        Me.Lblfecat = New System.Windows.Forms.Label()
        Me._captions_2 = New System.Windows.Forms.Label()
        Me.LblFecaja = New System.Windows.Forms.Label()
        Me.lblestado = New System.Windows.Forms.Label()
        Me._captions_1 = New System.Windows.Forms.Label()
        Me.lblcaptions = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlpagosperi = New System.Windows.Forms.ToolStripButton()
        Me.tlpagoscur = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlabrirfact = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlmatricula = New System.Windows.Forms.ToolStripButton()
        Me.tlcursos = New System.Windows.Forms.ToolStripButton()
        Me.tlaulas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.LblVtasades = New System.Windows.Forms.ToolStripLabel()
        Me.LblTasaMain = New System.Windows.Forms.ToolStripLabel()
        Me.TMRENVOCA = New System.Windows.Forms.Timer(Me.components)
        Me.stup1 = New System.Windows.Forms.StatusStrip()
        Me.lblempresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblusuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblremoto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblelmensaje = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Puerto = New System.IO.Ports.SerialPort(Me.components)
        Me.PrGaveta = New System.IO.Ports.SerialPort(Me.components)
        Me.PrtDisplay = New System.IO.Ports.SerialPort(Me.components)
        Me.LibroResumenDeIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckListDeDeberesFormalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pblogomain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.stup1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja, Me.mnuventas, Me.mnubuscarT, Me.mnuctas, Me.mnuavanced, Me.mnureportes, Me.mnumisce, Me.VerToolStripMenuItem, Me.mnuayuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(792, 24)
        Me.MainMenu1.TabIndex = 36
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuabrir, Me.mnucerrar, Me.ToolStripSeparator12, Me.mnuinfo, Me.CajaChicaValoresAcumuladosToolStripMenuItem, Me.mnuline31, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(36, 20)
        Me.mnucaja.Text = "&Dia"
        '
        'mnuabrir
        '
        Me.mnuabrir.Name = "mnuabrir"
        Me.mnuabrir.Size = New System.Drawing.Size(248, 22)
        Me.mnuabrir.Text = "Iniciar &Dia  "
        '
        'mnucerrar
        '
        Me.mnucerrar.Name = "mnucerrar"
        Me.mnucerrar.Size = New System.Drawing.Size(248, 22)
        Me.mnucerrar.Text = "&Finalizar Día"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(245, 6)
        '
        'mnuinfo
        '
        Me.mnuinfo.Name = "mnuinfo"
        Me.mnuinfo.Size = New System.Drawing.Size(248, 22)
        Me.mnuinfo.Text = "Estaciones y Operadores"
        '
        'CajaChicaValoresAcumuladosToolStripMenuItem
        '
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Name = "CajaChicaValoresAcumuladosToolStripMenuItem"
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Text = "Valores Acumulados - Caja Chica"
        '
        'mnuline31
        '
        Me.mnuline31.Name = "mnuline31"
        Me.mnuline31.Size = New System.Drawing.Size(245, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(248, 22)
        Me.mnusalir.Text = "&Cerrar Programa"
        '
        'mnuventas
        '
        Me.mnuventas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuperiodos, Me.mnuctrlcurso, Me.mnufctotros, Me.AbrirUnaFacturaAgrupadaToolStripMenuItem, Me.EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem, Me.ToolStripSeparator9, Me.mnudevolverventa})
        Me.mnuventas.Name = "mnuventas"
        Me.mnuventas.Size = New System.Drawing.Size(66, 20)
        Me.mnuventas.Text = "&Procesos"
        '
        'mnuperiodos
        '
        Me.mnuperiodos.Name = "mnuperiodos"
        Me.mnuperiodos.Size = New System.Drawing.Size(272, 22)
        Me.mnuperiodos.Text = "Control de Pago (Periodo Escolar)"
        '
        'mnuctrlcurso
        '
        Me.mnuctrlcurso.Name = "mnuctrlcurso"
        Me.mnuctrlcurso.Size = New System.Drawing.Size(272, 22)
        Me.mnuctrlcurso.Text = "Control de Pago (Cursos)"
        '
        'mnufctotros
        '
        Me.mnufctotros.Name = "mnufctotros"
        Me.mnufctotros.Size = New System.Drawing.Size(272, 22)
        Me.mnufctotros.Text = "&Facturar Otros Conceptos"
        '
        'AbrirUnaFacturaAgrupadaToolStripMenuItem
        '
        Me.AbrirUnaFacturaAgrupadaToolStripMenuItem.Name = "AbrirUnaFacturaAgrupadaToolStripMenuItem"
        Me.AbrirUnaFacturaAgrupadaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.AbrirUnaFacturaAgrupadaToolStripMenuItem.Text = "&Abrir una factura Agrupada Guardada"
        '
        'EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem
        '
        Me.EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem.Name = "EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem"
        Me.EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem.Text = "Eliminar Factura Agrupada Guardada"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(269, 6)
        '
        'mnudevolverventa
        '
        Me.mnudevolverventa.Name = "mnudevolverventa"
        Me.mnudevolverventa.Size = New System.Drawing.Size(272, 22)
        Me.mnudevolverventa.Text = "Devoluciones (Notas de Crédito)"
        '
        'mnubuscarT
        '
        Me.mnubuscarT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubuscaalumnos, Me.mnubuscaclientes, Me.mnubuscarepresentantes, Me.mnubuscaotros})
        Me.mnubuscarT.Name = "mnubuscarT"
        Me.mnubuscarT.Size = New System.Drawing.Size(62, 20)
        Me.mnubuscarT.Text = "&Listados"
        '
        'mnubuscaalumnos
        '
        Me.mnubuscaalumnos.Name = "mnubuscaalumnos"
        Me.mnubuscaalumnos.Size = New System.Drawing.Size(192, 22)
        Me.mnubuscaalumnos.Text = "Listar Alumnos"
        '
        'mnubuscaclientes
        '
        Me.mnubuscaclientes.Name = "mnubuscaclientes"
        Me.mnubuscaclientes.Size = New System.Drawing.Size(192, 22)
        Me.mnubuscaclientes.Text = "Listar Clientes"
        '
        'mnubuscarepresentantes
        '
        Me.mnubuscarepresentantes.Name = "mnubuscarepresentantes"
        Me.mnubuscarepresentantes.Size = New System.Drawing.Size(192, 22)
        Me.mnubuscarepresentantes.Text = "Listar Representantes"
        '
        'mnubuscaotros
        '
        Me.mnubuscaotros.Name = "mnubuscaotros"
        Me.mnubuscaotros.Size = New System.Drawing.Size(192, 22)
        Me.mnubuscaotros.Text = "Listar Otros conceptos"
        '
        'mnuctas
        '
        Me.mnuctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclientesctas, Me.mnuproveectas})
        Me.mnuctas.Name = "mnuctas"
        Me.mnuctas.Size = New System.Drawing.Size(62, 20)
        Me.mnuctas.Text = "Cuen&tas"
        '
        'mnuclientesctas
        '
        Me.mnuclientesctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CToolStripMenuItem, Me.PorPagarToolStripMenuItem})
        Me.mnuclientesctas.Name = "mnuclientesctas"
        Me.mnuclientesctas.Size = New System.Drawing.Size(139, 22)
        Me.mnuclientesctas.Text = " Clientes"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CToolStripMenuItem.Text = "Por Cobrar"
        '
        'PorPagarToolStripMenuItem
        '
        Me.PorPagarToolStripMenuItem.Name = "PorPagarToolStripMenuItem"
        Me.PorPagarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.PorPagarToolStripMenuItem.Text = "Por Pagar"
        '
        'mnuproveectas
        '
        Me.mnuproveectas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorPagarToolStripMenuItem1})
        Me.mnuproveectas.Name = "mnuproveectas"
        Me.mnuproveectas.Size = New System.Drawing.Size(139, 22)
        Me.mnuproveectas.Text = "Proveedores"
        '
        'PorPagarToolStripMenuItem1
        '
        Me.PorPagarToolStripMenuItem1.Name = "PorPagarToolStripMenuItem1"
        Me.PorPagarToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.PorPagarToolStripMenuItem1.Text = "Por Pagar"
        '
        'mnuavanced
        '
        Me.mnuavanced.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnualumnos, Me.RepresentantesToolStripMenuItem, Me.mnuprofsores, Me.ToolStripSeparator15, Me.mnuclientes, Me.mnuprovee, Me.ToolStripSeparator10, Me.mnugrados, Me.mnucursos, Me.ToolStripSeparator1, Me.mnuotrosmain, Me.mnucomprasTodas, Me.EquiposYMobiliarioToolStripMenuItem, Me.ToolStripSeparator11, Me.mnufiscal, Me.mnuline, Me.LibroResumenDeIvaToolStripMenuItem, Me.RetenMnuItem, Me.EmpleadosToolStripMenuItem1, Me.ToolStripSeparator13, Me.SelecciónDeInstitucionesToolStripMenuItem, Me.mnuline4, Me.UsuariosToolStripMenuItem, Me.mnuparametros, Me.ToolStripSeparator14, Me.mnuutilidades})
        Me.mnuavanced.Name = "mnuavanced"
        Me.mnuavanced.Size = New System.Drawing.Size(76, 20)
        Me.mnuavanced.Text = "&Avanzados"
        '
        'mnualumnos
        '
        Me.mnualumnos.Name = "mnualumnos"
        Me.mnualumnos.Size = New System.Drawing.Size(288, 22)
        Me.mnualumnos.Text = "Alumnos"
        '
        'RepresentantesToolStripMenuItem
        '
        Me.RepresentantesToolStripMenuItem.Name = "RepresentantesToolStripMenuItem"
        Me.RepresentantesToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.RepresentantesToolStripMenuItem.Text = "Padres y Representantes"
        '
        'mnuprofsores
        '
        Me.mnuprofsores.Name = "mnuprofsores"
        Me.mnuprofsores.Size = New System.Drawing.Size(288, 22)
        Me.mnuprofsores.Text = "Profesores"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(285, 6)
        '
        'mnuclientes
        '
        Me.mnuclientes.Name = "mnuclientes"
        Me.mnuclientes.Size = New System.Drawing.Size(288, 22)
        Me.mnuclientes.Text = "Clientes"
        '
        'mnuprovee
        '
        Me.mnuprovee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProveedoresToolStripMenuItem, Me.PagoAProveedoresToolStripMenuItem})
        Me.mnuprovee.Name = "mnuprovee"
        Me.mnuprovee.Size = New System.Drawing.Size(288, 22)
        Me.mnuprovee.Text = "&Proveedores"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'PagoAProveedoresToolStripMenuItem
        '
        Me.PagoAProveedoresToolStripMenuItem.Name = "PagoAProveedoresToolStripMenuItem"
        Me.PagoAProveedoresToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PagoAProveedoresToolStripMenuItem.Text = "Pago a Proveedores"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(285, 6)
        '
        'mnugrados
        '
        Me.mnugrados.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumensycostos, Me.mnumatricula, Me.mnuseccionesyaulas})
        Me.mnugrados.Name = "mnugrados"
        Me.mnugrados.Size = New System.Drawing.Size(288, 22)
        Me.mnugrados.Text = "Grados "
        '
        'mnumensycostos
        '
        Me.mnumensycostos.Name = "mnumensycostos"
        Me.mnumensycostos.Size = New System.Drawing.Size(201, 22)
        Me.mnumensycostos.Text = "Mensualidades y Costos"
        '
        'mnumatricula
        '
        Me.mnumatricula.Name = "mnumatricula"
        Me.mnumatricula.Size = New System.Drawing.Size(201, 22)
        Me.mnumatricula.Text = "Matriculación"
        '
        'mnuseccionesyaulas
        '
        Me.mnuseccionesyaulas.Name = "mnuseccionesyaulas"
        Me.mnuseccionesyaulas.Size = New System.Drawing.Size(201, 22)
        Me.mnuseccionesyaulas.Text = "Secciones y Aulas"
        '
        'mnucursos
        '
        Me.mnucursos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufichacursos})
        Me.mnucursos.Name = "mnucursos"
        Me.mnucursos.Size = New System.Drawing.Size(288, 22)
        Me.mnucursos.Text = "Cursos"
        '
        'mnufichacursos
        '
        Me.mnufichacursos.Name = "mnufichacursos"
        Me.mnufichacursos.Size = New System.Drawing.Size(157, 22)
        Me.mnufichacursos.Text = "Ficha de Cursos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(285, 6)
        '
        'mnuotrosmain
        '
        Me.mnuotrosmain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventarioDeOtrosConceptosToolStripMenuItem})
        Me.mnuotrosmain.Name = "mnuotrosmain"
        Me.mnuotrosmain.Size = New System.Drawing.Size(288, 22)
        Me.mnuotrosmain.Text = "&Otros Conceptos"
        '
        'InventarioDeOtrosConceptosToolStripMenuItem
        '
        Me.InventarioDeOtrosConceptosToolStripMenuItem.Name = "InventarioDeOtrosConceptosToolStripMenuItem"
        Me.InventarioDeOtrosConceptosToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.InventarioDeOtrosConceptosToolStripMenuItem.Text = "Inventario de Otros Conceptos"
        '
        'mnucomprasTodas
        '
        Me.mnucomprasTodas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnugastos, Me.mnuordencompra})
        Me.mnucomprasTodas.Name = "mnucomprasTodas"
        Me.mnucomprasTodas.Size = New System.Drawing.Size(288, 22)
        Me.mnucomprasTodas.Text = "Compra&s"
        '
        'mnugastos
        '
        Me.mnugastos.Name = "mnugastos"
        Me.mnugastos.Size = New System.Drawing.Size(169, 22)
        Me.mnugastos.Text = "Gastos y servicios"
        '
        'mnuordencompra
        '
        Me.mnuordencompra.Name = "mnuordencompra"
        Me.mnuordencompra.Size = New System.Drawing.Size(169, 22)
        Me.mnuordencompra.Text = "&Orden de Compra"
        '
        'EquiposYMobiliarioToolStripMenuItem
        '
        Me.EquiposYMobiliarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuequiposymov, Me.MnuInsumos, Me.ToolStripSeparator16, Me.mnuCososFijos})
        Me.EquiposYMobiliarioToolStripMenuItem.Name = "EquiposYMobiliarioToolStripMenuItem"
        Me.EquiposYMobiliarioToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.EquiposYMobiliarioToolStripMenuItem.Text = "Costos, Equipos, Mobiliario e Insumos"
        '
        'mnuequiposymov
        '
        Me.mnuequiposymov.Name = "mnuequiposymov"
        Me.mnuequiposymov.Size = New System.Drawing.Size(253, 22)
        Me.mnuequiposymov.Text = "Inventario de Equipos y Mobiliario"
        '
        'MnuInsumos
        '
        Me.MnuInsumos.Name = "MnuInsumos"
        Me.MnuInsumos.Size = New System.Drawing.Size(253, 22)
        Me.MnuInsumos.Text = "Inventario de Insumos"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(250, 6)
        '
        'mnuCososFijos
        '
        Me.mnuCososFijos.Name = "mnuCososFijos"
        Me.mnuCososFijos.Size = New System.Drawing.Size(253, 22)
        Me.mnuCososFijos.Text = "Costos Fijos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(285, 6)
        '
        'mnufiscal
        '
        Me.mnufiscal.Name = "mnufiscal"
        Me.mnufiscal.Size = New System.Drawing.Size(288, 22)
        Me.mnufiscal.Text = "Consola de Control (Impresoras Fiscales)"
        '
        'mnuline
        '
        Me.mnuline.Name = "mnuline"
        Me.mnuline.Size = New System.Drawing.Size(285, 6)
        '
        'RetenMnuItem
        '
        Me.RetenMnuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RetencionesIVAToolStripMenuItem, Me.RetencionesISLRToolStripMenuItem, Me.RetencionesMunicipalesToolStripMenuItem})
        Me.RetenMnuItem.Name = "RetenMnuItem"
        Me.RetenMnuItem.Size = New System.Drawing.Size(288, 22)
        Me.RetenMnuItem.Text = "Retenciones"
        '
        'RetencionesIVAToolStripMenuItem
        '
        Me.RetencionesIVAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRetIvaEmite, Me.mnuRetIvaRecibe, Me.RetencionesPorRecibirDelClienteToolStripMenuItem})
        Me.RetencionesIVAToolStripMenuItem.Name = "RetencionesIVAToolStripMenuItem"
        Me.RetencionesIVAToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesIVAToolStripMenuItem.Text = "Retenciones IVA"
        '
        'mnuRetIvaEmite
        '
        Me.mnuRetIvaEmite.Name = "mnuRetIvaEmite"
        Me.mnuRetIvaEmite.Size = New System.Drawing.Size(254, 22)
        Me.mnuRetIvaEmite.Text = "IVA Emisión"
        '
        'mnuRetIvaRecibe
        '
        Me.mnuRetIvaRecibe.Name = "mnuRetIvaRecibe"
        Me.mnuRetIvaRecibe.Size = New System.Drawing.Size(254, 22)
        Me.mnuRetIvaRecibe.Text = "IVA Recepción"
        '
        'RetencionesPorRecibirDelClienteToolStripMenuItem
        '
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Name = "RetencionesPorRecibirDelClienteToolStripMenuItem"
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Text = "Retenciones por recibir del Cliente"
        '
        'RetencionesISLRToolStripMenuItem
        '
        Me.RetencionesISLRToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRetISLREmite, Me.mnuRetISLRRecibe})
        Me.RetencionesISLRToolStripMenuItem.Name = "RetencionesISLRToolStripMenuItem"
        Me.RetencionesISLRToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesISLRToolStripMenuItem.Text = "Retenciones ISLR"
        '
        'mnuRetISLREmite
        '
        Me.mnuRetISLREmite.Name = "mnuRetISLREmite"
        Me.mnuRetISLREmite.Size = New System.Drawing.Size(154, 22)
        Me.mnuRetISLREmite.Text = "ISLR Emisión"
        '
        'mnuRetISLRRecibe
        '
        Me.mnuRetISLRRecibe.Name = "mnuRetISLRRecibe"
        Me.mnuRetISLRRecibe.Size = New System.Drawing.Size(154, 22)
        Me.mnuRetISLRRecibe.Text = "ISLR Recepción"
        '
        'RetencionesMunicipalesToolStripMenuItem
        '
        Me.RetencionesMunicipalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmisiónToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.RetencionesMunicipalesToolStripMenuItem.Name = "RetencionesMunicipalesToolStripMenuItem"
        Me.RetencionesMunicipalesToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesMunicipalesToolStripMenuItem.Text = "Retenciones Municipales"
        '
        'EmisiónToolStripMenuItem
        '
        Me.EmisiónToolStripMenuItem.Name = "EmisiónToolStripMenuItem"
        Me.EmisiónToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EmisiónToolStripMenuItem.Text = "MCPAL Emisión"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem1.Text = "MCPAL Recepción"
        '
        'EmpleadosToolStripMenuItem1
        '
        Me.EmpleadosToolStripMenuItem1.Name = "EmpleadosToolStripMenuItem1"
        Me.EmpleadosToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.EmpleadosToolStripMenuItem1.Text = "Empleados (Nómina)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(285, 6)
        '
        'SelecciónDeInstitucionesToolStripMenuItem
        '
        Me.SelecciónDeInstitucionesToolStripMenuItem.Name = "SelecciónDeInstitucionesToolStripMenuItem"
        Me.SelecciónDeInstitucionesToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.SelecciónDeInstitucionesToolStripMenuItem.Text = "Selección de Instituciones"
        '
        'mnuline4
        '
        Me.mnuline4.Name = "mnuline4"
        Me.mnuline4.Size = New System.Drawing.Size(285, 6)
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.UsuariosToolStripMenuItem.Text = "&Usuarios"
        '
        'mnuparametros
        '
        Me.mnuparametros.Name = "mnuparametros"
        Me.mnuparametros.Size = New System.Drawing.Size(288, 22)
        Me.mnuparametros.Text = "&Configuración"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(285, 6)
        '
        'mnuutilidades
        '
        Me.mnuutilidades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuditoriaSeniatToolStripMenuItem, Me.mnusavedcopy, Me.DatosDelServidorToolStripMenuItem, Me.mnudatabase, Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem, Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem})
        Me.mnuutilidades.Name = "mnuutilidades"
        Me.mnuutilidades.Size = New System.Drawing.Size(288, 22)
        Me.mnuutilidades.Text = "Utilidades"
        '
        'AuditoriaSeniatToolStripMenuItem
        '
        Me.AuditoriaSeniatToolStripMenuItem.Name = "AuditoriaSeniatToolStripMenuItem"
        Me.AuditoriaSeniatToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.AuditoriaSeniatToolStripMenuItem.Text = "Auditoría por Deberes Formales"
        '
        'mnusavedcopy
        '
        Me.mnusavedcopy.Name = "mnusavedcopy"
        Me.mnusavedcopy.Size = New System.Drawing.Size(279, 22)
        Me.mnusavedcopy.Text = "Copia de seguridad"
        '
        'DatosDelServidorToolStripMenuItem
        '
        Me.DatosDelServidorToolStripMenuItem.Name = "DatosDelServidorToolStripMenuItem"
        Me.DatosDelServidorToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.DatosDelServidorToolStripMenuItem.Text = "&Datos del Servidor"
        '
        'mnudatabase
        '
        Me.mnudatabase.Name = "mnudatabase"
        Me.mnudatabase.Size = New System.Drawing.Size(279, 22)
        Me.mnudatabase.Text = "Funciones Avanzadas de Base de Datos"
        '
        'ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem
        '
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Name = "ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem"
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Text = "Importar desde Archivos"
        '
        'DefinirTasaDeCambioDeMonedasToolStripMenuItem
        '
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Name = "DefinirTasaDeCambioDeMonedasToolStripMenuItem"
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Text = "Definir Tasa de Cambio de Monedas"
        '
        'mnureportes
        '
        Me.mnureportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteDeDocumentosToolStripMenuItem, Me.ReporteFinancieroToolStripMenuItem, Me.mnudetalles, Me.BalanceAdministrativoToolStripMenuItem, Me.MnuRepEgresos})
        Me.mnureportes.Name = "mnureportes"
        Me.mnureportes.Size = New System.Drawing.Size(65, 20)
        Me.mnureportes.Text = "&Reportes"
        '
        'ReporteDeDocumentosToolStripMenuItem
        '
        Me.ReporteDeDocumentosToolStripMenuItem.Name = "ReporteDeDocumentosToolStripMenuItem"
        Me.ReporteDeDocumentosToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ReporteDeDocumentosToolStripMenuItem.Text = "Reporte de Documentos"
        '
        'ReporteFinancieroToolStripMenuItem
        '
        Me.ReporteFinancieroToolStripMenuItem.Name = "ReporteFinancieroToolStripMenuItem"
        Me.ReporteFinancieroToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ReporteFinancieroToolStripMenuItem.Text = "Reporte Financiero"
        '
        'mnudetalles
        '
        Me.mnudetalles.Name = "mnudetalles"
        Me.mnudetalles.Size = New System.Drawing.Size(202, 22)
        Me.mnudetalles.Text = "Reportes Historicos"
        '
        'BalanceAdministrativoToolStripMenuItem
        '
        Me.BalanceAdministrativoToolStripMenuItem.Name = "BalanceAdministrativoToolStripMenuItem"
        Me.BalanceAdministrativoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BalanceAdministrativoToolStripMenuItem.Text = "Reporte Administrativo"
        '
        'MnuRepEgresos
        '
        Me.MnuRepEgresos.Name = "MnuRepEgresos"
        Me.MnuRepEgresos.Size = New System.Drawing.Size(202, 22)
        Me.MnuRepEgresos.Text = "Reporte de Egresos"
        '
        'mnumisce
        '
        Me.mnumisce.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucalculadora, Me.mnucheqdep, Me.mnusendcorreo, Me.EnviarSMSMasivoToolStripMenuItem, Me.mnuotrasintegrad})
        Me.mnumisce.Name = "mnumisce"
        Me.mnumisce.Size = New System.Drawing.Size(84, 20)
        Me.mnumisce.Text = "&Misceláneos"
        '
        'mnucalculadora
        '
        Me.mnucalculadora.Name = "mnucalculadora"
        Me.mnucalculadora.Size = New System.Drawing.Size(247, 22)
        Me.mnucalculadora.Text = "&Calculadora"
        '
        'mnucheqdep
        '
        Me.mnucheqdep.Name = "mnucheqdep"
        Me.mnucheqdep.Size = New System.Drawing.Size(247, 22)
        Me.mnucheqdep.Text = "Bancos,Cuentas y Conciliaciones"
        '
        'mnusendcorreo
        '
        Me.mnusendcorreo.Name = "mnusendcorreo"
        Me.mnusendcorreo.Size = New System.Drawing.Size(247, 22)
        Me.mnusendcorreo.Text = "E&nviar Correo Electronico"
        '
        'EnviarSMSMasivoToolStripMenuItem
        '
        Me.EnviarSMSMasivoToolStripMenuItem.Name = "EnviarSMSMasivoToolStripMenuItem"
        Me.EnviarSMSMasivoToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EnviarSMSMasivoToolStripMenuItem.Text = "Enviar SMS Masivo"
        Me.EnviarSMSMasivoToolStripMenuItem.Visible = False
        '
        'mnuotrasintegrad
        '
        Me.mnuotrasintegrad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuvpos})
        Me.mnuotrasintegrad.Name = "mnuotrasintegrad"
        Me.mnuotrasintegrad.Size = New System.Drawing.Size(247, 22)
        Me.mnuotrasintegrad.Text = "Otras integraciones"
        '
        'mnuvpos
        '
        Me.mnuvpos.Name = "mnuvpos"
        Me.mnuvpos.Size = New System.Drawing.Size(182, 22)
        Me.mnuvpos.Text = "Funciones Merchant"
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BarraDeHerramientasEstandarToolStripMenuItem, Me.NotificacionesYAlertasToolStripMenuItem})
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        Me.VerToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.VerToolStripMenuItem.Text = "Ver"
        '
        'BarraDeHerramientasEstandarToolStripMenuItem
        '
        Me.BarraDeHerramientasEstandarToolStripMenuItem.Checked = True
        Me.BarraDeHerramientasEstandarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BarraDeHerramientasEstandarToolStripMenuItem.Name = "BarraDeHerramientasEstandarToolStripMenuItem"
        Me.BarraDeHerramientasEstandarToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.BarraDeHerramientasEstandarToolStripMenuItem.Text = "Barra de Herramientas Estandar"
        '
        'NotificacionesYAlertasToolStripMenuItem
        '
        Me.NotificacionesYAlertasToolStripMenuItem.Name = "NotificacionesYAlertasToolStripMenuItem"
        Me.NotificacionesYAlertasToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.NotificacionesYAlertasToolStripMenuItem.Text = "Notificaciones y Alertas"
        '
        'mnuayuda
        '
        Me.mnuayuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBuscarHelp, Me.mnuauxilio, Me.LoNuevoDelProductoToolStripMenuItem, Me.mnuactivarSofware})
        Me.mnuayuda.Name = "mnuayuda"
        Me.mnuayuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuayuda.Text = "Ay&uda"
        '
        'mnuBuscarHelp
        '
        Me.mnuBuscarHelp.Name = "mnuBuscarHelp"
        Me.mnuBuscarHelp.Size = New System.Drawing.Size(218, 22)
        Me.mnuBuscarHelp.Text = "&Ayuda"
        '
        'mnuauxilio
        '
        Me.mnuauxilio.Name = "mnuauxilio"
        Me.mnuauxilio.Size = New System.Drawing.Size(218, 22)
        Me.mnuauxilio.Text = "Auxilio,tengo un Problema!"
        '
        'LoNuevoDelProductoToolStripMenuItem
        '
        Me.LoNuevoDelProductoToolStripMenuItem.Name = "LoNuevoDelProductoToolStripMenuItem"
        Me.LoNuevoDelProductoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.LoNuevoDelProductoToolStripMenuItem.Text = "Lo nuevo del Producto"
        '
        'mnuactivarSofware
        '
        Me.mnuactivarSofware.Name = "mnuactivarSofware"
        Me.mnuactivarSofware.Size = New System.Drawing.Size(218, 22)
        Me.mnuactivarSofware.Text = "Activar Programa"
        '
        'tmrtime
        '
        Me.tmrtime.Enabled = True
        Me.tmrtime.Interval = 10000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CadetBlue
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.pblogomain)
        Me.Panel1.Controls.Add(Me.lblconfiguration)
        Me.Panel1.Controls.Add(Me.lblhora)
        Me.Panel1.Controls.Add(Me.Lblfecat)
        Me.Panel1.Controls.Add(Me._captions_2)
        Me.Panel1.Controls.Add(Me.LblFecaja)
        Me.Panel1.Controls.Add(Me.lblestado)
        Me.Panel1.Controls.Add(Me._captions_1)
        Me.Panel1.Controls.Add(Me.lblcaptions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 38)
        Me.Panel1.TabIndex = 37
        '
        'pblogomain
        '
        Me.pblogomain.Image = CType(resources.GetObject("pblogomain.Image"), System.Drawing.Image)
        Me.pblogomain.Location = New System.Drawing.Point(331, 0)
        Me.pblogomain.Name = "pblogomain"
        Me.pblogomain.Size = New System.Drawing.Size(28, 25)
        Me.pblogomain.TabIndex = 58
        Me.pblogomain.TabStop = False
        Me.pblogomain.Visible = False
        '
        'lblconfiguration
        '
        Me.lblconfiguration.AutoSize = True
        Me.lblconfiguration.BackColor = System.Drawing.Color.Transparent
        Me.lblconfiguration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblconfiguration.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconfiguration.ForeColor = System.Drawing.Color.SeaShell
        Me.lblconfiguration.Location = New System.Drawing.Point(348, 10)
        Me.lblconfiguration.Name = "lblconfiguration"
        Me.lblconfiguration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblconfiguration.Size = New System.Drawing.Size(172, 21)
        Me.lblconfiguration.TabIndex = 44
        Me.lblconfiguration.Text = "Configuración Actual"
        Me.lblconfiguration.Visible = False
        '
        'lblhora
        '
        Me.lblhora.BackColor = System.Drawing.Color.Transparent
        Me.lblhora.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblhora.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblhora.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhora.ForeColor = System.Drawing.Color.White
        Me.lblhora.Location = New System.Drawing.Point(639, 0)
        Me.lblhora.Name = "lblhora"
        Me.lblhora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblhora.Size = New System.Drawing.Size(153, 38)
        Me.lblhora.TabIndex = 37
        Me.lblhora.Text = "Abierta"
        Me.lblhora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblfecat
        '
        Me.Lblfecat.AutoSize = True
        Me.Lblfecat.BackColor = System.Drawing.Color.Transparent
        Me.Lblfecat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblfecat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfecat.ForeColor = System.Drawing.Color.Yellow
        Me.Lblfecat.Location = New System.Drawing.Point(246, 16)
        Me.Lblfecat.Name = "Lblfecat"
        Me.Lblfecat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblfecat.Size = New System.Drawing.Size(66, 21)
        Me.Lblfecat.TabIndex = 36
        Me.Lblfecat.Text = "Abierta"
        '
        '_captions_2
        '
        Me._captions_2.AutoSize = True
        Me._captions_2.BackColor = System.Drawing.Color.Transparent
        Me._captions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_2.ForeColor = System.Drawing.Color.White
        Me._captions_2.Location = New System.Drawing.Point(246, 1)
        Me._captions_2.Name = "_captions_2"
        Me._captions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_2.Size = New System.Drawing.Size(79, 17)
        Me._captions_2.TabIndex = 35
        Me._captions_2.Text = "Fecha de PC"
        '
        'LblFecaja
        '
        Me.LblFecaja.AutoSize = True
        Me.LblFecaja.BackColor = System.Drawing.Color.Transparent
        Me.LblFecaja.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFecaja.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFecaja.ForeColor = System.Drawing.Color.Yellow
        Me.LblFecaja.Location = New System.Drawing.Point(131, 16)
        Me.LblFecaja.Name = "LblFecaja"
        Me.LblFecaja.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFecaja.Size = New System.Drawing.Size(66, 21)
        Me.LblFecaja.TabIndex = 34
        Me.LblFecaja.Text = "Abierta"
        '
        'lblestado
        '
        Me.lblestado.BackColor = System.Drawing.Color.Transparent
        Me.lblestado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.Yellow
        Me.lblestado.Location = New System.Drawing.Point(12, 16)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblestado.Size = New System.Drawing.Size(113, 17)
        Me.lblestado.TabIndex = 33
        Me.lblestado.Text = "Sin Conexión"
        '
        '_captions_1
        '
        Me._captions_1.AutoSize = True
        Me._captions_1.BackColor = System.Drawing.Color.Transparent
        Me._captions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_1.ForeColor = System.Drawing.Color.White
        Me._captions_1.Location = New System.Drawing.Point(131, 1)
        Me._captions_1.Name = "_captions_1"
        Me._captions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_1.Size = New System.Drawing.Size(103, 17)
        Me._captions_1.TabIndex = 32
        Me._captions_1.Text = "Fecha Programa"
        '
        'lblcaptions
        '
        Me.lblcaptions.BackColor = System.Drawing.Color.Transparent
        Me.lblcaptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcaptions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaptions.ForeColor = System.Drawing.Color.White
        Me.lblcaptions.Location = New System.Drawing.Point(12, 1)
        Me.lblcaptions.Name = "lblcaptions"
        Me.lblcaptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcaptions.Size = New System.Drawing.Size(94, 16)
        Me.lblcaptions.TabIndex = 31
        Me.lblcaptions.Text = "Estado del Dia"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlpagosperi, Me.tlpagoscur, Me.ToolStripSeparator2, Me.tlabrirfact, Me.ToolStripButton3, Me.ToolStripButton16, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripButton2, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.tlmatricula, Me.tlcursos, Me.tlaulas, Me.ToolStripButton12, Me.ToolStripSeparator5, Me.ToolStripButton11, Me.ToolStripSeparator6, Me.ToolStripButton10, Me.ToolStripButton9, Me.ToolStripSeparator7, Me.ToolStripButton8, Me.ToolStripButton1, Me.ToolStripButton15, Me.ToolStripSeparator8, Me.ToolStripButton13, Me.LblVtasades, Me.LblTasaMain})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 62)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 39)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlpagosperi
        '
        Me.tlpagosperi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlpagosperi.Image = My.Resources.Resources.periodosin
        Me.tlpagosperi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpagosperi.Name = "tlpagosperi"
        Me.tlpagosperi.Size = New System.Drawing.Size(36, 36)
        Me.tlpagosperi.ToolTipText = "Pago de Periodo Escolar"
        '
        'tlpagoscur
        '
        Me.tlpagoscur.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlpagoscur.Image = My.Resources.Resources.cursosin
        Me.tlpagoscur.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpagoscur.Name = "tlpagoscur"
        Me.tlpagoscur.Size = New System.Drawing.Size(36, 36)
        Me.tlpagoscur.ToolTipText = "Pago de Cursos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlabrirfact
        '
        Me.tlabrirfact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlabrirfact.Image = My.Resources.Resources.agrup
        Me.tlabrirfact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlabrirfact.Name = "tlabrirfact"
        Me.tlabrirfact.Size = New System.Drawing.Size(36, 36)
        Me.tlabrirfact.Text = "Abrir Factura Agrupada"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.fctotr
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.Text = "Facturar Otros conceptos"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton16.Text = "Nota de Credito"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.alumnos
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.Text = "Alumnos"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.mon
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.Text = "Representantes"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Resources.clientes
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.Text = "Clientes"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tlmatricula
        '
        Me.tlmatricula.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlmatricula.Image = My.Resources.Resources.group_link
        Me.tlmatricula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmatricula.Name = "tlmatricula"
        Me.tlmatricula.Size = New System.Drawing.Size(36, 36)
        Me.tlmatricula.Text = "Matriculación"
        '
        'tlcursos
        '
        Me.tlcursos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlcursos.Image = My.Resources.Resources.page_white_c
        Me.tlcursos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcursos.Name = "tlcursos"
        Me.tlcursos.Size = New System.Drawing.Size(36, 36)
        Me.tlcursos.Text = "Cursos"
        '
        'tlaulas
        '
        Me.tlaulas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlaulas.Image = My.Resources.Resources.secciones
        Me.tlaulas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaulas.Name = "tlaulas"
        Me.tlaulas.Size = New System.Drawing.Size(36, 36)
        Me.tlaulas.Text = "Secciones y Aulas"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.Resources.profesores
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton12.Text = "Profesores"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = My.Resources.Resources.package
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton11.Text = "Inventario de Otros conceptos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = My.Resources.Resources.report
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton10.Text = "Reporte de Caja y Documentos"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = My.Resources.Resources.table_gear
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.Text = "Reportes Generales"
        Me.ToolStripButton9.ToolTipText = "Reportes Históricos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.Text = "Enviar Correo"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.check
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Bancos,Cuentas y Conciliaciones"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = My.Resources.Resources.calculator_link
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton15.Text = "Calculadora"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = My.Resources.Resources.door_out
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton13.Text = "Salir del Programa"
        '
        'LblVtasades
        '
        Me.LblVtasades.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVtasades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblVtasades.Name = "LblVtasades"
        Me.LblVtasades.Size = New System.Drawing.Size(104, 19)
        Me.LblVtasades.Text = "Tasa de Cambio"
        '
        'LblTasaMain
        '
        Me.LblTasaMain.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTasaMain.ForeColor = System.Drawing.Color.White
        Me.LblTasaMain.LinkColor = System.Drawing.Color.White
        Me.LblTasaMain.Name = "LblTasaMain"
        Me.LblTasaMain.Size = New System.Drawing.Size(19, 21)
        Me.LblTasaMain.Text = "0"
        '
        'TMRENVOCA
        '
        Me.TMRENVOCA.Tag = "0"
        '
        'stup1
        '
        Me.stup1.BackColor = System.Drawing.Color.SteelBlue
        Me.stup1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.stup1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblempresa, Me.lblusuario, Me.lblremoto, Me.ToolStripStatusLabel1, Me.lblelmensaje})
        Me.stup1.Location = New System.Drawing.Point(0, 544)
        Me.stup1.Name = "stup1"
        Me.stup1.Size = New System.Drawing.Size(792, 22)
        Me.stup1.TabIndex = 44
        Me.stup1.Text = "StatusStrip1"
        '
        'lblempresa
        '
        Me.lblempresa.BackColor = System.Drawing.Color.Transparent
        Me.lblempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblempresa.ForeColor = System.Drawing.Color.White
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(66, 17)
        Me.lblempresa.Text = "Institución"
        '
        'lblusuario
        '
        Me.lblusuario.ForeColor = System.Drawing.Color.White
        Me.lblusuario.Name = "lblusuario"
        Me.lblusuario.Size = New System.Drawing.Size(25, 17)
        Me.lblusuario.Text = "      "
        '
        'lblremoto
        '
        Me.lblremoto.BackColor = System.Drawing.Color.Transparent
        Me.lblremoto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblremoto.ForeColor = System.Drawing.Color.Yellow
        Me.lblremoto.Name = "lblremoto"
        Me.lblremoto.Size = New System.Drawing.Size(136, 17)
        Me.lblremoto.Text = "Estado de la empresa"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(13, 17)
        Me.ToolStripStatusLabel1.Text = "  "
        '
        'lblelmensaje
        '
        Me.lblelmensaje.BackColor = System.Drawing.Color.Transparent
        Me.lblelmensaje.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelmensaje.ForeColor = System.Drawing.Color.Lime
        Me.lblelmensaje.Name = "lblelmensaje"
        Me.lblelmensaje.Size = New System.Drawing.Size(74, 17)
        Me.lblelmensaje.Text = "El Mensaje"
        '
        'LibroResumenDeIvaToolStripMenuItem
        '
        Me.LibroResumenDeIvaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LibrosDeVentaCompraYResumenToolStripMenuItem, Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem, Me.CheckListDeDeberesFormalesToolStripMenuItem})
        Me.LibroResumenDeIvaToolStripMenuItem.Name = "LibroResumenDeIvaToolStripMenuItem"
        Me.LibroResumenDeIvaToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.LibroResumenDeIvaToolStripMenuItem.Text = "Debers formales"
        '
        'LibrosDeVentaCompraYResumenToolStripMenuItem
        '
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Name = "LibrosDeVentaCompraYResumenToolStripMenuItem"
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Text = "Libro de Venta, Compra y Resumen"
        '
        'LibroDeEntradasSalidasYAjustesToolStripMenuItem
        '
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Name = "LibroDeEntradasSalidasYAjustesToolStripMenuItem"
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Text = "Libro de Entradas, Salidas y Ajustes"
        '
        'CheckListDeDeberesFormalesToolStripMenuItem
        '
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Name = "CheckListDeDeberesFormalesToolStripMenuItem"
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Text = "Check List de Deberes Formales"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.stup1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DordaBex Colegios"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pblogomain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.stup1.ResumeLayout(False)
        Me.stup1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

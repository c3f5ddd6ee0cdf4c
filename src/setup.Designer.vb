Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Me.TabGlobal = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.lblbasever = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtMensajeINAlldocs = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtMensajeInAlldocsFiscales = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.TxtmensajeFacturayNotas = New System.Windows.Forms.TextBox()
        Me.txtotrose = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttelefonoe = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdireccione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrifempresa = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnameenpresa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ChKCuentasenDivisas = New System.Windows.Forms.CheckBox()
        Me.grpcursos = New System.Windows.Forms.GroupBox()
        Me.chkpagocurso = New System.Windows.Forms.CheckBox()
        Me.grpcolegios = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chksimultaneos = New System.Windows.Forms.CheckBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cmbinicia = New System.Windows.Forms.ComboBox()
        Me.cmbmode = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtdescuento = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkimprimealfinal = New System.Windows.Forms.CheckBox()
        Me.Tabpagex = New System.Windows.Forms.TabPage()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.TxtUnidadTributaria = New System.Windows.Forms.TextBox()
        Me.lblmonedab = New System.Windows.Forms.Label()
        Me.lblmonedaa = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.btnmoneychangue = New System.Windows.Forms.Button()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.chkSiPvpOtra = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Nutotales = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.lbltaxname = New System.Windows.Forms.Label()
        Me.lblmonesimbol1 = New System.Windows.Forms.Label()
        Me.lblelifisc = New System.Windows.Forms.Label()
        Me.lblidcountry = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtmireten = New System.Windows.Forms.TextBox()
        Me.lblidcontribuye = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lblformatoseimp = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.rbt2 = New System.Windows.Forms.RadioButton()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.rbt1 = New System.Windows.Forms.RadioButton()
        Me.cmbcountry = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtiva3 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtiva2 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtiva1 = New System.Windows.Forms.TextBox()
        Me.cmbuseriva = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lblTitSec7 = New System.Windows.Forms.Label()
        Me.TxtSecuencia7 = New System.Windows.Forms.TextBox()
        Me.lblTitSec6 = New System.Windows.Forms.Label()
        Me.TxtSecuencia6 = New System.Windows.Forms.TextBox()
        Me.lblTitSec5 = New System.Windows.Forms.Label()
        Me.TxtSecuencia5 = New System.Windows.Forms.TextBox()
        Me.lblTitSec4 = New System.Windows.Forms.Label()
        Me.TxtSecuencia4 = New System.Windows.Forms.TextBox()
        Me.lblTitSec3 = New System.Windows.Forms.Label()
        Me.TxtSecuencia3 = New System.Windows.Forms.TextBox()
        Me.lblTitSec2 = New System.Windows.Forms.Label()
        Me.TxtSecuencia2 = New System.Windows.Forms.TextBox()
        Me.lblTitSec1 = New System.Windows.Forms.Label()
        Me.TxtSecuencia1 = New System.Windows.Forms.TextBox()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txtrecepcionmercancia = New System.Windows.Forms.TextBox()
        Me.txtpagoprof = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtguiadespacho = New System.Windows.Forms.TextBox()
        Me.btncancel = New System.Windows.Forms.LinkLabel()
        Me.butsavec = New System.Windows.Forms.LinkLabel()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtinternofn = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtlistadespfn = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txthojaserfn = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtordencfn = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtajustafn = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txttrasfn = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txttiquetepos = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtventafn = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtpedidos = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtpresfn = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtrecibefn = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TxtNumcompras = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtformafn = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.TxtNotadeentrega = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtdebfn = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtnotafn = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtfacn = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtperiodo = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.chkenviafinal = New System.Windows.Forms.CheckBox()
        Me.chkenviainicio = New System.Windows.Forms.CheckBox()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.chkenviar = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chksend10 = New System.Windows.Forms.CheckBox()
        Me.chksend8 = New System.Windows.Forms.CheckBox()
        Me.chksend9 = New System.Windows.Forms.CheckBox()
        Me.lbldatosenviasend = New System.Windows.Forms.Label()
        Me.chksend6 = New System.Windows.Forms.CheckBox()
        Me.chksend5 = New System.Windows.Forms.CheckBox()
        Me.chksend4 = New System.Windows.Forms.CheckBox()
        Me.chksend2 = New System.Windows.Forms.CheckBox()
        Me.chksend7 = New System.Windows.Forms.CheckBox()
        Me.chksend3 = New System.Windows.Forms.CheckBox()
        Me.chksend1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtfrom = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.chkssl = New System.Windows.Forms.CheckBox()
        Me.txtstmp = New System.Windows.Forms.TextBox()
        Me.txthostpassword = New System.Windows.Forms.TextBox()
        Me.txthostuser = New System.Windows.Forms.TextBox()
        Me.txtmailport = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtrecip = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.TxtApKey = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.chkCambioVuelto = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblnameU = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblmodifi = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.ChkCaptahuella = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chkenddays = New System.Windows.Forms.CheckBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkdescuentos = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.ChkSmsCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.chkvpos = New System.Windows.Forms.CheckBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.Label280 = New System.Windows.Forms.Label()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.btncolofbann = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblespcolor = New System.Windows.Forms.Label()
        Me.lblcolorbanners = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.Pbsello = New System.Windows.Forms.PictureBox()
        Me.pbfondo = New System.Windows.Forms.PictureBox()
        Me.pboxlogo = New System.Windows.Forms.PictureBox()
        Me.TabPage19 = New System.Windows.Forms.TabPage()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.BtnCajas = New System.Windows.Forms.Button()
        Me.lblcuanto = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.nsobregiro1 = New System.Windows.Forms.NumericUpDown()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.txtmax2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtmax1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtOtrosCurso = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LblCurs2 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.TxtKitcurso = New System.Windows.Forms.TextBox()
        Me.Lblcurs1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtotros = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.LblCol3 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtpadres = New System.Windows.Forms.TextBox()
        Me.LblCol2 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtseguro = New System.Windows.Forms.TextBox()
        Me.Lblcol1 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.chkExigeRefPaysAll = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label264 = New System.Windows.Forms.Label()
        Me.Label263 = New System.Windows.Forms.Label()
        Me.Label262 = New System.Windows.Forms.Label()
        Me.Label260 = New System.Windows.Forms.Label()
        Me.Label258 = New System.Windows.Forms.Label()
        Me.Label255 = New System.Windows.Forms.Label()
        Me.Label254 = New System.Windows.Forms.Label()
        Me.Label252 = New System.Windows.Forms.Label()
        Me.BtnMakeMedios = New System.Windows.Forms.Button()
        Me.Label253 = New System.Windows.Forms.Label()
        Me.Label257 = New System.Windows.Forms.Label()
        Me.Label259 = New System.Windows.Forms.Label()
        Me.Label261 = New System.Windows.Forms.Label()
        Me.g11 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TxtSerieNumberA = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nucopiafactAlterna = New System.Windows.Forms.NumericUpDown()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.btnprinterfacturaAlterna = New System.Windows.Forms.Button()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.btnconfigfacturaAlterna = New System.Windows.Forms.Button()
        Me.txtimpresorafactAlterna = New System.Windows.Forms.TextBox()
        Me.cmfacturaaquiAlterna = New System.Windows.Forms.ComboBox()
        Me.nucopiremote = New System.Windows.Forms.NumericUpDown()
        Me.Label226 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnconfigcopiafact = New System.Windows.Forms.Button()
        Me.Chkcbhojaser = New System.Windows.Forms.CheckBox()
        Me.btnprintercopiafactura = New System.Windows.Forms.Button()
        Me.chkotros = New System.Windows.Forms.CheckBox()
        Me.cmbremotafact = New System.Windows.Forms.ComboBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.txtImpresoraRemota = New System.Windows.Forms.TextBox()
        Me.btnprinterfactura = New System.Windows.Forms.Button()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.btnconfigfactura = New System.Windows.Forms.Button()
        Me.nucopiafact = New System.Windows.Forms.NumericUpDown()
        Me.txtimpresorafact = New System.Windows.Forms.TextBox()
        Me.cmfacturaaqui = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chkexigectrl = New System.Windows.Forms.CheckBox()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.CmbOrdenCompra = New System.Windows.Forms.ComboBox()
        Me.BtnOrdenCompra = New System.Windows.Forms.Button()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbtiporecibos = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmbrecip = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PRT1 = New System.Windows.Forms.PrintDialog()
        Me.opl1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsoporte = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.TabLocal = New System.Windows.Forms.TabControl()
        Me.TabPage25 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ChkBiometricoNo = New System.Windows.Forms.CheckBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.chkmnotifica = New System.Windows.Forms.CheckBox()
        Me.btnsetvpos = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbmercanht = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.chknomasclave = New System.Windows.Forms.CheckBox()
        Me.Label303 = New System.Windows.Forms.Label()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.chkfacturaraqui = New System.Windows.Forms.CheckBox()
        Me.chkstartday = New System.Windows.Forms.CheckBox()
        Me.TabPage26 = New System.Windows.Forms.TabPage()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.TxtfiscalIPAlterna = New System.Windows.Forms.TextBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.chkstarptoprinterAlterna = New System.Windows.Forms.CheckBox()
        Me.BtnFiscalPortAddAlterna = New System.Windows.Forms.Button()
        Me.TxtpuertoprinterAlterna = New System.Windows.Forms.TextBox()
        Me.GHuella = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbLectorHuellas = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.G4 = New System.Windows.Forms.GroupBox()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.TxtfiscalIP = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkstarptoprinter = New System.Windows.Forms.CheckBox()
        Me.BtnFiscalPortAdd = New System.Windows.Forms.Button()
        Me.Txtpuertoprinter = New System.Windows.Forms.TextBox()
        Me.G3 = New System.Windows.Forms.GroupBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cmbdisplay = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtpuertodisplay = New System.Windows.Forms.TextBox()
        Me.G1 = New System.Windows.Forms.GroupBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.cmbgavetamodelo = New System.Windows.Forms.ComboBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtpuertogaveta = New System.Windows.Forms.TextBox()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.pnloptnouse = New System.Windows.Forms.Panel()
        Me.Chl63e = New System.Windows.Forms.CheckBox()
        Me.Chl51e = New System.Windows.Forms.CheckBox()
        Me.chl50e = New System.Windows.Forms.CheckBox()
        Me.chl56 = New System.Windows.Forms.CheckBox()
        Me.chl55 = New System.Windows.Forms.CheckBox()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.chl54 = New System.Windows.Forms.CheckBox()
        Me.chl53 = New System.Windows.Forms.CheckBox()
        Me.chl51 = New System.Windows.Forms.CheckBox()
        Me.chl52 = New System.Windows.Forms.CheckBox()
        Me.chl50 = New System.Windows.Forms.CheckBox()
        Me.chl44 = New System.Windows.Forms.CheckBox()
        Me.chl43 = New System.Windows.Forms.CheckBox()
        Me.chl42 = New System.Windows.Forms.CheckBox()
        Me.chl41 = New System.Windows.Forms.CheckBox()
        Me.chl40 = New System.Windows.Forms.CheckBox()
        Me.chl39 = New System.Windows.Forms.CheckBox()
        Me.chl38 = New System.Windows.Forms.CheckBox()
        Me.chl37 = New System.Windows.Forms.CheckBox()
        Me.chl36 = New System.Windows.Forms.CheckBox()
        Me.chl35 = New System.Windows.Forms.CheckBox()
        Me.chl34 = New System.Windows.Forms.CheckBox()
        Me.chl33 = New System.Windows.Forms.CheckBox()
        Me.chl32 = New System.Windows.Forms.CheckBox()
        Me.chl31 = New System.Windows.Forms.CheckBox()
        Me.chl30 = New System.Windows.Forms.CheckBox()
        Me.chl29 = New System.Windows.Forms.CheckBox()
        Me.chl28 = New System.Windows.Forms.CheckBox()
        Me.chl27 = New System.Windows.Forms.CheckBox()
        Me.chl26 = New System.Windows.Forms.CheckBox()
        Me.chl25 = New System.Windows.Forms.CheckBox()
        Me.chl24 = New System.Windows.Forms.CheckBox()
        Me.chl23 = New System.Windows.Forms.CheckBox()
        Me.chl22 = New System.Windows.Forms.CheckBox()
        Me.chl21 = New System.Windows.Forms.CheckBox()
        Me.chl20 = New System.Windows.Forms.CheckBox()
        Me.chl19 = New System.Windows.Forms.CheckBox()
        Me.chl49 = New System.Windows.Forms.CheckBox()
        Me.chl48 = New System.Windows.Forms.CheckBox()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.chl47 = New System.Windows.Forms.CheckBox()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.chl18 = New System.Windows.Forms.CheckBox()
        Me.chl17 = New System.Windows.Forms.CheckBox()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.chl16 = New System.Windows.Forms.CheckBox()
        Me.chl15 = New System.Windows.Forms.CheckBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.chl14 = New System.Windows.Forms.CheckBox()
        Me.chl13 = New System.Windows.Forms.CheckBox()
        Me.chl12 = New System.Windows.Forms.CheckBox()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.chl11 = New System.Windows.Forms.CheckBox()
        Me.chl10 = New System.Windows.Forms.CheckBox()
        Me.chl9 = New System.Windows.Forms.CheckBox()
        Me.chl8 = New System.Windows.Forms.CheckBox()
        Me.chl7 = New System.Windows.Forms.CheckBox()
        Me.chl6 = New System.Windows.Forms.CheckBox()
        Me.chl5 = New System.Windows.Forms.CheckBox()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.chl3 = New System.Windows.Forms.CheckBox()
        Me.chl2 = New System.Windows.Forms.CheckBox()
        Me.chl1 = New System.Windows.Forms.CheckBox()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.mtime1 = New System.Windows.Forms.NumericUpDown()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.ChkRecomendarBackup = New System.Windows.Forms.CheckBox()
        Me.chkMakeBackup = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PnlPartners = New System.Windows.Forms.Panel()
        Me.gpAutoSoporte = New System.Windows.Forms.GroupBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.cmdFixDate = New System.Windows.Forms.Button()
        Me.Gpp2 = New System.Windows.Forms.GroupBox()
        Me.BtnNewEmpresa = New System.Windows.Forms.Button()
        Me.BtnImplementaFct = New System.Windows.Forms.Button()
        Me.BtnEditTax = New System.Windows.Forms.Button()
        Me.BtnFechafix = New System.Windows.Forms.Button()
        Me.BtnCorrlativoFix = New System.Windows.Forms.Button()
        Me.Gpp1 = New System.Windows.Forms.GroupBox()
        Me.cmdStrasarTodoDB = New System.Windows.Forms.Button()
        Me.btnAtrasar10 = New System.Windows.Forms.Button()
        Me.btnKillAct = New System.Windows.Forms.Button()
        Me.btnImplemenCtrlCobro = New System.Windows.Forms.Button()
        Me.btnAtrasar1 = New System.Windows.Forms.Button()
        Me.BtnResetKets = New System.Windows.Forms.Button()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label273 = New System.Windows.Forms.Label()
        Me.cmbEquipoDefault = New System.Windows.Forms.ComboBox()
        Me.TxtSerieNumberB = New System.Windows.Forms.TextBox()
        Me.Label272 = New System.Windows.Forms.Label()
        Me.TabGlobal.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpcursos.SuspendLayout()
        Me.grpcolegios.SuspendLayout()
        CType(Me.txtdescuento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabpagex.SuspendLayout()
        CType(Me.Nutotales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        CType(Me.Pbsello, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbfondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboxlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage19.SuspendLayout()
        CType(Me.nsobregiro1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.g11.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.nucopiafactAlterna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucopiremote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucopiafact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.TabLocal.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GHuella.SuspendLayout()
        Me.G4.SuspendLayout()
        Me.G3.SuspendLayout()
        Me.G1.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.pnloptnouse.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        CType(Me.mtime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.PnlPartners.SuspendLayout()
        Me.gpAutoSoporte.SuspendLayout()
        Me.Gpp2.SuspendLayout()
        Me.Gpp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabGlobal
        '
        Me.TabGlobal.Controls.Add(Me.TabPage1)
        Me.TabGlobal.Controls.Add(Me.TabPage2)
        Me.TabGlobal.Controls.Add(Me.Tabpagex)
        Me.TabGlobal.Controls.Add(Me.TabPage5)
        Me.TabGlobal.Controls.Add(Me.TabPage8)
        Me.TabGlobal.Controls.Add(Me.TabPage9)
        Me.TabGlobal.Controls.Add(Me.TabPage7)
        Me.TabGlobal.Controls.Add(Me.TabPage6)
        Me.TabGlobal.Controls.Add(Me.TabPage18)
        Me.TabGlobal.Controls.Add(Me.TabPage19)
        Me.TabGlobal.Controls.Add(Me.TabPage3)
        Me.TabGlobal.Controls.Add(Me.TabPage17)
        Me.TabGlobal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGlobal.Location = New System.Drawing.Point(3, 3)
        Me.TabGlobal.Name = "TabGlobal"
        Me.TabGlobal.SelectedIndex = 0
        Me.TabGlobal.Size = New System.Drawing.Size(750, 470)
        Me.TabGlobal.TabIndex = 49
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.Label181)
        Me.TabPage1.Controls.Add(Me.Label182)
        Me.TabPage1.Controls.Add(Me.lblbasever)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Label69)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TxtMensajeINAlldocs)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.TxtMensajeInAlldocsFiscales)
        Me.TabPage1.Controls.Add(Me.Label105)
        Me.TabPage1.Controls.Add(Me.TxtmensajeFacturayNotas)
        Me.TabPage1.Controls.Add(Me.txtotrose)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txttelefonoe)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtdireccione)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtrifempresa)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtnameenpresa)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label86)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(742, 444)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(178, 184)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(166, 17)
        Me.Label41.TabIndex = 394
        Me.Label41.Text = "Mensajes en Documentos"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(584, 31)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(130, 101)
        Me.PictureBox2.TabIndex = 392
        Me.PictureBox2.TabStop = False
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.Firebrick
        Me.Label181.Location = New System.Drawing.Point(642, 236)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(66, 13)
        Me.Label181.TabIndex = 391
        Me.Label181.Text = "Max 60 Car."
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Firebrick
        Me.Label182.Location = New System.Drawing.Point(642, 188)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(72, 13)
        Me.Label182.TabIndex = 390
        Me.Label182.Text = "Max 200 Car."
        '
        'lblbasever
        '
        Me.lblbasever.AutoSize = True
        Me.lblbasever.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbasever.Location = New System.Drawing.Point(577, 315)
        Me.lblbasever.Name = "lblbasever"
        Me.lblbasever.Size = New System.Drawing.Size(22, 17)
        Me.lblbasever.TabIndex = 375
        Me.lblbasever.Text = "01"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(523, 315)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 17)
        Me.Label71.TabIndex = 374
        Me.Label71.Text = "Versión:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Firebrick
        Me.Label72.Location = New System.Drawing.Point(362, 318)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(155, 13)
        Me.Label72.TabIndex = 373
        Me.Label72.Text = "Información de Base de Datos"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(232, 315)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(22, 17)
        Me.Label69.TabIndex = 372
        Me.Label69.Text = "01"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(178, 315)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(54, 17)
        Me.Label67.TabIndex = 371
        Me.Label67.Text = "Versión:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Firebrick
        Me.Label66.Location = New System.Drawing.Point(37, 318)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(135, 13)
        Me.Label66.TabIndex = 370
        Me.Label66.Text = "Información del programa"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(12, 256)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 22)
        Me.Label19.TabIndex = 368
        Me.Label19.Text = "En todos los Documentos"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMensajeINAlldocs
        '
        Me.TxtMensajeINAlldocs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensajeINAlldocs.Location = New System.Drawing.Point(178, 256)
        Me.TxtMensajeINAlldocs.MaxLength = 60
        Me.TxtMensajeINAlldocs.Name = "TxtMensajeINAlldocs"
        Me.TxtMensajeINAlldocs.ReadOnly = True
        Me.TxtMensajeINAlldocs.Size = New System.Drawing.Size(458, 25)
        Me.TxtMensajeINAlldocs.TabIndex = 367
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(13, 230)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(160, 22)
        Me.Label36.TabIndex = 366
        Me.Label36.Text = "En Documentos Fiscales"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMensajeInAlldocsFiscales
        '
        Me.TxtMensajeInAlldocsFiscales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensajeInAlldocsFiscales.Location = New System.Drawing.Point(178, 230)
        Me.TxtMensajeInAlldocsFiscales.MaxLength = 60
        Me.TxtMensajeInAlldocsFiscales.Name = "TxtMensajeInAlldocsFiscales"
        Me.TxtMensajeInAlldocsFiscales.ReadOnly = True
        Me.TxtMensajeInAlldocsFiscales.Size = New System.Drawing.Size(458, 25)
        Me.TxtMensajeInAlldocsFiscales.TabIndex = 365
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(12, 204)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(160, 22)
        Me.Label105.TabIndex = 364
        Me.Label105.Text = "En Facturas y Notas"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtmensajeFacturayNotas
        '
        Me.TxtmensajeFacturayNotas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtmensajeFacturayNotas.Location = New System.Drawing.Point(178, 204)
        Me.TxtmensajeFacturayNotas.MaxLength = 200
        Me.TxtmensajeFacturayNotas.Name = "TxtmensajeFacturayNotas"
        Me.TxtmensajeFacturayNotas.ReadOnly = True
        Me.TxtmensajeFacturayNotas.Size = New System.Drawing.Size(506, 25)
        Me.TxtmensajeFacturayNotas.TabIndex = 359
        '
        'txtotrose
        '
        Me.txtotrose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotrose.Location = New System.Drawing.Point(178, 132)
        Me.txtotrose.MaxLength = 100
        Me.txtotrose.Name = "txtotrose"
        Me.txtotrose.ReadOnly = True
        Me.txtotrose.Size = New System.Drawing.Size(398, 25)
        Me.txtotrose.TabIndex = 358
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 22)
        Me.Label5.TabIndex = 357
        Me.Label5.Text = "Otros"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttelefonoe
        '
        Me.txttelefonoe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttelefonoe.Location = New System.Drawing.Point(178, 106)
        Me.txttelefonoe.MaxLength = 60
        Me.txttelefonoe.Name = "txttelefonoe"
        Me.txttelefonoe.ReadOnly = True
        Me.txttelefonoe.Size = New System.Drawing.Size(398, 25)
        Me.txttelefonoe.TabIndex = 356
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 22)
        Me.Label4.TabIndex = 355
        Me.Label4.Text = "Teléfono"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdireccione
        '
        Me.txtdireccione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdireccione.Location = New System.Drawing.Point(178, 80)
        Me.txtdireccione.MaxLength = 200
        Me.txtdireccione.Name = "txtdireccione"
        Me.txtdireccione.ReadOnly = True
        Me.txtdireccione.Size = New System.Drawing.Size(398, 25)
        Me.txtdireccione.TabIndex = 354
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 22)
        Me.Label3.TabIndex = 353
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifempresa
        '
        Me.txtrifempresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtrifempresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrifempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrifempresa.Location = New System.Drawing.Point(178, 54)
        Me.txtrifempresa.MaxLength = 22
        Me.txtrifempresa.Name = "txtrifempresa"
        Me.txtrifempresa.ReadOnly = True
        Me.txtrifempresa.Size = New System.Drawing.Size(170, 25)
        Me.txtrifempresa.TabIndex = 352
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 22)
        Me.Label2.TabIndex = 351
        Me.Label2.Text = "Registro Fiscal (RIF/RUT/..)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnameenpresa
        '
        Me.txtnameenpresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtnameenpresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnameenpresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnameenpresa.Location = New System.Drawing.Point(178, 28)
        Me.txtnameenpresa.MaxLength = 200
        Me.txtnameenpresa.Name = "txtnameenpresa"
        Me.txtnameenpresa.ReadOnly = True
        Me.txtnameenpresa.Size = New System.Drawing.Size(398, 25)
        Me.txtnameenpresa.TabIndex = 350
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 22)
        Me.Label1.TabIndex = 349
        Me.Label1.Text = "Nombre de Institución"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.DarkCyan
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(3, 3)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(736, 18)
        Me.Label86.TabIndex = 314
        Me.Label86.Text = "Datos del Colegio / Instituto"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ChKCuentasenDivisas)
        Me.TabPage2.Controls.Add(Me.grpcursos)
        Me.TabPage2.Controls.Add(Me.grpcolegios)
        Me.TabPage2.Controls.Add(Me.cmbmode)
        Me.TabPage2.Controls.Add(Me.Label90)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.txtdescuento)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.chkimprimealfinal)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(742, 444)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Básicos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ChKCuentasenDivisas
        '
        Me.ChKCuentasenDivisas.AutoSize = True
        Me.ChKCuentasenDivisas.Enabled = False
        Me.ChKCuentasenDivisas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChKCuentasenDivisas.Location = New System.Drawing.Point(372, 171)
        Me.ChKCuentasenDivisas.Name = "ChKCuentasenDivisas"
        Me.ChKCuentasenDivisas.Size = New System.Drawing.Size(287, 19)
        Me.ChKCuentasenDivisas.TabIndex = 363
        Me.ChKCuentasenDivisas.Text = "Manejar cuentas por cobrar y pagar en Moneda A"
        Me.ChKCuentasenDivisas.UseVisualStyleBackColor = True
        '
        'grpcursos
        '
        Me.grpcursos.Controls.Add(Me.chkpagocurso)
        Me.grpcursos.Enabled = False
        Me.grpcursos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpcursos.Location = New System.Drawing.Point(14, 256)
        Me.grpcursos.Name = "grpcursos"
        Me.grpcursos.Size = New System.Drawing.Size(331, 96)
        Me.grpcursos.TabIndex = 322
        Me.grpcursos.TabStop = False
        Me.grpcursos.Text = "Opciones por Cursos"
        '
        'chkpagocurso
        '
        Me.chkpagocurso.AutoSize = True
        Me.chkpagocurso.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpagocurso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpagocurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpagocurso.Location = New System.Drawing.Point(9, 28)
        Me.chkpagocurso.Name = "chkpagocurso"
        Me.chkpagocurso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpagocurso.Size = New System.Drawing.Size(262, 21)
        Me.chkpagocurso.TabIndex = 297
        Me.chkpagocurso.Text = "Pagar a Profesores por Planes de Curso"
        Me.chkpagocurso.UseVisualStyleBackColor = False
        '
        'grpcolegios
        '
        Me.grpcolegios.Controls.Add(Me.Label47)
        Me.grpcolegios.Controls.Add(Me.chksimultaneos)
        Me.grpcolegios.Controls.Add(Me.Label85)
        Me.grpcolegios.Controls.Add(Me.cmbinicia)
        Me.grpcolegios.Enabled = False
        Me.grpcolegios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpcolegios.Location = New System.Drawing.Point(14, 91)
        Me.grpcolegios.Name = "grpcolegios"
        Me.grpcolegios.Size = New System.Drawing.Size(331, 159)
        Me.grpcolegios.TabIndex = 321
        Me.grpcolegios.TabStop = False
        Me.grpcolegios.Text = "Opciones por Colegio"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(6, 103)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(355, 34)
        Me.Label47.TabIndex = 324
        Me.Label47.Text = "Esta función aplica solo si desea inscribir un mismo alumno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en varios grados simultaneamente."
        '
        'chksimultaneos
        '
        Me.chksimultaneos.AutoSize = True
        Me.chksimultaneos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksimultaneos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksimultaneos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksimultaneos.Location = New System.Drawing.Point(9, 80)
        Me.chksimultaneos.Name = "chksimultaneos"
        Me.chksimultaneos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksimultaneos.Size = New System.Drawing.Size(201, 21)
        Me.chksimultaneos.TabIndex = 322
        Me.chksimultaneos.Text = "Permitir Periodos simultaneos"
        Me.chksimultaneos.UseVisualStyleBackColor = False
        '
        'Label85
        '
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(6, 21)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(229, 25)
        Me.Label85.TabIndex = 319
        Me.Label85.Text = "Mes de Inicio de Periodo Escolar"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbinicia
        '
        Me.cmbinicia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbinicia.FormattingEnabled = True
        Me.cmbinicia.Location = New System.Drawing.Point(9, 49)
        Me.cmbinicia.Name = "cmbinicia"
        Me.cmbinicia.Size = New System.Drawing.Size(226, 25)
        Me.cmbinicia.TabIndex = 320
        '
        'cmbmode
        '
        Me.cmbmode.Enabled = False
        Me.cmbmode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmode.FormattingEnabled = True
        Me.cmbmode.Location = New System.Drawing.Point(14, 60)
        Me.cmbmode.Name = "cmbmode"
        Me.cmbmode.Size = New System.Drawing.Size(331, 25)
        Me.cmbmode.TabIndex = 318
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Maroon
        Me.Label90.Location = New System.Drawing.Point(372, 47)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(294, 90)
        Me.Label90.TabIndex = 317
        Me.Label90.Text = "Explicacion"
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(11, 32)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(286, 25)
        Me.Label89.TabIndex = 316
        Me.Label89.Text = "Modo de Operación del Colegio / Instituto"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.DarkCyan
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(3, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(736, 18)
        Me.Label24.TabIndex = 315
        Me.Label24.Text = "Opciones Basicas de Funcionamiento"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(369, 210)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(159, 17)
        Me.Label54.TabIndex = 301
        Me.Label54.Text = "Opciones de Descuentos"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(369, 284)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(129, 17)
        Me.Label53.TabIndex = 300
        Me.Label53.Text = "Opcion de Reportes"
        '
        'txtdescuento
        '
        Me.txtdescuento.Enabled = False
        Me.txtdescuento.Location = New System.Drawing.Point(372, 252)
        Me.txtdescuento.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.Size = New System.Drawing.Size(51, 20)
        Me.txtdescuento.TabIndex = 295
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label55.Location = New System.Drawing.Point(429, 251)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(69, 17)
        Me.Label55.TabIndex = 292
        Me.Label55.Text = "Porcentaje"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(369, 233)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(204, 17)
        Me.Label45.TabIndex = 288
        Me.Label45.Text = "Maximo porcentaje de descuento"
        '
        'chkimprimealfinal
        '
        Me.chkimprimealfinal.AutoSize = True
        Me.chkimprimealfinal.Enabled = False
        Me.chkimprimealfinal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkimprimealfinal.Location = New System.Drawing.Point(372, 301)
        Me.chkimprimealfinal.Name = "chkimprimealfinal"
        Me.chkimprimealfinal.Size = New System.Drawing.Size(315, 21)
        Me.chkimprimealfinal.TabIndex = 283
        Me.chkimprimealfinal.Text = "Imprimir detalle de movimientos al finalizar el día"
        Me.chkimprimealfinal.UseVisualStyleBackColor = True
        '
        'Tabpagex
        '
        Me.Tabpagex.Controls.Add(Me.Label153)
        Me.Tabpagex.Controls.Add(Me.TxtUnidadTributaria)
        Me.Tabpagex.Controls.Add(Me.lblmonedab)
        Me.Tabpagex.Controls.Add(Me.lblmonedaa)
        Me.Tabpagex.Controls.Add(Me.Label49)
        Me.Tabpagex.Controls.Add(Me.btnmoneychangue)
        Me.Tabpagex.Controls.Add(Me.Label213)
        Me.Tabpagex.Controls.Add(Me.Label23)
        Me.Tabpagex.Controls.Add(Me.Label130)
        Me.Tabpagex.Controls.Add(Me.Label215)
        Me.Tabpagex.Controls.Add(Me.cmbmoneda)
        Me.Tabpagex.Controls.Add(Me.chkSiPvpOtra)
        Me.Tabpagex.Controls.Add(Me.Label7)
        Me.Tabpagex.Controls.Add(Me.Label40)
        Me.Tabpagex.Controls.Add(Me.Nutotales)
        Me.Tabpagex.Controls.Add(Me.Label17)
        Me.Tabpagex.Controls.Add(Me.Label15)
        Me.Tabpagex.Controls.Add(Me.cmbmonedappal)
        Me.Tabpagex.Controls.Add(Me.Label174)
        Me.Tabpagex.Controls.Add(Me.Label173)
        Me.Tabpagex.Controls.Add(Me.Label172)
        Me.Tabpagex.Controls.Add(Me.Label98)
        Me.Tabpagex.Controls.Add(Me.Label171)
        Me.Tabpagex.Controls.Add(Me.lbltaxname)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

End Class

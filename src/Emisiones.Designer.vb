<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Emisiones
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ltipo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ldoc = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lctrl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lserial = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lfecha = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lhora = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lvence = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lcondicion = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lequipo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lusuario = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbltasacambio1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblvtasaCambioX = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblPorcenDescGlogalFCT = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lafec = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ldateafec = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbldir = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbltel = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblidalumno = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblalumno = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblgradoseccion = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblidterceros = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lbla4 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lble1 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lble2 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lble3 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblsubtotal = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lbldescuento = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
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
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.LblTotalNota = New System.Windows.Forms.Label()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lp1
        '
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(900, 26)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = "Documento"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblMensaje)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.lblidterceros)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.lblgradoseccion)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.lblalumno)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.lblidalumno)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.lbltel)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.lbldir)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.lblrif)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.lblcliente)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.lblidcliente)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.lblprr)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.lbligtf)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.ldateafec)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lafec)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblPorcenDescGlogalFCT)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.lblvtasaCambioX)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lbltasacambio1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lblmoneda)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lusuario)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.lequipo)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lcondicion)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lvence)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lhora)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lfecha)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblpedido)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lserial)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lctrl)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ldoc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ltipo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 168)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tipo"
        '
        'ltipo
        '
        Me.ltipo.Location = New System.Drawing.Point(98, 4)
        Me.ltipo.ForeColor = System.Drawing.Color.Navy
        Me.ltipo.Name = "ltipo"
        Me.ltipo.Size = New System.Drawing.Size(128, 18)
        Me.ltipo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(228, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Número"
        '
        'ldoc
        '
        Me.ldoc.Location = New System.Drawing.Point(320, 4)
        Me.ldoc.ForeColor = System.Drawing.Color.Navy
        Me.ldoc.Name = "ldoc"
        Me.ldoc.Size = New System.Drawing.Size(128, 18)
        Me.ldoc.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(450, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Control"
        '
        'lctrl
        '
        Me.lctrl.Location = New System.Drawing.Point(542, 4)
        Me.lctrl.ForeColor = System.Drawing.Color.Navy
        Me.lctrl.Name = "lctrl"
        Me.lctrl.Size = New System.Drawing.Size(128, 18)
        Me.lctrl.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(672, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Serial"
        '
        'lserial
        '
        Me.lserial.Location = New System.Drawing.Point(764, 4)
        Me.lserial.ForeColor = System.Drawing.Color.Navy
        Me.lserial.Name = "lserial"
        Me.lserial.Size = New System.Drawing.Size(128, 18)
        Me.lserial.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Pedido"
        '
        'lblpedido
        '
        Me.lblpedido.Location = New System.Drawing.Point(98, 24)
        Me.lblpedido.ForeColor = System.Drawing.Color.Navy
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(128, 18)
        Me.lblpedido.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(228, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Fecha"
        '
        'lfecha
        '
        Me.lfecha.Location = New System.Drawing.Point(320, 24)
        Me.lfecha.ForeColor = System.Drawing.Color.Navy
        Me.lfecha.Name = "lfecha"
        Me.lfecha.Size = New System.Drawing.Size(128, 18)
        Me.lfecha.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(450, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 18)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Hora"
        '
        'lhora
        '
        Me.lhora.Location = New System.Drawing.Point(542, 24)
        Me.lhora.ForeColor = System.Drawing.Color.Navy
        Me.lhora.Name = "lhora"
        Me.lhora.Size = New System.Drawing.Size(128, 18)
        Me.lhora.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(672, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 18)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Vence"
        '
        'lvence
        '
        Me.lvence.Location = New System.Drawing.Point(764, 24)
        Me.lvence.ForeColor = System.Drawing.Color.Navy
        Me.lvence.Name = "lvence"
        Me.lvence.Size = New System.Drawing.Size(128, 18)
        Me.lvence.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 18)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Condición"
        '
        'lcondicion
        '
        Me.lcondicion.Location = New System.Drawing.Point(98, 44)
        Me.lcondicion.ForeColor = System.Drawing.Color.Navy
        Me.lcondicion.Name = "lcondicion"
        Me.lcondicion.Size = New System.Drawing.Size(128, 18)
        Me.lcondicion.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(228, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 18)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Equipo"
        '
        'lequipo
        '
        Me.lequipo.Location = New System.Drawing.Point(320, 44)
        Me.lequipo.ForeColor = System.Drawing.Color.Navy
        Me.lequipo.Name = "lequipo"
        Me.lequipo.Size = New System.Drawing.Size(128, 18)
        Me.lequipo.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(450, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 18)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Usuario"
        '
        'lusuario
        '
        Me.lusuario.Location = New System.Drawing.Point(542, 44)
        Me.lusuario.ForeColor = System.Drawing.Color.Navy
        Me.lusuario.Name = "lusuario"
        Me.lusuario.Size = New System.Drawing.Size(128, 18)
        Me.lusuario.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(672, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 18)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Moneda"
        '
        'lblmoneda
        '
        Me.lblmoneda.Location = New System.Drawing.Point(764, 44)
        Me.lblmoneda.ForeColor = System.Drawing.Color.Navy
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(128, 18)
        Me.lblmoneda.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 18)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Tasa"
        '
        'lbltasacambio1
        '
        Me.lbltasacambio1.Location = New System.Drawing.Point(98, 64)
        Me.lbltasacambio1.ForeColor = System.Drawing.Color.Navy
        Me.lbltasacambio1.Name = "lbltasacambio1"
        Me.lbltasacambio1.Size = New System.Drawing.Size(128, 18)
        Me.lbltasacambio1.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(228, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 18)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Tasa Doc."
        '
        'lblvtasaCambioX
        '
        Me.lblvtasaCambioX.Location = New System.Drawing.Point(320, 64)
        Me.lblvtasaCambioX.ForeColor = System.Drawing.Color.Navy
        Me.lblvtasaCambioX.Name = "lblvtasaCambioX"
        Me.lblvtasaCambioX.Size = New System.Drawing.Size(128, 18)
        Me.lblvtasaCambioX.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(450, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 18)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "% Desc."
        '
        'lblPorcenDescGlogalFCT
        '
        Me.lblPorcenDescGlogalFCT.Location = New System.Drawing.Point(542, 64)
        Me.lblPorcenDescGlogalFCT.ForeColor = System.Drawing.Color.Navy
        Me.lblPorcenDescGlogalFCT.Name = "lblPorcenDescGlogalFCT"
        Me.lblPorcenDescGlogalFCT.Size = New System.Drawing.Size(128, 18)
        Me.lblPorcenDescGlogalFCT.TabIndex = 31
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(672, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 18)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Doc. Afectado"
        '
        'lafec
        '
        Me.lafec.Location = New System.Drawing.Point(764, 64)
        Me.lafec.ForeColor = System.Drawing.Color.Navy
        Me.lafec.Name = "lafec"
        Me.lafec.Size = New System.Drawing.Size(128, 18)
        Me.lafec.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 18)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Fecha Afectado"
        '
        'ldateafec
        '
        Me.ldateafec.Location = New System.Drawing.Point(98, 84)
        Me.ldateafec.ForeColor = System.Drawing.Color.Navy
        Me.ldateafec.Name = "ldateafec"
        Me.ldateafec.Size = New System.Drawing.Size(128, 18)
        Me.ldateafec.TabIndex = 35
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(228, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 18)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "IGTF"
        '
        'lbligtf
        '
        Me.lbligtf.Location = New System.Drawing.Point(320, 84)
        Me.lbligtf.ForeColor = System.Drawing.Color.Navy
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.Size = New System.Drawing.Size(128, 18)
        Me.lbligtf.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(450, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 18)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Prr"
        '
        'lblprr
        '
        Me.lblprr.Location = New System.Drawing.Point(542, 84)
        Me.lblprr.ForeColor = System.Drawing.Color.Navy
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Size = New System.Drawing.Size(128, 18)
        Me.lblprr.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(672, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 18)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "ID Cliente"
        '
        'lblidcliente
        '
        Me.lblidcliente.Location = New System.Drawing.Point(764, 84)
        Me.lblidcliente.ForeColor = System.Drawing.Color.Navy
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(128, 18)
        Me.lblidcliente.TabIndex = 41
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 18)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Cliente"
        '
        'lblcliente
        '
        Me.lblcliente.Location = New System.Drawing.Point(98, 104)
        Me.lblcliente.ForeColor = System.Drawing.Color.Navy
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(128, 18)
        Me.lblcliente.TabIndex = 43
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(228, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 18)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Rif"
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(320, 104)
        Me.lblrif.ForeColor = System.Drawing.Color.Navy
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(128, 18)
        Me.lblrif.TabIndex = 45
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(450, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 18)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Dirección"
        '
        'lbldir
        '
        Me.lbldir.Location = New System.Drawing.Point(542, 104)
        Me.lbldir.ForeColor = System.Drawing.Color.Navy
        Me.lbldir.Name = "lbldir"
        Me.lbldir.Size = New System.Drawing.Size(128, 18)
        Me.lbldir.TabIndex = 47
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(672, 104)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 18)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "Teléfono"
        '
        'lbltel
        '
        Me.lbltel.Location = New System.Drawing.Point(764, 104)
        Me.lbltel.ForeColor = System.Drawing.Color.Navy
        Me.lbltel.Name = "lbltel"
        Me.lbltel.Size = New System.Drawing.Size(128, 18)
        Me.lbltel.TabIndex = 49
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(6, 124)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 18)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "ID Alumno"
        '
        'lblidalumno
        '
        Me.lblidalumno.Location = New System.Drawing.Point(98, 124)
        Me.lblidalumno.ForeColor = System.Drawing.Color.Navy
        Me.lblidalumno.Name = "lblidalumno"
        Me.lblidalumno.Size = New System.Drawing.Size(128, 18)
        Me.lblidalumno.TabIndex = 51
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(228, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 18)
        Me.Label26.TabIndex = 52
        Me.Label26.Text = "Alumno"
        '
        'lblalumno
        '
        Me.lblalumno.Location = New System.Drawing.Point(320, 124)
        Me.lblalumno.ForeColor = System.Drawing.Color.Navy
        Me.lblalumno.Name = "lblalumno"
        Me.lblalumno.Size = New System.Drawing.Size(128, 18)
        Me.lblalumno.TabIndex = 53
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(450, 124)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(90, 18)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Grado/Sección"
        '
        'lblgradoseccion
        '
        Me.lblgradoseccion.Location = New System.Drawing.Point(542, 124)
        Me.lblgradoseccion.ForeColor = System.Drawing.Color.Navy
        Me.lblgradoseccion.Name = "lblgradoseccion"
        Me.lblgradoseccion.Size = New System.Drawing.Size(128, 18)
        Me.lblgradoseccion.TabIndex = 55
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(672, 124)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 18)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = "Terceros"
        '
        'lblidterceros
        '
        Me.lblidterceros.Location = New System.Drawing.Point(764, 124)
        Me.lblidterceros.ForeColor = System.Drawing.Color.Navy
        Me.lblidterceros.Name = "lblidterceros"
        Me.lblidterceros.Size = New System.Drawing.Size(128, 18)
        Me.lblidterceros.TabIndex = 57
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(6, 144)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 18)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "Mensaje"
        '
        'lblMensaje
        '
        Me.lblMensaje.Location = New System.Drawing.Point(98, 144)
        Me.lblMensaje.ForeColor = System.Drawing.Color.Navy
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(128, 18)
        Me.lblMensaje.TabIndex = 59
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 36)
        Me.Panel2.TabIndex = 60
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(800, 4)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(90, 28)
        Me.btnsalir.TabIndex = 61
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 62
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.db1)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Detalles de Factura"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Db2)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Nota de Crédito"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbltotal)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.lbliva)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.lbldescuento)
        Me.Panel3.Controls.Add(Me.Label48)
        Me.Panel3.Controls.Add(Me.lblsubtotal)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.lble3)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.Controls.Add(Me.lble2)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.lble1)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.lbla4)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.lbla3)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.lbla2)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.lbla1)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(890, 66)
        Me.Panel3.TabIndex = 63
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(4, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 18)
        Me.Label40.TabIndex = 64
        Me.Label40.Text = "Base IVA1"
        '
        'lbla1
        '
        Me.lbla1.Location = New System.Drawing.Point(70, 4)
        Me.lbla1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(78, 18)
        Me.lbla1.TabIndex = 65
        Me.lbla1.Text = "0"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(150, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 18)
        Me.Label41.TabIndex = 66
        Me.Label41.Text = "Base IVA2"
        '
        'lbla2
        '
        Me.lbla2.Location = New System.Drawing.Point(216, 4)
        Me.lbla2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(78, 18)
        Me.lbla2.TabIndex = 67
        Me.lbla2.Text = "0"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(296, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 18)
        Me.Label42.TabIndex = 68
        Me.Label42.Text = "Base IVA3"
        '
        'lbla3
        '
        Me.lbla3.Location = New System.Drawing.Point(362, 4)
        Me.lbla3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(78, 18)
        Me.lbla3.TabIndex = 69
        Me.lbla3.Text = "0"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(442, 4)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(66, 18)
        Me.Label43.TabIndex = 70
        Me.Label43.Text = "Exento"
        '
        'lbla4
        '
        Me.lbla4.Location = New System.Drawing.Point(508, 4)
        Me.lbla4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbla4.Name = "lbla4"
        Me.lbla4.Size = New System.Drawing.Size(78, 18)
        Me.lbla4.TabIndex = 71
        Me.lbla4.Text = "0"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(588, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 18)
        Me.Label44.TabIndex = 72
        Me.Label44.Text = "IVA1"
        '
        'lble1
        '
        Me.lble1.Location = New System.Drawing.Point(654, 4)
        Me.lble1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lble1.Name = "lble1"
        Me.lble1.Size = New System.Drawing.Size(78, 18)
        Me.lble1.TabIndex = 73
        Me.lble1.Text = "0"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(734, 4)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(66, 18)
        Me.Label45.TabIndex = 74
        Me.Label45.Text = "IVA2"
        '
        'lble2
        '
        Me.lble2.Location = New System.Drawing.Point(800, 4)
        Me.lble2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lble2.Name = "lble2"
        Me.lble2.Size = New System.Drawing.Size(78, 18)
        Me.lble2.TabIndex = 75
        Me.lble2.Text = "0"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(4, 34)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(66, 18)
        Me.Label46.TabIndex = 76
        Me.Label46.Text = "IVA3"
        '
        'lble3
        '
        Me.lble3.Location = New System.Drawing.Point(70, 34)
        Me.lble3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lble3.Name = "lble3"
        Me.lble3.Size = New System.Drawing.Size(78, 18)
        Me.lble3.TabIndex = 77
        Me.lble3.Text = "0"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(150, 34)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(66, 18)
        Me.Label47.TabIndex = 78
        Me.Label47.Text = "Sub Total"
        '
        'lblsubtotal
        '
        Me.lblsubtotal.Location = New System.Drawing.Point(216, 34)
        Me.lblsubtotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblsubtotal.Name = "lblsubtotal"
        Me.lblsubtotal.Size = New System.Drawing.Size(78, 18)
        Me.lblsubtotal.TabIndex = 79
        Me.lblsubtotal.Text = "0"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(296, 34)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(66, 18)
        Me.Label48.TabIndex = 80
        Me.Label48.Text = "Descuento"
        '
        'lbldescuento
        '
        Me.lbldescuento.Location = New System.Drawing.Point(362, 34)
        Me.lbldescuento.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbldescuento.Name = "lbldescuento"
        Me.lbldescuento.Size = New System.Drawing.Size(78, 18)
        Me.lbldescuento.TabIndex = 81
        Me.lbldescuento.Text = "0"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(442, 34)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(66, 18)
        Me.Label49.TabIndex = 82
        Me.Label49.Text = "Impuesto"
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(508, 34)
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(78, 18)
        Me.lbliva.TabIndex = 83
        Me.lbliva.Text = "0"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(588, 34)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(66, 18)
        Me.Label50.TabIndex = 84
        Me.Label50.Text = "Total"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(654, 34)
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(78, 18)
        Me.lbltotal.TabIndex = 85
        Me.lbltotal.Text = "0"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.ReadOnly = True
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 86
        '
        'Column1
        '
        Me.Column1.HeaderText = "Cant."
        Me.Column1.Width = 50
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Código"
        Me.Column2.Width = 80
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Descripción"
        Me.Column3.Width = 260
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Precio Unit."
        Me.Column4.Width = 90
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Total"
        Me.Column5.Width = 90
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Impuesto"
        Me.Column6.Width = 70
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Unidad"
        Me.Column7.Width = 60
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Garantía"
        Me.Column8.Width = 80
        Me.Column8.Visible = False
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Departamento"
        Me.Column9.Width = 80
        Me.Column9.Visible = False
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Otros"
        Me.Column10.Width = 80
        Me.Column10.Visible = False
        Me.Column10.Name = "Column10"
        '
        'Column11
        '
        Me.Column11.HeaderText = "Extras"
        Me.Column11.Width = 80
        Me.Column11.Visible = False
        Me.Column11.Name = "Column11"
        '
        'Column12
        '
        Me.Column12.HeaderText = "Costo"
        Me.Column12.Width = 80
        Me.Column12.Visible = False
        Me.Column12.Name = "Column12"
        '
        'Column13
        '
        Me.Column13.HeaderText = "Obliga"
        Me.Column13.Width = 80
        Me.Column13.Visible = False
        Me.Column13.Name = "Column13"
        '
        'Column14
        '
        Me.Column14.HeaderText = "CCE"
        Me.Column14.Width = 80
        Me.Column14.Visible = False
        Me.Column14.Name = "Column14"
        '
        'Column15
        '
        Me.Column15.HeaderText = "ID Alumno"
        Me.Column15.Width = 80
        Me.Column15.Visible = False
        Me.Column15.Name = "Column15"
        '
        'Column16
        '
        Me.Column16.HeaderText = "Curso/Grado"
        Me.Column16.Width = 80
        Me.Column16.Visible = False
        Me.Column16.Name = "Column16"
        '
        'Column17
        '
        Me.Column17.HeaderText = "Alumno"
        Me.Column17.Width = 80
        Me.Column17.Visible = False
        Me.Column17.Name = "Column17"
        '
        'Column18
        '
        Me.Column18.HeaderText = "Datos"
        Me.Column18.Width = 80
        Me.Column18.Visible = False
        Me.Column18.Name = "Column18"
        '
        'Column19
        '
        Me.Column19.HeaderText = "ID Grado"
        Me.Column19.Width = 80
        Me.Column19.Visible = False
        Me.Column19.Name = "Column19"
        '
        'Column20
        '
        Me.Column20.HeaderText = "Impuesto Valor"
        Me.Column20.Width = 80
        Me.Column20.Visible = False
        Me.Column20.Name = "Column20"
        '
        'Column21
        '
        Me.Column21.HeaderText = "Devueltos"
        Me.Column21.Width = 80
        Me.Column21.Visible = False
        Me.Column21.Name = "Column21"
        '
        'Column22
        '
        Me.Column22.HeaderText = "Terceros"
        Me.Column22.Width = 80
        Me.Column22.Visible = False
        Me.Column22.Name = "Column22"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LblTotalNota)
        Me.Panel4.Controls.Add(Me.Label60)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(890, 30)
        Me.Panel4.TabIndex = 87
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(600, 6)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(120, 18)
        Me.Label60.TabIndex = 88
        Me.Label60.Text = "Total Nota"
        '
        'LblTotalNota
        '
        Me.LblTotalNota.Location = New System.Drawing.Point(722, 6)
        Me.LblTotalNota.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblTotalNota.Name = "LblTotalNota"
        Me.LblTotalNota.Size = New System.Drawing.Size(120, 18)
        Me.LblTotalNota.TabIndex = 89
        Me.LblTotalNota.Text = "0"
        '
        'Db2
        '
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column31, Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column44, Me.Column45, Me.Column46, Me.Column47, Me.Column48, Me.Column49, Me.Column50, Me.Column51, Me.Column52})
        Me.Db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db2.ReadOnly = True
        Me.Db2.Name = "Db2"
        Me.Db2.TabIndex = 90
        '
        'Column31
        '
        Me.Column31.HeaderText = "Cant."
        Me.Column31.Width = 50
        Me.Column31.Name = "Column31"
        '
        'Column32
        '
        Me.Column32.HeaderText = "Código"
        Me.Column32.Width = 80
        Me.Column32.Name = "Column32"
        '
        'Column33
        '
        Me.Column33.HeaderText = "Descripción"
        Me.Column33.Width = 260
        Me.Column33.Name = "Column33"
        '
        'Column34
        '
        Me.Column34.HeaderText = "Precio Unit."
        Me.Column34.Width = 90
        Me.Column34.Name = "Column34"
        '
        'Column35
        '
        Me.Column35.HeaderText = "Total"
        Me.Column35.Width = 90
        Me.Column35.Name = "Column35"
        '
        'Column36
        '
        Me.Column36.HeaderText = "Impuesto"
        Me.Column36.Width = 70
        Me.Column36.Name = "Column36"
        '
        'Column37
        '
        Me.Column37.HeaderText = "Unidad"
        Me.Column37.Width = 60
        Me.Column37.Name = "Column37"
        '
        'Column38
        '
        Me.Column38.HeaderText = "Garantía"
        Me.Column38.Width = 80
        Me.Column38.Visible = False
        Me.Column38.Name = "Column38"
        '
        'Column39
        '
        Me.Column39.HeaderText = "Departamento"
        Me.Column39.Width = 80
        Me.Column39.Visible = False
        Me.Column39.Name = "Column39"
        '
        'Column40
        '
        Me.Column40.HeaderText = "Otros"
        Me.Column40.Width = 80
        Me.Column40.Visible = False
        Me.Column40.Name = "Column40"
        '
        'Column41
        '
        Me.Column41.HeaderText = "Extras"
        Me.Column41.Width = 80
        Me.Column41.Visible = False
        Me.Column41.Name = "Column41"
        '
        'Column42
        '
        Me.Column42.HeaderText = "Costo"
        Me.Column42.Width = 80
        Me.Column42.Visible = False
        Me.Column42.Name = "Column42"
        '
        'Column43
        '
        Me.Column43.HeaderText = "Obliga"
        Me.Column43.Width = 80
        Me.Column43.Visible = False
        Me.Column43.Name = "Column43"
        '
        'Column44
        '
        Me.Column44.HeaderText = "CCE"
        Me.Column44.Width = 80
        Me.Column44.Visible = False
        Me.Column44.Name = "Column44"
        '
        'Column45
        '
        Me.Column45.HeaderText = "ID Alumno"
        Me.Column45.Width = 80
        Me.Column45.Visible = False
        Me.Column45.Name = "Column45"
        '
        'Column46
        '
        Me.Column46.HeaderText = "Curso/Grado"
        Me.Column46.Width = 80
        Me.Column46.Visible = False
        Me.Column46.Name = "Column46"
        '
        'Column47
        '
        Me.Column47.HeaderText = "Alumno"
        Me.Column47.Width = 80
        Me.Column47.Visible = False
        Me.Column47.Name = "Column47"
        '
        'Column48
        '
        Me.Column48.HeaderText = "Datos"
        Me.Column48.Width = 80
        Me.Column48.Visible = False
        Me.Column48.Name = "Column48"
        '
        'Column49
        '
        Me.Column49.HeaderText = "ID Grado"
        Me.Column49.Width = 80
        Me.Column49.Visible = False
        Me.Column49.Name = "Column49"
        '
        'Column50
        '
        Me.Column50.HeaderText = "Impuesto Valor"
        Me.Column50.Width = 80
        Me.Column50.Visible = False
        Me.Column50.Name = "Column50"
        '
        'Column51
        '
        Me.Column51.HeaderText = "Devueltos"
        Me.Column51.Width = 80
        Me.Column51.Visible = False
        Me.Column51.Name = "Column51"
        '
        'Column52
        '
        Me.Column52.HeaderText = "Terceros"
        Me.Column52.Width = 80
        Me.Column52.Visible = False
        Me.Column52.Name = "Column52"
        '
        'Emisiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Text = "Documento Emitido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lp1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Emisiones"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ltipo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ldoc As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lctrl As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lserial As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lfecha As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lhora As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lvence As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lcondicion As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lequipo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lusuario As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblmoneda As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbltasacambio1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblvtasaCambioX As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPorcenDescGlogalFCT As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lafec As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ldateafec As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbligtf As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblprr As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblcliente As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lbldir As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbltel As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblidalumno As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblalumno As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblgradoseccion As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblidterceros As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lbla1 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lbla2 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lbla3 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lbla4 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lble1 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lble2 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lble3 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblsubtotal As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lbldescuento As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents lbliva As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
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
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents LblTotalNota As System.Windows.Forms.Label
    Friend WithEvents Db2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

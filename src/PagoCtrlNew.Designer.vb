<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PagoCtrlNew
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblTipo = New System.Windows.Forms.Label()
        Me.LblTipoDoc = New System.Windows.Forms.Label()
        Me.LblAmbito = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblNrodoc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblFechaInicio = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblCedulaNro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblnombre = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.LblDeudaInicial = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblPagosPrevios = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblTotSaldoAFavor = New System.Windows.Forms.Label()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.LblFinal = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblPagado = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblOperador = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblEstation = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.LblEntraoSale = New System.Windows.Forms.Label()
        Me.LblCondicionarMonedas = New System.Windows.Forms.Label()
        Me.LblRegistarenMOneda = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lbllocalid = New System.Windows.Forms.Label()
        Me.LblNewParametrosX = New System.Windows.Forms.Label()
        Me.lblcodigoclass = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnAgregarPago = New System.Windows.Forms.Button()
        Me.BtnEliminarPago = New System.Windows.Forms.Button()
        Me.BtnProcesar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcodigoclass)
        Me.Panel1.Controls.Add(Me.LblNewParametrosX)
        Me.Panel1.Controls.Add(Me.lbllocalid)
        Me.Panel1.Controls.Add(Me.lblafavorC)
        Me.Panel1.Controls.Add(Me.lblafavorB)
        Me.Panel1.Controls.Add(Me.lblafavorA)
        Me.Panel1.Controls.Add(Me.LblRegistarenMOneda)
        Me.Panel1.Controls.Add(Me.LblCondicionarMonedas)
        Me.Panel1.Controls.Add(Me.LblEntraoSale)
        Me.Panel1.Controls.Add(Me.LblPedidoE)
        Me.Panel1.Controls.Add(Me.LblEstation)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.LblOperador)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.LblTasaCambio)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.LblPagado)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.LblFinal)
        Me.Panel1.Controls.Add(Me.Lbl2)
        Me.Panel1.Controls.Add(Me.LblTotSaldoAFavor)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LblPagosPrevios)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LblDeudaInicial)
        Me.Panel1.Controls.Add(Me.Lbl1)
        Me.Panel1.Controls.Add(Me.lblnombre)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LblCedulaNro)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.LblFechaInicio)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LblNrodoc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LblAmbito)
        Me.Panel1.Controls.Add(Me.LblTipoDoc)
        Me.Panel1.Controls.Add(Me.LblTipo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(820, 215)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'LblTipo
        '
        Me.LblTipo.Location = New System.Drawing.Point(10, 6)
        Me.LblTipo.Size = New System.Drawing.Size(500, 30)
        Me.LblTipo.Text = ""
        Me.LblTipo.Font = New System.Drawing.Font("Segoe UI", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipo.ForeColor = System.Drawing.Color.Navy
        Me.LblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTipo.Name = "LblTipo"
        Me.LblTipo.TabIndex = 1
        '
        'LblTipoDoc
        '
        Me.LblTipoDoc.Location = New System.Drawing.Point(520, 6)
        Me.LblTipoDoc.Size = New System.Drawing.Size(80, 30)
        Me.LblTipoDoc.Text = ""
        Me.LblTipoDoc.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTipoDoc.Name = "LblTipoDoc"
        Me.LblTipoDoc.TabIndex = 2
        '
        'LblAmbito
        '
        Me.LblAmbito.Location = New System.Drawing.Point(600, 6)
        Me.LblAmbito.Size = New System.Drawing.Size(210, 30)
        Me.LblAmbito.Text = ""
        Me.LblAmbito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblAmbito.Name = "LblAmbito"
        Me.LblAmbito.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 44)
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.Text = "Documento:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'LblNrodoc
        '
        Me.LblNrodoc.Location = New System.Drawing.Point(135, 44)
        Me.LblNrodoc.Size = New System.Drawing.Size(250, 22)
        Me.LblNrodoc.Text = ""
        Me.LblNrodoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblNrodoc.Name = "LblNrodoc"
        Me.LblNrodoc.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(400, 44)
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.Text = "Fecha:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'LblFechaInicio
        '
        Me.LblFechaInicio.Location = New System.Drawing.Point(525, 44)
        Me.LblFechaInicio.Size = New System.Drawing.Size(150, 22)
        Me.LblFechaInicio.Text = ""
        Me.LblFechaInicio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblFechaInicio.Name = "LblFechaInicio"
        Me.LblFechaInicio.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 70)
        Me.Label5.Size = New System.Drawing.Size(120, 22)
        Me.Label5.Text = "Cédula / RIF:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        '
        'LblCedulaNro
        '
        Me.LblCedulaNro.Location = New System.Drawing.Point(135, 70)
        Me.LblCedulaNro.Size = New System.Drawing.Size(250, 22)
        Me.LblCedulaNro.Text = ""
        Me.LblCedulaNro.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCedulaNro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCedulaNro.Name = "LblCedulaNro"
        Me.LblCedulaNro.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(400, 70)
        Me.Label6.Size = New System.Drawing.Size(120, 22)
        Me.Label6.Text = "Nombre:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(525, 70)
        Me.lblnombre.Size = New System.Drawing.Size(285, 22)
        Me.lblnombre.Text = ""
        Me.lblnombre.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.TabIndex = 11
        '
        'Lbl1
        '
        Me.Lbl1.Location = New System.Drawing.Point(10, 100)
        Me.Lbl1.Size = New System.Drawing.Size(120, 24)
        Me.Lbl1.Text = "Total Deuda"
        Me.Lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.TabIndex = 12
        '
        'LblDeudaInicial
        '
        Me.LblDeudaInicial.Location = New System.Drawing.Point(135, 100)
        Me.LblDeudaInicial.Size = New System.Drawing.Size(150, 24)
        Me.LblDeudaInicial.Text = "0"
        Me.LblDeudaInicial.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDeudaInicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDeudaInicial.Name = "LblDeudaInicial"
        Me.LblDeudaInicial.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(300, 100)
        Me.Label7.Size = New System.Drawing.Size(120, 24)
        Me.Label7.Text = "Pagos previos:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        '
        'LblPagosPrevios
        '
        Me.LblPagosPrevios.Location = New System.Drawing.Point(425, 100)
        Me.LblPagosPrevios.Size = New System.Drawing.Size(120, 24)
        Me.LblPagosPrevios.Text = "0"
        Me.LblPagosPrevios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagosPrevios.Name = "LblPagosPrevios"
        Me.LblPagosPrevios.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(555, 100)
        Me.Label8.Size = New System.Drawing.Size(120, 24)
        Me.Label8.Text = "Saldo a favor:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 16
        '
        'LblTotSaldoAFavor
        '
        Me.LblTotSaldoAFavor.Location = New System.Drawing.Point(680, 100)
        Me.LblTotSaldoAFavor.Size = New System.Drawing.Size(130, 24)
        Me.LblTotSaldoAFavor.Text = "0"
        Me.LblTotSaldoAFavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotSaldoAFavor.Name = "LblTotSaldoAFavor"
        Me.LblTotSaldoAFavor.TabIndex = 17
        '
        'Lbl2
        '
        Me.Lbl2.Location = New System.Drawing.Point(10, 130)
        Me.Lbl2.Size = New System.Drawing.Size(120, 30)
        Me.Lbl2.Text = "Total Ingreso"
        Me.Lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.TabIndex = 18
        '
        'LblFinal
        '
        Me.LblFinal.Location = New System.Drawing.Point(135, 130)
        Me.LblFinal.Size = New System.Drawing.Size(150, 30)
        Me.LblFinal.Text = "0"
        Me.LblFinal.Font = New System.Drawing.Font("Segoe UI", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFinal.Name = "LblFinal"
        Me.LblFinal.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(300, 130)
        Me.Label9.Size = New System.Drawing.Size(120, 30)
        Me.Label9.Text = "Registrado:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        '
        'LblPagado
        '
        Me.LblPagado.Location = New System.Drawing.Point(425, 130)
        Me.LblPagado.Size = New System.Drawing.Size(120, 30)
        Me.LblPagado.Text = "0"
        Me.LblPagado.Font = New System.Drawing.Font("Segoe UI", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagado.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblPagado.Name = "LblPagado"
        Me.LblPagado.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(555, 130)
        Me.Label10.Size = New System.Drawing.Size(120, 30)
        Me.Label10.Text = "Tasa de cambio:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.Location = New System.Drawing.Point(680, 130)
        Me.LblTasaCambio.Size = New System.Drawing.Size(130, 30)
        Me.LblTasaCambio.Text = "0"
        Me.LblTasaCambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 165)
        Me.Label11.Size = New System.Drawing.Size(120, 22)
        Me.Label11.Text = "Operador:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 24
        '
        'LblOperador
        '
        Me.LblOperador.Location = New System.Drawing.Point(135, 165)
        Me.LblOperador.Size = New System.Drawing.Size(250, 22)
        Me.LblOperador.Text = ""
        Me.LblOperador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblOperador.Name = "LblOperador"
        Me.LblOperador.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(400, 165)
        Me.Label12.Size = New System.Drawing.Size(120, 22)
        Me.Label12.Text = "Estación:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 26
        '
        'LblEstation
        '
        Me.LblEstation.Location = New System.Drawing.Point(525, 165)
        Me.LblEstation.Size = New System.Drawing.Size(285, 22)
        Me.LblEstation.Text = ""
        Me.LblEstation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEstation.Name = "LblEstation"
        Me.LblEstation.TabIndex = 27
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Location = New System.Drawing.Point(10, 190)
        Me.LblPedidoE.Size = New System.Drawing.Size(300, 22)
        Me.LblPedidoE.Text = ""
        Me.LblPedidoE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPedidoE.Name = "LblPedidoE"
        Me.LblPedidoE.TabIndex = 28
        '
        'LblEntraoSale
        '
        Me.LblEntraoSale.Location = New System.Drawing.Point(0, 0)
        Me.LblEntraoSale.Size = New System.Drawing.Size(10, 10)
        Me.LblEntraoSale.Text = "0"
        Me.LblEntraoSale.Visible = False
        Me.LblEntraoSale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEntraoSale.Name = "LblEntraoSale"
        Me.LblEntraoSale.TabIndex = 29
        '
        'LblCondicionarMonedas
        '
        Me.LblCondicionarMonedas.Location = New System.Drawing.Point(0, 0)
        Me.LblCondicionarMonedas.Size = New System.Drawing.Size(10, 10)
        Me.LblCondicionarMonedas.Text = "0"
        Me.LblCondicionarMonedas.Visible = False
        Me.LblCondicionarMonedas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCondicionarMonedas.Name = "LblCondicionarMonedas"
        Me.LblCondicionarMonedas.TabIndex = 30
        '
        'LblRegistarenMOneda
        '
        Me.LblRegistarenMOneda.Location = New System.Drawing.Point(0, 0)
        Me.LblRegistarenMOneda.Size = New System.Drawing.Size(10, 10)
        Me.LblRegistarenMOneda.Text = "0"
        Me.LblRegistarenMOneda.Visible = False
        Me.LblRegistarenMOneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRegistarenMOneda.Name = "LblRegistarenMOneda"
        Me.LblRegistarenMOneda.TabIndex = 31
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorA.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorA.Text = "0"
        Me.lblafavorA.Visible = False
        Me.lblafavorA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.TabIndex = 32
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorB.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorB.Text = "0"
        Me.lblafavorB.Visible = False
        Me.lblafavorB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.TabIndex = 33
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(0, 0)
        Me.lblafavorC.Size = New System.Drawing.Size(10, 10)
        Me.lblafavorC.Text = "0"
        Me.lblafavorC.Visible = False
        Me.lblafavorC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.TabIndex = 34
        '
        'lbllocalid
        '
        Me.lbllocalid.Location = New System.Drawing.Point(0, 0)
        Me.lbllocalid.Size = New System.Drawing.Size(10, 10)
        Me.lbllocalid.Text = "0"
        Me.lbllocalid.Visible = False
        Me.lbllocalid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbllocalid.Name = "lbllocalid"
        Me.lbllocalid.TabIndex = 35
        '
        'LblNewParametrosX
        '
        Me.LblNewParametrosX.Location = New System.Drawing.Point(0, 0)
        Me.LblNewParametrosX.Size = New System.Drawing.Size(10, 10)
        Me.LblNewParametrosX.Text = ""
        Me.LblNewParametrosX.Visible = False
        Me.LblNewParametrosX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblNewParametrosX.Name = "LblNewParametrosX"
        Me.LblNewParametrosX.TabIndex = 36
        '
        'lblcodigoclass
        '
        Me.lblcodigoclass.Location = New System.Drawing.Point(0, 0)
        Me.lblcodigoclass.Size = New System.Drawing.Size(10, 10)
        Me.lblcodigoclass.Text = ""
        Me.lblcodigoclass.Visible = False
        Me.lblcodigoclass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcodigoclass.Name = "lblcodigoclass"
        Me.lblcodigoclass.TabIndex = 37
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnSalir)
        Me.Panel2.Controls.Add(Me.BtnProcesar)
        Me.Panel2.Controls.Add(Me.BtnEliminarPago)
        Me.Panel2.Controls.Add(Me.BtnAgregarPago)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(820, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 38
        '
        'BtnAgregarPago
        '
        Me.BtnAgregarPago.Location = New System.Drawing.Point(10, 8)
        Me.BtnAgregarPago.Size = New System.Drawing.Size(170, 34)
        Me.BtnAgregarPago.Text = "Agregar Pago"
        Me.BtnAgregarPago.UseVisualStyleBackColor = True
        Me.BtnAgregarPago.Name = "BtnAgregarPago"
        Me.BtnAgregarPago.TabIndex = 39
        '
        'BtnEliminarPago
        '
        Me.BtnEliminarPago.Location = New System.Drawing.Point(190, 8)
        Me.BtnEliminarPago.Size = New System.Drawing.Size(150, 34)
        Me.BtnEliminarPago.Text = "Eliminar Pago"
        Me.BtnEliminarPago.UseVisualStyleBackColor = True
        Me.BtnEliminarPago.Enabled = False
        Me.BtnEliminarPago.Name = "BtnEliminarPago"
        Me.BtnEliminarPago.TabIndex = 40
        '
        'BtnProcesar
        '
        Me.BtnProcesar.Location = New System.Drawing.Point(470, 8)
        Me.BtnProcesar.Size = New System.Drawing.Size(200, 34)
        Me.BtnProcesar.Text = "Procesar y Emitir Recibo"
        Me.BtnProcesar.UseVisualStyleBackColor = True
        Me.BtnProcesar.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProcesar.Name = "BtnProcesar"
        Me.BtnProcesar.TabIndex = 41
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(680, 8)
        Me.BtnSalir.Size = New System.Drawing.Size(130, 34)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.TabIndex = 42
        '
        'DbPagos
        '
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.RowHeadersVisible = False
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.BackgroundColor = System.Drawing.Color.White
        Me.DbPagos.Size = New System.Drawing.Size(820, 295)
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.TabIndex = 43
        '
        'PagoCtrlNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Controls.Add(Me.DbPagos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PagoCtrlNew"
        Me.Text = "Ingresos y Egresos de Caja"
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblTipo As System.Windows.Forms.Label
    Friend WithEvents LblTipoDoc As System.Windows.Forms.Label
    Friend WithEvents LblAmbito As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblNrodoc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblFechaInicio As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblCedulaNro As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents LblDeudaInicial As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblPagosPrevios As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblTotSaldoAFavor As System.Windows.Forms.Label
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents LblFinal As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblPagado As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblTasaCambio As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblOperador As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblEstation As System.Windows.Forms.Label
    Friend WithEvents LblPedidoE As System.Windows.Forms.Label
    Friend WithEvents LblEntraoSale As System.Windows.Forms.Label
    Friend WithEvents LblCondicionarMonedas As System.Windows.Forms.Label
    Friend WithEvents LblRegistarenMOneda As System.Windows.Forms.Label
    Friend WithEvents lblafavorA As System.Windows.Forms.Label
    Friend WithEvents lblafavorB As System.Windows.Forms.Label
    Friend WithEvents lblafavorC As System.Windows.Forms.Label
    Friend WithEvents lbllocalid As System.Windows.Forms.Label
    Friend WithEvents LblNewParametrosX As System.Windows.Forms.Label
    Friend WithEvents lblcodigoclass As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnAgregarPago As System.Windows.Forms.Button
    Friend WithEvents BtnEliminarPago As System.Windows.Forms.Button
    Friend WithEvents BtnProcesar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
End Class

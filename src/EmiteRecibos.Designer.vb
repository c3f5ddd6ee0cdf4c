<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EmiteRecibos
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
        Me.Lbltiporecibo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNroDoc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPedidoInterno = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFechaEmite = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblHora = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblEquipo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblNClientes = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblRifCliente = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblIdCliente = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblconcepto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.LblTotalRecibo = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbformato = New System.Windows.Forms.ComboBox()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblconcepto)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.LblIdCliente)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.LblRifCliente)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LblNClientes)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LblUsuario)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LblEquipo)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.LblHora)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LblFechaEmite)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblPedidoInterno)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LblNroDoc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Lbltiporecibo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 235)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Lbltiporecibo
        '
        Me.Lbltiporecibo.Location = New System.Drawing.Point(10, 6)
        Me.Lbltiporecibo.Size = New System.Drawing.Size(80, 30)
        Me.Lbltiporecibo.Text = ""
        Me.Lbltiporecibo.Font = New System.Drawing.Font("Segoe UI", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltiporecibo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbltiporecibo.Name = "Lbltiporecibo"
        Me.Lbltiporecibo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(95, 6)
        Me.Label1.Size = New System.Drawing.Size(120, 30)
        Me.Label1.Text = "Recibo Nro."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        '
        'LblNroDoc
        '
        Me.LblNroDoc.Location = New System.Drawing.Point(220, 6)
        Me.LblNroDoc.Size = New System.Drawing.Size(200, 30)
        Me.LblNroDoc.Text = ""
        Me.LblNroDoc.Font = New System.Drawing.Font("Segoe UI", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNroDoc.ForeColor = System.Drawing.Color.Navy
        Me.LblNroDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblNroDoc.Name = "LblNroDoc"
        Me.LblNroDoc.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(430, 6)
        Me.Label2.Size = New System.Drawing.Size(80, 30)
        Me.Label2.Text = "Pedido:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        '
        'lblPedidoInterno
        '
        Me.lblPedidoInterno.Location = New System.Drawing.Point(515, 6)
        Me.lblPedidoInterno.Size = New System.Drawing.Size(170, 30)
        Me.lblPedidoInterno.Text = ""
        Me.lblPedidoInterno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPedidoInterno.Name = "lblPedidoInterno"
        Me.lblPedidoInterno.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 42)
        Me.Label3.Size = New System.Drawing.Size(110, 22)
        Me.Label3.Text = "Fecha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        '
        'LblFechaEmite
        '
        Me.LblFechaEmite.Location = New System.Drawing.Point(125, 42)
        Me.LblFechaEmite.Size = New System.Drawing.Size(560, 22)
        Me.LblFechaEmite.Text = ""
        Me.LblFechaEmite.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFechaEmite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblFechaEmite.Name = "LblFechaEmite"
        Me.LblFechaEmite.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 65)
        Me.Label4.Size = New System.Drawing.Size(110, 22)
        Me.Label4.Text = "Hora:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        '
        'LblHora
        '
        Me.LblHora.Location = New System.Drawing.Point(125, 65)
        Me.LblHora.Size = New System.Drawing.Size(560, 22)
        Me.LblHora.Text = ""
        Me.LblHora.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblHora.Name = "LblHora"
        Me.LblHora.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 88)
        Me.Label5.Size = New System.Drawing.Size(110, 22)
        Me.Label5.Text = "Equipo:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        '
        'LblEquipo
        '
        Me.LblEquipo.Location = New System.Drawing.Point(125, 88)
        Me.LblEquipo.Size = New System.Drawing.Size(560, 22)
        Me.LblEquipo.Text = ""
        Me.LblEquipo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEquipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEquipo.Name = "LblEquipo"
        Me.LblEquipo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 111)
        Me.Label6.Size = New System.Drawing.Size(110, 22)
        Me.Label6.Text = "Usuario:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        '
        'LblUsuario
        '
        Me.LblUsuario.Location = New System.Drawing.Point(125, 111)
        Me.LblUsuario.Size = New System.Drawing.Size(560, 22)
        Me.LblUsuario.Text = ""
        Me.LblUsuario.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 134)
        Me.Label7.Size = New System.Drawing.Size(110, 22)
        Me.Label7.Text = "Cliente:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        '
        'LblNClientes
        '
        Me.LblNClientes.Location = New System.Drawing.Point(125, 134)
        Me.LblNClientes.Size = New System.Drawing.Size(560, 22)
        Me.LblNClientes.Text = ""
        Me.LblNClientes.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNClientes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblNClientes.Name = "LblNClientes"
        Me.LblNClientes.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 157)
        Me.Label8.Size = New System.Drawing.Size(110, 22)
        Me.Label8.Text = "RIF / Cédula:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 16
        '
        'LblRifCliente
        '
        Me.LblRifCliente.Location = New System.Drawing.Point(125, 157)
        Me.LblRifCliente.Size = New System.Drawing.Size(560, 22)
        Me.LblRifCliente.Text = ""
        Me.LblRifCliente.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRifCliente.Name = "LblRifCliente"
        Me.LblRifCliente.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 180)
        Me.Label9.Size = New System.Drawing.Size(110, 22)
        Me.Label9.Text = "Id:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 18
        '
        'LblIdCliente
        '
        Me.LblIdCliente.Location = New System.Drawing.Point(125, 180)
        Me.LblIdCliente.Size = New System.Drawing.Size(560, 22)
        Me.LblIdCliente.Text = ""
        Me.LblIdCliente.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIdCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIdCliente.Name = "LblIdCliente"
        Me.LblIdCliente.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 203)
        Me.Label10.Size = New System.Drawing.Size(110, 22)
        Me.Label10.Text = "Concepto:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 20
        '
        'lblconcepto
        '
        Me.lblconcepto.Location = New System.Drawing.Point(125, 203)
        Me.lblconcepto.Size = New System.Drawing.Size(560, 22)
        Me.lblconcepto.Text = ""
        Me.lblconcepto.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblconcepto.Name = "lblconcepto"
        Me.lblconcepto.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnCerrar)
        Me.Panel2.Controls.Add(Me.BtnImprimir)
        Me.Panel2.Controls.Add(Me.cmbformato)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.LblTasaCambio)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.LblTotalRecibo)
        Me.Panel2.Controls.Add(Me.LblMoneda)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(700, 90)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 6)
        Me.Label12.Size = New System.Drawing.Size(110, 26)
        Me.Label12.Text = "Total:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 23
        '
        'LblMoneda
        '
        Me.LblMoneda.Location = New System.Drawing.Point(125, 6)
        Me.LblMoneda.Size = New System.Drawing.Size(60, 26)
        Me.LblMoneda.Text = ""
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.TabIndex = 24
        '
        'LblTotalRecibo
        '
        Me.LblTotalRecibo.Location = New System.Drawing.Point(190, 6)
        Me.LblTotalRecibo.Size = New System.Drawing.Size(200, 26)
        Me.LblTotalRecibo.Text = "0"
        Me.LblTotalRecibo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotalRecibo.Name = "LblTotalRecibo"
        Me.LblTotalRecibo.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(400, 6)
        Me.Label13.Size = New System.Drawing.Size(110, 26)
        Me.Label13.Text = "Tasa:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 26
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.Location = New System.Drawing.Point(515, 6)
        Me.LblTasaCambio.Size = New System.Drawing.Size(170, 26)
        Me.LblTasaCambio.Text = "0"
        Me.LblTasaCambio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 46)
        Me.Label14.Size = New System.Drawing.Size(110, 26)
        Me.Label14.Text = "Formato:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 28
        '
        'cmbformato
        '
        Me.cmbformato.Location = New System.Drawing.Point(125, 46)
        Me.cmbformato.Size = New System.Drawing.Size(180, 25)
        Me.cmbformato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbformato.FormattingEnabled = True
        Me.cmbformato.Name = "cmbformato"
        Me.cmbformato.TabIndex = 29
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(420, 42)
        Me.BtnImprimir.Size = New System.Drawing.Size(130, 36)
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.UseVisualStyleBackColor = True
        Me.BtnImprimir.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.TabIndex = 30
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(560, 42)
        Me.BtnCerrar.Size = New System.Drawing.Size(130, 36)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.TabIndex = 31
        '
        'DbPagos
        '
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.RowHeadersVisible = False
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.BackgroundColor = System.Drawing.Color.White
        Me.DbPagos.Size = New System.Drawing.Size(700, 195)
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.TabIndex = 32
        '
        'EmiteRecibos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 520)
        Me.Controls.Add(Me.DbPagos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "EmiteRecibos"
        Me.Text = "Recibo"
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Lbltiporecibo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblNroDoc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPedidoInterno As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFechaEmite As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblHora As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblEquipo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblNClientes As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblRifCliente As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblIdCliente As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblconcepto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents LblTotalRecibo As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblTasaCambio As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbformato As System.Windows.Forms.ComboBox
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
End Class

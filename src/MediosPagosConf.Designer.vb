<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MediosPagosConf
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.grpdatos = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbcategoria = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbemite = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nuposicion = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudecimales = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbretencion = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtporcentaje = New System.Windows.Forms.TextBox()
        Me.chkoculto = New System.Windows.Forms.CheckBox()
        Me.chkigtf = New System.Windows.Forms.CheckBox()
        Me.chkdigital = New System.Windows.Forms.CheckBox()
        Me.chkbancario = New System.Windows.Forms.CheckBox()
        Me.chkinternacional = New System.Windows.Forms.CheckBox()
        Me.chkautopago = New System.Windows.Forms.CheckBox()
        Me.lblid = New System.Windows.Forms.Label()
        Me.btnnuevo = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuposicion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpdatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.MultiSelect = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Location = New System.Drawing.Point(12, 12)
        Me.Db1.Name = "Db1"
        Me.Db1.Size = New System.Drawing.Size(660, 220)
        Me.Db1.TabIndex = 0
        '
        'grpdatos
        '
        Me.grpdatos.Controls.Add(Me.chkautopago)
        Me.grpdatos.Controls.Add(Me.chkinternacional)
        Me.grpdatos.Controls.Add(Me.chkbancario)
        Me.grpdatos.Controls.Add(Me.chkdigital)
        Me.grpdatos.Controls.Add(Me.chkigtf)
        Me.grpdatos.Controls.Add(Me.chkoculto)
        Me.grpdatos.Controls.Add(Me.txtporcentaje)
        Me.grpdatos.Controls.Add(Me.Label8)
        Me.grpdatos.Controls.Add(Me.cmbretencion)
        Me.grpdatos.Controls.Add(Me.Label7)
        Me.grpdatos.Controls.Add(Me.nudecimales)
        Me.grpdatos.Controls.Add(Me.Label6)
        Me.grpdatos.Controls.Add(Me.nuposicion)
        Me.grpdatos.Controls.Add(Me.Label5)
        Me.grpdatos.Controls.Add(Me.cmbemite)
        Me.grpdatos.Controls.Add(Me.Label4)
        Me.grpdatos.Controls.Add(Me.cmbmoneda)
        Me.grpdatos.Controls.Add(Me.Label3)
        Me.grpdatos.Controls.Add(Me.cmbcategoria)
        Me.grpdatos.Controls.Add(Me.Label2)
        Me.grpdatos.Controls.Add(Me.txtnombre)
        Me.grpdatos.Controls.Add(Me.Label1)
        Me.grpdatos.Location = New System.Drawing.Point(12, 240)
        Me.grpdatos.Name = "grpdatos"
        Me.grpdatos.Size = New System.Drawing.Size(660, 190)
        Me.grpdatos.TabIndex = 1
        Me.grpdatos.Text = "Medio de Pago"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nombre"
        '
        'txtnombre
        '
        Me.txtnombre.MaxLength = 100
        Me.txtnombre.Location = New System.Drawing.Point(90, 22)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(250, 20)
        Me.txtnombre.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Categoría"
        '
        'cmbcategoria
        '
        Me.cmbcategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcategoria.FormattingEnabled = True
        Me.cmbcategoria.Location = New System.Drawing.Point(90, 52)
        Me.cmbcategoria.Name = "cmbcategoria"
        Me.cmbcategoria.Size = New System.Drawing.Size(250, 21)
        Me.cmbcategoria.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Moneda"
        '
        'cmbmoneda
        '
        Me.cmbmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(90, 82)
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(250, 21)
        Me.cmbmoneda.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Uso"
        '
        'cmbemite
        '
        Me.cmbemite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbemite.FormattingEnabled = True
        Me.cmbemite.Location = New System.Drawing.Point(90, 112)
        Me.cmbemite.Name = "cmbemite"
        Me.cmbemite.Size = New System.Drawing.Size(250, 21)
        Me.cmbemite.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Posición"
        '
        'nuposicion
        '
        Me.nuposicion.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nuposicion.Location = New System.Drawing.Point(90, 143)
        Me.nuposicion.Name = "nuposicion"
        Me.nuposicion.Size = New System.Drawing.Size(70, 20)
        Me.nuposicion.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(180, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Decimales"
        '
        'nudecimales
        '
        Me.nudecimales.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudecimales.Location = New System.Drawing.Point(270, 143)
        Me.nudecimales.Name = "nudecimales"
        Me.nudecimales.Size = New System.Drawing.Size(70, 20)
        Me.nudecimales.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(360, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 18)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Retención"
        '
        'cmbretencion
        '
        Me.cmbretencion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbretencion.FormattingEnabled = True
        Me.cmbretencion.Location = New System.Drawing.Point(430, 142)
        Me.cmbretencion.Name = "cmbretencion"
        Me.cmbretencion.Size = New System.Drawing.Size(110, 21)
        Me.cmbretencion.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(548, 148)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 18)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "%"
        '
        'txtporcentaje
        '
        Me.txtporcentaje.Location = New System.Drawing.Point(570, 142)
        Me.txtporcentaje.Name = "txtporcentaje"
        Me.txtporcentaje.Size = New System.Drawing.Size(80, 20)
        Me.txtporcentaje.TabIndex = 17
        '
        'chkoculto
        '
        Me.chkoculto.Location = New System.Drawing.Point(360, 22)
        Me.chkoculto.Name = "chkoculto"
        Me.chkoculto.Size = New System.Drawing.Size(280, 20)
        Me.chkoculto.TabIndex = 18
        Me.chkoculto.Text = "No mostrar en los pagos"
        Me.chkoculto.UseVisualStyleBackColor = True
        '
        'chkigtf
        '
        Me.chkigtf.Location = New System.Drawing.Point(360, 42)
        Me.chkigtf.Name = "chkigtf"
        Me.chkigtf.Size = New System.Drawing.Size(280, 20)
        Me.chkigtf.TabIndex = 19
        Me.chkigtf.Text = "Cobra IGTF"
        Me.chkigtf.UseVisualStyleBackColor = True
        '
        'chkdigital
        '
        Me.chkdigital.Location = New System.Drawing.Point(360, 62)
        Me.chkdigital.Name = "chkdigital"
        Me.chkdigital.Size = New System.Drawing.Size(280, 20)
        Me.chkdigital.TabIndex = 20
        Me.chkdigital.Text = "Medio digital"
        Me.chkdigital.UseVisualStyleBackColor = True
        '
        'chkbancario
        '
        Me.chkbancario.Location = New System.Drawing.Point(360, 82)
        Me.chkbancario.Name = "chkbancario"
        Me.chkbancario.Size = New System.Drawing.Size(280, 20)
        Me.chkbancario.TabIndex = 21
        Me.chkbancario.Text = "Bancario"
        Me.chkbancario.UseVisualStyleBackColor = True
        '
        'chkinternacional
        '
        Me.chkinternacional.Location = New System.Drawing.Point(360, 102)
        Me.chkinternacional.Name = "chkinternacional"
        Me.chkinternacional.Size = New System.Drawing.Size(280, 20)
        Me.chkinternacional.TabIndex = 22
        Me.chkinternacional.Text = "Internacional"
        Me.chkinternacional.UseVisualStyleBackColor = True
        '
        'chkautopago
        '
        Me.chkautopago.Location = New System.Drawing.Point(360, 122)
        Me.chkautopago.Name = "chkautopago"
        Me.chkautopago.Size = New System.Drawing.Size(280, 20)
        Me.chkautopago.TabIndex = 23
        Me.chkautopago.Text = "Auto pago"
        Me.chkautopago.UseVisualStyleBackColor = True
        '
        'lblid
        '
        Me.lblid.Visible = False
        Me.lblid.Location = New System.Drawing.Point(12, 440)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(60, 18)
        Me.lblid.TabIndex = 24
        Me.lblid.Text = "0"
        '
        'btnnuevo
        '
        Me.btnnuevo.Location = New System.Drawing.Point(276, 440)
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Size = New System.Drawing.Size(95, 30)
        Me.btnnuevo.TabIndex = 25
        Me.btnnuevo.Text = "Nuevo"
        Me.btnnuevo.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(377, 440)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(95, 30)
        Me.btnguardar.TabIndex = 26
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btneliminar
        '
        Me.btneliminar.Location = New System.Drawing.Point(478, 440)
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(95, 30)
        Me.btneliminar.TabIndex = 27
        Me.btneliminar.Text = "Eliminar"
        Me.btneliminar.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(579, 440)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(93, 30)
        Me.btncerrar.TabIndex = 28
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'MediosPagosConf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 482)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btneliminar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btnnuevo)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.grpdatos)
        Me.Controls.Add(Me.Db1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MediosPagosConf"
        Me.Text = "Medios de Cobro y Pago"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuposicion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudecimales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpdatos.ResumeLayout(False)
        Me.grpdatos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents grpdatos As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbcategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbemite As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nuposicion As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudecimales As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbretencion As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtporcentaje As System.Windows.Forms.TextBox
    Friend WithEvents chkoculto As System.Windows.Forms.CheckBox
    Friend WithEvents chkigtf As System.Windows.Forms.CheckBox
    Friend WithEvents chkdigital As System.Windows.Forms.CheckBox
    Friend WithEvents chkbancario As System.Windows.Forms.CheckBox
    Friend WithEvents chkinternacional As System.Windows.Forms.CheckBox
    Friend WithEvents chkautopago As System.Windows.Forms.CheckBox
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents btnnuevo As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

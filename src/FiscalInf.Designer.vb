<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiscalInf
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
        Me.lblmodelo = New System.Windows.Forms.Label()
        Me.btnreportex = New System.Windows.Forms.Button()
        Me.btnreportez = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbfiscal = New System.Windows.Forms.RadioButton()
        Me.rbauditoria = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbnumero = New System.Windows.Forms.RadioButton()
        Me.rbfecha = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdesde = New System.Windows.Forms.TextBox()
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txthasta = New System.Windows.Forms.TextBox()
        Me.dthasta = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.btnreporte = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblmodelo
        '
        Me.lblmodelo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodelo.Location = New System.Drawing.Point(12, 9)
        Me.lblmodelo.Name = "lblmodelo"
        Me.lblmodelo.Size = New System.Drawing.Size(400, 20)
        Me.lblmodelo.TabIndex = 0
        Me.lblmodelo.Text = "Impresora Fiscal"
        '
        'btnreportex
        '
        Me.btnreportex.Location = New System.Drawing.Point(12, 36)
        Me.btnreportex.Name = "btnreportex"
        Me.btnreportex.Size = New System.Drawing.Size(196, 32)
        Me.btnreportex.TabIndex = 1
        Me.btnreportex.Text = "Reporte X"
        Me.btnreportex.UseVisualStyleBackColor = True
        '
        'btnreportez
        '
        Me.btnreportez.Location = New System.Drawing.Point(216, 36)
        Me.btnreportez.Name = "btnreportez"
        Me.btnreportez.Size = New System.Drawing.Size(196, 32)
        Me.btnreportez.TabIndex = 2
        Me.btnreportez.Text = "Reporte Z (Cierre Diario)"
        Me.btnreportez.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbfiscal)
        Me.GroupBox1.Controls.Add(Me.rbauditoria)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtdesde)
        Me.GroupBox1.Controls.Add(Me.dtdesde)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txthasta)
        Me.GroupBox1.Controls.Add(Me.dthasta)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbtipo)
        Me.GroupBox1.Controls.Add(Me.btnreporte)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 226)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "Reportes de Memoria"
        '
        'rbfiscal
        '
        Me.rbfiscal.Checked = True
        Me.rbfiscal.Location = New System.Drawing.Point(12, 22)
        Me.rbfiscal.Name = "rbfiscal"
        Me.rbfiscal.Size = New System.Drawing.Size(180, 20)
        Me.rbfiscal.TabIndex = 4
        Me.rbfiscal.Text = "Memoria Fiscal"
        '
        'rbauditoria
        '
        Me.rbauditoria.Location = New System.Drawing.Point(200, 22)
        Me.rbauditoria.Name = "rbauditoria"
        Me.rbauditoria.Size = New System.Drawing.Size(190, 20)
        Me.rbauditoria.TabIndex = 5
        Me.rbauditoria.Text = "Memoria de Auditoría"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbnumero)
        Me.Panel1.Controls.Add(Me.rbfecha)
        Me.Panel1.Location = New System.Drawing.Point(6, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(388, 26)
        Me.Panel1.TabIndex = 6
        Me.Panel1.Text = ""
        '
        'rbnumero
        '
        Me.rbnumero.Checked = True
        Me.rbnumero.Location = New System.Drawing.Point(6, 3)
        Me.rbnumero.Name = "rbnumero"
        Me.rbnumero.Size = New System.Drawing.Size(180, 20)
        Me.rbnumero.TabIndex = 7
        Me.rbnumero.Text = "Por número de Z"
        '
        'rbfecha
        '
        Me.rbfecha.Location = New System.Drawing.Point(194, 3)
        Me.rbfecha.Name = "rbfecha"
        Me.rbfecha.Size = New System.Drawing.Size(180, 20)
        Me.rbfecha.TabIndex = 8
        Me.rbfecha.Text = "Por fecha"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Desde"
        '
        'txtdesde
        '
        Me.txtdesde.Location = New System.Drawing.Point(80, 80)
        Me.txtdesde.Name = "txtdesde"
        Me.txtdesde.Size = New System.Drawing.Size(120, 23)
        Me.txtdesde.TabIndex = 10
        Me.txtdesde.Text = ""
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtdesde.Location = New System.Drawing.Point(210, 80)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(180, 23)
        Me.dtdesde.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Hasta"
        '
        'txthasta
        '
        Me.txthasta.Location = New System.Drawing.Point(80, 112)
        Me.txthasta.Name = "txthasta"
        Me.txthasta.Size = New System.Drawing.Size(120, 23)
        Me.txthasta.TabIndex = 13
        Me.txthasta.Text = ""
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dthasta.Location = New System.Drawing.Point(210, 112)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(180, 23)
        Me.dthasta.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Tipo"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Items.AddRange(New Object() {"Resumido", "Detallado"})
        Me.cmbtipo.Location = New System.Drawing.Point(80, 145)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(120, 23)
        Me.cmbtipo.TabIndex = 16
        '
        'btnreporte
        '
        Me.btnreporte.Location = New System.Drawing.Point(210, 180)
        Me.btnreporte.Name = "btnreporte"
        Me.btnreporte.Size = New System.Drawing.Size(180, 32)
        Me.btnreporte.TabIndex = 17
        Me.btnreporte.Text = "Imprimir Reporte"
        Me.btnreporte.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(316, 314)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(96, 30)
        Me.btncerrar.TabIndex = 18
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'FiscalInf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 356)
        Me.Controls.Add(Me.lblmodelo)
        Me.Controls.Add(Me.btnreportex)
        Me.Controls.Add(Me.btnreportez)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btncerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FiscalInf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consola de Control (Impresoras Fiscales)"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblmodelo As System.Windows.Forms.Label
    Friend WithEvents btnreportex As System.Windows.Forms.Button
    Friend WithEvents btnreportez As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbfiscal As System.Windows.Forms.RadioButton
    Friend WithEvents rbauditoria As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbnumero As System.Windows.Forms.RadioButton
    Friend WithEvents rbfecha As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdesde As System.Windows.Forms.TextBox
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txthasta As System.Windows.Forms.TextBox
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents btnreporte As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

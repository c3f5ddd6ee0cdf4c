<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoneyAllsType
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
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.pnlmonedas = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmonedaa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmonedab = New System.Windows.Forms.ComboBox()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlmonedas.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.Gray
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(420, 23)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Monedas"
        '
        'pnlmonedas
        '
        Me.pnlmonedas.Controls.Add(Me.cmbmonedab)
        Me.pnlmonedas.Controls.Add(Me.Label2)
        Me.pnlmonedas.Controls.Add(Me.cmbmonedaa)
        Me.pnlmonedas.Controls.Add(Me.Label1)
        Me.pnlmonedas.Location = New System.Drawing.Point(12, 38)
        Me.pnlmonedas.Name = "pnlmonedas"
        Me.pnlmonedas.Size = New System.Drawing.Size(420, 150)
        Me.pnlmonedas.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Moneda A"
        '
        'cmbmonedaa
        '
        Me.cmbmonedaa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedaa.FormattingEnabled = True
        Me.cmbmonedaa.Location = New System.Drawing.Point(140, 17)
        Me.cmbmonedaa.Name = "cmbmonedaa"
        Me.cmbmonedaa.Size = New System.Drawing.Size(250, 21)
        Me.cmbmonedaa.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Moneda B"
        '
        'cmbmonedab
        '
        Me.cmbmonedab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedab.FormattingEnabled = True
        Me.cmbmonedab.Location = New System.Drawing.Point(140, 57)
        Me.cmbmonedab.Name = "cmbmonedab"
        Me.cmbmonedab.Size = New System.Drawing.Size(250, 21)
        Me.cmbmonedab.TabIndex = 5
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Location = New System.Drawing.Point(12, 38)
        Me.Db1.Name = "Db1"
        Me.Db1.Size = New System.Drawing.Size(420, 150)
        Me.Db1.TabIndex = 6
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(250, 200)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(88, 30)
        Me.btnguardar.TabIndex = 7
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(344, 200)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 8
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'MoneyAllsType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 242)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.pnlmonedas)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MoneyAllsType"
        Me.Text = "Monedas y Tasas de Cambio"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlmonedas.ResumeLayout(False)
        Me.pnlmonedas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents pnlmonedas As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmonedaa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbmonedab As System.Windows.Forms.ComboBox
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

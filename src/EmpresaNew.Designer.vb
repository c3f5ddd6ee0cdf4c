<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpresaNew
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nusede = New System.Windows.Forms.NumericUpDown()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.btncrear = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.nusede, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.Gray
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(400, 23)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Crear Nueva Sede"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nombre de la Institución"
        '
        'txtnombre
        '
        Me.txtnombre.MaxLength = 100
        Me.txtnombre.Location = New System.Drawing.Point(168, 41)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(244, 20)
        Me.txtnombre.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Número de Sede"
        '
        'nusede
        '
        Me.nusede.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nusede.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nusede.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nusede.Location = New System.Drawing.Point(168, 72)
        Me.nusede.Name = "nusede"
        Me.nusede.Size = New System.Drawing.Size(70, 20)
        Me.nusede.TabIndex = 4
        '
        'lblinfo
        '
        Me.lblinfo.Location = New System.Drawing.Point(12, 104)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(400, 36)
        Me.lblinfo.TabIndex = 5
        Me.lblinfo.Text = ""
        '
        'btncrear
        '
        Me.btncrear.Location = New System.Drawing.Point(224, 148)
        Me.btncrear.Name = "btncrear"
        Me.btncrear.Size = New System.Drawing.Size(94, 30)
        Me.btncrear.TabIndex = 6
        Me.btncrear.Text = "Crear"
        Me.btncrear.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(324, 148)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 7
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'EmpresaNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 190)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btncrear)
        Me.Controls.Add(Me.lblinfo)
        Me.Controls.Add(Me.nusede)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EmpresaNew"
        Me.Text = "Agregar Nueva Institución"
        CType(Me.nusede, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nusede As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents btncrear As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

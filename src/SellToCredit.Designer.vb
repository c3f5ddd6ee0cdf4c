<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SellToCredit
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
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.rb10 = New System.Windows.Forms.RadioButton()
        Me.rb15 = New System.Windows.Forms.RadioButton()
        Me.rb30 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.lblvence = New System.Windows.Forms.Label()
        Me.chkigtf = New System.Windows.Forms.CheckBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 8)
        Me.lbltitulo.Size = New System.Drawing.Size(340, 28)
        Me.lbltitulo.Text = "Días de Crédito"
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 0
        '
        'rb10
        '
        Me.rb10.Location = New System.Drawing.Point(20, 42)
        Me.rb10.Size = New System.Drawing.Size(90, 24)
        Me.rb10.Text = "10 días"
        Me.rb10.UseVisualStyleBackColor = True
        Me.rb10.Name = "rb10"
        Me.rb10.TabIndex = 1
        '
        'rb15
        '
        Me.rb15.Location = New System.Drawing.Point(120, 42)
        Me.rb15.Size = New System.Drawing.Size(90, 24)
        Me.rb15.Text = "15 días"
        Me.rb15.UseVisualStyleBackColor = True
        Me.rb15.Name = "rb15"
        Me.rb15.TabIndex = 2
        '
        'rb30
        '
        Me.rb30.Location = New System.Drawing.Point(220, 42)
        Me.rb30.Size = New System.Drawing.Size(90, 24)
        Me.rb30.Text = "30 días"
        Me.rb30.UseVisualStyleBackColor = True
        Me.rb30.Name = "rb30"
        Me.rb30.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 76)
        Me.Label1.Size = New System.Drawing.Size(140, 27)
        Me.Label1.Text = "Días"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        '
        'Nu1
        '
        Me.Nu1.Location = New System.Drawing.Point(155, 76)
        Me.Nu1.Size = New System.Drawing.Size(100, 27)
        Me.Nu1.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.Nu1.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nu1.Name = "Nu1"
        Me.Nu1.TabIndex = 5
        '
        'lblvence
        '
        Me.lblvence.Location = New System.Drawing.Point(10, 108)
        Me.lblvence.Size = New System.Drawing.Size(340, 22)
        Me.lblvence.Text = ""
        Me.lblvence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblvence.Name = "lblvence"
        Me.lblvence.TabIndex = 6
        '
        'chkigtf
        '
        Me.chkigtf.Location = New System.Drawing.Point(20, 134)
        Me.chkigtf.Size = New System.Drawing.Size(320, 24)
        Me.chkigtf.Text = "Aplicar IGTF a la línea de crédito"
        Me.chkigtf.UseVisualStyleBackColor = True
        Me.chkigtf.Name = "chkigtf"
        Me.chkigtf.TabIndex = 7
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(115, 178)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 8
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(235, 178)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 9
        '
        'SellToCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 230)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.chkigtf)
        Me.Controls.Add(Me.lblvence)
        Me.Controls.Add(Me.Nu1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rb30)
        Me.Controls.Add(Me.rb15)
        Me.Controls.Add(Me.rb10)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "SellToCredit"
        Me.Text = "Venta a Crédito"
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents rb10 As System.Windows.Forms.RadioButton
    Friend WithEvents rb15 As System.Windows.Forms.RadioButton
    Friend WithEvents rb30 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Nu1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblvence As System.Windows.Forms.Label
    Friend WithEvents chkigtf As System.Windows.Forms.CheckBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

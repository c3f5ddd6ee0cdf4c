<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class backup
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
        Me.rbrespalda = New System.Windows.Forms.RadioButton()
        Me.rbrestaura = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tx2 = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.BtnIniciar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.fbd1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.opf1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.Gray
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(440, 23)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Copia de seguridad de la Base de Datos"
        '
        'rbrespalda
        '
        Me.rbrespalda.Checked = True
        Me.rbrespalda.TabStop = True
        Me.rbrespalda.Location = New System.Drawing.Point(15, 40)
        Me.rbrespalda.Name = "rbrespalda"
        Me.rbrespalda.Size = New System.Drawing.Size(300, 20)
        Me.rbrespalda.TabIndex = 1
        Me.rbrespalda.Text = "Crear copia de seguridad"
        Me.rbrespalda.UseVisualStyleBackColor = True
        '
        'rbrestaura
        '
        Me.rbrestaura.Location = New System.Drawing.Point(15, 64)
        Me.rbrestaura.Name = "rbrestaura"
        Me.rbrestaura.Size = New System.Drawing.Size(300, 20)
        Me.rbrestaura.TabIndex = 2
        Me.rbrestaura.Text = "Restaurar copia de seguridad"
        Me.rbrestaura.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Carpeta de destino"
        '
        'Tx2
        '
        Me.Tx2.Location = New System.Drawing.Point(15, 117)
        Me.Tx2.Name = "Tx2"
        Me.Tx2.Size = New System.Drawing.Size(400, 20)
        Me.Tx2.TabIndex = 4
        '
        'btnbuscar
        '
        Me.btnbuscar.Location = New System.Drawing.Point(421, 115)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Size = New System.Drawing.Size(31, 23)
        Me.btnbuscar.TabIndex = 5
        Me.btnbuscar.Text = "..."
        Me.btnbuscar.UseVisualStyleBackColor = True
        '
        'lblestado
        '
        Me.lblestado.ForeColor = System.Drawing.Color.Maroon
        Me.lblestado.Location = New System.Drawing.Point(12, 148)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(440, 36)
        Me.lblestado.TabIndex = 6
        Me.lblestado.Text = ""
        '
        'BtnIniciar
        '
        Me.BtnIniciar.Location = New System.Drawing.Point(270, 192)
        Me.BtnIniciar.Name = "BtnIniciar"
        Me.BtnIniciar.Size = New System.Drawing.Size(88, 30)
        Me.BtnIniciar.TabIndex = 7
        Me.BtnIniciar.Text = "Iniciar"
        Me.BtnIniciar.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(364, 192)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 8
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'fbd1
        '
        '
        'opf1
        '
        Me.opf1.Filter = "Respaldo (*.sql)|*.sql"
        Me.opf1.Title = "Seleccionar copia de seguridad"
        '
        'backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 234)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.BtnIniciar)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.Tx2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbrestaura)
        Me.Controls.Add(Me.rbrespalda)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "backup"
        Me.Text = "Copia de seguridad"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents rbrespalda As System.Windows.Forms.RadioButton
    Friend WithEvents rbrestaura As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tx2 As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents BtnIniciar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
    Friend WithEvents fbd1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents opf1 As System.Windows.Forms.OpenFileDialog
End Class

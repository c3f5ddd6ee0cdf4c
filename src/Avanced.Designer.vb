<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Avanced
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
        Me.components = New System.ComponentModel.Container()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.btneliminardb = New System.Windows.Forms.Button()
        Me.lblproceso = New System.Windows.Forms.Label()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.Gray
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(360, 23)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Funciones Avanzadas de Base de Datos"
        '
        'lblbase
        '
        Me.lblbase.Location = New System.Drawing.Point(12, 40)
        Me.lblbase.Name = "lblbase"
        Me.lblbase.Size = New System.Drawing.Size(360, 20)
        Me.lblbase.TabIndex = 1
        Me.lblbase.Text = ""
        '
        'btneliminardb
        '
        Me.btneliminardb.Location = New System.Drawing.Point(15, 70)
        Me.btneliminardb.Name = "btneliminardb"
        Me.btneliminardb.Size = New System.Drawing.Size(357, 36)
        Me.btneliminardb.TabIndex = 2
        Me.btneliminardb.Text = "Eliminar Base de Datos"
        Me.btneliminardb.UseVisualStyleBackColor = True
        '
        'lblproceso
        '
        Me.lblproceso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproceso.ForeColor = System.Drawing.Color.Maroon
        Me.lblproceso.Visible = False
        Me.lblproceso.Location = New System.Drawing.Point(12, 116)
        Me.lblproceso.Name = "lblproceso"
        Me.lblproceso.Size = New System.Drawing.Size(360, 20)
        Me.lblproceso.TabIndex = 3
        Me.lblproceso.Text = "Procesando..."
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(284, 146)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 4
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Avanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 188)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.lblproceso)
        Me.Controls.Add(Me.btneliminardb)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Avanced"
        Me.Text = "Funciones Avanzadas de BD"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents btneliminardb As System.Windows.Forms.Button
    Friend WithEvents lblproceso As System.Windows.Forms.Label
    Friend WithEvents btncerrar As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

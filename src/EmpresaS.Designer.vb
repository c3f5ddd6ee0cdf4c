<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpresaS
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
        Me.lstempresas = New System.Windows.Forms.ListBox()
        Me.lblactiva = New System.Windows.Forms.Label()
        Me.btnseleccionar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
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
        Me.lbltitulo.Text = "Instituciones registradas en este equipo"
        '
        'lstempresas
        '
        Me.lstempresas.FormattingEnabled = True
        Me.lstempresas.Location = New System.Drawing.Point(15, 38)
        Me.lstempresas.Name = "lstempresas"
        Me.lstempresas.Size = New System.Drawing.Size(397, 186)
        Me.lstempresas.TabIndex = 1
        '
        'lblactiva
        '
        Me.lblactiva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblactiva.ForeColor = System.Drawing.Color.Maroon
        Me.lblactiva.Location = New System.Drawing.Point(12, 232)
        Me.lblactiva.Name = "lblactiva"
        Me.lblactiva.Size = New System.Drawing.Size(400, 20)
        Me.lblactiva.TabIndex = 2
        Me.lblactiva.Text = ""
        '
        'btnseleccionar
        '
        Me.btnseleccionar.Location = New System.Drawing.Point(224, 260)
        Me.btnseleccionar.Name = "btnseleccionar"
        Me.btnseleccionar.Size = New System.Drawing.Size(94, 30)
        Me.btnseleccionar.TabIndex = 3
        Me.btnseleccionar.Text = "Seleccionar"
        Me.btnseleccionar.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(324, 260)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 4
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'EmpresaS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 302)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btnseleccionar)
        Me.Controls.Add(Me.lblactiva)
        Me.Controls.Add(Me.lstempresas)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EmpresaS"
        Me.Text = "Selección de Instituciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lstempresas As System.Windows.Forms.ListBox
    Friend WithEvents lblactiva As System.Windows.Forms.Label
    Friend WithEvents btnseleccionar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

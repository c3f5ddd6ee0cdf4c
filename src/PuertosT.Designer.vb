<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PuertosT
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
        Me.lbldiposi = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltoshow = New System.Windows.Forms.Label()
        Me.lblademas = New System.Windows.Forms.Label()
        Me.lstpuertos = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtip = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbldiposi
        '
        Me.lbldiposi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiposi.ForeColor = System.Drawing.Color.Gray
        Me.lbldiposi.Location = New System.Drawing.Point(12, 9)
        Me.lbldiposi.Name = "lbldiposi"
        Me.lbldiposi.Size = New System.Drawing.Size(300, 23)
        Me.lbldiposi.TabIndex = 0
        Me.lbldiposi.Text = "Dispositivo"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Puerto actual:"
        '
        'lbltoshow
        '
        Me.lbltoshow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltoshow.Location = New System.Drawing.Point(108, 38)
        Me.lbltoshow.Name = "lbltoshow"
        Me.lbltoshow.Size = New System.Drawing.Size(204, 18)
        Me.lbltoshow.TabIndex = 2
        Me.lbltoshow.Text = ""
        '
        'lblademas
        '
        Me.lblademas.ForeColor = System.Drawing.Color.Maroon
        Me.lblademas.Location = New System.Drawing.Point(12, 60)
        Me.lblademas.Name = "lblademas"
        Me.lblademas.Size = New System.Drawing.Size(300, 18)
        Me.lblademas.TabIndex = 3
        Me.lblademas.Text = ""
        '
        'lstpuertos
        '
        Me.lstpuertos.FormattingEnabled = True
        Me.lstpuertos.Location = New System.Drawing.Point(15, 84)
        Me.lstpuertos.Name = "lstpuertos"
        Me.lstpuertos.Size = New System.Drawing.Size(297, 134)
        Me.lstpuertos.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 228)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Dirección IP:"
        '
        'txtip
        '
        Me.txtip.Enabled = False
        Me.txtip.Location = New System.Drawing.Point(108, 225)
        Me.txtip.Name = "txtip"
        Me.txtip.Size = New System.Drawing.Size(204, 20)
        Me.txtip.TabIndex = 6
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(130, 258)
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Size = New System.Drawing.Size(88, 30)
        Me.btnaceptar.TabIndex = 7
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(224, 258)
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Size = New System.Drawing.Size(88, 30)
        Me.btncancelar.TabIndex = 8
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        '
        'PuertosT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(327, 300)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.txtip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstpuertos)
        Me.Controls.Add(Me.lblademas)
        Me.Controls.Add(Me.lbltoshow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbldiposi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "PuertosT"
        Me.Text = "Seleccionar Puerto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbldiposi As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltoshow As System.Windows.Forms.Label
    Friend WithEvents lblademas As System.Windows.Forms.Label
    Friend WithEvents lstpuertos As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtip As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MerchantSettings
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
        Me.lblproveedor = New System.Windows.Forms.Label()
        Me.lblhost = New System.Windows.Forms.Label()
        Me.txthost = New System.Windows.Forms.TextBox()
        Me.lblpuerto = New System.Windows.Forms.Label()
        Me.txtpuerto = New System.Windows.Forms.TextBox()
        Me.lblcomercio = New System.Windows.Forms.Label()
        Me.txtcomercio = New System.Windows.Forms.TextBox()
        Me.lblterminal = New System.Windows.Forms.Label()
        Me.txtterminal = New System.Windows.Forms.TextBox()
        Me.lblclave = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproveedor
        '
        Me.lblproveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproveedor.ForeColor = System.Drawing.Color.Gray
        Me.lblproveedor.Location = New System.Drawing.Point(12, 9)
        Me.lblproveedor.Name = "lblproveedor"
        Me.lblproveedor.Size = New System.Drawing.Size(360, 23)
        Me.lblproveedor.TabIndex = 0
        Me.lblproveedor.Text = "Proveedor"
        '
        'lblhost
        '
        Me.lblhost.Location = New System.Drawing.Point(12, 47)
        Me.lblhost.Name = "lblhost"
        Me.lblhost.Size = New System.Drawing.Size(130, 18)
        Me.lblhost.TabIndex = 1
        Me.lblhost.Text = "Servidor / IP"
        '
        'txthost
        '
        Me.txthost.Location = New System.Drawing.Point(148, 44)
        Me.txthost.Name = "txthost"
        Me.txthost.Size = New System.Drawing.Size(224, 20)
        Me.txthost.TabIndex = 2
        '
        'lblpuerto
        '
        Me.lblpuerto.Location = New System.Drawing.Point(12, 79)
        Me.lblpuerto.Name = "lblpuerto"
        Me.lblpuerto.Size = New System.Drawing.Size(130, 18)
        Me.lblpuerto.TabIndex = 3
        Me.lblpuerto.Text = "Puerto"
        '
        'txtpuerto
        '
        Me.txtpuerto.Location = New System.Drawing.Point(148, 76)
        Me.txtpuerto.Name = "txtpuerto"
        Me.txtpuerto.Size = New System.Drawing.Size(224, 20)
        Me.txtpuerto.TabIndex = 4
        '
        'lblcomercio
        '
        Me.lblcomercio.Location = New System.Drawing.Point(12, 111)
        Me.lblcomercio.Name = "lblcomercio"
        Me.lblcomercio.Size = New System.Drawing.Size(130, 18)
        Me.lblcomercio.TabIndex = 5
        Me.lblcomercio.Text = "Código de Comercio"
        '
        'txtcomercio
        '
        Me.txtcomercio.Location = New System.Drawing.Point(148, 108)
        Me.txtcomercio.Name = "txtcomercio"
        Me.txtcomercio.Size = New System.Drawing.Size(224, 20)
        Me.txtcomercio.TabIndex = 6
        '
        'lblterminal
        '
        Me.lblterminal.Location = New System.Drawing.Point(12, 143)
        Me.lblterminal.Name = "lblterminal"
        Me.lblterminal.Size = New System.Drawing.Size(130, 18)
        Me.lblterminal.TabIndex = 7
        Me.lblterminal.Text = "Terminal"
        '
        'txtterminal
        '
        Me.txtterminal.Location = New System.Drawing.Point(148, 140)
        Me.txtterminal.Name = "txtterminal"
        Me.txtterminal.Size = New System.Drawing.Size(224, 20)
        Me.txtterminal.TabIndex = 8
        '
        'lblclave
        '
        Me.lblclave.Location = New System.Drawing.Point(12, 175)
        Me.lblclave.Name = "lblclave"
        Me.lblclave.Size = New System.Drawing.Size(130, 18)
        Me.lblclave.TabIndex = 9
        Me.lblclave.Text = "Clave / Token"
        '
        'txtclave
        '
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclave.Location = New System.Drawing.Point(148, 172)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(224, 20)
        Me.txtclave.TabIndex = 10
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(190, 212)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(88, 30)
        Me.btnguardar.TabIndex = 11
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(284, 212)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(88, 30)
        Me.btncerrar.TabIndex = 12
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'MerchantSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 254)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.lblclave)
        Me.Controls.Add(Me.txtterminal)
        Me.Controls.Add(Me.lblterminal)
        Me.Controls.Add(Me.txtcomercio)
        Me.Controls.Add(Me.lblcomercio)
        Me.Controls.Add(Me.txtpuerto)
        Me.Controls.Add(Me.lblpuerto)
        Me.Controls.Add(Me.txthost)
        Me.Controls.Add(Me.lblhost)
        Me.Controls.Add(Me.lblproveedor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MerchantSettings"
        Me.Text = "Parámetros del Proveedor Merchant"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblproveedor As System.Windows.Forms.Label
    Friend WithEvents lblhost As System.Windows.Forms.Label
    Friend WithEvents txthost As System.Windows.Forms.TextBox
    Friend WithEvents lblpuerto As System.Windows.Forms.Label
    Friend WithEvents txtpuerto As System.Windows.Forms.TextBox
    Friend WithEvents lblcomercio As System.Windows.Forms.Label
    Friend WithEvents txtcomercio As System.Windows.Forms.TextBox
    Friend WithEvents lblterminal As System.Windows.Forms.Label
    Friend WithEvents txtterminal As System.Windows.Forms.TextBox
    Friend WithEvents lblclave As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Plantillado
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.lblarchivo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtprefijo = New System.Windows.Forms.TextBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chkx5 = New System.Windows.Forms.CheckBox()
        Me.chkx6 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnpredeterminado = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkx6)
        Me.Panel1.Controls.Add(Me.chkx5)
        Me.Panel1.Controls.Add(Me.chk2)
        Me.Panel1.Controls.Add(Me.txtprefijo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblarchivo)
        Me.Panel1.Controls.Add(Me.lbltitulo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(620, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 6)
        Me.lbltitulo.Size = New System.Drawing.Size(600, 28)
        Me.lbltitulo.Text = ""
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 1
        '
        'lblarchivo
        '
        Me.lblarchivo.Location = New System.Drawing.Point(10, 34)
        Me.lblarchivo.Size = New System.Drawing.Size(600, 20)
        Me.lblarchivo.Text = ""
        Me.lblarchivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblarchivo.Name = "lblarchivo"
        Me.lblarchivo.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 62)
        Me.Label1.Size = New System.Drawing.Size(140, 25)
        Me.Label1.Text = "Prefijo del Número"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        '
        'txtprefijo
        '
        Me.txtprefijo.Location = New System.Drawing.Point(155, 62)
        Me.txtprefijo.Size = New System.Drawing.Size(150, 25)
        Me.txtprefijo.MaxLength = 10
        Me.txtprefijo.Name = "txtprefijo"
        Me.txtprefijo.TabIndex = 4
        '
        'chk2
        '
        Me.chk2.Location = New System.Drawing.Point(330, 62)
        Me.chk2.Size = New System.Drawing.Size(280, 24)
        Me.chk2.Text = "Imprimir la columna Código"
        Me.chk2.UseVisualStyleBackColor = True
        Me.chk2.Name = "chk2"
        Me.chk2.TabIndex = 5
        '
        'chkx5
        '
        Me.chkx5.Location = New System.Drawing.Point(20, 96)
        Me.chkx5.Size = New System.Drawing.Size(280, 24)
        Me.chkx5.Text = "Imprimir total en moneda 1"
        Me.chkx5.UseVisualStyleBackColor = True
        Me.chkx5.Name = "chkx5"
        Me.chkx5.TabIndex = 6
        '
        'chkx6
        '
        Me.chkx6.Location = New System.Drawing.Point(330, 96)
        Me.chkx6.Size = New System.Drawing.Size(280, 24)
        Me.chkx6.Text = "Imprimir total en moneda 2"
        Me.chkx6.UseVisualStyleBackColor = True
        Me.chkx6.Name = "chkx6"
        Me.chkx6.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btncerrar)
        Me.Panel2.Controls.Add(Me.btnpredeterminado)
        Me.Panel2.Controls.Add(Me.btnguardar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(620, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 8
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(200, 8)
        Me.btnguardar.Size = New System.Drawing.Size(130, 34)
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        Me.btnguardar.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.TabIndex = 9
        '
        'btnpredeterminado
        '
        Me.btnpredeterminado.Location = New System.Drawing.Point(340, 8)
        Me.btnpredeterminado.Size = New System.Drawing.Size(130, 34)
        Me.btnpredeterminado.Text = "Predeterminado"
        Me.btnpredeterminado.UseVisualStyleBackColor = True
        Me.btnpredeterminado.Name = "btnpredeterminado"
        Me.btnpredeterminado.TabIndex = 10
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(480, 8)
        Me.btncerrar.Size = New System.Drawing.Size(130, 34)
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.TabIndex = 11
        '
        'db1
        '
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.RowHeadersVisible = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.Size = New System.Drawing.Size(620, 370)
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 12
        '
        'Plantillado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 560)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Plantillado"
        Me.Text = "Plantilla de Documento"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblarchivo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtprefijo As System.Windows.Forms.TextBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkx5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkx6 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnpredeterminado As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FctTercerosAdd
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbNombre = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 8)
        Me.Label3.Size = New System.Drawing.Size(440, 26)
        Me.Label3.Text = "Tercero por cuya cuenta se factura"
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Size = New System.Drawing.Size(110, 25)
        Me.Label1.Text = "RIF / Cédula"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(125, 44)
        Me.txtrif.Size = New System.Drawing.Size(200, 25)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.TabIndex = 2
        '
        'btnbuscar
        '
        Me.btnbuscar.Location = New System.Drawing.Point(335, 42)
        Me.btnbuscar.Size = New System.Drawing.Size(110, 29)
        Me.btnbuscar.Text = "Buscar"
        Me.btnbuscar.UseVisualStyleBackColor = True
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 80)
        Me.Label2.Size = New System.Drawing.Size(110, 25)
        Me.Label2.Text = "Nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        '
        'CmbNombre
        '
        Me.CmbNombre.Location = New System.Drawing.Point(125, 80)
        Me.CmbNombre.Size = New System.Drawing.Size(320, 25)
        Me.CmbNombre.FormattingEnabled = True
        Me.CmbNombre.Name = "CmbNombre"
        Me.CmbNombre.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 112)
        Me.Label4.Size = New System.Drawing.Size(110, 22)
        Me.Label4.Text = "Id Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(125, 112)
        Me.lblidcl.Size = New System.Drawing.Size(200, 22)
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.TabIndex = 7
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(215, 150)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 8
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(335, 150)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 9
        '
        'FctTercerosAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 200)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.txtrif)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "FctTercerosAdd"
        Me.Text = "Facturación a Terceros"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbNombre As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

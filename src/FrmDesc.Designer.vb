<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDesc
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
        Me.lblsubtotal = New System.Windows.Forms.Label()
        Me.lblmax = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtporcent = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtbsespecific = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 8)
        Me.lbltitulo.Size = New System.Drawing.Size(380, 28)
        Me.lbltitulo.Text = "Descuento sobre el Sub Total"
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 0
        '
        'lblsubtotal
        '
        Me.lblsubtotal.Location = New System.Drawing.Point(10, 40)
        Me.lblsubtotal.Size = New System.Drawing.Size(380, 22)
        Me.lblsubtotal.Text = ""
        Me.lblsubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsubtotal.Name = "lblsubtotal"
        Me.lblsubtotal.TabIndex = 1
        '
        'lblmax
        '
        Me.lblmax.Location = New System.Drawing.Point(10, 64)
        Me.lblmax.Size = New System.Drawing.Size(380, 22)
        Me.lblmax.Text = ""
        Me.lblmax.ForeColor = System.Drawing.Color.Maroon
        Me.lblmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmax.Name = "lblmax"
        Me.lblmax.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 95)
        Me.Label1.Size = New System.Drawing.Size(140, 27)
        Me.Label1.Text = "Porcentaje %"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        '
        'txtporcent
        '
        Me.txtporcent.Location = New System.Drawing.Point(155, 95)
        Me.txtporcent.Size = New System.Drawing.Size(230, 27)
        Me.txtporcent.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporcent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtporcent.Name = "txtporcent"
        Me.txtporcent.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 130)
        Me.Label2.Size = New System.Drawing.Size(140, 27)
        Me.Label2.Text = "Monto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        '
        'txtbsespecific
        '
        Me.txtbsespecific.Location = New System.Drawing.Point(155, 130)
        Me.txtbsespecific.Size = New System.Drawing.Size(230, 27)
        Me.txtbsespecific.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbsespecific.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtbsespecific.Name = "txtbsespecific"
        Me.txtbsespecific.TabIndex = 6
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(155, 180)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 7
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(275, 180)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 8
        '
        'FrmDesc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 230)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.txtbsespecific)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtporcent)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblmax)
        Me.Controls.Add(Me.lblsubtotal)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "FrmDesc"
        Me.Text = "Descuento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblsubtotal As System.Windows.Forms.Label
    Friend WithEvents lblmax As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtporcent As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtbsespecific As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

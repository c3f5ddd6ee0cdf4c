<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tpay_CashOtra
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
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.lbldebe = New System.Windows.Forms.Label()
        Me.lblmonto = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.lblequivale = New System.Windows.Forms.Label()
        Me.lblref = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 8)
        Me.lbltitulo.Size = New System.Drawing.Size(380, 28)
        Me.lbltitulo.Text = ""
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 0
        '
        'lblmoneda
        '
        Me.lblmoneda.Location = New System.Drawing.Point(10, 40)
        Me.lblmoneda.Size = New System.Drawing.Size(380, 22)
        Me.lblmoneda.Text = ""
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.TabIndex = 1
        '
        'lbldebe
        '
        Me.lbldebe.Location = New System.Drawing.Point(10, 64)
        Me.lbldebe.Size = New System.Drawing.Size(380, 22)
        Me.lbldebe.Text = ""
        Me.lbldebe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldebe.Name = "lbldebe"
        Me.lbldebe.TabIndex = 2
        '
        'lblmonto
        '
        Me.lblmonto.Location = New System.Drawing.Point(10, 92)
        Me.lblmonto.Size = New System.Drawing.Size(140, 27)
        Me.lblmonto.Text = "Total Monto"
        Me.lblmonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmonto.Name = "lblmonto"
        Me.lblmonto.TabIndex = 3
        '
        'txtmonto
        '
        Me.txtmonto.Location = New System.Drawing.Point(155, 92)
        Me.txtmonto.Size = New System.Drawing.Size(230, 27)
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.TabIndex = 4
        '
        'lblequivale
        '
        Me.lblequivale.Location = New System.Drawing.Point(10, 124)
        Me.lblequivale.Size = New System.Drawing.Size(375, 22)
        Me.lblequivale.Text = ""
        Me.lblequivale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblequivale.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblequivale.Name = "lblequivale"
        Me.lblequivale.TabIndex = 5
        '
        'lblref
        '
        Me.lblref.Location = New System.Drawing.Point(10, 150)
        Me.lblref.Size = New System.Drawing.Size(140, 25)
        Me.lblref.Text = "Referencia"
        Me.lblref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblref.Name = "lblref"
        Me.lblref.TabIndex = 6
        '
        'txtref
        '
        Me.txtref.Location = New System.Drawing.Point(155, 150)
        Me.txtref.Size = New System.Drawing.Size(230, 25)
        Me.txtref.MaxLength = 20
        Me.txtref.Name = "txtref"
        Me.txtref.TabIndex = 7
        '
        'lbligtf
        '
        Me.lbligtf.Location = New System.Drawing.Point(10, 182)
        Me.lbligtf.Size = New System.Drawing.Size(375, 22)
        Me.lbligtf.Text = "Este medio de pago aplica IGTF"
        Me.lbligtf.ForeColor = System.Drawing.Color.Maroon
        Me.lbligtf.Visible = False
        Me.lbligtf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.TabIndex = 8
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(155, 220)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 9
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(275, 220)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 10
        '
        'Tpay_CashOtra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 270)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.lbligtf)
        Me.Controls.Add(Me.txtref)
        Me.Controls.Add(Me.lblref)
        Me.Controls.Add(Me.lblequivale)
        Me.Controls.Add(Me.txtmonto)
        Me.Controls.Add(Me.lblmonto)
        Me.Controls.Add(Me.lbldebe)
        Me.Controls.Add(Me.lblmoneda)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "Tpay_CashOtra"
        Me.Text = "Pago en otra moneda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblmoneda As System.Windows.Forms.Label
    Friend WithEvents lbldebe As System.Windows.Forms.Label
    Friend WithEvents lblmonto As System.Windows.Forms.Label
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents lblequivale As System.Windows.Forms.Label
    Friend WithEvents lblref As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents lbligtf As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tpay_SaldoaFavorNew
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
        Me.lbldisponible = New System.Windows.Forms.Label()
        Me.lblmonto = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.lblcedula = New System.Windows.Forms.Label()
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
        'lbldisponible
        '
        Me.lbldisponible.Location = New System.Drawing.Point(10, 42)
        Me.lbldisponible.Size = New System.Drawing.Size(380, 24)
        Me.lbldisponible.Text = ""
        Me.lbldisponible.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldisponible.ForeColor = System.Drawing.Color.DarkGreen
        Me.lbldisponible.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldisponible.Name = "lbldisponible"
        Me.lbldisponible.TabIndex = 1
        '
        'lblmonto
        '
        Me.lblmonto.Location = New System.Drawing.Point(10, 78)
        Me.lblmonto.Size = New System.Drawing.Size(140, 27)
        Me.lblmonto.Text = "Monto a Utilizar"
        Me.lblmonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmonto.Name = "lblmonto"
        Me.lblmonto.TabIndex = 2
        '
        'txtmonto
        '
        Me.txtmonto.Location = New System.Drawing.Point(155, 78)
        Me.txtmonto.Size = New System.Drawing.Size(230, 27)
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.TabIndex = 3
        '
        'lblcedula
        '
        Me.lblcedula.Location = New System.Drawing.Point(10, 112)
        Me.lblcedula.Size = New System.Drawing.Size(375, 22)
        Me.lblcedula.Text = ""
        Me.lblcedula.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcedula.Name = "lblcedula"
        Me.lblcedula.TabIndex = 4
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(155, 150)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 5
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(275, 150)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 6
        '
        'Tpay_SaldoaFavorNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.lblcedula)
        Me.Controls.Add(Me.txtmonto)
        Me.Controls.Add(Me.lblmonto)
        Me.Controls.Add(Me.lbldisponible)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "Tpay_SaldoaFavorNew"
        Me.Text = "Pago con Saldo a Favor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lbldisponible As System.Windows.Forms.Label
    Friend WithEvents lblmonto As System.Windows.Forms.Label
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents lblcedula As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tpay_asigSaldoFavor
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
        Me.lblmonto = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.rbprincipal = New System.Windows.Forms.RadioButton()
        Me.rbsecundario = New System.Windows.Forms.RadioButton()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 8)
        Me.lbltitulo.Size = New System.Drawing.Size(380, 28)
        Me.lbltitulo.Text = "Excedente como Saldo a Favor"
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 0
        '
        'lblmonto
        '
        Me.lblmonto.Location = New System.Drawing.Point(10, 40)
        Me.lblmonto.Size = New System.Drawing.Size(380, 24)
        Me.lblmonto.Text = ""
        Me.lblmonto.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonto.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblmonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmonto.Name = "lblmonto"
        Me.lblmonto.TabIndex = 1
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(10, 66)
        Me.lblrif.Size = New System.Drawing.Size(380, 22)
        Me.lblrif.Text = ""
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrif.Name = "lblrif"
        Me.lblrif.TabIndex = 2
        '
        'rbprincipal
        '
        Me.rbprincipal.Location = New System.Drawing.Point(20, 94)
        Me.rbprincipal.Size = New System.Drawing.Size(360, 24)
        Me.rbprincipal.Text = "Saldo en moneda principal"
        Me.rbprincipal.Checked = True
        Me.rbprincipal.UseVisualStyleBackColor = True
        Me.rbprincipal.Name = "rbprincipal"
        Me.rbprincipal.TabIndex = 3
        '
        'rbsecundario
        '
        Me.rbsecundario.Location = New System.Drawing.Point(20, 120)
        Me.rbsecundario.Size = New System.Drawing.Size(360, 24)
        Me.rbsecundario.Text = "Saldo en moneda secundaria"
        Me.rbsecundario.UseVisualStyleBackColor = True
        Me.rbsecundario.Name = "rbsecundario"
        Me.rbsecundario.TabIndex = 4
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(155, 162)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 5
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(275, 162)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 6
        '
        'Tpay_asigSaldoFavor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 215)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.rbsecundario)
        Me.Controls.Add(Me.rbprincipal)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.lblmonto)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "Tpay_asigSaldoFavor"
        Me.Text = "Asignar Saldo a Favor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblmonto As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents rbprincipal As System.Windows.Forms.RadioButton
    Friend WithEvents rbsecundario As System.Windows.Forms.RadioButton
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MerchantOtp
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
        Me.lp1 = New System.Windows.Forms.Label()
        Me.btnestado = New System.Windows.Forms.Button()
        Me.btnprecierre = New System.Windows.Forms.Button()
        Me.btncierre = New System.Windows.Forms.Button()
        Me.btnultimovoucher = New System.Windows.Forms.Button()
        Me.btnultimoprocesado = New System.Windows.Forms.Button()
        Me.btnultimocierre = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsecuencia = New System.Windows.Forms.TextBox()
        Me.btnanular = New System.Windows.Forms.Button()
        Me.txtrespuesta = New System.Windows.Forms.TextBox()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lp1
        '
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.BackColor = System.Drawing.Color.Indigo
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(560, 26)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = "Funciones Merchant (Vpos)"
        '
        'btnestado
        '
        Me.btnestado.Location = New System.Drawing.Point(10, 36)
        Me.btnestado.Name = "btnestado"
        Me.btnestado.Size = New System.Drawing.Size(170, 26)
        Me.btnestado.TabIndex = 1
        Me.btnestado.Text = "Estado del Servicio"
        Me.btnestado.UseVisualStyleBackColor = True
        '
        'btnprecierre
        '
        Me.btnprecierre.Location = New System.Drawing.Point(10, 68)
        Me.btnprecierre.Name = "btnprecierre"
        Me.btnprecierre.Size = New System.Drawing.Size(170, 26)
        Me.btnprecierre.TabIndex = 2
        Me.btnprecierre.Text = "Pre-Cierre de Lote"
        Me.btnprecierre.UseVisualStyleBackColor = True
        '
        'btncierre
        '
        Me.btncierre.Location = New System.Drawing.Point(10, 100)
        Me.btncierre.Name = "btncierre"
        Me.btncierre.Size = New System.Drawing.Size(170, 26)
        Me.btncierre.TabIndex = 3
        Me.btncierre.Text = "Cierre de Lote"
        Me.btncierre.UseVisualStyleBackColor = True
        '
        'btnultimovoucher
        '
        Me.btnultimovoucher.Location = New System.Drawing.Point(10, 132)
        Me.btnultimovoucher.Name = "btnultimovoucher"
        Me.btnultimovoucher.Size = New System.Drawing.Size(170, 26)
        Me.btnultimovoucher.TabIndex = 4
        Me.btnultimovoucher.Text = "Último Voucher Aprobado"
        Me.btnultimovoucher.UseVisualStyleBackColor = True
        '
        'btnultimoprocesado
        '
        Me.btnultimoprocesado.Location = New System.Drawing.Point(10, 164)
        Me.btnultimoprocesado.Name = "btnultimoprocesado"
        Me.btnultimoprocesado.Size = New System.Drawing.Size(170, 26)
        Me.btnultimoprocesado.TabIndex = 5
        Me.btnultimoprocesado.Text = "Último Voucher Procesado"
        Me.btnultimoprocesado.UseVisualStyleBackColor = True
        '
        'btnultimocierre
        '
        Me.btnultimocierre.Location = New System.Drawing.Point(10, 196)
        Me.btnultimocierre.Name = "btnultimocierre"
        Me.btnultimocierre.Size = New System.Drawing.Size(170, 26)
        Me.btnultimocierre.TabIndex = 6
        Me.btnultimocierre.Text = "Último Cierre"
        Me.btnultimocierre.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 234)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nº Secuencia"
        '
        'txtsecuencia
        '
        Me.txtsecuencia.Location = New System.Drawing.Point(95, 232)
        Me.txtsecuencia.Name = "txtsecuencia"
        Me.txtsecuencia.Size = New System.Drawing.Size(85, 20)
        Me.txtsecuencia.TabIndex = 8
        '
        'btnanular
        '
        Me.btnanular.Location = New System.Drawing.Point(10, 258)
        Me.btnanular.Name = "btnanular"
        Me.btnanular.Size = New System.Drawing.Size(170, 26)
        Me.btnanular.TabIndex = 9
        Me.btnanular.Text = "Anular Transacción"
        Me.btnanular.UseVisualStyleBackColor = True
        '
        'txtrespuesta
        '
        Me.txtrespuesta.Multiline = True
        Me.txtrespuesta.ReadOnly = True
        Me.txtrespuesta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtrespuesta.Location = New System.Drawing.Point(190, 36)
        Me.txtrespuesta.Name = "txtrespuesta"
        Me.txtrespuesta.Size = New System.Drawing.Size(360, 316)
        Me.txtrespuesta.TabIndex = 10
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(460, 362)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(90, 26)
        Me.btnsalir.TabIndex = 11
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'MerchantOtp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.lp1)
        Me.Controls.Add(Me.btnestado)
        Me.Controls.Add(Me.btnprecierre)
        Me.Controls.Add(Me.btncierre)
        Me.Controls.Add(Me.btnultimovoucher)
        Me.Controls.Add(Me.btnultimoprocesado)
        Me.Controls.Add(Me.btnultimocierre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtsecuencia)
        Me.Controls.Add(Me.btnanular)
        Me.Controls.Add(Me.txtrespuesta)
        Me.Controls.Add(Me.btnsalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "MerchantOtp"
        Me.Text = "Funciones Merchant"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents btnestado As System.Windows.Forms.Button
    Friend WithEvents btnprecierre As System.Windows.Forms.Button
    Friend WithEvents btncierre As System.Windows.Forms.Button
    Friend WithEvents btnultimovoucher As System.Windows.Forms.Button
    Friend WithEvents btnultimoprocesado As System.Windows.Forms.Button
    Friend WithEvents btnultimocierre As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsecuencia As System.Windows.Forms.TextBox
    Friend WithEvents btnanular As System.Windows.Forms.Button
    Friend WithEvents txtrespuesta As System.Windows.Forms.TextBox
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AjustIva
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmonth = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtiva1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtiva2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtiva3 = New System.Windows.Forms.TextBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Size = New System.Drawing.Size(400, 40)
        Me.Label1.Text = ""
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'lblmonth
        '
        Me.lblmonth.Location = New System.Drawing.Point(10, 48)
        Me.lblmonth.Size = New System.Drawing.Size(400, 20)
        Me.lblmonth.Text = ""
        Me.lblmonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmonth.Name = "lblmonth"
        Me.lblmonth.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 76)
        Me.Label2.Size = New System.Drawing.Size(150, 25)
        Me.Label2.Text = "Tasa 1 %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtiva1
        '
        Me.txtiva1.Location = New System.Drawing.Point(165, 76)
        Me.txtiva1.Size = New System.Drawing.Size(120, 25)
        Me.txtiva1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 106)
        Me.Label3.Size = New System.Drawing.Size(150, 25)
        Me.Label3.Text = "Tasa 2 %"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtiva2
        '
        Me.txtiva2.Location = New System.Drawing.Point(165, 106)
        Me.txtiva2.Size = New System.Drawing.Size(120, 25)
        Me.txtiva2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 136)
        Me.Label4.Size = New System.Drawing.Size(150, 25)
        Me.Label4.Text = "Tasa 3 %"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtiva3
        '
        Me.txtiva3.Location = New System.Drawing.Point(165, 136)
        Me.txtiva3.Size = New System.Drawing.Size(120, 25)
        Me.txtiva3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.TabIndex = 7
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(175, 176)
        Me.btnguardar.Size = New System.Drawing.Size(110, 34)
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.TabIndex = 8
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(295, 176)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 9
        '
        'AjustIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 220)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.txtiva3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtiva2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtiva1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblmonth)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnguardar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "AjustIva"
        Me.Text = "Ajuste de Impuesto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmonth As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtiva1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtiva2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtiva3 As System.Windows.Forms.TextBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class fmanual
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
        Me.cmbdocumento = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcontrol = New System.Windows.Forms.TextBox()
        Me.chkmoney = New System.Windows.Forms.CheckBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 8)
        Me.Label3.Size = New System.Drawing.Size(400, 26)
        Me.Label3.Text = "Datos del Documento Realizado Manualmente"
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Size = New System.Drawing.Size(150, 25)
        Me.Label1.Text = "Documento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        '
        'cmbdocumento
        '
        Me.cmbdocumento.Location = New System.Drawing.Point(165, 44)
        Me.cmbdocumento.Size = New System.Drawing.Size(240, 25)
        Me.cmbdocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdocumento.FormattingEnabled = True
        Me.cmbdocumento.Name = "cmbdocumento"
        Me.cmbdocumento.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 78)
        Me.Label2.Size = New System.Drawing.Size(150, 25)
        Me.Label2.Text = "Número"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(165, 78)
        Me.txtnumero.Size = New System.Drawing.Size(240, 25)
        Me.txtnumero.MaxLength = 20
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 110)
        Me.Label4.Size = New System.Drawing.Size(150, 25)
        Me.Label4.Text = "Número de Control"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 5
        '
        'txtcontrol
        '
        Me.txtcontrol.Location = New System.Drawing.Point(165, 110)
        Me.txtcontrol.Size = New System.Drawing.Size(240, 25)
        Me.txtcontrol.MaxLength = 20
        Me.txtcontrol.Name = "txtcontrol"
        Me.txtcontrol.TabIndex = 6
        '
        'chkmoney
        '
        Me.chkmoney.Location = New System.Drawing.Point(20, 146)
        Me.chkmoney.Size = New System.Drawing.Size(385, 24)
        Me.chkmoney.Text = "Confirmo que el pago fue recibido"
        Me.chkmoney.UseVisualStyleBackColor = True
        Me.chkmoney.Name = "chkmoney"
        Me.chkmoney.TabIndex = 7
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(175, 195)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 8
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(295, 195)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 9
        '
        'fmanual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 250)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.chkmoney)
        Me.Controls.Add(Me.txtcontrol)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtnumero)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbdocumento)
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
        Me.Name = "fmanual"
        Me.Text = "Factura Manual"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcontrol As System.Windows.Forms.TextBox
    Friend WithEvents chkmoney As System.Windows.Forms.CheckBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

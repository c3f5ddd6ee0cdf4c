<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class planagain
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbllocalperiodo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtgr = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbregimen = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblmensualidad = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblidgradoold = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Alumno"
        '
        'Label2
        '
        Me.Label2.AutoSize = False
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(120, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Periodo Escolar"
        '
        'lbllocalperiodo
        '
        Me.lbllocalperiodo.AutoSize = False
        Me.lbllocalperiodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbllocalperiodo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbllocalperiodo.Location = New System.Drawing.Point(120, 38)
        Me.lbllocalperiodo.Name = "lbllocalperiodo"
        Me.lbllocalperiodo.Size = New System.Drawing.Size(150, 18)
        Me.lbllocalperiodo.TabIndex = 3
        Me.lbllocalperiodo.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Nuevo Grado"
        '
        'txtgr
        '
        Me.txtgr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtgr.FormattingEnabled = True
        Me.txtgr.Location = New System.Drawing.Point(120, 64)
        Me.txtgr.Name = "txtgr"
        Me.txtgr.Size = New System.Drawing.Size(300, 21)
        Me.txtgr.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Plan"
        '
        'cmbregimen
        '
        Me.cmbregimen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregimen.FormattingEnabled = True
        Me.cmbregimen.Location = New System.Drawing.Point(120, 92)
        Me.cmbregimen.Name = "cmbregimen"
        Me.cmbregimen.Size = New System.Drawing.Size(150, 21)
        Me.cmbregimen.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Mensualidad"
        '
        'lblmensualidad
        '
        Me.lblmensualidad.AutoSize = False
        Me.lblmensualidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmensualidad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblmensualidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmensualidad.Location = New System.Drawing.Point(120, 122)
        Me.lblmensualidad.Name = "lblmensualidad"
        Me.lblmensualidad.Size = New System.Drawing.Size(150, 18)
        Me.lblmensualidad.TabIndex = 9
        Me.lblmensualidad.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Total Pagado"
        '
        'lblpagado
        '
        Me.lblpagado.AutoSize = False
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpagado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpagado.Location = New System.Drawing.Point(120, 148)
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.Size = New System.Drawing.Size(150, 18)
        Me.lblpagado.TabIndex = 11
        Me.lblpagado.Text = "0"
        '
        'lblID
        '
        Me.lblID.AutoSize = False
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblID.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblID.Visible = False
        Me.lblID.Location = New System.Drawing.Point(290, 122)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(40, 18)
        Me.lblID.TabIndex = 12
        Me.lblID.Text = "0"
        '
        'lblidgradoold
        '
        Me.lblidgradoold.AutoSize = False
        Me.lblidgradoold.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidgradoold.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblidgradoold.Visible = False
        Me.lblidgradoold.Location = New System.Drawing.Point(340, 122)
        Me.lblidgradoold.Name = "lblidgradoold"
        Me.lblidgradoold.Size = New System.Drawing.Size(40, 18)
        Me.lblidgradoold.TabIndex = 13
        Me.lblidgradoold.Text = "0"
        '
        'Button1
        '
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Location = New System.Drawing.Point(190, 180)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 30)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "&Redefinir Plan"
        '
        'Button2
        '
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Location = New System.Drawing.Point(326, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 30)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "&Cancelar"
        '
        'planagain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 222)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Redefinir Plan de Pago"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbllocalperiodo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtgr)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbregimen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblmensualidad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblpagado)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.lblidgradoold)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Name = "planagain"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbllocalperiodo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtgr As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbregimen As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblmensualidad As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblpagado As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblidgradoold As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class

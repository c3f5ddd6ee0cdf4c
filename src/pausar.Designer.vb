<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pausar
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
        Me.lp1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.lblnombrealumno = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblidcurso = New System.Windows.Forms.Label()
        Me.lblnombrecurso = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbltipoplan = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbfechas = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudur = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblproximafecha = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.nudur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lp1
        '
        Me.lp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lp1.ForeColor = System.Drawing.Color.White
        Me.lp1.BackColor = System.Drawing.Color.SteelBlue
        Me.lp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(430, 22)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Alumno"
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = False
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblidcl.Location = New System.Drawing.Point(110, 30)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(50, 18)
        Me.lblidcl.TabIndex = 2
        Me.lblidcl.Text = "0"
        '
        'lblnombrealumno
        '
        Me.lblnombrealumno.AutoSize = False
        Me.lblnombrealumno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnombrealumno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblnombrealumno.Location = New System.Drawing.Point(165, 30)
        Me.lblnombrealumno.Name = "lblnombrealumno"
        Me.lblnombrealumno.Size = New System.Drawing.Size(255, 18)
        Me.lblnombrealumno.TabIndex = 3
        Me.lblnombrealumno.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Curso"
        '
        'lblidcurso
        '
        Me.lblidcurso.AutoSize = False
        Me.lblidcurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblidcurso.Location = New System.Drawing.Point(110, 54)
        Me.lblidcurso.Name = "lblidcurso"
        Me.lblidcurso.Size = New System.Drawing.Size(50, 18)
        Me.lblidcurso.TabIndex = 5
        Me.lblidcurso.Text = ""
        '
        'lblnombrecurso
        '
        Me.lblnombrecurso.AutoSize = False
        Me.lblnombrecurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnombrecurso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblnombrecurso.Location = New System.Drawing.Point(165, 54)
        Me.lblnombrecurso.Name = "lblnombrecurso"
        Me.lblnombrecurso.Size = New System.Drawing.Size(255, 18)
        Me.lblnombrecurso.TabIndex = 6
        Me.lblnombrecurso.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tipo de Plan"
        '
        'lbltipoplan
        '
        Me.lbltipoplan.AutoSize = False
        Me.lbltipoplan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltipoplan.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltipoplan.Location = New System.Drawing.Point(110, 78)
        Me.lbltipoplan.Name = "lbltipoplan"
        Me.lbltipoplan.Size = New System.Drawing.Size(50, 18)
        Me.lbltipoplan.TabIndex = 8
        Me.lbltipoplan.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Fecha de Pausa"
        '
        'cmbfechas
        '
        Me.cmbfechas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfechas.FormattingEnabled = True
        Me.cmbfechas.Location = New System.Drawing.Point(110, 104)
        Me.cmbfechas.Name = "cmbfechas"
        Me.cmbfechas.Size = New System.Drawing.Size(150, 21)
        Me.cmbfechas.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Periodos en Pausa"
        '
        'nudur
        '
        Me.nudur.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudur.Location = New System.Drawing.Point(110, 132)
        Me.nudur.Name = "nudur"
        Me.nudur.Size = New System.Drawing.Size(60, 20)
        Me.nudur.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Próxima Cuota"
        '
        'lblproximafecha
        '
        Me.lblproximafecha.AutoSize = False
        Me.lblproximafecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblproximafecha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblproximafecha.Location = New System.Drawing.Point(110, 162)
        Me.lblproximafecha.Name = "lblproximafecha"
        Me.lblproximafecha.Size = New System.Drawing.Size(150, 18)
        Me.lblproximafecha.TabIndex = 14
        Me.lblproximafecha.Text = ""
        '
        'Button1
        '
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Location = New System.Drawing.Point(210, 192)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 30)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "&Aceptar"
        '
        'Button2
        '
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Location = New System.Drawing.Point(316, 192)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 30)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "&Cancelar"
        '
        'pausar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 234)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pausar, Reanudar o Finalizar Curso"
        Me.Controls.Add(Me.lp1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.lblnombrealumno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblidcurso)
        Me.Controls.Add(Me.lblnombrecurso)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbltipoplan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbfechas)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudur)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblproximafecha)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Name = "pausar"
        CType(Me.nudur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents lblnombrealumno As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblidcurso As System.Windows.Forms.Label
    Friend WithEvents lblnombrecurso As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbltipoplan As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbfechas As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudur As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblproximafecha As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaInfp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpestaciones = New System.Windows.Forms.GroupBox()
        Me.lststations = New System.Windows.Forms.ListBox()
        Me.txtestacion = New System.Windows.Forms.TextBox()
        Me.btnaddest = New System.Windows.Forms.Button()
        Me.btndelest = New System.Windows.Forms.Button()
        Me.grpoperadores = New System.Windows.Forms.GroupBox()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtoperador = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtclaveop = New System.Windows.Forms.TextBox()
        Me.btnaddop = New System.Windows.Forms.Button()
        Me.btndelop = New System.Windows.Forms.Button()
        Me.grpturno = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbestacion = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmboperador = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtclaveturno = New System.Windows.Forms.TextBox()
        Me.lblturno = New System.Windows.Forms.Label()
        Me.btnabrir = New System.Windows.Forms.Button()
        Me.btnpausar = New System.Windows.Forms.Button()
        Me.btncerrarturno = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpestaciones.SuspendLayout()
        Me.grpoperadores.SuspendLayout()
        Me.grpturno.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpestaciones
        '
        Me.grpestaciones.Controls.Add(Me.btndelest)
        Me.grpestaciones.Controls.Add(Me.btnaddest)
        Me.grpestaciones.Controls.Add(Me.txtestacion)
        Me.grpestaciones.Controls.Add(Me.lststations)
        Me.grpestaciones.Location = New System.Drawing.Point(12, 12)
        Me.grpestaciones.Name = "grpestaciones"
        Me.grpestaciones.Size = New System.Drawing.Size(250, 300)
        Me.grpestaciones.TabIndex = 0
        Me.grpestaciones.Text = "Estaciones (Cajas)"
        '
        'lststations
        '
        Me.lststations.FormattingEnabled = True
        Me.lststations.Location = New System.Drawing.Point(10, 22)
        Me.lststations.Name = "lststations"
        Me.lststations.Size = New System.Drawing.Size(228, 186)
        Me.lststations.TabIndex = 1
        '
        'txtestacion
        '
        Me.txtestacion.MaxLength = 100
        Me.txtestacion.Location = New System.Drawing.Point(10, 220)
        Me.txtestacion.Name = "txtestacion"
        Me.txtestacion.Size = New System.Drawing.Size(228, 20)
        Me.txtestacion.TabIndex = 2
        '
        'btnaddest
        '
        Me.btnaddest.Location = New System.Drawing.Point(10, 252)
        Me.btnaddest.Name = "btnaddest"
        Me.btnaddest.Size = New System.Drawing.Size(110, 30)
        Me.btnaddest.TabIndex = 3
        Me.btnaddest.Text = "Agregar"
        Me.btnaddest.UseVisualStyleBackColor = True
        '
        'btndelest
        '
        Me.btndelest.Location = New System.Drawing.Point(128, 252)
        Me.btndelest.Name = "btndelest"
        Me.btndelest.Size = New System.Drawing.Size(110, 30)
        Me.btndelest.TabIndex = 4
        Me.btndelest.Text = "Eliminar"
        Me.btndelest.UseVisualStyleBackColor = True
        '
        'grpoperadores
        '
        Me.grpoperadores.Controls.Add(Me.btndelop)
        Me.grpoperadores.Controls.Add(Me.btnaddop)
        Me.grpoperadores.Controls.Add(Me.txtclaveop)
        Me.grpoperadores.Controls.Add(Me.Label2)
        Me.grpoperadores.Controls.Add(Me.txtoperador)
        Me.grpoperadores.Controls.Add(Me.Label1)
        Me.grpoperadores.Controls.Add(Me.Db1)
        Me.grpoperadores.Location = New System.Drawing.Point(272, 12)
        Me.grpoperadores.Name = "grpoperadores"
        Me.grpoperadores.Size = New System.Drawing.Size(400, 300)
        Me.grpoperadores.TabIndex = 5
        Me.grpoperadores.Text = "Operadores"
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.MultiSelect = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Location = New System.Drawing.Point(10, 22)
        Me.Db1.Name = "Db1"
        Me.Db1.Size = New System.Drawing.Size(380, 170)
        Me.Db1.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nombre"
        '
        'txtoperador
        '
        Me.txtoperador.MaxLength = 100
        Me.txtoperador.Location = New System.Drawing.Point(80, 200)
        Me.txtoperador.Name = "txtoperador"
        Me.txtoperador.Size = New System.Drawing.Size(310, 20)
        Me.txtoperador.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 18)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Clave"
        '
        'txtclaveop
        '
        Me.txtclaveop.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclaveop.MaxLength = 30
        Me.txtclaveop.Location = New System.Drawing.Point(80, 228)
        Me.txtclaveop.Name = "txtclaveop"
        Me.txtclaveop.Size = New System.Drawing.Size(150, 20)
        Me.txtclaveop.TabIndex = 10
        '
        'btnaddop
        '
        Me.btnaddop.Location = New System.Drawing.Point(164, 256)
        Me.btnaddop.Name = "btnaddop"
        Me.btnaddop.Size = New System.Drawing.Size(110, 30)
        Me.btnaddop.TabIndex = 11
        Me.btnaddop.Text = "Agregar"
        Me.btnaddop.UseVisualStyleBackColor = True
        '
        'btndelop
        '
        Me.btndelop.Location = New System.Drawing.Point(280, 256)
        Me.btndelop.Name = "btndelop"
        Me.btndelop.Size = New System.Drawing.Size(110, 30)
        Me.btndelop.TabIndex = 12
        Me.btndelop.Text = "Eliminar"
        Me.btndelop.UseVisualStyleBackColor = True
        '
        'grpturno
        '
        Me.grpturno.Controls.Add(Me.btncerrarturno)
        Me.grpturno.Controls.Add(Me.btnpausar)
        Me.grpturno.Controls.Add(Me.btnabrir)
        Me.grpturno.Controls.Add(Me.lblturno)
        Me.grpturno.Controls.Add(Me.txtclaveturno)
        Me.grpturno.Controls.Add(Me.Label5)
        Me.grpturno.Controls.Add(Me.cmboperador)
        Me.grpturno.Controls.Add(Me.Label4)
        Me.grpturno.Controls.Add(Me.cmbestacion)
        Me.grpturno.Controls.Add(Me.Label3)
        Me.grpturno.Location = New System.Drawing.Point(12, 320)
        Me.grpturno.Name = "grpturno"
        Me.grpturno.Size = New System.Drawing.Size(660, 110)
        Me.grpturno.TabIndex = 13
        Me.grpturno.Text = "Turno en este equipo"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Estación"
        '
        'cmbestacion
        '
        Me.cmbestacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbestacion.FormattingEnabled = True
        Me.cmbestacion.Location = New System.Drawing.Point(75, 22)
        Me.cmbestacion.Name = "cmbestacion"
        Me.cmbestacion.Size = New System.Drawing.Size(160, 21)
        Me.cmbestacion.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(245, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Operador"
        '
        'cmboperador
        '
        Me.cmboperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboperador.FormattingEnabled = True
        Me.cmboperador.Location = New System.Drawing.Point(310, 22)
        Me.cmboperador.Name = "cmboperador"
        Me.cmboperador.Size = New System.Drawing.Size(180, 21)
        Me.cmboperador.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(500, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 18)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Clave"
        '
        'txtclaveturno
        '
        Me.txtclaveturno.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclaveturno.MaxLength = 30
        Me.txtclaveturno.Location = New System.Drawing.Point(545, 22)
        Me.txtclaveturno.Name = "txtclaveturno"
        Me.txtclaveturno.Size = New System.Drawing.Size(105, 20)
        Me.txtclaveturno.TabIndex = 19
        '
        'lblturno
        '
        Me.lblturno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblturno.ForeColor = System.Drawing.Color.Maroon
        Me.lblturno.Location = New System.Drawing.Point(10, 60)
        Me.lblturno.Name = "lblturno"
        Me.lblturno.Size = New System.Drawing.Size(300, 40)
        Me.lblturno.TabIndex = 20
        Me.lblturno.Text = ""
        '
        'btnabrir
        '
        Me.btnabrir.Location = New System.Drawing.Point(320, 62)
        Me.btnabrir.Name = "btnabrir"
        Me.btnabrir.Size = New System.Drawing.Size(105, 32)
        Me.btnabrir.TabIndex = 21
        Me.btnabrir.Text = "Abrir Turno"
        Me.btnabrir.UseVisualStyleBackColor = True
        '
        'btnpausar
        '
        Me.btnpausar.Location = New System.Drawing.Point(432, 62)
        Me.btnpausar.Name = "btnpausar"
        Me.btnpausar.Size = New System.Drawing.Size(105, 32)
        Me.btnpausar.TabIndex = 22
        Me.btnpausar.Text = "Pausar Turno"
        Me.btnpausar.UseVisualStyleBackColor = True
        '
        'btncerrarturno
        '
        Me.btncerrarturno.Location = New System.Drawing.Point(545, 62)
        Me.btncerrarturno.Name = "btncerrarturno"
        Me.btncerrarturno.Size = New System.Drawing.Size(105, 32)
        Me.btncerrarturno.TabIndex = 23
        Me.btncerrarturno.Text = "Cerrar Turno"
        Me.btncerrarturno.UseVisualStyleBackColor = True
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(572, 440)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(100, 30)
        Me.btncerrar.TabIndex = 24
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        '
        'CajaInfp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 480)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.grpturno)
        Me.Controls.Add(Me.grpoperadores)
        Me.Controls.Add(Me.grpestaciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "CajaInfp"
        Me.Text = "Estaciones y Operadores"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpestaciones.ResumeLayout(False)
        Me.grpestaciones.PerformLayout()
        Me.grpoperadores.ResumeLayout(False)
        Me.grpoperadores.PerformLayout()
        Me.grpturno.ResumeLayout(False)
        Me.grpturno.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpestaciones As System.Windows.Forms.GroupBox
    Friend WithEvents lststations As System.Windows.Forms.ListBox
    Friend WithEvents txtestacion As System.Windows.Forms.TextBox
    Friend WithEvents btnaddest As System.Windows.Forms.Button
    Friend WithEvents btndelest As System.Windows.Forms.Button
    Friend WithEvents grpoperadores As System.Windows.Forms.GroupBox
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtoperador As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtclaveop As System.Windows.Forms.TextBox
    Friend WithEvents btnaddop As System.Windows.Forms.Button
    Friend WithEvents btndelop As System.Windows.Forms.Button
    Friend WithEvents grpturno As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbestacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmboperador As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtclaveturno As System.Windows.Forms.TextBox
    Friend WithEvents lblturno As System.Windows.Forms.Label
    Friend WithEvents btnabrir As System.Windows.Forms.Button
    Friend WithEvents btnpausar As System.Windows.Forms.Button
    Friend WithEvents btncerrarturno As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

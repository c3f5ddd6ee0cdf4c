<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SmsProfile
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbservicio = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txturl = New System.Windows.Forms.TextBox()
        Me.btnguardarconf = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtnumeros = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmensaje = New System.Windows.Forms.TextBox()
        Me.btnrepresentantes = New System.Windows.Forms.Button()
        Me.lblcaracteres = New System.Windows.Forms.Label()
        Me.btnenviar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblcuenta = New System.Windows.Forms.Label()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lp1.Size = New System.Drawing.Size(760, 26)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = "Envío Masivo de SMS"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbservicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtusuario)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtclave)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txturl)
        Me.GroupBox1.Controls.Add(Me.btnguardarconf)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 80)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Servicio"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Servicio"
        '
        'cmbservicio
        '
        Me.cmbservicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbservicio.FormattingEnabled = True
        Me.cmbservicio.Location = New System.Drawing.Point(70, 20)
        Me.cmbservicio.Name = "cmbservicio"
        Me.cmbservicio.Size = New System.Drawing.Size(180, 21)
        Me.cmbservicio.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(260, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Usuario"
        '
        'txtusuario
        '
        Me.txtusuario.Location = New System.Drawing.Point(315, 20)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(140, 20)
        Me.txtusuario.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(465, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Clave"
        '
        'txtclave
        '
        Me.txtclave.UseSystemPasswordChar = True
        Me.txtclave.Location = New System.Drawing.Point(510, 20)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(120, 20)
        Me.txtclave.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "URL"
        '
        'txturl
        '
        Me.txturl.Location = New System.Drawing.Point(70, 48)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(560, 20)
        Me.txturl.TabIndex = 9
        '
        'btnguardarconf
        '
        Me.btnguardarconf.Location = New System.Drawing.Point(640, 45)
        Me.btnguardarconf.Name = "btnguardarconf"
        Me.btnguardarconf.Size = New System.Drawing.Size(105, 26)
        Me.btnguardarconf.TabIndex = 10
        Me.btnguardarconf.Text = "Guardar"
        Me.btnguardarconf.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtnumeros)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtmensaje)
        Me.GroupBox2.Controls.Add(Me.btnrepresentantes)
        Me.GroupBox2.Controls.Add(Me.lblcaracteres)
        Me.GroupBox2.Controls.Add(Me.btnenviar)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(760, 160)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.Text = "Mensaje"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Números"
        '
        'txtnumeros
        '
        Me.txtnumeros.Multiline = True
        Me.txtnumeros.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtnumeros.Location = New System.Drawing.Point(70, 20)
        Me.txtnumeros.Name = "txtnumeros"
        Me.txtnumeros.Size = New System.Drawing.Size(180, 98)
        Me.txtnumeros.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(260, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Texto"
        '
        'txtmensaje
        '
        Me.txtmensaje.Multiline = True
        Me.txtmensaje.MaxLength = 160
        Me.txtmensaje.Location = New System.Drawing.Point(315, 20)
        Me.txtmensaje.Name = "txtmensaje"
        Me.txtmensaje.Size = New System.Drawing.Size(430, 98)
        Me.txtmensaje.TabIndex = 15
        '
        'btnrepresentantes
        '
        Me.btnrepresentantes.Location = New System.Drawing.Point(70, 125)
        Me.btnrepresentantes.Name = "btnrepresentantes"
        Me.btnrepresentantes.Size = New System.Drawing.Size(180, 26)
        Me.btnrepresentantes.TabIndex = 16
        Me.btnrepresentantes.Text = "Representantes"
        Me.btnrepresentantes.UseVisualStyleBackColor = True
        '
        'lblcaracteres
        '
        Me.lblcaracteres.Location = New System.Drawing.Point(315, 130)
        Me.lblcaracteres.Name = "lblcaracteres"
        Me.lblcaracteres.Size = New System.Drawing.Size(100, 17)
        Me.lblcaracteres.TabIndex = 17
        Me.lblcaracteres.Text = "0 / 160"
        '
        'btnenviar
        '
        Me.btnenviar.Location = New System.Drawing.Point(640, 125)
        Me.btnenviar.Name = "btnenviar"
        Me.btnenviar.Size = New System.Drawing.Size(105, 26)
        Me.btnenviar.TabIndex = 18
        Me.btnenviar.Text = "Enviar"
        Me.btnenviar.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.Size = New System.Drawing.Size(760, 200)
        Me.db1.TabIndex = 19
        '
        'Column1
        '
        Me.Column1.HeaderText = "Fecha"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 130
        '
        'Column2
        '
        Me.Column2.HeaderText = "Número"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "Mensaje"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 380
        '
        'Column4
        '
        Me.Column4.HeaderText = "Estado"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcuenta)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 36)
        Me.Panel1.TabIndex = 20
        '
        'lblcuenta
        '
        Me.lblcuenta.Location = New System.Drawing.Point(8, 10)
        Me.lblcuenta.Name = "lblcuenta"
        Me.lblcuenta.Size = New System.Drawing.Size(300, 17)
        Me.lblcuenta.TabIndex = 21
        Me.lblcuenta.Text = "Historial de envíos"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(660, 5)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(90, 26)
        Me.btnsalir.TabIndex = 22
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'SmsProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lp1)
        Me.Name = "SmsProfile"
        Me.Text = "Enviar SMS Masivo"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbservicio As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txturl As System.Windows.Forms.TextBox
    Friend WithEvents btnguardarconf As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtnumeros As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmensaje As System.Windows.Forms.TextBox
    Friend WithEvents btnrepresentantes As System.Windows.Forms.Button
    Friend WithEvents lblcaracteres As System.Windows.Forms.Label
    Friend WithEvents btnenviar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblcuenta As System.Windows.Forms.Label
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

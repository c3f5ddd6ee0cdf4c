<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfRut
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
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtservidor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtbase = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtnumdb = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcarpeta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtrutamain = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtrutabackup = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtrutamysql = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtrutacloud = New System.Windows.Forms.TextBox()
        Me.chkinstancias = New System.Windows.Forms.CheckBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.Gray
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(460, 23)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Datos del Servidor y Rutas"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nombre de la Institución"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(188, 40)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(284, 20)
        Me.txtnombre.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tipo de Conexión"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Location = New System.Drawing.Point(188, 68)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(284, 21)
        Me.cmbtipo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Servidor de Datos"
        '
        'txtservidor
        '
        Me.txtservidor.Location = New System.Drawing.Point(188, 96)
        Me.txtservidor.Name = "txtservidor"
        Me.txtservidor.Size = New System.Drawing.Size(284, 20)
        Me.txtservidor.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 18)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Base de Datos"
        '
        'txtbase
        '
        Me.txtbase.Location = New System.Drawing.Point(188, 124)
        Me.txtbase.Name = "txtbase"
        Me.txtbase.Size = New System.Drawing.Size(284, 20)
        Me.txtbase.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Número de Base de Datos"
        '
        'txtnumdb
        '
        Me.txtnumdb.Location = New System.Drawing.Point(188, 152)
        Me.txtnumdb.Name = "txtnumdb"
        Me.txtnumdb.Size = New System.Drawing.Size(284, 20)
        Me.txtnumdb.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Número de Carpeta (Sede)"
        '
        'txtcarpeta
        '
        Me.txtcarpeta.Location = New System.Drawing.Point(188, 180)
        Me.txtcarpeta.Name = "txtcarpeta"
        Me.txtcarpeta.Size = New System.Drawing.Size(284, 20)
        Me.txtcarpeta.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 18)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Usuario del Servidor"
        '
        'txtusuario
        '
        Me.txtusuario.Location = New System.Drawing.Point(188, 208)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(284, 20)
        Me.txtusuario.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 239)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 18)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Contraseña del Servidor"
        '
        'txtclave
        '
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclave.Location = New System.Drawing.Point(188, 236)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(284, 20)
        Me.txtclave.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 267)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 18)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Ruta Principal"
        '
        'txtrutamain
        '
        Me.txtrutamain.Location = New System.Drawing.Point(188, 264)
        Me.txtrutamain.Name = "txtrutamain"
        Me.txtrutamain.Size = New System.Drawing.Size(284, 20)
        Me.txtrutamain.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 295)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 18)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Ruta de Respaldos"
        '
        'txtrutabackup
        '
        Me.txtrutabackup.Location = New System.Drawing.Point(188, 292)
        Me.txtrutabackup.Name = "txtrutabackup"
        Me.txtrutabackup.Size = New System.Drawing.Size(284, 20)
        Me.txtrutabackup.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 323)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 18)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Ruta de MySQL Server (bin)"
        '
        'txtrutamysql
        '
        Me.txtrutamysql.Location = New System.Drawing.Point(188, 320)
        Me.txtrutamysql.Name = "txtrutamysql"
        Me.txtrutamysql.Size = New System.Drawing.Size(284, 20)
        Me.txtrutamysql.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 351)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 18)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Ruta en la Nube"
        '
        'txtrutacloud
        '
        Me.txtrutacloud.Location = New System.Drawing.Point(188, 348)
        Me.txtrutacloud.Name = "txtrutacloud"
        Me.txtrutacloud.Size = New System.Drawing.Size(284, 20)
        Me.txtrutacloud.TabIndex = 24
        '
        'chkinstancias
        '
        Me.chkinstancias.Location = New System.Drawing.Point(188, 376)
        Me.chkinstancias.Name = "chkinstancias"
        Me.chkinstancias.Size = New System.Drawing.Size(284, 20)
        Me.chkinstancias.TabIndex = 25
        Me.chkinstancias.Text = "Permitir varias instancias del programa"
        Me.chkinstancias.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(290, 406)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(88, 30)
        Me.btnguardar.TabIndex = 26
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(384, 406)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(88, 30)
        Me.btnexit.TabIndex = 27
        Me.btnexit.Text = "Cerrar"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'ConfRut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 448)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.chkinstancias)
        Me.Controls.Add(Me.txtrutacloud)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtrutamysql)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtrutabackup)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtrutamain)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtusuario)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtcarpeta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtnumdb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtbase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtservidor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbtipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbltitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ConfRut"
        Me.Text = "Datos del Servidor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtservidor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtbase As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtnumdb As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcarpeta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtrutamain As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtrutabackup As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtrutamysql As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtrutacloud As System.Windows.Forms.TextBox
    Friend WithEvents chkinstancias As System.Windows.Forms.CheckBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class

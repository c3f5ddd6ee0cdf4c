<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CajaChica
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
        Me.cmbusuario = New System.Windows.Forms.ComboBox()
        Me.lblmoneda1 = New System.Windows.Forms.Label()
        Me.txtfondo1 = New System.Windows.Forms.TextBox()
        Me.lblmoneda2 = New System.Windows.Forms.Label()
        Me.txtfondo2 = New System.Windows.Forms.TextBox()
        Me.lblmoneda3 = New System.Windows.Forms.Label()
        Me.txtfondo3 = New System.Windows.Forms.TextBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnlimpiar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltotales = New System.Windows.Forms.Label()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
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
        Me.lp1.Size = New System.Drawing.Size(720, 26)
        Me.lp1.TabIndex = 0
        Me.lp1.Text = "Valores Acumulados - Caja Chica"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbusuario)
        Me.GroupBox1.Controls.Add(Me.lblmoneda1)
        Me.GroupBox1.Controls.Add(Me.txtfondo1)
        Me.GroupBox1.Controls.Add(Me.lblmoneda2)
        Me.GroupBox1.Controls.Add(Me.txtfondo2)
        Me.GroupBox1.Controls.Add(Me.lblmoneda3)
        Me.GroupBox1.Controls.Add(Me.txtfondo3)
        Me.GroupBox1.Controls.Add(Me.btnguardar)
        Me.GroupBox1.Controls.Add(Me.btnlimpiar)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(720, 80)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Fondo"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Caja / Usuario"
        '
        'cmbusuario
        '
        Me.cmbusuario.Location = New System.Drawing.Point(100, 20)
        Me.cmbusuario.Name = "cmbusuario"
        Me.cmbusuario.Size = New System.Drawing.Size(200, 21)
        Me.cmbusuario.TabIndex = 3
        '
        'lblmoneda1
        '
        Me.lblmoneda1.Location = New System.Drawing.Point(10, 50)
        Me.lblmoneda1.Name = "lblmoneda1"
        Me.lblmoneda1.Size = New System.Drawing.Size(85, 17)
        Me.lblmoneda1.TabIndex = 4
        Me.lblmoneda1.Text = "Local"
        '
        'txtfondo1
        '
        Me.txtfondo1.Location = New System.Drawing.Point(100, 48)
        Me.txtfondo1.Name = "txtfondo1"
        Me.txtfondo1.Size = New System.Drawing.Size(100, 20)
        Me.txtfondo1.TabIndex = 5
        Me.txtfondo1.Text = "0"
        '
        'lblmoneda2
        '
        Me.lblmoneda2.Location = New System.Drawing.Point(210, 50)
        Me.lblmoneda2.Name = "lblmoneda2"
        Me.lblmoneda2.Size = New System.Drawing.Size(70, 17)
        Me.lblmoneda2.TabIndex = 6
        Me.lblmoneda2.Text = "Moneda 1"
        '
        'txtfondo2
        '
        Me.txtfondo2.Location = New System.Drawing.Point(285, 48)
        Me.txtfondo2.Name = "txtfondo2"
        Me.txtfondo2.Size = New System.Drawing.Size(100, 20)
        Me.txtfondo2.TabIndex = 7
        Me.txtfondo2.Text = "0"
        '
        'lblmoneda3
        '
        Me.lblmoneda3.Location = New System.Drawing.Point(395, 50)
        Me.lblmoneda3.Name = "lblmoneda3"
        Me.lblmoneda3.Size = New System.Drawing.Size(70, 17)
        Me.lblmoneda3.TabIndex = 8
        Me.lblmoneda3.Text = "Moneda 2"
        '
        'txtfondo3
        '
        Me.txtfondo3.Location = New System.Drawing.Point(470, 48)
        Me.txtfondo3.Name = "txtfondo3"
        Me.txtfondo3.Size = New System.Drawing.Size(100, 20)
        Me.txtfondo3.TabIndex = 9
        Me.txtfondo3.Text = "0"
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(590, 17)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(115, 26)
        Me.btnguardar.TabIndex = 10
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btnlimpiar
        '
        Me.btnlimpiar.Location = New System.Drawing.Point(590, 46)
        Me.btnlimpiar.Name = "btnlimpiar"
        Me.btnlimpiar.Size = New System.Drawing.Size(115, 26)
        Me.btnlimpiar.TabIndex = 11
        Me.btnlimpiar.Text = "Limpiar Saldos"
        Me.btnlimpiar.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.Size = New System.Drawing.Size(720, 200)
        Me.db1.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.HeaderText = "Caja / Usuario"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 180
        '
        'Column2
        '
        Me.Column2.HeaderText = "Local"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 110
        '
        'Column3
        '
        Me.Column3.HeaderText = "Moneda 1"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "Moneda 2"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "Estado"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 180
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltotales)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 36)
        Me.Panel1.TabIndex = 13
        '
        'lbltotales
        '
        Me.lbltotales.Location = New System.Drawing.Point(8, 10)
        Me.lbltotales.Name = "lbltotales"
        Me.lbltotales.Size = New System.Drawing.Size(500, 17)
        Me.lbltotales.TabIndex = 14
        Me.lbltotales.Text = ""
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(620, 5)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(90, 26)
        Me.btnsalir.TabIndex = 15
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'CajaChica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 440)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lp1)
        Me.Name = "CajaChica"
        Me.Text = "Valores Acumulados - Caja Chica"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbusuario As System.Windows.Forms.ComboBox
    Friend WithEvents lblmoneda1 As System.Windows.Forms.Label
    Friend WithEvents txtfondo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblmoneda2 As System.Windows.Forms.Label
    Friend WithEvents txtfondo2 As System.Windows.Forms.TextBox
    Friend WithEvents lblmoneda3 As System.Windows.Forms.Label
    Friend WithEvents txtfondo3 As System.Windows.Forms.TextBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnlimpiar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltotales As System.Windows.Forms.Label
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

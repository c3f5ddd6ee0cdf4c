<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Listados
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nucant = New System.Windows.Forms.NumericUpDown()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnseleccionar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblllamada)
        Me.Panel1.Controls.Add(Me.nucant)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtbuscar)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(720, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(70, 25)
        Me.Label1.Text = "Buscar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(82, 8)
        Me.txtbuscar.Size = New System.Drawing.Size(300, 25)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(390, 8)
        Me.Label2.Size = New System.Drawing.Size(70, 25)
        Me.Label2.Text = "Cantidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        '
        'nucant
        '
        Me.nucant.Location = New System.Drawing.Point(465, 8)
        Me.nucant.Size = New System.Drawing.Size(80, 25)
        Me.nucant.DecimalPlaces = 2
        Me.nucant.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nucant.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nucant.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nucant.Name = "nucant"
        Me.nucant.TabIndex = 4
        '
        'lblllamada
        '
        Me.lblllamada.Location = New System.Drawing.Point(555, 8)
        Me.lblllamada.Size = New System.Drawing.Size(160, 25)
        Me.lblllamada.Text = ""
        Me.lblllamada.Visible = False
        Me.lblllamada.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btncerrar)
        Me.Panel2.Controls.Add(Me.btnseleccionar)
        Me.Panel2.Controls.Add(Me.lbltotal)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(720, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 6
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(8, 10)
        Me.lbltotal.Size = New System.Drawing.Size(300, 25)
        Me.lbltotal.Text = ""
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.TabIndex = 7
        '
        'btnseleccionar
        '
        Me.btnseleccionar.Location = New System.Drawing.Point(460, 6)
        Me.btnseleccionar.Size = New System.Drawing.Size(120, 34)
        Me.btnseleccionar.Text = "Seleccionar"
        Me.btnseleccionar.UseVisualStyleBackColor = True
        Me.btnseleccionar.Name = "btnseleccionar"
        Me.btnseleccionar.TabIndex = 8
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(590, 6)
        Me.btncerrar.Size = New System.Drawing.Size(120, 34)
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.TabIndex = 9
        '
        'Db1
        '
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.RowHeadersVisible = False
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.MultiSelect = False
        Me.Db1.BackgroundColor = System.Drawing.Color.White
        Me.Db1.Size = New System.Drawing.Size(720, 394)
        Me.Db1.Name = "Db1"
        Me.Db1.TabIndex = 10
        '
        'Listados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 480)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.Name = "Listados"
        Me.Text = "Listado de Servicios"
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nucant As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblllamada As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnseleccionar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
End Class

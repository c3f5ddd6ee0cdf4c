<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Devolucion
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
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.btnabrir = New System.Windows.Forms.Button()
        Me.dbfacturas = New System.Windows.Forms.DataGridView()
        Me.lblfactura = New System.Windows.Forms.Label()
        Me.dblineas = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nucant = New System.Windows.Forms.NumericUpDown()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.btnlibre = New System.Windows.Forms.Button()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.dbnota = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmotivo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbltotalnota = New System.Windows.Forms.Label()
        Me.btnemitir = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.dbfacturas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dblineas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbnota, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Size = New System.Drawing.Size(180, 25)
        Me.Label1.Text = "Buscar (número, cliente, RIF)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(195, 8)
        Me.txtbuscar.Size = New System.Drawing.Size(300, 25)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.TabIndex = 1
        '
        'btnbuscar
        '
        Me.btnbuscar.Location = New System.Drawing.Point(505, 6)
        Me.btnbuscar.Size = New System.Drawing.Size(110, 29)
        Me.btnbuscar.Text = "Buscar"
        Me.btnbuscar.UseVisualStyleBackColor = True
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.TabIndex = 2
        '
        'btnabrir
        '
        Me.btnabrir.Location = New System.Drawing.Point(625, 6)
        Me.btnabrir.Size = New System.Drawing.Size(150, 29)
        Me.btnabrir.Text = "Abrir Factura"
        Me.btnabrir.UseVisualStyleBackColor = True
        Me.btnabrir.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnabrir.Name = "btnabrir"
        Me.btnabrir.TabIndex = 3
        '
        'dbfacturas
        '
        Me.dbfacturas.Location = New System.Drawing.Point(10, 40)
        Me.dbfacturas.Size = New System.Drawing.Size(920, 150)
        Me.dbfacturas.AllowUserToAddRows = False
        Me.dbfacturas.AllowUserToDeleteRows = False
        Me.dbfacturas.ReadOnly = True
        Me.dbfacturas.RowHeadersVisible = False
        Me.dbfacturas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbfacturas.MultiSelect = False
        Me.dbfacturas.BackgroundColor = System.Drawing.Color.White
        Me.dbfacturas.Name = "dbfacturas"
        Me.dbfacturas.TabIndex = 4
        '
        'lblfactura
        '
        Me.lblfactura.Location = New System.Drawing.Point(10, 196)
        Me.lblfactura.Size = New System.Drawing.Size(920, 24)
        Me.lblfactura.Text = "Ninguna factura seleccionada"
        Me.lblfactura.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfactura.ForeColor = System.Drawing.Color.Navy
        Me.lblfactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfactura.Name = "lblfactura"
        Me.lblfactura.TabIndex = 5
        '
        'dblineas
        '
        Me.dblineas.Location = New System.Drawing.Point(10, 222)
        Me.dblineas.Size = New System.Drawing.Size(920, 150)
        Me.dblineas.AllowUserToAddRows = False
        Me.dblineas.AllowUserToDeleteRows = False
        Me.dblineas.ReadOnly = True
        Me.dblineas.RowHeadersVisible = False
        Me.dblineas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dblineas.MultiSelect = False
        Me.dblineas.BackgroundColor = System.Drawing.Color.White
        Me.dblineas.Name = "dblineas"
        Me.dblineas.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 380)
        Me.Label2.Size = New System.Drawing.Size(80, 25)
        Me.Label2.Text = "Cantidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        '
        'nucant
        '
        Me.nucant.Location = New System.Drawing.Point(95, 380)
        Me.nucant.Size = New System.Drawing.Size(90, 25)
        Me.nucant.DecimalPlaces = 2
        Me.nucant.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nucant.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nucant.Name = "nucant"
        Me.nucant.TabIndex = 8
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(195, 378)
        Me.btnagregar.Size = New System.Drawing.Size(190, 29)
        Me.btnagregar.Text = "Agregar a la Nota"
        Me.btnagregar.UseVisualStyleBackColor = True
        Me.btnagregar.Enabled = False
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.TabIndex = 9
        '
        'btnlibre
        '
        Me.btnlibre.Location = New System.Drawing.Point(395, 378)
        Me.btnlibre.Size = New System.Drawing.Size(190, 29)
        Me.btnlibre.Text = "Agregar Línea Libre"
        Me.btnlibre.UseVisualStyleBackColor = True
        Me.btnlibre.Enabled = False
        Me.btnlibre.Name = "btnlibre"
        Me.btnlibre.TabIndex = 10
        '
        'btnquitar
        '
        Me.btnquitar.Location = New System.Drawing.Point(595, 378)
        Me.btnquitar.Size = New System.Drawing.Size(160, 29)
        Me.btnquitar.Text = "Quitar de la Nota"
        Me.btnquitar.UseVisualStyleBackColor = True
        Me.btnquitar.Enabled = False
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.TabIndex = 11
        '
        'dbnota
        '
        Me.dbnota.Location = New System.Drawing.Point(10, 414)
        Me.dbnota.Size = New System.Drawing.Size(920, 140)
        Me.dbnota.AllowUserToAddRows = False
        Me.dbnota.AllowUserToDeleteRows = False
        Me.dbnota.ReadOnly = True
        Me.dbnota.RowHeadersVisible = False
        Me.dbnota.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbnota.MultiSelect = False
        Me.dbnota.BackgroundColor = System.Drawing.Color.White
        Me.dbnota.Name = "dbnota"
        Me.dbnota.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 562)
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.Text = "Motivo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 13
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(95, 562)
        Me.txtmotivo.Size = New System.Drawing.Size(520, 25)
        Me.txtmotivo.MaxLength = 100
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(620, 562)
        Me.Label4.Size = New System.Drawing.Size(120, 25)
        Me.Label4.Text = "Total Nota"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 15
        '
        'lbltotalnota
        '
        Me.lbltotalnota.Location = New System.Drawing.Point(745, 562)
        Me.lbltotalnota.Size = New System.Drawing.Size(185, 25)
        Me.lbltotalnota.Text = "0"
        Me.lbltotalnota.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalnota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalnota.Name = "lbltotalnota"
        Me.lbltotalnota.TabIndex = 16
        '
        'btnemitir
        '
        Me.btnemitir.Location = New System.Drawing.Point(560, 600)
        Me.btnemitir.Size = New System.Drawing.Size(220, 40)
        Me.btnemitir.Text = "Emitir Nota de Crédito"
        Me.btnemitir.UseVisualStyleBackColor = True
        Me.btnemitir.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnemitir.Enabled = False
        Me.btnemitir.Name = "btnemitir"
        Me.btnemitir.TabIndex = 17
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(790, 600)
        Me.btncerrar.Size = New System.Drawing.Size(140, 40)
        Me.btncerrar.Text = "Cerrar"
        Me.btncerrar.UseVisualStyleBackColor = True
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.TabIndex = 18
        '
        'Devolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 660)
        Me.Controls.Add(Me.btncerrar)
        Me.Controls.Add(Me.btnemitir)
        Me.Controls.Add(Me.lbltotalnota)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtmotivo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dbnota)
        Me.Controls.Add(Me.btnquitar)
        Me.Controls.Add(Me.btnlibre)
        Me.Controls.Add(Me.btnagregar)
        Me.Controls.Add(Me.nucant)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dblineas)
        Me.Controls.Add(Me.lblfactura)
        Me.Controls.Add(Me.dbfacturas)
        Me.Controls.Add(Me.btnabrir)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Devolucion"
        Me.Text = "Devoluciones (Notas de Crédito)"
        CType(Me.dbfacturas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dblineas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbnota, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents btnabrir As System.Windows.Forms.Button
    Friend WithEvents dbfacturas As System.Windows.Forms.DataGridView
    Friend WithEvents lblfactura As System.Windows.Forms.Label
    Friend WithEvents dblineas As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nucant As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents btnlibre As System.Windows.Forms.Button
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents dbnota As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltotalnota As System.Windows.Forms.Label
    Friend WithEvents btnemitir As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Rfinanciero
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.BtnConsultar = New System.Windows.Forms.Button()
        Me.BtnMedio = New System.Windows.Forms.Button()
        Me.BtnTodos = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.LblExplicaMedioFiltro = New System.Windows.Forms.Label()
        Me.Dbcaja = New System.Windows.Forms.DataGridView()
        Me.DbTotalMedios = New System.Windows.Forms.DataGridView()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.date1)
        Me.PanelTop.Controls.Add(Me.Label3)
        Me.PanelTop.Controls.Add(Me.date2)
        Me.PanelTop.Controls.Add(Me.BtnConsultar)
        Me.PanelTop.Controls.Add(Me.BtnMedio)
        Me.PanelTop.Controls.Add(Me.BtnTodos)
        Me.PanelTop.Controls.Add(Me.BtnSalir)
        Me.PanelTop.Controls.Add(Me.LblExplicaMedioFiltro)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(840, 56)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Desde"
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(48, 6)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(105, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hasta"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(198, 6)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(105, 20)
        '
        'BtnConsultar
        '
        Me.BtnConsultar.Location = New System.Drawing.Point(312, 5)
        Me.BtnConsultar.Name = "BtnConsultar"
        Me.BtnConsultar.Size = New System.Drawing.Size(90, 23)
        Me.BtnConsultar.Text = "Consultar"
        Me.BtnConsultar.UseVisualStyleBackColor = True
        '
        'BtnMedio
        '
        Me.BtnMedio.Location = New System.Drawing.Point(406, 5)
        Me.BtnMedio.Name = "BtnMedio"
        Me.BtnMedio.Size = New System.Drawing.Size(90, 23)
        Me.BtnMedio.Text = "Filtrar Medio"
        Me.BtnMedio.UseVisualStyleBackColor = True
        '
        'BtnTodos
        '
        Me.BtnTodos.Location = New System.Drawing.Point(500, 5)
        Me.BtnTodos.Name = "BtnTodos"
        Me.BtnTodos.Size = New System.Drawing.Size(60, 23)
        Me.BtnTodos.Text = "Todos"
        Me.BtnTodos.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(564, 5)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(60, 23)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        '
        'LblExplicaMedioFiltro
        '
        Me.LblExplicaMedioFiltro.AutoSize = True
        Me.LblExplicaMedioFiltro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExplicaMedioFiltro.Location = New System.Drawing.Point(48, 36)
        Me.LblExplicaMedioFiltro.Name = "LblExplicaMedioFiltro"
        Me.LblExplicaMedioFiltro.Text = "Todos los medios"
        '
        'Dbcaja
        '
        Me.Dbcaja.AllowUserToAddRows = False
        Me.Dbcaja.AllowUserToDeleteRows = False
        Me.Dbcaja.BackgroundColor = System.Drawing.Color.White
        Me.Dbcaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcaja.Location = New System.Drawing.Point(0, 36)
        Me.Dbcaja.Name = "Dbcaja"
        Me.Dbcaja.ReadOnly = True
        Me.Dbcaja.RowHeadersVisible = False
        Me.Dbcaja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcaja.Size = New System.Drawing.Size(1000, 384)
        Me.Dbcaja.TabIndex = 1
        '
        'DbTotalMedios
        '
        Me.DbTotalMedios.AllowUserToAddRows = False
        Me.DbTotalMedios.AllowUserToDeleteRows = False
        Me.DbTotalMedios.BackgroundColor = System.Drawing.Color.White
        Me.DbTotalMedios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbTotalMedios.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DbTotalMedios.Location = New System.Drawing.Point(0, 300)
        Me.DbTotalMedios.Name = "DbTotalMedios"
        Me.DbTotalMedios.ReadOnly = True
        Me.DbTotalMedios.RowHeadersVisible = False
        Me.DbTotalMedios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbTotalMedios.Size = New System.Drawing.Size(840, 130)
        Me.DbTotalMedios.TabIndex = 2
        '
        'Rfinanciero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 430)
        Me.Controls.Add(Me.Dbcaja)
        Me.Controls.Add(Me.DbTotalMedios)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "Rfinanciero"
        Me.Text = "Reporte Financiero"
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnConsultar As System.Windows.Forms.Button
    Friend WithEvents BtnMedio As System.Windows.Forms.Button
    Friend WithEvents BtnTodos As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
    Friend WithEvents LblExplicaMedioFiltro As System.Windows.Forms.Label
    Friend WithEvents Dbcaja As System.Windows.Forms.DataGridView
    Friend WithEvents DbTotalMedios As System.Windows.Forms.DataGridView
End Class

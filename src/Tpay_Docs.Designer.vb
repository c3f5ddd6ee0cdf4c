<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tpay_Docs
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
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.lblcategoria = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.txtbase = New System.Windows.Forms.TextBox()
        Me.lblporc = New System.Windows.Forms.Label()
        Me.txtporc = New System.Windows.Forms.TextBox()
        Me.lblmonto = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.lblref = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.dtfecha = New System.Windows.Forms.DateTimePicker()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Location = New System.Drawing.Point(10, 8)
        Me.lbltitulo.Size = New System.Drawing.Size(400, 28)
        Me.lbltitulo.Text = ""
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.TabIndex = 0
        '
        'lblcategoria
        '
        Me.lblcategoria.Location = New System.Drawing.Point(10, 38)
        Me.lblcategoria.Size = New System.Drawing.Size(400, 22)
        Me.lblcategoria.Text = ""
        Me.lblcategoria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcategoria.Name = "lblcategoria"
        Me.lblcategoria.TabIndex = 1
        '
        'lblbase
        '
        Me.lblbase.Location = New System.Drawing.Point(10, 66)
        Me.lblbase.Size = New System.Drawing.Size(160, 25)
        Me.lblbase.Text = "Monto Base"
        Me.lblbase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblbase.Name = "lblbase"
        Me.lblbase.TabIndex = 2
        '
        'txtbase
        '
        Me.txtbase.Location = New System.Drawing.Point(175, 66)
        Me.txtbase.Size = New System.Drawing.Size(230, 25)
        Me.txtbase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtbase.Name = "txtbase"
        Me.txtbase.TabIndex = 3
        '
        'lblporc
        '
        Me.lblporc.Location = New System.Drawing.Point(10, 96)
        Me.lblporc.Size = New System.Drawing.Size(160, 25)
        Me.lblporc.Text = "Porcentaje %"
        Me.lblporc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblporc.Name = "lblporc"
        Me.lblporc.TabIndex = 4
        '
        'txtporc
        '
        Me.txtporc.Location = New System.Drawing.Point(175, 96)
        Me.txtporc.Size = New System.Drawing.Size(230, 25)
        Me.txtporc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtporc.Name = "txtporc"
        Me.txtporc.TabIndex = 5
        '
        'lblmonto
        '
        Me.lblmonto.Location = New System.Drawing.Point(10, 126)
        Me.lblmonto.Size = New System.Drawing.Size(160, 27)
        Me.lblmonto.Text = "Monto Retenido"
        Me.lblmonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmonto.Name = "lblmonto"
        Me.lblmonto.TabIndex = 6
        '
        'txtmonto
        '
        Me.txtmonto.Location = New System.Drawing.Point(175, 126)
        Me.txtmonto.Size = New System.Drawing.Size(230, 27)
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.TabIndex = 7
        '
        'lblref
        '
        Me.lblref.Location = New System.Drawing.Point(10, 160)
        Me.lblref.Size = New System.Drawing.Size(160, 25)
        Me.lblref.Text = "Nro. Comprobante"
        Me.lblref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblref.Name = "lblref"
        Me.lblref.TabIndex = 8
        '
        'txtref
        '
        Me.txtref.Location = New System.Drawing.Point(175, 160)
        Me.txtref.Size = New System.Drawing.Size(230, 25)
        Me.txtref.MaxLength = 20
        Me.txtref.Name = "txtref"
        Me.txtref.TabIndex = 9
        '
        'lblfecha
        '
        Me.lblfecha.Location = New System.Drawing.Point(10, 190)
        Me.lblfecha.Size = New System.Drawing.Size(160, 25)
        Me.lblfecha.Text = "Fecha"
        Me.lblfecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.TabIndex = 10
        '
        'dtfecha
        '
        Me.dtfecha.Location = New System.Drawing.Point(175, 190)
        Me.dtfecha.Size = New System.Drawing.Size(150, 25)
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfecha.CustomFormat = "dd/MM/yyyy"
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.TabIndex = 11
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(175, 245)
        Me.btnaceptar.Size = New System.Drawing.Size(110, 34)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.TabIndex = 12
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(295, 245)
        Me.btncancelar.Size = New System.Drawing.Size(110, 34)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.UseVisualStyleBackColor = True
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.TabIndex = 13
        '
        'Tpay_Docs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.dtfecha)
        Me.Controls.Add(Me.lblfecha)
        Me.Controls.Add(Me.txtref)
        Me.Controls.Add(Me.lblref)
        Me.Controls.Add(Me.txtmonto)
        Me.Controls.Add(Me.lblmonto)
        Me.Controls.Add(Me.txtporc)
        Me.Controls.Add(Me.lblporc)
        Me.Controls.Add(Me.txtbase)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.lblcategoria)
        Me.Controls.Add(Me.lbltitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "Tpay_Docs"
        Me.Text = "Documentos / Retenciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lblcategoria As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents txtbase As System.Windows.Forms.TextBox
    Friend WithEvents lblporc As System.Windows.Forms.Label
    Friend WithEvents txtporc As System.Windows.Forms.TextBox
    Friend WithEvents lblmonto As System.Windows.Forms.Label
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents lblref As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents lblfecha As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

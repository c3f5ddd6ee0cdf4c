<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class web1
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
        Me.PanelBarra = New System.Windows.Forms.Panel()
        Me.Tlt1 = New System.Windows.Forms.TextBox()
        Me.BtnIr = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.wbro1 = New VisorWeb()
        Me.PanelBarra.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBarra
        '
        Me.PanelBarra.Controls.Add(Me.Tlt1)
        Me.PanelBarra.Controls.Add(Me.BtnIr)
        Me.PanelBarra.Controls.Add(Me.BtnSalir)
        Me.PanelBarra.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarra.Name = "PanelBarra"
        Me.PanelBarra.Size = New System.Drawing.Size(900, 32)
        '
        'Tlt1
        '
        Me.Tlt1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tlt1.Location = New System.Drawing.Point(6, 6)
        Me.Tlt1.Name = "Tlt1"
        Me.Tlt1.Size = New System.Drawing.Size(660, 20)
        '
        'BtnIr
        '
        Me.BtnIr.Location = New System.Drawing.Point(672, 4)
        Me.BtnIr.Name = "BtnIr"
        Me.BtnIr.Size = New System.Drawing.Size(60, 23)
        Me.BtnIr.Text = "Ir"
        Me.BtnIr.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(738, 4)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(70, 23)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        '
        'BtnIr
        '
        Me.BtnIr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnSalir
        '
        Me.BtnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'wbro1
        '
        Me.wbro1.BackColor = System.Drawing.Color.White
        Me.wbro1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbro1.Location = New System.Drawing.Point(0, 32)
        Me.wbro1.Name = "wbro1"
        Me.wbro1.ReadOnly = True
        Me.wbro1.Size = New System.Drawing.Size(900, 568)
        Me.wbro1.TabIndex = 1
        '
        'web1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 420)
        Me.Controls.Add(Me.wbro1)
        Me.Controls.Add(Me.PanelBarra)
        Me.Name = "web1"
        Me.Text = "Navegador"
        Me.PanelBarra.ResumeLayout(False)
        Me.PanelBarra.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBarra As System.Windows.Forms.Panel
    Friend WithEvents Tlt1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnIr As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
    Friend WithEvents wbro1 As VisorWeb
End Class

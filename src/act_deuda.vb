' A Windows Forms form that holds text boxes, labels, a panel, a button and two progress bars,
' plus two integer counters and a Boolean flag. Construction hands off to InitializeComponent, and
' Dispose releases the component container before the base form's own cleanup runs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class act_deuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor only calls InitializeComponent and sets nothing else up itself.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose, not from the finalizer, and
            ' only if one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ta1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents tb12 As TextBox
    Friend WithEvents tb11 As TextBox
    Friend WithEvents tb10 As TextBox
    Friend WithEvents tb9 As TextBox
    Friend WithEvents tb8 As TextBox
    Friend WithEvents tb7 As TextBox
    Friend WithEvents ta12 As TextBox
    Friend WithEvents ta11 As TextBox
    Friend WithEvents ta10 As TextBox
    Friend WithEvents ta9 As TextBox
    Friend WithEvents ta8 As TextBox
    Friend WithEvents ta7 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtcostoinscribe As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents lblmuestra As Label
    Friend WithEvents pb1 As ProgressBar
    Friend WithEvents pb2 As ProgressBar

    ''' <summary>
    ''' Both counters start at 1 rather than 0, and modifi starts False, on every new instance of
    ''' the form.
    ''' </summary>
    Dim pasos As Integer = 1
    Dim pasoshechos As Integer = 1
    Dim modifi As Boolean = False
End Class

Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Db1 is declared WithEvents, so any method with a Handles Db1 clause is wired to whatever
    ''' grid is assigned here; assigning a new instance moves those handlers to it and detaches them
    ''' from the old one.
    ''' </summary>
    Friend WithEvents Db1 As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents cmbfacturaA As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblavisa As Label
    Friend WithEvents lblgroupDone As Label
    Friend WithEvents lblsaldoinscribe As Label
    Friend WithEvents lblafavorcliente As Label
    Friend WithEvents lblafavoralumno As Label
    Friend WithEvents lblaquienfacturo As Label
    Friend WithEvents LblIDalumno As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LBLNAME As Label
    ''' <summary>
    ''' lblTotalOtr is a ToolStripLabel, not a Label, so it can only sit on a ToolStrip or menu, not
    ''' directly in the form's Controls collection like the labels around it.
    ''' </summary>
    Friend WithEvents lblTotalOtr As ToolStripLabel
    Friend WithEvents lblSubTotal As Label
    Friend WithEvents lblDeudaajuste As Label
    Friend WithEvents lblseccion As Label
    Friend WithEvents lblgrado As Label
    Friend WithEvents lblStatusCliente As Label
    ''' <summary>
    ''' Being WithEvents, these menu items get their event handlers through Handles clauses rather
    ''' than AddHandler calls.
    ''' </summary>
    Friend WithEvents FacturarPorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MetodoPrincipalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MetodoSecundarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TxtRif As TextBox
    Friend WithEvents LblNombreTerceros As Label
    Friend WithEvents LblRifTerceros As Label
    Friend WithEvents lblTotalTerceros As Label
    ''' <summary>
    ''' Each label ending in T pairs by name with one declared below it (lblb4T with lblb4, and so
    ''' on); lblB1T matches lblb1 only by spelling, since Visual Basic identifiers are
    ''' case-insensitive.
    ''' </summary>
    Friend WithEvents lblb4T As Label
    Friend WithEvents lbli3T As Label
    Friend WithEvents lbli1T As Label
    Friend WithEvents lbli2T As Label
    Friend WithEvents lblexT As Label
    Friend WithEvents lblb3T As Label
    Friend WithEvents lblb2T As Label
    Friend WithEvents lblB1T As Label
    Friend WithEvents lblb4 As Label
    Friend WithEvents lbli3 As Label
    Friend WithEvents lbli1 As Label
    Friend WithEvents lbli2 As Label
    Friend WithEvents lblex As Label
    Friend WithEvents lblb3 As Label
    Friend WithEvents lblb2 As Label
    Friend WithEvents lblb1 As Label
    Friend WithEvents lblidterceros As Label
    Friend WithEvents FacturaciónATercerosImplementarToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Controls added to this panel's Controls collection are shown, hidden and moved together with
    ''' it.
    ''' </summary>
    Friend WithEvents PnlTerceros As Panel
    Friend WithEvents btncloseFctThirds As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblFacturacaTercerosPro As Label

    ''' <summary>
    ''' Same Byte range of 0 to 255.
    ''' </summary>
    Private SienlaceVpos As Byte

    'FLAGS A INICIALIZAR
    ''' <summary>
    ''' Point is a structure, so both of these start at (0, 0) rather than Nothing.
    ''' </summary>
    Dim posicionInicialRaton As Point
    ''' <summary>
    ''' Dim at class level with no modifier declares a Private field, so only code inside Pago,
    ''' including its other partial parts, can reach these two points.
    ''' </summary>
    Dim posicionInicialLabel As Point
End Class

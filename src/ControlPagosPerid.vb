<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents lets methods in
    ''' other parts of this partial class attach to their events with Handles clauses. Assigning a
    ''' new object to one of these fields moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents tllistado As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tabcon As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tabctrlpagos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panhide As System.Windows.Forms.Panel
    Friend WithEvents lblanswer As System.Windows.Forms.Label
    ''' <summary>
    ''' im2 is an ImageList component, not a control, so it never appears in a Controls collection
    ''' and is not drawn on its own.
    ''' </summary>
    Friend WithEvents im2 As System.Windows.Forms.ImageList
    Friend WithEvents tlinscribir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblquepaso As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' lblpagosel, ToolStripStatusLabel1 and lbldetpago are ToolStripStatusLabel items, not Label
    ''' controls, so they belong to a strip's item collection rather than to a Controls collection.
    ''' </summary>
    Friend WithEvents lblpagosel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblreserva As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbldesdef As System.Windows.Forms.Label
    Friend WithEvents lblprofesor As System.Windows.Forms.Label
    Friend WithEvents lblsecc As System.Windows.Forms.Label
    Friend WithEvents lblaula As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ci1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbldigo As System.Windows.Forms.Label
    Friend WithEvents lblajuste As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblabono As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbldeuda As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblpagado As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblsumadeuda As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblRetirado As System.Windows.Forms.Label
    ''' <summary>
    ''' tleditar is a ToolStripDropDownButton, which opens its items in a drop-down instead of
    ''' raising a plain click action. The menu item fields below are WithEvents, so their Click
    ''' events can be bound with Handles.
    ''' </summary>
    Friend WithEvents tleditar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CambiarGradoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarDeudaActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedefinirPlanDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeudaEnNegativoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GradoDeInscipciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñoDeInscripciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPedido As System.Windows.Forms.Label
    ''' <summary>
    ''' On-screen order of items is set by their order in the owning strip's collection, not by the
    ''' order of these field declarations.
    ''' </summary>
    Friend WithEvents lbldetpago As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Class-level Dim fields below are Private as well. Until they are assigned, Integer fields
    ''' start at 0, Boolean at False and String at Nothing.
    ''' </summary>
    Private ItemsImpresos As Integer
    ''' <summary>
    ''' These fields are per instance, not Shared, so two open copies of this form keep separate
    ''' values. Because maximoTotal starts at 0, integer division by it with the \ operator throws
    ''' DivideByZeroException until it is set.
    ''' </summary>
    Dim maximoTotal As Integer
    Dim page1 As Integer
    Dim Toacc As Integer
    ''' <summary>
    ''' slrow starts at 0, which is also the index of a first row, so the value 0 alone cannot mean
    ''' that no row is chosen.
    ''' </summary>
    Dim slrow As Integer 'selected row
    ''' <summary>
    ''' Until listadoUno is assigned, Len(listadoUno) returns 0, but calling an instance member such
    ''' as listadoUno.Length throws NullReferenceException.
    ''' </summary>
    Dim listadoUno As String

    ''' <summary>
    ''' Nupp is declared without WithEvents, so no Handles clause can name it and its events must be
    ''' wired with AddHandler. A Button stored here is not shown until it is added to a Controls
    ''' collection.
    ''' </summary>
    Dim Nupp As Button

End Class

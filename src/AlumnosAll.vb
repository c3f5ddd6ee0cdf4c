' Declares one part of a partial Windows Forms class: the form's labels, tool strip buttons and
' menu items, data grid, date pickers, combo box, radio buttons and layout panels, plus a few
' integer counters. Each control field is declared WithEvents, so any Handles clause in the class
' can attach to that control's events. The control fields hold Nothing until code in the class
' creates and assigns them. The Imports bring the MySQL client and iTextSharp PDF namespaces into
' scope for this file.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not just
    ''' this form.
    ''' </summary>
    Friend WithEvents Label61 As Label
    Friend WithEvents tlaumentarsaldo As ToolStripDropDownButton
    Friend WithEvents tlincluirSaldoEnmoneda As ToolStripMenuItem
    Friend WithEvents tlincluirSaldoEnmoneda1 As ToolStripMenuItem
    Friend WithEvents tldisminuyesaldo As ToolStripDropDownButton
    Friend WithEvents tldisminuirSaldoEnmoneda As ToolStripMenuItem
    Friend WithEvents tldisminuirSaldoEnmoneda1 As ToolStripMenuItem
    Friend WithEvents LblSaldoSiTiene As ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents MnuChanegeStatus As ToolStripMenuItem
    Friend WithEvents LblRetirado As Label
    Friend WithEvents TlRepresenta As ToolStripButton
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents dbg1 As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip5 As ToolStrip
    Friend WithEvents Lblopcione As ToolStripLabel
    Friend WithEvents Tlmonsel As ToolStripDropDownButton
    Friend WithEvents tlmonea As ToolStripMenuItem
    Friend WithEvents tlmoneb As ToolStripMenuItem
    Friend WithEvents tlmonec As ToolStripMenuItem
    Friend WithEvents LblMoneda As ToolStripLabel
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents CmdConsult As ToolStripButton
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents CmdExport As ToolStripButton
    Friend WithEvents TLImprimir As ToolStripButton
    Friend WithEvents date2 As DateTimePicker
    Friend WithEvents date1 As DateTimePicker
    Friend WithEvents Label64 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents cmbmoving As ComboBox
    Friend WithEvents RdRango As RadioButton
    Friend WithEvents Rdde As RadioButton
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents lg1 As Label
    Friend WithEvents lg3 As Label
    Friend WithEvents lg2 As Label
    Friend WithEvents lg5 As Label
    Friend WithEvents lg4 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents lf2 As Label
    Friend WithEvents lf3 As Label
    Friend WithEvents lf4 As Label
    Friend WithEvents lf5 As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to the class; they start at 0 and can hold
    ''' values up to 2,147,483,647.
    ''' </summary>
    Dim ItemsImpresos, MaximoTotal As Integer
    Dim Page1 As Integer
    ''' <summary>
    ''' These Short fields also start at 0, but they only go up to 32,767, so assigning a larger
    ''' value throws an OverflowException under VB's default overflow checking.
    ''' </summary>
    Dim Var_modifica As Short
    Dim Slrow1 As Short

End Class

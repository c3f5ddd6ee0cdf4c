' Declares one part of a partial Windows Forms class: fields for the form's controls and three
' integer fields. Each control field is declared WithEvents, so Handles clauses in the class can
' bind to its events. Nothing here creates the controls, so each field stays Nothing until it is
' assigned.
Imports System.Windows.Forms.VisualStyles

Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ControlPagoCursos
   Inherits System.Windows.Forms.Form

   'Requerido por el Diseñador de Windows Forms
   Private components As System.ComponentModel.IContainer

   ''' <summary>
   ''' Friend access lets any code in the same assembly reach these controls. Assigning a new
   ''' instance to a WithEvents field moves any Handles-bound event wiring to that instance.
   ''' </summary>
   Friend WithEvents im2 As ImageList
   Friend WithEvents ToolStripLabel2 As ToolStripLabel
   Friend WithEvents lblestadoalumno As ToolStripLabel
   Friend WithEvents TabControl1 As TabControl
   Friend WithEvents TabPage1 As TabPage
   Friend WithEvents TabPage2 As TabPage
   Friend WithEvents lblregimen As Label
   Friend WithEvents Label11 As Label
   Friend WithEvents lblestatus As Label
   Friend WithEvents Label13 As Label
   Friend WithEvents lblcostocuota As Label
   Friend WithEvents StatusStrip1 As StatusStrip
   Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
   Friend WithEvents lblpagosel As ToolStripStatusLabel
   Friend WithEvents lblvenceal As Label
   Friend WithEvents tblp1 As TableLayoutPanel
   Friend WithEvents Panel1 As Panel
   Friend WithEvents Panel2 As Panel
   Friend WithEvents lblfechapause As Label
   Friend WithEvents lblnumpause As Label
   Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
   ''' <summary>
   ''' Despite its name, this is typed as a drop-down button, so it can hold a list of menu items.
   ''' </summary>
   Friend WithEvents ToolStripButton2 As ToolStripDropDownButton
   Friend WithEvents PeriodosAdicionalesToolStripMenuItem As ToolStripMenuItem
   Friend WithEvents Disminuir1PeriodoToolStripMenuItem As ToolStripMenuItem
   Friend WithEvents lblcuotascurso As Label
   Friend WithEvents ToolStripButton3 As ToolStripButton
   Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
   Friend WithEvents ToolStripButton4 As ToolStripButton
   Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
   Friend WithEvents ToolStripButton1 As ToolStripDropDownButton
   Friend WithEvents InsToolStripMenuItem As ToolStripMenuItem
   Friend WithEvents CambiToolStripMenuItem As ToolStripMenuItem
   Friend WithEvents Label26 As Label
   Friend WithEvents Label28 As Label
   Friend WithEvents Label14 As Label
   Friend WithEvents Label22 As Label
   Friend WithEvents Label23 As Label
   Friend WithEvents LblRetirado As Label
   Friend WithEvents lblPedido As Label

   ''' <summary>
   ''' Integer fields start at 0 for each new form instance.
   ''' </summary>
   Private ItemsImpresos As Integer
   ''' <summary>
   ''' At class level, Dim declares a Private field, the same access as its neighbours.
   ''' </summary>
   Dim maximoTotal As Integer
   Private page1 As Integer

End Class

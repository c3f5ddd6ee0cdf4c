' Declares the controls and state fields of a Windows Forms form as a partial class, so other
' partial files of the same class can add the layout and event code that use these members. The
' Friend WithEvents fields are the form's controls and are reachable from anywhere in the
' assembly. The integer fields at the end are per-instance state with no logic of their own here.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Representantes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An IContainer groups components so they can all be disposed through the container's single
    ''' Dispose call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' With WithEvents, any handler declared with a Handles clause on one of these fields follows
    ''' the field, so assigning a new control instance detaches the handlers from the old object and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents lblabuscar As System.Windows.Forms.Label
    Friend WithEvents LblMomID As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btneditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btneliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CmbManorLady As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblVinculoalumnos As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dbg1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents Lblopcione As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblMoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdConsult As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents RdRango As System.Windows.Forms.RadioButton
    Friend WithEvents Rdde As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lg1 As System.Windows.Forms.Label
    Friend WithEvents lg3 As System.Windows.Forms.Label
    Friend WithEvents lg2 As System.Windows.Forms.Label
    Friend WithEvents lg5 As System.Windows.Forms.Label
    Friend WithEvents lg4 As System.Windows.Forms.Label
    Friend WithEvents lf1 As System.Windows.Forms.Label
    Friend WithEvents lf2 As System.Windows.Forms.Label
    Friend WithEvents lf3 As System.Windows.Forms.Label
    Friend WithEvents lf4 As System.Windows.Forms.Label
    Friend WithEvents lf5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes a Private field, so each form instance starts with its own copy at
    ''' 0 and keeps the value between event handler calls.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim MaximoTotal As Integer
    ''' <summary>
    ''' Int32 is the same type as Integer, so Page1 has the same range as the fields around it.
    ''' </summary>
    Dim Page1 As Int32
    ''' <summary>
    ''' Int16 holds only -32768 to 32767, so arithmetic that goes past that range overflows, unlike
    ''' on the Integer fields.
    ''' </summary>
    Dim Var_modifica As Int16
    Dim Slrow As Integer
    Dim Slrow1 As Integer

End Class

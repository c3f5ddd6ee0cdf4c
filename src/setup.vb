Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Web.Script.Serialization
Imports System.Data.OleDb
Imports System.Drawing.Text


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is a Friend field declared WithEvents, so any method whose Handles clause
    ''' names one stays attached when the field is assigned a new control instance, because the
    ''' language moves the handler to the new object on assignment.
    ''' </summary>
    Friend WithEvents Label103 As Label
    Friend WithEvents txtnotafn As TextBox
    Friend WithEvents Label108 As Label
    Friend WithEvents txtfacn As TextBox
    Friend WithEvents gpAutoSoporte As GroupBox
    Friend WithEvents Label122 As Label
    ''' <summary>
    ''' Setting a WithEvents field such as cmdFixDate to Nothing detaches every Handles-bound
    ''' handler from the old button.
    ''' </summary>
    Friend WithEvents cmdFixDate As Button
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents Label198 As Label
    Friend WithEvents ChkSmsCheck As CheckBox
    Friend WithEvents cmdStrasarTodoDB As Button
    Friend WithEvents Label309 As Label
    Friend WithEvents CmbOrdenCompra As ComboBox
    Friend WithEvents BtnOrdenCompra As Button
    Friend WithEvents Label310 As Label
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or change this control through the
    ''' form.
    ''' </summary>
    Friend WithEvents chkExigeRefPaysAll As CheckBox
    Friend WithEvents Label273 As Label
    Friend WithEvents cmbEquipoDefault As ComboBox
    Friend WithEvents TxtSerieNumberB As TextBox
    Friend WithEvents Label272 As Label


End Class

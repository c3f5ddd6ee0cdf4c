' Declares a Windows Forms form class whose labels, panels, buttons, picture box, menu items and
' check box are Friend WithEvents fields, so methods of the class can bind to their events with
' Handles clauses. It also holds two private numeric fields that start at zero until assigned.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Pagos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach each control, and reassigning a WithEvents
    ''' field moves its Handles bindings to the new object.
    ''' </summary>
    Friend WithEvents lblotro2 As System.Windows.Forms.Label
    Friend WithEvents lbltotalsuma As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pidcto As System.Windows.Forms.PictureBox
    Friend WithEvents lblprd As System.Windows.Forms.Label
    Friend WithEvents lbldcto As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlinternacional As System.Windows.Forms.Panel
    Friend WithEvents btninternacional As System.Windows.Forms.Button
    Friend WithEvents lblinternacional As System.Windows.Forms.Label
    Friend WithEvents pnlerrorpagos As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents mnumedio11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbldet_otrnacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_internacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_pmovil As System.Windows.Forms.Label
    Friend WithEvents lbldet_tdebit As System.Windows.Forms.Label
    Friend WithEvents lbldet_cheques As System.Windows.Forms.Label
    Friend WithEvents lbldet_especial As System.Windows.Forms.Label
    Friend WithEvents lbldet_tcredit As System.Windows.Forms.Label
    Friend WithEvents chkcalcularigt As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblUltimoPago As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes this a private instance field, so it is kept separately for each
    ''' form instance.
    ''' </summary>
    Dim nRedondeoEnCambios As Integer
    ''' <summary>
    ''' Byte holds 0 to 255, and assigning a value outside that range raises OverflowException when
    ''' overflow checks are on.
    ''' </summary>
    Private SienlaceVpos As Byte
End Class

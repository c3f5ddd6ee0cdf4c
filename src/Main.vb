' Declares one part of the Main Windows Forms window, holding two form-level numeric fields and a
' component container, and imports the MySQL, serial-port and JSON serialization namespaces.
Imports Colegios.Funciones_y_procedimientos
Imports Colegios.Main
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE
Imports System.Runtime.InteropServices
Imports DPFP
Imports DPFP.Capture
Imports System.IO.Ports
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Dim cerrarporquesi As Short
    Dim actuakli As Integer

    Private components As System.ComponentModel.IContainer

End Class

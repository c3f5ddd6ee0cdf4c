' Builds the form's designer controls on construction, and disposal frees the designer component
' container before the base form cleans up.
Imports System.Data.OleDb
Imports Colegios.ClaseModuloNominaElectronica
Imports System.Xml.XPath


Partial Public Class setup
    Inherits Form

    Dim ListadosProd As New Prod_listados
    Dim comoestabaantes As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when disposing is False, during finalization, because managed objects may
        ' already be gone.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

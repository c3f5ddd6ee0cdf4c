Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim AnularPagoMes As Boolean = False
    ''' <summary>
    ''' Upper bound 12 gives 13 slots, indices 0 to 12.
    ''' </summary>
    Dim Nupud(12) As Button
    ''' <summary>
    ''' 14 rows by 3 columns, indices 0-13 and 0-2.
    ''' </summary>
    Dim Datainterna(13, 2) As String
    Dim Estoy_abierto As Boolean = False
    Dim Buscarpordonde As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

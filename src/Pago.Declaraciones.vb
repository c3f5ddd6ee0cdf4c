Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.IO 'Escribir Archivos Log
Imports TfhkaNet.IF 'Libreria Controlador fiscales THKA
Imports zxing
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization


Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Nlimit As Integer = 0
    Private ReadOnly ListadosProd As New Prod_listados
    Dim Sipalivvoscobro As Boolean = False
    Dim LaTipoMone As Integer = 0
    Friend AlertadePagoPrevio As Byte = 0
    Dim deContadoOaCRedito As Boolean = False
    Dim slrow As Integer = 0
    Dim slrow1 As Integer = 0

    ' variables pago
    Dim ElValorMontosDBL(14) As Double
    ''' <summary>
    ''' Details start as empty strings rather than Nothing, so one can be read or joined before its
    ''' method is filled in.
    ''' </summary>
    Dim ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}

    Dim BloqueoClienteCambiar As Boolean = False
    Dim MetValCredit As Boolean = False
    Dim siAplicaIGTFenpagos As Boolean = False
    Dim MOntoAplicanteIGTF As Double = 0.00
    Dim MetodoFacturaUNooDos As Byte = 0
    Dim PlugDoneExit = False
    '************Ventana Movible desde la Imagen HEADER
    Dim arrastrando As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

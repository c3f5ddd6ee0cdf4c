' Partial class holding per-instance state for printing: item counters and print coordinates,
' StringBuilder buffers for header and customer text, Double totals and tax bases, and paired
' payment arrays. It also checks whether a named printer is installed. ValPrinter reads only the
' system printer list and uses none of the fields.
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrinterSettings
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web.Script.Serialization
Imports Colegios.Cls_Sistema
Imports Colegios.Cl_Catalogos
Imports Colegios.Cls_Globalizacion
Imports Colegios.Busquedas
Imports Colegios.Utilitis
Imports Colegios.My.Resources
Imports Colegios.Sistema
Imports System.IO.Ports
Imports System.Web
Imports System.Text
Partial Public Class Facturacion
    Dim maxItems As Int32
    Dim ItemsImpresos As Int32
    Dim ItemsActuales As Int32
    Dim CorX As Int32
    Dim Cory As Int32
    Dim maximoTotal As Int32
    Dim Objtt As DataGridView
    Dim objtt1 As New ListBox
    Dim ax As CodigosBarraAll = New CodigosBarraAll
    Dim det_pago1 As New StringBuilder, clinti1 As New StringBuilder
    Dim cii1 As New StringBuilder, diri1 As New StringBuilder, tili1 As New StringBuilder, icorreo1 As New StringBuilder
    Dim FechaEmite1 As New StringBuilder, FechaVence1 As New StringBuilder, Alumno1 As New StringBuilder
    Dim DetAlumno1 As New StringBuilder, GradoSecc1 As New StringBuilder, OtroLoco1 As New StringBuilder
    Dim mensajeNuevo1 As New StringBuilder, Lahora1 As New StringBuilder, MonedaSe As New StringBuilder
    Dim clintiTercerosSTR As New StringBuilder, ciiTercerosStr As New StringBuilder
    Dim transporte1 As New StringBuilder, MontosPagos1 As New StringBuilder()
    Dim NdetallesExtras As New StringBuilder, vendedor1 As New StringBuilder
    Dim CajasBulticos1 As New StringBuilder, CuponDesco As New StringBuilder, Transportes1 As New StringBuilder
    Dim NserieLocal As New StringBuilder
    Dim montoApagar1 As Double, montoSub As Double
    Dim prdes1 As Double, Tot_Desc1 As Double, prRec1 As Double, Tot_Recargo1 As Double, Mipago1 As Double
    Dim b1 As Double, b2 As Double, b3 As Double, b4 As Double, b5 As Double, be As Double
    Dim i1 As Double, i2 As Double, i3 As Double, i4 As Double
    'variables de comidas para terceros
    Dim retIva As Double, retIslr As Double, LocalTaxIGTF As Double
    Dim MontoApagaraTerceros As Double 'remplaza al monto a pagar como tas
    Dim B1t As Double, B2t As Double, B3t As Double, B4t As Double, Bet As Double
    Dim I1t As Double, I2t As Double, I3t As Double
    '-----------------------------
    Dim Cond_pago1 As Boolean, Encabeza1 As Boolean, OGrupo1 As Boolean
    Dim LocalVmoneda1 As Double = 0
    Dim PedNum1 As Integer
    Dim etipoDoc As Int16 'para la variable global retorno de tipo
    Dim VarIstrD As New StringBuilder
    Dim PorActual, lineamaxima, linea As Integer
    Dim final As Boolean
    Dim tipoTicket, page1 As Integer
    Dim ListadosProd As New Prod_listados
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string members can be called on it before
    ''' any assignment.
    ''' </summary>
    Private Cuufe1 As String = ""
    ''' <summary>
    ''' In VB the number in parentheses is the upper index, so this array has 91 slots (0 to 90) and
    ''' Plt_Datos has 4 (0 to 3).
    ''' </summary>
    Friend Plt_Opciones(90) As Short
    Friend Plt_Datos(3) As String
    ''' <summary>
    ''' Both payment arrays have 13 slots (0 to 12), so one index covers an amount and its detail
    ''' text.
    ''' </summary>
    Dim iValorPagoMontos(12) As Double
    Dim iValorPagoDetalles(12) As String
    Dim Localcopias As Int16 = 0
    ''' <summary>
    ''' Upper-cases Prntname and each installed printer name before comparing, so "hp laserjet"
    ''' matches "HP LaserJet", and returns True at the first match. If nothing matches, the loop
    ''' ends with no Return and the Boolean result defaults to False. Prntname must not be Nothing,
    ''' because ToUpper is called on it.
    ''' </summary>
    Friend Function ValPrinter(Prntname As String) As Boolean
        Dim p As String
        For Each p In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If Prntname.ToUpper.Equals(p.ToUpper) = True Then
                Return True
            End If
        Next
    End Function
    Dim TemporalObject As ReciboDatosInlude
    ''' <summary>
    ''' Fixed Spanish notice declared as a Const, so it is compiled in and the same for every
    ''' instance.
    ''' </summary>
    Private Const nmensajeterceros As String = "Este documento se emite de conformidad con lo dispuesto en el artículo 10 de la Ley de IVA."
End Class

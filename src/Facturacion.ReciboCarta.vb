' Prints one letter-size payment receipt page as a PrintPage handler of the Facturacion class. It
' draws a header through TituloReportes, then the receipt number, then label/value rows, then an
' optional table of payment methods decoded from a delimited string, the receipt total and a
' footer with the company data. Labels come from a new ReciboDatos and values from TemporalObject.
' The vertical cursor Cory and the horizontal origin CorX are shared class fields that every
' drawing step reads and advances, and Cory is reset at the end.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports PrtFiscal_DevPrSeInst
Imports System.Math
Imports DPFPShrNET
Imports DTPDFiscalCOM.FPFICOM

Partial Public Class Facturacion

    ''' <summary>
    ''' Draws everything onto ev.Graphics in one pass, so TemporalObject and NreciboX must already
    ''' hold the receipt data before printing starts.
    ''' </summary>
    Private Sub RecibosHojaCarta(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim _fuente As New Font("Arial", 8, FontStyle.Bold)
        Dim _fuente1 As New Font("Arial", 14, FontStyle.Bold)
        Dim recorte As New StringFormat(StringFormatFlags.NoClip)
        recorte.Alignment = StringAlignment.Near
        Dim alineacionformat1 As New StringFormat
        alineacionformat1.Alignment = StringAlignment.Far
        ' The cursor starts one 8pt bold line below the top, and CorX sits 70 units left of the
        ' left margin, so content extends into the margin.
        Cory = 1 * _fuente.GetHeight(ev.Graphics)
        CorX = ev.MarginBounds.Left - 70
        ' TituloReportes draws the shared report header and returns the Y below it, which becomes
        ' the new cursor.
        Cory = TituloReportes(ev, Cory, CorX, 0, 0, 0, 1, 1)
        Dim Reporte As New ReciboDatos
        Dim CaJa As New Rectangle(CorX, Cory, ev.MarginBounds.Width + 190, _fuente1.GetHeight(ev.Graphics))
        ' The receipt number is padded to six digits, so a NreciboX of "42" prints as 000042, and
        ' a non-numeric value gives Val 0 and prints 000000. The NoClip format lets text run past
        ' the box.
        ev.Graphics.DrawString((Reporte.reciboNro) & Format(Val(NreciboX), "000000"), _fuente1, Brushes.Black, CaJa, recorte)
        Cory += _fuente1.GetHeight(ev.Graphics) * 2
        Dim rectedondo As Integer
        ' Column split point for every label/value row: labels are right-aligned so they end at
        ' x=250, and values start 20 units later at x=270.
        rectedondo = 250
        _fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(Reporte.nombre, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, _fuente, Brushes.Black, rectedondo + 20, Cory)
        ' Each row advances by the height of the font last assigned, which is the value font, plus
        ' 5 units of spacing.
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(Reporte.rifCedula, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(Reporte.concepto, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, _fuente, Brushes.Black, rectedondo + 20, Cory)
        ' A double line height leaves a blank gap between the customer block and the document
        ' detail rows.
        Cory += _fuente.GetHeight(ev.Graphics) * 2
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ' From here, labels use 10pt bold and values use 11pt regular, and the 11pt height drives
        ' the row advance.
        ev.Graphics.DrawString(Reporte.fechaEmite, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Reporte.horaEmite, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Reporte.ambitoDocumento, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Reporte.numeroDocumento, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Reporte.monedaDoc, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        _fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Reporte.tasaCambioMoneda, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) + 5
        ' This row and the four optional rows below are drawn only when their value is not an
        ' empty string. A skipped row does not move Cory, so the following rows close up.
        If TemporalObject.fechaInicio <> "" Then
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.fechaInicio, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
            _fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, _fuente, Brushes.Black, rectedondo + 20, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalDeudaInicial <> "" Then
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.totalDeudaInicial, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
            _fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, _fuente, Brushes.Black, rectedondo + 20, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalPagosPrevios <> "" Then
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.totalPagosPrevios, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
            _fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, _fuente, Brushes.Black, rectedondo + 20, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalRecibo <> "" Then
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.totalRecibo, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
            _fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, _fuente, Brushes.Black, rectedondo + 20, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalDeuda <> "" Then
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.totalDeuda, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
            _fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, _fuente, Brushes.Black, rectedondo + 20, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
        End If

        ' The payment-method table appears only when the encoded listing is not empty.
        If TemporalObject.listadoPagosCodif <> "" Then
            _fuente = New Font("Arial", 11, FontStyle.Bold)
            ev.Graphics.DrawString(Reporte.titulodeMediosPagosCobros, _fuente, Brushes.Black, CorX, Cory)
            Cory += _fuente.GetHeight(ev.Graphics) + 5
            _fuente = New Font("Arial", 10, FontStyle.Bold)
            'Titulo del Listado=================================
            Dim Cadena() As String = Split(TemporalObject.listadoPagosCodif, " -!>")
            Dim Cadena2() As String
            For fila As Integer = 0 To UBound(Cadena)
                Cadena2 = Split(Cadena(fila), "|")
                Dim PosicionX As Integer = CorX
                ' Every column is a fixed 109 units wide, so the third cell of a row starts at
                ' CorX+218. Text that is longer is not clipped and can overlap the next cell.
                Dim AnchoColum As Integer = 109
                For columna As Integer = 0 To UBound(Cadena2)
                    Dim CajaGrilla As New Rectangle(PosicionX, Cory, AnchoColum, _fuente.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(Cadena2(columna), _fuente, Brushes.Black, CajaGrilla, recorte)
                    PosicionX += AnchoColum
                Next
                ' Only row 0 is drawn bold as the table header, and every later row uses 10pt
                ' regular.
                If fila = 0 Then _fuente = New Font("Arial", 10, FontStyle.Regular)
                Cory += _fuente.GetHeight(ev.Graphics)
            Next
        End If

        ' The second argument pair is an absolute end X, not a width, so the rule runs from CorX
        ' to MarginBounds.Width+190.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)
        ' The gap after the rule depends on whichever font was last assigned: the table's 10pt
        ' regular when the table is printed, otherwise the 11pt value font.
        Cory += _fuente.GetHeight(ev.Graphics) + 10
        _fuente = New Font("Arial", 14, FontStyle.Regular)
        ' The total is repeated in 14pt after the table as the closing figure. Unlike the optional
        ' row above, it is printed even when the value is empty.
        ev.Graphics.DrawString(Reporte.totalRecibo, _fuente, Brushes.Black, rectedondo, Cory, alineacionformat1)
        _fuente = New Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, _fuente, Brushes.Black, rectedondo + 20, Cory)
        Cory += _fuente.GetHeight(ev.Graphics) * 2
        ' The 6pt font set here measures the gap after the final rule and is used for both gray
        ' footer lines.
        _fuente = New Font("Arial", 6, FontStyle.Regular)
        'Linea Final para todos los reportes=================================
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)
        Cory += _fuente.GetHeight(ev.Graphics)
        ' The footer joins the company name, tax ID, address and phone from class fields, using
        ' ToString on each.
        ev.Graphics.DrawString(NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "  " & DirEmpresa.ToString & " - " & TelEmpresa.ToString, _fuente, Brushes.Gray, CorX, Cory)
        Cory += _fuente.GetHeight(ev.Graphics)
        ' The second footer line is fixed text drawn in the same small gray font.
        ev.Graphics.DrawString("Sistemas DordaBex - " & "Colegios" & "   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.0.58", _fuente, Brushes.Gray, CorX, Cory)
        Cory += _fuente.GetHeight(ev.Graphics)
        ' Cory is reset so the next print job that uses this shared cursor does not start from
        ' this page's final position.
        Cory = 20
        ' The receipt always fits on a single page, so no further PrintPage calls are requested.
        ev.HasMorePages = False
    End Sub
End Class

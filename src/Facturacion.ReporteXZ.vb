' Prints a one-page report ticket built from the rows of Lreports.Dbh, sends a control string to a
' named printer, and defines two receipt data holders. ReporteXoZ shows the print dialog, sets the
' shared tipoTicket width selector and attaches one of two PrintPage handlers, PrXZLocalReportSF
' or PrXZLocalReportBest. Both handlers read tipoTicket, move the shared Cory coordinate down the
' page, and then close and dispose Lreports. Lreports must therefore be loaded before each call.
' GavetaByPrinter prints a page whose handler draws fixed control strings, and ReciboDatos pairs
' fixed label texts with the values held by ReciboDatosInlude.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports TfhkaNet.IF.VE
Imports TfhkaNet.IF
Imports PrtFiscal_DevPrSeInst
Imports DFiscalCOM

Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True only when the user confirms the dialog and Print finishes without throwing. A
    ''' cancelled dialog or any exception leaves the Boolean result at its default False.
    ''' </summary>
    Public Function ReporteXoZ(ByVal TipodePrintin As String, ByVal VeroImprimir As Boolean) As Boolean
        Dim prnXoZ As New PrintDocument
        Try
            Dim prtSettings As New PageSettings()
            Dim prev As New PrintPreviewDialog
            Dim pd As New PrintDialog
            pd.UseEXDialog = True

            prnXoZ.DefaultPageSettings = prtSettings
            pd.Document = prnXoZ

            ' The dialog is bound to prnXoZ, so the printer chosen here is the one Print uses
            ' below.
            Dim result As DialogResult = pd.ShowDialog
            pd.Dispose() : prev.Dispose()

            If result = Windows.Forms.DialogResult.OK Then
                ' tipoTicket 0 selects the 40-character layout and 1 selects the 30-character
                ' layout. "Ticket Mini" and "Ticket SF 30" both use 1.
                If TipodePrintin = "Ticket" Then
                    tipoTicket = 0
                    AddHandler prnXoZ.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket Mini" Then
                    tipoTicket = 1
                    AddHandler prnXoZ.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    tipoTicket = 0
                    AddHandler prnXoZ.PrintPage, AddressOf PrXZLocalReportSF
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    tipoTicket = 1
                    AddHandler prnXoZ.PrintPage, AddressOf PrXZLocalReportSF
                Else
                    ' Unknown types fall back to the Best layout without assigning tipoTicket, so
                    ' the width left by the previous call applies.
                    AddHandler prnXoZ.PrintPage, AddressOf PrXZLocalReportBest
                End If
                ' StandardPrintController prints without the progress dialog that PrintDocument
                ' shows by default.
                prnXoZ.PrintController = New StandardPrintController()
                prnXoZ.Print()
                ReporteXoZ = True
            End If
        Catch ex As Exception
            ' Errors raised inside a page handler, such as a failed conversion, also surface here
            ' as a message box.
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Draws with a fixed 13-unit line step starting at y = 40. Each text is cut to nmtrsl
    ''' characters.
    ''' </summary>
    Private Sub PrXZLocalReportSF(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim strNombreEmpresa As String = "Arial"
        Dim fuente As Font = New Font(strNombreEmpresa, 8, FontStyle.Bold)

        Dim lgmareaizq As Integer = 0
        Dim Interlineado As Integer = 13
        Dim nmtrsl As Short = 40
        If tipoTicket = 0 Then
            nmtrsl = 40
        Else
            nmtrsl = 30
        End If

        Cory = 40

        ' Left keeps at most nmtrsl characters, so a longer name is cut rather than wrapped.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, nmtrsl), fuente, Brushes.Blue, lgmareaizq, Cory)
        Cory += Interlineado


        fuente = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(idpais.ToString & ": " & RifEmpresa.ToString, nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado 'Dire

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado

        fuente = New Font(strNombreEmpresa, 8, FontStyle.Regular)
        ev.Graphics.DrawString(" " & Main.LblFecaja.Text, fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado
        ' Separator of exactly nmtrsl dashes, matching the text width.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(StrDup(nmtrsl, "-"), nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado


        For lineas = 0 To Lreports.Dbh.Rows.Count - 1
            ' Column 0 values that start with "***" are headings. Mid from position 4 drops the
            ' marker, so "***VENTAS" prints as "VENTAS" in bold 9 pt.
            If Microsoft.VisualBasic.Left(CType(Lreports.Dbh.Item(0, lineas).Value, String), 3) = "***" Then
                fuente.Dispose()
                fuente = New Font(strNombreEmpresa, 9, FontStyle.Bold)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(CType(Lreports.Dbh.Item(0, lineas).Value, String), 4, nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
                fuente.Dispose()
                fuente = New Font(strNombreEmpresa, 8, FontStyle.Regular)
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CType(Lreports.Dbh.Item(0, lineas).Value, String), nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
                Cory += Interlineado
                ' Builds a right-aligned amount. For nmtrsl 40 this is 19 spaces, one space, then
                ' the last 20 characters of 19 spaces plus the value: 40 characters in all. For
                ' nmtrsl 30 it is 9 + 1 + 20 = 30.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Space(nmtrsl - 21), nmtrsl - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & Lreports.Dbh.Item(1, lineas).Value, 20), fuente, Brushes.Black, lgmareaizq, Cory)
            End If
            Cory += Interlineado

        Next
        ' The grid is read once per page and released here, so a later report needs Lreports
        ' loaded again.
        Lreports.Close()
        Lreports.Dispose()

        Cory += Interlineado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(StrDup(nmtrsl, "-"), nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
        ' The dash is drawn at the same y as the separator, over its first character.
        ev.Graphics.DrawString("-", fuente, Brushes.Black, lgmareaizq, Cory)
        Cory += Interlineado
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Draws the same content as PrXZLocalReportSF, but advances by measured font heights and
    ''' right-aligns amounts at x = nmtrsln (280 or 190).
    ''' </summary>
    Private Sub PrXZLocalReportBest(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim strNombreEmpresa As String = "Arial"
        Dim fuente As Font = New Font(strNombreEmpresa, 8, FontStyle.Bold)

        Dim FormatoDer As New System.Drawing.StringFormat()
        Dim FormatoCentro As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        Dim FormatoIzq As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        FormatoCentro.Alignment = StringAlignment.Center
        FormatoIzq.Alignment = StringAlignment.Near
        FormatoDer.Alignment = StringAlignment.Far
        ' Both the line step and the starting y are 20 times option 17. A value of 1 starts the
        ' page at y = 20.
        Dim Interlineado As Integer = Plt_Opciones(17) * 20
        Dim lgmareaizq As Integer = 0
        Cory = Interlineado
        CorX = 0
        Dim nmtrsl As Integer = 40
        Dim nmtrsln As Integer = 280
        If tipoTicket = 0 Then
            nmtrsln = 280
            nmtrsl = 40
        Else
            nmtrsln = 190
            nmtrsl = 30
        End If

        ' The header routine draws the company block and returns the next y. Option 44 goes
        ' through Val and then CByte, so a value outside 0 to 255 throws and ends the print with a
        ' message.
        Cory = TituloReportesTicket_Best(ev, Cory, CorX, nmtrsl, nmtrsln, CByte(Val(Plt_Opciones(44))))

        With ev.Graphics

            '########## TITULO DEL REPORTE ##########################################################################################################
            fuente = New Font(strNombreEmpresa, 9, FontStyle.Bold)
            ' With FormatoDer, the point x = nmtrsln is the right end of the text, so the date
            ' ends flush with the ticket edge.
            .DrawString(Microsoft.VisualBasic.Strings.Left(Main.LblFecaja.Text, nmtrsl), fuente, Brushes.Black, nmtrsln, Cory, FormatoDer)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            fuente = New Font(strNombreEmpresa, 8, FontStyle.Regular)
            Dim rectCurso2 As New Rectangle(0, Cory, nmtrsln, 5)
            ' Draws twice nmtrsl equals signs (80 or 60), centred in a rectangle nmtrsln wide.
            ' NoClip lets the glyphs extend past the 5-unit rectangle height.
            .DrawString(StrDup(nmtrsl * 2, "="), fuente, Brushes.Black, rectCurso2, FormatoCentro)
            Cory += fuente.GetHeight(ev.Graphics)


            '########## CONTENIDO  #############################################################################################
            For lineas = 0 To Lreports.Dbh.Rows.Count - 1
                If Microsoft.VisualBasic.Left(CType(Lreports.Dbh.Item(0, lineas).Value, String), 3) = "***" Then
                    fuente.Dispose()
                    fuente = New Font(strNombreEmpresa, 9, FontStyle.Bold)
                    .DrawString(Microsoft.VisualBasic.Mid(CType(Lreports.Dbh.Item(0, lineas).Value, String), 4, nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
                    fuente.Dispose()
                    fuente = New Font(strNombreEmpresa, 8, FontStyle.Regular)
                Else
                    ' Item rows print the 7 pt description on one line and the 8 pt column 1
                    ' amount right-aligned on the next.
                    fuente.Dispose()
                    fuente = New Font(strNombreEmpresa, 7, FontStyle.Regular)
                    .DrawString(Microsoft.VisualBasic.Left(CType(Lreports.Dbh.Item(0, lineas).Value, String), nmtrsl), fuente, Brushes.Black, lgmareaizq, Cory)
                    Cory += fuente.GetHeight(ev.Graphics)
                    fuente.Dispose()
                    fuente = New Font(strNombreEmpresa, 8, FontStyle.Regular)
                    .DrawString(CType(Lreports.Dbh.Item(1, lineas).Value, String), fuente, Brushes.Black, nmtrsln, Cory, FormatoDer)
                End If
                ' Heading rows advance one line and item rows two, because the description line
                ' already advanced once.
                Cory += fuente.GetHeight(ev.Graphics)
            Next

            Lreports.Close()
            Lreports.Dispose()

            '########## PIE DEL REPORTE ###############################################################################################
            Cory += fuente.GetHeight(ev.Graphics)
            Dim rectCurso As New Rectangle(0, Cory, nmtrsln, 5)
            .DrawString(StrDup(nmtrsl * 2, "="), fuente, Brushes.Black, rectCurso, FormatoCentro)
            ' Moves down five line heights before the closing dash, leaving blank paper below the
            ' rule.
            Cory += fuente.GetHeight(ev.Graphics) * 5
            .DrawString("-", fuente, Brushes.Black, lgmareaizq, Cory)

            ev.HasMorePages = False
        End With
    End Sub
    ''' <summary>
    ''' Returns False when Print throws, for example when the named printer cannot be used. A True
    ''' result only means the job was handed to the print system.
    ''' </summary>
    Friend Function GavetaByPrinter(ByVal nombreprinter As String) As Boolean
        Dim prnGaveta As New PrintDocument
        Try
            AddHandler prnGaveta.PrintPage, AddressOf Gaveta_Secuences
            prnGaveta.DefaultPageSettings.PrinterSettings.PrinterName = nombreprinter
            prnGaveta.PrintController = New StandardPrintController() 'Utiliza el controlador de impresión estándar para imprimir el documento
            prnGaveta.Print()
            GavetaByPrinter = True
        Catch ex As Exception
            GavetaByPrinter = False
        End Try

    End Function
    ''' <summary>
    ''' Draws two fixed strings that mix control characters with text, both at the page origin, on a
    ''' single page.
    ''' </summary>
    Private Sub Gaveta_Secuences(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim printCaja As String = (ChrW(&H1D) & "a" & ChrW(&H1) & ChrW(&H1B) & "p" & "0")
        Dim printCaja2 As String = vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & ChrW(&H1D) & "V" & "1" & Chr(12)

        ev.Graphics.DrawString(printCaja, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ev.Graphics.DrawString(printCaja2, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ev.HasMorePages = False
    End Sub

End Class

''' <summary>
''' Fixed label texts, each ending in a space so a value can be appended directly.
''' </summary>
Friend Class ReciboDatos
    Public Sub New()
    End Sub
    Public ReadOnly reciboNro As String = "Recibo Nro. "
    Public ReadOnly concepto As String = "Concepto "
    Public ReadOnly nombre As String = "Nombre "
    Public ReadOnly rifCedula As String = "Identificación "
    Public ReadOnly id As String = "Id "
    Public ReadOnly fechaEmite As String = "Fecha de Emisión "
    Public ReadOnly fechaInicio As String = "Fecha de Inicio "
    Public ReadOnly horaEmite As String = "Hora de Emisión "
    Public ReadOnly numeroDocumento As String = "Numero de Documento "
    Public ReadOnly estationNombre As String = "Estación "
    Public ReadOnly usuarioNombre As String = "Usuario "
    Public ReadOnly totalDeudaInicial As String = "Total Deuda Inicial "
    Public ReadOnly totalPagosPrevios As String = "Total Pago anteriores "
    Public ReadOnly totalDeuda As String = "Total Deuda Aproximada "
    Public ReadOnly monedaDoc As String = "Moneda "
    Public ReadOnly tasaCambioMoneda As String = "Tasa de Cambio "
    Public ReadOnly totalRecibo As String = "Total Documento "
    Public ReadOnly titulodeMediosPagosCobros As String = "Medios de Pago / Cobros Vinculados "
    Public ReadOnly ambitoDocumento As String = "Documentos involucrados "
End Class
''' <summary>
''' Holds the values of one receipt as strings. The properties can be changed after construction.
''' </summary>
Friend Class ReciboDatosInlude


    ''' <summary>
    ''' All twenty parameters are positional strings, so swapped arguments still compile. The rate
    ''' (ntasaCambioMoneda) comes before the currency (nMoneda), the reverse of the label order in
    ''' ReciboDatos.
    ''' </summary>
    Public Sub New(nreciboNro As String, nconcepto As String, nnombre As String, nrifCedula As String, nid As String, nfechaEmite As String, nfechaInicio As String, nhoraEmite As String, nnumeroDocumento As String, nestationNombre As String, nusuarioNombre As String, ntotalDeudaInicial As String, ntotalPagosPrevios As String, ntotalDeuda As String, ntasaCambioMoneda As String, nMoneda As String, ntotalRecibo As String, nambitoDocumentos As String, nnodefinidoaun As String, nlistadoPagosCodif As String)
        reciboNro = nreciboNro
        concepto = nconcepto
        nombre = nnombre
        rifCedula = nrifCedula
        id = nid
        fechaEmite = nfechaEmite
        fechaInicio = nfechaInicio
        horaEmite = nhoraEmite
        numeroDocumento = nnumeroDocumento
        estationNombre = nestationNombre
        usuarioNombre = nusuarioNombre
        totalDeudaInicial = ntotalDeudaInicial
        totalPagosPrevios = ntotalPagosPrevios
        totalDeuda = ntotalDeuda
        tasaCambioMoneda = ntasaCambioMoneda
        monedaDoc = nMoneda
        totalRecibo = ntotalRecibo
        ambitoDocumentos = nambitoDocumentos
        nodefinidoaun = nnodefinidoaun
        listadoPagosCodif = nlistadoPagosCodif
    End Sub

    Public Property reciboNro As String

    Public Property concepto As String

    Public Property nombre As String

    Public Property rifCedula As String

    Public Property id As String

    Public Property fechaEmite As String

    Public Property fechaInicio As String

    Public Property horaEmite As String

    Public Property numeroDocumento As String

    Public Property estationNombre As String

    Public Property usuarioNombre As String

    Public Property totalDeudaInicial As String

    Public Property totalPagosPrevios As String

    Public Property totalDeuda As String

    Public Property tasaCambioMoneda As String

    Public Property monedaDoc As String

    Public Property totalRecibo As String

    Public Property ambitoDocumentos As String

    Public Property nodefinidoaun As String

    Public Property listadoPagosCodif As String

End Class

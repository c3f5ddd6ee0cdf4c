Imports System.Globalization
Imports System.ServiceModel
Imports MySql.Data.MySqlClient

''' <summary>
''' Digital invoice (country 170, models "Factura Digital ..."): builds the document from the
''' billing data, sends it to the e-invoice service and keeps the number it gives. The service
''' address and the company tokens are the fijos settings hdigurl (by default the local stand-in,
''' stubs/FacturaDigitalService, on 127.0.0.1:8093), hdigtoken and hdigclave.
''' </summary>
Public Class FctDigital

    ''' <summary>
    ''' Formats with exactly two decimals and the invariant culture, so the service always gets a
    ''' dot as the decimal separator and no thousands separator whatever the Windows regional
    ''' settings are. For example, 1234.5 becomes "1234.50".
    ''' </summary>
    Private Shared Function Txt(ByVal valor As Double) As String
        Return valor.ToString("0.00", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Reads the service address and tokens from fijos. False when they cannot be read.</summary>
    Private Function LeerServicio(ByRef url As String, ByRef token As String, ByRef clave As String) As Boolean
        ' Connects to DBGlobal with the DordaBex root credentials. If the connection fails, the
        ' method returns False before CoN is used, so there is nothing to close.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim dt As New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "SELECT hdigurl, hdigtoken, hdigclave FROM fijos WHERE hdecov=@hdecov;"
        MyCommand.Parameters.Clear()
        ' Only the fijos row whose hdecov is 10 is read, and only the first row returned is used.
        MyCommand.Parameters.AddWithValue("@hdecov", 10)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(dt)
        Catch ex As Exception
            ' CoN is shared, so it is closed on the failure path too before returning False.
            CN_Close(CoN)
            Return False
        End Try
        CN_Close(CoN)
        If dt.Rows.Count = 0 Then Return False
        url = dt.Rows(0).Item("hdigurl").ToString
        token = dt.Rows(0).Item("hdigtoken").ToString
        clave = dt.Rows(0).Item("hdigclave").ToString
        ' An empty address counts as not configured even when the row exists. Empty tokens are
        ' still accepted.
        Return url <> ""
    End Function

    ''' <summary>
    ''' Sends an invoice (Etipol 0), credit note (1) or debit note (2). On success the number the
    ''' service gave goes to NFacturaGeneral, NCreditoGeneral or NDebitogeneral (and NControlft), its
    ''' CUFE to DFactureAnswerSTR, and the attachment (RutaAdjunto, or the file chosen on the Pago
    ''' window) is uploaded for it. Not sent: the third-party data (MontoTerceros, clinti3ros, cii3ros,
    ''' BasesTerceros, TaxTerceros), retentions, IGTF, TCambio, NroCtrlDev, ValorExtra1-3 and n.
    ''' </summary>
    Public Function FacturarcDig(ByVal modelo As String, ByVal Etipol As Integer, ByVal nrft As String, ByVal NdocAfecta As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal GranTotal As Double, ByVal MontoTerceros As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal correo As String, ByVal clinti3ros As String, ByVal cii3ros As String, ByVal tipocon As String, ByVal tipoPer As String, ByVal identifica As String, ByVal extraCliente As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal ValorExtra1 As String, ByVal ValorExtra2 As String, ByVal ValorExtra3 As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesTerceros As Double(), ByVal TaxTerceros As Double(), ByVal MoneD As String, ByVal retIva As Double, ByVal retIslr As Double, ByVal Coduuid As String, ByVal RutaAdjunto As String, ByVal motivo As String, ByVal NroCtrlDev As String, ByVal IGTF As Double, ByVal TCambio As Double, ByVal n As Integer) As Boolean
        Dim url As String = "", token As String = "", clave As String = ""
        ' This check must come first. Without an address nothing is built or sent, and the caller
        ' gets False after the message.
        If Not LeerServicio(url, token, clave) Then
            MsgBox("¡No está configurado el servicio de Factura Digital!", MsgBoxStyle.Critical, "Factura Digital")
            Return False
        End If

        Dim fg As New ServiceDemoEnviarArchivo.FacturaGeneral
        ' Etipol 1 maps to "91" and 2 maps to "92". Any other value, not only 0, is sent as an
        ' invoice ("01").
        fg.tipoDocumento = If(Etipol = 1, "91", If(Etipol = 2, "92", "01"))
        fg.rangoNumeracion = Nserie
        ' The emission time is the clock time when this runs, appended to the date the caller
        ' passed.
        fg.fechaEmision = FechaEmite & " " & Format(Now, "HH:mm:ss")
        fg.fechaVencimiento = FechaVence
        fg.moneda = MoneD
        fg.cantidadDecimales = "2"
        fg.cliente = New ServiceDemoEnviarArchivo.Cliente With {
            .nombreRazonSocial = clinti, .numeroDocumento = cii, .tipoIdentificacion = identifica,
            .tipoPersona = tipoPer, .email = correo, .telefono = tili, .nota = extraCliente,
            .direccionCliente = New ServiceDemoEnviarArchivo.Direccion With {.direccion = diri},
            .responsabilidadesRut = {New ServiceDemoEnviarArchivo.Obligaciones With {.obligaciones = tipocon}}}

        ' Items: col 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 16 discount %.
        Dim lineas As New List(Of ServiceDemoEnviarArchivo.FacturaDetalle)
        ' When Obji is not a DataGridView, no item lines are sent and totalProductos becomes "0".
        Dim grid As DataGridView = TryCast(Obji, DataGridView)
        If grid IsNot Nothing Then
            For r As Integer = 0 To grid.Rows.Count - 1
                ' The new-row placeholder is skipped. secuencia is taken from lineas.Count + 1, so
                ' skipped rows leave no gap in the numbering.
                If grid.Rows(r).IsNewRow Then Continue For
                ' A quantity or price that CDbl cannot convert raises an exception that this
                ' method does not catch, so nothing is sent.
                Dim cant As Double = CDbl(grid.Item(0, r).Value)
                Dim precio As Double = CDbl(grid.Item(3, r).Value)
                Dim pdesc As Double = If(IsNumeric(grid.Item(16, r).Value), CDbl(grid.Item(16, r).Value), 0)
                ' The net line amount applies the discount before rounding. For example, 3 × 10.00
                ' with 15% gives 30 × 0.85 = 25.50.
                Dim neto As Double = Math.Round(cant * precio * (1 - pdesc / 100), 2)
                Dim tasa As Double = 0
                Dim nomTax As String = Convert.ToString(grid.Item(5, r).Value)
                ' The rate comes from matching the tax name against DevTaxNameSTR(1..3). An
                ' unmatched name gives rate 0, and if two names are equal the later check wins.
                If nomTax = DevTaxNameSTR(1) Then tasa = Iva1
                If nomTax = DevTaxNameSTR(2) Then tasa = Iva2
                If nomTax = DevTaxNameSTR(3) Then tasa = Iva3
                ' Tax is rounded per line. Example: 25.50 at 16% gives 4.08, so precioTotal is
                ' "29.58".
                Dim imp As Double = Math.Round(neto * tasa / 100, 2)
                lineas.Add(New ServiceDemoEnviarArchivo.FacturaDetalle With {
                    .secuencia = CStr(lineas.Count + 1), .codigoProducto = Convert.ToString(grid.Item(1, r).Value),
                    .descripcion = Convert.ToString(grid.Item(2, r).Value), .cantidadUnidades = cant.ToString("0.000", CultureInfo.InvariantCulture),
                    .unidadMedida = "94", .precioVentaUnitario = Txt(precio), .precioTotalSinImpuestos = Txt(neto), .precioTotal = Txt(neto + imp),
                    .impuestosDetalles = {New ServiceDemoEnviarArchivo.FacturaImpuestos With {.codigoTOTALImp = "01", .porcentajeTOTALImp = Txt(tasa), .baseImponibleTOTALImp = Txt(neto), .valorTOTALImp = Txt(imp)}}})
            Next
        End If
        fg.detalleDeFactura = lineas.ToArray

        ' Totals by rate: BasesImpo holds bases 1-4 and exempt, TaxAmount the three taxes.
        Dim impuestos As New List(Of ServiceDemoEnviarArchivo.FacturaImpuestos)
        ' Only the first three entries of BasesImpo are reported. The fourth base and the exempt
        ' amount are never sent, and any base of zero or less is left out.
        Dim tasas() As Double = {Iva1, Iva2, Iva3}
        Dim totalImp As Double = 0, totalBase As Double = 0
        For k As Integer = 0 To 2
            If BasesImpo IsNot Nothing AndAlso BasesImpo.Length > k AndAlso BasesImpo(k) > 0 Then
                ' A missing TaxAmount entry counts as 0 tax for that rate.
                Dim vimp As Double = If(TaxAmount IsNot Nothing AndAlso TaxAmount.Length > k, TaxAmount(k), 0)
                impuestos.Add(New ServiceDemoEnviarArchivo.FacturaImpuestos With {.codigoTOTALImp = "01", .porcentajeTOTALImp = Txt(tasas(k)), .baseImponibleTOTALImp = Txt(BasesImpo(k)), .valorTOTALImp = Txt(vimp)})
                totalImp += vimp : totalBase += BasesImpo(k)
            End If
        Next
        fg.impuestosGenerales = impuestos.ToArray
        ' totalImp and totalBase add up only the reported rates. For example, bases 100 and 50
        ' with taxes 16 and 4 give a base of "150.00" and a tax of "20.00".
        fg.impuestosTotales = {New ServiceDemoEnviarArchivo.ImpuestosTotales With {.codigoTOTALImp = "01", .montoTotal = Txt(totalImp)}}
        fg.totalSinImpuestos = Txt(SubTotal)
        fg.totalBaseImponible = Txt(totalBase)
        ' Both the gross and final totals take GranTotal as passed. They are not recomputed from
        ' the lines, so they can differ from the line sums.
        fg.totalBrutoConImpuesto = Txt(GranTotal)
        fg.totalMonto = Txt(GranTotal)
        fg.totalDescuentos = Txt(Tot_Desc)
        fg.totalCargosAplicados = Txt(Tot_Recargo)
        fg.totalProductos = CStr(lineas.Count)

        ' Payments: one line per amount paid, credit when the sale is on credit.
        Dim medios As New List(Of ServiceDemoEnviarArchivo.MediosDePago)
        If MontosPagados IsNot Nothing Then
            For k As Integer = 0 To MontosPagados.Length - 1
                If MontosPagados(k) > 0 Then
                    Dim det As String = If(MontosPagadosDet IsNot Nothing AndAlso MontosPagadosDet.Length > k, MontosPagadosDet(k), "")
                    ' medioPago is the 1-based position in MontosPagados, so the order of that
                    ' array decides the payment code. Every line shares det_Pago as the bank name
                    ' and the same credit or cash method.
                    medios.Add(New ServiceDemoEnviarArchivo.MediosDePago With {.medioPago = CStr(k + 1), .metodoDePago = If(Cond_pago, "2", "1"), .numeroDeReferencia = det, .nombreBanco = det_Pago})
                End If
            Next
        End If
        ' When no amount is positive, one payment line is still sent, carrying the due date
        ' instead of a reference.
        If medios.Count = 0 Then medios.Add(New ServiceDemoEnviarArchivo.MediosDePago With {.medioPago = "1", .metodoDePago = If(Cond_pago, "2", "1"), .fechaDeVencimiento = FechaVence})
        fg.mediosDePago = medios.ToArray

        If Etipol <> 0 Then
            ' A credit or debit note points to the affected document as an invoice ("01"), using
            ' its CUFE from Coduuid and the reason as the description.
            fg.documentosReferenciados = {New ServiceDemoEnviarArchivo.DocumentoReferenciado With {
                .numeroDocumento = NdocAfecta, .cufeDocReferenciado = Coduuid, .tipoDocumento = "01", .descripcion = {motivo}}}
        End If
        If PedNum > 0 Then fg.ordenDeCompra = {New ServiceDemoEnviarArchivo.OrdenDeCompra With {.numeroPedido = CStr(PedNum)}}
        If mensaje <> "" Then fg.informacionAdicional = {mensaje}

        ' The attachment: the path given, or the file chosen on the open Pago window.
        Dim adjunto As String = RutaAdjunto
        ' The fallback works only while a form named Pago is open. It takes whatever text its
        ' lbladjuntar label shows.
        If adjunto = "" AndAlso Application.OpenForms("Pago") IsNot Nothing Then adjunto = CType(Application.OpenForms("Pago"), Pago).lbladjuntar.Text
        ' A path to a file that does not exist is treated as no attachment. The "1"/"0" flag sent
        ' with the document tells the service whether an upload follows.
        Dim conAdjunto As Boolean = adjunto <> "" AndAlso IO.File.Exists(adjunto)

        Dim resp As ServiceDemoEnviarArchivo.DocumentResponse
        ' Received messages are allowed up to 4194304 bytes (4 MiB). The same binding is reused
        ' for the attachment client.
        Dim enlace As New BasicHttpBinding With {.MaxReceivedMessageSize = 4194304}
        Try
            Dim cliente As New ServiceDemoEnviarArchivo.ServiceClient(enlace, New EndpointAddress(url))
            ' Faults, timeouts and a bad address all end in the Catch and return False. The client
            ' is only closed on success.
            resp = cliente.Enviar(token, clave, fg, If(conAdjunto, "1", "0"))
            cliente.Close()
        Catch ex As Exception
            MsgBox("¡No hay comunicación con el servicio de Factura Digital!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Factura Digital")
            Return False
        End Try

        ' Only code 200 is accepted. The validation messages are shown one per line under the
        ' service message.
        If resp Is Nothing OrElse resp.codigo <> 200 Then
            Dim detalle As String = ""
            If resp IsNot Nothing AndAlso resp.mensajesValidacion IsNot Nothing Then detalle = String.Join(vbNewLine, resp.mensajesValidacion)
            MsgBox("¡El documento fue rechazado!" & vbNewLine & If(resp Is Nothing, "", resp.mensaje) & vbNewLine & detalle, MsgBoxStyle.Critical, "Factura Digital")
            Return False
        End If

        ' The consecutive number goes to the global for the document type, and NControlft gets it
        ' in every case.
        If Etipol = 1 Then
            NCreditoGeneral = resp.consecutivoDocumento
        ElseIf Etipol = 2 Then
            NDebitogeneral = resp.consecutivoDocumento
        Else
            NFacturaGeneral = resp.consecutivoDocumento
        End If
        NControlft = resp.consecutivoDocumento
        ' Setting Length to 0 empties the StringBuilder, so only this CUFE remains in
        ' DFactureAnswerSTR.
        DFactureAnswerSTR.Length = 0
        DFactureAnswerSTR.Append(resp.cufe)

        ' The upload runs only after the document was accepted. Its failures only warn, and the
        ' method still returns True because the document already exists at the service.
        If conAdjunto Then
            Try
                Dim cliadj As New ServiceDemoAdjuntos.ServiceClient(enlace, New EndpointAddress(url))
                ' The document is identified by the series followed by the consecutive number, for
                ' example "SETP" plus "990001". The format is the extension without its dot, for
                ' example "pdf".
                Dim ra = cliadj.CargarAdjuntos(token, clave, New ServiceDemoAdjuntos.CargarAdjuntos With {
                    .numeroDocumento = Nserie & resp.consecutivoDocumento, .nombre = IO.Path.GetFileNameWithoutExtension(adjunto),
                    .formato = IO.Path.GetExtension(adjunto).TrimStart("."c), .archivo = IO.File.ReadAllBytes(adjunto)})
                cliadj.Close()
                If ra.codigo <> 200 Then MsgBox("¡El adjunto no fue aceptado!" & vbNewLine & ra.mensaje, MsgBoxStyle.Exclamation, "Factura Digital")
            Catch ex As Exception
                MsgBox("¡No se pudo enviar el adjunto!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Factura Digital")
            End Try
        End If
        Return True
    End Function

End Class

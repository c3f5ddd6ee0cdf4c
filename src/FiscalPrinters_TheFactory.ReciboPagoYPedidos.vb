' Prints non-fiscal text documents on a fiscal printer: payment receipts, order slips, a single
' free-text line and raffle coupons. Each function first calls BIO_Iniciopts, then cancels any
' transaction that BIO_GetReadStatus reports. It opens the document with a command starting "80"
' and, if that fails, closes the port and returns False. It then sends body lines prefixed "800",
' cut to isizes characters, and ends with "810   ". The closing command decides the return value,
' and the port is closed afterwards; any exception cancels the transaction through BIO_CancelTR
' and returns False.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem ' para leer el registro
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing

Imports System.Web.Script.Serialization ' para la clase JavaScriptSerializer
Imports System.Web.UI

Imports TfhkaNet.IF
Imports TfhkaNet.Hardware

Partial Public Class FiscalPrinters_TheFactory
    Inherits FiscalPrinters_TheOptions
#Region "Funciones para Building"
    ''' <summary>
    ''' Prints a payment receipt. alldata must be a ReciboDatosInlude holding the values, while the
    ''' local ReciboDatos supplies the matching label texts; most lines are label plus value, cut to
    ''' isizes. Returns True only when the closing command is accepted.
    ''' </summary>
    Friend Function BIO_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        Dim tmp As Boolean = False

        Call BIO_Iniciopts()

        ' A transaction reported by the status read is cancelled before this document is opened.
        If Me.BIO_GetReadStatus = True Then Call BIO_CancelTR()
        Try
            Dim pr As New ReciboDatos ' Clase para el printer
            Dim prinp As ReciboDatosInlude   ' Clase para los datos del documento
            ' Implicit conversion from Object: an object of another type throws here and ends in
            ' the Catch below, returning False.
            prinp = alldata

            ' The receipt number is formatted to six digits (42 becomes "000042"), appended to the
            ' label and truncated. If this opening command fails, the port is closed and nothing
            ' else is sent.
            tmp = SendCmdToLast("80*" & Strings.Left(pr.reciboNro & Format(Val(NreciboX), "000000"), isizes))
            If tmp = False Then Me.BIO_Closeport() : Return False
            SendCmdToLast("800" & Strings.Left(pr.nombre, isizes))
            ' The client name uses the same "80*" prefix as the opening command instead of "800".
            SendCmdToLast("80*" & Strings.Left(prinp.nombre, isizes))
            SendCmdToLast("800" & Strings.Left(pr.rifCedula & " " & prinp.rifCedula, isizes))
            SendCmdToLast("800" & Strings.Left(pr.concepto, isizes))
            SendCmdToLast("800" & Strings.Left(prinp.concepto, isizes))
            SendCmdToLast("800" & Strings.Left(pr.fechaEmite & " " & prinp.fechaEmite, isizes))
            SendCmdToLast("800" & Strings.Left(pr.horaEmite & " " & prinp.horaEmite, isizes))
            SendCmdToLast("800" & Strings.Left(pr.ambitoDocumento, isizes))
            SendCmdToLast("800" & Strings.Left(prinp.ambitoDocumentos, isizes))
            SendCmdToLast("800" & Strings.Left(pr.numeroDocumento, isizes))
            SendCmdToLast("800" & Strings.Left(prinp.numeroDocumento, isizes))
            SendCmdToLast("800" & Strings.Left(pr.monedaDoc & " " & prinp.monedaDoc, isizes))
            SendCmdToLast("800" & Strings.Left(pr.tasaCambioMoneda & " " & prinp.tasaCambioMoneda, isizes))

            ' Each optional amount is printed only when its value string is non-empty; an empty
            ' value also suppresses its label.
            If prinp.fechaInicio <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.fechaInicio & " " & prinp.fechaInicio, isizes))
            End If
            If prinp.totalDeudaInicial <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.totalDeudaInicial & " " & prinp.totalDeudaInicial, isizes))
            End If
            If prinp.totalPagosPrevios <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.totalPagosPrevios & " " & prinp.totalPagosPrevios, isizes))
            End If
            If prinp.totalRecibo <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.totalRecibo & " " & prinp.totalRecibo, isizes))
            End If
            If prinp.totalDeuda <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.totalDeuda & " " & prinp.totalDeuda, isizes))
            End If

            ' Sección de Control de Pagos
            If prinp.listadoPagosCodif <> "" Then
                SendCmdToLast("800" & Strings.Left(pr.titulodeMediosPagosCobros, isizes))
                Dim i_pago As Integer
                Dim ItemsPay() As String = Strings.Split(prinp.listadoPagosCodif, " -!>")

                For i_pago = 0 To UBound(ItemsPay)
                    Dim ItemsPayed() As String = Strings.Split(ItemsPay(i_pago), "|")
                    Dim NewPay As String
                    Dim Ij As Integer
                    NewPay = ""
                    For Ij = 0 To UBound(ItemsPayed)
                        NewPay = NewPay + ItemsPayed(Ij) + "-"
                    Next
                    If NewPay <> "" Then
                        SendCmdToLast("800" & Strings.Left(NewPay, isizes))
                        Dim ip, IpControl, IpCount As Integer
                        ' Text longer than isizes continues in chunks of isizes. With isizes 10
                        ' and a 23-character entry, characters 1-10 go out on the line above, ip
                        ' 11..20 sends Mid(11,10) and ip 21..23 sends Mid(21,3). The counters are
                        ' reset after each chunk, and the last chunk always fires at the final
                        ' character, so they are zero for the next entry.
                        If NewPay.Length > isizes Then

                            For ip = isizes + 1 To NewPay.Length
                                IpCount = IpCount + 1
                                If IpCount = isizes Or ip = NewPay.Length Then
                                    IpControl = 1
                                End If
                                If IpControl = 1 Then
                                    SendCmdToLast("800" & Strings.Mid(NewPay, ip - IpCount + 1, IpCount))
                                    IpControl = 0
                                    IpCount = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            ' The receipt total label and value are printed again on separate lines, even when
            ' totalRecibo is empty.
            SendCmdToLast("800" & Strings.Left(pr.totalRecibo, isizes))
            SendCmdToLast("800" & Strings.Left(prinp.totalRecibo, isizes))

            SendCmdToLast("800" & Strings.Left(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, isizes))

            ' The closing command's result becomes the return value. On failure the status is read
            ' again, with its result discarded, before returning False.
            tmp = SendCmdToLast("810   ")  ' Cierre de Documento
            Dim vstatusRead As Boolean = False
            If tmp = False Then
                Me.BIO_GetReadStatus()
                vstatusRead = False
            Else
                vstatusRead = True
            End If

            Me.BIO_Closeport()
            Return vstatusRead

        Catch ex As Exception
            ' The exception path calls BIO_CancelTR rather than BIO_Closeport.
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            Me.BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an order slip from the rows of Obji, which must be a DataGridView. Column 0 is the
    ''' quantity, 1 a code prefix, 2 the description, 3 the unit price, 5 the tax name and 16 a
    ''' discount percent. Subtotal, discount, surcharge, bases and taxes arrive already computed and
    ''' are only formatted.
    ''' </summary>
    Friend Function BIO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim tmp As Boolean = False

        Call BIO_Iniciopts()

        If Me.BIO_GetReadStatus = True Then Call BIO_CancelTR()

        ' The conversion runs before the Try, so its failure is not handled by the Catch below.
        Dim GV As DataGridView = Obji

        Try
            ' The opening line carries the order number and is not truncated to isizes.
            tmp = SendCmdToLast("80" & "$PEDIDO #: " & npedido)
            If tmp = False Then Me.BIO_Closeport() : Return False

            ' GENERANDO LA CABECERA DE LA EMPRESA
            SendCmdToLast("800" & StrDup(isizes, "-"))
            SendCmdToLast("800" & Strings.Left(idpais.ToString + ": " + n2, isizes))
            SendCmdToLast("800" & Strings.Left("CLIENTE: " + n3, isizes))
            SendCmdToLast("800" & "EQUIPO: " & YoSoy)
            ' In a VB string comparison Nothing equals "", so an empty operator name also skips
            ' this line.
            If OperadorDiariodeTurno <> Nothing Then
                SendCmdToLast("800" & "OPERADOR DE CAJA: " & OperadorDiariodeTurno)
            End If
            SendCmdToLast("800" & StrDup(isizes, "-"))
            ' Column header: "Descrip..." fills 10 characters and "Precio" is right-aligned in the
            ' remaining isizes-10. With isizes 40, "Precio" ends at column 40.
            SendCmdToLast("800" & Strings.Left("Descrip...", 10) & Strings.Right(Strings.Space(isizes - 10) + "Precio", isizes - 10))

            Dim se_item, Importe As Double

            For x As Integer = 0 To GV.Rows.Count - 1
                Dim vls_iva As String
                Dim igv As Double = 0
                ' The tax name in column 5 selects the rate label. Index 0 and any unmatched name
                ' give "(E)", indices 1-3 print Iva1-Iva3 with "%", and index 4 gives "0%".
                If GV.Item(5, x).Value = DevTaxNameSTR(0) Then
                    vls_iva = "(E)"
                ElseIf GV.Item(5, x).Value = DevTaxNameSTR(1) Then
                    vls_iva = Iva1 & "%"
                ElseIf GV.Item(5, x).Value = DevTaxNameSTR(2) Then
                    vls_iva = Iva2 & "%"
                ElseIf GV.Item(5, x).Value = DevTaxNameSTR(3) Then
                    vls_iva = Iva3 & "%"
                ElseIf GV.Item(5, x).Value = DevTaxNameSTR(4) Then
                    vls_iva = 0 & "%"
                Else
                    vls_iva = "(E)"
                End If

                ' The discount percent is used only when column 16 is numeric; otherwise it stays
                ' 0.
                If IsNumeric(GV.Item(16, x).Value) Then
                    igv = GV.Item(16, x).Value

                End If
                ' Unit price net of the item discount, then line amount. For example, price 200
                ' with 10% gives 180, and quantity 3 gives 540.
                se_item = CDbl(GV.Item(3, x).Value) - (CDbl(GV.Item(3, x).Value) * igv) / 100
                Importe = se_item * CDbl(GV.Item(0, x).Value)

                Dim AA As String = GV.Item(2, x).Value
                If Fis1 Then
                    AA = GV.Item(1, x).Value.ToString + "-" & GV.Item(2, x).Value
                End If
                ' Every non-exempt rate, including the 0% case, is marked "(G)".
                Dim il As String = "(G)"
                If vls_iva = "(E)" Then il = "(E)"

                ' A zero or negative quantity prints only the description, with no amounts.
                If CDbl(GV.Item(0, x).Value) <= 0 Then
                    SendCmdToLast("800" & Strings.Left(AA, isizes))
                Else

                    ' Wide layout, one line: quantity (9), space, description (isizes-44), space,
                    ' marker (3), space, unit price (14), space, amount (14). This sums exactly to
                    ' isizes, so 80 leaves 36 characters for the description.
                    If isizes > 77 Then
                        SendCmdToLast("800" & Strings.Right(Strings.Space(9) + My_Formati(GV.Item(0, x).Value, 3, 0), 9) + " " + Strings.Left(AA.ToUpper + Strings.Space(isizes - 44), isizes - 44) + " " + il + " " + Strings.Right(Strings.Space(14) + Format(se_item, "#,##0.00"), 14) + " " + Strings.Right(Strings.Space(14) + Format(Importe, "#,##0.00"), 14))
                    Else

                        ' Narrow layout: description (isizes-22), space, marker, space and a
                        ' 17-wide amount also sum to isizes. A quantity other than 1 first adds a
                        ' "qty x price" line, and the second line then shows the line amount
                        ' instead of the unit price.
                        If CDbl(GV.Item(0, x).Value) = 1 Then

                            SendCmdToLast("800" & Strings.Left(AA + Strings.Space(isizes), isizes - 22) + " " + il + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(se_item, "#,##0.00"), 17))
                        Else
                            SendCmdToLast("800" & My_Formati(GV.Item(0, x).Value, 3, 0) & " x " & Mone.ToString + Format(se_item, "#,##0.00"))
                            SendCmdToLast("800" & Strings.Left(AA + Strings.Space(isizes), isizes - 22) + " " + il + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(Importe, "#,##0.00"), 17))

                        End If

                    End If


                End If
                ' Items with a discount get an extra line stating the percent.
                If igv > 0 Then
                    SendCmdToLast("800" & "Descuento en Producto " & igv & "% ")
                End If

            Next
            SendCmdToLast("800" & StrDup(isizes, "-"))
            ' Total lines use a label field of isizes-18, a space and a 17-wide amount, which
            ' fills isizes exactly; the TOTAL line uses isizes-19 plus two spaces.
            SendCmdToLast("800" & Strings.Left("SUBTTL " & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(SubTotal, "#,##0.00"), 17))
            SendCmdToLast("800" & StrDup(isizes, "-"))

            ' Discount and surcharge lines appear only for a positive percent, formatted "00.00"
            ' (5 becomes "05.00").
            If prdes > 0 Then

                Dim Tdes As String = Format(prdes, "00.00")
                SendCmdToLast("800" & Strings.Left("DESCUENTO " & Tdes & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17))
            End If


            If prRec > 0 Then

                Dim Trec As String = Format(prRec, "00.00")
                SendCmdToLast("800" & Strings.Left("RECARGO " & Trec & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17))
            End If


            ' The exempt line and each rate's base and tax pair appear only when that base is
            ' positive. b1/i1 pair with Iva1, b2/i2 with Iva2, and b3/i3 with Iva3.
            If be > 0 Then
                SendCmdToLast("800" & Strings.Left("TOTAL EXENTO " & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(be, "#,##0.00"), 17))
            End If


            If b1 > 0 Then
                SendCmdToLast("800" & Strings.Left("BI G " & "(" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(b1, "#,##0.00"), 17))
                SendCmdToLast("800" & Strings.Left("IVA G " & "(" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                SendCmdToLast("800" & Strings.Left("BI G " & "(" & Format(Iva2, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(b2, "#,##0.00"), 17))
                SendCmdToLast("800" & Strings.Left("IVA G " & "(" & Format(Iva2, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                SendCmdToLast("800" & Strings.Left("BI G " & "(" & Format(Iva3, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(b3, "#,##0.00"), 17))
                SendCmdToLast("800" & Strings.Left("IVA G " & "(" & Format(Iva3, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) + " " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(i3, "#,##0.00"), 17))
            End If

            SendCmdToLast("800" & StrDup(isizes, "-"))
            Dim cad As String = "800"
            SendCmdToLast(cad & Strings.Left("TOTAL " & Strings.Space(isizes), isizes - 19) + "  " + Strings.Right(Strings.Space(17) & Mone.ToString + Format(TotalDoc, "#,##0.00"), 17))

            SendCmdToLast("800" & StrDup(isizes, "-"))

            ' Closes the document and derives the result in the same way as the receipt.
            tmp = SendCmdToLast("810   ")  ' Cierre de Documento
            Dim vstatusRead As Boolean = False
            If tmp = False Then
                Me.BIO_GetReadStatus()
                vstatusRead = False
            Else
                vstatusRead = True
            End If

            Me.BIO_Closeport()
            Return vstatusRead

        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Me.BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints textTest untruncated, followed by a blank line. tmp is overwritten by the closing
    ''' command, so the result reflects only that command. Failures show no message box.
    ''' </summary>
    Friend Function BIO_PrintText(ByVal textTest As String) As Boolean
        Dim tmp As Boolean = False

        Call BIO_Iniciopts()

        If Me.BIO_GetReadStatus = True Then Call BIO_CancelTR()
        Try

            tmp = SendCmdToLast("80" & "$   ")
            If tmp = False Then Me.BIO_Closeport() : Return False
            tmp = SendCmdToLast("800" & textTest)
            SendCmdToLast("800" & "     ")
            tmp = SendCmdToLast("810   ")  ' Cierre de Documento
            Dim vstatusRead As Boolean = False
            If tmp = False Then
                Me.BIO_GetReadStatus()
                vstatusRead = False
            Else
                vstatusRead = True
            End If

            Me.BIO_Closeport()
            Return vstatusRead

        Catch ex As Exception
            Me.BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a raffle coupon from Detmon's "|"-separated fields: 0 invoice, 1 amount, 2 client, 3
    ''' identifier, 4 address, 5 phone, 6 date and 7 printer serial. Fewer than eight fields raises
    ''' an index error, which the Catch turns into False.
    ''' </summary>
    Friend Function BIO_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        Dim tmp As Boolean = False

        Call BIO_Iniciopts()

        If Me.BIO_GetReadStatus = True Then Call BIO_CancelTR()
        ' Nothing or an empty string, which compare equal in VB, closes the port and leaves the
        ' function with the Boolean default False, printing nothing.
        If Detmon = Nothing Then
            Me.BIO_Closeport()
            Exit Function
        End If
        Try
            Dim Campos() As String = Strings.Split(Detmon, "|")

            tmp = SendCmdToLast("80" & "$   ")
            If tmp = False Then Me.BIO_Closeport() : Return False
            SendCmdToLast("800" & "CUPON")
            SendCmdToLast("800" & Strings.Left("CLIENTE: " + Campos(2), isizes))
            SendCmdToLast("800" & Strings.Left(idpais.ToString + ": " + Campos(3), isizes))
            SendCmdToLast("800" & Strings.Left(("Dirección: " + Campos(4)), isizes))
            SendCmdToLast("800" & Strings.Left(("Teléfono: " + Campos(5)), isizes))
            SendCmdToLast("800" & Strings.Left(("FACTURA: " + Campos(0) + " de Fecha: " + Campos(6)), isizes))
            ' The serial line is skipped when field 7 is empty.
            If Campos(7) <> "" Then
                SendCmdToLast("800" & Strings.Left(("SERIAL IMPRESORA FISCAL: " + Campos(7)), isizes))
            End If
            ' The amount field goes through CDbl, so non-numeric text throws, and the value is
            ' printed with DecTot decimals.
            SendCmdToLast("800" & Strings.Left(("Monto de la Compra: " + Mone.ToString + " " + My_Formati(CDbl(Campos(1)), DecTot, 1)), isizes))
            SendCmdToLast("800" & "     ")
            tmp = SendCmdToLast("810   ")  ' Cierre de Documento
            Dim vstatusRead As Boolean = False
            If tmp = False Then
                Me.BIO_GetReadStatus()
                vstatusRead = False
            Else
                vstatusRead = True
            End If
            Thread.Sleep(30)
            Me.BIO_Closeport()
            Return vstatusRead

        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            Me.BIO_CancelTR()
            Return False
        End Try
    End Function
#End Region


End Class

' Prints or previews a purchase order from a table-like object and many header and total values.
' The function first copies every argument into class-level fields, because a PrintPage handler
' receives only the sender and the event arguments. It then picks a page handler from the model
' name and either sends the document to a printer the user chooses or opens a preview window. The
' function returns False only when the printer path throws; a cancelled dialog, a preview error
' and an unknown model all return True.
Imports System.Drawing.Printing

Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class Facturacion

    Public Function OrdendeCompra(nrft As String, ModelodeImpresionDoc As String, ByVal det_Pago As String,
                                  Obji As Object, SubTotal As Double, MontoApagar As Double, prdes As Double,
                                  Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                                  clinti As String, cii As String, diri As String, tili As String, FechaEmite As String,
                                  FechaVence As String, emailprov As String, MedioPagoA As String, Nrefpago As String,
                                  DetalleExtrapago As String, Mipago As Double, mensajeNuevo As String,
                                  PedNum As Integer, b1a As Double, b2a As Double, b3a As Double, b4a As Double, bea As Double,
                                  i1a As Double, i2a As Double, i3a As Double, MoneD As String, MoneTCambio As Double,
                                  retencionIva As Double, retencionislr As Double, nobservaciones As String, VeroImprimir As Boolean) As Boolean

        ' The configuration key is "OC" plus the model name, so the "Estandar" model loads
        ' "OCEstandar".
        CargarConfDoc("OC" & ModelodeImpresionDoc)
        ' Pagination counters and the first-header flag are reset before any page event can fire,
        ' so a second call does not continue from the previous job's position.
        ItemsImpresos = 0 : ItemsActuales = 0 : CorX = 0 : Cory = 20 : Encabeza1 = True
        ' Val turns non-numeric or empty option text into 0 instead of throwing.
        maxItems = Val(Plt_Opciones(20))

        Objtt = Obji
        ' Each text field is emptied by setting its Length to 0 and then refilled with Append, so
        ' the same builder objects are reused across calls.
        det_pago1.Length = 0 : det_pago1.Append(det_Pago)
        ' The client name gets a "DEMO " prefix unless Ltrue is True or LdemoX equals 2. For
        ' example, the client "acme" becomes "DEMO ACME" and "ACME" otherwise.
        clinti1.Length = 0 : Dim flyer1 As String = "" : If Ltrue = False And LdemoX <> 2 Then flyer1 = "DEMO "
        clinti1.Append(flyer1 & clinti.ToUpper) : cii1.Length = 0 : cii1.Append(cii)
        diri1.Length = 0 : diri1.Append(diri) : tili1.Length = 0 : tili1.Append(tili)
        FechaEmite1.Length = 0 : FechaEmite1.Append(FechaEmite) : FechaVence1.Length = 0 : FechaVence1.Append(FechaVence)
        vendedor1.Length = 0 : vendedor1.Append(emailprov) : Transportes1.Length = 0 : Transportes1.Append(MedioPagoA)
        CajasBulticos1.Length = 0 : CajasBulticos1.Append(Nrefpago)
        mensajeNuevo1.Length = 0 : mensajeNuevo1.Append(mensajeNuevo) : NdetallesExtras.Length = 0
        NdetallesExtras.Append(DetalleExtrapago) : LocalVmoneda1 = MoneTCambio : montoSub = SubTotal : montoApagar1 = MontoApagar
        prdes1 = prdes : Tot_Desc1 = Tot_Desc : prRec1 = prRec : Tot_Recargo1 = Tot_Recargo : retIva = retencionIva
        retIslr = retencionislr : Mipago1 = Mipago
        MonedaSe.Length = 0 : MonedaSe.Append(MoneD) : b1 = b1a : b2 = b2a : b3 = b3a : b4 = b4a : be = bea
        i1 = i1a : i2 = i2a : i3 = i3a
        ' Rows is resolved late on the object that was passed in, so an object without it throws
        ' here, outside any Try, and the exception reaches the caller. An empty table gives -1.
        Cond_pago1 = Cond_pago : PedNum1 = nrft : page1 = 1 : maximoTotal = Objtt.Rows.Count - 1
        CuponDesco.Length = 0 : CuponDesco.Append(nobservaciones)

        Dim doc As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Dim pgSetup As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
        Dim pvw As PrintPreviewDialog = New PrintPreviewDialog()

        ' Only the three listed model names start a print job. Any other value skips the whole
        ' Select and still returns True.
        Select Case ModelodeImpresionDoc
            Case "Estandar"

                ' When VeroImprimir is False, the document goes to a printer; when it is True, a
                ' preview window opens instead.
                If VeroImprimir = False Then

                    Try
                        Dim printDlg As PrintDialog = New PrintDialog()
                        printDlg.UseEXDialog = True
                        doc.DefaultPageSettings = pgSetup
                        ' Linking the document lets the dialog write the user's chosen printer
                        ' back into the document's printer settings before Print runs.
                        printDlg.Document = doc
                        Dim result As DialogResult = printDlg.ShowDialog()
                        printDlg.Dispose()

                        If result = System.Windows.Forms.DialogResult.OK Then

                            ' The handler is attached only after OK, so cancelling the dialog
                            ' prints nothing and the function still returns True.
                            AddHandler doc.PrintPage, AddressOf OrdendeCompra_leg
                            doc.DefaultPageSettings.Landscape = False
                            ' StandardPrintController prints without the default progress dialog.
                            doc.PrintController = New StandardPrintController

                            doc.Print()

                        End If

                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        pvw.Dispose() : doc.Dispose()
                        ' The printer path reports errors with the full exception text, releases
                        ' both objects and returns False right away.
                        Return False

                    End Try
                Else
                    Try

                        doc.DefaultPageSettings.Landscape = False
                        ' This line replaces the page settings object, so the earlier Landscape
                        ' assignment does not apply to pgSetup.
                        doc.DefaultPageSettings = pgSetup
                        AddHandler doc.PrintPage, AddressOf OrdendeCompra_leg

                        pvw.Document = doc
                        ' Sets portrait on pgSetup, the settings object that is now attached to
                        ' the document.
                        pvw.Document.DefaultPageSettings.Landscape = False
                        pvw.ShowDialog()

                    Catch ex As Exception
                        ' A preview error shows only the message and falls through to the common
                        ' disposal, so the function still returns True.
                        MessageBox.Show(ex.Message)

                    End Try
                End If

            Case "Ticket"

                ' Both ticket models share one page handler and differ only in tipoTicket: 0 for
                ' "Ticket" and 1 for "Ticket Mini".
                tipoTicket = 0
                If VeroImprimir = False Then

                    Try
                        Dim printDlg As PrintDialog = New PrintDialog()
                        printDlg.UseEXDialog = True
                        doc.DefaultPageSettings = pgSetup
                        printDlg.Document = doc
                        Dim result As DialogResult = printDlg.ShowDialog()
                        printDlg.Dispose()

                        If result = System.Windows.Forms.DialogResult.OK Then

                            AddHandler doc.PrintPage, AddressOf OrdendeCompraTicket_legal
                            doc.DefaultPageSettings.Landscape = False
                            doc.PrintController = New StandardPrintController
                            doc.Print()

                        End If

                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        pvw.Dispose() : doc.Dispose()
                        Return False
                    End Try
                Else
                    Try

                        doc.DefaultPageSettings.Landscape = False
                        doc.DefaultPageSettings = pgSetup
                        AddHandler doc.PrintPage, AddressOf OrdendeCompraTicket_legal

                        pvw.Document = doc
                        pvw.Document.DefaultPageSettings.Landscape = False
                        pvw.ShowDialog()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If

            Case "Ticket Mini"

                tipoTicket = 1
                If VeroImprimir = False Then

                    Try
                        Dim printDlg As PrintDialog = New PrintDialog()
                        printDlg.UseEXDialog = True
                        doc.DefaultPageSettings = pgSetup
                        printDlg.Document = doc
                        Dim result As DialogResult = printDlg.ShowDialog()
                        printDlg.Dispose()

                        If result = System.Windows.Forms.DialogResult.OK Then

                            AddHandler doc.PrintPage, AddressOf OrdendeCompraTicket_legal
                            doc.DefaultPageSettings.Landscape = False
                            doc.PrintController = New StandardPrintController
                            doc.Print()

                        End If

                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        pvw.Dispose() : doc.Dispose()
                        Return False
                    End Try
                Else
                    Try

                        doc.DefaultPageSettings.Landscape = False
                        doc.DefaultPageSettings = pgSetup
                        AddHandler doc.PrintPage, AddressOf OrdendeCompraTicket_legal

                        pvw.Document = doc
                        pvw.Document.DefaultPageSettings.Landscape = False

                        pvw.ShowDialog()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If

        End Select

        ' Every path that does not return early releases the preview window and the document here,
        ' after printing or after the preview window has closed.
        pvw.Dispose() : doc.Dispose()
        Return True
    End Function


End Class

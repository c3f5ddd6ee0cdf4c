' Routes the issuing or reprinting of invoices, credit notes and debit notes to a fiscal printer,
' an electronic-invoice service or the local invoicing path. Start and end of each new document
' are written to the trace log and audit trail. It also rescales stored money amounts in several
' tables by the exchange rate of the process currency, computes an age in years from two dates,
' and saves five pairs of exchange rates. After a successful save it reloads those rates into
' module-level variables through ReCargarTasasdeCambio, so memory matches the otrmoney row with
' vdecov=10.
Imports DPFPShrNET
Imports System.Web
Imports System.Windows.Forms
Imports System
Imports System.Drawing.Text
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Math
Imports DPFPDevNET
Imports System.Net.NetworkInformation
Imports DPFPEngNET
Imports DPFPVerNET
Imports System.Data
Partial Module ModMain
    ''' <summary>
    ''' Returns True only when the selected backend reports success. Etipol 0, 1 and 2 choose
    ''' invoice, credit note and debit note. Any other value matches no Case, leaves Elresp False
    ''' and still reaches the failure record at the end. nrft "0" means a new document and any other
    ''' value is the number of a document to reprint.
    ''' </summary>
    Friend Function StarInvoiceService(ByVal Etipol As Integer, ByVal hojaSeriales As Boolean, ByVal ModelodeImpresionDoc As String, ByVal nrft As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal ElSubTotal As Double, ByVal ElGranTotal As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String, ByVal DatosExtraCustomer As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal ElmensajeExtra As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(), ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal Ogrupo As Boolean, ByVal CuponDesc As String, ByVal NroCtrlDev As String, ByVal Coduuid As String, ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal ElSerialprt As String, ByVal Elmotivo As String, ByVal NmontoIGTF As Double, ByVal VeroImprimir As Boolean) As Boolean
        ' Tracing and auditing of start and end run only for new documents, never for reprints.
        If nrft = "0" Then
            TrazasLogs("Inicio de Proceso " & Etipol & "|Pedido " & PedNum & "|" & ModelodeImpresionDoc & " " & ImpresoraAsignada & " x " & My_Formati(ElGranTotal, DecTot, 1))
        End If
        Dim wndoc As Integer = 0
        Dim Elresp As Boolean = False
        ' The channel comes from the prefix of the print model. A model whose first 16 characters
        ' are "Impresora Fiscal" gives 1. A model starting with "Factura Digital" gives 2 only for
        ' a new document. For example, "Factura Digital" with nrft "125" gives 0, so a digital
        ' document is reprinted through the local path instead of being sent again.
        If Left(ModelodeImpresionDoc, 16) = "Impresora Fiscal" Then
            wndoc = 1
        Else
            If Left(ModelodeImpresionDoc, 15) = "Factura Digital" Then
                If nrft = "0" Then
                    wndoc = 2
                Else
                    wndoc = 0
                End If
            Else
                wndoc = 0
            End If
        End If
        If nrft = "0" Then
            ' Opens the audit entry before dispatch; it is paired with the "Fin del Proceso" entry
            ' below, which records the final result.
            AuditoriadeFacturacionredactar("Inicio Proceso", Etipol, PedNum, True)
        End If
        Select Case Etipol
            Case 0 ''Facturar
                If wndoc = 1 Then  ''Facturar por Imprta Fiscal
                    Dim Fiscales As New Fiscales
                    ' PFNerror is reset before talking to the printer. An empty SerialMaquinaN
                    ' after Get_FuncionesPF is treated as no answer, so the query is retried once.
                    ' Two empty reads mark the printer as unreachable.
                    PFNerror = False
                    Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 0)
                    If SerialMaquinaN.ToString() = "" Then
                        Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 0)
                        If SerialMaquinaN.ToString() = "" Then
                            PFNerror = True
                        End If
                    End If
                    If Not PFNerror Then
                        If nrft = "0" Then
                            ' A new fiscal invoice is sent with totals, client data and payments;
                            ' the printer path receives no tax bases for a new document.
                            If Fiscales.Set_FacturarPF(ModelodeImpresionDoc, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, Ogrupo, NmontoIGTF) Then
                                Elresp = True
                            End If
                        Else
                            ' Reprints pass tax data as single elements. BasesImpo must hold at
                            ' least five entries and TaxAmount at least three, or indexing throws.
                            If Fiscales.Set_Reimprimefactura(nrft, ModelodeImpresionDoc, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo(0), BasesImpo(1), BasesImpo(2), BasesImpo(3), BasesImpo(4), TaxAmount(0), TaxAmount(1), TaxAmount(2), NmontoIGTF) Then
                                Elresp = True
                            End If
                        End If
                    Else
                        ' Returning here skips the closing audit entry and the MarcarAbusoFalla
                        ' record, so a communication failure is reported only by this message box.
                        MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Impresora Fiscal")
                        Return False
                    End If
                Else ''Facturar por PC o Factura Digital
                    ' A copy of the model lets the local step print with a different model after a
                    ' digital issue, without changing the value used in the logs.
                    Dim modelodeimpresionDOCVar As String = ModelodeImpresionDoc
                    ' Local output is the default. The digital branch turns it off and turns it
                    ' back on only in the cases handled below.
                    Dim enviarlocal As Boolean = True
                    If wndoc = 2 Then ''Factura Digital
                        enviarlocal = False
                        If nrft = "0" Then
                            Dim nuevodigital As New FctDigital()
                            ' A new digital invoice is issued first. On success the document
                            ' number from NFacturaGeneral replaces nrft, so any local output that
                            ' follows prints that assigned number.
                            If nuevodigital.FacturarcDig(ModelodeImpresionDoc, Etipol, nrft, "", det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, DatosExtraCustomer, FechaEmite, FechaVence, "", "", "", MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, retencionIva, retencionislr, Coduuid, "", Elmotivo, NroCtrlDev, NmontoIGTF, MoneTCambio, 0) Then
                                ' When MyCodeCountry equals 170, local output runs after the
                                ' digital issue as well; otherwise the digital document is the
                                ' whole result.
                                If MyCodeCountry = 170 Then
                                    enviarlocal = True
                                End If
                                nrft = NFacturaGeneral
                                Elresp = True
                                ' The local step then uses the model held in LTipoFactuRemoto
                                ' instead of the digital one.
                                modelodeimpresionDOCVar = LTipoFactuRemoto.ToString()
                            End If
                        Else
                            enviarlocal = True
                        End If
                    End If
                    ' If the digital issue failed, enviarlocal is still False and Elresp stays
                    ' False, so nothing is printed locally.
                    If enviarlocal Then
                        Dim ParaFcturar As New Facturacion
                        ' Elresp becomes True only when FCTMake reports success; a False from it
                        ' leaves any earlier digital success in place.
                        If ParaFcturar.FCTMake(nrft, modelodeimpresionDOCVar, ImpresoraAsignada, det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, CuponDesc, Ogrupo, NroCtrlDev, NmontoIGTF, Coduuid, VeroImprimir) Then
                            Elresp = True
                        End If
                    End If
                End If
            ' Follows the same pattern as the invoice case, with the affected document number and
            ' date added so the note refers to its source invoice.
            Case 1 ''NotaCredito
                If wndoc = 1 Then  ''Por Imprta Fiscal
                    Dim Fiscales As New Fiscales
                    PFNerror = False
                    Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 1)
                    If SerialMaquinaN.ToString() = "" Then
                        Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 1)
                        If SerialMaquinaN.ToString() = "" Then
                            PFNerror = True
                        End If
                    End If
                    If Not PFNerror Then
                        If nrft = "0" Then
                            ' A new fiscal credit note needs NdocAfecta and NfechaAfecta. A
                            ' reprint also passes ElSerialprt alongside the split tax bases and
                            ' needs the same array sizes as an invoice reprint.
                            If Fiscales.Set_NotaCreditoPF(ModelodeImpresionDoc, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, NdocAfecta, NfechaAfecta, CuponDesc, NmontoIGTF) Then
                                Elresp = True
                            End If
                        Else
                            If Fiscales.Set_ReimprimeNotaCREDITO(nrft, ModelodeImpresionDoc, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo(0), BasesImpo(1), BasesImpo(2), BasesImpo(3), BasesImpo(4), TaxAmount(0), TaxAmount(1), TaxAmount(2), NdocAfecta, NfechaAfecta, ElSerialprt, NmontoIGTF) Then
                                Elresp = True
                            End If
                        End If
                    Else
                        MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Impresora Fiscal")
                        Return False
                    End If
                Else
                    Dim enviarlocal As Boolean = True
                    Dim modelodeimpresionDOCVar As String = ModelodeImpresionDoc
                    If wndoc = 2 Then ''Factura Digital
                        enviarlocal = False
                        If nrft = "0" Then
                            Dim nuevodigital As New FctDigital()
                            ' The digital credit note passes NdocAfecta where the invoice call
                            ' passes an empty string. On success, nrft takes the number held in
                            ' NCreditoGeneral.
                            If nuevodigital.FacturarcDig(ModelodeImpresionDoc, Etipol, nrft, NdocAfecta, det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, DatosExtraCustomer, FechaEmite, FechaVence, "", "", "", MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, retencionIva, retencionislr, Coduuid, "", Elmotivo, NroCtrlDev, NmontoIGTF, MoneTCambio, 0) Then
                                If MyCodeCountry = 170 Then
                                    enviarlocal = True
                                End If
                                nrft = NCreditoGeneral
                                Elresp = True
                                modelodeimpresionDOCVar = LTipoFactuRemoto.ToString()
                            End If
                        Else
                            enviarlocal = True
                        End If
                    End If
                    If enviarlocal Then
                        Dim ParaFcturar As New Facturacion
                        ' NCDMake receives the affected document and the reason so the locally
                        ' printed note matches the digital one.
                        If ParaFcturar.NCDMake(nrft, modelodeimpresionDOCVar, ImpresoraAsignada, det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, Coduuid, NdocAfecta, NfechaAfecta, Elmotivo, NroCtrlDev, NmontoIGTF, Coduuid, VeroImprimir) Then
                            Elresp = True
                        End If
                    End If
                End If
            ' Mirrors the credit-note case, calling the debit-note functions of the fiscal printer
            ' and of the local invoicing path.
            Case 2 ''NotaDebito
                If wndoc = 1 Then  ''Por Imprta Fiscal
                    Dim Fiscales As New Fiscales
                    PFNerror = False
                    Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 2)
                    If SerialMaquinaN.ToString() = "" Then
                        Fiscales.Get_FuncionesPF(ModelodeImpresionDoc, 2)
                        If SerialMaquinaN.ToString() = "" Then
                            PFNerror = True
                        End If
                    End If
                    If Not PFNerror Then
                        If nrft = "0" Then
                            If Fiscales.Set_NotaDebitoPF(ModelodeImpresionDoc, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, NdocAfecta, NfechaAfecta, CuponDesc, NmontoIGTF) Then
                                Elresp = True
                            End If
                        Else
                            If Fiscales.Set_ReimprimeNotaDebito(nrft, ModelodeImpresionDoc, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo(0), BasesImpo(1), BasesImpo(2), BasesImpo(3), BasesImpo(4), TaxAmount(0), TaxAmount(1), TaxAmount(2), NdocAfecta, NfechaAfecta, ElSerialprt, NmontoIGTF) Then
                                Elresp = True
                            End If
                        End If
                    Else
                        MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Impresora Fiscal")
                        Return False
                    End If
                Else
                    Dim enviarlocal As Boolean = True
                    Dim modelodeimpresionDOCVar As String = ModelodeImpresionDoc
                    If wndoc = 2 Then ''Factura Digital
                        enviarlocal = False
                        If nrft = "0" Then
                            Dim nuevodigital As New FctDigital()
                            ' On success, the digital debit note takes its number from
                            ' NDebitogeneral, which NDBMake then prints when local output runs.
                            If nuevodigital.FacturarcDig(ModelodeImpresionDoc, Etipol, nrft, NdocAfecta, det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, DatosExtraCustomer, FechaEmite, FechaVence, "", "", "", MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, retencionIva, retencionislr, Coduuid, "", Elmotivo, NroCtrlDev, NmontoIGTF, MoneTCambio, 0) Then
                                If MyCodeCountry = 170 Then
                                    enviarlocal = True
                                End If
                                nrft = NDebitogeneral
                                Elresp = True
                                modelodeimpresionDOCVar = LTipoFactuRemoto.ToString()
                            End If
                        Else
                            enviarlocal = True
                        End If
                    End If
                    If enviarlocal Then
                        Dim ParaFcturar As New Facturacion
                        ' NDBMake gets the same arguments as NCDMake, so debit and credit notes
                        ' are printed from the same data.
                        If ParaFcturar.NDBMake(nrft, modelodeimpresionDOCVar, ImpresoraAsignada, det_Pago, Nserie, Obji, ElSubTotal, ElGranTotal, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, ElmensajeExtra, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, Coduuid, NdocAfecta, NfechaAfecta, Elmotivo, NroCtrlDev, NmontoIGTF, Coduuid, VeroImprimir) Then
                            Elresp = True
                        End If
                    End If
                End If
        End Select
        ' The closing audit entry stores Elresp, so the audit trail shows whether the attempt that
        ' began above succeeded.
        If nrft = "0" Then
            AuditoriadeFacturacionredactar("Fin del Proceso", Etipol, PedNum, Elresp)
            TrazasLogs("Fin de Proceso " & Etipol & "|Pedido " & PedNum & "|" & ModelodeImpresionDoc & " " & ImpresoraAsignada & " x " & My_Formati(ElGranTotal, DecTot, 1))
        End If
        ' Each failure that reaches this point is recorded with the date and time shown on the
        ' main form and the current user. Fiscal-printer failures include the printer serial and
        ' idpais; other channels get a generic message.
        If Not Elresp Then
            If wndoc = 1 Then
                MarcarAbusoFalla("Error al Facturar", FechaFormatedYMD(My.Forms.Main.LblFecaja.Text), PrepararFormatoTimeFree(My.Forms.Main.lblhora.Text), UsuarioEnMemoriaTemporal, -1, "Error de Equipo fiscal " & SerialMaquinaN.ToString() & " " & idpais.ToString())
            Else
                MarcarAbusoFalla("Error al Facturar", FechaFormatedYMD(My.Forms.Main.LblFecaja.Text), PrepararFormatoTimeFree(My.Forms.Main.lblhora.Text), UsuarioEnMemoriaTemporal, -1, "Error procesar documento legal, error interno en proceso de facturación")
            End If
        End If
        Return Elresp
    End Function
    ''' <summary>
    ''' Converts stored amounts by dividing each listed column of seven tables by the exchange rate
    ''' of MonedaProcesos, rounding to two decimals. For example, with a rate of 40, an sventa1 of
    ''' 100 becomes round(100/40,2) = 2.5. Each call divides again, so running it twice on the same
    ''' data divides by the rate twice.
    ''' </summary>
    Friend Function CambiarDatosMonedaEnTodo() As Boolean
        ' The divisor is built once as the text "/rate" and appended after each column name inside
        ' round(), so every statement uses the same rate.
        Dim DividirEntreTasa As String = "/" & PrepararMontosDBLparaDB(DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
        Dim numtablasactualizadas As Integer = 0
        ' A zero rate would make every division in the statements invalid, so the function stops
        ' with a message before changing anything.
        If DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)) = 0 Then
            MsgBox("Valor de Moneda Predeterminada incorrecta", MsgBoxStyle.Exclamation, "Sin Valor de cambio de moneda")
            Return False
        End If
        ' Each table gets its own statement. A success adds one to the counter, and the statements
        ' run one after another whatever the earlier ones returned.
        If Module1.CrearVarios("UPDATE servicios SET scosto=round(scosto" & DividirEntreTasa & ",2),sventa1=round(sventa1" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE alumnos SET adeudainicial=round(adeudainicial" & DividirEntreTasa & ",2),apagado=round(apagado" & DividirEntreTasa & ",2),atotald=round(atotald" & DividirEntreTasa & ",2),amensual=round(amensual" & DividirEntreTasa & ",2),aabono=round(aabono" & DividirEntreTasa & ",2),aajuste=round(aajuste" & DividirEntreTasa & ",2),areserva=round(areserva" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE pdeuda_per SET ins1=round(ins1" & DividirEntreTasa & ",2),ins=round(ins" & DividirEntreTasa & ",2),im1=round(im1" & DividirEntreTasa & ",2),m1=round(m1" & DividirEntreTasa & ",2),im2=round(im2" & DividirEntreTasa & ",2),m2=round(m2" & DividirEntreTasa & ",2),im3=round(im3" & DividirEntreTasa & ",2),m3=round(m3" & DividirEntreTasa & ",2),im4=round(im4" & DividirEntreTasa & ",2),m4=round(m4" & DividirEntreTasa & ",2),im5=round(im5" & DividirEntreTasa & ",2),m5=round(m5" & DividirEntreTasa & ",2),im6=round(im6" & DividirEntreTasa & ",2),m6=round(m6" & DividirEntreTasa & ",2),im7=round(im7" & DividirEntreTasa & ",2),m7=round(m7" & DividirEntreTasa & ",2),im8=round(im8" & DividirEntreTasa & ",2),m8=round(m8" & DividirEntreTasa & ",2),im9=round(im9" & DividirEntreTasa & ",2),m9=round(m9" & DividirEntreTasa & ",2),im10=round(im10" & DividirEntreTasa & ",2),m10=round(m10" & DividirEntreTasa & ",2),im11=round(im11" & DividirEntreTasa & ",2),m11=round(m11" & DividirEntreTasa & ",2),im12=round(im12" & DividirEntreTasa & ",2),m12=round(m12" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE cursos SET ccuotains=round(ccuotains" & DividirEntreTasa & ",2),ccuota=round(ccuota" & DividirEntreTasa & ",2),ccuotareg=round(ccuotareg" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE curso_deuda SET ototpagado=round(ototpagado" & DividirEntreTasa & ",2),otopagprof=round(otopagprof" & DividirEntreTasa & ",2),ovacio=round(ovacio" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE Grados_todos SET gins=round(gins" & DividirEntreTasa & ",2),gmes1=round(gmes1" & DividirEntreTasa & ",2),gmes2=round(gmes2" & DividirEntreTasa & ",2),gmes3=round(gmes3" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        If Module1.CrearVarios("UPDATE fmoviliario SET zcosto=round(zcosto" & DividirEntreTasa & ",2),zcostoreal=round(zcostoreal" & DividirEntreTasa & ",2);", 0) Then numtablasactualizadas += 1
        ' Returns True when at least one of the seven statements succeeded, even if others failed,
        ' so True does not mean every table was converted.
        If numtablasactualizadas > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the age as text, or "0" when either argument is not a date or the conversion throws.
    ''' DateDiff counts calendar years from fecha1 to today; fecha2 only supplies a month. Example:
    ''' fecha1 in November 2010 and fecha2 in March, during 2024, gives 14 years, minus one because
    ''' November comes after March, so "13".
    ''' </summary>
    Friend Function CalcularEdad(ByVal fecha1a As String, ByVal fecha2a As String) As String
        Dim elfnl As String = "0"
        If IsDate(fecha1a) And IsDate(fecha2a) Then
            Try
                Dim fecha1 As DateTime = CDate(fecha1a)
                Dim fecha2 As DateTime = CDate(fecha2a)
                If fecha1.Month > fecha2.Month Then
                    elfnl = (DateDiff(DateInterval.Year, fecha1, DateTime.Today).ToString()) - 1
                Else
                    elfnl = DateDiff(DateInterval.Year, fecha1, DateTime.Today).ToString()
                End If
            Catch ex As Exception
            End Try
        End If
        Return elfnl
    End Function
    ''' <summary>
    ''' Writes ten exchange rates, two for each of five currency slots, into the otrmoney row with
    ''' vdecov=10. After a successful write it reloads them so the module variables use the new
    ''' values at once.
    ''' </summary>
    Friend Function DefinirTasaCambioAllMonedas(ByVal tasaa1 As Double, ByVal tasab1 As Double, ByVal tasaa2 As Double, ByVal tasab2 As Double, ByVal tasaa3 As Double, ByVal tasab3 As Double, ByVal tasaa4 As Double, ByVal tasab4 As Double, ByVal tasaa5 As Double, ByVal tasab5 As Double, ByVal ngenerlprod As Double) As Boolean
        ' Each rate goes through PrepararMontosDBLparaDB before being joined into the statement;
        ' the "a" and "b" rate of each slot map to vcambioaN and vcambiobN.
        Dim updaa As String = "Update otrmoney Set vcambioa1=" & PrepararMontosDBLparaDB(tasaa1) & ",vcambiob1=" & PrepararMontosDBLparaDB(tasab1) & ",vcambioa2=" & PrepararMontosDBLparaDB(tasaa2) & ",vcambiob2=" & PrepararMontosDBLparaDB(tasab2)
        updaa = updaa & ",vcambioa3=" & PrepararMontosDBLparaDB(tasaa3) & ",vcambiob3=" & PrepararMontosDBLparaDB(tasab3) & ",vcambioa4=" & PrepararMontosDBLparaDB(tasaa4) & ",vcambiob4=" & PrepararMontosDBLparaDB(tasab4) & ",vcambioa5=" & PrepararMontosDBLparaDB(tasaa5) & ",vcambiob5=" & PrepararMontosDBLparaDB(tasab5) & " WHERE vdecov=10"
        ' The reload runs only when the update reports success; on failure the values in memory
        ' are left as they were.
        If Module1.CrearVarios(updaa, 0) Then
            ReCargarTasasdeCambio()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Loads the currency names, types and the two rates of each of the five slots from the
    ''' otrmoney row with vdecov=10 into module-level variables. If the connection fails it exits
    ''' before the reset, so the previous values stay in memory.
    ''' </summary>
    Public Sub ReCargarTasasdeCambio()
        If Not Module1.ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Sub
        End If
        Try
            Module1.MyData = New DataTable
            Module1.MyCommand.Connection = Module1.CoN
            Module1.MyCommand.CommandText = "select * from otrmoney where vdecov=10"
            Module1.MyAdapter.SelectCommand = Module1.MyCommand
            Module1.MyAdapter.Fill(Module1.MyData)
            Dim primeravez As Boolean = False
            ' All slots are cleared before reading. When no row exists they stay empty and zero;
            ' the names are emptied by setting Length to zero and then filled with Append.
            Monex1.Length = 0
            Monex2.Length = 0
            Monex3.Length = 0
            Monex4.Length = 0
            Monex5.Length = 0
            TipMone1 = 0
            TipMone2 = 0
            TipMone3 = 0
            TipMone4 = 0
            TipMone5 = 0
            Vmonexa1 = 0
            Vmonexa2 = 0
            Vmonexa3 = 0
            Vmonexa4 = 0
            Vmonexa5 = 0
            Vmonexb1 = 0
            Vmonexb2 = 0
            Vmonexb3 = 0
            Vmonexb4 = 0
            Vmonexb5 = 0
            ' Only the first returned row is read. Slot N takes its name, type and rates from the
            ' columns ending in N.
            If Module1.MyData.Rows.Count > 0 Then
                Monex1.Append(Module1.MyData.Rows(0).Item("vnomb1").ToString)
                ' Val gives 0 for non-numeric text, so a missing or malformed type becomes 0
                ' instead of throwing.
                TipMone1 = CShort(Val(Module1.MyData.Rows(0).Item("otipo1").ToString))
                ' Rates pass through Reemplazardecimales before CDbl. If a value cannot be
                ' converted, control jumps to the Catch, and that slot and the later ones keep
                ' their reset value of zero.
                Vmonexa1 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambioa1").ToString()))
                Vmonexb1 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambiob1").ToString()))
                Monex2.Append(Module1.MyData.Rows(0).Item("vnomb2").ToString)
                TipMone2 = CShort(Val(Module1.MyData.Rows(0).Item("otipo2").ToString))
                Vmonexa2 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambioa2").ToString()))
                Vmonexb2 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambiob2").ToString()))
                Monex3.Append(Module1.MyData.Rows(0).Item("vnomb3").ToString)
                TipMone3 = CShort(Val(Module1.MyData.Rows(0).Item("otipo3").ToString))
                Vmonexa3 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambioa3").ToString()))
                Vmonexb3 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambiob3").ToString()))
                Monex4.Append(Module1.MyData.Rows(0).Item("vnomb4").ToString)
                TipMone4 = CShort(Val(Module1.MyData.Rows(0).Item("otipo4").ToString))
                Vmonexa4 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambioa4").ToString()))
                Vmonexb4 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambiob4").ToString()))
                Monex5.Append(Module1.MyData.Rows(0).Item("vnomb5").ToString)
                TipMone5 = CShort(Val(Module1.MyData.Rows(0).Item("otipo5").ToString))
                Vmonexa5 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambioa5").ToString()))
                Vmonexb5 = CDbl(Reemplazardecimales(Module1.MyData.Rows(0).Item("vcambiob5").ToString()))
            End If
            ' The connection is closed both on the normal path and in the Catch, so no exception
            ' leaves it open.
            Module1.CN_Close(Module1.CoN)
        Catch ex As Exception
            Module1.CN_Close(Module1.CoN)
        End Try
    End Sub
End Module

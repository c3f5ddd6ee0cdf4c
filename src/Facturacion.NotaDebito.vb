' Issues a debit note by copying every argument into class-level fields and then either sending it
' to a printer, using the page handler chosen by the print model, or writing it as a PDF. NDBMake
' loads the layout settings, fills the shared StringBuilders and numeric fields and builds a
' payment summary. Only after that does it settle the note number, so everything the page handlers
' can use is in place before Print is called. A locally drawn number is taken with AumentarNumbers
' and given back with DisminuirNumbers when nothing was produced; a number passed in is used as
' is. Because the values live in shared fields, each call overwrites what the previous one left.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrintDocument
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Runtime.Remoting
Imports iTextSharp.text
Imports Colegios.ModMain
Imports System.Web
Imports System.Security.Cryptography.X509Certificates

Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True when all copies were printed or the PDF was written. It returns False when
    ''' printing throws, when the PDF step fails, or when ModelodeImpresionDoc matches no Case,
    ''' where the function simply ends with the Boolean default False. An nrft of "0" means the note
    ''' number is drawn here; any other value is taken as the number itself.
    ''' </summary>
    Public Function NDBMake(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String, det_Pago As String, Nserie As String, Obji As Object, SubTotal As Double, MontoTotalPropio As Double, MontoTotalThirds As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, icorreo As String, clintiTerceros As String, ciiTerceros As String, itipocon As String, iTipoPer As String, iIdentifica As String, FechaEmite As String, FechaVence As String, Alumno As String, DetAlumno As String, GradoSecc As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago As Double, mensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, MoneD As String, MoneTCambio As Double, retencionIva As Double, retencionislr As Double, uuid As String, NdocAfectado As String, Fechafecta As String, motivo As String, NroCtrlDev As String, NmontoIGTF As Double, CUFE As String, VeroImprimir As Boolean) As Boolean
        etipoDoc = 2
        ' The layout configuration is looked up by "LE" plus the model name, e.g. "LEForma Libre
        ' Ticket". When that entry cannot be loaded the generic "LE" settings are used, so a model
        ' without its own configuration still prints.
        If Not CargarConfDoc("LE" + ModelodeImpresionDoc) Then
            CargarConfDefault("LE")
        End If
        ' Val yields 0 for text that does not start with a number, so a blank option gives
        ' maxItems 0. The counters and coordinates below are reset because they are fields that
        ' keep their values from the previous note.
        maxItems = Val(Plt_Opciones(20))
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' The cast runs outside any Try, so a grid object of another type throws to the caller
        ' before any number is drawn.
        Objtt = CType(Obji, DataGridView)
        ' Each StringBuilder field is emptied with Length = 0 or Clear before appending; otherwise
        ' the text of the previous note would stay in front of the new one.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim clintiDemo1 As String = ""
        ' The customer name gets a "DEMO " prefix unless ModMain.Ltrue is True or ModMain.LdemoX
        ' equals 2. Only the name is upper-cased, e.g. "ana" becomes "DEMO ANA".
        If (Not ModMain.Ltrue) And ModMain.LdemoX <> 2 Then
            clintiDemo1 = "DEMO "
        End If
        clinti1.Append(clintiDemo1 + clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        ' On a note the printed layouts show FechaVence1 as the date of the linked document.
        FechaVence1.Append(Fechafecta)
        Alumno1.Length = 0
        Alumno1.Append(Alumno)
        DetAlumno1.Length = 0
        DetAlumno1.Append(DetAlumno)
        GradoSecc1.Length = 0
        GradoSecc1.Append(GradoSecc)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)
        OtroLoco1.Length = 0
        OtroLoco1.Append(NdocAfectado)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet
        LocalTaxIGTF = NmontoIGTF
        Cuufe1 = CUFE
        ' The payment summary appends one "category currency amount/ " piece for each positive
        ' slot, in slot order. Slots 0 to 7, 9 and 10 are read, so MontosPagados needs at least 11
        ' entries, and the detail string of every positive slot from 1 on must not be Nothing, or
        ' the call throws here. Example: slot 0 = 50 and slot 1 = 20 give category 1's text, the
        ' currency and "50/ ", then category 2's text, the currency and "20/ ".
        MontosPagos1.Length = 0
        If iValorPagoMontos(0) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(1) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(0)) + "/ ")
        End If
        If iValorPagoMontos(1) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(2) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(1)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(1).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(1) + ")"
            End If
        End If
        If iValorPagoMontos(2) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(3) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(2)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(2).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(2) + ")"
            End If
        End If
        If iValorPagoMontos(3) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(3)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(3).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(3) + ")"
            End If
        End If
        ' Slot numbers and category numbers differ from here on: slots 4 and 10 both use category
        ' 10, slot 5 uses 6, slot 6 uses 5, and slot 9 reuses category 4 like slot 3.
        If iValorPagoMontos(4) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(4)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(4).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(4) + ")"
            End If
        End If
        If iValorPagoMontos(5) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(6) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(5)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(5).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(5) + ")"
            End If
        End If
        If iValorPagoMontos(6) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(5) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(6)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(6).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(6) + ")"
            End If
        End If
        If iValorPagoMontos(7) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(7) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(7)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(7).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(7) + ")"
            End If
        End If
        If iValorPagoMontos(9) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(9)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(9).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(9) + ")"
            End If
        End If
        If iValorPagoMontos(10) > 0.0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) + " " + ModMain.Mone.ToString + " " + CStr(iValorPagoMontos(10)) + "/ ")
            Dim iDeta As String = " "
            If iValorPagoDetalles(10).Length > 1 Then
                iDeta = " (" + iValorPagoDetalles(10) + ")"
            End If
        End If
        ' Totals and per-rate bases and taxes are copied into fields. BasesImpo and
        ' BasesImpoThrids must hold at least five values, and TaxAmount and TaxAmountThirds at
        ' least three.
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        b1 = BasesImpo(0)
        b2 = BasesImpo(1)
        b3 = BasesImpo(2)
        b4 = BasesImpo(3)
        be = BasesImpo(4)
        i1 = TaxAmount(0)
        i2 = TaxAmount(1)
        i3 = TaxAmount(2)
        clintiTercerosSTR.Clear()
        clintiTercerosSTR.Append(clintiTerceros)
        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)
        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)
        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)
        LocalVmoneda1 = MoneTCambio
        retIva = retencionIva
        retIslr = retencionislr
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' maximoTotal is the index of the last grid row, e.g. 5 rows give 4 and an empty grid
        ' gives -1.
        maximoTotal = Objtt.Rows.Count - 1
        ' A fresh PrintDocument per call means each branch attaches its page handler exactly once.
        ' copiasImpresas counts finished Print calls so the Catch blocks can tell whether any copy
        ' was printed.
        Dim doc As New Printing.PrintDocument()
        Dim copiasImpresas As Integer = 0
        ' Every printing branch repeats the same steps and differs only in page handler,
        ' tipoTicket value and, for the reduced double form, the orientation. A change to the
        ' numbering or copy logic has to be made in each of them.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Estandar"
                Try
                    AddHandler doc.PrintPage, AddressOf Flegal
                    ' A remote number goes through Val and CStr, so "00123" becomes "123" and
                    ' "12abc" becomes "12". Local and remote notes read their copy counts from
                    ' different ModMain settings.
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    ' The loop runs from 0 to Localcopias inclusive, so a setting of 1 prints two
                    ' copies and 0 prints one. A negative setting prints none and still returns
                    ' True.
                    For i = 0 To Localcopias
                        ' The printer name is set only when ValPrinter accepts it; otherwise the
                        ' document keeps the default printer.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' StandardPrintController sends the job without the progress dialog that
                        ' Windows Forms otherwise shows.
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next

                    Return True
                Catch ex As Exception
                    ' Only a number drawn locally, with no copy printed yet, is given back here. A
                    ' number passed in through nrft is left as it is.
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Forma Libre Ticket"
                ' The same handler serves this case and the mini ticket; the only difference set
                ' here is tipoTicket, 4 here and 5 there.
                tipoTicket = 4
                Try
                    AddHandler doc.PrintPage, AddressOf FlegalTicket_VE
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next

                    Return True
                Catch ex As Exception
                    ' Example: with a local number and a setting of 1, a failure on the second
                    ' copy leaves copiasImpresas at 1. The number is therefore kept and False is
                    ' returned.
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Forma Libre Ticket Mini"
                tipoTicket = 5
                Try
                    AddHandler doc.PrintPage, AddressOf FlegalTicket_VE
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next

                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Ticket Extendido SF 40 Car"
                ' FlegalTicketSF is paired the same way: tipoTicket 4 for the 40-character case, 5
                ' for the 30-character one below.
                tipoTicket = 4
                Try
                    AddHandler doc.PrintPage, AddressOf FlegalTicketSF
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next

                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Ticket Extendido SF 30 Car"
                tipoTicket = 5
                Try
                    AddHandler doc.PrintPage, AddressOf FlegalTicketSF
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next

                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Recucida Doble"
                Try
                    AddHandler doc.PrintPage, AddressOf FlegalReducidaDoble
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = CShort(ModMain.ncopias1)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                        Localcopias = CShort(ModMain.ncopiasRemote)
                    End If
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' Portrait is forced on every copy of the reduced double form.
                        doc.DefaultPageSettings.Landscape = False
                        doc.PrintController = New Printing.StandardPrintController
                        doc.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try

            Case "Documento Virtual en PDF"
                Try
                    ' The PDF branch prints no copies, so the copy-count settings are not read.
                    If nrft = "0" Then ' la nota debito es generada local
                        NDebitogeneral = AumentarNumbers("c"c)
                    Else
                        NDebitogeneral = CStr(Val(nrft))
                    End If
                    Dim DocPdfNC As New dPdf
                    ' The file is written under the company's Clientes folder as NDB plus
                    ' ModMain.NDebitogeneral plus ".pdf", e.g. NDB123.pdf. The raw argument arrays
                    ' and Tot_Desc are passed rather than their copied fields, together with
                    ' document type 2.
                    If DocPdfNC.PDFDocFiscal(ModMain.RutaMain.ToString + ModMain.EmpFolder + "Clientes\NDB" + ModMain.NDebitogeneral + ".pdf", ModMain.NDebitogeneral, ModMain.NControlft, 2, Obji, montoSub, montoApagar1, MontoApagaraTerceros, prdes1, Tot_Desc, prRec1, Tot_Recargo1, CBool(Cond_pago1.ToString), clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Alumno1.ToString, DetAlumno1.ToString, GradoSecc1.ToString, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo1.ToString, PedNum1, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MonedaSe.ToString, MoneTCambio, retencionIva, retencionislr, OtroLoco1.ToString, Fechafecta, NmontoIGTF) = True Then
                        MsgBox("Documento PDF Satisfactorio en Ruta (" + ModMain.RutaMain.ToString + ModMain.EmpFolder + "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                        Return True
                    Else
                        ' Unlike the printer branches, a False result from PDFDocFiscal gives a
                        ' local number back without showing any message.
                        If nrft = "0" Then ' la nota debito es generada local
                            DisminuirNumbers("c"c)
                        End If
                        Return False
                    End If
                Catch ex As Exception
                    ' An exception here also gives back a local number, whatever stage the PDF
                    ' step had reached.
                    If nrft = "0" Then ' la nota debito es generada local
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir,Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            ' An unknown model draws no number and attaches no handler; the function then ends
            ' with False.
            Case Else
        End Select
    End Function

End Class

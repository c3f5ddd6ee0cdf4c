' Builds a sales document from the caller's totals, client data, payments and item table, then
' prints it, previews it on screen or writes it to a PDF file, depending on the chosen print
' model. FCTMake copies its arguments into shared class fields and string builders. The page
' handlers attached to PrintDocument.PrintPage (Flegal, FlegalTicket_VE, FlegalTicketSF,
' FlegalReducidaDoble) receive only the print event, so they read that state while pages are
' drawn. Those fields must therefore be filled before Print or ShowDialog runs, and the next call
' overwrites them. An nrft of "0" takes a new number from AumentarNumbers, which the failure paths
' hand back through DisminuirNumbers; any other nrft reprints that number.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports messageDialogXX = System.Windows.Forms.MessageBox
Imports InstFiscAr = PrtFiscal_DevPrSeInst.Comando
Imports MySql.Data.MySqlClient
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports itextsharp.text.html
Imports Merchant
Imports System.Windows
Imports System.Drawing.Imaging
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode
Imports System.Web.Script.Serialization
Imports TfhkaNet.IF
Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True only after all copies have been sent or the PDF has been written. It returns
    ''' False when printing or PDF creation fails. The preview branches, and a model name that
    ''' matches no Case, reach the end without a Return, so they yield the default False.
    ''' MontosPagados and MontosPagadosDet are indexed up to 10, BasesImpo and BasesImpoThrids up to
    ''' 4, and TaxAmount and TaxAmountThirds up to 2, so shorter arrays throw
    ''' IndexOutOfRangeException before anything prints.
    ''' </summary>
    Public Function FCTMake(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String,
                            det_Pago As String, Nserie As String, Obji As Object,
                            SubTotal As Double, MontoTotalPropio As Double, MontoTotalThirds As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                            clinti As String, cii As String, diri As String, tili As String, icorreo As String,
                            clintiTerceros As String, ciiTerceros As String,
                            itipocon As String, iTipoPer As String, iIdentifica As String,
                             FechaEmite As String, FechaVence As String, Alumno As String,
                             DetAlumno As String, GradoSecc As String, MontosPagados() As Double, MontosPagadosDet() As String,
                             Mipago As Double, mensajeNuevo As String, PedNum As Integer,
                             BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                             MoneD As String, MoneTCambio As Double, retencionIva As Double, retencionislr As Double, CuponDesc As String,
                             Ogrupo As Boolean, NroCtrlDev As String, NmontoIGTF As Double, CUFE As String, VeroImprimir As Boolean) As Boolean
        ' The layout is loaded under the key "LE" plus the model name, and when that load reports
        ' failure the plain "LE" layout is loaded instead, so the handlers have a layout in either
        ' case.
        etipoDoc = 0
        If Not CargarConfDoc("LE" + ModelodeImpresionDoc) Then
            CargarConfDefault("LE")
        End If
        ' Val reads only the leading number of option 20, so option text such as "12 items" gives
        ' 12 and text that does not start with a digit gives 0.
        maxItems = Val(Plt_Opciones(20))
        ' These counters and the starting drawing position are shared with the page handlers and
        ' are reset on every call, so values left by an earlier document do not carry into this
        ' one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Objtt keeps the item table for the handlers; maximoTotal is counted from it further
        ' down.
        Objtt = Obji

        ' For country code 862 the client name and address are upper-cased and every TOTAL in them
        ' becomes T*TAL. The address is upper-cased only on this branch, while the name is
        ' upper-cased below for every country.
        If MyCodeCountry = 862 Then
            clinti = clinti.ToUpper.Replace("TOTAL", "T*TAL")
            diri = diri.ToUpper.Replace("TOTAL", "T*TAL")
        End If

        ' Each shared builder is emptied by setting Length to 0 before appending, so text from the
        ' previous document is replaced instead of being concatenated to it.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0

        Dim itesteo As String = ""

        ' The "DEMO " prefix goes on the client name unless Ltrue is set or LdemoX equals 2. For
        ' example, Ltrue False with LdemoX 1 prints "DEMO " before the name, while LdemoX 2 prints
        ' the name alone.
        If Not Ltrue And LdemoX <> 2 Then
            itesteo = "DEMO "
        End If

        clinti1.Append(itesteo & clinti.ToUpper)

        cii1.Length = 0
        cii1.Append(cii)

        diri1.Length = 0
        diri1.Append(diri)

        tili1.Length = 0
        tili1.Append(tili)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)

        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)

        Alumno1.Length = 0
        Alumno1.Append(Alumno)

        DetAlumno1.Length = 0
        DetAlumno1.Append(DetAlumno)

        GradoSecc1.Length = 0
        GradoSecc1.Append(GradoSecc)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        OGrupo1 = Ogrupo
        ' Clear empties the builder the same way Length = 0 does for the others.
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' Arrays are reference types, so these fields share the caller's arrays; changes the
        ' caller makes to them before the pages are drawn are seen by the handlers.
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet
        ' The IGTF amount and CUFE are kept for the page handlers; the PDF path below receives the
        ' IGTF amount directly.
        LocalTaxIGTF = NmontoIGTF
        Cuufe1 = CUFE

        ' MontosPagos1 gets one "category currency amount/ " entry for each slot whose amount is
        ' above zero; zero and negative amounts add nothing. Each slot maps to a fixed category
        ' code for DevCategoriaMedioPagoSTR, for example slot 4 to code 10 and slot 5 to code 6.
        ' With amounts 50 in slot 0, 0 in slot 1 and 20 in slot 2, the text is category 1, Mone,
        ' 50, then category 3, Mone, 20, each entry ending in "/ ". The currency shown is Mone,
        ' not the MoneD argument.
        MontosPagos1.Length = 0
        If iValorPagoMontos(0) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & iValorPagoMontos(0) & "/ ")
        End If
        Dim ioUT2 As String
        ' For the slots from 1 on, a detail longer than one character is wrapped in parentheses
        ' into a local; an empty or one-character detail gives a single space. A Nothing detail in
        ' a slot with a positive amount throws when Length is read.
        If iValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & iValorPagoMontos(1) & "/ ")
            ioUT2 = " "
            If iValorPagoDetalles(1).Length > 1 Then
                ioUT2 = " (" & iValorPagoDetalles(1) & ")"
            End If
        End If
        Dim ioUT3 As String
        If iValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & iValorPagoMontos(2) & "/ ")
            ioUT3 = " "
            If iValorPagoDetalles(2).Length > 1 Then
                ioUT3 = " (" & iValorPagoDetalles(2) & ")"
            End If
        End If
        Dim ioUT4 As String
        If iValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(3) & "/ ")
            ioUT4 = " "
            If iValorPagoDetalles(3).Length > 1 Then
                ioUT4 = " (" & iValorPagoDetalles(3) & ")"
            End If
        End If
        Dim ioUT5 As String
        If iValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(4) & "/ ")
            ioUT5 = " "
            If iValorPagoDetalles(4).Length > 1 Then
                ioUT5 = " (" & iValorPagoDetalles(4) & ")"
            End If
        End If
        Dim ioUT6 As String
        If iValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & iValorPagoMontos(5) & "/ ")
            ioUT6 = " "
            If iValorPagoDetalles(5).Length > 1 Then
                ioUT6 = " (" & iValorPagoDetalles(5) & ")"
            End If
        End If
        Dim ioUT7 As String
        If iValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & iValorPagoMontos(6) & "/ ")
            ioUT7 = " "
            If iValorPagoDetalles(6).Length > 1 Then
                ioUT7 = " (" & iValorPagoDetalles(6) & ")"
            End If
        End If
        Dim ioUT8 As String
        If iValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & iValorPagoMontos(7) & "/ ")
            ioUT8 = " "
            If iValorPagoDetalles(7).Length > 1 Then
                ioUT8 = " (" & iValorPagoDetalles(7) & ")"
            End If
        End If

        ' Slot 9 is labelled with category code 4, the same code used for slot 3.
        Dim ioUT10 As String
        If iValorPagoMontos(9) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(9) & "/ ")
            ioUT10 = " "
            If iValorPagoDetalles(9).Length > 1 Then
                ioUT10 = " (" & iValorPagoDetalles(9) & ")"
            End If
        End If

        Dim ioUT11 As String
        If iValorPagoMontos(10) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(10) & "/ ")
            ioUT11 = " "
            If iValorPagoDetalles(10).Length > 1 Then
                ioUT11 = " (" & iValorPagoDetalles(10) & ")"
            End If
        End If

        ' Totals go into shared fields for the handlers, with the company's own total and the
        ' third-party total kept in separate fields.
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        ' Only the first five bases and first three tax amounts are unpacked into fixed fields, so
        ' any further entries in these arrays never reach the handlers.
        b1 = BasesImpo(0)
        b2 = BasesImpo(1)
        b3 = BasesImpo(2)
        b4 = BasesImpo(3)
        be = BasesImpo(4)
        i1 = TaxAmount(0)
        i2 = TaxAmount(1)
        i3 = TaxAmount(2)

        ' Third-party client name and id, with their own bases and taxes unpacked the same way as
        ' above.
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
        ' The exchange rate is stored for the handlers alongside the currency name set earlier in
        ' MonedaSe.
        LocalVmoneda1 = MoneTCambio

        retIva = retencionIva
        retIslr = retencionislr

        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' maximoTotal is the last row index, so an empty item table gives -1. Objtt is declared as
        ' Object, so Rows is resolved at run time and an argument without a Rows member throws
        ' here.
        maximoTotal = Objtt.Rows.Count - 1

        ' One PrintDocument serves whichever model is chosen below; the handler attached to
        ' PrintPage decides the layout that gets drawn.
        Dim printDoc As New PrintDocument()
        printDoc.DefaultPageSettings.Landscape = False

        ' A model name that matches no Case prints nothing and leaves the function returning
        ' False.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Estandar"
                ' VeroImprimir False sends the document to the printer; True only shows a preview
                ' of the number passed in, and no new number is taken.
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        ' The handler is attached before Print, because Print raises PrintPage for
                        ' every page and nothing would be drawn without it.
                        AddHandler printDoc.PrintPage, AddressOf Flegal
                        ' nrft "0" means a new document, so AumentarNumbers("a") supplies the
                        ' number and ncopias1 the copy count. Any other value reprints Val(nrft)
                        ' with ncopiasRemote copies.
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        ' The loop runs from 0 to Localcopias inclusive, so a Localcopias of 2
                        ' prints three times and 0 prints once. A negative count prints nothing,
                        ' yet the function still returns True.
                        For i As Integer = 0 To Localcopias
                            ' The assigned printer is applied only when ValPrinter accepts it;
                            ' otherwise the document keeps the printer it already has.
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends pages without the progress dialog that
                            ' the default controller shows.
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        ' Reached only after every copy has been sent without an exception.
                        Return True
                    Catch ex As Exception
                        ' Only a number taken by AumentarNumbers, with no copy printed yet, is
                        ' handed back. A reprint number came from the caller and is left alone.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        ' The preview shows the number given in nrft as it stands, so an nrft of
                        ' "0" previews document 0.
                        NFacturaGeneral = Val(nrft)
                        ' Fresh default PageSettings replace the document's settings, so the
                        ' assigned printer is not applied to the preview.
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf Flegal
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        ' ShowDialog blocks until the preview window closes; the window draws its
                        ' pages by raising PrintPage, which reads the shared fields set above.
                        pp.ShowDialog()
                        ' Both the dialog and the document are disposed after the window closes. A
                        ' second call to FCTMake builds a new PrintDocument.
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            Case "Forma Libre Ticket"
                ' The two ticket models share FlegalTicket_VE and differ only in tipoTicket, 0
                ' here and 1 for Mini. It is set before both the print path and the preview path
                ' so that the handler sees it either way.
                tipoTicket = 0
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicket_VE
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        For i As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' As in the first model, only a new number that no copy has used yet is
                        ' handed back.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicket_VE
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            Case "Forma Libre Ticket Mini"
                ' tipoTicket 1 is the only difference from the plain ticket model above.
                tipoTicket = 1
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicket_VE
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        For i As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicket_VE
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            Case "Ticket Extendido SF 40 Car"
                ' The two SF models share FlegalTicketSF, with tipoTicket 0 for the 40-character
                ' model and 1 for the 30-character model.
                tipoTicket = 0
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicketSF
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        For i As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' The same hand-back rule applies: a new number with no copy printed yet.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicketSF
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            Case "Ticket Extendido SF 30 Car"
                ' Same flow as the 40-character model, with tipoTicket 1.
                tipoTicket = 1
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicketSF
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        For i As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf FlegalTicketSF
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            ' Same print and preview flow as the other models, with FlegalReducidaDoble drawing
            ' the pages.
            Case "Forma Libre Recucida Doble"
                If Not VeroImprimir Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler printDoc.PrintPage, AddressOf FlegalReducidaDoble
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            Localcopias = ncopias1
                        Else
                            NFacturaGeneral = Val(nrft)
                            Localcopias = ncopiasRemote
                        End If
                        For i As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            printDoc.DefaultPageSettings.Landscape = False
                            printDoc.PrintController = New StandardPrintController()
                            printDoc.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' A new number is handed back only when no copy was printed.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf FlegalReducidaDoble
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If
            ' The PDF model writes a single file and reads no copy count, so ncopias1 and
            ' ncopiasRemote play no part here.
            Case "Documento Virtual en PDF"
                If Not VeroImprimir Then
                    Try
                        ' New number or reprint, following the same nrft rule as the print models.
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                        Else
                            NFacturaGeneral = Val(nrft)
                        End If
                        'Enviar a pdf
                        Dim iPDF As New dPdf
                        ' The file path is RutaMain, then EmpFolder, then Clientes\FCT followed by
                        ' the number and .pdf, so document 125 becomes Clientes\FCT125.pdf and a
                        ' reprint of it targets the same file name. PDFDocFiscal gets the
                        ' arguments and shared fields directly instead of reading them through a
                        ' page handler.
                        If iPDF.PDFDocFiscal(RutaMain.ToString & EmpFolder & "Clientes\" & "FCT" & NFacturaGeneral & ".pdf",
                                    NFacturaGeneral, NControlft, 0, Obji, montoSub, montoApagar1, MontoApagaraTerceros, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString(), clinti1.ToString(), cii1.ToString(), diri1.ToString(), tili1.ToString(), FechaEmite1.ToString(), FechaVence1.ToString(), Alumno1.ToString, DetAlumno1.ToString, GradoSecc1.ToString, MontosPagados,
                                MontosPagadosDet, Mipago1,
                                mensajeNuevo1.ToString, PedNum1, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MonedaSe.ToString, MoneTCambio, retencionIva, retencionislr, "", "", NmontoIGTF) Then
                            ' The message shows the folder where the file was written, not the
                            ' full file name.
                            MsgBox("Documento PDF Satisfactorio en Ruta (" & RutaMain.ToString & EmpFolder & "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                            Return True
                        Else
                            ' When PDFDocFiscal returns False without throwing, the number taken
                            ' above is given back as in the Catch below.
                            If nrft = "0" Then
                                DisminuirNumbers("a")
                            End If
                            Return False
                        End If
                    Catch ex As Exception
                        ' There is no copy count on this path, so any exception hands back a new
                        ' number however far PDF creation got.
                        If nrft = "0" Then
                            DisminuirNumbers("a")
                        End If
                        MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        ' The PDF model previews on screen with Flegal, the same handler as "Forma
                        ' Libre Estandar", and no PDF file is written on this path.
                        NFacturaGeneral = Val(nrft)
                        Dim ps As New PageSettings()
                        Dim pp As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = ps
                        AddHandler printDoc.PrintPage, AddressOf Flegal
                        pp.Document = printDoc
                        pp.Document.DefaultPageSettings.Landscape = False
                        pp.ShowDialog()
                        pp.Dispose()
                        printDoc.Dispose()
                    Catch ex As Exception
                        ' Only the error message is shown; the function then ends returning False.
                        MessageBox.Show(ex.Message)

                    End Try
                End If

        End Select
    End Function
End Class

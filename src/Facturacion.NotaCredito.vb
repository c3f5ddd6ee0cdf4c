' Prepares a credit note and either prints it or writes it as a PDF. NCDMake copies its arguments
' into class-level fields and StringBuilders of the partial Facturacion class. It then builds a
' one-line payment summary and picks an output path from the layout name. Print layouts attach one
' of Flegal, FlegalTicket_VE, FlegalTicketSF or FlegalReducidaDoble as the PrintPage handler and
' print a number of copies. The PDF layout hands the same data to dPdf.PDFDocFiscal instead. The
' note number comes from AumentarNumbers("b") for a new note or from the caller for an existing
' one, and a new number is given back through DisminuirNumbers("b") when nothing is produced.
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Xml.Serialization
Imports DTPDFiscalCOM
Imports MySql.Data.MySqlClient
Imports VmaxCom
Imports VmaxComVe
Imports Colegios.Classlogic

Partial Public Class Facturacion

    ''' <summary>
    ''' Returns True once every copy is sent to the printer or the PDF is written. It returns False
    ''' on a print exception, a PDF failure or a layout name no case knows. nrft "0" means a new
    ''' note; any other text is read with Val as an existing note number to reuse. MontosPagados and
    ''' MontosPagadosDet need at least 11 entries, the base arrays at least 5 and the tax arrays at
    ''' least 3. Otherwise the indexing below throws to the caller before any number is taken.
    ''' </summary>
    Public Function NCDMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String,
                            ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double,
                            ByVal Tot_Desc As Double,
                            ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                            ByVal diri As String, ByVal tili As String, ByVal icorreo As String,
                            ByVal clintiTerceros As String, ByVal ciiTerceros As String, itipocon As String,
                            ByVal iTipoPer As String, ByVal iIdentifica As String, ByVal FechaEmite As String,
                            ByVal FechaVence As String, ByVal Alumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(), ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal uuid As String, ByVal NdocAfectado As String, ByVal Fechafecta As String, ByVal motivo As String, ByVal NroCtrlDev As String, ByVal NmontoIGTF As Double, ByVal CUFE As String, ByVal VeroImprimir As Boolean) As Boolean
        etipoDoc = 1
        ' Settings are looked up under "LE" plus the layout name. When CargarConfDoc returns
        ' False, the generic "LE" settings load instead, so even an unknown layout gets a
        ' configuration before the Select below rejects it.
        If CargarConfDoc("LE" & ModelodeImpresionDoc) = False Then
            CargarConfDefault("LE")
        End If
        ' Val gives 0 for empty or non-numeric option text, so a bad entry yields maxItems 0
        ' rather than an exception.
        maxItems = Val(Plt_Opciones(20))
        ' These counters and the starting position are class fields, so they are reset on every
        ' call; otherwise values left by the previous document would carry into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Obji is late-bound: it is later read through .Rows.Count and passed to PDFDocFiscal, so
        ' it must expose a Rows collection.
        Objtt = Obji
        '-----------------------------------------------------------------------------
        'Aqui tengo mis Variables Globales
        '-------------------------------------------------------------------
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        ' Every shared StringBuilder here follows one pattern. Length = 0 (or Clear) empties it,
        ' then Append stores the new argument, so text from an earlier call is never joined onto
        ' the new value.
        clinti1.Length = 0
        ' The prefix is added only when Ltrue is False and LdemoX is not 2. It goes before the
        ' upper-cased client name, so "abc" becomes "DEMO ABC".
        Dim Esdemo As String = ""
        '-------------------------------------------------------------------
        If (Ltrue = False) And (LdemoX <> 2) Then
            Esdemo = "DEMO "
        End If
        clinti1.Append(Esdemo & clinti.ToUpper)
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
        ' OtroLoco1 holds the number of the affected document, and its text is also what the PDF
        ' branch passes to PDFDocFiscal.
        OtroLoco1.Append(NdocAfectado)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)
        ' Array assignment copies the reference, so these fields and the caller's arrays are the
        ' same objects.
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet
        LocalTaxIGTF = NmontoIGTF
        Cuufe1 = CUFE
        MontosPagos1.Length = 0
        ' The summary is built in slot order. Each slot with an amount above zero appends the
        ' DevCategoriaMedioPagoSTR label, the Mone text, the amount and "/ ". Slots map to
        ' categories 0 to 1, 1 to 2, 2 to 3, 3 to 4, 4 to 10, 5 to 6, 6 to 5, 7 to 7, 9 to 4 and
        ' 10 to 10; slot 8 is never read. With slot 0 = 50 and slot 6 = 20, the text is the
        ' category 1 label, Mone, "50/ ", then the category 5 label, Mone, "20/ ". All zero leaves
        ' MontosPagos1 empty.
        If iValorPagoMontos(0) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & iValorPagoMontos(0) & "/ ")
        End If
        If iValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & iValorPagoMontos(1) & "/ ")
            Dim Si_Detalles As String = " "
            ' For a slot with a positive amount its MontosPagadosDet entry is read through
            ' .Length, so that entry must not be Nothing. Zero-amount slots and slot 0 never touch
            ' their detail entry.
            If iValorPagoDetalles(1).Length > 1 Then Si_Detalles = " (" & iValorPagoDetalles(1) & ")"
        End If
        If iValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & iValorPagoMontos(2) & "/ ")
            Dim Si_Detalles1 As String = " "
            If iValorPagoDetalles(2).Length > 1 Then Si_Detalles1 = " (" & iValorPagoDetalles(2) & ")"
        End If
        If iValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(3) & "/ ")
            Dim Si_Detalles2 As String = " "
            If iValorPagoDetalles(3).Length > 1 Then Si_Detalles2 = " (" & iValorPagoDetalles(3) & ")"
        End If
        If iValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(4) & "/ ")
            Dim Si_Detalles3 As String = " "
            If iValorPagoDetalles(4).Length > 1 Then Si_Detalles3 = " (" & iValorPagoDetalles(4) & ")"
        End If
        If iValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & iValorPagoMontos(5) & "/ ")
            Dim Si_Detalles4 As String = " "
            If iValorPagoDetalles(5).Length > 1 Then Si_Detalles4 = " (" & iValorPagoDetalles(5) & ")"
        End If
        If iValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & iValorPagoMontos(6) & "/ ")
            Dim Si_Detalles5 As String = " "
            If iValorPagoDetalles(6).Length > 1 Then Si_Detalles5 = " (" & iValorPagoDetalles(6) & ")"
        End If
        If iValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & iValorPagoMontos(7) & "/ ")
            Dim Si_Detalles6 As String = " "
            If iValorPagoDetalles(7).Length > 1 Then Si_Detalles6 = " (" & iValorPagoDetalles(7) & ")"
        End If
        If iValorPagoMontos(9) > 0 Then
            ' Slot 9 uses category 4, the same label as slot 3, so the summary can hold that label
            ' twice.
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(9) & "/ ")
            Dim Si_Detalles7 As String = " "
            If iValorPagoDetalles(9).Length > 1 Then Si_Detalles7 = " (" & iValorPagoDetalles(9) & ")"
        End If
        If iValorPagoMontos(10) > 0 Then
            ' Slot 10 uses category 10, the same label as slot 4.
            MontosPagos1.Append(ListadosProd.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(10) & "/ ")
            Dim Si_Detalles8 As String = " "
            If iValorPagoDetalles(10).Length > 1 Then Si_Detalles8 = " (" & iValorPagoDetalles(10) & ")"
        End If
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        ' Only the first five bases and first three tax amounts reach these fields. The PDF branch
        ' still receives the complete arrays.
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
        PedNum1 = PedNum 'pedNumer
        ' Highest row index of the item table; an empty table gives -1.
        maximoTotal = Objtt.Rows.Count - 1
        ' A fresh PrintDocument per call means the AddHandler in each case attaches exactly one
        ' PrintPage handler, with none left over from earlier calls.
        Dim pd1 As New PrintDocument
        Dim copiasImpresas As Integer = 0
        ' A layout name that matches no case skips all output and takes no note number, ending at
        ' the final Return False.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Estandar"
                Try
                    AddHandler pd1.PrintPage, AddressOf Flegal
                    ' The counter is advanced only for a new note (nrft = "0"). The Catch below
                    ' rolls it back under the same condition while no copy is printed yet, so a
                    ' reused number never changes the counter.
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    ' The loop runs Localcopias + 1 times: 0 prints one copy, 2 prints three. A
                    ' negative count prints nothing, yet True is still returned and a new number
                    ' stays taken.
                    For z As Integer = 0 To Localcopias
                        ' When ValPrinter rejects the assigned name, PrinterName is left as it was
                        ' and the job goes to the printer pd1 already targets.
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' StandardPrintController prints without the progress dialog that the
                        ' default Windows Forms controller shows.
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    ' Once one copy has gone to the printer, the number is kept even if a later
                    ' copy fails, because a printed note already carries it.
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    ' ex.ToString puts the full exception text, stack trace included, into the
                    ' message box.
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Forma Libre Ticket"
                ' Both ticket layouts share FlegalTicket_VE. tipoTicket, 2 here and 3 for the mini
                ' ticket, is the only difference, so it is set before the handler is attached and
                ' printing starts.
                tipoTicket = 2
                Try
                    AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    For z As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Forma Libre Ticket Mini"
                tipoTicket = 3
                Try
                    AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    For z As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            ' The SF layouts pair with FlegalTicketSF and reuse the tipoTicket values 2 and 3 of
            ' the VE tickets.
            Case "Ticket Extendido SF 40 Car"
                tipoTicket = 2
                Try
                    AddHandler pd1.PrintPage, AddressOf FlegalTicketSF
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    For z As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Ticket Extendido SF 30 Car"
                tipoTicket = 3
                Try
                    AddHandler pd1.PrintPage, AddressOf FlegalTicketSF
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    For z As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Forma Libre Recucida Doble"
                Try
                    AddHandler pd1.PrintPage, AddressOf FlegalReducidaDoble
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                        Localcopias = ncopias1
                    Else
                        NCreditoGeneral = Val(nrft)
                        Localcopias = ncopiasRemote
                    End If
                    For z As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' Only this layout forces portrait, and it sets it again before every
                        ' copy.
                        pd1.DefaultPageSettings.Landscape = False
                        pd1.PrintController = New StandardPrintController
                        pd1.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasImpresas = 0 Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Documento Virtual en PDF"
                Try
                    ' The PDF path writes one file with no copies loop, so neither ncopias1 nor
                    ' ncopiasRemote is read here.
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b")
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If
                    Dim pdfVer As New dPdf
                    ' The path is RutaMain, EmpFolder, "Clientes\NCD", the note number and ".pdf",
                    ' so note 125 gives NCD125.pdf in that folder. True from PDFDocFiscal is the
                    ' only way this branch returns True.
                    If pdfVer.PDFDocFiscal(RutaMain.ToString & EmpFolder & "Clientes\NCD" & NCreditoGeneral & ".pdf", NCreditoGeneral, NControlft, 1, Obji, montoSub, _
                                     montoApagar1, MontoApagaraTerceros, prdes1,
                                       Tot_Desc, prRec1,
                                        Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString,
                                        FechaEmite1.ToString, FechaVence1.ToString, Alumno1.ToString, DetAlumno1.ToString, GradoSecc1.ToString, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo1.ToString, PedNum1, BasesImpo, _
                                        TaxAmount, BasesImpoThrids, TaxAmountThirds, MonedaSe.ToString, MoneTCambio,
                                        retencionIva, retencionislr, OtroLoco1.ToString, Fechafecta,
                                        NmontoIGTF) = True Then
                        MsgBox("Documento PDF Satisfactorio en Ruta (" & RutaMain.ToString & EmpFolder & "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                        Return True
                    Else
                        ' No copy count exists on this path, so a new number is given back
                        ' whenever PDFDocFiscal returns False.
                        If nrft = "0" Then
                            DisminuirNumbers("b")
                        End If
                        Return False
                    End If
                Catch ex As Exception
                    ' The Else branch above gives the number back the same way when PDFDocFiscal
                    ' returns False.
                    If nrft = "0" Then
                        DisminuirNumbers("b")
                    End If
                    MsgBox("No se puede imprimir,Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
        End Select
        ' Reached only when no case matched, since every case returns from inside its own Try or
        ' Catch.
        Return False
    End Function

End Class

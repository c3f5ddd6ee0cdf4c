''' <summary>
''' The fiscal printer dispatcher. Every member takes the printer model name first (the invoice
''' printer chosen in setup, "Impresora Fiscal ...") and runs the method of the driver for that
''' model: FiscalPrinters_TorroBex for "Impresora Fiscal TorroBex" (serial frames), and
''' FiscalPrinters_TheFactory (TfhkaNet library) for every other model, each with its own invoice,
''' credit note and debit note routines. The drivers fill the globals the callers read
''' (SerialMaquinaN, PFNerror, Pfdate, NFacturaGeneral, ...).
''' </summary>
Public Class Fiscales

    ' One driver of each kind for the whole program: TheFactory keeps the printer flags it reads
    ' when the port is opened (Set_IniciaPF) for the documents printed later.
    Private Shared ReadOnly Factory As New FiscalPrinters_TheFactory
    ''' <summary>
    ''' As a Shared field, this TorroBex driver is reached by every Fiscales object. So all of them
    ''' send frames through the one PuertoFiscalPrinter it holds, and OpenPort returns "OK" without
    ''' reopening when that port is already open.
    ''' </summary>
    Private Shared ReadOnly Torro As New FiscalPrinters_TorroBex

    ''' <summary>
    ''' The name is matched whole, by = in EsTorroBex and as a Case label in Emitir. A name that
    ''' differs in any character, such as an extra space, is sent to TheFactory by EsTorroBex, and
    ''' Emitir rejects it unless it matches one of its own labels.
    ''' </summary>
    Private Const ModeloTorroBex As String = "Impresora Fiscal TorroBex"
    ' Width of the non-fiscal lines of the copies (the drivers switch to wide slips above 77).
    Private Const AnchoCopia As Short = 40

    ''' <summary>
    ''' Only an exact match selects TorroBex. The other members fall back to TheFactory for any
    ''' other text, including an empty or unknown model name. Only Emitir checks the name against a
    ''' fixed list and refuses names it does not know.
    ''' </summary>
    Private Shared Function EsTorroBex(ByVal modelo As String) As Boolean
        Return modelo = ModeloTorroBex
    End Function

    ''' <summary>
    ''' No result is returned, so the caller cannot branch on whether the port opened. Per the class
    ''' notes, TheFactory must pass through here before documents are printed, so that it holds the
    ''' printer flags they rely on.
    ''' </summary>
    Public Sub Set_IniciaPF(ByVal modelo As String)
        If EsTorroBex(modelo) Then
            Torro.RIGIniciarPuertosInForze()
        Else
            Factory.BIO_IniciarPuertosInForze()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same dispatch rule as opening. As a Sub, it gives the caller no result either.
    ''' </summary>
    Public Sub Set_CerrarPuertos(ByVal modelo As String)
        If EsTorroBex(modelo) Then
            Torro.RIGCierraPuerto()
        Else
            Factory.BIO_Closeport()
        End If
    End Sub

    ''' <summary>
    ''' Reads date, serial, RIF and the next document number (hp22: 0 invoice, 1 credit note, 2
    ''' debit note). PFNerror is set when the printer does not answer.
    ''' </summary>
    Public Function Get_FuncionesPF(ByVal modelo As String, ByVal hp22 As Short) As Boolean
        ' PFNerror is a global that this branch only ever sets to True, and the result below reads
        ' whatever last wrote it. If an earlier call left it True and nothing clears it, a later
        ' TorroBex success still returns False. hp22 picks which next number is read.
        If EsTorroBex(modelo) Then
            If Not Torro.RIGFunciones(hp22) Then PFNerror = True
        Else
            ' Any value BIO_func returns is ignored, so its outcome reaches this method only
            ' through PFNerror.
            Factory.BIO_func(hp22)
        End If
        Return Not PFNerror
    End Function

    ''' <summary>
    ''' Both drivers return their own Boolean directly, and no global error flag is read, unlike
    ''' Get_FuncionesPF.
    ''' </summary>
    Public Function Get_fechayhoraPF(ByVal modelo As String) As Boolean
        If EsTorroBex(modelo) Then Return Torro.EPfechaPrinter()
        Return Factory.BIO_fechaPrinter()
    End Function

    ''' <summary>
    ''' Invoices are tipo 0 in Emitir, and the affected-document number, date and serial go as empty
    ''' strings. Ogrupo is forwarded only from this entry, while both note entries send False.
    ''' </summary>
    Public Function Set_FacturarPF(ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal Ogrupo As Boolean, ByVal NmontoIGTF As Double) As Boolean
        Return Emitir(modelo, 0, det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, "", "", "", Ogrupo, NmontoIGTF)
    End Function

    ''' <summary>
    ''' The affected invoice (NdocAfecta, NfechaAfecta) goes to the printer with the serial of this
    ''' printer, read by Get_FuncionesPF just before.
    ''' </summary>
    Public Function Set_NotaCreditoPF(ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal CuponDesc As String, ByVal NmontoIGTF As Double) As Boolean
        ' SerialMaquinaN is converted with ToString at the moment of the call, so whatever value
        ' the global holds then is what is sent as the serial of the affected invoice.
        Return Emitir(modelo, 1, det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, NdocAfecta, NfechaAfecta, SerialMaquinaN.ToString, False, NmontoIGTF)
    End Function

    Public Function Set_NotaDebitoPF(ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal CuponDesc As String, ByVal NmontoIGTF As Double) As Boolean
        ' Debit notes are tipo 2. TorroBex and the models that list only tipo 0 and 1 in Emitir
        ' have no branch for it, so for them this ends in the debit-note message and returns
        ' False. The Bixolon SRP-812, HKA 80, Aclas, Pantum and Dascom DT230 cases reach their
        ' debit routine.
        Return Emitir(modelo, 2, det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, NdocAfecta, NfechaAfecta, SerialMaquinaN.ToString, False, NmontoIGTF)
    End Function

    ''' <summary>
    ''' Runs the invoice (tipo 0), credit note (1) or debit note (2) routine of the model. Student,
    ''' detail and grade go to the vendedor, Transporte and CajasBul lines of the drivers.
    ''' </summary>
    Private Function Emitir(ByVal modelo As String, ByVal tipo As Short, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal ven As String, ByVal tra As String, ByVal caj As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal men As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serial As String, ByVal Ogrupo As Boolean, ByVal IGTF As Double) As Boolean
        ' The drivers read .Length of these texts.
        ven = If(ven, "") : tra = If(tra, "") : caj = If(caj, "") : men = If(men, "")
        ' F is only a short alias for the shared TheFactory driver. Both names point at the same
        ' instance, so state set through either one is shared.
        Dim F = Factory
        ' Each Case returns only for the tipo values it handles, and any other tipo drops out of
        ' the Select to the message below. For example, TorroBex with tipo 2 matches neither If,
        ' leaves its Case, and gets the debit-note message and False.
        Select Case modelo
            Case ModeloTorroBex
                ' The TorroBex invoice routine receives Ogrupo in the position where its
                ' credit-note routine receives the serial.
                If tipo = 0 Then Return Torro.RIGLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo, IGTF)
                If tipo = 1 Then Return Torro.RIGLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
            Case "Impresora Fiscal BIXOLON SRP-812", "Impresora Fiscal HKA 80"
                If tipo = 0 Then Return F.BIO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo, IGTF)
                If tipo = 1 Then Return F.BIO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
                ' This Return has no tipo test, so any tipo other than 0 and 1 runs the debit-note
                ' routine. The same holds for the Aclas PP9, Pantum and Dascom DT230 cases below.
                Return F.BIO_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
            Case "Impresora Fiscal Aclas PP9"
                If tipo = 0 Then Return F.ACLPP9_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo, IGTF)
                If tipo = 1 Then Return F.ACLPP9_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
                Return F.ACLPP9_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
            Case "Impresora Fiscal Pantum"
                If tipo = 0 Then Return F.Pantum_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo, IGTF)
                If tipo = 1 Then Return F.Pantum_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
                Return F.Pantum_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
            Case "Impresora Fiscal Dascom DT230"
                ' The invoice routine of this model receives an empty string where the other
                ' invoice routines take Ogrupo, so the caller's grouping flag does not reach it.
                If tipo = 0 Then Return F.Tas1140_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, "", IGTF)
                If tipo = 1 Then Return F.Tas1140_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
                Return F.Tas1140_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial, IGTF)
            Case "Impresora Fiscal STAR HSP7000"
                ' From here down to the Custom Kube case, the routines take no IGTF argument, so
                ' NmontoIGTF is not sent for these models. They also have only invoice and
                ' credit-note branches.
                If tipo = 0 Then Return F.Star7000_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.Star7000_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1125_OLD"
                If tipo = 0 Then Return F.Tas_Legal1125(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.Tas_LegNotaCr1125(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal BIXOLON SRP-350"
                If tipo = 0 Then Return F.BIO_350_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.BIO_350_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal BIXOLON SRP-280"
                If tipo = 0 Then Return F.BIO_280_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.BIO_280_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal HKA 112"
                If tipo = 0 Then Return F.HKA112_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.HKA112_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal OKI"
                If tipo = 0 Then Return F.Oki_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.Oki_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            Case "Impresora Fiscal Custom Kube"
                If tipo = 0 Then Return F.Cust_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, Ogrupo)
                If tipo = 1 Then Return F.Cust_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, nota1, nota2, serial)
            ' An unlisted model is rejected here with its name in the message, before any driver
            ' is called. This is the only member where an unknown name does not fall back to
            ' TheFactory.
            Case Else
                MsgBox("¡El modelo de impresora fiscal " & modelo & " no está soportado!", MsgBoxStyle.Critical, "Impresora Fiscal")
                Return False
        End Select
        ' The model has no routine for this kind of document.
        MsgBox("¡La impresora fiscal " & modelo & " no emite " & If(tipo = 1, "notas de crédito", "notas de débito") & "!", MsgBoxStyle.Exclamation, "Impresora Fiscal")
        ' Every Case above returns for tipo 0 and for tipo 1, so only other tipo values get here.
        ' For those, the message above always names debit notes.
        Return False
    End Function

    ''' <summary>
    ''' Reprints an invoice as copy kind 0, with the affected-document fields and the serial sent as
    ''' empty strings.
    ''' </summary>
    Public Function Set_Reimprimefactura(ByVal nrft As String, ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal b0 As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b4 As Double, ByVal t0 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal NmontoIGTF As Double) As Boolean
        Return Copia(0, nrft, modelo, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, b0, b1, b2, b4, t0, t1, t2, "", "", "", NmontoIGTF)
    End Function

    ''' <summary>
    ''' Set_NotaCreditoPF prints the global SerialMaquinaN, but this copy takes the serial from
    ''' ElSerialprt, so the caller decides which serial appears on the reprint.
    ''' </summary>
    Public Function Set_ReimprimeNotaCREDITO(ByVal nrft As String, ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal b0 As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b4 As Double, ByVal t0 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal ElSerialprt As String, ByVal NmontoIGTF As Double) As Boolean
        Return Copia(1, nrft, modelo, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, b0, b1, b2, b4, t0, t1, t2, NdocAfecta, NfechaAfecta, ElSerialprt, NmontoIGTF)
    End Function

    ''' <summary>
    ''' Copy kind 2 is passed on to the drivers' copy routine. Copia itself does not branch on it,
    ''' so debit-note copies also go to TorroBex, unlike debit notes in Emitir.
    ''' </summary>
    Public Function Set_ReimprimeNotaDebito(ByVal nrft As String, ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal nAlumno As String, ByVal DetAlumno As String, ByVal GradoSecc As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal mensaje As String, ByVal PedNum As Integer, ByVal b0 As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b4 As Double, ByVal t0 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal ElSerialprt As String, ByVal NmontoIGTF As Double) As Boolean
        Return Copia(2, nrft, modelo, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, nAlumno, DetAlumno, GradoSecc, MontosPagados, MontosPagadosDet, TotalPagado, mensaje, PedNum, b0, b1, b2, b4, t0, t1, t2, NdocAfecta, NfechaAfecta, ElSerialprt, NmontoIGTF)
    End Function

    ''' <summary>
    ''' Prints a non-fiscal copy of document nrft. The copy routines take bases 1 to 3 and the
    ''' exempt base (b0, b1, b2 and b4 of the caller) and the three tax amounts.
    ''' </summary>
    Private Function Copia(ByVal itipo As Short, ByVal nrft As String, ByVal modelo As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal ven As String, ByVal tra As String, ByVal caj As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal TotalPagado As Double, ByVal men As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal serial As String, ByVal IGTF As Double) As Boolean
        ' Nothing is replaced by empty text here as in Emitir, because the copy routines receive
        ' these same four texts.
        ven = If(ven, "") : tra = If(tra, "") : caj = If(caj, "") : men = If(men, "")
        If EsTorroBex(modelo) Then
            ' nrft is turned into a number with Val and then CInt, so "00123" gives 123, "A12"
            ' gives 0, and "12.5" gives 12 because CInt rounds halves to the even neighbour. A
            ' value beyond the Integer range throws, and there is no handler here.
            Return Torro.RIGCopiaFull(CInt(Val(nrft)), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, b1, b2, b3, be, i1, i2, i3, AnchoCopia, itipo, nota1, nota2, serial, IGTF)
        End If
        ' The TheFactory copy routine takes no IGTF argument, so IGTF reaches only the TorroBex
        ' copy routine.
        Return Factory.BIO_CopiaFull(CInt(Val(nrft)), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, ven, tra, caj, MontosPagados, MontosPagadosDet, TotalPagado, men, PedNum, b1, b2, b3, be, i1, i2, i3, AnchoCopia, itipo, nota1, nota2, serial)
    End Function

    ''' <summary>
    ''' For TorroBex, the port is opened first and the result is True only when the first "|" field
    ''' of the report reply is "OK". Exceptions raised while the report runs come back as False.
    ''' </summary>
    Public Function Set_CierreZ(ByVal modelo As String) As Boolean
        If EsTorroBex(modelo) Then Return Torro.RIGCierreZ()
        Return Factory.BIO_CierreZ()
    End Function

    ''' <summary>
    ''' Takes the same path as the Z closing, but through ReporteX, whose frame differs from the Z
    ''' report in one field.
    ''' </summary>
    Public Function Set_CierreX(ByVal modelo As String) As Boolean
        If EsTorroBex(modelo) Then Return Torro.RIGCierreX()
        Return Factory.BIO_CierreX()
    End Function

    ''' <summary>
    ''' Fiscal memory report between two Z numbers or two dates (dd/MM/yyyy). tipo is the report
    ''' key the TorroBex frames carry; TheFactory prints through its library call.
    ''' </summary>
    Public Function Set_ReporteMemoriaFiscal(ByVal modelo As String, ByVal desde As String, ByVal hasta As String, ByVal porFecha As Boolean, ByVal tipo As String) As Boolean
        ' TorroBex reformats the inputs itself. By date, "05/01/2024" loses its slashes and is
        ' sent as "240105"; by number, "7" is sent as "0007". The TheFactory calls get an empty
        ' string in the third place.
        If EsTorroBex(modelo) Then
            If porFecha Then Return Torro.RIGReport_FechaZeta(desde, hasta, tipo)
            Return Torro.RIGReport_NuZeta(desde, hasta, tipo)
        End If
        If porFecha Then Return Factory.BIO_Report_FechasMF(desde, hasta, "")
        Return Factory.BIO_Report_NuZetaMF(desde, hasta, "")
    End Function

    ''' <summary>Audit memory report between two numbers or two dates (dd/MM/yyyy) of kind tipo.</summary>
    Public Function Set_ReporteAuditoria(ByVal modelo As String, ByVal desde As String, ByVal hasta As String, ByVal porFecha As Boolean, ByVal tipo As String) As Boolean
        ' Unlike the fiscal memory report, both drivers receive tipo here. The TorroBex date
        ' branch reorders dates the same way as that report and turns an exception into a message
        ' box and False.
        If EsTorroBex(modelo) Then
            If porFecha Then Return Torro.RIGReport_AuditoriaPFecha(desde, hasta, tipo)
            Return Torro.RIGReport_AuditoriaPNumero(desde, hasta, tipo)
        End If
        If porFecha Then Return Factory.BIO_RepMemAuditoriaFecha(desde, hasta, tipo)
        Return Factory.BIO_RepMemAuditoriaNro(desde, hasta, tipo)
    End Function

    ''' <summary>
    ''' Prints the card-terminal voucher kept in the file rutaArchivo. TorroBex has no voucher
    ''' routine (its receipt takes payment fields, not a file), so it returns False there.
    ''' </summary>
    Public Function Set_RecibosPOS(ByVal modelo As String, ByVal rutaArchivo As String) As Boolean
        ' TorroBex returns False without touching the port. TheFactory receives the 40-character
        ' copy width along with the file path.
        If EsTorroBex(modelo) Then Return False
        Return Factory.BIO_ReciboPOS(rutaArchivo, AnchoCopia)
    End Function

    ''' <summary>Programs the invoice message lines; TorroBex has no message lines.</summary>
    Public Function SET_AsignarMensaje(ByVal modelo As String, ByVal texto As String) As Boolean
        ' A False result from TorroBex only means the model is not served here, so callers cannot
        ' tell it apart from a printer failure by the result alone.
        If EsTorroBex(modelo) Then Return False
        Return Factory.BIO_AsignarMensaje(texto)
    End Function

    ''' <summary>Programs the printer after setup is saved: the payment-method names (TheFactory) or the configuration read (TorroBex).</summary>
    Public Function Set_Configurar(ByVal modelo As String) As Boolean
        ' Each driver's own result is returned directly, with no global flag involved.
        If EsTorroBex(modelo) Then Return Torro.RIGProgramaPrint()
        Return Factory.BIO_AsignarMediosDePago()
    End Function

    ''' <summary>
    ''' The largest amount the model's accumulators hold: 10 whole digits (the amount field of both
    ''' drivers) with nDecimales decimals, the same for every kind of document (nTipoDoc).
    ''' </summary>
    Public Function GET_Restricci_Money(ByVal modelo As String, ByVal nTipoDoc As Integer, ByVal nDecimales As Integer) As Double
        ' With 2 decimals this is 10000000000 - 0.01 = 9999999999.99, and with 0 decimals it is
        ' 9999999999. A negative nDecimales raises the power instead, so -1 gives 10000000000 - 10
        ' = 9999999990.
        Return 10000000000.0R - 10 ^ (-nDecimales)
    End Function

    ''' <summary>Pole display lines through the printer (TheFactory printers only).</summary>
    Public Function Set_Visor(ByVal modelo As String, ByVal linea1 As String, ByVal linea2 As String) As Boolean
        ' Follows the same rule as the other TheFactory-only members: TorroBex returns False
        ' before any line is sent.
        If EsTorroBex(modelo) Then Return False
        Return Factory.BIO_Visor(linea1, linea2)
    End Function

    ''' <summary>Opens the drawer wired to the printer; n = 0 opens nothing (as BIO_GavetaOpenIt).</summary>
    Public Function Set_AbrirGaveta(ByVal modelo As String, ByVal n As Integer) As Boolean
        ' For TorroBex, n only gates the call. Any nonzero value, such as 1, 2 or -1, opens the
        ' one RJ11 drawer through AbrirGaveta, whose reply is checked at field 2. TheFactory
        ' receives n unchanged, including 0.
        If EsTorroBex(modelo) Then
            If n = 0 Then Return False
            Return Torro.RIGGavetaRJ11()
        End If
        Return Factory.BIO_GavetaOpenIt(n)
    End Function

End Class

' Drives a fiscal printer through helper calls that answer with strings whose first "|"-separated
' field is "OK" on success. The port is opened by serial name or by IP, and Yesisopne caches the
' open state so that repeated opens skip the device. Closing is skipped while KeepPortFPOpen is
' set. A status query loads the printer date, time and next document numbers into shared buffers,
' and EPfechaPrinter later checks that date against the program's date. Non-fiscal documents
' follow one order: RIGAbrirDNF re-initialises the port and opens the document, RIGTextoNF prints
' each line, and RIGCerrarDNF closes it.
Partial Public Class FiscalPrinters_TorroBex

    Private Const STX As String = "002"
    Private Const ETX As String = "003"
    Private Const SEC As String = "032"
    Private Const SEP As String = "028"

    Private SerialesAdd As New System.Text.StringBuilder

    Private Yesisopne As Boolean = False

    ''' <summary>
    ''' Returns True at once when Yesisopne is already set, without touching the device. An "NP"
    ''' reply gets exactly one more OpenPort attempt; "ER", "TO" and any other reply end in False.
    ''' </summary>
    Public Function RIGOpenPort() As Boolean
        ' A port name of "IP" sends the whole open through the network path instead of OpenPort.
        If PFpuerto.ToString() = "IP" Then
            RIGOpenPort = RIGOpenPortWifi()
            Exit Function
        End If


        Try
            If Yesisopne = True Then
                RIGOpenPort = True
                Exit Function
            End If
            Dim xx As String = OpenPort(PFpuerto.ToString())
            If xx = "OK" Then
                Yesisopne = True
                RIGOpenPort = True
                Exit Function
            Else
                Yesisopne = False
            End If
            Select Case xx
                Case "ER"
                Case "NP" 'No se abre puerto, se cerrara y volvera a intentarlo
                    xx = OpenPort(PFpuerto.ToString())
                    If xx = "OK" Then
                        Yesisopne = True
                        RIGOpenPort = True
                        Exit Function
                    End If
                Case "TO"
            End Select
            ' Yesisopne was already cleared when the first attempt failed, so only the result is
            ' set here.
            RIGOpenPort = False
        Catch exc As Exception
            Yesisopne = False
            RIGOpenPort = False
        End Try
    End Function

    ''' <summary>
    ''' Mirrors RIGOpenPort: the address comes from NdataPrintIPFollow, the port is the fixed text
    ''' "5000", and an "NP" reply is retried once.
    ''' </summary>
    Public Function RIGOpenPortWifi() As Boolean
        Dim XIP As String = NdataPrintIPFollow.ToString()

        Try
            If Yesisopne = True Then
                RIGOpenPortWifi = True
                Exit Function
            End If
            Dim xx As String = OpenPortWifi(XIP, "5000")
            If xx = "OK" Then
                Yesisopne = True
                RIGOpenPortWifi = True
                Exit Function
            End If
            Select Case xx
                Case "ER"
                Case "NP" 'No se abre puerto, se cerrara y volvera a intentarlo
                    xx = OpenPortWifi(XIP, "5000")
                    If xx = "OK" Then
                        Yesisopne = True
                        RIGOpenPortWifi = True
                        Exit Function
                    End If
                Case "TO"
            End Select
            Yesisopne = False
            RIGOpenPortWifi = False
        Catch exc As Exception
            Yesisopne = False
            RIGOpenPortWifi = False
        End Try
    End Function


    ''' <summary>
    ''' While KeepPortFPOpen is True this returns True, does not close the port and leaves Yesisopne
    ''' set, so the next RIGOpenPort returns at once.
    ''' </summary>
    Friend Function RIGCierraPuerto() As Boolean
        Try
            If KeepPortFPOpen = True Then
                RIGCierraPuerto = True
                Exit Function
            End If
            Dim xx As String = ClosePort()
            ' Cleared whatever ClosePort answers, so the next RIGOpenPort always calls the device
            ' again.
            Yesisopne = False
            If xx = "OK" Then
                RIGCierraPuerto = True
                Exit Function
            End If
            Select Case xx
                Case "ER"
                Case "NP"
                Case "TO"
            End Select
            RIGCierraPuerto = False
        Catch ex As Exception
            RIGCierraPuerto = False
        End Try
    End Function

    ''' <summary>
    ''' Close then open; when KeepPortFPOpen is set the close is skipped and the open is a no-op if
    ''' Yesisopne is already True.
    ''' </summary>
    Friend Sub RIGiniciaPuerto()
        RIGCierraPuerto()
        RIGOpenPort()
    End Sub
    ''' <summary>
    ''' Clears KeepPortFPOpen around the re-initialisation so the close really happens, then puts
    ''' the caller's setting back.
    ''' </summary>
    Friend Sub RIGIniciarPuertosInForze()
        Dim KPFo As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        RIGiniciaPuerto()
        KeepPortFPOpen = KPFo
    End Sub

    ''' <summary>
    ''' Returns True only when the printer date in Pfdate, filled by RIGFunciones as ddMMyy, equals
    ''' the program date in the same format; every other path returns the default False after a
    ''' message.
    ''' </summary>
    Friend Function EPfechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Hoyes is the program date as ddMMyy, for example "15/03/2024" gives "150324", which is
        ' the same layout RIGFunciones stores in Pfdate.
        Hoyes.Append(Format(CDate(eformatTime(Main.LblFecaja.Text)), "dd") & Format(CDate(eformatTime(Main.LblFecaja.Text)), "MM") & Format(CDate(eformatTime(Main.LblFecaja.Text)), "yy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))

        ' Rebuilds Pfdate for display: "150324" becomes "15/03/2024". An empty Pfdate gives
        ' "//20", which is what the next test treats as no communication.
        Dim XX_ As String = Left(Pfdate.ToString(), 2) & "/" & Mid(Pfdate.ToString(), 3, 2) & "/" & "20" & Mid(Pfdate.ToString(), 5, 2)
        If Pfdate.ToString() <> Hoyes.ToString Then
            If Left(XX_, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" &
                       vbNewLine & "¡Verifique que este encendida y correctamente conectada!",
                       MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
                       "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" &
                    vbNewLine & "Impresora fiscal: " & XX_ & vbNewLine & "Fecha de Programa: " & Main.LblFecaja.Text & vbNewLine &
                    "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
                    "Error de Fecha")
            End If
        Else
            EPfechaPrinter = True
        End If
    End Function

    ''' <summary>
    ''' Re-initialises the port, then reads status "N". Field 4 is the printer date, 5 the time, 8
    ''' the last invoice number and 10 the value behind lAZz; counters are stored as the read value
    ''' plus one. hp22 picks the document type: 0 for invoice, 1 for credit note, any other value
    ''' for debit note.
    ''' </summary>
    Friend Function RIGFunciones(hp22 As Short) As Boolean
        RIGiniciaPuerto()

        Dim CsF As Short = 0
        Try
            Dim err As String = GetTheStatus("N")
            ' A reply with fewer than eleven fields makes the index reads below throw; the catch
            ' shows the message and returns False.
            Dim trbr() As String = Split(err, "|")
            If trbr(0) = "OK" Then
                Pfdate.Length = 0
                ' Reorders the six-character date field, so "240315" becomes "150324" (ddMMyy) for
                ' EPfechaPrinter.
                Pfdate.Append(Right(trbr(4), 2) & Mid(trbr(4), 3, 2) & Left(trbr(4), 2))
                pftime.Length = 0
                pftime.Append(trbr(5))
                lAZz = Val(trbr(10)) + 1
                If hp22 = 0 Then 'si es facturar
                    NFacturaGeneral = Val(trbr(8)) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    'si es nota de Credito
                    Dim rtn_ As String = GetTheStatus("T")
                    Dim tUnres() As String = Split(rtn_, "|")
                    If tUnres(0) = "OK" Then
                        NCreditoGeneral = Val(tUnres(6)) + 1
                        NControlft = NCreditoGeneral
                    Else
                        RIGFunciones = False
                        Exit Function
                    End If
                Else
                    ' Debit notes get no counter from the printer; the number is always set to 1.
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If

                ' Serial and tax id are fetched only while either buffer is empty; the result of
                ' RIGserialPrinter is not checked.
                If SerialMaquinaN.ToString = "" Or FraudeRif.ToString = "" Then
                    RIGserialPrinter()
                End If
                RIGFunciones = True
            Else
                MsgBox("Mensaje de Error desde la Maquina fiscal (" & trbr(0) & ")", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Mensaje de Maquina " & trbr(0))
                ' Emptying Pfdate here makes a later EPfechaPrinter report lost communication
                ' instead of a date mismatch.
                Pfdate.Length = 0
                pftime.Length = 0
                RIGFunciones = False
            End If
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            RIGFunciones = False
        End Try

    End Function
    ''' <summary>
    ''' Reads serial and tax id from the printer; field 1 is the serial and field 2 the tax id.
    ''' Returns True only when the reply starts with "OK".
    ''' </summary>
    Private Function RIGserialPrinter() As Boolean
        Try
            Dim xxkl As Boolean = False
            Dim Fiscalp As String = ObtenerSerialyRif()
            Dim Fiscaltrabajado() As String = Split(Fiscalp, "|")
            If Fiscaltrabajado(0) = "OK" Then
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(Fiscaltrabajado(1))
                FraudeRif.Length = 0
                ' Trims and strips dashes, so "J-12345678-9" is stored as "J123456789".
                FraudeRif.Append(Replace(Fiscaltrabajado(2).Trim, "-", ""))
                xxkl = True
            End If
            RIGserialPrinter = xxkl
        Catch Exc As Exception
            RIGserialPrinter = False
        End Try
    End Function

    ''' <summary>
    ''' Re-initialises the port and queries configuration "S"; only the status field is used, and
    ''' the rest of the reply is discarded.
    ''' </summary>
    Friend Function RIGProgramaPrint() As Boolean
        RIGiniciaPuerto()
        Try
            Dim Fiscalp As String = ConsultarConfiguraciones("S")
            Dim Fiscaltrabajado() As String = Split(Fiscalp, "|")
            If Fiscaltrabajado(0) = "OK" Then
                RIGProgramaPrint = True
            Else
                RIGProgramaPrint = False
            End If
        Catch e As Exception
            RIGProgramaPrint = False
        End Try
    End Function

    Private Function RIGCancelDocFiscal() As Boolean
        Try

            ' Unlike the other wrappers, the whole reply must equal "OK"; a reply with extra "|"
            ' fields counts as failure.
            Dim err As String = CancelarDoc()
            If err = "OK" Then
                RIGCancelDocFiscal = True
            Else
                RIGCancelDocFiscal = False
            End If
        Catch ex As Exception
            RIGCancelDocFiscal = False
        End Try
    End Function

    Private Function RIGCancelDoc() As Boolean
        Try
            ' Closes the open non-fiscal document through CerrarDNFl and needs a bare "OK" reply;
            ' RIG_ReciboPago uses it to end a document after an error.
            Dim err As String = CerrarDNFl()
            If err = "OK" Then
                RIGCancelDoc = True
            Else
                RIGCancelDoc = False
            End If
        Catch ex As Exception
            RIGCancelDoc = False
        End Try
    End Function

    Private Function RIGAbrirDNF() As Boolean
        ' Every non-fiscal document starts with a close and reopen of the port through
        ' RIGiniciaPuerto.
        RIGiniciaPuerto()
        Try
            Dim err As String = AbrirDNFl()
            Dim trbr() As String = Split(err, "|")
            If trbr(0) = "OK" Then
                RIGAbrirDNF = True
            Else
                RIGAbrirDNF = False
            End If
        Catch ex As Exception
            RIGAbrirDNF = False
        End Try
    End Function
    Private Function RIGCerrarDNF() As Boolean
        Try
            Dim err As String = CerrarDNFl()
            Dim trbr() As String = Split(err, "|")
            If trbr(0) = "OK" Then
                RIGCerrarDNF = True
            Else
                RIGCerrarDNF = False
            End If
        Catch ex As Exception
            RIGCerrarDNF = False
        End Try
    End Function

    ''' <summary>
    ''' Sends one text line to the open non-fiscal document. Callers ignore the result, so a
    ''' rejected line does not stop the document.
    ''' </summary>
    Private Function RIGTextoNF(ByVal edlinea As String) As Boolean
        Try
            Dim err As String = TextoDNFl(edlinea)
            Dim trbr() As String = Split(err, "|")
            If trbr(0) = "OK" Then
                RIGTextoNF = True
            Else
                RIGTextoNF = False
            End If
        Catch ex As Exception
            RIGTextoNF = False
        End Try
    End Function

    ''' <summary>
    ''' Obji must be a DataGridView. If the document cannot be opened, a close is still sent and the
    ''' function returns the default False.
    ''' </summary>
    Private Function RIG_hojaseriales(Obji As Object, clinti As String, cii As String, isizes As Integer) As Boolean
        Dim D_Grid As DataGridView = Obji
        Dim okni As Boolean = RIGAbrirDNF()
        If okni = False Then
            RIGCerrarDNF()
            Exit Function
        End If

        Try
            RIGTextoNF("HOJA DE SERIALES SEGUN FACTURA N. " & NFacturaGeneral)
            RIGTextoNF(" ")
            RIGTextoNF(Left(NombreEmpresa.ToString, 40))
            RIGTextoNF(RifEmpresa.ToString())
            RIGTextoNF(Left(DirEmpresa.ToString(), 40))
            RIGTextoNF(" ")
            ' Comparing a string with Nothing in VB also matches the empty string, so a blank
            ' client or id prints no line.
            If clinti <> Nothing Then
                ' "CLIENTE: " is 9 characters, plus 31 from the name makes 40. A 45-character name
                ' prints characters 1 to 31 here and 32 to 45, upper-cased, on the next line.
                RIGTextoNF(Left("CLIENTE: " & Left(clinti, 31), 40))
            End If
            If clinti <> Nothing AndAlso clinti.Length > 31 Then
                RIGTextoNF(Mid(UCase(clinti), 32, 40))
            End If
            If cii <> Nothing Then
                RIGTextoNF(Left(IVApais.ToString & " " & cii, 30))
            End If
            RIGTextoNF("----------------------------------------")

            For i As Integer = 0 To D_Grid.Rows.Count - 1
                ' Rows whose column 10 is empty or only spaces are skipped.
                If Trim(D_Grid.Item(10, i).Value) = Nothing Then Continue For
                ' Column 0 (the row quantity) is printed as a number, then up to 30 characters of
                ' column 2.
                RIGTextoNF(CDbl(D_Grid.Item(0, i).Value) & "  " & ReemP(Left(D_Grid.Item(2, i).Value, 30)))

                Dim x() As String = Split(D_Grid.Item(10, i).Value, "#")
                ' Stops before the last "#" piece: "A#B#" prints A and B, while "A#B" prints only
                ' A. Each printed line also carries column 7 and is cut to 40 characters.
                For j As Int32 = LBound(x) To UBound(x) - 1
                    RIGTextoNF(ReemP(Left(" S/N: " & x(j) & " Gtia: " & D_Grid.Item(7, i).Value, 40)))
                Next
            Next
            RIGTextoNF("----------------------------------------")
            RIGTextoNF("  Fin de Hoja de Seriales ")

            RIGCerrarDNF()
            SerialesAdd.Length = 0
            RIG_hojaseriales = True
        Catch exc As Exception
            MsgBox("Ocurrió un Error al copiar la factura", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al imprimir")
            RIGCerrarDNF()
            RIG_hojaseriales = False
        End Try
    End Function

    ''' <summary>
    ''' alldata must be a ReciboDatosInlude that supplies the values, while ReciboDatos supplies the
    ''' labels; every line is cut to isizes characters. Returns False if the document cannot be
    ''' opened or closed, or if any step throws.
    ''' </summary>
    Friend Function RIG_ReciboPago(detmon As String, alldata As Object, isizes As Short) As Boolean
        Dim cor_, stp_ As Integer
        Dim okni As Boolean = RIGAbrirDNF()
        If okni = False Then RIG_ReciboPago = False : Exit Function
        Try

            Dim qq As New ReciboDatos
            Dim wx1 As ReciboDatosInlude = alldata
            ' The receipt number is padded to six digits, so "42" prints as "000042".
            RIGTextoNF(Left(qq.reciboNro & Format(Val(NreciboX), "000000"), isizes))
            RIGTextoNF(Left(qq.nombre, isizes))
            RIGTextoNF(Left(wx1.nombre, isizes))
            RIGTextoNF(Left(qq.rifCedula & " " & wx1.rifCedula, isizes))
            RIGTextoNF(Left(qq.concepto, isizes))
            RIGTextoNF(Left(wx1.concepto, isizes))
            RIGTextoNF(Left(qq.fechaEmite & " " & wx1.fechaEmite, isizes))
            RIGTextoNF(Left(qq.horaEmite & " " & wx1.horaEmite, isizes))
            RIGTextoNF(Left(qq.ambitoDocumento, isizes))
            RIGTextoNF(Left(wx1.ambitoDocumentos, isizes))
            RIGTextoNF(Left(qq.numeroDocumento, isizes))
            RIGTextoNF(Left(wx1.numeroDocumento, isizes))
            RIGTextoNF(Left(qq.monedaDoc & " " & wx1.monedaDoc, isizes))
            RIGTextoNF(Left(qq.tasaCambioMoneda & " " & wx1.tasaCambioMoneda, isizes))

            ' The optional amount and date lines print only when their value is not empty.
            If wx1.fechaInicio <> "" Then _
                RIGTextoNF(Left(qq.fechaInicio & " " & wx1.fechaInicio, isizes))

            If wx1.totalDeudaInicial <> "" Then _
                RIGTextoNF(Left(qq.totalDeudaInicial & " " & wx1.totalDeudaInicial, isizes))

            If wx1.totalPagosPrevios <> "" Then _
               RIGTextoNF(Left(qq.totalPagosPrevios & " " & wx1.totalPagosPrevios, isizes))

            If wx1.totalRecibo <> "" Then _
               RIGTextoNF(Left(qq.totalRecibo & " " & wx1.totalRecibo, isizes))

            If wx1.totalDeuda <> "" Then _
                RIGTextoNF(Left(qq.totalDeuda & " " & wx1.totalDeuda, isizes))

            If wx1.listadoPagosCodif <> "" Then
                RIGTextoNF(Left(qq.titulodeMediosPagosCobros, isizes))
                ' Entries are separated by " -!>" and their fields by "|". Fields are joined with
                ' "-", so "EFECTIVO|100" prints as "EFECTIVO-100-".
                Dim ar() As String = Split(wx1.listadoPagosCodif, " -!>")
                For k As Integer = 0 To UBound(ar)
                    Dim arr() As String = Split(ar(k), "|")
                    Dim stl As String = ""
                    For p As Integer = 0 To UBound(arr)
                        stl = stl & arr(p) & "-"
                    Next
                    If stl <> "" Then
                        RIGTextoNF(Left(stl, isizes))
                        If stl.Length > isizes Then

                            ' Prints the rest in isizes-wide chunks starting at isizes+1,
                            ' 2*isizes+1 and so on. With isizes 10 and 25 characters, lines are
                            ' 1-10, 11-20 and 21-25.
                            For i As Integer = isizes + 1 To stl.Length
                                If (i - isizes - 1) Mod isizes = 0 Then
                                    stp_ = 1
                                    cor_ = 0
                                Else
                                    cor_ = cor_ + 1
                                End If
                                If stp_ = 1 Then
                                    RIGTextoNF(Mid(stl, i, isizes))
                                    stp_ = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            ' The receipt total is printed again at the end, as a label line followed by a value
            ' line.
            RIGTextoNF(Left(qq.totalRecibo, isizes))
            RIGTextoNF(Left(wx1.totalRecibo, isizes))
            RIGTextoNF(Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes))
            okni = RIGCerrarDNF()
            If okni = False Then RIG_ReciboPago = False : Exit Function
            RIG_ReciboPago = True
        Catch op As Exception
            ' Closes the open non-fiscal document after any failure while printing the body.
            RIGCancelDoc()
            RIG_ReciboPago = False
        End Try

    End Function

    ''' <summary>
    ''' Dblinea must be a DataGridView. HeadersSTR holds "|"-separated header lines, and empty ones
    ''' are skipped. MatricesDatos lists grid column indexes, and MsizesDatos gives each column's
    ''' width as a percentage of isizes; it must have at least as many entries.
    ''' </summary>
    Friend Function RIG_PrintCosas(isizes As Short, HeadersSTR As String, TituloSTR As String, MatricesDatos() As Integer, MsizesDatos() As Integer, Dblinea As Object) As Boolean
        Dim D_Grid As DataGridView = Dblinea
        Dim okni As Boolean = RIGAbrirDNF()
        If okni = False Then RIG_PrintCosas = False : Exit Function
        Try
            Dim arrelemntos() As String = Split(HeadersSTR, "|")

            RIGTextoNF(Left(TituloSTR, isizes))

            For a As Integer = 0 To UBound(arrelemntos)
                If arrelemntos(a) <> "" Then RIGTextoNF(Left(arrelemntos(a), isizes))            'Headers
            Next

            Dim stb As Integer
            Dim stsizeacumula As Integer
            Dim strtaju As String()

            stb = UBound(MatricesDatos)
            ReDim strtaju(stb)
            For i As Integer = 0 To D_Grid.Rows.Count - 1
                Dim strcelF As String = ""
                For st As Integer = 0 To stb

                    Dim sizestr As Integer = MsizesDatos(st)
                    Dim col As Integer = MatricesDatos(st)
                    ' A zero percentage becomes 1. With isizes 40, 1% gives CInt(0.4) = 0, so that
                    ' cell prints empty.
                    If sizestr = 0 Then sizestr = 1
                    Dim UnoPorCiento As Double = isizes / 100
                    ' Width = CInt(percent * isizes / 100); with isizes 40 and 25%, the cell is 10
                    ' characters wide.
                    stsizeacumula = CInt(sizestr * UnoPorCiento)

                    Dim UsaEmps As Boolean = True
                    If IsNumeric(D_Grid.Item(col, i).Value) Then
                        ' Numeric values are right-aligned by left padding, and anything else is
                        ' left-aligned and cut to the width.
                        strtaju(st) = Right(Space(stsizeacumula) & D_Grid.Item(col, i).Value, stsizeacumula)
                    Else
                        strtaju(st) = Left(D_Grid.Item(col, i).Value & Space(stsizeacumula), stsizeacumula)
                    End If

                    ' Each cell is followed by one space, so a row whose percentages add up to 100
                    ' is longer than isizes.
                    strcelF = strcelF & strtaju(st) & Space(1)
                Next
                RIGTextoNF(strcelF)
            Next

            ' A blank spacer line is printed before closing, and the close result decides the
            ' return value.
            RIGTextoNF("   ")
            okni = RIGCerrarDNF()
            If okni = False Then RIG_PrintCosas = False : Exit Function
            RIG_PrintCosas = True
        Catch exc As Exception
            RIG_PrintCosas = False
        End Try

    End Function

End Class

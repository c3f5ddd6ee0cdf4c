' Drives a fiscal printer over a shared serial port (PuertoFiscalPrinter) by building framed byte
' commands and turning the printer's replies into short "OK|…" or "ER|…" strings. The low-level
' senders each lay out a frame of STX, SEC, a command value, optional SEP-separated arguments and
' ETX, then append four check bytes from GettheBcc. Each sender writes the frame, reads the reply
' with RecibirComando, splits it on character 28 and passes one field to ValidarRespuestas. The
' RIG-prefixed wrappers usually call RIGiniciaPuerto first, call a sender, and reduce its result
' to True only when the first "|"-separated field is "OK".
Imports System.IO.Ports
Partial Public Class FiscalPrinters_TorroBex

    ''' <summary>
    ''' Prints an audit-memory report between two dates; True only if the printer's reply starts
    ''' with "OK", and any exception shows a message box and yields False.
    ''' </summary>
    Friend Function RIGReport_AuditoriaPFecha(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        RIGiniciaPuerto()
        Try
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")
            ' Reverses the date order. For example, "25/12/23" becomes "251223" and then "23" +
            ' "12" + "25" = "231225". "25/12/2023" also gives "231225", because only the last two,
            ' middle two and first two characters are kept.
            zeta1 = Strings.Right(zeta1, 2) + Mid(zeta1, 3, 2) + Strings.Left(zeta1, 2)
            zeta2 = Strings.Right(zeta2, 2) + Mid(zeta2, 3, 2) + Strings.Left(zeta2, 2)
            estpf = RepMemoriaAuditoriaxFecha(zeta1, zeta2, cmdoRDEN)
            Threading.Thread.Sleep(50)

            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                Rtn = True
            Else
                Rtn = False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Rtn = False
        End Try
        Return Rtn


    End Function


    ''' <summary>
    ''' Prints a barcode whose cell type and maximum length depend on SItipCodBar. If SItipCodBar is
    ''' outside 0–5, the content stays empty and the type stays "I". Unlike most wrappers here, it
    ''' does not call RIGiniciaPuerto, so the port must already be open.
    ''' </summary>
    Public Function RIGCodigoBarra(inuma As String) As Boolean
        Dim numa As String = ""
        Dim celdatmp As String
        Dim Rtn As Boolean = False
        celdatmp = "I"
        If SItipCodBar = 0 Then
            celdatmp = "C"
            ' Type 0 takes only numeric input, zero-padded to 12 digits: "12345" gives
            ' "000000012345". A 13-digit value is cut to its first 12 characters, and non-numeric
            ' input sends an empty string.
            If IsNumeric(inuma) Then
                numa = Left(Format(Val(inuma), "000000000000"), 12)
            Else
                numa = ""
            End If
        ElseIf SItipCodBar = 1 Then
            numa = Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            celdatmp = "I"
            numa = Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            celdatmp = "E"
            numa = Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            numa = Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            numa = Left(inuma, 120)
        End If
        Dim estado As String
        estado = BarraCodePrint(numa, celdatmp, "I")
        ' Success requires BarraCodePrint to return exactly "OK", not a string that merely starts
        ' with "OK" as the other wrappers accept.
        If estado = "OK" Then Rtn = True
        Return Rtn
    End Function
    ''' <summary>
    ''' Sends the Z report command. It is also called from RIGStatusError when the printer reports
    ''' that a Z report is pending.
    ''' </summary>
    Friend Function RIGCierreZ() As Boolean
        RIGiniciaPuerto()

        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        Try

            estpf = ReporteZ()

            Dim pflistdo As Boolean = False
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then pflistdo = True
            Rtn = pflistdo
        Catch ex As Exception
            Rtn = False
        End Try

        Return (Rtn)
    End Function
    ''' <summary>
    ''' Same flow as RIGCierreX's Z counterpart above, but it sends ReporteX's frame and does not
    ''' show a message on failure.
    ''' </summary>
    Friend Function RIGCierreX() As Boolean
        RIGiniciaPuerto()

        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        Try

            estpf = ReporteX()

            Dim pflistdo As Boolean = False
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then pflistdo = True
            Rtn = pflistdo
        Catch ex As Exception
            Rtn = False
        End Try

        Return (Rtn)
    End Function
    ''' <summary>
    ''' Reads the printer status and lets RIGStatusError decide and react. True only when the reply
    ''' is "OK" and the status code is one that RIGStatusError accepts.
    ''' </summary>
    Friend Function RIGCheckPrinter() As Boolean
        RIGiniciaPuerto()

        Dim estpf As String
        Dim EstadoP() As String
        Dim Rtn As Boolean = False
        Try
            estpf = GetTheStatus("N")
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                ' GetTheStatus returns "OK|" followed by reply fields 3 onward, so EstadoP(2) here
                ' is reply field 4, which holds the status code being checked.
                If RIGStatusError(EstadoP(2)) Then
                    Rtn = True
                End If
            End If
            Return Rtn
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Maps a two-character status code to go/no-go. Some codes trigger a recovery action first:
    ''' "01" cancels the open document and "02" calls CerrarDNFl, and both then return True.
    ''' </summary>
    Friend Function RIGStatusError(respPF As String) As Boolean
        Select Case respPF
            Case "00"
                Return True
            Case "01"
                RIGCancelDoc()
                Return True
            Case "02"
                CerrarDNFl()
                Return True
            Case "03"
                Return True
            ' Forces a Z report but still returns False whatever that report's result is, so the
            ' caller stops the current operation.
            Case "04"
                MsgBox("Mas de un día desde el último reporte Z." & vbNewLine & "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                RIGCierreZ()
                Return False
            Case "05"
                Return False
            ' After the warning, the outcome depends on whether the forced Z report succeeds.
            Case "08"
                MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" & vbNewLine & "Debe Reiniciar la Impresora fiscal" & vbNewLine & "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo")
                If RIGCierreZ() Then
                    Return True
                Else
                    Return False
                End If
            Case "10"
                MsgBox("Error critico. Error en BCC RAM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "11"
                MsgBox("Error critico. Error en BCC ROM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "12"
                MsgBox("Error critico. Error de formato de FECHA en RAM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "13"
                MsgBox("Error critico. Error de formato de datos al realizar un Z" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "14"
                MsgBox("Error critico. Limite de memoria fiscal" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            ' Unlisted codes (for example "06", "07", "09" or an empty string) reach the end of
            ' the function and return the Boolean default, False.
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Prints a fiscal-memory report by report number range. Numbers are sent as four digits: "12"
    ''' becomes "0012", and non-numeric input becomes "0000" because Val returns 0.
    ''' </summary>
    Friend Function RIGReport_NuZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        RIGiniciaPuerto()
        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        Try
            zeta1 = Format((Val(zeta1)), "0000")
            zeta2 = Format((Val(zeta2)), "0000")
            estpf = RepMemoriaFiscalxNumero(zeta1, zeta2, cmdoRDEN)

            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                Rtn = True
            Else
                Rtn = False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Rtn = False
        End Try
        Return Rtn
    End Function
    ''' <summary>
    ''' Prints a fiscal-memory report by date range, reordering the dates as in
    ''' RIGReport_AuditoriaPFecha.
    ''' </summary>
    Friend Function RIGReport_FechaZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        RIGiniciaPuerto()
        Try
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")
            zeta1 = Strings.Right(zeta1, 2) + Mid(zeta1, 3, 2) + Strings.Left(zeta1, 2)
            zeta2 = Strings.Right(zeta2, 2) + Mid(zeta2, 3, 2) + Strings.Left(zeta2, 2)
            estpf = RepMemoriaFiscalxFecha(zeta1, zeta2, cmdoRDEN)
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                Rtn = True
            Else
                Rtn = False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Rtn = False
        End Try
        Return Rtn
    End Function
    ''' <summary>
    ''' Opens the cash drawer through AbrirGaveta. The early Exit Function still returns Rtn, which
    ''' is False at that point.
    ''' </summary>
    Friend Function RIGGavetaRJ11() As Boolean
        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String
        RIGiniciaPuerto()
        Try

            estpf = AbrirGaveta()
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                Rtn = True
            Else
                Rtn = False
                Exit Function
            End If
        Catch ex As Exception
            Rtn = False
        End Try
        Return (Rtn)
    End Function
    ''' <summary>
    ''' Prints one extra non-fiscal line, truncated to 64 characters. It does not open the port
    ''' itself, so it relies on an earlier RIGiniciaPuerto call.
    ''' </summary>
    Private Function RIG_LineaEXFiscal(nlinea As String) As Boolean
        Dim Rtn As Boolean
        Dim estpf As String
        Dim EstadoP() As String

        Try

            estpf = ItemExtra(Left(nlinea, 64))
            EstadoP = Split(estpf, "|")
            If EstadoP(0) = "OK" Then
                Rtn = True
            Else
                Rtn = False
                Exit Function
            End If
        Catch ex As Exception
            Rtn = False
        End Try
        Return (Rtn)
    End Function


    ''' <summary>
    ''' Returns "ER" only when no port object exists or Close throws. An already-closed port counts
    ''' as "OK".
    ''' </summary>
    Private Function ClosePort() As String

        If PuertoFiscalPrinter Is Nothing Then
            Return "ER"
        Else
            Try
                If PuertoFiscalPrinter.IsOpen Then
                    PuertoFiscalPrinter.Close()
                End If
                Return "OK"
            Catch ex As Exception
                Return "ER"
            End Try

        End If


    End Function
    ''' <summary>
    ''' Always returns "ER", so any caller choosing this path never gets a connection.
    ''' </summary>
    Private Function OpenPortWifi(NIP As String, Nremoteport As String) As String

        Return "ER"
    End Function

    ''' <summary>
    ''' Reuses the shared port if it is already open. Otherwise it opens Nport at 9600 baud, 8 data
    ''' bits, no parity and one stop bit, and stores the new port in PuertoFiscalPrinter for all the
    ''' senders.
    ''' </summary>
    Private Function OpenPort(Nport As String) As String
        OpenPort = "ER"
        Try

            If PuertoFiscalPrinter Is Nothing Then
            Else
                If PuertoFiscalPrinter.IsOpen Then
                    Return "OK"
                End If
            End If
            PuertoFiscalPrinter = My.Computer.Ports.OpenSerialPort(Nport, 9600, Parity.None, 8, StopBits.One)
            If PuertoFiscalPrinter.IsOpen Then
                OpenPort = "OK"
            End If

        Catch ex As Exception
            Return "ER"
        Finally
            ' Forces "ER" whenever no port object was created, for example when OpenSerialPort
            ' threw before assigning it.
            If PuertoFiscalPrinter Is Nothing Then
                OpenPort = "ER"
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns "OK|" plus reply fields 3 and 4. On a rejected reply it passes through
    ''' ValidarRespuestas' second and third fields.
    ''' </summary>
    Private Function ObtenerSerialyRif() As String
        Try
            Dim Ncarac As String = "128"
            Dim vbyte As Byte()
            ' ReDim 8 gives nine slots. The frame uses indexes 0–7, and Write sends Length - 1 = 8
            ' bytes, so the unused last slot is never sent.
            ReDim vbyte(8)
            vbyte(0) = STX
            vbyte(1) = SEC
            ' The numeric string is implicitly converted to its byte value; the same happens in
            ' the other senders when Ncarac or literal strings such as "88" are stored into the
            ' byte array.
            vbyte(2) = Ncarac
            vbyte(3) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(4) = Bcctemp(0)
            vbyte(5) = Bcctemp(1)
            vbyte(6) = Bcctemp(2)
            vbyte(7) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            ' Character 28 separates the reply fields. The fixed field indexes used below throw if
            ' the reply is short, and the Catch then returns the generic "ER" string.
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Return ("OK|" & vectorRP(3) & "|" & vectorRP(4))
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' The only sender with a caller-supplied argument: the first character of nNcarac is placed as
    ''' a byte after SEP.
    ''' </summary>
    Private Function GetTheStatus(nNcarac As String) As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(56)
            Dim vbyte As Byte()
            ReDim vbyte(9)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = SEP
            vbyte(4) = Asc(nNcarac)
            vbyte(5) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(6) = Bcctemp(0)
            vbyte(7) = Bcctemp(1)
            vbyte(8) = Bcctemp(2)
            vbyte(9) = Bcctemp(3)
            ' The array has exactly ten slots (0–9), all filled, so the whole array is written
            ' rather than Length - 1.
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Dim estado As String = ""
                Dim hh As Integer
                ' Rebuilds reply fields 3 to the end as a "|"-joined string with a trailing "|".
                ' This keeps the field order that RIGCheckPrinter relies on.
                For hh = 3 To UBound(vectorRP)
                    estado = estado & vectorRP(hh) & "|"
                Next
                Return ("OK|" & estado)
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' Uses the same four-byte-argumentless frame as ObtenerSerialyRif with a different command
    ''' value, and returns "OK||" with no payload.
    ''' </summary>
    Private Function AvancedePapel() As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(80)
            Dim vbyte As Byte()
            ReDim vbyte(8)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(4) = Bcctemp(0)
            vbyte(5) = Bcctemp(1)
            vbyte(6) = Bcctemp(2)
            vbyte(7) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Return ("OK||")
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function

    ''' <summary>
    ''' Same frame and reply handling as AvancedePapel, differing only in the command value.
    ''' </summary>
    Private Function CortarPapel() As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(75)
            Dim vbyte As Byte()
            ReDim vbyte(8)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(4) = Bcctemp(0)
            vbyte(5) = Bcctemp(1)
            vbyte(6) = Bcctemp(2)
            vbyte(7) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Return ("OK||")
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function
    ''' <summary>
    ''' Frame with two SEP-separated arguments. ReDim 12 gives thirteen slots, and indexes 0–11
    ''' (twelve bytes) are sent.
    ''' </summary>
    Private Function ReporteX() As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(57)
            Dim vbyte As Byte()
            ReDim vbyte(12)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = SEP
            vbyte(4) = "88"
            vbyte(5) = SEP
            vbyte(6) = "080"
            vbyte(7) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(8) = Bcctemp(0)
            vbyte(9) = Bcctemp(1)
            vbyte(10) = Bcctemp(2)
            vbyte(11) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Return ("OK||")
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function
    ''' <summary>
    ''' Identical to ReporteX except for the first argument byte, "090" (converted to 90) instead of
    ''' "88".
    ''' </summary>
    Private Function ReporteZ() As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(57)
            Dim vbyte As Byte()
            ReDim vbyte(12)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = SEP
            vbyte(4) = "090"
            vbyte(5) = SEP
            vbyte(6) = "080"
            vbyte(7) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(8) = Bcctemp(0)
            vbyte(9) = Bcctemp(1)
            vbyte(10) = Bcctemp(2)
            vbyte(11) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(3)), "|")
            If res(0) = "OK" Then
                Return ("OK||")
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function
    ''' <summary>
    ''' Public drawer-open sender. It builds the same argumentless frame as AvancedePapel and checks
    ''' reply field 2 instead of field 3.
    ''' </summary>
    Public Function AbrirGaveta() As String
        Try
            Dim Ncarac As String = Convert.ToDecimal(123)
            Dim vbyte As Byte()
            ReDim vbyte(8)
            vbyte(0) = STX
            vbyte(1) = SEC
            vbyte(2) = Ncarac
            vbyte(3) = ETX
            Dim Bcctemp As Byte() = GettheBcc(vbyte)

            vbyte(4) = Bcctemp(0)
            vbyte(5) = Bcctemp(1)
            vbyte(6) = Bcctemp(2)
            vbyte(7) = Bcctemp(3)
            PuertoFiscalPrinter.Write(vbyte, 0, vbyte.Length - 1)

            Dim PruebaX As String = RecibirComando()
            Dim vectorRP() As String = Split(PruebaX, Chr(28))
            Dim res() As String = Split(ValidarRespuestas(vectorRP(2)), "|")
            If res(0) = "OK" Then
                Return ("OK||")
            Else
                Return ("ER|" & res(1) & "|" & res(2))
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function


End Class

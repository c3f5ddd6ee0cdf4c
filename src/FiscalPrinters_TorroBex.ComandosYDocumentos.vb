' Builds command frames for a fiscal printer, writes them to PuertoFiscalPrinter and interprets
' the replies. Each command method fills a byte array in this order: STX, SEC, a command code,
' SEP-separated fields, ETX, and then the four ASCII hex digits from GettheBcc. After writing the
' array it calls RecibirComando to collect the reply text between Chr(2) and Chr(3). That reply is
' split on Chr(28), and its fourth field goes through ValidarRespuestas, which uses ErrorCheck to
' turn an "ERROR" prefix into a description. Results come back as "OK|..." or "ER|...|..."
' strings, or as Booleans. With a closed port every command ends in an error result.
Imports System.Text
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Threading
Partial Public Class FiscalPrinters_TorroBex

    ''' <summary>
    ''' Sends command 77 with one parameter byte: the code of the first character of nNcarac. On
    ''' success it returns "OK|" followed by the reply fields from the fourth to the next-to-last,
    ''' each ending in "|". For example, a reply with fields a,b,c,d,e,f gives "OK|d|e|". Any
    ''' exception, including a reply with fewer than four fields, gives the fixed "ER|Error del lado
    ''' de desarrollo|" string.
    ''' </summary>
    Private Function ConsultarConfiguraciones(ByVal nNcarac As String) As String
        Dim CMD As String
        Try
            ' Convert.ToDecimal(77) is stored as the text "77", and assigning CMD to a Byte slot
            ' converts it back to 77. Every method here sets its command code the same way.
            CMD = System.Convert.ToDecimal(77)

            ' Ten bytes: six framing and parameter bytes, then the four BCC characters.
            Dim Dato(9) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP
            Dato(4) = Asc(nNcarac)

            Dato(5) = ETX

            Dim Bcc() As Byte
            ' The BCC slots are still zero when GettheBcc sums the array, so only bytes 0 to 5
            ' count.
            Bcc = GettheBcc(Dato)

            Dato(6) = Bcc(0)
            Dato(7) = Bcc(1)
            Dato(8) = Bcc(2)
            Dato(9) = Bcc(3)

            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)

            Dim RecibirComand As String
            RecibirComand = RecibirComando()

            Dim Simu() As String
            ' No extra Chr(28) is appended before splitting here, so the reply needs at least
            ' three separators or Simu(3) throws.
            Simu = Split(RecibirComand, Chr(28))

            Dim Verificando() As String
            ' ValidarRespuestas always returns three "|"-separated parts, so Verificando(1) and
            ' Verificando(2) exist on either branch.
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Dim devolver As Integer
                Dim resultado As String = ""
                For devolver = 3 To UBound(Simu) - 1
                    resultado = resultado & Simu(devolver) & "|"
                Next
                Return "OK|" & resultado

            Else
                Return "ER|" & Verificando(1) & "|" & Verificando(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function

    ''' <summary>
    ''' Renders bytes as three-digit decimals, each followed by a space; for example, {2, 65}
    ''' becomes "002 065 ".
    ''' </summary>
    Private Function Mostrarqueenvio(ByVal nsum() As Byte) As String
        Dim devolver As Integer
        Dim resultado As String = ""
        For devolver = 0 To UBound(nsum)
            resultado = resultado & Format(nsum(devolver), "000") & " "
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' Returns "OK||" unless the field starts with "ERROR". In that case the rest of the text (e.g.
    ''' "21" from "ERROR21") is looked up by ErrorCheck, and its description fills both trailing
    ''' parts.
    ''' </summary>
    Private Function ValidarRespuestas(ByVal nname As String) As String
        If Left(nname, 5) = "ERROR" Then
            Dim Nerror As String
            Nerror = Mid(nname, 6)

            Dim CodigoError As String
            CodigoError = ErrorCheck(Nerror)
            Return "ER|" & CodigoError & "|" & CodigoError
        Else
            Return "OK||"
        End If

    End Function


    ''' <summary>
    ''' Block check: sums every byte of the array, writes the sum in uppercase hex left-padded with
    ''' zeros to four digits, and returns the ASCII codes of those four digits. Example: bytes
    ''' summing to 300 give "12C", padded to "012C", returned as 48, 49, 50, 67.
    ''' </summary>
    Private Function GettheBcc(ByVal nsum() As Byte) As Byte()
        Dim sum = 0

        For index = 0 To UBound(nsum)
            sum += nsum(index)
        Next

        Dim BCCASCII As String
        BCCASCII = Hex(sum)

        Dim veriner As Integer
        ' Number of leading zeros needed to reach four hex digits.
        veriner = 4 - Len(BCCASCII)

        Dim BCCNUM As String
        BCCNUM = StrDup(veriner, "0") & BCCASCII

        Dim Devolver(3) As Byte

        Dim CAR As String
        Dim valor As Decimal

        CAR = Left(BCCNUM, 1)
        valor = Asc(CAR)
        Devolver(0) = Convert.ToByte(valor)

        CAR = Mid(BCCNUM, 2, 1)
        valor = Asc(CAR)
        Devolver(1) = Convert.ToByte(valor)

        CAR = Mid(BCCNUM, 3, 1)
        valor = Asc(CAR)
        Devolver(2) = Convert.ToByte(valor)

        CAR = Mid(BCCNUM, 4, 1)
        valor = Asc(CAR)
        Devolver(3) = Convert.ToByte(valor)
        Return Devolver

    End Function

    ''' <summary>
    ''' Converts text to one byte per character via Asc. The array is declared with upper bound
    ''' Longitud, so it holds one extra trailing zero and its UBound equals the character count;
    ''' callers rely on this when they use UBound as a length. An empty string gives a single zero
    ''' byte with UBound 0.
    ''' </summary>
    Private Function DevolverTextoFormateado(ByVal Ntexto As String) As Byte()
        Dim Longitud As Integer = Len(Ntexto)
        Dim index As Integer
        Dim respuesta(Longitud) As Byte

        For index = 0 To Longitud - 1
            Dim car As String = Mid(Ntexto, index + 1, 1)
            respuesta(index) = Asc(car)
        Next

        Return respuesta
    End Function

    ''' <summary>
    ''' Maps the code that follows "ERROR" to a description after trimming spaces. A blank or
    ''' unlisted code yields "", which reaches callers as an empty error text.
    ''' </summary>
    Public Function ErrorCheck(ByVal nerror As String) As String

        Dim NResultado As String
        Select Case Trim(nerror)
            Case ""
                NResultado = ""
            Case "0"
                NResultado = "ERRORES EN CAMPO DE DATOS "
            Case "01"
                NResultado = " EN CAMPO 1 "
            Case "02"
                NResultado = " EN CAMPO 2 "
            Case "03"
                NResultado = " EN CAMPO 3 "
            Case "04"
                NResultado = " EN CAMPO 4 "
            Case "05"
                NResultado = " EN CAMPO 5 "
            Case "06"
                NResultado = " EN CAMPO 6 "
            Case "07"
                NResultado = " EN CAMPO 7 "
            Case "08"
                NResultado = " EN CAMPO 8 "
            Case "09"
                NResultado = " EN CAMPO 9 "
            Case "A"
                NResultado = " EN CAMPO 10"
            Case "21"
                NResultado = "COMANDO NO VALIDO PARA ESTADO FISCAL "
            Case "3D"
                NResultado = " EN CANTIDAD ITEM "
            Case "5F"
                NResultado = "EN TRAMA DE DATOS (BCC)"
            Case Else
                NResultado = ""
        End Select
        Return NResultado

    End Function

    ''' <summary>
    ''' Polls the port up to 30 times, 60 ms apart, accumulating text until it has seen both Chr(2)
    ''' and Chr(3) (ASCII STX and ETX). It then returns what lies between the first Chr(2) and the
    ''' following Chr(3). It returns "ER" when the port is closed or no Chr(2) arrived, and "TO" on
    ''' a read timeout. Bytes after Chr(3) are dropped without being checked.
    ''' </summary>
    Public Function RecibirComando() As String
        Try
            If PuertoFiscalPrinter.IsOpen = False Then
                Return "ER"
            End If
            ' ReadTimeout bounds each ReadExisting call at 1000 ms; a TimeoutException from it
            ' skips the inner Try and returns "TO".
            PuertoFiscalPrinter.ReadTimeout = 1000
            Dim Entrada As String = ""
            Dim contadorloop As Integer = 0
            Dim FinalLeido As Boolean = False
            Dim INICIOLEIDO As Boolean = False
            Dim Resultado As String = ""
            Do
                Thread.Sleep(60)
                ' Only what has arrived is read: under Mono, ReadExisting on an empty buffer waits
                ' ReadTimeout and throws TimeoutException instead of returning "".
                Entrada = If(PuertoFiscalPrinter.BytesToRead > 0, PuertoFiscalPrinter.ReadExisting(), "")
                Dim POSICIONINICIO As Int16
                Dim POSICIONFINAL As Int16

                ' Positions are taken before Entrada is appended, so a frame that completes in
                ' this pass is only recognised on the next pass, 60 ms later.
                POSICIONINICIO = InStr(Resultado, Chr(2))
                POSICIONFINAL = InStr(Resultado, Chr(3))
                Resultado = Resultado & Entrada

                If POSICIONINICIO > 0 And POSICIONFINAL > 0 Then
                    INICIOLEIDO = True
                End If

                ' With 30 passes of at least 60 ms each, a reply that never completes is waited
                ' for at least 1.8 seconds.
                contadorloop = contadorloop + 1

            Loop Until INICIOLEIDO Or contadorloop = 30

            Try
                Dim Simu() As String
                ' With no Chr(2) in the text, Split yields one element and Simu(1) throws, which
                ' the inner Catch turns into "ER".
                Simu = Split(Resultado, Chr(2))
                Dim Simu2() As String
                Simu2 = Split(Simu(1), Chr(3))
                Return Simu2(0)

            Catch ex As Exception
                Return "ER"
            End Try

        Catch ex As TimeoutException
            Return "TO"
        End Try
    End Function


    'NUEVAS FUNCIONES

    Private Function CambioFechaHora(ByVal FechaX As String, ByVal HoraX As String) As String
        ' Sends command 88 with the date text and the time text as two SEP-separated fields. The
        ' reply is judged like the other commands, giving "OK||" or "ER|description|description".
        Dim FechaAr() As Byte
        Dim HoraAr() As Byte

        ' The text conversion runs before the Try, so an exception here reaches the caller instead
        ' of becoming an "ER" string.
        FechaAr = DevolverTextoFormateado(FechaX)
        HoraAr = DevolverTextoFormateado(HoraX)


        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(88)

            ' UBound of each converted array equals that text's character count.
            Dim Longitud As Integer = UBound(FechaAr)
            Dim LongitudHR As Integer = UBound(HoraAr)

            ' The frame uses 10 + Longitud + LongitudHR bytes (4 header, date, SEP, time, ETX, 4
            ' BCC), while the array has one more, so a zero byte goes out after the BCC. Example:
            ' a 6-character date and a 4-character time fill 20 bytes of a 21-byte array.
            Dim Dato(10 + Longitud + LongitudHR) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP

            Dim index As Integer
            Dim SumaPosition As Integer = 4

            For index = 0 To Longitud - 1
                Dato(SumaPosition) = FechaAr(index)
                SumaPosition = SumaPosition + 1
            Next

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1


            For index = 0 To LongitudHR - 1
                Dato(SumaPosition) = HoraAr(index)
                SumaPosition = SumaPosition + 1
            Next

            Dato(SumaPosition) = ETX

            Dim Bcc() As Byte
            ' The BCC is taken once ETX is in place; the still-zero BCC and trailing slots add
            ' nothing to the sum.
            Bcc = GettheBcc(Dato)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(0)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(1)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(2)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(3)


            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)


            Dim RecibirComand As String
            RecibirComand = RecibirComando()

            Dim Simu() As String
            ' Appending Chr(28) means a reply with exactly three separators gives an empty fourth
            ' field, which ValidarRespuestas accepts as OK. An "ER" or "TO" from RecibirComando
            ' still has too few fields, so Simu(3) throws and the Catch answers.
            Simu = Split(RecibirComand & Chr(28), Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Verificando(1) & "|" & Verificando(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function


    ''' <summary>
    ''' Sends command 72 with no fields. STX, SEC, the code, ETX and the BCC fill 8 of the 9 bytes,
    ''' and the ninth goes out as zero.
    ''' </summary>
    Private Function AbrirDNFl() As String

        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(72)

            Dim Dato(8) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD

            Dato(3) = ETX

            Dim Bcc() As Byte
            Bcc = GettheBcc(Dato)

            Dato(4) = Bcc(0)
            Dato(5) = Bcc(1)
            Dato(6) = Bcc(2)
            Dato(7) = Bcc(3)

            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)

            Dim RecibirComand As String
            RecibirComand = RecibirComando()

            Dim Simu() As String
            Simu = Split(RecibirComand & Chr(28), Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Verificando(1) & "|" & Verificando(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function

    ''' <summary>
    ''' Sends command 73 with Ntexto as its single field. The array of 9 + length bytes is filled
    ''' exactly: 4 header, the text, ETX, 4 BCC. An empty text sends SEP followed directly by ETX.
    ''' </summary>
    Private Function TextoDNFl(ByVal Ntexto As String) As String

        Dim MyArr() As Byte

        MyArr = DevolverTextoFormateado(Ntexto)

        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(73)


            Dim Longitud As Integer = UBound(MyArr)

            Dim Dato(8 + Longitud) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP

            Dim index As Integer
            Dim SumaPosition As Integer = 4

            For index = 0 To Longitud - 1
                Dato(SumaPosition) = MyArr(index)
                SumaPosition = SumaPosition + 1
            Next

            Dato(SumaPosition) = ETX

            SumaPosition = SumaPosition + 1
            Dim Bcc() As Byte
            ' The BCC is taken after SumaPosition moves past ETX but before any BCC byte is
            ' stored, so it covers bytes 0 through ETX.
            Bcc = GettheBcc(Dato)

            Dato(SumaPosition) = Bcc(0)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(1)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(2)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(3)


            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)


            Dim RecibirComand As String
            RecibirComand = RecibirComando()

            Dim Simu() As String
            Simu = Split(RecibirComand & Chr(28), Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Verificando(1) & "|" & Verificando(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function

    ''' <summary>
    ''' Sends command 74 with the single data byte 78, which CByte parses from the decimal text
    ''' "078". The frame fills 10 of the 11 bytes, and the last goes out as zero. Like
    ''' ConsultarConfiguraciones, it splits the reply without an extra Chr(28).
    ''' </summary>
    Private Function CerrarDNFl() As String

        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(74)

            Dim Dato(10) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP
            Dato(4) = CByte("078")

            Dato(5) = ETX

            Dim Bcc() As Byte
            Bcc = GettheBcc(Dato)

            Dato(6) = Bcc(0)
            Dato(7) = Bcc(1)
            Dato(8) = Bcc(2)
            Dato(9) = Bcc(3)

            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)

            Dim RecibirComand As String
            RecibirComand = RecibirComando()

            Dim Simu() As String
            Simu = Split(RecibirComand, Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Verificando(1) & "|" & Verificando(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function

    ''' <summary>
    ''' Sends command 64 with name and RIF fields followed by fixed fields. The reply is reduced to
    ''' True for OK and False for a printer error, a short reply or any exception inside the Try, so
    ''' the error description is not passed on.
    ''' </summary>
    Private Function AbrirFactura(ByVal Nnombre As String, Nrif As String) As Boolean

        Dim NombreAR() As Byte
        Dim RifAR() As Byte
        NombreAR = DevolverTextoFormateado(Nnombre)
        RifAR = DevolverTextoFormateado(Nrif)

        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(64)

            Dim LongitudNombre As Integer = UBound(NombreAR)
            Dim LongitudRif As Integer = UBound(RifAR)

            ' Room for 21 fixed bytes plus the name and RIF text; UBound of each text array is its
            ' character count, and an empty text still takes one placeholder byte.
            Dim Dato(20 + Math.Max(LongitudNombre, 1) + Math.Max(LongitudRif, 1)) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP

            Dim index As Integer
            Dim SumaPosition As Integer = 4
            ' An empty name is replaced by the single byte 127, the slot the Math.Max sizing above
            ' reserves; the RIF below gets the same treatment.
            If LongitudNombre = 0 Then
                Dato(SumaPosition) = 127
                SumaPosition = SumaPosition + 1
            Else
                For index = 0 To LongitudNombre - 1
                    Dato(SumaPosition) = NombreAR(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            If LongitudRif = 0 Then
                Dato(SumaPosition) = 127
                SumaPosition = SumaPosition + 1
            Else
                For index = 0 To LongitudRif - 1
                    Dato(SumaPosition) = RifAR(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            ' Ten fixed bytes follow: SEC, four SEPs, 78, SEP, 127, SEP and SEC. Together with the
            ' 4-byte header, the SEPs after name and RIF, ETX and the 4-byte BCC, they make up the
            ' 21 fixed bytes in the sizing.
            Dato(SumaPosition) = SEC ' SI SI CLIENTE ES RUC DEBE ENVIARPSE EL TIPO
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP ' SI SI CLIENTE ES RUC PASAPORTE, DEBE ENVIARPSE
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP 'SI SI CLIENTE ES RUC, DEBE ENVIARSE EL PAIS
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP ' SI SI CLIENTE NO TIENE RUC, DEBE ENVIARPSE 1 BLANCO
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = CByte("078") ' TIPO F O R O
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = CByte("127")
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEC
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = ETX

            Dim Bcc() As Byte
            Bcc = GettheBcc(Dato)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(0)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(1)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(2)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(3)

            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)

            Dim Recibircomand As String
            Recibircomand = RecibirComando()

            Dim Simu() As String
            Simu = Split(Recibircomand & Chr(28), Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends the same command 64 as AbrirFactura, with six fields: name, RIF, referenced invoice
    ''' number, printer serial, document date and time. The fixed tail uses byte 68 where
    ''' AbrirFactura uses 78, and the method returns True only for an OK reply.
    ''' </summary>
    Private Function AbrirNotadeCredito(ByVal Nnombre As String, Nrif As String, Ndocfactura As String, nserialprinter As String, nfechadoc As String, nhoradoc As String) As Boolean

        Dim NombreAR() As Byte
        Dim RifAR() As Byte
        Dim Docfactura() As Byte
        Dim Serialprinter() As Byte
        Dim Fechadoc() As Byte
        Dim Horadoc() As Byte

        NombreAR = DevolverTextoFormateado(Nnombre)
        RifAR = DevolverTextoFormateado(Nrif)
        Docfactura = DevolverTextoFormateado(Ndocfactura)
        Serialprinter = DevolverTextoFormateado(nserialprinter)
        Fechadoc = DevolverTextoFormateado(nfechadoc)
        Horadoc = DevolverTextoFormateado(nhoradoc)


        Try
            Dim CMD As String
            CMD = System.Convert.ToDecimal(64)

            Dim LongitudNombre As Integer = UBound(NombreAR)
            Dim LongitudRif As Integer = UBound(RifAR)
            Dim LongitudDocfactura As Integer = UBound(Docfactura)
            Dim LongitudSerialprinter As Integer = UBound(Serialprinter)
            Dim LongitudFechadoc As Integer = UBound(Fechadoc)
            Dim LongitudHoradoc As Integer = UBound(Horadoc)


            ' The frame needs 20 fixed bytes plus the six texts, while the array holds 22 plus the
            ' texts, leaving two spare elements. Each placeholder written for an empty name, RIF
            ' or invoice field takes one spare, and any spares left unused go out as zero bytes
            ' after the BCC.
            Dim Dato(21 + LongitudNombre + LongitudRif + LongitudDocfactura + LongitudSerialprinter + LongitudFechadoc + LongitudHoradoc) As Byte
            Dato(0) = STX
            Dato(1) = SEC
            Dato(2) = CMD
            Dato(3) = SEP

            Dim index As Integer

            Dim SumaPosition As Integer = 4
            If LongitudNombre = 0 Then
                Dato(SumaPosition) = 127
                SumaPosition = SumaPosition + 1
            Else

                For index = 0 To LongitudNombre - 1
                    Dato(SumaPosition) = NombreAR(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1
            If LongitudRif = 0 Then
                Dato(SumaPosition) = 127
                SumaPosition = SumaPosition + 1
            Else
                For index = 0 To LongitudRif - 1
                    Dato(SumaPosition) = RifAR(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1


            ' An empty invoice number is sent as the SEC byte, while an empty name or RIF gets
            ' 127.
            If LongitudDocfactura = 0 Then
                Dato(SumaPosition) = SEC
                SumaPosition = SumaPosition + 1
            Else
                For index = 0 To LongitudDocfactura - 1
                    Dato(SumaPosition) = Docfactura(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If


            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            ' An empty serial, date or time adds no bytes, leaving two adjacent SEPs in the frame.
            If LongitudSerialprinter > 0 Then
                For index = 0 To LongitudSerialprinter - 1
                    Dato(SumaPosition) = Serialprinter(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            If LongitudFechadoc > 0 Then
                For index = 0 To LongitudFechadoc - 1
                    Dato(SumaPosition) = Fechadoc(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1


            If LongitudHoradoc > 0 Then
                For index = 0 To LongitudHoradoc - 1
                    Dato(SumaPosition) = Horadoc(index)
                    SumaPosition = SumaPosition + 1
                Next
            End If
            Dato(SumaPosition) = SEP

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = CByte("068")
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = CByte("127")
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEP
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = SEC
            SumaPosition = SumaPosition + 1

            Dato(SumaPosition) = ETX

            Dim Bcc() As Byte
            Bcc = GettheBcc(Dato)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(0)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(1)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(2)

            SumaPosition = SumaPosition + 1
            Dato(SumaPosition) = Bcc(3)

            PuertoFiscalPrinter.Write(Dato, 0, Dato.Length)

            Dim Recibircomand As String
            Recibircomand = RecibirComando()

            Dim Simu() As String
            Simu = Split(Recibircomand & Chr(28), Chr(28))

            Dim Verificando() As String
            Verificando = Split(ValidarRespuestas(Simu(3)), "|")

            If Verificando(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

End Class

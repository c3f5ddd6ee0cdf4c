' Stand-in for a TorroBex fiscal printer (the serial frame protocol of FiscalPrinters_TorroBex; a
' device that cannot be had). It reads request frames STX SEC CMD [FS field]* ETX + 4 hex digits of
' the byte sum, checks the sum, and answers STX f0 FS f1 FS f2 FS f3 [FS ...] ETX + sum, where f3
' is "ERRORxx" or the data. It keeps its counters (last invoice, credit note and debit note, Z
' count, daily totals, open document) in state.txt and writes every frame it is sent to
' commands.log, both in TORROBEX_STANDIN_DIR (default <temp>/torrobex-standin). The program
' TorroBexDevice (stubs/TorroBexDevice) speaks it on stdin/stdout, so socat can put it on a
' pseudo-terminal:  socat PTY,link=/tmp/ttyTorroBex,raw,echo=0 EXEC:"mono TorroBexDevice.exe"
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Class TorroBexDispositivo

    Private Const STX As Byte = 2, ETX As Byte = 3, FS As Byte = 28

    Private Shared ReadOnly Carpeta As String = If(Environment.GetEnvironmentVariable("TORROBEX_STANDIN_DIR"),
                                                   Path.Combine(Path.GetTempPath(), "torrobex-standin"))

    Private Shared ReadOnly Property ArchivoLog As String
        Get
            Return Path.Combine(Carpeta, "commands.log")
        End Get
    End Property

    Private Shared ReadOnly Property ArchivoEstado As String
        Get
            Return Path.Combine(Carpeta, "state.txt")
        End Get
    End Property

    Private E As Dictionary(Of String, String)
    Private ReadOnly Trama As New List(Of Byte)

    ''' <summary>Reads frames from entrada and writes the replies to salida until entrada ends.</summary>
    Public Sub Atender(ByVal entrada As Stream, ByVal salida As Stream)
        Dim b As Integer = entrada.ReadByte()
        While b >= 0
            Dim resp As Byte() = Recibir(CByte(b))
            If resp IsNot Nothing Then
                salida.Write(resp, 0, resp.Length)
                salida.Flush()
            End If
            b = entrada.ReadByte()
        End While
    End Sub

    ''' <summary>Takes one byte from the line; returns the reply when a whole frame has arrived.</summary>
    Private Function Recibir(ByVal b As Byte) As Byte()
        If Trama.Count = 0 AndAlso b <> STX Then Return Nothing ' bytes between frames (the driver pads with zeros)
        Trama.Add(b)
        Dim pEtx As Integer = Trama.IndexOf(ETX)
        If pEtx < 0 OrElse Trama.Count < pEtx + 5 Then Return Nothing
        Dim cuerpo As Byte() = Trama.GetRange(0, pEtx + 1).ToArray
        Dim bcc As String = Encoding.ASCII.GetString(Trama.GetRange(pEtx + 1, 4).ToArray)
        Trama.Clear()
        Return Procesar(cuerpo, bcc)
    End Function

    Private Shared Function Suma(ByVal datos As IEnumerable(Of Byte)) As String
        Dim s As Integer = 0
        For Each x In datos
            s += x
        Next
        Return s.ToString("X4")
    End Function

    Private Function Procesar(ByVal cuerpo As Byte(), ByVal bcc As String) As Byte()
        ' cuerpo = STX SEC CMD [FS field]* ETX
        Dim sec As Byte = cuerpo(1), cmd As Byte = cuerpo(2)
        Dim campos As New List(Of String)
        Dim texto As String = Encoding.GetEncoding(28591).GetString(cuerpo, 3, cuerpo.Length - 4)
        If texto.Length > 0 Then campos.AddRange(texto.Substring(1).Split(ChrW(FS)))
        SyncLock GetType(TorroBexDispositivo)
            CargarEstado()
            Dim datos As List(Of String)
            If Suma(cuerpo) <> bcc Then
                datos = New List(Of String) From {"ERROR5F"}
            Else
                Try
                    datos = Ejecutar(cmd, campos)
                Catch ex As Exception
                    datos = New List(Of String) From {"ERROR0"}
                End Try
            End If
            Anotar(If(datos(0).StartsWith("ERROR"), datos(0), "OK") & vbTab & cmd.ToString & vbTab & String.Join("|", campos))
            GuardarEstado()
            Dim r As New List(Of Byte) From {STX}
            r.AddRange(Encoding.ASCII.GetBytes(ChrW(sec) & ChrW(If(cmd < 128, cmd, 63)) & ChrW(FS) & "0080" & ChrW(FS) & "0600"))
            For Each d In datos
                r.Add(FS)
                r.AddRange(Encoding.ASCII.GetBytes(d))
            Next
            r.Add(ETX)
            r.AddRange(Encoding.ASCII.GetBytes(Suma(r)))
            Return r.ToArray
        End SyncLock
    End Function

    ' ---- state ----
    Private Function Num(ByVal clave As String) As Double
        Return EstadoStandIn.Num(E, clave)
    End Function

    Private Sub PonNum(ByVal clave As String, ByVal v As Double)
        EstadoStandIn.PonNum(E, clave, v)
    End Sub

    Private Function Txt(ByVal clave As String) As String
        Return EstadoStandIn.Txt(E, clave)
    End Function

    Private Sub CargarEstado()
        E = EstadoStandIn.Leer(ArchivoEstado)
        If Not E.ContainsKey("serial") Then E("serial") = "TBX0000001"
        If Not E.ContainsKey("rif") Then E("rif") = "J-00000000-0"
        If Not E.ContainsKey("tasa.G") Then PonNum("tasa.G", 16) : PonNum("tasa.R", 8) : PonNum("tasa.A", 31)
    End Sub

    Private Sub GuardarEstado()
        EstadoStandIn.Guardar(ArchivoEstado, E)
    End Sub

    Private Sub Anotar(ByVal linea As String)
        EstadoStandIn.Anotar(ArchivoLog, linea)
    End Sub

    Private Function Ahora() As Date
        Return DateTime.Now.AddSeconds(Num("desfase"))
    End Function

    Private Function Tasa(ByVal clase As String) As Double
        If clase = "G" Or clase = "R" Or clase = "A" Then Return Num("tasa." & clase)
        Return 0 ' E exempt, P
    End Function

    ''' <summary>"12.50" as written, or digits with the given implied decimals.</summary>
    Private Shared Function Cifra(ByVal s As String, ByVal decimales As Integer) As Double
        s = s.Trim
        If s.Contains(".") Then Return Double.Parse(s, CultureInfo.InvariantCulture)
        Return Long.Parse(s) / 10 ^ decimales
    End Function

    Private Shared Function Ok(ParamArray datos As String()) As List(Of String)
        Dim l As New List(Of String) From {"0000"}
        l.AddRange(datos)
        Return l
    End Function

    Private Shared Function Err(ByVal codigo As String) As List(Of String)
        Return New List(Of String) From {"ERROR" & codigo}
    End Function

    Private Function Estado() As String
        ' 00 waiting, 01 non-fiscal document open, 03 fiscal document open
        Return If(Txt("doc") = "", "00", If(Txt("doc") = "N", "01", "03"))
    End Function

    Private Function Campo(ByVal campos As List(Of String), ByVal i As Integer) As String
        Return If(i < campos.Count, campos(i), "")
    End Function

    Private Function Ejecutar(ByVal cmd As Byte, ByVal c As List(Of String)) As List(Of String)
        Dim doc As String = Txt("doc")
        Select Case cmd
            Case 56 ' status N / T
                Dim f = Ahora()
                If Campo(c, 0) = "T" Then Return Ok(Estado(), "", f.ToString("yyMMdd"), f.ToString("HHmmss"), CInt(Num("nc")).ToString("00000000"), CInt(Num("nd")).ToString("00000000"))
                Return Ok(Estado(), "", f.ToString("yyMMdd"), f.ToString("HHmmss"), "", "", CInt(Num("factura")).ToString("00000000"), "", CInt(Num("z")).ToString("0000"))
            Case 128 ' serial and RIF
                Return New List(Of String) From {Txt("serial"), Txt("rif")}
            Case 77 ' configuration
                Return Ok(Num("tasa.G").ToString("0.00", CultureInfo.InvariantCulture), Num("tasa.R").ToString("0.00", CultureInfo.InvariantCulture), Num("tasa.A").ToString("0.00", CultureInfo.InvariantCulture), "")
            Case 88 ' date DDMMYY, time HHMM
                Dim nueva = Date.ParseExact(Campo(c, 0) & Campo(c, 1).PadRight(4, "0"c).Substring(0, 4), "ddMMyyHHmm", CultureInfo.InvariantCulture)
                PonNum("desfase", Num("desfase") + (nueva - Ahora()).TotalSeconds)
                Return Ok()
            Case 72 ' open non-fiscal
                If doc <> "" Then Return Err("21")
                E("doc") = "N"
                Return Ok()
            Case 73 ' non-fiscal text
                If doc <> "N" Then Return Err("21")
                Return Ok()
            Case 74 ' close non-fiscal
                If doc = "N" Then E("doc") = ""
                Return Ok()
            Case 64 ' open invoice (field 7 "N") or credit note ("D")
                If doc <> "" Then Return Err("21")
                If Campo(c, 0) = "" Or Campo(c, 1) = "" Then Return Err(If(Campo(c, 0) = "", "01", "02"))
                E("doc") = If(Campo(c, 7) = "D", "C", "F")
                For Each k In {"E", "P", "R", "G", "A", "extra"}
                    PonNum("doc." & k, 0)
                Next
                E("doc.parcial") = ""
                Return Ok()
            Case 66 ' item: name, quantity, price, tax class, M
                If doc <> "F" And doc <> "C" Or Txt("doc.parcial") <> "" Then Return Err("21")
                Dim cant = Cifra(Campo(c, 1), 3), precio = Cifra(Campo(c, 2), 2), clase = Campo(c, 3)
                If cant <= 0 Then Return Err("3D")
                If Not "EPRGA".Contains(clase) Or clase = "" Then Return Err("04")
                PonNum("doc." & clase, Num("doc." & clase) + Math.Round(cant * precio, 2))
                Return Ok()
            Case 65 ' extra line
                If doc <> "F" And doc <> "C" Then Return Err("21")
                Return Ok()
            Case 67 ' subtotal: E, P, R (+tax), G (+tax), A (+tax), total
                If doc <> "F" And doc <> "C" Then Return Err("21")
                Dim t = Function(k As String) Num("doc." & k).ToString("0.00", CultureInfo.InvariantCulture)
                Dim i = Function(k As String) Math.Round(Num("doc." & k) * Tasa(k) / 100, 2).ToString("0.00", CultureInfo.InvariantCulture)
                Return New List(Of String) From {t("E"), t("P"), t("R"), i("R"), "", t("G"), i("G"), "", t("A"), i("A"), "", Total().ToString("0.00", CultureInfo.InvariantCulture)}
            Case 68 ' cancel ("", "", "C"), discount ("", pct, "P", class), IGTF ("", amount, "I", "I")
                If doc <> "F" And doc <> "C" Then Return Err("21")
                If Campo(c, 2) = "C" Then
                    Anotar("#" & vbTab & "documento anulado")
                    E("doc") = ""
                ElseIf Campo(c, 2) = "P" Then
                    Dim k = Campo(c, 3)
                    PonNum("doc." & k, Num("doc." & k) * (1 - Cifra(Campo(c, 1), 2) / 100))
                ElseIf Campo(c, 2) = "I" Then
                    PonNum("doc.extra", Num("doc.extra") + Cifra(Campo(c, 1), 2))
                Else
                    Return Err("03")
                End If
                Return Ok()
            Case 69 ' close: A partial (totals), E total (the number)
                If doc <> "F" And doc <> "C" Then Return Err("21")
                If Campo(c, 0) = "A" Then E("doc.parcial") = "1" : Return Ok()
                Dim clave = If(doc = "C", "nc", "factura")
                PonNum(clave, Num(clave) + 1)
                PonNum(If(doc = "C", "dia.notascredito", "dia.ventas"), Num(If(doc = "C", "dia.notascredito", "dia.ventas")) + Total())
                Anotar("#" & vbTab & "cierre " & clave & " " & CInt(Num(clave)) & " total " & Total().ToString("0.00", CultureInfo.InvariantCulture))
                E("doc") = ""
                Return Ok(CInt(Num(clave)).ToString("00000000"))
            Case 57 ' reports: X or Z
                If doc <> "" Then Return Err("21")
                Dim linea = "ventas " & Num("dia.ventas").ToString("0.00", CultureInfo.InvariantCulture) & " notascredito " & Num("dia.notascredito").ToString("0.00", CultureInfo.InvariantCulture) &
                            " ult.factura " & CInt(Num("factura")) & " ult.nc " & CInt(Num("nc"))
                If Campo(c, 0) = "Z" Then
                    PonNum("z", Num("z") + 1)
                    E("zeta." & CInt(Num("z"))) = Ahora().ToString("yyMMdd") & " " & linea
                    Anotar("#" & vbTab & "reporte Z " & CInt(Num("z")) & " " & linea)
                    PonNum("dia.ventas", 0) : PonNum("dia.notascredito", 0)
                ElseIf Campo(c, 0) = "X" Then
                    Anotar("#" & vbTab & "reporte X " & linea)
                Else
                    Return Err("01")
                End If
                Return Ok()
            Case 59, 58, 61, 60 ' fiscal memory / audit memory by number or date (YYMMDD)
                If doc <> "" Then Return Err("21")
                Dim porFecha = (cmd = 58 Or cmd = 60)
                For n = 1 To CInt(Num("z"))
                    Dim z = Txt("zeta." & n)
                    If z = "" Then Continue For
                    Dim dentro = If(porFecha, String.Compare(z.Substring(0, 6), Campo(c, 0)) >= 0 AndAlso String.Compare(z.Substring(0, 6), Campo(c, 1)) <= 0,
                                    n >= Val(Campo(c, 0)) AndAlso n <= Val(Campo(c, 1)))
                    If dentro Then Anotar("#" & vbTab & "Z " & n & " " & z)
                Next
                Return Ok()
            Case 70, 80, 75, 123 ' barcode, paper feed, cut, drawer
                Return Ok()
        End Select
        Return Err("0")
    End Function

    Private Function Total() As Double
        Dim t As Double = Num("doc.extra")
        For Each k In {"E", "P", "R", "G", "A"}
            t += Math.Round(Num("doc." & k) * (1 + Tasa(k) / 100), 2)
        Next
        Return Math.Round(t, 2)
    End Function

End Class

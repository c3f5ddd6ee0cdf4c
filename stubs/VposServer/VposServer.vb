' STAND-IN: this program stands in for the local card-terminal service ("VPos" web server of the payment
' terminal) that Colegios' Vpos_msEnlace.vb calls. No real terminal, bank or card is involved: it keeps its
' own lot of transactions, sequence and authorization numbers and writes the vouchers as text files.
'
' Usage: VposServer.exe [port (default 8085)] [voucher folder (default ./vouchers)] [lot limit in minor units]
' Protocol (as Vpos_msEnlace sends it): POST http://localhost:<port>/vpos/metodo with a flat JSON object;
' "{}" is a status probe; otherwise "accion" is one of tarjeta, tecladoAbierto, cheque, anulacion,
' preautorizacionCompletitud, avanceEfectivo, avanceRetiro, consumoAjuste, compraServicio, servicio,
' precierre, cierre, imprimeUltimoVoucher, imprimeUltimoVoucherP, ultimoCierre, miscelaneos, with
' "montoTransaccion" (minor units), "montoAvanceRetiro", "cedula", "numSeq". The reply is a flat JSON object
' whose keys come in the order the client reads them by position (codRespuesta first); values never hold
' commas or colons because the client splits the reply on them.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Friend Module VposStandIn
    Private Class Transaccion
        Public Seq As Integer
        Public Accion As String
        Public Monto As Long
        Public Avance As Long
        Public Cedula As String
        Public Autorizacion As String
        Public Anulada As Boolean
        Public Voucher As String
    End Class

    Private Puerto As Integer = 8085
    Private Carpeta As String = ""
    Private LimiteLote As Long = 1000000000000L
    Private Secuencia As Integer = 0
    Private Lote As Integer = 1
    Private ReadOnly LoteActual As New List(Of Transaccion)
    Private UltimoAprobado As String = ""
    Private UltimoProcesado As String = ""
    Private UltimoCierre As String = ""
    Private Const Terminal As String = "VT000001"
    Private Const Afiliacion As String = "000000001"

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then Puerto = CInt(args(0))
        Carpeta = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vouchers"))
        If args.Length > 2 Then LimiteLote = CLng(args(2))
        Directory.CreateDirectory(Carpeta)
        CargarEstado()
        Dim oyente As New HttpListener()
        oyente.Prefixes.Add("http://localhost:" & Puerto & "/vpos/")
        oyente.Prefixes.Add("http://127.0.0.1:" & Puerto & "/vpos/")
        oyente.Start()
        Console.WriteLine("VposServer (stand-in) escuchando en el puerto " & Puerto & ", vouchers en " & Carpeta)
        Do
            Dim ctx As HttpListenerContext = oyente.GetContext()
            Try
                Dim cuerpo As String
                Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    cuerpo = lector.ReadToEnd()
                End Using
                Dim respuesta As String
                If ctx.Request.HttpMethod <> "POST" Or Not ctx.Request.Url.AbsolutePath.EndsWith("/vpos/metodo") Then
                    ctx.Response.StatusCode = 404
                    respuesta = ""
                Else
                    respuesta = Atender(LeerJson(cuerpo))
                    ctx.Response.StatusCode = 200
                End If
                Dim datos() As Byte = Encoding.UTF8.GetBytes(respuesta)
                ctx.Response.ContentType = "application/json;charset=utf-8"
                ctx.Response.ContentLength64 = datos.Length
                ctx.Response.OutputStream.Write(datos, 0, datos.Length)
                ctx.Response.OutputStream.Close()
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                Try
                    ctx.Response.StatusCode = 500
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Function LeerJson(ByVal texto As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(texto, """([^""]+)""\s*:\s*(""([^""]*)""|[^,}\s]+)")
            d(m.Groups(1).Value) = If(m.Groups(3).Success, m.Groups(3).Value, m.Groups(2).Value)
        Next
        Return d
    End Function

    Private Function Valor(ByVal d As Dictionary(Of String, String), ByVal clave As String) As String
        If d.ContainsKey(clave) Then Return d(clave)
        Return ""
    End Function

    Private Function Atender(ByVal d As Dictionary(Of String, String)) As String
        Dim accion As String = Valor(d, "accion")
        Select Case accion
            Case ""
                Return Respuesta("00", "SERVICIO ACTIVO LOTE " & Lote, Nothing, "")
            Case "tarjeta", "tecladoAbierto", "cheque", "preautorizacionCompletitud", "avanceEfectivo", "avanceRetiro", "consumoAjuste", "compraServicio", "servicio"
                Return Cobrar(accion, d)
            Case "anulacion"
                Return Anular(Valor(d, "numSeq"))
            Case "precierre"
                Return Respuesta("00", "PRECIERRE LOTE " & Lote, Nothing, EscribirCierre(False))
            Case "cierre"
                Dim archivo As String = EscribirCierre(True)
                Return Respuesta("00", "CIERRE REALIZADO", Nothing, archivo)
            Case "imprimeUltimoVoucher"
                If UltimoAprobado = "" Then Return Respuesta("25", "REG.NO LOCALIZADO", Nothing, "")
                Return RespuestaVoucher(UltimoAprobado)
            Case "imprimeUltimoVoucherP"
                If UltimoProcesado = "" Then Return Respuesta("25", "REG.NO LOCALIZADO", Nothing, "")
                Return RespuestaVoucher(UltimoProcesado)
            Case "ultimoCierre"
                If UltimoCierre = "" Then Return Respuesta("25", "REG.NO LOCALIZADO", Nothing, "")
                Return Respuesta("00", "ULTIMO CIERRE", Nothing, UltimoCierre)
            Case "miscelaneos"
                Return Respuesta("00", "CONFIGURACION TERMINAL " & Terminal, Nothing, "")
        End Select
        Return Respuesta("12", "TRANS.INVALIDA", Nothing, "")
    End Function

    Private Function Cobrar(ByVal accion As String, ByVal d As Dictionary(Of String, String)) As String
        Dim monto As Long = 0
        Dim avance As Long = 0
        Long.TryParse(Valor(d, "montoTransaccion"), monto)
        Long.TryParse(Valor(d, "montoAvanceRetiro"), avance)
        Secuencia += 1
        Dim t As New Transaccion With {.Seq = Secuencia, .Accion = accion, .Monto = monto, .Avance = avance, .Cedula = Valor(d, "cedula")}
        Dim codigo As String = "00"
        Dim mensaje As String = "APROBADA"
        If monto + avance <= 0 Then
            codigo = "13" : mensaje = "MONTO INVALIDO"
        ElseIf TotalLote() + monto + avance > LimiteLote Then
            codigo = "51" : mensaje = "FONDO INSUFICIENTE"
        End If
        If codigo = "00" Then
            t.Autorizacion = Format((Secuencia * 7919 + Lote * 104729) Mod 1000000, "000000")
            LoteActual.Add(t)
        End If
        t.Voucher = EscribirVoucher(t, codigo, mensaje)
        UltimoProcesado = t.Voucher
        If codigo = "00" Then UltimoAprobado = t.Voucher
        GuardarEstado()
        Return Respuesta(codigo, mensaje, t, "")
    End Function

    Private Function Anular(ByVal nseq As String) As String
        For Each t As Transaccion In LoteActual
            If CStr(t.Seq) = nseq And Not t.Anulada Then
                t.Anulada = True
                Dim anul As New Transaccion With {.Seq = t.Seq, .Accion = "anulacion", .Monto = t.Monto, .Avance = t.Avance, .Cedula = t.Cedula, .Autorizacion = t.Autorizacion}
                anul.Voucher = EscribirVoucher(anul, "00", "ANULACION APROBADA")
                UltimoProcesado = anul.Voucher
                UltimoAprobado = anul.Voucher
                GuardarEstado()
                Return Respuesta("00", "ANULACION APROBADA", anul, "")
            End If
        Next
        Return Respuesta("25", "REG.NO LOCALIZADO", Nothing, "")
    End Function

    Private Function TotalLote() As Long
        Dim s As Long = 0
        For Each t As Transaccion In LoteActual
            If Not t.Anulada Then s += t.Monto + t.Avance
        Next
        Return s
    End Function

    Private Function EscribirVoucher(ByVal t As Transaccion, ByVal codigo As String, ByVal mensaje As String) As String
        Dim archivo As String = Path.Combine(Carpeta, "voucher_" & Lote & "_" & t.Seq & "_" & t.Accion & ".txt")
        Dim l As New List(Of String) From {
            "TERMINAL VIRTUAL " & Terminal, "AFILIACION " & Afiliacion, "LOTE " & Lote & "  SECUENCIA " & t.Seq,
            "FECHA " & Now.ToString("dd/MM/yyyy") & "  HORA " & Now.ToString("HH:mm:ss"),
            UCase(t.Accion), "MONTO " & (t.Monto / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture)}
        If t.Avance > 0 Then l.Add("AVANCE " & (t.Avance / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
        If t.Cedula <> "" Then l.Add("C.I. " & t.Cedula)
        l.Add("AUTORIZACION " & t.Autorizacion)
        l.Add(codigo & " " & mensaje)
        File.WriteAllLines(archivo, l)
        Return archivo
    End Function

    Private Function EscribirCierre(ByVal cerrar As Boolean) As String
        Dim archivo As String = Path.Combine(Carpeta, If(cerrar, "cierre_", "precierre_") & Lote & ".txt")
        Dim l As New List(Of String) From {If(cerrar, "CIERRE", "PRECIERRE") & " DE LOTE " & Lote, "TERMINAL " & Terminal}
        Dim n As Integer = 0
        For Each t As Transaccion In LoteActual
            l.Add(t.Seq & " " & UCase(t.Accion) & " " & (t.Monto / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & If(t.Anulada, " ANULADA", ""))
            If Not t.Anulada Then n += 1
        Next
        l.Add("TRANSACCIONES " & n & "  TOTAL " & (TotalLote() / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
        File.WriteAllLines(archivo, l)
        If cerrar Then
            UltimoCierre = archivo
            LoteActual.Clear()
            Lote += 1
            Secuencia = 0
            GuardarEstado()
        End If
        Return archivo
    End Function

    Private Function RespuestaVoucher(ByVal archivo As String) As String
        Return Respuesta("00", "COPIA DE VOUCHER", Nothing, "", archivo)
    End Function

    Private Function Limpio(ByVal s As String) As String
        Return If(s, "").Replace(",", " ").Replace(":", " ").Replace("""", "")
    End Function

    ''' <summary>
    ''' The reply, keys in the order the client indexes them (see Vpos_msEnlace.PreparaErrorXY).
    ''' </summary>
    Private Function Respuesta(ByVal codigo As String, ByVal mensaje As String, ByVal t As Transaccion, ByVal archivoCierre As String, Optional ByVal voucher As String = Nothing) As String
        Dim seq As Integer = 0, monto As String = "", avance As String = "", ced As String = "", aut As String = "", tipo As String = "", ref As String = ""
        If t IsNot Nothing Then
            seq = t.Seq : monto = CStr(t.Monto) : avance = CStr(t.Avance) : ced = t.Cedula : aut = t.Autorizacion
            tipo = If(t.Accion = "cheque", "CHEQUE", If(t.Accion = "tecladoAbierto", "TDC", "TARJETA"))
            ref = Lote & Format(t.Seq, "0000")
            voucher = t.Voucher
        End If
        Dim campos As New List(Of String) From {
            Par("codRespuesta", codigo), Par("mensajeRespuesta", mensaje), Par("nombreVoucher", If(voucher, "")), """numSeq"":" & seq,
            Par("numeroTarjeta", ""), Par("cedula", ced), Par("montoTransaccion", monto), Par("montoAvance", avance), Par("montoServicios", ""),
            Par("montoServiciosAprobado", ""), Par("tipoCuenta", ""), Par("tipoTarjeta", tipo), Par("fechaExpiracion", ""), """existeCopiaVoucher"":" & If(voucher <> "", "true", "false"),
            Par("fechaTransaccion", Now.ToString("dd/MM/yyyy")), Par("horaTransaccion", Now.ToString("HHmmss")), Par("terminalVirtual", Terminal),
            Par("tipoTransaccion", If(t Is Nothing, "", t.Accion)), Par("numeroAutorizacion", aut), Par("codigoAfiliacion", Afiliacion), Par("tid", Terminal),
            Par("numeroReferencia", ref), Par("nombreAutorizador", "STANDIN"), Par("codigoAdquiriente", "000"), Par("numeroLote", CStr(Lote)),
            Par("tipoProducto", tipo), Par("bancoEmisorCheque", ""), Par("numeroCuenta", ""), Par("numeroCheque", ""), Par("archivoCierre", archivoCierre)}
        Return "{" & String.Join(",", campos) & "}"
    End Function

    Private Function Par(ByVal clave As String, ByVal valor As String) As String
        ' Paths keep their separators; only commas and quotes (which would break the client's split) go.
        Dim v As String = If(valor, "")
        If clave <> "nombreVoucher" And clave <> "archivoCierre" Then v = Limpio(v) Else v = v.Replace(",", " ").Replace("""", "")
        Return """" & clave & """:""" & v.Replace("\", "\\") & """"
    End Function

    Private Function ArchivoEstado() As String
        Return Path.Combine(Carpeta, "estado.txt")
    End Function

    Private Sub GuardarEstado()
        Dim l As New List(Of String) From {"lote=" & Lote, "secuencia=" & Secuencia, "ultimocierre=" & UltimoCierre}
        For Each t As Transaccion In LoteActual
            l.Add(String.Join(";", t.Seq, t.Accion, t.Monto, t.Avance, t.Cedula, t.Autorizacion, t.Anulada, t.Voucher))
        Next
        File.WriteAllLines(ArchivoEstado(), l)
    End Sub

    Private Sub CargarEstado()
        If Not File.Exists(ArchivoEstado()) Then Exit Sub
        For Each linea As String In File.ReadAllLines(ArchivoEstado())
            If linea.StartsWith("lote=") Then
                Lote = CInt(linea.Substring(5))
            ElseIf linea.StartsWith("secuencia=") Then
                Secuencia = CInt(linea.Substring(10))
            ElseIf linea.StartsWith("ultimocierre=") Then
                UltimoCierre = linea.Substring(13)
            Else
                Dim p() As String = linea.Split(";"c)
                If p.Length >= 8 Then LoteActual.Add(New Transaccion With {.Seq = CInt(p(0)), .Accion = p(1), .Monto = CLng(p(2)), .Avance = CLng(p(3)), .Cedula = p(4), .Autorizacion = p(5), .Anulada = CBool(p(6)), .Voucher = p(7)})
            End If
        Next
    End Sub
End Module

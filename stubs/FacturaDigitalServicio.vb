' Stand-in for the electronic-invoice SOAP service (country 170; an outside server that cannot be
' had). It listens on 127.0.0.1 (HttpListener), answers the operations Enviar (the document ->
' DocumentResponse) and CargarAdjuntos (a file for a document -> UploadAttachmentResponse) of the
' contracts in src/ServiceDemoEnviarArchivo and src/ServiceDemoAdjuntos, checks the tokens and the
' document, numbers accepted documents from its own counter per document type and keeps its
' state in FACTURA_DIGITAL_STANDIN_DIR (default <temp>/facturadigital-standin): state.txt
' (counters), documentos.log (one line per document) and adjuntos/ (the files received).
' The program FacturaDigitalService (stubs/FacturaDigitalService) runs it.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Simulates the invoice service over HTTP. Iniciar starts a background thread running Escuchar,
''' which reads each request body and passes it to Atender. Atender takes the operation from the
''' first child of the SOAP Body and runs Enviar or CargarAdjuntos under a lock on the class type,
''' so every instance in the process shares one lock around the state files. Respuesta then wraps
''' the returned fields in the reply envelope, in ordinal key order. CargarAdjuntos only accepts a
''' document number found in the third column of documentos.log, which is prefix and counter as
''' Enviar writes them, so a document must be sent before its file. Any exception, including an
''' unknown operation or an unparsable envelope, becomes an HTTP 500 with no body.
''' </summary>
Public Class FacturaDigitalServicio

    Private Const NsSoap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const NsOp As String = "http://tempuri.org/"
    Private Const NsResp As String = "http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Response"
    Private Const NsArr As String = "http://schemas.microsoft.com/2003/10/Serialization/Arrays"

    Public Shared Property Carpeta As String = If(Environment.GetEnvironmentVariable("FACTURA_DIGITAL_STANDIN_DIR"),
                                                  Path.Combine(Path.GetTempPath(), "facturadigital-standin"))

    ''' <summary>Company tokens the service accepts; empty accepts any non-empty pair.</summary>
    Public Property TokenEmpresa As String = ""
    Public Property TokenPassword As String = ""

    Private ReadOnly Oyente As New HttpListener

    ''' <summary>Listens on 127.0.0.1 only, at the port of prefijo (e.g. "http://127.0.0.1:8093/").</summary>
    Public Sub Iniciar(ByVal prefijo As String)
        Oyente.Prefixes.Add("http://127.0.0.1:" & New Uri(prefijo).Port & "/")
        Oyente.Start()
        Dim hilo As New Threading.Thread(AddressOf Escuchar) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Public Sub Detener()
        Oyente.Close()
    End Sub

    Private Sub Escuchar()
        While Oyente.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Oyente.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Dim cuerpo As String
                Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    cuerpo = lector.ReadToEnd()
                End Using
                Dim respuesta As String = Atender(cuerpo)
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(respuesta)
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.KeepAlive = False
                ctx.Response.ContentLength64 = bytes.Length
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Catch ex As Exception
                Try
                    ctx.Response.StatusCode = 500
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        End While
    End Sub

    ''' <summary>Answers one SOAP request envelope.</summary>
    Private Function Atender(ByVal sobre As String) As String
        Dim doc = XDocument.Parse(sobre)
        Dim op = doc.Root.Elements().First(Function(x) x.Name.LocalName = "Body").Elements().First()
        SyncLock GetType(FacturaDigitalServicio)
            Select Case op.Name.LocalName
                Case "Enviar" : Return Respuesta("Enviar", Enviar(op))
                Case "CargarAdjuntos" : Return Respuesta("CargarAdjuntos", CargarAdjuntos(op))
            End Select
        End SyncLock
        Throw New InvalidOperationException("Operación desconocida " & op.Name.LocalName)
    End Function

    Private Shared Function Hijo(ByVal e As XElement, ByVal nombre As String) As XElement
        If e Is Nothing Then Return Nothing
        Return e.Elements().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
    End Function

    Private Shared Function Valor(ByVal e As XElement, ByVal ParamArray ruta As String()) As String
        For Each n In ruta
            e = Hijo(e, n)
        Next
        If e Is Nothing Then Return ""
        Return e.Value.Trim
    End Function

    Private Function TokensValidos(ByVal op As XElement) As Boolean
        Dim t = Valor(op, "tokenEmpresa"), p = Valor(op, "tokenPassword")
        If t = "" Or p = "" Then Return False
        Return (TokenEmpresa = "" OrElse t = TokenEmpresa) AndAlso (TokenPassword = "" OrElse p = TokenPassword)
    End Function

    Private Shared Function Numero(ByVal s As String) As Double
        Dim d As Double
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
        Return Double.NaN
    End Function

    ''' <summary>Checks the document; numbers and records it when valid.</summary>
    Private Function Enviar(ByVal op As XElement) As List(Of KeyValuePair(Of String, Object))
        Dim errores As New List(Of String)
        Dim fac = Hijo(op, "factura")
        If Not TokensValidos(op) Then
            errores.Add("Token de empresa o clave inválidos")
        ElseIf fac Is Nothing OrElse fac.Attributes().Any(Function(a) a.Name.LocalName = "nil" AndAlso a.Value = "true") Then
            errores.Add("No se recibió el documento")
        Else
            Dim tipo = Valor(fac, "tipoDocumento")
            If tipo <> "01" And tipo <> "91" And tipo <> "92" Then errores.Add("Tipo de documento inválido: " & tipo)
            If Valor(fac, "cliente", "nombreRazonSocial") = "" Then errores.Add("El documento no tiene cliente (nombreRazonSocial)")
            If Valor(fac, "cliente", "numeroDocumento") = "" Then errores.Add("El cliente no tiene número de documento (numeroDocumento)")
            If Valor(fac, "fechaEmision") = "" Then errores.Add("Falta la fecha de emisión")
            Dim lineas = Hijo(fac, "detalleDeFactura")
            If lineas Is Nothing OrElse Not lineas.Elements().Any() Then errores.Add("El documento no tiene líneas de detalle")
            Dim total = Numero(Valor(fac, "totalMonto"))
            If Double.IsNaN(total) OrElse total <= 0 Then errores.Add("El total del documento no es válido")
            If lineas IsNot Nothing Then
                For Each l In lineas.Elements()
                    If Valor(l, "descripcion") = "" Then errores.Add("Línea " & Valor(l, "secuencia") & ": falta la descripción")
                    If Not Numero(Valor(l, "cantidadUnidades")) > 0 Then errores.Add("Línea " & Valor(l, "secuencia") & ": cantidad inválida")
                Next
            End If
            If (tipo = "91" Or tipo = "92") AndAlso Valor(fac, "documentosReferenciados", "DocumentoReferenciado", "numeroDocumento") = "" Then
                errores.Add("La nota no indica el documento afectado")
            End If
        End If

        Dim r As New List(Of KeyValuePair(Of String, Object))
        Dim fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        If errores.Count > 0 Then
            r.Add(Par("codigo", "400"))
            r.Add(Par("esValidoDian", "false"))
            r.Add(Par("fechaRespuesta", fecha))
            r.Add(Par("mensaje", "Documento con errores en campos mandatorios"))
            r.Add(Par("mensajesValidacion", errores.ToArray))
            r.Add(Par("resultado", "Error"))
            Return r
        End If

        Dim tipoDoc = Valor(fac, "tipoDocumento")
        Dim archivoEstado = Path.Combine(Carpeta, "state.txt")
        Dim e = EstadoStandIn.Leer(archivoEstado)
        Dim n As Integer = If(e.ContainsKey("consecutivo." & tipoDoc), CInt(e("consecutivo." & tipoDoc)), 0) + 1
        e("consecutivo." & tipoDoc) = CStr(n)
        EstadoStandIn.Guardar(archivoEstado, e)
        Dim prefijo = Valor(fac, "rangoNumeracion")
        Dim semilla = prefijo & n & Valor(fac, "fechaEmision") & Valor(fac, "totalMonto") & Valor(fac, "cliente", "numeroDocumento")
        Dim cufe As String
        Using sha As SHA384 = SHA384.Create()
            cufe = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(semilla))).Replace("-", "").ToLowerInvariant()
        End Using
        File.AppendAllText(Path.Combine(Carpeta, "documentos.log"), fecha & vbTab & tipoDoc & vbTab & prefijo & n & vbTab & Valor(fac, "cliente", "numeroDocumento") & vbTab & Valor(fac, "totalMonto") & vbTab & cufe & vbLf)
        r.Add(Par("codigo", "200"))
        r.Add(Par("consecutivoDocumento", CStr(n)))
        r.Add(Par("cufe", cufe))
        r.Add(Par("esValidoDian", "true"))
        r.Add(Par("fechaRespuesta", fecha))
        r.Add(Par("mensaje", "Documento procesado correctamente"))
        r.Add(Par("nombre", prefijo & n))
        r.Add(Par("resultado", "Procesado"))
        r.Add(Par("tipoCufe", "CUFE-SHA384"))
        Return r
    End Function

    ''' <summary>Stores the file of a document already numbered here.</summary>
    Private Function CargarAdjuntos(ByVal op As XElement) As List(Of KeyValuePair(Of String, Object))
        Dim adj = Hijo(op, "adjunto")
        Dim nroDoc = Valor(adj, "numeroDocumento"), nombre = Valor(adj, "nombre"), formato = Valor(adj, "formato")
        Dim errores As New List(Of String)
        If Not TokensValidos(op) Then errores.Add("Token de empresa o clave inválidos")
        Dim log = Path.Combine(Carpeta, "documentos.log")
        Dim existe = File.Exists(log) AndAlso File.ReadAllLines(log).Any(Function(l) l.Split(ControlChars.Tab).Length > 2 AndAlso l.Split(ControlChars.Tab)(2) = nroDoc)
        If nroDoc = "" OrElse Not existe Then errores.Add("No existe el documento " & nroDoc)
        If nombre = "" Then errores.Add("Falta el nombre del archivo")
        Dim datos As Byte() = Nothing
        Try
            datos = Convert.FromBase64String(Valor(adj, "archivo"))
        Catch ex As Exception
        End Try
        If datos Is Nothing OrElse datos.Length = 0 Then errores.Add("El archivo está vacío")
        Dim r As New List(Of KeyValuePair(Of String, Object))
        If errores.Count > 0 Then
            r.Add(Par("codigo", "400"))
            r.Add(Par("mensaje", "Adjunto rechazado"))
            r.Add(Par("mensajesValidacion", errores.ToArray))
            r.Add(Par("resultado", "Error"))
            Return r
        End If
        Dim dir = Path.Combine(Carpeta, "adjuntos")
        Directory.CreateDirectory(dir)
        File.WriteAllBytes(Path.Combine(dir, nroDoc & "_" & nombre & If(formato = "", "", "." & formato)), datos)
        r.Add(Par("codigo", "200"))
        r.Add(Par("mensaje", "Adjunto cargado"))
        r.Add(Par("resultado", "Procesado"))
        Return r
    End Function

    Private Shared Function Par(ByVal k As String, ByVal v As Object) As KeyValuePair(Of String, Object)
        Return New KeyValuePair(Of String, Object)(k, v)
    End Function

    ''' <summary>The reply envelope; members go in alphabetical order, as the data contracts expect.</summary>
    Private Shared Function Respuesta(ByVal operacion As String, ByVal campos As List(Of KeyValuePair(Of String, Object))) As String
        Dim a As XNamespace = NsResp, b As XNamespace = NsArr, s As XNamespace = NsSoap, o As XNamespace = NsOp
        Dim resultado As New XElement(o + (operacion & "Result"),
                                      New XAttribute(XNamespace.Xmlns + "a", NsResp),
                                      New XAttribute(XNamespace.Xmlns + "i", "http://www.w3.org/2001/XMLSchema-instance"))
        For Each kv In campos.OrderBy(Function(x) x.Key, StringComparer.Ordinal)
            If TypeOf kv.Value Is String() Then
                resultado.Add(New XElement(a + kv.Key, New XAttribute(XNamespace.Xmlns + "b", NsArr),
                                           CType(kv.Value, String()).Select(Function(m) New XElement(b + "string", m))))
            Else
                resultado.Add(New XElement(a + kv.Key, kv.Value))
            End If
        Next
        Dim sobre As New XElement(s + "Envelope", New XAttribute(XNamespace.Xmlns + "s", NsSoap),
                                  New XElement(s + "Body", New XElement(o + (operacion & "Response"), resultado)))
        Return sobre.ToString(SaveOptions.DisableFormatting)
    End Function

End Class

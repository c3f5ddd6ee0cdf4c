' STAND-IN: this program stands in for the web SMS gateway that Colegios' SmsSMsg.vb posts to (the
' "Gateway SMS Web" provider of the mass-SMS window). No telephone network is involved: it keeps its own
' account (user and password given at start) and an outbox file where every accepted message is written.
'
' Usage: SmsGateway.exe [port (default 8095)] [user (default colegios)] [password (default colegios)] [outbox file
' (default ./outbox.txt)]
' Listens on 127.0.0.1 only. Protocol (as SmsSMsg sends it): POST http://127.0.0.1:<port>/sms/?phonenumber=..&Text=..&user=..&password=..
' with the same pairs also in the form body. The reply body is "200 / 1" when the message was accepted, "401"
' when the user or password is wrong and "400" when the number or the text is missing. Each accepted message
' is appended to the outbox as "date-time<TAB>number<TAB>text<TAB>sequence".
Imports System.Net
Imports System.Text
Imports System.IO

Friend Module SmsGatewayStandIn
    Private Puerto As Integer = 8095
    Private Usuario As String = "colegios"
    Private Clave As String = "colegios"
    Private Bandeja As String = ""
    Private Secuencia As Integer = 0

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then Puerto = CInt(args(0))
        If args.Length > 1 Then Usuario = args(1)
        If args.Length > 2 Then Clave = args(2)
        Bandeja = If(args.Length > 3, args(3), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "outbox.txt"))
        If File.Exists(Bandeja) Then Secuencia = File.ReadAllLines(Bandeja).Length
        Dim oyente As New HttpListener()
        oyente.Prefixes.Add("http://127.0.0.1:" & Puerto & "/sms/")
        oyente.Start()
        Console.WriteLine("SmsGateway (stand-in) escuchando en el puerto " & Puerto & ", bandeja " & Bandeja)
        Do
            Dim ctx As HttpListenerContext = oyente.GetContext()
            Dim respuesta As String
            Try
                Dim cuerpo As String
                Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    cuerpo = lector.ReadToEnd()
                End Using
                Dim datos As Dictionary(Of String, String) = Pares(ctx.Request.Url.Query.TrimStart("?"c))
                For Each par In Pares(cuerpo)
                    If Not datos.ContainsKey(par.Key) Then datos(par.Key) = par.Value
                Next
                respuesta = Procesar(datos)
            Catch ex As Exception
                respuesta = "500"
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(respuesta)
            ctx.Response.StatusCode = 200
            ctx.Response.ContentType = "text/plain"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.OutputStream.Close()
        Loop
    End Sub

    Private Function Pares(ByVal texto As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each par As String In texto.Split("&"c)
            If par = "" Then Continue For
            Dim i As Integer = par.IndexOf("="c)
            Dim clave As String = If(i < 0, par, par.Substring(0, i))
            Dim valor As String = If(i < 0, "", par.Substring(i + 1))
            d(Uri.UnescapeDataString(clave.Replace("+", " "))) = Uri.UnescapeDataString(valor.Replace("+", " "))
        Next
        Return d
    End Function

    Private Function Valor(ByVal d As Dictionary(Of String, String), ByVal clave As String) As String
        Dim v As String = ""
        If d.TryGetValue(clave, v) Then Return v
        Return ""
    End Function

    Private Function Procesar(ByVal d As Dictionary(Of String, String)) As String
        If Valor(d, "user") <> Usuario Or Valor(d, "password") <> Clave Then Return "401"
        Dim numero As String = Valor(d, "phonenumber").Trim()
        Dim texto As String = Valor(d, "Text")
        If numero = "" Or texto = "" Then Return "400"
        Secuencia += 1
        File.AppendAllText(Bandeja, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & numero & vbTab & texto.Replace(vbCr, " ").Replace(vbLf, " ") & vbTab & Secuencia & vbLf, New UTF8Encoding(False))
        Console.WriteLine("SMS " & Secuencia & " a " & numero)
        Return "200 / 1"
    End Function
End Module

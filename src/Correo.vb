Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The program's cipher pair (eLoad.ini credentials, company RIF, payment logs), the SHA-256 hash
''' of the integrity checks, and the mail settings and sending.
''' </summary>
Public Class Correo

    Private Const LlaveHex As String = "c0dd25d76b0484b86787f931cccd305b"
    Private Const VectorHex As String = "4c1033aabe464689217baa845a071b46"

    ''' <summary>
    ''' The mail settings are one ChrW(166)-joined string (from, server, port, user, password,
    ''' recipient, SSL...) stored encrypted in this file of the institution.
    ''' </summary>
    Private Function ArchivoCorreo() As String
        Return RutaMain.ToString & EmpFolder & "Data\mcorreo.dat"
    End Function

    Private Shared Function HexaBytes(ByVal hx As String) As Byte()
        Dim b(hx.Length \ 2 - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            b(i) = Convert.ToByte(hx.Substring(i * 2, 2), 16)
        Next
        Return b
    End Function

    Private Shared Function NuevoAes() As Aes
        Dim ae As Aes = Aes.Create()
        ae.KeySize = 128
        ae.Mode = CipherMode.CBC
        ae.Padding = PaddingMode.PKCS7
        ae.Key = HexaBytes(LlaveHex)
        ae.IV = HexaBytes(VectorHex)
        Return ae
    End Function

    ''' <summary>
    ''' AES-128-CBC (PKCS7) of the UTF-8 text, as Base64. An empty text stays empty.
    ''' </summary>
    Public Function EncriptarCadena(ByVal cadena As String) As String
        If String.IsNullOrEmpty(cadena) Then Return ""
        Using ae As Aes = NuevoAes()
            Dim datos As Byte() = Encoding.UTF8.GetBytes(cadena)
            Return Convert.ToBase64String(ae.CreateEncryptor().TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

    ''' <summary>
    ''' Inverse of EncriptarCadena. An empty text, or one that is not such a cipher text, gives "".
    ''' </summary>
    Public Function DesEncriptarCadena(ByVal cadena As String) As String
        If String.IsNullOrEmpty(cadena) Then Return ""
        Try
            Using ae As Aes = NuevoAes()
                Dim datos As Byte() = Convert.FromBase64String(Trim(cadena))
                Return Encoding.UTF8.GetString(ae.CreateDecryptor().TransformFinalBlock(datos, 0, datos.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Lower-case hex SHA-256 of the UTF-8 text, equal to MySQL SHA2(text,256).
    ''' </summary>
    Public Function ObtenerHashSHA256(ByVal cadena As String) As String
        Using sh As SHA256 = SHA256.Create()
            Dim hs As Byte() = sh.ComputeHash(Encoding.UTF8.GetBytes(cadena))
            Dim sb As New StringBuilder
            For Each b As Byte In hs
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString
        End Using
    End Function

    ''' <summary>
    ''' Drops markup from the text and URL-encodes it for a form body.
    ''' </summary>
    Public Function CleanStringHtml(ByVal cadena As String) As String
        Dim limpio As String = System.Text.RegularExpressions.Regex.Replace(cadena, "<[^>]*>", "")
        Return System.Web.HttpUtility.UrlEncode(System.Web.HttpUtility.HtmlDecode(limpio))
    End Function

    ''' <summary>
    ''' Stored mail settings, or "" when none are stored.
    ''' </summary>
    Public Function Open_Correo() As String
        Try
            If Not File.Exists(ArchivoCorreo()) Then Return ""
            Return DesEncriptarCadena(File.ReadAllText(ArchivoCorreo()))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function Save_Correo(ByVal datos As String) As Boolean
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(ArchivoCorreo()))
            File.WriteAllText(ArchivoCorreo(), EncriptarCadena(datos))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the mail page header (company data) as carpeta &amp; n &amp; ".php"; Enviar_correo puts it
    ''' at the top of every mail.
    ''' </summary>
    Public Sub Made_php_Conf(ByVal carpeta As String, ByVal n As Integer, ByVal encabezado As String)
        Try
            Directory.CreateDirectory(carpeta)
            File.WriteAllText(carpeta & n & ".php", encabezado, Encoding.UTF8)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Made_php_Conf")
        End Try
    End Sub

    ''' <summary>
    ''' Sends an HTML mail with the stored settings; an empty recipient sends to the stored
    ''' recipient. Attachments are sent when their files exist. False when no settings are stored or
    ''' the server refuses.
    ''' </summary>
    Public Function Enviar_correo(ByVal para As String, ByVal asunto As String, ByVal cuerpo As String, ByVal adjunto1 As String, ByVal adjunto2 As String) As Boolean
        Dim raz As String = Open_Correo()
        If raz = "" Then Return False
        Try
            Dim vdata As String() = Split(raz, ChrW(166))
            If para = "" Then para = vdata(5)
            Dim encabezado As String = RutaMain.ToString & EmpFolder & "Resources\1.php"
            If File.Exists(encabezado) Then cuerpo = File.ReadAllText(encabezado) & cuerpo
            Using msg As New MailMessage()
                msg.From = New MailAddress(vdata(0))
                For Each dest As String In Split(Replace(para, ",", ";"), ";")
                    If Trim(dest) <> "" Then msg.To.Add(Trim(dest))
                Next
                msg.Subject = asunto
                msg.Body = cuerpo
                msg.IsBodyHtml = True
                For Each adj As String In {adjunto1, adjunto2}
                    If adj <> "" AndAlso File.Exists(adj) Then msg.Attachments.Add(New Attachment(adj))
                Next
                Using smtp As New SmtpClient(vdata(1), CInt(Val(vdata(2))))
                    smtp.EnableSsl = (Val(vdata(6)) = 1)
                    If vdata(3) <> "" Then smtp.Credentials = New System.Net.NetworkCredential(vdata(3), vdata(4))
                    smtp.Send(msg)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Enviar_correo")
            Return False
        End Try
    End Function

End Class

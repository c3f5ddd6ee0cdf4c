' Sends SMS messages through an HTTP provider and keeps two per-service text files, a
' configuration file and a history file, in a "Servicios" folder under RutaMain and EmpFolder.
' EnviarSMSDone builds a form-encoded string and passes it to PostComProcesar, which posts it and
' hands the response body to AdmnistraResultado for a true or false verdict. Each file has a
' reader and a writer that build the same path, so any change to the path has to be made in both.
' The history reader fills a DataGridView with one row per pipe-separated line.
Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Xml.Serialization

Public Class SmsSMsg

    ''' <summary>
    ''' Supplies the provider names, and only the entry at index 1 is handled by EnviarSMSDone.
    ''' </summary>
    Private ListadosProd As New Global.Colegios.Prod_listados
    ''' <summary>
    ''' Supplies CleanStringHtml, which the message text goes through in place of the UrlEncode used
    ''' on the other fields.
    ''' </summary>
    Dim ns As New Global.Colegios.Correo


    ''' <summary>
    ''' Returns True only when the service name matches provider index 1 and the post succeeds. Any
    ''' other service name returns False without a network call.
    ''' </summary>
    Friend Function EnviarSMSDone(ElMensajeToSend As String, NpServiceName As String, NuserSms As String, UrlLinkSms As String,
                              NpassSms As String, PhoneNumber As String) As Boolean

        Dim lnktoGO As String = ""
        Dim enviado As Boolean = False

        If NpServiceName = ListadosProd.DevSMSProvidersSTR(1) Then
            ElMensajeToSend = ReemP(ElMensajeToSend)
            Dim datosEnvio As New StringBuilder()
            datosEnvio.Clear()

            ' Commas and semicolons are removed from the number, and commas and CRLF from the
            ' text; each value is URL-encoded before the pairs are joined with "&".
            datosEnvio.Append("phonenumber=" & HttpUtility.UrlEncode(PhoneNumber.Replace(",", "").Replace(";", "")) & "&Text=" & ns.CleanStringHtml(ElMensajeToSend.Replace(",", "").Replace(vbCrLf, " ")) & "&user=" & HttpUtility.UrlEncode(NuserSms) & "&password=" & HttpUtility.UrlEncode(NpassSms))
            ' The trailing "?" makes the form string a query as well, because PostComProcesar
            ' appends it: a UrlLinkSms of "X" becomes "X?phonenumber=...&Text=...".
            lnktoGO = UrlLinkSms & "?"
            enviado = PostComProcesar(lnktoGO, datosEnvio.ToString())
        End If

        Return enviado
    End Function


    ''' <summary>
    ''' Concatenates the non-blank lines with no separator, so the lines "a", "", "b" yield "ab". A
    ''' missing file or any read error yields "".
    ''' </summary>
    Public Function OpenConfDatos(NpServiceName As String) As String

        Dim ruta As String
        ruta = RutaMain.ToString() & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"
        Try
            If Not My.Computer.FileSystem.FileExists(ruta) Then
                Return ""
            End If

            Dim datos As String = ""
            Using lines As New StreamReader(ruta, Encoding.UTF8)
                Do While lines.Peek() >= 0
                    Dim rline As String = lines.ReadLine()
                    If Not String.IsNullOrWhiteSpace(rline) Then
                        datos = datos + rline
                    End If
                Loop
            End Using
            Return datos
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces the whole file with toprint plus a line break, which OpenConfDatos drops on
    ''' reading. Returns False on any IO error, such as a missing Servicios folder.
    ''' </summary>
    Public Function Save_ConfDatos(NpServiceName As String, toprint As String) As Boolean

        Dim ruta As String

        ruta = RutaMain.ToString() & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"

        Try
            Using AddWriter As New StreamWriter(ruta, False, Encoding.UTF8)
                AddWriter.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Function PostComProcesar(laadressStr As String, paramSTR As String) As Boolean
        ' paramSTR travels twice, once in the URL here and once as the UTF-8 body written below.
        Dim solicitud As WebRequest = WebRequest.Create(laadressStr & paramSTR)
        solicitud.Method = "POST"
        solicitud.ContentType = "application/x-www-form-urlencoded"
        Dim codificacion As New UTF8Encoding
        Dim bytesDatos As Byte() = codificacion.GetBytes(paramSTR)

        Try
            Using newstream As Stream = solicitud.GetRequestStream()

                newstream.Write(bytesDatos, 0, bytesDatos.Length)
            End Using
            ' HttpWebRequest throws WebException for error statuses, so those reach the Catch and
            ' return False.
            Dim respons As WebResponse = solicitud.GetResponse()
            Dim resultwww As Boolean = False
            Dim estado_resp As Integer = DirectCast(respons, HttpWebResponse).StatusCode
            Dim lector As New StreamReader(respons.GetResponseStream())
            Dim respuesta As String = lector.ReadToEnd()
            respons.Close()

            ' Only status 200 gets the body checked; other success codes such as 201 return False.
            If estado_resp = 200 Then
                resultwww = AdmnistraResultado(respuesta)
            End If

            Return resultwww
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function AdmnistraResultado(result As String) As Boolean
        Dim permitdo As Boolean = False

        ' The comparison is exact, so only "200 / 1" gives True. "401", and any other text
        ' including one with a trailing newline, gives False.
        If result = "200 / 1" Then
            permitdo = True
        ElseIf result = "401" Then
            permitdo = False
        End If
        Return permitdo
    End Function

    Public Function OpenHIstoric(NpServiceName As String, objtt As Object) As Boolean

        Dim ruta As String
        ruta = RutaMain.ToString() & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"
        Try
            Dim cargado As Boolean = False
            ' objtt must be a DataGridView, or the cast throws and False is returned. The grid is
            ' cleared before the file check, so a missing file also leaves it empty.
            Dim data1trans As DataGridView = CType(objtt, DataGridView)
            data1trans.Rows.Clear()
            If Not My.Computer.FileSystem.FileExists(ruta) Then
                Return False
            End If


            Using lines As New StreamReader(ruta, Encoding.UTF8)
                Do While lines.Peek() >= 0
                    Dim rline As String = lines.ReadLine()
                    If Not String.IsNullOrWhiteSpace(rline) Then

                        ' Each field lands in the next column in order, e.g. "a|b|c" fills three
                        ' cells.
                        Dim campos() As String = Split(rline, "|")

                        data1trans.Rows.Add(campos)

                    End If
                Loop
            End Using
            ' True only when at least one row was added.
            If data1trans.RowCount > 0 Then
                cargado = True
            End If
            Return cargado
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the whole history, so the caller must pass every row with its fields joined by
    ''' "|" for OpenHIstoric to read back.
    ''' </summary>
    Public Function Save_Historic(NpServiceName As String, toprint As String) As Boolean

        Dim ruta As String

        ruta = RutaMain.ToString() & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"

        Try
            Using AddWriter As New StreamWriter(ruta, False, Encoding.UTF8)
                AddWriter.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

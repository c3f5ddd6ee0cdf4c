Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Xml.Serialization

''' <summary>
''' Sends SMS through a web gateway and keeps, per service name, a settings file and a send-history
''' file under the Servicios folder.
''' </summary>
Public Class SmsSMsg

    Private ListadosProd As New Global.Colegios.Prod_listados
    Dim ns As New Global.Colegios.Correo


    Friend Function EnviarSMSDone(ElMensajeToSend As String, NpServiceName As String, NuserSms As String, UrlLinkSms As String,
                              NpassSms As String, PhoneNumber As String) As Boolean

        Dim lnktoGO As String = ""
        Dim rfwl As Boolean = False

        ' Only the provider at index 1 of DevSMSProvidersSTR is handled; any other name returns
        ' False without sending.
        If NpServiceName = ListadosProd.DevSMSProvidersSTR(1) Then
            ElMensajeToSend = ReemP(ElMensajeToSend)
            Dim datosEnvio As New StringBuilder()
            datosEnvio.Clear()

            ' Commas and semicolons are removed from the number, and commas and CRLF from the
            ' text, before the pairs are joined with "&".
            datosEnvio.Append("phonenumber=" & PhoneNumber.Replace(",", "").Replace(";", "") & "&Text=" & ns.CleanStringHtml(ElMensajeToSend.Replace(",", "").Replace(vbCrLf, " ")) & "&user=" & NuserSms & "&password=" & NpassSms)
            lnktoGO = UrlLinkSms & "?"
            ' PostComProcesar appends these parameters to the URL after "?" and also writes them
            ' as the form body.
            rfwl = PostComProcesar(lnktoGO, datosEnvio.ToString())
        End If

        Return rfwl
    End Function


    Public Function OpenConfDatos(NpServiceName As String) As String

        Dim tst As String
        ' Blank lines are skipped and the rest are joined with no separator, so "a", "", "b" reads
        ' back as "ab". A missing file gives "".
        tst = RutaMain.ToString() & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"
        Try
            If Not My.Computer.FileSystem.FileExists(tst) Then
                Return ""
            End If

            Dim truk As String = ""
            Using lines As New StreamReader(tst, Encoding.UTF8)
                Do While lines.Peek() >= 0
                    Dim rline As String = lines.ReadLine()
                    If Not String.IsNullOrWhiteSpace(rline) Then
                        truk = truk + rline
                    End If
                Loop
            End Using
            Return truk
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function Save_ConfDatos(NpServiceName As String, toprint As String) As Boolean

        Dim sdz As String

        sdz = RutaMain.ToString() & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"

        Try
            ' Overwrites the file with toprint rather than appending.
            Using AddWriter As New StreamWriter(sdz, False, Encoding.UTF8)
                AddWriter.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Function PostComProcesar(laadressStr As String, paramSTR As String) As Boolean
        Dim fvayStr As String = laadressStr
        Dim loadreso As WebRequest = WebRequest.Create(fvayStr & paramSTR)
        loadreso.Method = "POST"
        loadreso.ContentType = "application/x-www-form-urlencoded"
        Dim utfu As New UTF8Encoding
        Dim poubuff As Byte() = utfu.GetBytes(paramSTR)

        Try
            Using newstream As Stream = loadreso.GetRequestStream()

                newstream.Write(poubuff, 0, poubuff.Length)
            End Using
            Dim respons As WebResponse = loadreso.GetResponse()
            Dim resultwww As Boolean = False
            Dim estado_resp As Integer = DirectCast(respons, HttpWebResponse).StatusCode
            Dim maIoSTR As New StreamReader(respons.GetResponseStream())
            Dim respusXML As String = maIoSTR.ReadToEnd()
            respons.Close()

            ' Success needs both status 200 and a body of exactly "200 / 1". Any other body, "401"
            ' included, gives False, as does any exception.
            If estado_resp = 200 Then
                resultwww = AdmnistraResultado(respusXML)
            End If

            Return resultwww
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function AdmnistraResultado(result As String) As Boolean
        Dim permitdo As Boolean = False

        If result = "200 / 1" Then
            permitdo = True
        ElseIf result = "401" Then
            permitdo = False
        End If
        Return permitdo
    End Function

    Public Function OpenHIstoric(NpServiceName As String, objtt As Object) As Boolean

        Dim tst As String
        tst = RutaMain.ToString() & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"
        Try
            Dim bgtrue As Boolean = False
            Dim data1trans As DataGridView = CType(objtt, DataGridView)
            ' The grid is cleared before the file check, so a missing file leaves it empty.
            data1trans.Rows.Clear()
            If Not My.Computer.FileSystem.FileExists(tst) Then
                Return False
            End If


            Using lines As New StreamReader(tst, Encoding.UTF8)
                Do While lines.Peek() >= 0
                    Dim rline As String = lines.ReadLine()
                    If Not String.IsNullOrWhiteSpace(rline) Then

                        ' Each non-blank line becomes one row split on "|". For example, "a|b|c"
                        ' fills three cells.
                        Dim item_arate() As String = Split(rline, "|")

                        data1trans.Rows.Add(item_arate)

                    End If
                Loop
            End Using
            ' True only when at least one row was loaded.
            If CType(data1trans, DataGridView).RowCount > 0 Then
                bgtrue = True
            End If
            Return bgtrue
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function Save_Historic(NpServiceName As String, toprint As String) As Boolean

        Dim sdz As String

        sdz = RutaMain.ToString() & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"

        Try
            ' Replaces the whole history, so the caller must pass all lines to keep.
            Using AddWriter As New StreamWriter(sdz, False, Encoding.UTF8)
                AddWriter.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

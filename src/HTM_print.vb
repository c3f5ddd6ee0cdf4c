Imports System.IO

''' <summary>
''' Writes the HTML pages the program shows in web1 (notices and alerts, user log): StarHTM opens
''' the file with the page head and styles, PrintHTM adds one element, EndtHTM closes the page.
''' </summary>
Public Class HTM_print

    Private Escritor As StreamWriter

    Public Function StarHTM(ByVal archivo As String) As Boolean
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(archivo))
            Escritor = New StreamWriter(archivo, False, System.Text.Encoding.UTF8)
            Escritor.WriteLine("<!DOCTYPE html><html><head><meta charset=""utf-8"" />")
            Escritor.WriteLine("<style>body{font-family:Segoe UI,Arial,sans-serif;font-size:12px}" &
                               ".f0{color:#000}.f1{font-size:16px;color:#039}.f2{color:#C00}.f3{font-size:13px;color:#333}" &
                               ".f4{color:#666}.f5{font-size:11px;color:#039}.ftit4{font-size:12px;font-weight:bold;padding:2px 6px}" &
                               ".ftit5{font-size:11px;padding:2px 6px}</style></head><body>")
            Return True
        Catch ex As Exception
            Escritor = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With an empty tag the text is written as it is; otherwise it goes inside the tag with style
    ''' class f0..f5 (bold when negrita). The suffix follows the element.
    ''' </summary>
    Public Sub PrintHTM(ByVal texto As String, ByVal etiqueta As String, ByVal estilo As Integer, ByVal negrita As Boolean, ByVal sufijo As String)
        If Escritor Is Nothing Then Exit Sub
        If etiqueta = "" Then
            Escritor.WriteLine(texto & sufijo)
        Else
            If negrita Then texto = "<strong>" & texto & "</strong>"
            Escritor.WriteLine("<" & etiqueta & " class='f" & estilo & "'>" & texto & "</" & etiqueta & ">" & sufijo)
        End If
    End Sub

    Public Function EndtHTM() As Boolean
        If Escritor Is Nothing Then Return False
        Try
            Escritor.WriteLine("</body></html>")
            Escritor.Close()
            Escritor = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

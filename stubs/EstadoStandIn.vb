' The state the stand-ins (TfhkaNet, TorroBexDispositivo, FacturaDigitalServicio) keep between
' requests: "key=value" lines in a text file, read before and written back after each request, and
' a log file of one timestamped line per request.
Imports System.Globalization
Imports System.IO
Imports System.Text

Friend Module EstadoStandIn

    Function Leer(ByVal archivo As String) As Dictionary(Of String, String)
        Dim e As New Dictionary(Of String, String)
        If File.Exists(archivo) Then
            For Each l In File.ReadAllLines(archivo)
                Dim p = l.IndexOf("="c)
                If p > 0 Then e(l.Substring(0, p)) = l.Substring(p + 1)
            Next
        End If
        Return e
    End Function

    Sub Guardar(ByVal archivo As String, ByVal e As Dictionary(Of String, String))
        Directory.CreateDirectory(Path.GetDirectoryName(archivo))
        Dim sb As New StringBuilder
        For Each kv In e
            sb.Append(kv.Key).Append("="c).Append(kv.Value).Append(vbLf)
        Next
        File.WriteAllText(archivo, sb.ToString)
    End Sub

    Sub Anotar(ByVal archivo As String, ByVal linea As String)
        Directory.CreateDirectory(Path.GetDirectoryName(archivo))
        File.AppendAllText(archivo, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & linea & vbLf)
    End Sub

    ''' <summary>The number kept under clave; 0 when missing or not a number.</summary>
    Function Num(ByVal e As Dictionary(Of String, String), ByVal clave As String) As Double
        Dim v As String = Nothing, d As Double
        If e.TryGetValue(clave, v) AndAlso Double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
        Return 0
    End Function

    Sub PonNum(ByVal e As Dictionary(Of String, String), ByVal clave As String, ByVal v As Double)
        e(clave) = Math.Round(v, 4).ToString(CultureInfo.InvariantCulture)
    End Sub

    Function Txt(ByVal e As Dictionary(Of String, String), ByVal clave As String) As String
        Dim v As String = Nothing
        If e.TryGetValue(clave, v) Then Return v
        Return ""
    End Function

End Module

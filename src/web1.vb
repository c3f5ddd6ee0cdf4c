Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Viewer for the notices pages, the help and the operator log. wbro1 shows the text of the page
''' it is pointed at; Tlt1 is the address bar that EsconderBarra hides or shows.
''' </summary>
Public Class web1

    Public Sub EsconderBarra(ByVal esconder As Boolean)
        PanelBarra.Visible = Not esconder
    End Sub

    Private Sub wbro1_Navegado(sender As Object, e As EventArgs) Handles wbro1.Navegado
        Tlt1.Text = wbro1.Direccion
    End Sub

    Private Sub BtnIr_Click(sender As Object, e As EventArgs) Handles BtnIr.Click
        wbro1.Navigate(Tlt1.Text)
    End Sub

    Private Sub Tlt1_KeyDown(sender As Object, e As KeyEventArgs) Handles Tlt1.KeyDown
        If e.KeyCode = Keys.Enter Then wbro1.Navigate(Tlt1.Text)
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Plain page viewer standing in for the WebBrowser control, which Mono does not render: a local
''' page (path or file: address, "#anchor" ignored) is shown as its text, headings and table rows
''' on their own lines and cells separated by tabs. Other addresses are only named.
''' </summary>
Public Class VisorWeb
    Inherits RichTextBox

    Public Event Navegado As EventHandler
    Private mDireccion As String = ""

    Public ReadOnly Property Direccion As String
        Get
            Return mDireccion
        End Get
    End Property

    Public Sub Navigate(ByVal url As String)
        mDireccion = url
        Dim ruta As String = url
        If ruta.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then ruta = New Uri(ruta).LocalPath
        If ruta.Contains("#") Then ruta = ruta.Substring(0, ruta.IndexOf("#"c))
        If ruta <> "" AndAlso File.Exists(ruta) Then
            Me.Text = TextoDeHtml(File.ReadAllText(ruta))
        Else
            Me.Text = "No se puede mostrar la página:" & vbNewLine & url
        End If
        RaiseEvent Navegado(Me, EventArgs.Empty)
    End Sub

    Public Sub Navigate(ByVal url As Uri)
        Navigate(url.ToString)
    End Sub

    ''' <summary>
    ''' The text of an HTML page: scripts and styles dropped, block ends and line breaks become new
    ''' lines, cell ends tabs, entities decoded, runs of blank lines cut to one.
    ''' </summary>
    Public Shared Function TextoDeHtml(ByVal html As String) As String
        Dim t As String = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
        t = Regex.Replace(t, "[\r\n]+", " ")
        t = Regex.Replace(t, "<br\s*/?>|</(p|div|tr|h[1-6]|li|table|title)>", vbNewLine, RegexOptions.IgnoreCase)
        t = Regex.Replace(t, "</(td|th)>", vbTab, RegexOptions.IgnoreCase)
        t = Regex.Replace(t, "<[^>]+>", "")
        t = System.Net.WebUtility.HtmlDecode(t)
        Dim lineas As New List(Of String)
        For Each l As String In t.Split(New String() {vbNewLine}, StringSplitOptions.None)
            Dim limpia As String = Regex.Replace(l, " {2,}", " ").Trim(" "c)
            If limpia.Trim = "" AndAlso (lineas.Count = 0 OrElse lineas(lineas.Count - 1) = "") Then Continue For
            lineas.Add(If(limpia.Trim = "", "", limpia))
        Next
        Return String.Join(vbNewLine, lineas).Trim
    End Function
End Class

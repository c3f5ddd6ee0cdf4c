''' <summary>
''' "Acerca de.." dialog: product, version and copyright.
''' </summary>
Public Class about

    Private Sub about_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbltexto.Text = "Versión: 1.0.58" & vbNewLine & vbNewLine & NombreEmpresa.ToString & vbNewLine & vbNewLine & "© 2025 Sistemas DordaBex. Reservados todos los derechos"
    End Sub

End Class

''' <summary>
''' Activation dialog that Legaliza and "Activar Programa" open. The licence class of this build
''' is a stand-in that activates nothing, so the dialog only shows the licence state.
''' </summary>
Public Class RperoMain

    Private Sub RperoMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbltexto.Text = "Licencia sin Activar" & vbNewLine & NombreEmpresa.ToString & vbNewLine & idpais.ToString & " " & RifEmpresa.ToString & vbNewLine & vbNewLine & "Este programa no puede activarse desde esta instalación."
    End Sub

End Class

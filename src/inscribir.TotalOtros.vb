' Builds and shows a hover tooltip on Label21 with the TxtTotalOtros amount priced in two other
' currencies (Monex1, Monex2), titled with Label3's text.
Partial Public Class inscribir
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label3 As System.Windows.Forms.Label

    Private Sub Label21_MouseHover(sender As Object, e As EventArgs) Handles Label21.MouseHover
        ' Fallback text, shown when PvpEnOtraMOneda is false.
        Dim Asc As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda Then
            ' Each currency gets its own line, formatted by My_Formati with DecTot.
            Asc = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(TxtTotalOtros.Text, Vmonexa1), DecTot, 1) & vbCrLf
            Asc = Asc & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(TxtTotalOtros.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(Label21, Asc)
        ' Title and icon belong to the whole tpl1 component, not just Label21.
        tpl1.ToolTipTitle = Label3.Text
        tpl1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

End Class

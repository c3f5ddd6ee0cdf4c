' Exports and prints the student's document-history grid, and sets up the currency selector.
' Export hands dbg1, a title with the student's name and id, and two tab-aligned footer rows of
' totals to ExportarReporteS. Printing resets the shared counters Page1, ItemsImpresos and
' MaximoTotal before ImprimirOrdenes(2) runs. Both actions do nothing while TlSave is enabled.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    Private Sub CmdExport_Click(sender As Object, e As EventArgs) Handles CmdExport.Click
        ' An empty grid is never exported, so no file dialog opens.
        If Me.dbg1.RowCount = 0 Then Exit Sub
        If Me.TlSave.Enabled = True Then Exit Sub
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Informe "
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Five leading tabs shift the totals right so they line up under later grid
                ' columns; Label66 and lf2..lf5 form one footer row and lg1..lg5 the next. Tab is the
                ' delimiter for either file extension.
                If ExportarReporteS(Me.dbg1, "Historico de Documentos del alumno (" & Me.txtAluNombre.Text & ", " & Me.txtAlurif.Text & ")", SaveFileDialog1.FileName, vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & Me.Label66.Text & vbTab & Me.lf2.Text & vbTab & Me.lf3.Text & vbTab & Me.lf4.Text & vbTab & Me.lf5.Text & vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & Me.lg1.Text & vbTab & Me.lg2.Text & vbTab & Me.lg3.Text & vbTab & Me.lg4.Text & vbTab & Me.lg5.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TLImprimir_Click(sender As Object, e As EventArgs) Handles TLImprimir.Click
        If Me.TlSave.Enabled = True Then Exit Sub
        If Val(Me.LblIdcl.Text) = 0 Then Exit Sub
        If Me.dbg1.Rows.Count = 0 Then Exit Sub
        ' These counters start each print run on page 1 with nothing printed yet. MaximoTotal is
        ' the last row index, so 10 rows give 9.
        Page1 = 1
        ItemsImpresos = 0
        MaximoTotal = Me.dbg1.Rows.Count - 1
        ImprimirOrdenes(2)
    End Sub
    Sub InicioKitMonedas()
        Me.tlmonea.Text = Mone.ToString
        Me.LblMoneda.Text = Mone.ToString
        Me.tlmoneb.Text = Monex1.ToString
        Me.tlmonec.Text = Monex2.ToString
        ' Or evaluates both sides, so the exchange-rate lookup runs even when the name is empty.
        ' The button hides on either condition.
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then
            Me.tlmoneb.Visible = False
        End If
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then
            Me.tlmonec.Visible = False
        End If
        ' When PvpEnOtraMOneda is False, Tlmonsel is disabled even if alternate currency buttons
        ' remain visible.
        If PvpEnOtraMOneda = False Then
            Me.Tlmonsel.Enabled = False
        End If
    End Sub

End Class

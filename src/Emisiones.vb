''' <summary>
''' Viewer of a stored document (invoice, delivery note, credit or debit note). ModMain
''' MostrarMyDocumento fills the header labels and db1 (the lines, 22 columns as AbrirVentaNews
''' writes them) and calls AutosumaEmisiones; the caller then shows it modally. Db2 holds the lines
''' of a custom credit note (NotaAjust adds them and reads LblTotalNota through
''' AutosumaNotaCredito). The bases (lbla1-3 by rate, lbla4 exempt) and taxes (lble1-3) are read by
''' MediosPagosAdd.PreparaCalculosDocs.
''' </summary>
Public Class Emisiones

    Private Sub Emisiones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        lp1.Text = TabPage1.Text & " " & ldoc.Text
    End Sub

    Private Sub Emisiones_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rate in percent of tax slot 1-3; other slots carry no tax.
    ''' </summary>
    Private Function TasaImpuesto(ByVal slot As Integer) As Double
        If slot = 1 Then Return Iva1
        If slot = 2 Then Return Iva2
        If slot = 3 Then Return Iva3
        Return 0
    End Function

    ''' <summary>
    ''' Adds up db1: column 4 (line total) goes to the base of the tax named in column 5, the
    ''' document's global discount (lblPorcenDescGlogalFCT) is taken off each base and the tax of
    ''' each rate is worked out on what is left.
    ''' </summary>
    Friend Sub AutosumaEmisiones()
        Dim bases(4) As Double
        For i As Integer = 0 To db1.Rows.Count - 1
            Dim monto As Double = 0
            If IsNumeric(db1.Item(4, i).Value) Then monto = CDbl(db1.Item(4, i).Value)
            Dim slot As Integer = DevTaxNameINT(db1.Item(5, i).Value & "")
            If slot >= 1 And slot <= 3 Then
                bases(slot) += monto
            Else
                bases(4) += monto
            End If
        Next
        Dim pdesc As Double = 0
        If IsNumeric(lblPorcenDescGlogalFCT.Text) Then pdesc = CDbl(lblPorcenDescGlogalFCT.Text)
        Dim subtotal As Double = 0
        Dim descuento As Double = 0
        Dim impuestos(3) As Double
        For k As Integer = 1 To 4
            subtotal += bases(k)
            Dim d As Double = My_Formati(bases(k) * pdesc / 100, DecTot, 0)
            descuento += d
            bases(k) = bases(k) - d
            If k <= 3 Then impuestos(k) = My_Formati(bases(k) * TasaImpuesto(k) / 100, DecTot, 0)
        Next
        lbla1.Text = My_Formati(bases(1), DecTot, 0)
        lbla2.Text = My_Formati(bases(2), DecTot, 0)
        lbla3.Text = My_Formati(bases(3), DecTot, 0)
        lbla4.Text = My_Formati(bases(4), DecTot, 0)
        lble1.Text = My_Formati(impuestos(1), DecTot, 0)
        lble2.Text = My_Formati(impuestos(2), DecTot, 0)
        lble3.Text = My_Formati(impuestos(3), DecTot, 0)
        Dim iva As Double = impuestos(1) + impuestos(2) + impuestos(3)
        lblsubtotal.Text = My_Formati(subtotal, DecTot, 1)
        lbldescuento.Text = My_Formati(descuento, DecTot, 1)
        lbliva.Text = My_Formati(iva, DecTot, 1)
        lbltotal.Text = My_Formati(subtotal - descuento + iva, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Total of the credit-note lines in Db2 with their tax (column 4 net total, column 5 tax name)
    ''' into LblTotalNota.
    ''' </summary>
    Friend Sub AutosumaNotaCredito()
        Dim total As Double = 0
        For i As Integer = 0 To Db2.Rows.Count - 1
            Dim monto As Double = 0
            If IsNumeric(Db2.Item(4, i).Value) Then monto = CDbl(Db2.Item(4, i).Value)
            total += monto + My_Formati(monto * TasaImpuesto(DevTaxNameINT(Db2.Item(5, i).Value & "")) / 100, DecTot, 0)
        Next
        LblTotalNota.Text = My_Formati(total, DecTot, 0)
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

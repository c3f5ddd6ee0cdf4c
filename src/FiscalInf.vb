''' <summary>
''' Fiscal printer console (Main > Consola de Control): X report, Z report, and fiscal memory and
''' audit memory reports by Z number or by date, printed through Fiscales on the invoice printer.
''' </summary>
Public Class FiscalInf

    ''' <summary>
    ''' Shows the printer model, selects the first report type, sets both date pickers to today and
    ''' clears the number range before the inputs are enabled.
    ''' </summary>
    Private Sub FiscalInf_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblmodelo.Text = ImpFact.ToString
        cmbtipo.SelectedIndex = 0
        dtdesde.Value = Today
        dthasta.Value = Today
        txtdesde.Text = ""
        txthasta.Text = ""
        ' Called here so the enabled inputs match the radio buttons' starting state, since no
        ' CheckedChanged event has fired yet.
        PorFecha()
    End Sub

    ''' <summary>
    ''' Enables the number boxes only while rbnumero is checked and the date pickers only while
    ''' rbfecha is checked.
    ''' </summary>
    Private Sub PorFecha()
        txtdesde.Enabled = rbnumero.Checked
        txthasta.Enabled = rbnumero.Checked
        dtdesde.Enabled = rbfecha.Checked
        dthasta.Enabled = rbfecha.Checked
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, so a change to either one refreshes the inputs.
    ''' </summary>
    Private Sub rbnumero_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbnumero.CheckedChanged, rbfecha.CheckedChanged
        PorFecha()
    End Sub

    Private Sub btnreportex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnreportex.Click
        Dim pf As New Fiscales
        Avisar(pf.Set_CierreX(ImpFact.ToString), "Reporte X impreso")
    End Sub

    Private Sub btnreportez_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnreportez.Click
        ' A Z report prints only after the user answers Yes, while the X report prints without
        ' asking.
        If MsgBox("¿Desea imprimir un CIERRE Z?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cierre Fiscal") <> MsgBoxResult.Yes Then Exit Sub
        Dim pf As New Fiscales
        Avisar(pf.Set_CierreZ(ImpFact.ToString), "Reporte Z impreso")
    End Sub

    Private Sub btnreporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnreporte.Click
        Dim desde As String, hasta As String
        If rbfecha.Checked Then
            ' Only the date parts are compared, so a range that starts and ends on the same day is
            ' accepted.
            If dtdesde.Value.Date > dthasta.Value.Date Then
                MsgBox("¡La fecha inicial es mayor que la final!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If
            desde = dtdesde.Value.ToString("dd/MM/yyyy")
            hasta = dthasta.Value.ToString("dd/MM/yyyy")
        Else
            ' Both entries must be numeric and the start no larger than the end. For example, 10
            ' to 5 is rejected and 5 to 5 is accepted.
            If Not IsNumeric(txtdesde.Text) OrElse Not IsNumeric(txthasta.Text) OrElse Val(txtdesde.Text) > Val(txthasta.Text) Then
                MsgBox("¡Indique un rango de números válido!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If
            desde = txtdesde.Text
            hasta = txthasta.Text
        End If
        ' Report key: R (resumido) or D (detallado).
        Dim tipo As String = If(cmbtipo.SelectedIndex = 1, "D", "R")
        Dim pf As New Fiscales
        Dim ok As Boolean
        ' rbfecha.Checked tells Fiscales whether desde and hasta are dates or Z numbers.
        If rbfiscal.Checked Then
            ok = pf.Set_ReporteMemoriaFiscal(ImpFact.ToString, desde, hasta, rbfecha.Checked, tipo)
        Else
            ok = pf.Set_ReporteAuditoria(ImpFact.ToString, desde, hasta, rbfecha.Checked, tipo)
        End If
        Avisar(ok, "Reporte impreso")
    End Sub

    ''' <summary>Tells whether the printer printed the report (texto) or did not answer.</summary>
    Private Shared Sub Avisar(ByVal impreso As Boolean, ByVal texto As String)
        ' A False result from Fiscales shows the no-answer message, not the report text.
        If impreso Then
            MsgBox(texto, MsgBoxStyle.Information, "Impresora Fiscal")
        Else
            MsgBox("¡No se ha recibido respuesta desde la Impresora fiscal!", MsgBoxStyle.Critical, "Impresora Fiscal")
        End If
    End Sub

    Private Sub btncerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub

End Class

''' <summary>
''' Funciones Merchant (Misceláneos › Otras integraciones, Seguro 106): las operaciones de lote del
''' terminal de cobro a través del servicio Vpos local (Vpos_msEnlace): estado, pre-cierre, cierre,
''' reimpresión del último voucher aprobado o procesado, último cierre y anulación por secuencia. La
''' respuesta del servicio se muestra campo por campo.
''' </summary>
Public Class MerchantOtp
    ''' <summary>
    ''' One service link per form. Load calls AbreConfIniciaVpos on it before any button can use it.
    ''' </summary>
    Private ReadOnly Vpos As New Vpos_msEnlace

    Private Sub MerchantOtp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        Vpos.AbreConfIniciaVpos()
        txtrespuesta.Text = ""
    End Sub

    Private Sub MerchantOtp_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Muestra la respuesta "200|..." (aprobada) o "199|..." con un par clave:valor por línea.
    ''' </summary>
    Friend Sub MostrarRespuesta(ByVal ntitulo As String, ByVal nrespuesta As String)
        ' Partes(0) is the status code; the key:value pairs start at index 1.
        Dim Partes() As String = Split(nrespuesta, "|")
        ' Any code other than "200", including an empty response, is shown as NO APROBADA.
        Dim Lineas As New List(Of String) From {ntitulo & ": " & If(Partes(0) = "200", "APROBADA", "NO APROBADA")}
        For k As Integer = 1 To UBound(Partes)
            ' Quotes and braces are removed, and pairs left empty are skipped, so each line holds
            ' one clean pair.
            Dim par As String = Trim(Replace(Replace(Replace(Partes(k), """", ""), "}", ""), "{", ""))
            If par <> "" Then Lineas.Add(par)
        Next
        txtrespuesta.Text = String.Join(vbCrLf, Lineas)
    End Sub

    Private Sub btnestado_Click(sender As Object, e As EventArgs) Handles btnestado.Click
        ' Only checks whether the service is running; the terminal is not called.
        txtrespuesta.Text = If(Vpos.ChecK_Status_Run(), "El Servicio Vpos está disponible", "¡No esta disponible el Servicio Vpos en este Equipo!")
    End Sub

    Private Sub btnprecierre_Click(sender As Object, e As EventArgs) Handles btnprecierre.Click
        MostrarRespuesta("Pre-Cierre de Lote", Vpos.PreCierre_Caja())
    End Sub

    Private Sub btncierre_Click(sender As Object, e As EventArgs) Handles btncierre.Click
        ' Closing the lot asks for confirmation; the pre-close above does not.
        If MsgBox("¿Desea cerrar el lote del terminal?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Funciones Merchant") = MsgBoxResult.No Then Exit Sub
        MostrarRespuesta("Cierre de Lote", Vpos.Cierre_Caja())
    End Sub

    Private Sub btnultimovoucher_Click(sender As Object, e As EventArgs) Handles btnultimovoucher.Click
        MostrarRespuesta("Último Voucher Aprobado", Vpos.Imprime_UltimoVoucher_Aprobado())
    End Sub

    Private Sub btnultimoprocesado_Click(sender As Object, e As EventArgs) Handles btnultimoprocesado.Click
        MostrarRespuesta("Último Voucher Procesado", Vpos.Imprime_UltimoVoucher_Procesado())
    End Sub

    Private Sub btnultimocierre_Click(sender As Object, e As EventArgs) Handles btnultimocierre.Click
        MostrarRespuesta("Último Cierre", Vpos.Imprime_UltimoCierre())
    End Sub

    Private Sub btnanular_Click(sender As Object, e As EventArgs) Handles btnanular.Click
        ' A sequence number is required; it is passed trimmed to Anulacion_Compra after
        ' confirmation.
        If Trim(txtsecuencia.Text) = "" Then
            MsgBox("¡Indique el número de secuencia de la transacción!", MsgBoxStyle.Exclamation, "Funciones Merchant")
            Exit Sub
        End If
        If MsgBox("¿Desea anular la transacción " & txtsecuencia.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Funciones Merchant") = MsgBoxResult.No Then Exit Sub
        MostrarRespuesta("Anulación", Vpos.Anulacion_Compra(Trim(txtsecuencia.Text)))
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

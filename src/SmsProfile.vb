''' <summary>
''' Envío masivo de SMS (Misceláneos, Seguro 120) por la pasarela web de SmsSMsg: los datos de la
''' cuenta del servicio (usuario|clave|url) se guardan con Save_ConfDatos, cada número de la lista
''' recibe el texto con EnviarSMSDone y cada envío queda en el historial del servicio
''' (fecha|número|mensaje|estado, OpenHIstoric / Save_Historic).
''' </summary>
Public Class SmsProfile
    ''' <summary>
    ''' Holds the account data and send history for each service, both looked up by the service name
    ''' shown in cmbservicio.
    ''' </summary>
    Private ReadOnly Sms As New SmsSMsg
    Private ReadOnly ListadosProd As New Prod_listados

    Private Sub SmsProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        cmbservicio.Items.Clear()
        cmbservicio.Items.Add(ListadosProd.DevSMSProvidersSTR(1))
        ' Selecting index 0 raises SelectedIndexChanged, which loads the account fields and the
        ' history, so the form opens already filled for the provider.
        cmbservicio.SelectedIndex = 0
    End Sub

    Private Sub SmsProfile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmbservicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbservicio.SelectedIndexChanged
        ' The stored value has the form usuario|clave|url. The UBound checks let shorter values
        ' load; for example, "ana|x" fills usuario and clave and leaves the URL blank.
        Dim Conf() As String = Split(Sms.OpenConfDatos(cmbservicio.Text), "|")
        txtusuario.Text = Conf(0)
        txtclave.Text = If(UBound(Conf) >= 1, Conf(1), "")
        txturl.Text = If(UBound(Conf) >= 2, Conf(2), "")
        Sms.OpenHIstoric(cmbservicio.Text, db1)
        lblcuenta.Text = db1.Rows.Count & " envíos en el historial"
    End Sub

    Private Sub btnguardarconf_Click(sender As Object, e As EventArgs) Handles btnguardarconf.Click
        ' The fields are joined in the same order the change handler splits them. Only clave is
        ' kept untrimmed.
        If Sms.Save_ConfDatos(cmbservicio.Text, Trim(txtusuario.Text) & "|" & txtclave.Text & "|" & Trim(txturl.Text)) Then
            MsgBox("¡Datos del servicio guardados!", MsgBoxStyle.Information, "Envío de SMS")
        Else
            MsgBox("¡No se pudieron guardar los datos del servicio!", MsgBoxStyle.Exclamation, "Envío de SMS")
        End If
    End Sub

    Private Sub txtmensaje_TextChanged(sender As Object, e As EventArgs) Handles txtmensaje.TextChanged
        ' This only shows the length; a text longer than 160 is still sent.
        lblcaracteres.Text = txtmensaje.Text.Length & " / 160"
    End Sub

    ''' <summary>
    ''' Los teléfonos de los representantes, uno por línea.
    ''' </summary>
    Private Sub btnrepresentantes_Click(sender As Object, e As EventArgs) Handles btnrepresentantes.Click
        Dim Lista As New List(Of String)
        For Each r As DataRow In DatosVentana.Tabla("select distinct rtel from representantes where trim(rtel)<>'' order by rtel").Rows
            Lista.Add(Trim(r("rtel").ToString))
        Next
        txtnumeros.Text = String.Join(vbCrLf, Lista)
    End Sub

    Private Sub btnenviar_Click(sender As Object, e As EventArgs) Handles btnenviar.Click
        Dim Numeros As New List(Of String)
        ' Line breaks, commas and semicolons all separate numbers, so "111,222;333" yields three.
        ' Empty pieces, such as the one between CR and LF, are dropped.
        For Each n As String In txtnumeros.Text.Split(New Char() {ChrW(13), ChrW(10), ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
            If Trim(n) <> "" Then Numeros.Add(Trim(n))
        Next
        If Numeros.Count = 0 Or Trim(txtmensaje.Text) = "" Or Trim(txturl.Text) = "" Then
            MsgBox("¡Indique la URL del servicio, los números y el texto del mensaje!", MsgBoxStyle.Exclamation, "Envío de SMS")
            Exit Sub
        End If
        If MsgBox("¿Desea enviar el mensaje a " & Numeros.Count & " números?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envío de SMS") = MsgBoxResult.No Then Exit Sub
        Dim Enviados As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        For Each n As String In Numeros
            ' Each number is sent on its own. A failed send is recorded and left out of Enviados,
            ' but it does not stop the loop.
            Dim Hecho As Boolean = Sms.EnviarSMSDone(txtmensaje.Text, cmbservicio.Text, Trim(txtusuario.Text), Trim(txturl.Text), txtclave.Text, n)
            If Hecho Then Enviados += 1
            ' Pipes and CRLF in the text become spaces, so each history line keeps four
            ' pipe-separated fields.
            db1.Rows.Add(Now.ToString("dd/MM/yyyy HH:mm"), n, txtmensaje.Text.Replace("|", " ").Replace(vbCrLf, " "), If(Hecho, "Enviado", "No enviado"))
        Next
        Me.Cursor = Cursors.Default
        Dim Historial As New List(Of String)
        ' The whole grid, earlier history plus the rows just added, is rebuilt and passed to
        ' Save_Historic.
        For f As Integer = 0 To db1.Rows.Count - 1
            Historial.Add(db1.Item(0, f).Value & "|" & db1.Item(1, f).Value & "|" & db1.Item(2, f).Value & "|" & db1.Item(3, f).Value)
        Next
        Sms.Save_Historic(cmbservicio.Text, String.Join(vbCrLf, Historial))
        lblcuenta.Text = db1.Rows.Count & " envíos en el historial"
        MsgBox("¡Se enviaron " & Enviados & " de " & Numeros.Count & " mensajes!", MsgBoxStyle.Information, "Envío de SMS")
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

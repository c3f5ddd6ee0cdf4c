''' <summary>
''' Port picker for the configuration window. The caller sets lbldiposi (the device: "Gaveta",
''' "Display", "Impresora Fiscal" or "Impresora Fiscal Alterna"), lbltoshow (the current port) and
''' lblademas, and reads nothing back: the chosen port is written straight into the setup box of
''' that device.
''' </summary>
Public Class PuertosT

    Private Sub PuertosT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstpuertos.Items.Clear()
        For Each nport As String In IO.Ports.SerialPort.GetPortNames()
            If Not lstpuertos.Items.Contains(nport) Then lstpuertos.Items.Add(nport)
        Next
        For k As Integer = 1 To 10
            If Not lstpuertos.Items.Contains("COM" & k) Then lstpuertos.Items.Add("COM" & k)
        Next
        txtip.Text = ""
        If EsFiscal() Then
            ' A fiscal printer on the network is reached through the IP typed below.
            lstpuertos.Items.Add("IP")
            If lbldiposi.Text = "Impresora Fiscal" Then txtip.Text = setup.TxtfiscalIP.Text Else txtip.Text = setup.TxtfiscalIPAlterna.Text
        ElseIf lblademas.Text <> "" Then
            lstpuertos.Items.Add("Usar Impresora Fiscal")
        End If
        If lstpuertos.Items.Contains(lbltoshow.Text) Then lstpuertos.SelectedItem = lbltoshow.Text
    End Sub

    Private Function EsFiscal() As Boolean
        Return Strings.Left(lbldiposi.Text, 16) = "Impresora Fiscal"
    End Function

    Private Sub lstpuertos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstpuertos.SelectedIndexChanged
        txtip.Enabled = (Convert.ToString(lstpuertos.SelectedItem) = "IP")
    End Sub

    Private Sub lstpuertos_DoubleClick(sender As Object, e As EventArgs) Handles lstpuertos.DoubleClick
        btnaceptar.PerformClick()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If lstpuertos.SelectedIndex < 0 Then
            MsgBox("¡Debe seleccionar un puerto!", MsgBoxStyle.Information, "Seleccionar Puerto")
            Exit Sub
        End If
        If Convert.ToString(lstpuertos.SelectedItem) = "IP" And Trim(txtip.Text) = "" Then
            MsgBox("¡Debe escribir la dirección IP de la impresora!", MsgBoxStyle.Information, "Seleccionar Puerto")
            txtip.Focus()
            Exit Sub
        End If
        AsignarPuerto(Convert.ToString(lstpuertos.SelectedItem), Trim(txtip.Text))
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the port (and, for a fiscal printer, the IP when the port is "IP") into the setup box
    ''' of the device named in lbldiposi.
    ''' </summary>
    Friend Sub AsignarPuerto(ByVal npuerto As String, ByVal nip As String)
        If npuerto <> "IP" Then nip = ""
        Select Case lbldiposi.Text
            Case "Gaveta"
                setup.txtpuertogaveta.Text = npuerto
            Case "Display"
                setup.txtpuertodisplay.Text = npuerto
            Case "Impresora Fiscal"
                setup.Txtpuertoprinter.Text = npuerto
                setup.TxtfiscalIP.Text = nip
            Case "Impresora Fiscal Alterna"
                setup.TxtpuertoprinterAlterna.Text = npuerto
                setup.TxtfiscalIPAlterna.Text = nip
        End Select
        lbltoshow.Text = npuerto
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub PuertosT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The callers set lblademas only for a fiscal invoice model, so it must not carry over.
        lblademas.Text = ""
    End Sub
End Class

''' <summary>
''' Connection parameters of the payment-terminal ("Merchant") provider chosen in setup. They are
''' kept per provider in Data\mrch(provider).dat, one "Ü"+value line each, like the local ini; the
''' key is stored encrypted. Nothing is read back by the caller.
''' </summary>
Public Class MerchantSettings

    ''' <summary>
    ''' Provider number set by PrepararEspConf and reused by GuardarEspConf to pick the file, so
    ''' PrepararEspConf must run before saving or provider 0's file is written.
    ''' </summary>
    Dim ProveedorLocal As Integer = 0

    ''' <summary>
    ''' One file per provider, for example nprov 3 gives the path ending in Data\mrch3.dat.
    ''' </summary>
    Friend Function RutaMerchant(ByVal nprov As Integer) As String
        Return RutaMain.ToString & EmpFolder & "Data\mrch" & nprov & ".dat"
    End Function

    Public Sub PrepararEspConf(ByVal nproveedor As Integer)
        ProveedorLocal = nproveedor
        Dim Lista As New Prod_listados
        lblproveedor.Text = Lista.DevMerchanProvidersSTR(nproveedor)
        ' Fields are cleared first, so a provider with no file opens with an empty form.
        txthost.Text = ""
        txtpuerto.Text = ""
        txtcomercio.Text = ""
        txtterminal.Text = ""
        txtclave.Text = ""
        Dim fileroute As String = RutaMerchant(nproveedor)
        If My.Computer.FileSystem.FileExists(fileroute) = False Then Exit Sub
        Dim vline(9) As String
        Dim x As Integer = 0
        Dim VarArchfile As Short = FreeFile()
        Try
            FileOpen(VarArchfile, fileroute, OpenMode.Input)
            Do While EOF(VarArchfile) <> True And x <= 9
                ' Mid from position 2 drops the leading marker character, and a line holding only
                ' the marker gives an empty string.
                vline(x) = Mid(LineInput(VarArchfile), 2)
                x += 1
            Loop
            FileClose(VarArchfile)
            txthost.Text = vline(0)
            txtpuerto.Text = vline(1)
            txtcomercio.Text = vline(2)
            txtterminal.Text = vline(3)
            Dim Claves As New Correo
            ' An empty stored key is left empty instead of being passed to decryption.
            If vline(4) <> "" Then txtclave.Text = Claves.DesEncriptarCadena(vline(4))
        Catch ex As Exception
            FileClose(VarArchfile)
        End Try
    End Sub

    Friend Function GuardarEspConf() As Boolean
        Dim Claves As New Correo
        Try
            ' Output mode replaces the whole file, writing the five lines in the order
            ' PrepararEspConf reads them back.
            FileOpen(1, RutaMerchant(ProveedorLocal), OpenMode.Output)
            PrintLine(1, "Ü" & txthost.Text)
            PrintLine(1, "Ü" & txtpuerto.Text)
            PrintLine(1, "Ü" & txtcomercio.Text)
            PrintLine(1, "Ü" & txtterminal.Text)
            ' An empty key is written as the bare marker, so reading it back gives an empty string
            ' and skips decryption.
            If txtclave.Text = "" Then PrintLine(1, "Ü") Else PrintLine(1, "Ü" & Claves.EncriptarCadena(txtclave.Text))
            FileClose(1)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando parámetros Merchant")
            FileClose(1)
            Return False
        End Try
        Return True
    End Function

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        ' On failure the form stays open so the values can be corrected and saved again.
        If GuardarEspConf() Then
            MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Configuración Merchant")
            Me.Close()
        Else
            MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Configuración Merchant")
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

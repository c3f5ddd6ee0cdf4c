''' <summary>
''' Selección de Instituciones: the blocks of Center\eLoad.ini. The chosen one gets PREF=1 (the
''' others 0), the globals are loaded again through LeerInicio and the company context through
''' ReinicioEmpresa.
''' </summary>
Public Class EmpresaS

    Dim BloquesLocal As New List(Of String())

    Private Sub EmpresaS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListarEmpresas()
    End Sub

    Private Sub ListarEmpresas()
        BloquesLocal = ConfRut.LeerBloquesIni()
        lstempresas.Items.Clear()
        For Each datos As String() In BloquesLocal
            lstempresas.Items.Add(datos(1) & "  [" & datos(4) & datos(10) & "]")
        Next
        lblactiva.Text = ""
        If BloquesLocal.Count > 0 Then
            Dim activa As Integer = ConfRut.BloqueActivoIni(BloquesLocal)
            lstempresas.SelectedIndex = activa
            lblactiva.Text = "Activa: " & BloquesLocal(activa)(1)
        End If
    End Sub

    ''' <summary>
    ''' Marks block nindex as the active one in the file and loads its globals.
    ''' </summary>
    Friend Function SeleccionarEmpresa(ByVal nindex As Integer) As Boolean
        BloquesLocal = ConfRut.LeerBloquesIni()
        If nindex < 0 Or nindex >= BloquesLocal.Count Then Return False
        For i As Integer = 0 To BloquesLocal.Count - 1
            BloquesLocal(i)(9) = If(i = nindex, "1", "0")
        Next
        If Not ConfRut.GuardarBloquesIni(BloquesLocal) Then Return False
        Return LeerInicio()
    End Function

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        If lstempresas.SelectedIndex < 0 Then Exit Sub
        Seguro(78, "Selección de Institución")
        If HRespA = False Then Exit Sub
        If SeleccionarEmpresa(lstempresas.SelectedIndex) Then
            ReinicioEmpresa()
            MsgBox("¡Institución seleccionada: " & fantasia.ToString & "!", MsgBoxStyle.Information, "Cambio de Empresa")
            Me.Close()
        Else
            MsgBox("¡No se puede seleccionar la Institución!", MsgBoxStyle.Exclamation, "Cambio de Empresa")
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

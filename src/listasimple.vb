''' <summary>
''' Picker for the reports: PrepararListados(12) lists the users, 9 the stations. The pick goes to
''' Reportes.ValorElegido; Cancel leaves it as the caller set it.
''' </summary>
Public Class listasimple

    ''' <summary>
    ''' Fills the list; False when there is nothing to choose from (the caller then skips the
    ''' dialog).
    ''' </summary>
    Public Function PrepararListados(ByVal ntipo As Integer) As Boolean
        lst1.Items.Clear()
        Dim sql As String
        If ntipo = 9 Then
            Me.Text = "Seleccionar Equipo"
            lblTitulo.Text = "Equipos registrados"
            sql = "select nequipo from stations order by nequipo asc"
        Else
            Me.Text = "Seleccionar Usuario"
            lblTitulo.Text = "Usuarios registrados"
            sql = "select distinct usuario from usuarios where usuario<>'' order by usuario asc"
        End If
        For Each fila As DataRow In DatosVentana.Tabla(sql).Rows
            lst1.Items.Add(fila(0).ToString)
        Next
        If lst1.Items.Count > 0 Then lst1.SelectedIndex = 0
        Return lst1.Items.Count > 0
    End Function

    Private Sub Elegir()
        If lst1.SelectedIndex < 0 Then Exit Sub
        Reportes.ValorElegido = lst1.SelectedItem.ToString
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Elegir()
    End Sub

    Private Sub lst1_DoubleClick(sender As Object, e As EventArgs) Handles lst1.DoubleClick
        Elegir()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class

Imports MySql.Data.MySqlClient

''' <summary>
''' Fija las tasas de impuesto de las ventas del mes lblmonth (MM/yyyy) que no las tienen guardadas (fvaliv1 nulo).
''' </summary>
Public Class AjustIva

    Private Sub AjustIva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtiva1.Text = Iva1
        txtiva2.Text = Iva2
        txtiva3.Text = Iva3
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        ' Or evaluates all three checks, so any non-numeric rate stops the save before a
        ' connection is opened.
        If IsNumeric(txtiva1.Text) = False Or IsNumeric(txtiva2.Text) = False Or IsNumeric(txtiva3.Text) = False Then
            MsgBox("¡Las tasas deben ser numéricas!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' lblmonth holds MM/yyyy, so prefixing "01/" gives the first day of that month, and a
        ' label that does not form a valid date quits without a message.
        Dim inicio As String = "01/" & lblmonth.Text
        If IsDate(inicio) = False Then Exit Sub
        Dim fin As String = Fin_del_Mes(inicio)
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        Try
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            ' Only sales with a null fvaliv1 are changed, so sales that already hold rates keep
            ' them and a repeated run changes nothing more.
            MyCommand.CommandText = "update ventas set fvaliv1=@i1,fvaliv2=@i2,fvaliv3=@i3 where fdate between @ini and @fin and fvaliv1 is null"
            MyCommand.Parameters.AddWithValue("@i1", CDbl(txtiva1.Text))
            MyCommand.Parameters.AddWithValue("@i2", CDbl(txtiva2.Text))
            MyCommand.Parameters.AddWithValue("@i3", CDbl(txtiva3.Text))
            MyCommand.Parameters.AddWithValue("@ini", FechaFormatedYMD(inicio))
            MyCommand.Parameters.AddWithValue("@fin", FechaFormatedYMD(fin))
            MyCommand.ExecuteNonQuery()
            ' MyCommand is not local to this form, so its parameters are cleared on both paths
            ' before it is used again.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            ' The form closes only after a successful update, and on failure it stays open with
            ' the message.
            Me.Close()
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            MsgBox("¡No se pudieron actualizar las tasas!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub AjustIva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
End Class

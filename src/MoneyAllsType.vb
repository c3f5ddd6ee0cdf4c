Imports MySql.Data.MySqlClient

''' <summary>
''' Currencies of the otrmoney row vdecov=10. SeriedeAcciLocales(1) (from setup) picks currencies A
''' and B (vnomb1/otipo1, vnomb2/otipo2); SeriedeAcciLocales(0) (Main > Definir Tasa de Cambio)
''' edits the two rates of every defined currency. Both reload the globals (Monex*, Vmonex*)
''' through ReCargarTasasdeCambio.
''' </summary>
Public Class MoneyAllsType

    ''' <summary>
    ''' Holds the mode passed to SeriedeAcciLocales. btnguardar_Click branches on it, so
    ''' SeriedeAcciLocales must run before saving; otherwise the default 0 sends the save down the
    ''' rate-grid path.
    ''' </summary>
    Dim ModoLocal As Integer = 0

    Public Sub SeriedeAcciLocales(ByVal nmodo As Integer)
        ModoLocal = nmodo
        If nmodo = 1 Then
            lbltitulo.Text = "Monedas adicionales (A y B)"
            pnlmonedas.Visible = True
            Db1.Visible = False
            ListarMonedas(cmbmonedaa, 0)
            ' The blank entry at index 0 moves every currency up one position. This is why
            ' btnguardar_Click passes SelectedIndex - 1, and why selecting the blank yields -1.
            cmbmonedaa.Items.Insert(0, "")
            ListarMonedas(cmbmonedab, 0)
            cmbmonedab.Items.Insert(0, "")
            ' IndexOf gives -1 when the current Monex1 name is not in the list, and Math.Max turns
            ' that into 0, the blank entry.
            cmbmonedaa.SelectedIndex = Math.Max(0, cmbmonedaa.Items.IndexOf(Monex1.ToString))
            cmbmonedab.SelectedIndex = Math.Max(0, cmbmonedab.Items.IndexOf(Monex2.ToString))
        Else
            lbltitulo.Text = "Tasa de Cambio de Monedas (" & Mone.ToString & ")"
            pnlmonedas.Visible = False
            Db1.Visible = True
            ' Discards any cell still in edit mode, so the grid is rebuilt only from the stored
            ' rates.
            Db1.CancelEdit()
            Db1.Columns.Clear()
            Db1.Columns.Add("moneda", "Moneda")
            Db1.Columns.Add("tasaa", "Tasa de Cobro")
            Db1.Columns.Add("tasab", "Tasa Interna")
            Db1.Columns.Add("id", "ID")
            Db1.Columns(0).ReadOnly = True
            Db1.Columns(0).Width = 120
            Db1.Columns(1).Width = 140
            Db1.Columns(2).Width = 140
            ' The hidden ID column holds k (1 to 5), the currency's position. btnguardar_Click
            ' uses it to index the rate array.
            Db1.Columns(3).Visible = False
            Db1.Rows.Clear()
            ' One row for each currency that has a name; the others keep their rates.
            For k As Integer = 1 To 5
                Dim moneda As String = DevMonedaSTR(k)
                If moneda <> "" Then
                    Db1.Rows.Add(moneda, DevMonedaValorcambioDeCobroDBL(moneda), DevMonedaValorcambioInternaDBL(moneda), k)
                End If
            Next
        End If
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If ModoLocal = 1 Then
            ' Only fires when A is not blank, so two blank selections are accepted.
            If cmbmonedaa.Text <> "" And cmbmonedaa.Text = cmbmonedab.Text Then
                MsgBox("¡La Moneda A y la Moneda B no pueden ser iguales!", MsgBoxStyle.Exclamation, "Monedas")
                Exit Sub
            End If
            ' SelectedIndex - 1 turns the combo position back into the position in the listed
            ' currencies. A blank selection becomes -1, which GuardarMonedas raises to 0.
            If GuardarMonedas(cmbmonedaa.Text, cmbmonedaa.SelectedIndex - 1, cmbmonedab.Text, cmbmonedab.SelectedIndex - 1) Then
                MsgBox("¡Monedas almacenadas Satisfactoriamente!", MsgBoxStyle.Information, "Monedas")
                Me.Close()
            Else
                MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Monedas")
            End If
        Else
            ' Row 0 of the array is unused. Every slot is first filled with the stored rates, so
            ' currencies that have no grid row are saved with the values they already have.
            Dim tasas(5, 1) As Double
            For k As Integer = 1 To 5
                tasas(k, 0) = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(k))
                tasas(k, 1) = DevMonedaValorcambioInternaDBL(DevMonedaSTR(k))
            Next
            For Each fila As DataGridViewRow In Db1.Rows
                Dim ta As String = Convert.ToString(fila.Cells(1).Value)
                Dim tb As String = Convert.ToString(fila.Cells(2).Value)
                ' Any non-numeric rate aborts before anything is stored. For example, the row with
                ' ID 3 and rates "36.5" and "35" sets tasas(3,0)=36.5 and tasas(3,1)=35.
                If Not IsNumeric(ta) Or Not IsNumeric(tb) Then
                    MsgBox("¡Existe un valor de cambio incorrecto para: " & Convert.ToString(fila.Cells(0).Value) & "!", MsgBoxStyle.Exclamation, "Tasa de Cambio")
                    Exit Sub
                End If
                tasas(CInt(fila.Cells(3).Value), 0) = CDbl(ta)
                tasas(CInt(fila.Cells(3).Value), 1) = CDbl(tb)
            Next
            ' Arguments go in pairs, collection rate then internal rate, for currencies 1 to 5 in
            ' order.
            If DefinirTasaCambioAllMonedas(tasas(1, 0), tasas(1, 1), tasas(2, 0), tasas(2, 1), tasas(3, 0), tasas(3, 1), tasas(4, 0), tasas(4, 1), tasas(5, 0), tasas(5, 1), 0) Then
                AuditoriadeCambiosMakes("Tasa de Cambio|Modificada|Redefinir valor de cambio de monedas")
                Main.UpdateHeres()
                MsgBox("¡Tasas de cambio almacenadas Satisfactoriamente!", MsgBoxStyle.Information, "Tasa de Cambio")
                Me.Close()
            Else
                MsgBox("¡No se han ejecutado los cambios!", MsgBoxStyle.Exclamation, "Tasa de Cambio")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores currencies A and B (name and position in the currency list) and reloads the globals,
    ''' so Monex1 and Monex2 hold the new names.
    ''' </summary>
    Friend Function GuardarMonedas(ByVal nmonedaa As String, ByVal ntipoa As Integer, ByVal nmonedab As String, ByVal ntipob As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim hecho As Boolean = False
        Try
            Dim Cmd As New MySqlCommand("UPDATE otrmoney SET vnomb1=@a, otipo1=@ta, vnomb2=@b, otipo2=@tb WHERE vdecov=10", CoN)
            Cmd.Parameters.AddWithValue("@a", nmonedaa)
            Cmd.Parameters.AddWithValue("@ta", Math.Max(0, ntipoa))
            Cmd.Parameters.AddWithValue("@b", nmonedab)
            Cmd.Parameters.AddWithValue("@tb", Math.Max(0, ntipob))
            ' True only when the update matched at least one row, so a missing vdecov=10 row
            ' returns False.
            hecho = Cmd.ExecuteNonQuery() > 0
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        ' Reloads only after a successful update, and only after the connection has been closed.
        If hecho Then ReCargarTasasdeCambio()
        Return hecho
    End Function

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

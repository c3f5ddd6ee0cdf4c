Imports MySql.Data.MySqlClient

''' <summary>
''' Estaciones y Operadores: the cash stations (table stations) and operators (table operadores),
''' and the operator's shift on this computer. Opening a shift sets OperadorDiariodeTurno,
''' EstacionDiarioTurno and Quien_esDiarioOper; closing or pausing it clears them.
''' </summary>
Public Class CajaInfp

    Private Sub CajaInfp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Db1.Columns.Clear()
        Db1.Columns.Add("id", "ID")
        Db1.Columns.Add("nombre", "Operador")
        Db1.Columns.Add("estado", "Estado")
        Db1.Columns.Add("estacion", "Estación")
        ' Column 0 holds idoperador; it is hidden, but btndelop_Click deletes by it.
        Db1.Columns(0).Visible = False
        Db1.Columns(1).Width = 150
        Db1.Columns(2).Width = 100
        Db1.Columns(3).Width = 120
        ListarEstaciones()
        ListarOperadores()
        MostrarTurno()
    End Sub

    Private Sub ListarEstaciones()
        ' ListarEstacionesAll fills the combo and the list box is copied from it, so both show the
        ' same stations; the station of the open shift is selected again if it still exists.
        ListarEstacionesAll(cmbestacion)
        lststations.Items.Clear()
        For Each est As Object In cmbestacion.Items
            lststations.Items.Add(est)
        Next
        If cmbestacion.Items.Contains(EstacionDiarioTurno) Then cmbestacion.SelectedItem = EstacionDiarioTurno
    End Sub

    Private Sub ListarOperadores()
        Db1.Rows.Clear()
        cmboperador.Items.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        ' Uses the shared MyData, MyCommand and MyAdapter with CoN; the connection is closed on
        ' both the success path and the error path.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select idoperador,onombre,oestado,oestacion from operadores order by onombre asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            For Each fila As DataRow In MyData.Rows
                Dim estado As String = "Fuera de turno"
                ' oestado 1 shows as on shift and 2 as paused; any other value, including the 0
                ' written by TerminarTurno(0), shows as off shift.
                If Val(fila("oestado").ToString) = 1 Then estado = "En turno"
                If Val(fila("oestado").ToString) = 2 Then estado = "Pausado"
                Db1.Rows.Add(fila("idoperador").ToString, fila("onombre").ToString, estado, fila("oestacion").ToString)
                cmboperador.Items.Add(fila("onombre").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
        ' Selects the operator whose shift is open on this computer again, so the combo matches
        ' lblturno.
        If cmboperador.Items.Contains(OperadorDiariodeTurno) Then cmboperador.SelectedItem = OperadorDiariodeTurno
    End Sub

    Private Sub MostrarTurno()
        ' Only the globals that AbrirTurno set on this computer are shown, not the oestado of the
        ' other operators.
        If OperadorDiariodeTurno = "" Then
            lblturno.Text = "Sin operador en turno"
        Else
            lblturno.Text = OperadorDiariodeTurno & " - " & EstacionDiarioTurno
        End If
    End Sub

    Private Sub btnaddest_Click(sender As Object, e As EventArgs) Handles btnaddest.Click
        Dim nest As String = Trim(txtestacion.Text)
        If nest = "" Then
            MsgBox("¡Debe escribir el nombre de la estación!", MsgBoxStyle.Information, "Estaciones")
            txtestacion.Focus()
            Exit Sub
        End If
        ' The duplicate check uses the names already listed, so it relies on ListarEstaciones
        ' having run after the last change.
        If lststations.Items.Contains(nest) Then
            MsgBox("¡La estación ya existe!", MsgBoxStyle.Information, "Estaciones")
            Exit Sub
        End If
        If CrearVariosParam("INSERT INTO stations (nequipo) VALUES (@n)", "@n", nest) Then
            txtestacion.Text = ""
            ListarEstaciones()
        Else
            MsgBox("¡No se puede agregar la estación!", MsgBoxStyle.Exclamation, "Estaciones")
        End If
    End Sub

    Private Sub btndelest_Click(sender As Object, e As EventArgs) Handles btndelest.Click
        If lststations.SelectedIndex < 0 Then Exit Sub
        Dim nest As String = lststations.SelectedItem.ToString
        If MsgBox("¿Desea eliminar la estación " & nest & "?", vbYesNo + vbQuestion, "Estaciones") = vbNo Then Exit Sub
        ' Stations are deleted by name; nothing happens when no item is selected or the user
        ' answers No.
        If CrearVariosParam("DELETE FROM stations WHERE nequipo=@n", "@n", nest) Then ListarEstaciones()
    End Sub

    Private Sub btnaddop_Click(sender As Object, e As EventArgs) Handles btnaddop.Click
        Dim nop As String = Trim(txtoperador.Text)
        If nop = "" Or txtclaveop.Text = "" Then
            MsgBox("¡Debe escribir el nombre y la clave del operador!", MsgBoxStyle.Information, "Operadores")
            Exit Sub
        End If
        ' Names are kept unique because AbrirTurno and TerminarTurno find the operator row by
        ' onombre.
        If cmboperador.Items.Contains(nop) Then
            MsgBox("¡El operador ya existe!", MsgBoxStyle.Information, "Operadores")
            Exit Sub
        End If
        ' The server hashes the key with SHA2-256 and only the hash is stored; AbrirTurno compares
        ' against the same expression.
        If CrearVariosParam("INSERT INTO operadores (onombre,oclave) VALUES (@n,SHA2(@c,256))", "@n", nop, "@c", txtclaveop.Text) Then
            txtoperador.Text = ""
            txtclaveop.Text = ""
            ListarOperadores()
        Else
            MsgBox("¡No se puede agregar el operador!", MsgBoxStyle.Exclamation, "Operadores")
        End If
    End Sub

    Private Sub btndelop_Click(sender As Object, e As EventArgs) Handles btndelop.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim nop As String = Convert.ToString(Db1.CurrentRow.Cells(1).Value)
        If MsgBox("¿Desea eliminar el operador " & nop & "?", vbYesNo + vbQuestion, "Operadores") = vbNo Then Exit Sub
        ' Deletes by the hidden id column, not by the name shown.
        If CrearVariosParam("DELETE FROM operadores WHERE idoperador=@id", "@id", Val(Db1.CurrentRow.Cells(0).Value)) Then ListarOperadores()
    End Sub

    ''' <summary>
    ''' Opens the shift of the operator at the station when the operator's key matches.
    ''' </summary>
    Friend Function AbrirTurno(ByVal nestacion As String, ByVal noperador As String, ByVal nclave As String) As Boolean
        ' Every failure returns False before the globals change, so a failed attempt leaves the
        ' current shift variables as they were.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim valido As Boolean = False
        Try
            Dim Cmd As New MySqlCommand("select count(*) from operadores where onombre=@n and oclave=SHA2(@c,256)", CoN)
            Cmd.Parameters.AddWithValue("@n", noperador)
            Cmd.Parameters.AddWithValue("@c", nclave)
            ' A match needs both the name and the hash of the given key; a count above 0 means the
            ' key is valid.
            valido = Val(Cmd.ExecuteScalar().ToString) > 0
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        If Not valido Then Return False
        ' The row records the station, Main's cash date in Y-M-D form and the current time as
        ' HH:mm:ss, so 2:05 pm becomes 14:05:00; if this update fails, no shift is opened.
        If Not CrearVariosParam("UPDATE operadores SET oestado=1, oestacion=@e, ofecha=@f, ohora=@h WHERE onombre=@n",
                           "@e", nestacion, "@f", FechaFormatedYMD(Main.LblFecaja.Text), "@h", Format(TimeOfDay, "HH:mm:ss"), "@n", noperador) Then Return False
        ' The globals are set only after the update succeeds; TerminarTurno and MostrarTurno rely
        ' on them.
        OperadorDiariodeTurno = noperador
        EstacionDiarioTurno = nestacion
        Quien_esDiarioOper = Quien_es
        Return True
    End Function

    ''' <summary>
    ''' Ends (estado 0) or pauses (estado 2) the shift opened on this computer.
    ''' </summary>
    Friend Function TerminarTurno(ByVal nestado As Integer) As Boolean
        ' Only the shift opened on this computer can be ended or paused; with none open, nothing
        ' is written.
        If OperadorDiariodeTurno = "" Then Return False
        ' The status is written by operator name, and the globals are cleared only when the update
        ' succeeds, so a failed write keeps the shift shown as open.
        If Not CrearVariosParam("UPDATE operadores SET oestado=@s WHERE onombre=@n", "@s", nestado, "@n", OperadorDiariodeTurno) Then Return False
        OperadorDiariodeTurno = ""
        EstacionDiarioTurno = ""
        Quien_esDiarioOper = ""
        Return True
    End Function

    Private Sub btnabrir_Click(sender As Object, e As EventArgs) Handles btnabrir.Click
        ' Both combos need a value; with empty tables the user is told to create an operator and a
        ' station first.
        If cmbestacion.Text = "" Or cmboperador.Text = "" Then
            MsgBox("¡Debe existir al menos un operador y estación para el control de las Cajas!", MsgBoxStyle.Information, "Turno")
            Exit Sub
        End If
        ' Any False from AbrirTurno, including a connection failure, is reported as a wrong key;
        ' the audit line is written only on success.
        If AbrirTurno(cmbestacion.Text, cmboperador.Text, txtclaveturno.Text) Then
            AuditoriadeCambiosMakes("Operador|Turno abierto|" & cmboperador.Text & " en " & cmbestacion.Text)
            MsgBox("¡Turno abierto para: " & cmboperador.Text & "!", MsgBoxStyle.Information, "Turno")
        Else
            MsgBox("¡Clave de operador incorrecta!", MsgBoxStyle.Exclamation, "Turno")
        End If
        ' The key is cleared in both cases, and the grid and label are refreshed to show the
        ' resulting state.
        txtclaveturno.Text = ""
        ListarOperadores()
        MostrarTurno()
    End Sub

    Private Sub btnpausar_Click(sender As Object, e As EventArgs) Handles btnpausar.Click
        ' Pausing writes oestado 2; the refresh happens only when a shift was actually changed.
        If TerminarTurno(2) Then
            ListarOperadores()
            MostrarTurno()
        End If
    End Sub

    Private Sub btncerrarturno_Click(sender As Object, e As EventArgs) Handles btncerrarturno.Click
        If TerminarTurno(0) Then
            ListarOperadores()
            MostrarTurno()
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

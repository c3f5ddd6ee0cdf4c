Imports System.IO

''' <summary>
''' Bancos, cuentas y conciliaciones (Seguridad 53). Las cuentas bancarias están en la tabla banco
''' (btotal es el saldo); cada depósito, retiro o cheque emitido pasa por Guardar_Bancos_Moving, que
''' cambia el saldo y anota la línea en el libro del mes (Servicios\&lt;id&gt;&lt;MES-año&gt;.ban); los
''' cheques quedan además en la relación de cheques del mes (ADD_TransCheque).
''' </summary>
Public Class Bancos

    Private Sub Bancos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        cmbtipo.Items.Clear()
        ' The order matters: index 0 (Depósito) is the only type that adds to the balance, and
        ' index 2 (Cheque emitido) also records the cheque in btnregistrar_Click.
        cmbtipo.Items.AddRange(New String() {"Depósito", "Retiro", "Cheque emitido"})
        cmbtipo.SelectedIndex = 0
        If IsDate(Main.LblFecaja.Text) Then dtfecha.Value = CDate(Main.LblFecaja.Text)
        ListarCuentas()
    End Sub

    Private Sub Bancos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarCuentas() As Integer
        ' The selected bank id is read before the grid is cleared so the same account is selected
        ' again after reloading; ListarMovimientos then reloads the ledger for the current row.
        Dim Actual As Integer = IdBanco()
        db1.Rows.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select bid,bnombre,bcuenta,btotal from banco order by bnombre asc").Rows
            db1.Rows.Add(r("bid").ToString, r("bnombre").ToString, r("bcuenta").ToString, My_Formati(CDbl(r("btotal")), DecTot, 1))
            If Val(r("bid")) = Actual Then db1.CurrentCell = db1.Item(1, db1.Rows.Count - 1)
        Next
        ListarMovimientos()
        Return db1.Rows.Count
    End Function

    Private Function IdBanco() As Integer
        ' Returns 0 when no row is current, which ListarMovimientos and btnregistrar_Click treat
        ' as no account selected.
        If db1.CurrentRow Is Nothing Then Return 0
        Return Val(db1.Item(0, db1.CurrentRow.Index).Value)
    End Function

    ''' <summary>
    ''' Las líneas del libro del banco en el mes de la fecha: "{fecha, concepto, referencia, monto, +/-, 0, origen".
    ''' </summary>
    Private Sub ListarMovimientos()
        db2.Rows.Clear()
        If IdBanco() = 0 Then Exit Sub
        ' There is one ledger file per bank and month: the bank id, the first three letters of
        ' Dev_Mes for the month in upper case, a hyphen, the year and '.ban'.
        Dim Archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & IdBanco() & Strings.Left(Dev_Mes(dtfecha.Value.Month), 3).ToUpper & "-" & dtfecha.Value.Year & ".ban"
        lblcuenta.Text = "Movimientos de " & Dev_Mes(dtfecha.Value.Month) & " " & dtfecha.Value.Year
        If Not File.Exists(Archivo) Then Exit Sub
        For Each linea As String In File.ReadAllLines(Archivo)
            ' Mid drops the leading '{' and the rest is split on tabs. For
            ' "{d\tPago\tR1\t100\t+\t0\tCaja", c(0) to c(6) are filled; field 5 is skipped, and
            ' lines with fewer than seven fields are ignored.
            Dim c() As String = Split(Mid(linea, 2), vbTab)
            If UBound(c) >= 6 Then db2.Rows.Add(c(0), c(1), c(2), c(3), c(4), c(6))
        Next
    End Sub

    Private Sub db1_SelectionChanged(sender As Object, e As EventArgs) Handles db1.SelectionChanged
        ' SelectionChanged can still fire while the form is being disposed, and no ledger is
        ' reloaded then.
        If Me.Disposing Then Exit Sub
        ListarMovimientos()
    End Sub

    Private Sub dtfecha_ValueChanged(sender As Object, e As EventArgs) Handles dtfecha.ValueChanged
        ' A new date can point to another month's ledger file, so the movements are read again.
        ListarMovimientos()
    End Sub

    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        If Trim(txtbanco.Text) = "" Or Trim(txtnrocuenta.Text) = "" Then
            MsgBox("¡Indique el Banco y el Nº de Cuenta!", MsgBoxStyle.Exclamation, "Bancos")
            Exit Sub
        End If
        ' A new account starts with balance 0 and its bank name in upper case; only later
        ' movements change btotal.
        If CrearVariosParam("insert into banco(bnombre,bcuenta,btotal) values(@p0,@p1,0)", "@p0", Trim(txtbanco.Text).ToUpper, "@p1", Trim(txtnrocuenta.Text)) Then
            txtbanco.Text = "" : txtnrocuenta.Text = ""
            ListarCuentas()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Bancos")
        End If
    End Sub

    Private Sub btnregistrar_Click(sender As Object, e As EventArgs) Handles btnregistrar.Click
        ' Non-numeric text becomes 0, which the check below rejects like any amount that is not
        ' above zero.
        Dim Monto As Double = If(IsNumeric(txtmonto.Text), CDbl(txtmonto.Text), 0)
        If IdBanco() = 0 Or Monto <= 0 Or Trim(txtconcepto.Text) = "" Then
            MsgBox("¡Seleccione la cuenta e indique el monto y el concepto del movimiento!", MsgBoxStyle.Exclamation, "Bancos")
            Exit Sub
        End If
        ' Only Depósito adds; Retiro and Cheque emitido both subtract from the account.
        Dim Signo As String = If(cmbtipo.SelectedIndex = 0, "+", "-")
        Dim Fecha As String = dtfecha.Value.ToShortDateString
        If Not Guardar_Bancos_Moving(IdBanco(), Signo, Monto, Fecha, Trim(txtref.Text), Trim(txtconcepto.Text), False, cmbtipo.Text) Then
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Bancos")
            Exit Sub
        End If
        ' The cheque is listed only after the movement was saved. The first argument packs
        ' reference*bank name*amount|, and the bank name comes from column 1 of the current row,
        ' which exists because IdBanco was nonzero.
        If cmbtipo.SelectedIndex = 2 Then
            ADD_TransCheque(Trim(txtref.Text) & "*" & db1.Item(1, db1.CurrentRow.Index).Value & "*" & Monto & "|", 1, Trim(txtconcepto.Text), 0, Fecha)
        End If
        txtmonto.Text = "0" : txtref.Text = "" : txtconcepto.Text = ""
        ' Reloading shows the new btotal and keeps the same account selected.
        ListarCuentas()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

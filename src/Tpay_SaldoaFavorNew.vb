''' <summary>
''' Dialog that pays with the stored credit balance of a student or a client. SetInfoData records
''' the type and keys; LeerSaldos then reads the principal and secondary balances and sums them into
''' SaldoDisponible, which caps the suggested amount. Accept checks the amount against that sum and
''' deducts it in the database, principal first. Only after the deductions succeed does it report
''' the amount to MediosPagosAdd in Mone, with the reference "SALDO A FAVOR".
''' </summary>
Public Class Tpay_SaldoaFavorNew
    Dim Aceptado As Boolean = False
    Dim TipoSaldo As Byte = 0
    Dim CedulaLocal As String = ""
    Dim IdLocal As Integer = 0
    ''' <summary>
    ''' These three are filled by LeerSaldos during SetInfoData and are not read again before the
    ''' deduction in Accept.
    ''' </summary>
    Dim SaldoPrincipal As Double = 0
    Dim SaldoSecundario As Double = 0
    Dim SaldoDisponible As Double = 0

    ''' <summary>
    ''' ntipo 2 toma el saldo a favor del alumno (nidrelacional), cualquier otro el del cliente por su RIF (ncedula).
    ''' </summary>
    Friend Sub SetInfoData(ByVal ntipo As Byte, ByVal ntitulo As String, ByVal nmonto As Double, ByVal ncedula As String, ByVal nCajaAbierta As Boolean, ByVal nidrelacional As Integer)
        Aceptado = False
        TipoSaldo = ntipo
        CedulaLocal = ncedula
        IdLocal = nidrelacional
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo
        ' TipoSaldo, CedulaLocal and IdLocal must be set before this call, because LeerSaldos
        ' picks its query and key from them.
        LeerSaldos()
        lbldisponible.Text = "Saldo a Favor Disponible: " & Mone.ToString & " " & My_Formati(SaldoDisponible, DecTot, 1)
        If ntipo = 2 Then
            lblcedula.Text = "Alumno Nro. " & nidrelacional
        Else
            lblcedula.Text = "Cliente " & ncedula
        End If
        Dim Sugerido As Double = nmonto
        ' For example, 150 owed with 100 available suggests 100.
        If Sugerido > SaldoDisponible Then Sugerido = SaldoDisponible
        txtmonto.Text = My_Formati(Sugerido, DecTot, 0)
        txtmonto.ReadOnly = nCajaAbierta
    End Sub

    Private Sub LeerSaldos()
        SaldoPrincipal = 0
        SaldoSecundario = 0
        SaldoDisponible = 0
        Dim Tb As DataTable
        If TipoSaldo = 2 Then
            Tb = DatosVentana.Tabla("select aafavor as s1,aafavor1 as s2 from alumnos where aid=@p0", IdLocal)
        Else
            ' Dashes and dots are stripped from both the stored RIF and the given one, so V-1.234
            ' and V1234 match the same row.
            Tb = DatosVentana.Tabla("select ciafavor as s1,ciafavor1 as s2 from clientes where replace(replace(crif,'-',''),'.','')=@p0", Replace(Replace(CedulaLocal, "-", ""), ".", ""))
        End If
        ' With no matching row both balances stay 0, so SaldoDisponible is 0 and Accept rejects
        ' any positive amount.
        If Tb.Rows.Count > 0 Then
            SaldoPrincipal = CDbl(Tb.Rows(0).Item("s1").ToString)
            SaldoSecundario = CDbl(Tb.Rows(0).Item("s2").ToString)
        End If
        ' The secondary balance is converted with the collection rate of Monex1 and added to the
        ' principal. For example, principal 50 plus a secondary balance worth 30 after conversion
        ' gives 80.
        SaldoDisponible = My_Formati(SaldoPrincipal + PriceInDifMoneyUPS(SaldoSecundario, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 0)
    End Sub

    Private Sub Tpay_SaldoaFavorNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtmonto.Focus()
        txtmonto.SelectAll()
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then btnaceptar.Focus()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If IsNumeric(txtmonto.Text) = False Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Saldo a Favor")
            Exit Sub
        End If
        Dim nmonto As Double = My_Formati(CDbl(txtmonto.Text), DecTot, 0)
        If nmonto <= 0 Then
            MsgBox("¡Monto incorrecto!", MsgBoxStyle.Exclamation, "Saldo a Favor")
            Exit Sub
        End If
        If nmonto > SaldoDisponible Then
            MsgBox("¡El monto supera el Saldo a Favor disponible de " & Mone.ToString & " " & My_Formati(SaldoDisponible, DecTot, 1) & "!", MsgBoxStyle.Exclamation, "Saldo a favor insuficiente")
            Exit Sub
        End If
        ' Se descuenta primero del saldo principal y el resto del saldo en la moneda secundaria.
        Dim DelPrincipal As Double = nmonto
        If DelPrincipal > SaldoPrincipal Then DelPrincipal = SaldoPrincipal
        ' Paying 80 with SaldoPrincipal 50 gives DelPrincipal 50 and DelSecundario 30. Paying 40
        ' gives 40 and 0, so the secondary balance is not touched.
        Dim DelSecundario As Double = My_Formati(nmonto - DelPrincipal, DecTot, 0)
        Dim Hecho As Boolean = True
        If TipoSaldo = 2 Then
            If DelPrincipal > 0 Then Hecho = Saldo_AlumnosX(IdLocal, DelPrincipal, 0, "-")
            ' Runs only if the principal deduction succeeded. The share is converted with the same
            ' Monex1 rate LeerSaldos used, then deducted from balance 1.
            If Hecho And DelSecundario > 0 Then Hecho = Saldo_AlumnosX(IdLocal, PriceInDifMoneyDownS(DelSecundario, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), 1, "-")
        Else
            If DelPrincipal > 0 Then Hecho = Saldo_AfavorClientes(CedulaLocal, DelPrincipal, 0, "-", 0)
            If Hecho And DelSecundario > 0 Then Hecho = Saldo_AfavorClientes(CedulaLocal, PriceInDifMoneyDownS(DelSecundario, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), 1, "-", 0)
        End If
        ' Aceptado stays False here, so closing the dialog later still sends the zero report.
        If Hecho = False Then
            MsgBox("¡No se pudo descontar el Saldo a Favor!", MsgBoxStyle.Exclamation, "Saldo a Favor")
            Exit Sub
        End If
        Aceptado = True
        MediosPagosAdd.GetRecibeValoresFrom(nmonto, nmonto, Mone.ToString, 0, "SALDO A FAVOR", "", 0, 0, Main.LblFecaja.Text)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Tpay_SaldoaFavorNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Aceptado = False Then
            MediosPagosAdd.GetRecibeValoresFrom(0, 0, Mone.ToString, 0, "", "", 0, 0, Main.LblFecaja.Text)
        End If
    End Sub

    Private Sub Tpay_SaldoaFavorNew_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class

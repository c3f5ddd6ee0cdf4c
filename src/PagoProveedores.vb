' Pays a supplier's open documents from a form that loads its banks and suppliers on open. Picking
' a supplier runs ListarDeudas, which fills db1 with unpaid documents and the balance labels, then
' ListarPagos, which fills db2 from that supplier's history file. Paying reads the selected db1
' row, posts the payment to every ledger, and ends by calling ListarDeudas again so the grids,
' labels and default amount show the new balances.
Imports System.IO

''' <summary>
''' Pago a Proveedores: las cuentas por pagar de un proveedor (deudasupplierlist, abiertas por Gastos
''' a crédito) se abonan con AbonarDeudaSupplierSinNroLyo (Seguro 61 "Pagar factura de proveedor");
''' el pago queda en el gasto (lista_gastos.gpagado), en el historial del proveedor
''' (Reportar_Pagos_Proveedores, Cuentas\pr_&lt;id&gt;v.shc), vinculado al documento en paysinvoice y,
''' con banco, en la cuenta bancaria (Guardar_Bancos_Moving; cheques también en ADD_TransCheque). Lo
''' que excede la deuda queda como saldo a favor del proveedor (Saldo_Proveedores), que también sirve
''' como forma de pago.
''' </summary>
Public Class PagoProveedores

    ''' <summary>
    ''' Bank and supplier items are built as "id - name" so Val can later read the id from the combo
    ''' text. The empty first bank item is how the user chooses no bank.
    ''' </summary>
    Private Sub PagoProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        cmbforma.Items.Clear()
        cmbforma.Items.AddRange(New String() {"Efectivo", "Transferencia", "Cheque", "Saldo a Favor"})
        cmbforma.SelectedIndex = 0
        cmbbanco.Items.Clear()
        cmbbanco.Items.Add("")
        For Each r As DataRow In DatosVentana.Tabla("select bid,bnombre from banco order by bnombre asc").Rows
            cmbbanco.Items.Add(r("bid").ToString & " - " & r("bnombre").ToString)
        Next
        cmbproveedor.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select sproid,snombre from proveedores order by snombre asc").Rows
            cmbproveedor.Items.Add(r("sproid").ToString & " - " & r("snombre").ToString)
        Next
    End Sub

    Private Sub PagoProveedores_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Val reads only the leading digits of "id - name". With no supplier chosen the text is empty
    ''' and the id is 0.
    ''' </summary>
    Private Function IdProveedor() As Integer
        Return Val(cmbproveedor.Text)
    End Function

    Private Sub cmbproveedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbproveedor.SelectedIndexChanged
        ListarDeudas()
    End Sub

    ''' <summary>
    ''' Documentos con saldo del proveedor, su saldo a favor y su historial de pagos.
    ''' </summary>
    Friend Sub ListarDeudas()
        db1.Rows.Clear()
        Dim Deuda As Double = 0
        ' Only documents whose balance, rounded to 2 decimals, is above zero are listed, oldest
        ' first.
        For Each r As DataRow In DatosVentana.Tabla("select lyo,lidreferencia,ldocnumber,lfecha,lfechavence,ltotaldeuda,ltotalpagado from deudasupplierlist " &
                                                    "where lidcliente=@p0 and round(ltotaldeuda-ltotalpagado,2)>0 order by lfecha asc", IdProveedor()).Rows
            Dim saldo As Double = CDbl(r("ltotaldeuda")) - CDbl(r("ltotalpagado"))
            Deuda += saldo
            ' Column 7 holds the remaining balance. db1_CellClick and btnpagar_Click read it back,
            ' and btnpagar_Click parses it with CDbl.
            db1.Rows.Add(r("lyo").ToString, r("lidreferencia").ToString, r("ldocnumber").ToString, CDate(r("lfecha")).ToShortDateString,
                         CDate(r("lfechavence")).ToShortDateString, My_Formati(CDbl(r("ltotaldeuda")), DecTot, 1),
                         My_Formati(CDbl(r("ltotalpagado")), DecTot, 1), My_Formati(saldo, DecTot, 0))
        Next
        lbldeuda.Text = My_Formati(Deuda, DecTot, 1)
        lblafavor.Text = My_Formati(Saldo_ProveedoresAmount(IdProveedor(), 0, 1), DecTot, 1)
        ' The amount defaults to the first row's balance, which is the oldest open document, or
        ' "0" when nothing is owed.
        txtmonto.Text = If(db1.Rows.Count > 0, db1.Item(7, 0).Value, "0")
        ListarPagos()
    End Sub

    Private Sub ListarPagos()
        db2.Rows.Clear()
        Dim Archivo As String = RutaMain.ToString & EmpFolder & "Cuentas\pr_" & IdProveedor() & "v.shc"
        If Not File.Exists(Archivo) Then Exit Sub
        For Each linea As String In File.ReadAllLines(Archivo)
            Dim c() As String = Split(linea, vbTab)
            ' Lines with fewer than eight tab-separated fields are skipped. Field 2 is the amount,
            ' normalised by Reemplazardecimales before CDbl.
            If UBound(c) >= 7 Then db2.Rows.Add(c(7), c(0), c(3), c(1), My_Formati(CDbl(Reemplazardecimales(c(2))), DecTot, 1))
        Next
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.CurrentRow Is Nothing Then Exit Sub
        txtmonto.Text = db1.Item(7, db1.CurrentRow.Index).Value
    End Sub

    Private Sub btnpagar_Click(sender As Object, e As EventArgs) Handles btnpagar.Click
        If db1.CurrentRow Is Nothing Then
            MsgBox("¡Seleccione el documento a pagar!", MsgBoxStyle.Exclamation, "Pago a Proveedores")
            Exit Sub
        End If
        Dim Fila As Integer = db1.CurrentRow.Index
        ' A non-numeric amount becomes 0, so the check below rejects it.
        Dim Monto As Double = If(IsNumeric(txtmonto.Text), CDbl(txtmonto.Text), 0)
        Dim Saldo As Double = CDbl(db1.Item(7, Fila).Value)
        If Monto <= 0 Then
            MsgBox("¡Indique el monto a pagar!", MsgBoxStyle.Exclamation, "Pago a Proveedores")
            Exit Sub
        End If
        Dim Forma As String = cmbforma.Text
        ' The whole amount typed is checked against the credit balance, including any part that
        ' exceeds the document.
        If Forma = "Saldo a Favor" And Monto > Saldo_ProveedoresAmount(IdProveedor(), 0, 1) Then
            MsgBox("¡El saldo a favor del proveedor no alcanza!", MsgBoxStyle.Exclamation, "Pago a Proveedores")
            Exit Sub
        End If
        Seguro(61, "Pagar factura de proveedor " & db1.Item(2, Fila).Value)
        ' HRespA is left False when the password is refused, and then nothing is posted.
        If HRespA = False Then Exit Sub
        Dim Gref As Integer = Val(db1.Item(1, Fila).Value)
        ' Only the document's balance is applied. For example, Monto 150 against Saldo 100 gives
        ' Aplica 100, and the other 50 becomes credit at the next step.
        Dim Aplica As Double = Math.Min(Monto, Saldo)
        If Not AbonarDeudaSupplierSinNroLyo(IdProveedor(), Gref, Aplica, 0, True) Then
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Pago a Proveedores")
            Exit Sub
        End If
        CrearVariosParam("update lista_gastos set gpagado=gpagado+@p0 where gref=@p1", "@p0", Aplica, "@p1", Gref)
        ' When paying from the credit balance, the full amount is taken out and any excess is put
        ' back. For 150 against a balance of 100, the net change is -150 + 50 = -100.
        If Forma = "Saldo a Favor" Then Saldo_Proveedores(IdProveedor(), Monto, 0, "-", 1)
        If Monto > Aplica Then Saldo_Proveedores(IdProveedor(), Monto - Aplica, 0, "+", 1)
        Dim Detalle As String = "Pagado en: " & Forma & If(Trim(txtref.Text) <> "", " # " & Trim(txtref.Text), "")
        ' The payment number returned here links the document in paysinvoice and names the bank
        ' movement.
        Dim NroPago As Integer = Reportar_Pagos_Proveedores(IdProveedor(), Main.LblFecaja.Text, Detalle, Monto, db1.Item(2, Fila).Value,
                                                            db1.Item(4, Fila).Value, "Procesado", "", "Documento Unico")
        CrearVariosParam("insert into paysinvoice(pays_idpedidodoc,pays_vinculoidpay) values(@p0,@p1)", "@p0", Gref, "@p1", NroPago)
        Dim IdBanco As Integer = Val(cmbbanco.Text)
        ' A bank movement is recorded only when a bank is chosen and the payment does not come
        ' from the credit balance. The bank is debited the full Monto, not Aplica.
        If IdBanco > 0 And Forma <> "Saldo a Favor" Then
            ' Mid from two characters past the first "-" drops the "id - " prefix and leaves the
            ' supplier's name.
            Dim Concepto As String = "Pago a Proveedor " & Mid(cmbproveedor.Text, InStr(cmbproveedor.Text, "-") + 2) & " Doc. " & db1.Item(2, Fila).Value
            Guardar_Bancos_Moving(IdBanco, "-", Monto, Main.LblFecaja.Text, Trim(txtref.Text), Concepto, False, "Pago Proveedor " & NroPago)
            If Forma = "Cheque" Then
                ' The cheque is passed as reference*bank name*amount, ending with "|".
                ADD_TransCheque(Trim(txtref.Text) & "*" & Mid(cmbbanco.Text, InStr(cmbbanco.Text, "-") + 2) & "*" & Monto & "|", 1, Concepto, Gref, Main.LblFecaja.Text)
            End If
        End If
        MsgBox("¡Pago registrado con el número " & NroPago & "!", MsgBoxStyle.Information, "Pago a Proveedores")
        txtref.Text = ""
        ' Reloading recalculates the balances and the history, and resets the default amount to
        ' the oldest open document.
        ListarDeudas()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

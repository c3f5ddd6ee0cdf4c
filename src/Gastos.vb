''' <summary>
''' Gastos y servicios (Avanzados › Compras). Cada gasto toma su referencia de la serie de compras
''' (AumentarNumbers "f"), queda en lista_gastos con la cuenta elegida en CuentaCont (cmbgastos) y en
''' el libro de compras (Inst_Add_LibroCompras, lgasto=1); a crédito abre además la cuenta por pagar
''' al proveedor (Inst_CrearEditarDeudaSupplierxDocs), que se paga en PagoProveedores. lbli1-3 son
''' los impuestos y lblpcosto1-3 las bases por alícuota que suma MediosPagosAdd para las retenciones.
''' </summary>
Public Class Gastos

    ''' <summary>
    ''' The supplier and account combos are filled before LimpiarGasto clears their selections.
    ''' Setting dtfecha there can itself trigger ListarGastos through ValueChanged.
    ''' </summary>
    Private Sub Gastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        lbltax1.Text = DevTaxNameSTR(1) & " " & Iva1 & " %"
        lbltax2.Text = DevTaxNameSTR(2) & " " & Iva2 & " %"
        lbltax3.Text = DevTaxNameSTR(3) & " " & Iva3 & " %"
        ListarProveedores()
        ListadodeCuentas()
        LimpiarGasto()
        ListarGastos()
    End Sub

    Private Sub Gastos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Las cuentas de gasto (cucontable) en cmbgastos; CuentaCont la llama al cerrar su listado.
    ''' </summary>
    Friend Sub ListadodeCuentas()
        ' Saves the current text so that reloading the list after CuentaCont closes does not lose
        ' the account the user chose.
        Dim Actual As String = cmbgastos.Text
        cmbgastos.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select ccdescribe from cucontable order by ccdescribe asc").Rows
            ' Names are stored in upper case, and btnguardar saves cmbgastos.Text as gcuenta, so
            ' saved accounts keep this casing.
            cmbgastos.Items.Add(r("ccdescribe").ToString.ToUpper)
        Next
        cmbgastos.Text = Actual
    End Sub

    Private Sub ListarProveedores()
        cmbproveedor.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select sproid,snombre from proveedores order by snombre asc").Rows
            ' Uses the "id - name" format. btnguardar recovers the id with Val, which stops at the
            ' first non-digit, so "12 - X" gives 12.
            cmbproveedor.Items.Add(r("sproid").ToString & " - " & r("snombre").ToString)
        Next
    End Sub

    Friend Function ListarGastos() As Integer
        db1.Rows.Clear()
        ' Lists the whole month of dtfecha, from day 1 to one day before the first of the next
        ' month. Because saved dates carry no time part, the inclusive between catches the last
        ' day.
        Dim desde As New Date(dtfecha.Value.Year, dtfecha.Value.Month, 1)
        Dim Tb As DataTable = DatosVentana.Tabla("select g.gref,g.gfecha,g.gidprov,p.snombre,g.gnumerof,g.gcuenta,g.gbtotal,g.gpagado from lista_gastos g " &
                                                 "left join proveedores p on p.sproid=g.gidprov where g.gfecha between @p0 and @p1 order by g.gref desc",
                                                 desde, desde.AddMonths(1).AddDays(-1))
        For Each r As DataRow In Tb.Rows
            ' Column 0 holds gref and column 7 holds gidprov. btneliminar reads both by index, so
            ' the column order must stay as it is.
            db1.Rows.Add(r("gref").ToString, CDate(r("gfecha")).ToShortDateString, r("snombre").ToString, r("gnumerof").ToString, r("gcuenta").ToString,
                         My_Formati(CDbl(r("gbtotal")), DecTot, 1), My_Formati(CDbl(r("gpagado")), DecTot, 1), r("gidprov").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Gastos en " & Dev_Mes(desde.Month)
        Return db1.Rows.Count
    End Function

    Private Sub LimpiarGasto()
        lblref.Text = "0"
        ' Uses the cash-register date only when Main.LblFecaja holds a valid date; otherwise the
        ' current date is kept.
        If IsDate(Main.LblFecaja.Text) Then dtfecha.Value = CDate(Main.LblFecaja.Text)
        dtvence.Value = dtfecha.Value
        chkcredito.Checked = False
        cmbproveedor.SelectedIndex = -1
        txtfactura.Text = "" : txtcontrol.Text = ""
        cmbgastos.SelectedIndex = -1
        txtexento.Text = "0" : txtbase1.Text = "0" : txtbase2.Text = "0" : txtbase3.Text = "0"
        ' Resets the tax and total labels to match the zeroed boxes.
        Recalcular()
    End Sub

    ''' <summary>
    ''' Impuesto de cada base con su alícuota y el total del gasto.
    ''' </summary>
    Private Sub Recalcular()
        lblpcosto1.Text = My_Formati(Monto(txtbase1), DecTot, 0)
        lblpcosto2.Text = My_Formati(Monto(txtbase2), DecTot, 0)
        lblpcosto3.Text = My_Formati(Monto(txtbase3), DecTot, 0)
        lbli1.Text = My_Formati(Monto(txtbase1) * Iva1 / 100, DecTot, 0)
        lbli2.Text = My_Formati(Monto(txtbase2) * Iva2 / 100, DecTot, 0)
        lbli3.Text = My_Formati(Monto(txtbase3) * Iva3 / 100, DecTot, 0)
        ' Adds the already formatted labels instead of the raw products, so the total equals the
        ' rounded parts on screen. Example: a base1 of 100 with Iva1 at 16 gives 116, plus the
        ' exempt amount.
        lbltotal.Text = My_Formati(Monto(txtexento) + CDbl(lblpcosto1.Text) + CDbl(lblpcosto2.Text) + CDbl(lblpcosto3.Text) +
                                   CDbl(lbli1.Text) + CDbl(lbli2.Text) + CDbl(lbli3.Text), DecTot, 0)
    End Sub

    Private Function Monto(ByVal caja As TextBox) As Double
        ' Empty or non-numeric input counts as 0, so a box being edited never breaks the
        ' recalculation.
        If IsNumeric(caja.Text) Then Return CDbl(caja.Text)
        Return 0
    End Function

    Private Sub Montos_TextChanged(sender As Object, e As EventArgs) Handles txtexento.TextChanged, txtbase1.TextChanged, txtbase2.TextChanged, txtbase3.TextChanged
        Recalcular()
    End Sub

    Private Sub dtfecha_ValueChanged(sender As Object, e As EventArgs) Handles dtfecha.ValueChanged
        ' Keeps the due date from falling before the expense date, then reloads the list, since
        ' the month may have changed.
        If dtvence.Value < dtfecha.Value Then dtvence.Value = dtfecha.Value
        ListarGastos()
    End Sub

    Private Sub btncuenta_Click(sender As Object, e As EventArgs) Handles btncuenta.Click
        CuentaCont.Label3.Text = "Seleccione la Cuenta Aplicable"
        CuentaCont.ShowDialog()
    End Sub

    Private Sub btncuentas_Click(sender As Object, e As EventArgs) Handles btncuentas.Click
        CuentaCont.Text = "Listado de Cuentas y Gastos Empresariales"
        CuentaCont.ShowDialog()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarGasto()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        Recalcular()
        Dim Total As Double = CDbl(lbltotal.Text)
        ' A total of zero or less is rejected along with any missing supplier, invoice number or
        ' account.
        If cmbproveedor.SelectedIndex < 0 Or Trim(txtfactura.Text) = "" Or cmbgastos.Text = "" Or Total <= 0 Then
            MsgBox("¡Debe indicar el Proveedor, el Nº de Factura, la Cuenta y los montos del gasto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim IdProv As Integer = Val(cmbproveedor.Text)
        Dim Prov As DataTable = DatosVentana.Tabla("select srif,snombre from proveedores where sproid=@p0", IdProv)
        ' If the supplier row is no longer found, the save stops without a message.
        If Prov.Rows.Count = 0 Then Exit Sub
        ' The reference is reserved before the insert. A value of 0 means none could be obtained.
        Dim Gref As Integer = AumentarNumbers("f"c)
        If Gref = 0 Then
            MsgBox("¡No se pudo obtener la referencia del gasto!", MsgBoxStyle.Exclamation, "Gastos y Servicios")
            Exit Sub
        End If
        Dim Fecha As String = dtfecha.Value.ToShortDateString
        ' A credit expense starts with nothing paid; a cash expense is recorded as fully paid.
        Dim Pagado As Double = If(chkcredito.Checked, 0, Total)
        ' @p1 fills both gbtotal and gotrsaldoajustado, so the adjusted balance starts equal to
        ' the total.
        If Not CrearVariosParam("insert into lista_gastos(gref,gbtotal,gdefine,gfecha,gfechavence,gidprov,gnumerof,gotrsaldoajustado,gpagado,gtasacambio,gcuenta) " &
                                "values(@p0,@p1,0,@p2,@p3,@p4,@p5,@p1,@p6,0,@p7)", "@p0", Gref, "@p1", Total, "@p2", dtfecha.Value.Date, "@p3", dtvence.Value.Date, "@p4", IdProv,
                                "@p5", Trim(txtfactura.Text), "@p6", Pagado, "@p7", cmbgastos.Text) Then
            ' Gives the reserved number back to the "f" series when the insert fails.
            DisminuirNumbers("f"c)
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Gastos y Servicios")
            Exit Sub
        End If
        Dim Rif As String = Prov.Rows(0)("srif").ToString
        Dim Nombre As String = Prov.Rows(0)("snombre").ToString
        ' The purchase-book line carries the same Gref, and btneliminar later removes it by lbref
        ' together with lgasto=1.
        Inst_Add_LibroCompras(Gref, Fecha, Fecha, Rif, Nombre, Trim(txtfactura.Text), "", Trim(txtcontrol.Text), 1, 0, "", Total, 0, Monto(txtexento),
                              CDbl(lblpcosto1.Text), CDbl(lbli1.Text), CDbl(lblpcosto2.Text), CDbl(lbli2.Text), CDbl(lblpcosto3.Text), CDbl(lbli3.Text),
                              Iva1, Iva2, Iva3, 0, 0, 0, 0, 0, "", "", 1, "", "")
        ' Only credit expenses create a payable to the supplier, due on dtvence.
        If chkcredito.Checked Then
            Inst_CrearEditarDeudaSupplierxDocs(0, 0, IdProv, Gref, 0, Trim(txtfactura.Text), Fecha, dtvence.Value.ToShortDateString, 0, Total, 0, 0, 0, Gref, "",
                                               0, UsuarioEnMemoriaTemporal, 0, cmbgastos.Text)
        End If
        MsgBox("¡Gasto registrado con la referencia " & Gref & "!", MsgBoxStyle.Information, "Gastos y Servicios")
        LimpiarGasto()
        ListarGastos()
    End Sub

    ''' <summary>
    ''' Seguro 33: quita el gasto, su línea del libro de compras y su cuenta por pagar, salvo que ya
    ''' tenga pagos o retenciones.
    ''' </summary>
    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        ' Reads the reference and the supplier id from grid columns 0 and 7 of the selected row.
        Dim Gref As Integer = Val(db1.Item(0, db1.CurrentRow.Index).Value)
        Dim IdProv As Integer = Val(db1.Item(7, db1.CurrentRow.Index).Value)
        ' Both checks run because Or does not short-circuit. Either one blocks deletion.
        If VerificarSiHayPagosVinculadosaReferencia(Gref) Or VerificarSiHayRetencionesVinculadosaReferencia(Gref) Then
            MsgBox("¡El gasto " & Gref & " tiene pagos o retenciones, no puede eliminarse!", MsgBoxStyle.Exclamation, "Gastos y Servicios")
            Exit Sub
        End If
        If MsgBox("¿Desea eliminar el gasto " & Gref & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Gasto") = MsgBoxResult.No Then Exit Sub
        Seguro(33, "Eliminar Gasto " & Gref)
        ' Continues only if HRespA is True after Seguro.
        If HRespA = False Then Exit Sub
        Dim Deuda() As Integer = DevIDCreditoSupplierAndMoneda(IdProv, Gref)
        ' Deuda(0) is the credit id. A cash expense has no payable, so it is skipped when the id
        ' is 0 or less.
        If Deuda(0) > 0 Then BorraDeudaSupplier(Deuda(0))
        ' lbref is matched against the reference as a string, and lgasto=1 limits the delete to
        ' expense lines.
        CrearVariosParam("delete from lbcompras where lbref=@p0 and lgasto=1", "@p0", CStr(Gref))
        CrearVariosParam("delete from lista_gastos where gref=@p0", "@p0", Gref)
        ListarGastos()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

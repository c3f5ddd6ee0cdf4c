' Handles the payment-method side of a sale form. It fills and edits the DbPagos grid of payments,
' opens dialogs for credit, operator payments, change and customer balance, and after the
' operator, change and balance dialogs it reloads the grid with CargarPagosMaked and recomputes
' totals with SumaPagos. Adding a method first passes ValidarMetodos, which reads the shared
' deContadoOaCRedito flag and the LblPagado and LblFinal totals. EsquemadePagoFacturar folds the
' grid into fixed slots of ElValorMontosDBL and ElValorPagoDetallesSTR, and GuardaGrupo appends
' the Db1 item rows to an encrypted per-user file. The row chosen for deletion is passed from
' Selecc to Btndeletepay_Click through slrow.
Imports System.IO
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces every grid row with one credit row of 27 cells. The amount goes in cells 3 and 4,
    ''' the order number from LblPedidoE.Tag in cell 8, the Monex1 exchange rate in cell 10, the
    ''' caja date and time in cells 11 and 12, the due date in cell 20 and siigtf in cell 21. Cell
    ''' 23 starts False, so Btndeletepay_Click does not block deleting this row.
    ''' </summary>
    Private Sub CargarLineadeCredito(nMontoPay As Double, nMonedaStr As String, siigtf As Byte, VencimientoStr As String)
        DbPagos.Rows.Clear()
        Dim p As Byte = 0
        Dim mpi As String = DevCategoriaMedioPagoSTR(0)
        Dim ValorCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Dim longreferencia As String = ""

        ' Stored in cell 14; Btndeletepay_Click reads that cell to decide whether the reversal
        ' posted to the bank feed raises an accounting notice.
        Dim NegativeL As Boolean = False

        Dim colnegative As String = ""
        If NegativeL Then colnegative = "-"
        Dim recibidoPor As Byte = 0

        Dim f_fecha As String = Main.LblFecaja.Text
        Dim f_hora As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim fecha_pagox As String = Main.LblFecaja.Text
        ' Cell 0 is added empty and filled with the icon below, once the row exists.
        DbPagos.Rows.Add(Nothing, mpi, nMonedaStr, colnegative + My_Formati(nMontoPay, DecTot, 1), colnegative + My_Formati(nMontoPay, DecTot, 1), longreferencia, p, 0, Val(LblPedidoE.Tag), DevCategoriaMedioPagoSTR(recibidoPor), My_Formati(ValorCambio, DecTot, 1), f_fecha, f_hora, 0, NegativeL, False, False, fecha_pagox, 0, "", VencimientoStr, siigtf, 0, False, 0, 0, 0)
        ' The taller row leaves room for the icon image that is put into cell 0.
        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
        ' The icon file name is built from p, which is 0 here, and the default image under
        ' RutaLocal is used when that file is absent.
        Dim DondeQ As String = RutaMain.ToString + EmpFolder + "Servicios\ppayp" + p.ToString + ".png"
        Dim DonQdef As String = RutaLocal.ToString + "Others\xidefault.png"
        ' If the image cannot be loaded, the cell is left empty and the row stays in the grid.
        Try
            If My.Computer.FileSystem.FileExists(DondeQ) = False Then
                DondeQ = DonQdef
            End If
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Image.FromFile(DondeQ)
        Catch ex As Exception
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try

    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged

    End Sub
    ''' <summary>
    ''' Lets digits, letters, backspace, Enter and hyphen through and replaces the character of any
    ''' other key. Enter then starts the search.
    ''' </summary>
    Private Sub TxtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(Keys.Enter), "-"c
            Case "a"c To "z"c
            Case "A"c To "Z"c
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = ChrW(Keys.Enter) Then
            LocalizaA1()
        End If
    End Sub
    ''' <summary>
    ''' An empty search box clears the current client. Otherwise the text is looked up as the
    ''' billing target chosen in cmbfacturaA.
    ''' </summary>
    Public Sub LocalizaA1()
        If TxtSearch.Text = "" Then
            LimpiarCliente()
        Else
            BuscarQuienfacturar(TxtSearch.Text, True, cmbfacturaA.Text)
        End If
    End Sub
    ''' <summary>
    ''' Blocks a new payment method once a credit payment is registered, or once the paid total
    ''' reaches the final total. For example, paid 100 against a final of 100 is refused. CDbl
    ''' raises if either label does not hold a number.
    ''' </summary>
    Public Function ValidarMetodos() As Boolean
        If deContadoOaCRedito Then
            MsgBox("¡Ya hay un pago registrado a Crédito, no se puede incluir ningun otro medio de pago!", vbExclamation, "Pago registrado a crédito")
            Return False
        End If
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) Then
            MsgBox("¡Ya esta pagado en su totalidad!", vbExclamation + vbOKOnly, "Ya se completó el pago")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Credit must be the only method, so the grid must also be empty. The credit dialog opens
    ''' preset with the client's credit days from LblDaysCredit.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click ' A-CREDITO
        If ValidarMetodos() = False Then Exit Sub
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Ya está registrado un pago distinto a Crédito!", vbExclamation, "No aplicia el medio de pago")
            Exit Sub
        End If
        CerrarTeclado()
        ' Credit needs a client id, and the billing target must be 1 (Cliente).
        If Val(lblidcl.Text) = 0 Or Val(lblaquienfacturo.Text) <> 1 Then
            MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
            Exit Sub
        End If
        SellToCredit.Nu1.Value = Val(LblDaysCredit.Text)
        SellToCredit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the current items for a grouped invoice later. It needs a positive total and a linked
    ''' student, two confirmations, and an approval from Seguro. It then refreshes the student in
    ''' ControlPagosPerid and closes this form.
    ''' </summary>
    Private Sub TlAgruparfct_Click(sender As Object, e As EventArgs) Handles TlAgruparfct.Click
        If Val(LblFinal.Text) <= 0 Then
            MsgBox("¡No hay valores para agrupar!", vbExclamation + vbOKOnly, "Datos incompletos")
            Exit Sub
        End If
        If Val(LblIDalumno.Text) = 0 Then
            MsgBox("¡No hay ningun alumno vinculado para realizar la factura agrupada!", vbExclamation + vbOKOnly, "Datos incompletos")
            Exit Sub
        End If
        MsgBox("¡Al ejecutar esta opción no quedarán pagadas las mensualidades o Cuotas hasta que Facture el grupo completo!", vbInformation + vbOKOnly, "Factura Global")
        Dim Resp1 As Short = MsgBox("¿Desea guardar esta Factura para agrupar?", vbQuestion + vbYesNo, "Agrupar para Facturar")
        If Resp1 = vbNo Then Exit Sub
        ' Reset before Seguro, so that only an approval given during this call lets the grouping
        ' go on.
        HRespA = False
        Seguro(58, "Agrupar documento " + LblNcliente.Text)
        If HRespA = False Then Exit Sub

        If GuardaGrupo() = False Then
            MsgBox("¡No se pudo almacenar la factura agrupada!", vbExclamation + vbOKOnly, "Error")
            Exit Sub
        End If
        ControlPagosPerid.cmddel.PerformClick()
        ControlPagosPerid.BuscarAlumno(LblIDalumno.Text, 0)
        MsgBox("¡Factura almacenada satisfactoriamente!", vbInformation + vbOKOnly, "Grupo de cobros")
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Appends one encrypted line per Db1 row to a file named with YoSoy under the company's
    ''' Cuentas folder. Each line is the billing target and RIF followed by "|", then every cell
    ''' value followed by "|". For example, target "1", RIF "J123" and cells A and B give
    ''' "1J123|A|B|" before encryption.
    ''' </summary>
    Private Function GuardaGrupo() As Boolean
        Dim Archi1 As String = RutaMain.ToString + EmpFolder + "Cuentas\Gshovagsrt" + YoSoy + ".shh"
        Try
            ' Uses file number 1, so no other file may be open on that number while this runs.
            FileOpen(1, Archi1, OpenMode.Append)
            For i As Integer = 0 To Db1.Rows.Count - 1
                Dim Linea As String = lblaquienfacturo.Text + TxtRif.Text + "|"
                For j As Integer = 0 To Db1.ColumnCount - 1
                    Linea &= Db1(j, i).Value & "|"
                Next
                PrintLine(1, EncryptStr(Linea, "1092"))
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Any failure is reported through Errores_locales and turns into a False result, which
            ' the caller shows as a save error.
            Errores_locales(Err().Number, ex.Message, "Guardando grupo de ventas")
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Opens the general payment dialog for the amount still owed (LblFalta) and the client's
    ''' available balance. The received-by value is 0 when billing a client (target 1) and 2
    ''' otherwise.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click ' A-OPERADOR
        If ValidarMetodos() = False Then Exit Sub
        Dim concepto1 = "Venta pedido " & Val(LblPedidoE.Tag) & " Cliente: " & TxtRif.Text & " " & LblNcliente.Text
        Dim recibido As Byte = 0
        If lblaquienfacturo.Text = 1 Then
            recibido = 0
        Else
            recibido = 2
        End If
        MediosPagosAdd.PrepararlosPagos(1, "FCT", lblSaldoDispo.Text, Val(LblPedidoE.Tag), LblFalta.Text, 0, LblEmail.Text, TxtRif.Text, 1, False, False, 0, 0, recibido, Val(LblIDalumno.Text), concepto1, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False) 'Modifica el Saldo
        MediosPagosAdd.ShowDialog()
        ' Reloads the payments unless the dialog registered credit. When a balance was available,
        ' it then re-queries the client so the balance label shows the new value.
        If deContadoOaCRedito = False Then CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        If lblSaldoDispo.Text > 0 And Val(lblidcl.Text) > 0 Then
            BuscarQuienfacturar(lblidcl.Text, False, cmbfacturaA.Text)
        End If
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Keeps the index of the clicked row in slrow for the delete button. Nothing happens on an
    ''' empty grid.
    ''' </summary>
    Public Sub Selecc()
        If DbPagos.Rows.Count = 0 Then Exit Sub
        slrow = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub

    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        Selecc()
    End Sub
    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        Selecc()
    End Sub

    ''' <summary>
    ''' The button is disabled at once, so another delete needs a fresh row selection through
    ''' Selecc.
    ''' </summary>
    Private Sub Btndeletepay_Click(sender As Object, e As EventArgs) Handles Btndeletepay.Click
        Btndeletepay.Enabled = False
        If DbPagos.Rows.Count = 0 Then Exit Sub
        ' Cell 23 marks a certified payment, and such a row cannot be removed here.
        If DbPagos.Rows(slrow).Cells(23).Value Then
            MsgBox("¡No se puede eliminar un pago Certificado!", vbExclamation + vbOKOnly, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        CerrarTeclado()
        Dim resp As Byte = MsgBox("¿Desea eliminar el Pago " & DbPagos.Rows(slrow).Cells(1).Value & "?", vbQuestion + vbYesNo, "Eliminar pago seleccionado")
        If resp = vbNo Then Exit Sub
        Dim CatPay As Byte = DevCategoriaMedioPagoBYTE(DbPagos.Rows(slrow).Cells(9).Value)
        ' A category 5 row with no stored id in cell 7 and reference "1083" exists only in the
        ' grid, so it is dropped locally and LblLineaSaldoaFavor is cleared. Any other row is
        ' deleted from storage using the ids in cells 7 and 24.
        If CatPay = 5 And Val(DbPagos.Rows(slrow).Cells(7).Value) = 0 And DbPagos.Rows(slrow).Cells(5).Value = "1083" Then
            LblLineaSaldoaFavor.Text = ""
            DbPagos.Rows.RemoveAt(slrow)
        Else
            If Inst_Borrar_Pago(Val(DbPagos.Rows(slrow).Cells(7).Value), Val(DbPagos.Rows(slrow).Cells(24).Value)) Then
                ' A non-zero cell 13 ties the payment to a bank entry, so an annulment line is
                ' posted with the amount, date, reference and detail of the row. No accounting
                ' notice is raised when cell 14 is True.
                If Val(DbPagos.Rows(slrow).Cells(13).Value) > 0 Then
                    Dim avisocontabilidad = True
                    If DbPagos.Rows(slrow).Cells(14).Value Then avisocontabilidad = False
                    Set_Bancos_FeedLine(Val(DbPagos.Rows(slrow).Cells(13).Value), avisocontabilidad, DbPagos.Rows(slrow).Cells(3).Value, DbPagos.Rows(slrow).Cells(17).Value, DbPagos.Rows(slrow).Cells(5).Value, "Anulación " & DbPagos.Rows(slrow).Cells(20).Value, True, Val(LblPedidoE.Tag), "")
                End If
            Else
                MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", vbExclamation, "Error al eliminar el medio de pago")
            End If
        End If

        ' Runs on every path past the confirmation, so the grid and totals always show the stored
        ' state after a delete attempt.
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Needs a non-zero adjustment debt and no "DIF" item already in Db1. It then opens
    ''' TdeudaAjuste preset for the adjustment total, with nothing paid yet.
    ''' </summary>
    Private Sub BtnAbonoAjuste_Click(sender As Object, e As EventArgs) Handles BtnAbonoAjuste.Click
        If lblDeudaajuste.Text = 0 Then Exit Sub
        If CheckRemove("DIF") Then
            MsgBox("¡Ya existe un abono por Ajuste a Deuda en el listado!", vbExclamation + vbOKOnly, "Abono Duplicado")
            Exit Sub
        End If
        Dim Resp1 As Short = MsgBox("¿Desea Pagar o abonar el saldo de ajuste?", vbQuestion + vbYesNo, "Saldo de ajuste")
        If Resp1 = vbNo Then Exit Sub
        HRespA = False

        Dim PrMoneyCredit = Mone
        Dim CreditPayed As Double = 0
        Dim PCM As Byte = DevMonedaID(PrMoneyCredit.ToString)
        Dim PayTypes As String = DevMonedaSTR(CuentasEnDivisasShort)
        TdeudaAjuste.SetInfoData(7, 0, "Abono por Ajuste de Saldo", "Total Saldo", "Total Abonado", PayTypes, lblDeudaajuste.Text, CreditPayed, False, False, 0)
        TdeudaAjuste.ShowDialog()
    End Sub
    ''' <summary>
    ''' Adds the adjustment as one "DIF" item, the code CheckRemove looks for to block a second
    ''' adjustment. The tax code is IVA1 for a taxpayer and EXENTO otherwise, and the price has that
    ''' rate's tax taken out.
    ''' </summary>
    Friend Sub AbonarAjuste(nmonto As Double)
        '1. Hacer el ajuste de Items
        '2. Crear una linea nueva en el detalle(descripcion)
        'Por facilidad de uso usaremos *EXENTOS* para distriburi el monto ajuste


        Dim itemISV As String = "EXENTO"
        If IsContribuyente Then itemISV = "IVA1"
        Dim TasaIva As Double
        If itemISV = "IVA1" Then
            TasaIva = Iva1
        ElseIf itemISV = "IVA2" Then
            TasaIva = Iva2
        ElseIf itemISV = "IVA3" Then
            TasaIva = Iva3
        ElseIf itemISV = "0" Then
            TasaIva = 0
        Else
            itemISV = "EXENTO"
            TasaIva = 0
        End If
        ' Strips tax from an amount that includes it, reading the rate as two whole-percent digits
        ' after "1.". With TasaIva 16 the divisor is 1.16, so 116 becomes 100. With TasaIva 8 the
        ' divisor is 1.08, and with 0 it is 1.00, leaving the amount unchanged.
        Dim SinIvaAjuste As Double = My_Formati(nmonto / Val("1." + Format(TasaIva, "00")), DecTot, 0)
        AddItemInRows(1, "DIF", "DIFERENCIA POR AJUSTE MENSUALIDAD", SinIvaAjuste, SinIvaAjuste, itemISV, "UNI", "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1, Val(lblidcl.Text), Now_periodo.ToString, "", "", 0, 0, 0, Val(lblFacturacaTercerosPro.Text))
        ' Item totals are recomputed before the payments, so the amount owed includes the new
        ' line.
        Yosumoaqui()
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Returns True when any Db1 row has column 1 equal to tofind. An empty grid gives False.
    ''' </summary>
    Private Function CheckRemove(tofind As String) As Boolean
        Dim Haygo As Boolean
        For i As Integer = 0 To Db1.Rows.Count - 1
            If Db1(1, i).Value = tofind Then
                Haygo = True
            End If
        Next
        If Haygo = False Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Totals are recomputed first, so the overpayment check uses current figures. Change is only
    ''' handled when the paid total exceeds the final total and no credit is registered.
    ''' </summary>
    Private Sub BtnVuelto_Click(sender As Object, e As EventArgs) Handles BtnVuelto.Click
        Yosumoaqui()
        SumaPagos()
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then Exit Sub
        If deContadoOaCRedito = True Then Exit Sub
        ' When KeyVueltoCambio is set, change needs an approval from Seguro, and HRespA is reset
        ' before the call.
        If KeyVueltoCambio Then
            HRespA = False
            Seguro(119, "Vuelto o Cambio Cliente")
            If HRespA = False Then Exit Sub
        End If
        Dim ConceptoVuelto = "Cambio Vuelto " & Val(LblPedidoE.Tag) & " Cliente: " & TxtRif.Text & " " & LblNcliente.Text
        Dim pcarga = False
        ' pcarga is passed as True only when an overdraft limit is configured.
        If SobreGiroMax > 0 Then pcarga = True
        ' Unlike the operator payment, this call passes 2 and two True flags, and it passes no
        ' customer balance.
        MediosPagosAdd.PrepararlosPagos(1, "FCT", 0, Val(LblPedidoE.Tag), LblFalta.Text, 0, LblEmail.Text, TxtRif.Text, 2, True, True, 0, 0, 0, 0, ConceptoVuelto, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, pcarga, False, False) 'Modifica el Saldo
        MediosPagosAdd.ShowDialog()
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SeleccionarClienteToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Clears every slot, then adds each row's amount from cell 4 into a slot chosen by payment
    ''' category (cell 9) and currency (cell 2). Categories 2, 3, 5, 6, 7 and 8 go to slots 1, 2, 6,
    ''' 11, 7 and 9. Categories 1, 4 and 9 and any other category split between a local-currency
    ''' slot and a foreign-currency slot. Amounts add up, but each detail string is overwritten, so
    ''' only the last row's detail is kept. For example, category 2 rows of 50 and 30 give slot 1 =
    ''' 80 with the second row's detail.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar()
        ' Both arrays are walked with the same index, and slot 11 is written below, so each must
        ' hold at least 12 entries.
        For i As Integer = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(i) = 0
            ElValorPagoDetallesSTR(i) = ""
        Next
        Dim cat1 As Byte
        For i As Integer = 0 To DbPagos.RowCount - 1
            cat1 = DevCategoriaMedioPagoBYTE(DbPagos.Rows(i).Cells(9).Value)
            Dim ValueCobrado As Double = 0
            Dim TipoComprobante As String = DbPagos.Rows(i).Cells(1).Value
            Dim nnumcheck As String = DbPagos.Rows(i).Cells(5).Value
            Dim detalle2 As String = DbPagos.Rows(i).Cells(20).Value
            Dim OtraMnda As String = DbPagos.Rows(i).Cells(2).Value
            ' A non-numeric amount counts as 0 and still reaches the switch.
            If IsNumeric(DbPagos.Rows(i).Cells(4).Value) Then
                ValueCobrado = DbPagos.Rows(i).Cells(4).Value
            End If
            If detalle2 <> "" Then
                ' The voucher type is removed from the detail, and a leading space is added so the
                ' detail can follow the reference number.
                detalle2 = " " & detalle2.Replace(TipoComprobante, "")
            End If
            Dim CompararAlgo = True
            ' Negative amounts are skipped, so a row entered as a reversal never lowers a slot.
            If ValueCobrado < 0 Then CompararAlgo = False
            If CompararAlgo Then
                Select Case cat1
                    Case 1
                        If OtraMnda = Mone.ToString Then
                            ElValorMontosDBL(0) += ValueCobrado
                        Else
                            ElValorMontosDBL(4) += ValueCobrado
                            ElValorPagoDetallesSTR(4) = TipoComprobante & " " & nnumcheck & detalle2
                        End If
                    Case 2
                        ElValorMontosDBL(1) += ValueCobrado
                        ElValorPagoDetallesSTR(1) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 3
                        ElValorMontosDBL(2) += ValueCobrado
                        ElValorPagoDetallesSTR(2) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 4
                        If OtraMnda = Mone.ToString Then
                            ElValorMontosDBL(3) += ValueCobrado
                            ElValorPagoDetallesSTR(3) = TipoComprobante & " " & nnumcheck & detalle2
                        Else
                            ElValorMontosDBL(10) += ValueCobrado
                            ElValorPagoDetallesSTR(10) = TipoComprobante & " " & nnumcheck & detalle2
                        End If
                    Case 5
                        ElValorMontosDBL(6) += ValueCobrado
                        ElValorPagoDetallesSTR(6) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 6
                        ElValorMontosDBL(11) += ValueCobrado
                        ElValorPagoDetallesSTR(11) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 7
                        ElValorMontosDBL(7) += ValueCobrado
                        ElValorPagoDetallesSTR(7) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 8
                        ElValorMontosDBL(9) += ValueCobrado
                        ElValorPagoDetallesSTR(9) = TipoComprobante & " " & nnumcheck & detalle2
                    Case 9
                        If OtraMnda = Mone.ToString Then
                            ElValorMontosDBL(5) += ValueCobrado
                            ElValorPagoDetallesSTR(5) = TipoComprobante & " " & nnumcheck & detalle2
                        Else
                            ElValorMontosDBL(10) += ValueCobrado
                            ElValorPagoDetallesSTR(10) = TipoComprobante & " " & nnumcheck & detalle2
                        End If
                    Case Else 'efectivo
                        ' Local currency adds to slot 0 without a detail. Foreign currency shares
                        ' slot 4 with category 1.
                        If OtraMnda = Mone.ToString Then
                            ElValorMontosDBL(0) += ValueCobrado
                        Else
                            ElValorMontosDBL(4) += ValueCobrado
                            ElValorPagoDetallesSTR(4) = TipoComprobante & " " & nnumcheck & detalle2
                        End If
                End Select
            End If
        Next

    End Sub
    Private Sub PagoNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
    End Sub
    ''' <summary>
    ''' The flag and the read-only state of the search box are always set together, so the client
    ''' search cannot be edited while a change of client is locked.
    ''' </summary>
    Public Sub BloquearAlCambiarClienteAqui(nlock As Boolean)
        If nlock = True Then
            BloqueoClienteCambiar = True
            TxtSearch.ReadOnly = True
        Else
            BloqueoClienteCambiar = False
            TxtSearch.ReadOnly = False

        End If

    End Sub
    ''' <summary>
    ''' Opens the on-screen keyboard without blocking and passes it this form's title.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        KeyboardNew.PrepararKeyBoard(False, Me.Text)
        KeyboardNew.Show()
    End Sub
    ''' <summary>
    ''' Offered only for a known client who has overpaid, and only when no credit is registered. The
    ''' button's Tag is cleared before the dialog, which is given the outstanding amount, order
    ''' number and RIF.
    ''' </summary>
    Private Sub BtnAfavorCliente_Click(sender As Object, e As EventArgs) Handles BtnAfavorCliente.Click
        SumaPagos()
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then Exit Sub
        If deContadoOaCRedito = True Then Exit Sub
        BtnAfavorCliente.Tag = ""
        Tpay_asigSaldoFavor.PrepararDatos(0, CDbl(LblFalta.Text), Val(LblPedidoE.Tag), TxtRif.Text)
        Tpay_asigSaldoFavor.ShowDialog()
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
    End Sub
    Private Sub PorRIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorRIFToolStripMenuItem.Click
        AjustarPOrdondeBusco(0)
    End Sub
    Private Sub PorMembresíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorMembresíaToolStripMenuItem.Click
        AjustarPOrdondeBusco(1)
    End Sub
    ''' <summary>
    ''' 0 switches the search to RIF and shows idpais in LblPordonde. Any other value switches to
    ''' membership. The two menu checks stay mutually exclusive, and the search box is cleared.
    ''' </summary>
    Private Sub AjustarPOrdondeBusco(Nqui As Short)
        If Nqui = 0 Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Unchecked
            LblPordonde.Text = idpais.ToString
        Else
            PorRIFToolStripMenuItem.CheckState = CheckState.Unchecked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked
            LblPordonde.Text = "Membresía"
        End If
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub
    ''' <summary>
    ''' Overwrites COVPG1LOCAL.DAT with nine lines. The first two are "x" followed by the numeric
    ''' CheckState of the RIF and membership options, for example "x1" and "x0", and the other seven
    ''' are just "x".
    ''' </summary>
    Friend Sub LocalConfSave()
        Dim Rchi As String = RutaLocal.ToString + "COVPG1LOCAL.DAT"
        ' The writer is opened outside the Try, so a failure to open the file reaches the caller.
        ' Once it is open, it is closed whether or not the writes succeed.
        Dim TextWriterFile As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Rchi, False)

        Try
            TextWriterFile.WriteLine("x" & PorRIFToolStripMenuItem.CheckState)
            TextWriterFile.WriteLine("x" & PorMembresíaToolStripMenuItem.CheckState)
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.WriteLine("x")
            TextWriterFile.Close()
            TextWriterFile.Dispose()
        Catch ex As Exception
            TextWriterFile.Close()
            TextWriterFile.Dispose()
        End Try

    End Sub
End Class

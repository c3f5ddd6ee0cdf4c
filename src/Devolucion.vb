''' <summary>
''' Devoluciones: se elige una factura guardada, MostrarMyDocumento la carga en Emisiones (que no se muestra
''' y sirve de modelo: db1 = líneas de la factura, Db2 = líneas de la nota, como las agrega NotaAjust) y se
''' emite la Nota de Crédito con StarInvoiceService (Etipol 1), que queda en ventas y docventas como NCD.
''' </summary>
Public Class Devolucion
    ''' <summary>
    ''' PedidoFactura at 0 means no invoice is open. btnlibre_Click and EmitirNotaCredito stop on
    ''' that value, AbrirFactura sets it, and a successful emission puts it back to 0. TotalFactura
    ''' is the ceiling that AgregarLinea holds the note total under.
    ''' </summary>
    Dim PedidoFactura As Integer = 0
    Dim NumeroFactura As String = ""
    Dim TotalFactura As Double = 0

    ''' <summary>
    ''' dblineas and dbnota get the same six columns. These match the first six cells that
    ''' MostrarLineas copies out of Emisiones.db1 and Emisiones.Db2.
    ''' </summary>
    Private Sub Devolucion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dbfacturas.Columns.Clear()
        dbfacturas.Columns.Add("0", "Pedido")
        dbfacturas.Columns.Add("1", "Factura")
        dbfacturas.Columns.Add("2", "Fecha")
        dbfacturas.Columns.Add("3", "Cliente")
        dbfacturas.Columns.Add("4", "RIF")
        dbfacturas.Columns.Add("5", "Total")
        dbfacturas.Columns(3).Width = 330
        dbfacturas.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For Each dg As DataGridView In New DataGridView() {dblineas, dbnota}
            dg.Columns.Clear()
            dg.Columns.Add("0", "Cant.")
            dg.Columns.Add("1", "Código")
            dg.Columns.Add("2", "Descripción")
            dg.Columns.Add("3", "Precio")
            dg.Columns.Add("4", "Total")
            dg.Columns.Add("5", "Impuesto")
            dg.Columns(2).Width = 420
            dg.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' An empty filter gives the pattern "%%", which lists the newest invoices with no search
        ' applied.
        ListarFacturas("")
    End Sub

    Friend Sub ListarFacturas(ByVal bfind As String)
        dbfacturas.Rows.Clear()
        ' The single @p0 parameter is used in all three LIKE tests, so one term searches number,
        ' client name and RIF. Only FCT rows are listed, newest first, up to 300. Any % or _ the
        ' user types still acts as a wildcard inside the pattern.
        For Each r As DataRow In DatosVentana.Tabla("select fpedid,fnumero,fdate,fclienten,fclienterif,ftotal from ventas where ftipo='FCT' and (fnumero like @p0 or fclienten like @p0 or fclienterif like @p0) order by fdate desc,fpedid desc limit 300", "%" & bfind & "%").Rows
            dbfacturas.Rows.Add(r("fpedid").ToString, r("fnumero").ToString, FechaFormatedCustomFromYMD(r("fdate").ToString),
                                r("fclienten").ToString, r("fclienterif").ToString, My_Formati(CDbl(r("ftotal").ToString), DecTot, 1))
        Next
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        ListarFacturas(Trim(txtbuscar.Text))
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        ' Pressing Enter in the search box runs the same search as the button.
        If e.KeyChar = ChrW(Keys.Enter) Then ListarFacturas(Trim(txtbuscar.Text))
    End Sub

    Private Sub btnabrir_Click(sender As Object, e As EventArgs) Handles btnabrir.Click
        ' VB's Or evaluates both sides. Neither test can fail here, and either one being true
        ' means nothing is selected.
        If dbfacturas.RowCount = 0 Or dbfacturas.CurrentRow Is Nothing Then Exit Sub
        Dim fila As Integer = dbfacturas.CurrentRow.Index
        ' Column 0 holds the pedido number and column 1 the invoice number. Val turns non-numeric
        ' text into 0.
        AbrirFactura(CInt(Val(dbfacturas.Item(0, fila).Value)), CStr(dbfacturas.Item(1, fila).Value))
    End Sub

    Private Sub dbfacturas_DoubleClick(sender As Object, e As EventArgs) Handles dbfacturas.DoubleClick
        btnabrir.PerformClick()
    End Sub

    ''' <summary>
    ''' Carga la factura (encabezado y líneas) en Emisiones y empieza una nota vacía.
    ''' </summary>
    Friend Function AbrirFactura(ByVal npedido As Integer, ByVal nnumero As String) As Boolean
        If MostrarMyDocumento(CStr(npedido), nnumero, "FCT", "", True) = False Then
            MsgBox("¡No se encontró la factura " & nnumero & "!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        PedidoFactura = npedido
        NumeroFactura = nnumero
        ' TotalFactura is reset before it is read. If lbltotal is not numeric, it stays 0, and
        ' AgregarLinea then rejects any line that makes the note total positive.
        TotalFactura = 0
        If IsNumeric(Emisiones.lbltotal.Text) Then TotalFactura = CDbl(Emisiones.lbltotal.Text)
        ' The note lines of any invoice opened earlier are cleared, and the note totals are
        ' recomputed from an empty Db2.
        Emisiones.Db2.Rows.Clear()
        Emisiones.AutosumaNotaCredito()
        lblfactura.Text = "Factura " & nnumero & " del " & Emisiones.lfecha.Text & " - " & Emisiones.lblcliente.Text & " (" & Emisiones.lblrif.Text & ")  Total " & Mone.ToString & " " & My_Formati(TotalFactura, DecTot, 1)
        MostrarLineas(Emisiones.db1, dblineas)
        MostrarLineas(Emisiones.Db2, dbnota)
        btnagregar.Enabled = True
        btnlibre.Enabled = True
        Return True
    End Function

    ''' <summary>
    ''' Only the first six cells are copied. The Emisiones grids keep the full rows, and they keep
    ''' the same order, so row i of dbnota is row i of Emisiones.Db2.
    ''' </summary>
    Private Sub MostrarLineas(ByVal origen As DataGridView, ByVal destino As DataGridView)
        destino.Rows.Clear()
        For i As Integer = 0 To origen.Rows.Count - 1
            destino.Rows.Add(origen.Item(0, i).Value, origen.Item(1, i).Value, origen.Item(2, i).Value, origen.Item(3, i).Value, origen.Item(4, i).Value, origen.Item(5, i).Value)
        Next
        ' Only the note grid refreshes the total label and the emit and remove buttons. Both
        ' buttons are off while the note is empty.
        If destino Is dbnota Then
            lbltotalnota.Text = Emisiones.LblTotalNota.Text
            btnemitir.Enabled = (dbnota.RowCount > 0)
            btnquitar.Enabled = (dbnota.RowCount > 0)
        End If
    End Sub

    ''' <summary>
    ''' Pasa a la nota la línea nfila de la factura con la cantidad indicada.
    ''' </summary>
    Friend Function AgregarLinea(ByVal nfila As Integer, ByVal ncant As Double) As Boolean
        If nfila < 0 Or nfila >= Emisiones.db1.Rows.Count Then Return False
        Dim CantFactura As Double = CDbl(Emisiones.db1.Item(0, nfila).Value)
        ' The quantity must be above 0 and no more than the invoiced quantity. For example, with 3
        ' invoiced, 3 is accepted and 3.5 is refused.
        If ncant <= 0 Or ncant > CantFactura Then
            MsgBox("¡La cantidad debe ser mayor a cero y no superar " & CantFactura & "!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        ' All 22 cells are copied, so the note line keeps the tax name in cell 5 and the
        ' third-party flag in cell 21, which EmitirNotaCredito reads.
        Dim valores(21) As Object
        For c As Integer = 0 To 21
            valores(c) = Emisiones.db1.Item(c, nfila).Value
        Next
        Dim PrecioU As Double = CDbl(Emisiones.db1.Item(3, nfila).Value)
        valores(0) = ncant
        ' Only quantity and line total change. The total is price times the new quantity, rounded
        ' with mode 0 and then formatted with mode 1 to DecTot decimals. For example, price 12.5
        ' and quantity 2 give 25.
        valores(4) = My_Formati(My_Formati(PrecioU * ncant, DecTot, 0), DecTot, 1)
        Emisiones.Db2.Rows.Add(valores)
        Emisiones.AutosumaNotaCredito()
        ' The line is added first and checked afterwards. For example, with an invoice of 100 and
        ' a note at 80, adding a line of 30 gives 110, so that row is removed and the totals go
        ' back to 80.
        If CDbl(Emisiones.LblTotalNota.Text) > TotalFactura Then
            Emisiones.Db2.Rows.RemoveAt(Emisiones.Db2.Rows.Count - 1)
            Emisiones.AutosumaNotaCredito()
            MsgBox("¡El total de la Nota de credito es superior a la factura!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        MostrarLineas(Emisiones.Db2, dbnota)
        Return True
    End Function

    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        If dblineas.RowCount = 0 Or dblineas.CurrentRow Is Nothing Then Exit Sub
        ' The index of the selected row in dblineas is also its index in Emisiones.db1.
        AgregarLinea(dblineas.CurrentRow.Index, CDbl(nucant.Value))
    End Sub

    Private Sub btnlibre_Click(sender As Object, e As EventArgs) Handles btnlibre.Click
        If PedidoFactura = 0 Then Exit Sub
        ' NotaAjust receives the pedido, the invoice number, the invoice total and the current
        ' note total. After the modal dialog closes, the note grid is rebuilt from Db2 to show
        ' whatever lines it added.
        NotaAjust.lblpedido.Text = PedidoFactura
        NotaAjust.lfact.Text = NumeroFactura
        NotaAjust.Label5.Text = My_Formati(TotalFactura, DecTot, 0)
        NotaAjust.Label8.Text = Emisiones.LblTotalNota.Text
        NotaAjust.ShowDialog()
        MostrarLineas(Emisiones.Db2, dbnota)
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        If dbnota.RowCount = 0 Or dbnota.CurrentRow Is Nothing Then Exit Sub
        ' This works because MostrarLineas keeps dbnota rows in the same order as Emisiones.Db2.
        Emisiones.Db2.Rows.RemoveAt(dbnota.CurrentRow.Index)
        Emisiones.AutosumaNotaCredito()
        MostrarLineas(Emisiones.Db2, dbnota)
    End Sub

    ''' <summary>
    ''' Emite la Nota de Crédito de las líneas de Emisiones.Db2 contra la factura abierta y la guarda como NCD.
    ''' </summary>
    Friend Function EmitirNotaCredito(ByVal nmotivo As String) As Boolean
        ' The checks run in this order: an open invoice with note lines, then a reason, then a
        ' detected printer. Each failure shows its own message.
        If PedidoFactura = 0 Or Emisiones.Db2.Rows.Count = 0 Then
            MsgBox("¡No hay líneas en la Nota de Crédito!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        If Trim(nmotivo) = "" Then
            MsgBox("¡Debe indicar el motivo de la Nota de Crédito!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        If ImpFact.ToString = vbNullString Then
            MsgBox("¡No se ha detectado impresora para facturar!", vbCritical, "Facturación")
            Return False
        End If
        ' Bases por tasa: 0-2 IVA1-3, 3 tasa "0", 4 exento; los terceros (columna 21) aparte.
        Dim Bases(4) As Double, Impuestos(2) As Double, BasesT(4) As Double, ImpuestosT(2) As Double
        ' Amounts that are not numeric count as 0. A tax name that matches none of
        ' DevTaxNameSTR(1) to (4) goes to slot 4. A line whose cell 21 is 1 adds to the
        ' third-party arrays.
        For i As Integer = 0 To Emisiones.Db2.Rows.Count - 1
            Dim monto As Double = 0
            If IsNumeric(Emisiones.Db2.Item(4, i).Value) Then monto = CDbl(Emisiones.Db2.Item(4, i).Value)
            Dim slot As Integer = 4
            Select Case CStr(Emisiones.Db2.Item(5, i).Value & "")
                Case DevTaxNameSTR(1) : slot = 0
                Case DevTaxNameSTR(2) : slot = 1
                Case DevTaxNameSTR(3) : slot = 2
                Case DevTaxNameSTR(4) : slot = 3
            End Select
            If Val(Emisiones.Db2.Item(21, i).Value & "") = 1 Then
                BasesT(slot) += monto
            Else
                Bases(slot) += monto
            End If
        Next
        ' Tax is worked out only for slots 0 to 2. For example, if Iva1 were 16, a base of 100 in
        ' slot 0 would give 16.
        Dim Tasas() As Double = {Iva1, Iva2, Iva3}
        For k As Integer = 0 To 2
            Impuestos(k) = My_Formati(Bases(k) * Tasas(k) / 100, DecTot, 0)
            ImpuestosT(k) = My_Formati(BasesT(k) * Tasas(k) / 100, DecTot, 0)
        Next
        ' For example, Bases(0)=100, BasesT(4)=50 and tax 16 give SubTotal 150, TotalTerceros 50
        ' and TotalNota 166.
        Dim SubTotal As Double = Bases.Sum() + BasesT.Sum()
        Dim TotalTerceros As Double = My_Formati(BasesT.Sum() + ImpuestosT.Sum(), DecTot, 0)
        Dim TotalNota As Double = My_Formati(SubTotal + Impuestos.Sum() + ImpuestosT.Sum(), DecTot, 0)
        Dim Tasa As Double = 0
        ' A rate label that is not numeric leaves the exchange rate at 0.
        If IsNumeric(Emisiones.lbltasacambio1.Text) Then Tasa = CDbl(Emisiones.lbltasacambio1.Text)
        ' The 13 payment slots are passed empty, since the note records no payment.
        Dim MontosPagados(12) As Double
        Dim MontosPagadosDet() As String = {"", "", "", "", "", "", "", "", "", "", "", "", ""}
        ' The new pedido number is taken once. The same value goes to the print call, to
        ' Inst_int_Ventas and to GuardaVenta_New.
        Dim PedidoNota As Integer = CInt(Val(AumentarNumbers("i"c)))
        ' If this print call fails, the function returns before anything is written.
        If StarInvoiceService(1, False, ImpFact.ToString, "0", tipoFact.ToString, "NOTA DE CREDITO", "", Emisiones.Db2, SubTotal, TotalNota, TotalTerceros, 0, 0, 0, 0, False, Emisiones.lblcliente.Text, Emisiones.lblrif.Text, Emisiones.lbldir.Text, Emisiones.lbltel.Text, "", "", "", DevContribuyeSTR(0), DevJuridicoSTR(0), DevIdentificaSTR(0), "", Main.LblFecaja.Text, Emisiones.lfecha.Text, "(" & Emisiones.lblidalumno.Text & ") " & Emisiones.lblalumno.Text, "", Emisiones.lblgradoseccion.Text, MontosPagados, MontosPagadosDet, TotalNota, nmotivo, PedidoNota, Bases, Impuestos, BasesT, ImpuestosT, Mone.ToString, Tasa, 0, 0, False, "", "" & NControlft, "", NumeroFactura, Emisiones.lfecha.Text, Emisiones.lserial.Text, nmotivo, 0, False) = False Then
            MsgBox("¡No se pudo realizar la Nota de Crédito!", vbExclamation, "Error al emitir")
            Return False
        End If
        ' The header is stored as NCD under NCreditoGeneral and refers to NumeroFactura. The lines
        ' are saved only after this returns True.
        If Inst_int_Ventas(PedidoNota, NCreditoGeneral, "" & NControlft, NumeroFactura, Main.LblFecaja.Text, "NCD", PrepararFormatoTimeFree(Main.lblhora.Text), CInt(Val(Emisiones.lblidcliente.Text)), Emisiones.lblcliente.Text, Emisiones.lblrif.Text, Emisiones.lbldir.Text, Emisiones.lbltel.Text, Strings.Left(nmotivo, 100), 0, TotalNota, 0, 0,
                           Bases(0), Bases(1), Bases(2), Bases(3), Bases(4), Impuestos(0), Impuestos(1), Impuestos(2), Iva1, Iva2, Iva3, BasesT(0), BasesT(1), BasesT(2), BasesT(3), BasesT(4), TotalTerceros, 0, 0, 0, Tasa, "CONTADO", Emisiones.lfecha.Text, "",
                           CInt(Val(Emisiones.lblidalumno.Text)), Emisiones.lblalumno.Text, Emisiones.lblgradoseccion.Text, "", SerialMaquinaN.ToString, 0, 0, 0, "", 0, Mone.ToString, Main.LblFecaja.Text, 0, 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, CInt(Val(Emisiones.lblidterceros.Text))) Then
            ' If the line save fails, a message is shown, but the function still returns True.
            If GuardaVenta_New(Emisiones.Db2, PedidoNota, "NCD", Main.LblFecaja.Text, 0, Tasa) = False Then MsgBox("¡Ha ocurrido un error grave al guardar el documento!", MsgBoxStyle.Critical, "Error de archivo")
        Else
            MsgBox("¡Ha ocurrido un Error al registrar la Nota de Crédito!", MsgBoxStyle.Exclamation, "Error al procesar registro")
            Return False
        End If
        Return True
    End Function

    Private Sub btnemitir_Click(sender As Object, e As EventArgs) Handles btnemitir.Click
        ' Nothing is emitted unless the user answers Yes.
        Dim resp As Short = MsgBox("¿Desea emitir la Nota de Crédito por " & Mone.ToString & " " & lbltotalnota.Text & " a la factura " & NumeroFactura & "?", vbQuestion + vbYesNo, Me.Text)
        If resp = vbNo Then Exit Sub
        If EmitirNotaCredito(txtmotivo.Text) Then
            MsgBox("¡Nota de Crédito " & NCreditoGeneral & " realizada satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
            ' After a successful emission the form goes back to its state with no invoice open, so
            ' the guards on PedidoFactura apply again and the list is refreshed.
            PedidoFactura = 0
            NumeroFactura = ""
            txtmotivo.Text = ""
            lblfactura.Text = "Ninguna factura seleccionada"
            dblineas.Rows.Clear()
            dbnota.Rows.Clear()
            lbltotalnota.Text = 0
            btnagregar.Enabled = False
            btnlibre.Enabled = False
            btnquitar.Enabled = False
            btnemitir.Enabled = False
            ListarFacturas(Trim(txtbuscar.Text))
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Emisiones is disposed here. Its VB default instance is therefore created again the next time
    ''' it is used, and no invoice or note lines are kept.
    ''' </summary>
    Private Sub Devolucion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Emisiones.Dispose()
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Lets the user pick a payment or collection method from a grid and records one payment for the
''' outstanding amount of an order or document. The caller first fills the form's state through
''' PrepararlosPagos, because the form's Load event reads those fields to build the grid. The rows
''' come from the fmediospagos table and are filtered by direction, excluded categories, currency
''' and auto-pay. Two extra rows can be added, one for credit balance and one for petty cash.
''' Choosing a row runs Selecc. Selecc either reports the choice or calls InformarPago, which opens
''' the dialog for that method's category, checks the amount, converts it to the other currency,
''' saves it with Inst_AddEdit_PagosNew and adds a bank ledger line when a bank is linked.
''' </summary>
Public Class MediosPagosAdd
    ''' <summary>
    ''' Amount of the payment being recorded. InformarPago starts it at the outstanding total and
    ''' reads it again after each sub-dialog closes, so any value of zero or less cancels the
    ''' payment.
    ''' </summary>
    Private MontoPagado As Double = 0
    ''' <summary>
    ''' Upper limit used by ValidarMontodePagado. InformarPago sets it from lblFaltaTotal, and
    ''' nothing else in this class changes it.
    ''' </summary>
    Private MontoaPagar As Double = 0
    ''' <summary>
    ''' Index of the grid row being handled. Selecc sets it from the current row, and InformarPago
    ''' reads every column of the chosen method through it.
    ''' </summary>
    Private slrow As Int16 = 0
    ''' <summary>
    ''' Amount as stored in the second currency. It starts equal to MontoPagado and is recomputed
    ''' with PriceInDifMoneyDownS only when the method's currency is not the local one (Mone).
    ''' </summary>
    Private MontoPagadoOtraMOneda As Double = 0
    Private ReferenciaNumber As String = ""
    ''' <summary>
    ''' Exchange rate saved with the payment. When it is still 0 before saving, the collection rate
    ''' of Monex1 is used in its place.
    ''' </summary>
    Private TasaCambioPago As Double = 0
    Private nMonedaOriginal As String = ""
    Private nMonedaOriginalID As Byte = 0
    ''' <summary>
    ''' IGTF flag (0 or 1) taken from grid column 14 and passed to every payment dialog and to the
    ''' saved record.
    ''' </summary>
    Private SicobraelIgtf As Byte = 0
    ''' <summary>
    ''' Direction filter used when listing methods. A value of 1 hides methods whose mpemiteorecibe
    ''' is 2, a value of 2 hides those whose mpemiteorecibe is 1 and adds the petty cash row, and
    ''' any other value applies no filter.
    ''' </summary>
    Private TipoPagoaManejar As Byte = 0
    ''' <summary>
    ''' Passed unchanged as the debit/credit side to both the payment insert and the bank ledger
    ''' line.
    ''' </summary>
    Private DebeoHaber As Boolean = False
    Private ndetallell2 As String = ""
    ''' <summary>
    ''' Payment reference date. It starts from Main's cash date when the form is built and is
    ''' replaced by GetRecibeValoresFrom or by the gateway response.
    ''' </summary>
    Private fechaDelPagoRef As String = Main.LblFecaja.Text
    ''' <summary>
    ''' Bank linked to the payment. InformarPago reloads it from grid column 12, and a nonzero value
    ''' after a successful save adds a bank ledger entry.
    ''' </summary>
    Private idbankpropio As Integer = 0
    Private ReadOnly ListadosProd As New Prod_listados()
    Dim sTipoDocumento As Byte = 0
    Private NoPermiteMontoSuperior As Boolean
    ''' <summary>
    ''' Method category codes hidden from the grid. A value of 0 means no category is hidden.
    ''' </summary>
    Private CategoriaPaysToNegar1 As Byte = 0
    Private CategoriaPaysToNegar2 As Byte = 0
    Private ClienteoDistribuidorSaldoFavor As Byte = 0
    Private IdRelacionalComplementarioMain As Integer = 0
    Private DetallesPagoextras As String = ""
    Private NusuarioToAfect As String = ""
    Private NestationVincul As String = ""
    ''' <summary>
    ''' When True, only methods whose mpmoneda equals LaMonedaCondicionada are listed.
    ''' </summary>
    Private CondicionarUnaMoneda As Boolean = False
    Private LaMonedaCondicionada As Byte = 0
    ''' <summary>
    ''' Lets ValidarMontodePagado accept an amount above MontoaPagar by at most SobreGiroMax.
    ''' </summary>
    Private PermitidoelSobreGiro As Boolean = False
    ''' <summary>
    ''' Copied into CajaAbierta in InformarPago and passed to every dialog. For gateway payments
    ''' (category 9), a True value skips the Tpay_Cash amount-confirmation dialog.
    ''' </summary>
    Private NoInluirMOntoManualMenteOrden As Boolean = False
    ''' <summary>
    ''' When True, the listing query keeps only rows with mautopago=true.
    ''' </summary>
    Private IsAutoPagoDone As Boolean = False
    ''' <summary>
    ''' Lets another form push the result of a payment back into this form's state. The detail text
    ''' and the bank are overwritten only by a non-empty detail and a positive bank ID, so earlier
    ''' values survive blank input. The payment date is always replaced, even by an empty string.
    ''' </summary>
    Friend Sub GetRecibeValoresFrom(ByVal MontoPagadoG As Double, ByVal MontoPagadoOtraMOnedaG As Double, ByVal NmonedaG As String, ByVal NtasaCambioG As Double, ByVal NreferenciaG As String, ByVal NDetalle2G As String, ByVal IdBancoG As Integer, ByVal sicobraIgtfG As Byte, ByVal NfechaPago As String)
        MontoPagado = MontoPagadoG
        MontoPagadoOtraMOneda = MontoPagadoOtraMOnedaG
        ' A blank currency name falls back to the local currency (Mone).
        If NmonedaG = "" Then
            NmonedaG = Mone.ToString
        End If
        nMonedaOriginal = NmonedaG
        ' A zero rate falls back to the collection rate of Monex1, not to the rate of the currency
        ' that was passed in. The currency ID is derived after the name has been defaulted, so it
        ' is never looked up for an empty name.
        If NtasaCambioG = 0 Then
            NtasaCambioG = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If
        nMonedaOriginalID = DevMonedaID(nMonedaOriginal)
        TasaCambioPago = NtasaCambioG
        ReferenciaNumber = NreferenciaG
        SicobraelIgtf = sicobraIgtfG
        If NDetalle2G <> "" Then
            ndetallell2 = NDetalle2G
        End If
        If IdBancoG > 0 Then
            idbankpropio = IdBancoG
        End If
        fechaDelPagoRef = NfechaPago
    End Sub
    ''' <summary>
    ''' Rebuilds the 18 grid columns on every load. Only the image, name, currency and category stay
    ''' visible. The hidden columns carry each method's settings, and other methods read them by
    ''' index, so adding or reordering columns here moves every index used in InformarPago and
    ''' Selecc.
    ''' </summary>
    Private Sub MediosPagosAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mySelectimagecolum As New DataGridViewImageColumn()
        With mySelectimagecolum
            .Name = "0"
            .HeaderText = "."
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        Db1.Columns.Clear()
        With Db1
            .Columns.Add(mySelectimagecolum)
            .Columns.Add(1, "Medio de Pago")
            .Columns.Add(2, "Moneda")
            .Columns.Add(3, "Categoría")
            .Columns.Add(4, "ID")
            .Columns.Add(5, "Aplicacion")
            .Columns.Add(6, "Ambito")
            .Columns.Add(7, "EntraOSale")
            .Columns.Add(8, "DocTipoRet")
            .Columns.Add(9, "DocPorcent")
            .Columns.Add(10, "Decimales")
            .Columns.Add(11, "EsBancario")
            .Columns.Add(12, "idbanco")
            .Columns.Add(13, "mpidpasarela")
            .Columns.Add(14, "IsIgtf")
            .Columns.Add(15, "CodFiscal")
            .Columns.Add(16, "Free")
            .Columns.Add(17, "SubCategoria")
        End With
        ' Hidden columns 4 to 17 hold, in order: method ID, digital flag, mpnacinternac,
        ' mpemiteorecibe, retention type, retention percent, decimals, bank flag, bank ID, gateway
        ' ID, IGTF flag, two blank fields, and mppredefine.
        Db1.Columns(4).Visible = False
        Db1.Columns(5).Visible = False
        Db1.Columns(6).Visible = False
        Db1.Columns(7).Visible = False
        Db1.Columns(8).Visible = False
        Db1.Columns(9).Visible = False
        Db1.Columns(10).Visible = False
        Db1.Columns(11).Visible = False
        Db1.Columns(12).Visible = False
        Db1.Columns(13).Visible = False
        Db1.Columns(14).Visible = False
        Db1.Columns(15).Visible = False
        Db1.Columns(16).Visible = False
        Db1.Columns(17).Visible = False
        Db1.Columns(0).Width = 60
        Db1.Columns(1).Width = 300
        Db1.Columns(2).Width = 100
        ' Lists methods using the direction that PrepararlosPagos stored. If nothing passes the
        ' filters and there is no credit balance row, the user is told to create methods in
        ' Configuration.
        ListarMediosdePagosLocal(TipoPagoaManejar)
        If Db1.Rows.Count = 0 Then
            MsgBox("Ingrese en Configuración - (Medios de Pago) para crear los Medios de Pago o Cobro requeridos", vbInformation, "No existen Medios de Pago o Cobro")
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Fills the grid. A credit balance row comes first when there is a balance, then the table
    ''' rows in mpposicion order, then a petty cash row for direction 2.
    ''' </summary>
    Private Sub ListarMediosdePagosLocal(ByVal tiposPagoas As Byte)
        ' Clearing first makes repeated calls start from an empty grid, so the synthetic rows are
        ' not duplicated.
        Db1.Rows.Clear()
        ' The label text is compared as a number. For example, a balance of "150" shows the notice
        ' and adds the synthetic credit balance row before any table rows.
        If LblSaldoFavor.Text > 0 Then
            MsgBox("El cliente o proveedor mantiene un Saldo a Favor de " & Mone.ToString & " " & My_Formati(LblSaldoFavor.Text, DecTot, 1), vbInformation, "Saldo a favor disponible")
            LlenarSaldoaFavor(tiposPagoas)
        End If
        ' If the connection fails, the listing stops here and only a credit balance row, if one
        ' was added, remains.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim whereplc As String = ""
        ' Example: direction 1 builds "select * from fmediospagos where mpemiteorecibe<>2 order by
        ' mpposicion asc". If auto-pay is also on, " and mautopago=true" is appended.
        If tiposPagoas = 1 Then
            whereplc = " where mpemiteorecibe<>2"
        ElseIf tiposPagoas = 2 Then
            whereplc = " where mpemiteorecibe<>1"
        End If
        ' The auto-pay clause must know whether a WHERE already exists so that it can use "where"
        ' or "and".
        If IsAutoPagoDone Then
            If whereplc = "" Then
                whereplc = " where mautopago=true"
            Else
                whereplc &= " and mautopago=true"
            End If
        End If
        MyCommand.CommandText = "select * from fmediospagos" & whereplc & " order by mpposicion asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim cuenta As Integer
            If MyData.Rows.Count > 0 Then
                For cuenta = 0 To MyData.Rows.Count - 1
                    Dim idcode As Byte = Val(MyData.Rows(cuenta)("mpidcode").ToString)
                    Dim concepto As String = (MyData.Rows(cuenta)("mpnombre").ToString)
                    Dim tipoMP As Byte = (MyData.Rows(cuenta)("mptipo").ToString)
                    Dim tipoMpRecord As Byte = Val(MyData.Rows(cuenta)("mppredefine").ToString)
                    Dim monedaMP As Byte = Val(MyData.Rows(cuenta)("mpmoneda").ToString)
                    Dim monedaMPname As String = DevMonedaSTR(monedaMP)
                    ' These Boolean and Byte columns are converted from their string form. A
                    ' stored value that cannot be converted throws, which ends the loop through
                    ' the outer Catch.
                    Dim esinvisible As Boolean = (MyData.Rows(cuenta)("mpvisible").ToString)
                    Dim igtfTypo As Boolean = (MyData.Rows(cuenta)("mpigtf").ToString)
                    Dim Isdigital As Boolean = (MyData.Rows(cuenta)("mpdigitalfisico").ToString)
                    Dim Sicobraigtf As Byte = 0
                    If igtfTypo = True Then
                        Sicobraigtf = 1
                    End If
                    ' With no credit balance, table rows of category 5 (credit balance) are
                    ' hidden.
                    If LblSaldoFavor.Text = 0 And tipoMP = 5 Then
                        esinvisible = True
                    End If
                    ' Each exclusion only sets esinvisible. Any one of the checks is enough to
                    ' keep the row out of the grid.
                    If CategoriaPaysToNegar1 > 0 Then
                        If tipoMP = CategoriaPaysToNegar1 Then
                            esinvisible = True
                        End If
                    End If
                    If CategoriaPaysToNegar2 > 0 Then
                        If tipoMP = CategoriaPaysToNegar2 Then
                            esinvisible = True
                        End If
                    End If
                    If CondicionarUnaMoneda = True Then
                        If monedaMP <> LaMonedaCondicionada Then
                            esinvisible = True
                        End If
                    End If
                    If esinvisible = False Then
                        ' The value order here defines the hidden column layout that InformarPago
                        ' reads by index. mpretencionporcent goes through CDbl, so it must hold a
                        ' number.
                        Db1.Rows.Add(Nothing, concepto, monedaMPname, ListadosProd.DevCategoriaMedioPagoSTR(tipoMP), idcode, Isdigital, Val(MyData.Rows(cuenta)("mpnacinternac").ToString), Val(MyData.Rows(cuenta)("mpemiteorecibe").ToString), Val(MyData.Rows(cuenta)("mpsobreretntipo").ToString), CDbl(MyData.Rows(cuenta)("mpretencionporcent").ToString), Val(MyData.Rows(cuenta)("mpdecimales").ToString), Val(MyData.Rows(cuenta)("mpbancario").ToString), Val(MyData.Rows(cuenta)("mpidbanco").ToString), Val(MyData.Rows(cuenta)("mpidpasarela").ToString), Sicobraigtf, "", "", tipoMpRecord)
                        Db1.Rows(Db1.RowCount - 1).Height = 60
                        ' Each row's icon is "Servicios\ppayp" plus the method ID, so method 3
                        ' looks for ppayp3.png under the company folder. A missing file falls back
                        ' to the default icon, and a file that fails to load leaves the cell
                        ' empty.
                        Dim url As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & idcode & ".png"
                        Dim urllocal As String = RutaLocal.ToString & "Others\xidefault.png"
                        Try
                            If Not My.Computer.FileSystem.FileExists(url) Then
                                url = urllocal
                            End If
                            Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Image.FromFile(url)
                        Catch ex As Exception
                            Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Nothing
                        End Try
                    End If
                Next
            End If
            ' The connection is closed before the petty cash row is built, and that row is only
            ' reached when the whole loop succeeded.
            CN_Close(CoN)
            If tiposPagoas = 2 Then
                LlenarSaldoaCajaChica()
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one credit balance row in the local currency with method ID 0, so its icon is
    ''' ppayp0.png. Errors are swallowed, and in that case the row may be missing its icon or be
    ''' absent.
    ''' </summary>
    Private Sub LlenarSaldoaFavor(ByVal tiposPagoas As Byte)
        Try
            Dim idcode As Byte = 0
            Dim concepto As String = ListadosProd.DevCategoriaMedioPagoSTR(5)
            Dim tipoMP As Byte = 5
            Dim monedaMP As Byte = 0
            Dim monedaMPname As String = Mone.ToString
            Dim esinvisible As Boolean = True
            Dim Confieguras As Boolean = False
            Dim Isdigital As Boolean = False
            Dim Sicobraigtf As Byte = 0
            If Confieguras = True Then
                Sicobraigtf = 1
            End If
            ' Column 7 receives the requested direction and column 10 receives DecTot. The final
            ' value, mppredefine, is the currency code 0.
            Db1.Rows.Add(Nothing, concepto, monedaMPname, ListadosProd.DevCategoriaMedioPagoSTR(tipoMP), idcode, Isdigital, 0, tiposPagoas, 0, 0, DecTot, 0, 0, 0, Sicobraigtf, "", "", monedaMP)
            Db1.Rows(Db1.RowCount - 1).Height = 60
            Dim url As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & idcode & ".png"
            Dim urllocal As String = RutaLocal.ToString & "Others\xidefault.png"
            Try
                If Not My.Computer.FileSystem.FileExists(url) Then
                    url = urllocal
                End If
                Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Image.FromFile(url)
            Catch ex As Exception
                Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Nothing
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds a petty cash row (category 12) only when any of the three balances returned by
    ''' TraerSaldoCajaChicaTodos is positive. An empty result, or a string that cannot be split or
    ''' parsed, adds nothing, because the outer Catch swallows the error.
    ''' </summary>
    Private Sub LlenarSaldoaCajaChica()
        Try
            Dim porCajaCh As String = TraerSaldoCajaChicaTodos()
            If porCajaCh = "" Then
                Exit Sub
            End If
            ' The balance string must hold at least three "|"-separated numbers. For example,
            ' "120|0|0" produces a row because 120 > 0, while "0|0|0" exits without one.
            Dim divicionBsDolPeso As String() = Split(porCajaCh, "|")
            Dim saldoBs As Double = divicionBsDolPeso(0)
            Dim saldoDol As Double = divicionBsDolPeso(1)
            Dim saldoPeso As Double = divicionBsDolPeso(2)
            Dim idcode As Byte = 0
            Dim concepto As String = ListadosProd.DevCategoriaMedioPagoSTR(12)
            Dim tipoMP As Byte = 12
            Dim monedaMP As Byte = 0
            Dim monedaMPname As String = Mone.ToString
            Dim esinvisible As Boolean = True
            Dim Confieguras As Boolean = False
            Dim Isdigital As Boolean = False
            Dim Sicobraigtf As Byte = 0
            If Confieguras = True Then
                Sicobraigtf = 1
            End If
            Dim tForma As Byte = 2
            ' The row is always recorded with direction 2 (tForma) and in the local currency,
            ' whichever of the three balances is positive.
            If saldoBs > 0 Or saldoDol > 0 Or saldoPeso > 0 Then
                Db1.Rows.Add(Nothing, concepto, monedaMPname, ListadosProd.DevCategoriaMedioPagoSTR(tipoMP), idcode, Isdigital, 0, tForma, 0, 0, DecTot, 0, 0, 0, Sicobraigtf, "", "", monedaMP)
            Else
                Exit Sub
            End If
            Db1.Rows(Db1.RowCount - 1).Height = 60
            Dim url As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & idcode & ".png"
            Dim urllocal As String = RutaLocal.ToString & "Others\xidefault.png"
            Try
                If Not My.Computer.FileSystem.FileExists(url) Then
                    url = urllocal
                End If
                Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Image.FromFile(url)
            Catch ex As Exception
                Db1.Rows(Db1.RowCount - 1).Cells(0).Value = Nothing
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Close followed by Dispose means the form object cannot be shown again, so callers need a
    ''' fresh instance.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The exit button reuses the menu item's handler so that both close the form in the same way.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Btnexit.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Handles a grid choice from a click, the Enter key or robot mode. The action code stored in
    ''' lblaction decides the outcome: "0" only shows the method name, "6" hands the method ID to
    ''' Rfinanciero, and every other value records a payment.
    ''' </summary>
    Public Sub Selecc()
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Db1.CurrentRow.Index
        ' Column 5 holds the digital flag of the chosen row, which is written into lblparametro.
        lblparametro.Text = Db1.Item(5, slrow).Value
        Dim cerrar As Boolean = True
        If lblaction.Text = "0" Then
            MsgBox(Db1.Item(1, slrow).Value, vbInformation, "Medio de Pago Seleccionado")
        ElseIf lblaction.Text = "6" Then
            ' Action 6 records nothing. It passes the chosen method ID to the filter label on
            ' Rfinanciero.
            Rfinanciero.LblExplicaMedioFiltro.Tag = Val(Db1.Item(4, slrow).Value)
            cerrar = True
        Else
            InformarPago()
            cerrar = True
        End If
        ' cerrar is True on every path, so the dialog closes even when InformarPago leaves early on
        ' a zero or rejected amount. In that case nothing is recorded and the caller has to open
        ' the dialog again.
        If cerrar Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Stores the caller's settings in labels and fields. It must run before the form loads,
    ''' because Load and ListarMediosdePagosLocal read the direction, exclusions, currency
    ''' condition, auto-pay flag and LblSaldoFavor. The labels hold numbers as text, and later code
    ''' converts them back with Val or implicit conversion.
    ''' </summary>
    Friend Sub PrepararlosPagos(ByVal paction As Byte, ByVal PtipoDoc As String, ByVal psaldoAFavor As Double, ByVal ppedido As Integer, ByVal pfalta As Double, ByVal potro As Byte, ByVal nemail As String, ByVal ncedula As String, ByVal Tipodepago As Byte, ByVal IngresoEgreso As Boolean, ByVal NoPermitirMontoSup As Boolean, ByVal NoInlcuirCategoriadePagos1 As Byte, ByVal NoInlcuirCategoriadePagos2 As Byte, ByVal EsClienteoDistribuidorSaldoFavor As Byte, ByVal IdRelacionalComplementario As Integer, ByVal DetallesPagoextrax As String, ByVal NmonedaCondiconal As Byte, ByVal CondicionarMOneda As Boolean, ByVal NombreUsuarioAfectado As String, ByVal Nestation As String, ByVal sobregiroAutorizado As Boolean, ByVal NoInluirMOntoManualMente As Boolean, ByVal IsAutoPagoDoneHere As Boolean)
        ' Numbers stored in labels become text here. The payment logic later reads them back, so
        ' the label text is the only copy of the balance, the order number and the outstanding
        ' total.
        LblSaldoFavor.Text = psaldoAFavor
        LblPedido.Text = ppedido
        lblFaltaTotal.Text = pfalta
        lblaction.Text = paction
        LblCedulaCliente.Text = ncedula
        LblEmail.Text = nemail
        TipoPagoaManejar = Tipodepago
        DebeoHaber = IngresoEgreso
        NoPermiteMontoSuperior = NoPermitirMontoSup
        ' The document type string becomes the byte code that is saved with every payment.
        sTipoDocumento = DevTipoDocumentoSoloPagosByte(PtipoDoc)
        CategoriaPaysToNegar1 = NoInlcuirCategoriadePagos1
        CategoriaPaysToNegar2 = NoInlcuirCategoriadePagos2
        ClienteoDistribuidorSaldoFavor = EsClienteoDistribuidorSaldoFavor
        IdRelacionalComplementarioMain = IdRelacionalComplementario
        DetallesPagoextras = DetallesPagoextrax
        NusuarioToAfect = NombreUsuarioAfectado
        NestationVincul = Nestation
        CondicionarUnaMoneda = CondicionarMOneda
        LaMonedaCondicionada = NmonedaCondiconal
        PermitidoelSobreGiro = sobregiroAutorizado
        NoInluirMOntoManualMenteOrden = NoInluirMOntoManualMente
        IsAutoPagoDone = IsAutoPagoDoneHere
    End Sub
    ''' <summary>
    ''' Returns True unless over-payment is forbidden and the amount is too high. Example: with
    ''' MontoaPagar 100 and MontoPagado 105, the result is False. With overdraft allowed and
    ''' SobreGiroMax 10, the excess of 5 makes it True. An excess of 15 stays False.
    ''' </summary>
    Private Function ValidarMontodePagado() As Boolean
        Dim valido As Boolean = True
        If NoPermiteMontoSuperior Then
            If MontoPagado > MontoaPagar Then
                valido = False
                If PermitidoelSobreGiro Then
                    Dim montodeGiro As Double = MontoPagado - MontoaPagar
                    If montodeGiro <= SobreGiroMax Then
                        valido = True
                    End If
                End If
            End If
        End If
        Return valido
    End Function
    ''' <summary>
    ''' Records a payment for the selected row. It starts from the full outstanding amount, opens
    ''' the category's dialog, and keeps going only if MontoPagado is still positive and passes
    ''' validation. It then fills in a missing exchange rate, converts the amount and saves it. On a
    ''' save failure the form stays open and the error is logged. A category with no case below is
    ''' saved straight away for the full outstanding amount.
    ''' </summary>
    Private Sub InformarPago()
        Dim entodo As Boolean = False
        Dim idUnicoPago As Integer = 0
        ' Both the payment and its ceiling start from the same outstanding total, so validation
        ' can only fail if the amount changes while a dialog is open.
        MontoPagado = lblFaltaTotal.Text
        MontoaPagar = lblFaltaTotal.Text
        MontoPagadoOtraMOneda = MontoPagado
        ' The category is recovered from its display name in column 3, so the text returned by
        ' DevCategoriaMedioPagoSTR must map back through DevCategoriaMedioPagoBYTE.
        Dim TipodeMedioaVincular As Byte = ListadosProd.DevCategoriaMedioPagoBYTE(Db1.Item(3, slrow).Value)
        Dim codiddemediopago As Byte = Val(Db1.Item(4, slrow).Value)
        nMonedaOriginal = Db1.Item(2, slrow).Value
        nMonedaOriginalID = DevMonedaID(nMonedaOriginal)
        ' The rate is looked up by currency name, from the currency column of the chosen row.
        TasaCambioPago = DevMonedaValorcambioDeCobroDBL(nMonedaOriginal)
        ' Column 6 holds mpnacinternac, converted with Val, and it is passed as the bank flag of
        ' the saved payment.
        Dim isaDigital As Boolean = Db1.Item(5, slrow).Value
        Dim IsbancoUnic As Boolean = Db1.Item(6, slrow).Value
        Dim Isnacionaloneshot As Boolean = False
        Dim Fechateime As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim mController As String = ""
        idbankpropio = Val(Db1.Item(12, slrow).Value)
        Dim cantidaddecuotas As Integer = 0
        Dim categoriatitULO As String = Db1.Item(1, slrow).Value
        Dim ebranchidx As Byte = 1
        Dim paraEfectivoSolamente As Boolean = False
        SicobraelIgtf = Val(Db1.Item(14, slrow).Value)
        Dim retTipoRete As Byte = Val(Db1.Item(8, slrow).Value)
        Dim porctRete As Double = Db1.Item(9, slrow).Value
        Dim decimalR As Byte = Val(Db1.Item(10, slrow).Value)
        Dim Factorafinciar As Integer = Val(Db1.Item(13, slrow).Value)
        Dim Codifor As Integer = Val(Db1.Item(17, slrow).Value)
        ' This same flag is passed to every dialog, and in category 9 it also decides whether the
        ' confirmation dialog is skipped.
        Dim CajaAbierta As Boolean = NoInluirMOntoManualMenteOrden
        ' The form is dimmed while a payment dialog is open. Visibility is set back to True before
        ' saving.
        Me.Opacity = 0.4
        Select Case TipodeMedioaVincular
            ' Every branch follows the same pattern: show a dialog, then exit silently if the
            ' amount is zero or less, or exit with a warning if validation fails.
            Case 1 'Efectivo
                ' Cash in the local currency uses Tpay_Cash. Cash in any other currency uses
                ' Tpay_CashOtra, which also receives the exchange rate.
                If nMonedaOriginal = Mone.ToString Then
                    Tpay_Cash.SetInfoData(0, categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, True, SicobraelIgtf)
                    Tpay_Cash.ShowDialog()
                Else
                    Tpay_CashOtra.SetInfoData(categoriatitULO, "Total Monto", nMonedaOriginal, MontoPagado, TasaCambioPago, CajaAbierta, False, SicobraelIgtf)
                    Tpay_CashOtra.ShowDialog()
                End If
                ndetallell2 = "EFECTIVO"
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 2
                Tpay_Cash.SetInfoData(0, categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, False, SicobraelIgtf)
                Tpay_Cash.ShowDialog()
                ndetallell2 = "TDEBITO"
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 3
                Tpay_Cash.SetInfoData(0, categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, False, SicobraelIgtf)
                Tpay_Cash.ShowDialog()
                ndetallell2 = "TCREDITO"
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 4
                Tpay_Bancos.SetInfoData(categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, False, idbankpropio, SicobraelIgtf)
                Tpay_Bancos.ShowDialog()
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 5 'Saldo a Favor
                Tpay_SaldoaFavorNew.SetInfoData(ClienteoDistribuidorSaldoFavor, categoriatitULO, MontoPagado, LblCedulaCliente.Text, CajaAbierta, IdRelacionalComplementarioMain)
                Tpay_SaldoaFavorNew.ShowDialog()
                ' Credit balance and petty cash payments set paraEfectivoSolamente, and it is
                ' passed on to the insert.
                paraEfectivoSolamente = True
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 6 'Criptos
                Tpay_Crypto.SetInfoData(categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, False, idbankpropio, decimalR, SicobraelIgtf)
                Tpay_Crypto.ShowDialog()
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 7 'Documentos
                ' For documents, the amount comes from the retention type and the numeric action
                ' code, not from the outstanding total. MontoPagado is still checked afterwards.
                Dim montonew As Double = PreparaCalculosDocs(retTipoRete, Val(lblaction.Text))
                Dim CategoriaPg As String = ListadosProd.DevTiporetenSTR(retTipoRete)
                Tpay_Docs.SetInfoData(categoriatitULO, categoriatitULO, CategoriaPg, nMonedaOriginal, montonew, porctRete, CajaAbierta)
                Tpay_Docs.ShowDialog()
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 8 'Financiar Con Pasarela
                ' Financing through a digital app requires a client ID number. Without one the
                ' payment stops before any dialog opens.
                If isaDigital Then
                    If LblCedulaCliente.Text = "" Then
                        MsgBox("!No se puede vincular una App Intermediaria de Crédito sin un Cliente Definido!", vbExclamation, "Necesita un Cliente para vincular Crédito")
                        Exit Sub
                    End If
                End If
                Tpay_Apps.SetInfoData(categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, CajaAbierta, False, idbankpropio, SicobraelIgtf)
                Tpay_Apps.ShowDialog()
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Case 9 'Pasarela
                ' When CajaAbierta is False, the amount is confirmed in Tpay_Cash before the
                ' gateway is contacted. When it is True, the full outstanding amount is sent.
                If CajaAbierta = False Then
                    Tpay_Cash.SetInfoData(0, categoriatitULO, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, False, True, SicobraelIgtf)
                    Tpay_Cash.ShowDialog()
                End If
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                Dim ConectoElnLec As New MchSePotocols()
                ' Sends the payment to the gateway chosen by column 13, with column 17's value,
                ' the currency, the amount, the client ID, the reference, the order and the
                ' operator.
                Dim RespuestaPasarela As String = ConectoElnLec.MultifuncionesPasarellas(Factorafinciar, Codifor, nMonedaOriginal, MontoPagado, LblCedulaCliente.Text, LblReferencia.Text, LblPedido.Text, OperadorDiariodeTurno, categoriatitULO, "", "", "")
                ' The validated response is split on "|". Field 0 equal to 1 means approved. The
                ' other fields are: 1 amount, 2 payment date, 3 reference, 4 instalments, 5
                ' detail, 6 controller, 7 time. A rejection ends the method without saving.
                Dim resplitaPasarela As String() = Split(ConectoElnLec.ValidarRespuestasPasarellas(Factorafinciar, Codifor, RespuestaPasarela, True), "|")
                If (Val(resplitaPasarela(0))) = 1 Then
                    Dim montopasar As Double = MontoPagado
                    ' The gateway amount replaces the local one only when it is numeric and
                    ' positive. For example, a value of 0 keeps the amount that was sent.
                    If IsNumeric(resplitaPasarela(1)) Then
                        montopasar = resplitaPasarela(1)
                        If montopasar > 0 Then
                            MontoPagado = montopasar
                            MontoPagadoOtraMOneda = MontoPagado
                        End If
                    End If
                    ReferenciaNumber = resplitaPasarela(3).Trim
                    ndetallell2 = resplitaPasarela(5)
                    mController = resplitaPasarela(6)
                    cantidaddecuotas = Val(resplitaPasarela(4))
                    ' Instalment counts above 99 are stored as 0.
                    If cantidaddecuotas > 99 Then
                        cantidaddecuotas = 0
                    End If
                    fechaDelPagoRef = resplitaPasarela(2)
                    Fechateime = resplitaPasarela(7).Trim
                    paraEfectivoSolamente = True
                    MsgBox("Pago Aprobado Satisfactoriamente, Monto: " & My_Formati(MontoPagado, DecTot, 1) & " -  Referencia: " & ReferenciaNumber, vbInformation, "Pago Aprobado")
                Else
                    MsgBox("No se aprobó el Pago", vbExclamation, "Pago Rechazado")
                    Exit Sub
                End If
                If MontoPagado > 0 Then
                Else
                    Exit Sub
                End If
            Case 12
                ' Petty cash receives the order number so that the dialog can tie the withdrawal
                ' to it.
                Tpay_CajaChica.SetInfoData(categoriatitULO, MontoPagado, CajaAbierta, Val(LblPedido.Text))
                Tpay_CajaChica.ShowDialog()
                paraEfectivoSolamente = True
                If MontoPagado > 0 Then
                    If ValidarMontodePagado() = False Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", vbExclamation, "Monto superior al permitido")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
        End Select
        'Enviar
        Me.Visible = True
        ' The IGTF flag saved here comes from the row's digital flag (column 5), separately from
        ' SicobraelIgtf taken from column 14.
        Dim siercobraIGTF As Byte = 0
        If isaDigital = True Then
            siercobraIGTF = 1
        End If
        If TasaCambioPago = 0 Then
            TasaCambioPago = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If
        ' For a foreign currency, the second amount is recomputed from the final amount and rate.
        ' For the local currency, it keeps the value set earlier.
        If Not Mone.ToString = nMonedaOriginal Then
            MontoPagadoOtraMOneda = PriceInDifMoneyDownS(MontoPagado, TasaCambioPago)
        End If
        ' A new payment is saved with the "all" flag off and a unique ID of 0. It carries the
        ' order, the document type, the method, the category, both amounts, the rate, the dates,
        ' the reference, the bank, the instalments and the till resolved from NestationVincul.
        Dim Completad As Boolean = Inst_AddEdit_PagosNew(entodo, idUnicoPago, Val(LblPedido.Text), sTipoDocumento, codiddemediopago, TipodeMedioaVincular, DevMonedaID(nMonedaOriginal), MontoPagado, MontoPagadoOtraMOneda, TasaCambioPago, IsbancoUnic, Main.LblFecaja.Text, fechaDelPagoRef, Isnacionaloneshot, DebeoHaber, SicobraelIgtf, ReferenciaNumber, Fechateime, idbankpropio, cantidaddecuotas, categoriatitULO, ndetallell2, mController, ebranchidx, paraEfectivoSolamente, IdRelacionalComplementarioMain, siercobraIGTF, NusuarioToAfect, GetIdNombreCaja(NestationVincul))
        If Completad Then
            ' The bank ledger line uses the second-currency amount, and its description is built
            ' from the extra details, the method name and the detail text.
            If idbankpropio <> 0 Then
                Set_Bancos_FeedLine(idbankpropio, DebeoHaber, MontoPagadoOtraMOneda, fechaDelPagoRef, ReferenciaNumber, DetallesPagoextras & " " & categoriatitULO & " " & ndetallell2, True, Val(LblPedido.Text), "")
            End If
            Me.Close()
            Me.Dispose()
        Else
            ' On failure the form stays open for another try. Err.Number is logged together with
            ' the order number.
            MsgBox("!Error al vincular pago!", vbExclamation, "No se pudo registrar el pago")
            Errores_locales(Err.Number, "Error de vinculo de Pago, Pedido: " & Val(LblPedido.Text), "Error al vincular el Pago")
        End If
    End Sub
    ''' <summary>
    ''' Returns the amount used for a document payment. ndato is the retention type and itoUbicaTax
    ''' is the caller's action code. Sums are taken only for action 2 (Emisiones labels) or action 5
    ''' (Gastos labels), so actions 1 and 4 return 0.
    ''' </summary>
    Public Function PreparaCalculosDocs(ByVal ndato As Byte, ByVal itoUbicaTax As Byte) As Double
        Dim total As Double = 0
        ' Example: retention type 2 with action 2 and Emisiones labels 10, 20, 5 and 0 returns 35.
        If ndato = 1 Then
            Select Case itoUbicaTax
                Case 1
                Case 2
                    total = CDbl(Emisiones.lble1.Text) + CDbl(Emisiones.lble2.Text) + CDbl(Emisiones.lble3.Text)
                Case 3
                    total = 0
                Case 4
                Case 5
                    total = CDbl(Gastos.lbli1.Text) + CDbl(Gastos.lbli2.Text) + CDbl(Gastos.lbli3.Text)
            End Select
        ElseIf ndato = 2 Then
            Select Case itoUbicaTax
                Case 1
                Case 2
                    total = CDbl(Emisiones.lbla1.Text) + CDbl(Emisiones.lbla2.Text) + CDbl(Emisiones.lbla3.Text) + CDbl(Emisiones.lbla4.Text)
                Case 3
                    total = 0
                Case 4
                Case 5
                    total = CDbl(Gastos.lblpcosto1.Text) + CDbl(Gastos.lblpcosto2.Text) + CDbl(Gastos.lblpcosto3.Text)
            End Select
        ElseIf ndato = 3 Then
            ' Retention type 3 always returns -1, whatever the action. Any type other than 1, 2 or
            ' 3 returns 0.
            total = -1
        Else
            total = 0
        End If
        ' The total is rounded through My_Formati to DecTot decimals and returned as a Double.
        Return My_Formati(total, DecTot, 0)
    End Function
    ''' <summary>
    ''' In robot mode, the first row whose category name equals category 1 (cash) is chosen and
    ''' processed without user input. That can record the payment and close the form before it is
    ''' used.
    ''' </summary>
    Private Sub MediosPagosAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If ModoRobot = 1 Then
            If Db1.RowCount > 0 Then
                For i As Integer = 0 To Db1.RowCount - 1
                    If Db1.Item(3, i).Value = ListadosProd.DevCategoriaMedioPagoSTR(1) Then
                        Db1.Rows(i).Selected = True
                        ' Selecc reads the row from CurrentRow, so the cash row is made current.
                        Db1.CurrentCell = Db1.Item(1, i)
                        slrow = i
                        Me.Refresh()
                        Selecc()
                        Exit For
                    End If
                Next
            End If
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' A click anywhere in the grid acts on the current row at once, so a single click selects and
    ''' processes a method.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        Selecc()
    End Sub

    ''' <summary>
    ''' Enter (character 13) does the same as a click.
    ''' </summary>
    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = Chr(13) Then
            Selecc()
        End If
    End Sub
End Class

' Records a finished sale and works out who is being billed, using the form's controls together
' with the shared MyData, MyCommand, MyAdapter and CoN objects. ListoOtros inserts the sale header
' and reads back its consecutive number. It then saves the sale, posts the drawer amounts and each
' payment method's records, and deducts any student credit. BuscaroCrearCustomer finds or creates
' a client by its normalized rif and then adds the sale to that client's purchase totals.
' BuscarQuienfacturar fills the billing fields from clientes, representantes or alumnos, and it
' calls BuscarSaldoFavorAlumno to load the two credit balances. Both lookups close CoN on success
' and on failure.
Imports MySql.Data.MySqlClient

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the save steps in a fixed order, and every step after the header insert depends on that
    ''' insert succeeding. Each payment method's total arrives as its own argument, and its detail
    ''' string is passed separately.
    ''' </summary>
    Friend Sub ListoOtros(ByVal BsTotalaFavoralumno As Double, ByVal BsAfavorA As Double, ByVal BsAfavorB As Double, ByVal TipoDoc As String, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal BsTotEfectivo As Double, ByVal BsTotTDebit As Double, ByVal BstotTCredit As Double, ByVal BsTotBancosNac As Double, ByVal BsTotPagoMovil As Double, ByVal BsTotoOtrasMonedas As Double, ByVal BsTotaFavor As Double, ByVal BsTotCheque As Double, ByVal BsTotRetenido As Double, ByVal Efectivo2 As Double, ByVal Efectivo3 As Double, ByVal cards1 As Double, ByVal cards2 As Double,
                                ByVal cards3 As Double, ByVal cardsx1 As Double, ByVal cardsx2 As Double, ByVal cardsx3 As Double, ByVal bank1 As Double, ByVal bank2 As Double, ByVal bank3 As Double, ByVal pgmovil1 As Double, ByVal pgmovil2 As Double, ByVal pgmovil3 As Double, ByVal BsRetiroEfectivo As Double, ByVal FVencimiento1 As String, ByVal detalle1 As String, ByVal detalle2 As Int16, ByVal detTdebit As String, ByVal detTcredit As String, ByVal detbancos As String, ByVal detpagomil As String, ByVal detcheques As String, ByVal Detotrasmonedas As String, ByVal BsTotBancosInternac As Double, ByVal Detinternacional As String, ByVal NmontoIGTF As Double)
        Dim Result As Boolean
        Dim Consecutivo As Integer
        Dim SerialfiscalGaveta As String = ""

        ' When DFactureAnswerSTR is empty, the sale is stored with an empty gaveta serial.
        If DFactureAnswerSTR.ToString <> "" Then
            SerialfiscalGaveta = DFactureAnswerSTR.ToString
        End If

        ' If this insert fails, nothing else is written, and only the error message at the end of
        ' the method is shown.
        If Inst_int_Ventas(NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, TipoDoc, Main.lblhora.Text, Val(lblIDClienteAFacturar.Text), txtnombrecaja.Text.ToUpper, txtrifcaja.Text.ToUpper, txtdircaja.Text, txttelcaja.Text, "", 0,
            lblfinal.Text, lblprd.Text, 0, lblbase1.Text, lblbase2.Text, lblbase3.Text, 0, 0, lblex.Text, lbliva1.Text, lbliva2.Text, lbliva3.Text, 0, Iva1, Iva2, Iva3, Iva4, 0, lbldcto.Text, 0, TotalaCredito, Vmonexa1, Vmonexa2, Condicion1, FVencimiento1, "", Val(lblIDClienteAFacturar.Text), LBLNAME.Text, "", "", SerialMaquinaN.ToString, 0, 0, detalle1, Val(detalle2), 0, SerialfiscalGaveta, 0, Mone.ToString, Main.LblFecaja.Text, NmontoIGTF, 0) Then
            ' Reads the consecutive back using the same invoice, control, date, document type,
            ' time and client values used in the insert, so the two calls must stay in step.
            Consecutivo = Get_NumberPedido(NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, TipoDoc, Main.lblhora.Text, Val(lblIDClienteAFacturar.Text))
            Result = GuardaVenta_New(db1, Consecutivo, TipoDoc, Main.LblFecaja.Text)

            Dim strdescrizz As String
            ' Builds the description shared by the drawer, bank, cheque and currency records. For
            ' example, invoice 125, rif J123 and name ABCDEFGHIJ give " Factura (125) Cliente:
            ' J123-ABCDEFG...".
            strdescrizz = " " & "Factura (" & NFacturaGeneral & ") " & "Cliente: " & txtrifcaja.Text & "-" & Microsoft.VisualBasic.Left(txtnombrecaja.Text, 7) & "..."

            Dim vendedorzz As String
            vendedorzz = UsuarioDiario
            ' When OperaOEquipocc is 2, the drawer and payment-list entries go to YoSoy instead of
            ' UsuarioDiario.
            If OperaOEquipocc = 2 Then
                vendedorzz = YoSoy
            End If

            ' Adds the cash, card, bank, credit, favor, cheque, retained and pago movil amounts to
            ' the drawer of the chosen user, with sign "+".
            AddMontosaCaja(vendedorzz, "+", 0, 0, 0, BsTotEfectivo, Efectivo2, Efectivo3, cards1, cards2, cards3, cardsx1, cardsx2, cardsx3, bank1, bank2,
                       bank3, TotalaCredito, BsTotaFavor, BsTotCheque, BsTotRetenido, 0, pgmovil1, pgmovil2, pgmovil3, strdescrizz, False)

            ' A method is posted only when its detail text is longer than 5 characters and its
            ' total is above zero. National bank, pago movil and international bank all use list
            ' code 12, cheques use 13 and other currencies use 14.
            If detbancos.Length > 5 And BsTotBancosNac > 0 Then ''*****BANCOS NACIONAL******
                Add_TransBanking(detbancos, "+", strdescrizz)
                PayOthersList_save(Main.LblFecaja.Text, Main.lblhora.Text, 12, vendedorzz, "+", detbancos, Consecutivo, strdescrizz)
            End If

            If detpagomil.Length > 5 And BsTotPagoMovil > 0 Then ''*****PAGO MOVIL******
                Add_TransBanking(detpagomil, "+", strdescrizz)
                PayOthersList_save(Main.LblFecaja.Text, Main.lblhora.Text, 12, vendedorzz, "+", detpagomil, Consecutivo, strdescrizz)
            End If

            If detcheques.Length > 5 And BsTotCheque > 0 Then ''*****CHEQUES******
                ADD_TransCheque(detcheques, 0, strdescrizz, Consecutivo, Main.LblFecaja.Text)
                PayOthersList_save(Main.LblFecaja.Text, Main.lblhora.Text, 13, vendedorzz, "+", detcheques, Consecutivo, strdescrizz)
            End If

            If Detotrasmonedas.Length > 5 And BsTotoOtrasMonedas > 0 Then ''*****OTRAS MONEDAS******
                ADD_OtherMoneyReport(Detotrasmonedas, "+", BsTotoOtrasMonedas, strdescrizz)
                PayOthersList_save(Main.LblFecaja.Text, Main.lblhora.Text, 14, vendedorzz, "+", Detotrasmonedas, Consecutivo, strdescrizz)
            End If

            If Detinternacional.Length > 5 And BsTotBancosInternac > 0 Then ''*****BANCOS INTERNACIONAL******
                Add_TransBanking(Detinternacional, "+", strdescrizz)
                PayOthersList_save(Main.LblFecaja.Text, Main.lblhora.Text, 12, vendedorzz, "+", Detinternacional, Consecutivo, strdescrizz)
            End If
            ' montos and detaspagos are parallel 14-slot arrays, so a value's position pairs it
            ' with its detail text. For example, slot 2 holds the debit total with detTdebit and
            ' slot 4 holds the national bank total with detbancos. Slots 9, 12 and 13 stay at zero
            ' with no detail.
            Dim montos() As Double = {TotalaCredito, BsTotEfectivo, BsTotTDebit, BstotTCredit, BsTotBancosNac, BsTotoOtrasMonedas, BsTotCheque, BsTotaFavor, BsTotRetenido, 0, BsTotPagoMovil, BsTotBancosInternac, 0, 0}
            Dim detaspagos() As String = {"", "", detTdebit, detTcredit, detbancos, Detotrasmonedas, detcheques, "", "", "", detpagomil, Detinternacional, "", ""}
            ' The last argument is the last four characters of Main.LblFecaja.Text followed by a
            ' backslash.
            PayProtocoloDetails_saved(0, montos, detaspagos, Consecutivo, TipoDoc, Microsoft.VisualBasic.Right(Main.LblFecaja.Text, 4) & "\")


            ' Takes balance A off with type 0 and balance B with type 1. xsale counts the failed
            ' deductions, so a single warning is shown even if both fail. The sale has already
            ' been saved by this point and is not undone.
            If BsTotalaFavoralumno > 0 Then '*****SALDO A FAVOR DE UN ALUMNO******
                Dim xsale As Int16
                xsale = 0
                If BsAfavorA > 0 Then
                    If Saldo_AlumnosX(Val(LblIDalumno.Text), BsAfavorA, 0, "-") = False Then
                        xsale = xsale + 1
                    End If
                End If
                If BsAfavorB > 0 Then
                    If Saldo_AlumnosX(Val(LblIDalumno.Text), BsAfavorB, 1, "-") = False Then
                        xsale = xsale + 1
                    End If

                End If
                If xsale > 0 Then
                    MsgBox("¡No se pudo Descontar el Saldo a Favor!", vbExclamation, "Imposible registrar")
                End If
            End If
        Else
            MsgBox("¡Error al Agregar Registro!", vbExclamation, "Error al Informar")
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when the client exists or was just created, and the purchase-total update
    ''' also succeeds. An empty argument returns False at once.
    ''' </summary>
    Public Function BuscaroCrearCustomer(ByVal bfind As String) As Boolean
        Dim ClienteARIF1 As String = bfind
        Dim Continuar1 As Boolean = False
        Dim RecibeDatos1 As String
        Dim DatosClienteaFacturar() As String

        If ClienteARIF1 = "" Then Return False
        ' Strips dots and dashes, so "J-12.345.678" becomes "J12345678". This is the same
        ' normalization the SQL below applies to crif.
        ClienteARIF1 = Replace(Trim(ClienteARIF1), ".", "")
        ClienteARIF1 = Replace(ClienteARIF1, "-", "")
        ' An empty result means no client has this rif.
        RecibeDatos1 = ObtenerDatosdeClientes(ClienteARIF1, 1)
        If RecibeDatos1 = "" Then
            ' Creates the client from the form fields and the combo selections converted to
            ' integers. The sale total in lblfinal is passed twice.
            If CrearClienteNuevo(0, ClienteARIF1, Trim(txtnombrecaja.Text.ToUpper), txtdircaja.Text, "", "", "", txttelcaja.Text, txtemail.Text.ToLower, "", 1, 0, "", "", 0, 0, lblfinal.Text, lblfinal.Text, Main.LblFecaja.Text, Main.LblFecaja.Text, "", "", "", 0, 0, 0, 0, 0, ListadosProd.DevContribuyeINT(cmbcontribuye.Text), ListadosProd.DevIdentificaINT(cmbidentifica.Text), ListadosProd.DevjuridicoINT(cmbjuridica.Text), lblextradatos.Text, "") Then
                ''MANDA A BUSCAR EL CLIENTE QUE CREO!
                DatosClienteaFacturar = Split(ObtenerDatosdeClientes(ClienteARIF1, 1), "|")
                ' Takes the new id from the first pipe-separated field. Continuing is allowed only
                ' when that id is above zero.
                lblIDClienteAFacturar.Text = Val(DatosClienteaFacturar(0))
                If Val(lblIDClienteAFacturar.Text) > 0 Then
                    Continuar1 = True
                End If
            End If
        Else
            ' For an existing client, lblIDClienteAFacturar is left as it was set earlier.
            Continuar1 = True
        End If

        Dim salida As Boolean = False
        If Continuar1 = True Then
            ' Adds the sale total to ccompras and stores the sale date and amount as the last
            ' purchase. Because the WHERE clause strips '-' and '.' from the stored crif, "J-123"
            ' in the table matches "J123" here.
            If Module1.CrearVarios("Update clientes Set ccompras=ccompras + " & PrepararMontosDBLparaDB(CDbl(lblfinal.Text)) & ",cfechaulcompra='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',cultimacompra=" & PrepararMontosDBLparaDB(CDbl(lblfinal.Text)) & " where replace(replace(crif,'-',''),'.','') ='" & MySqlHelper.EscapeString(ClienteARIF1) & "';", 0) Then
                salida = True
            End If
        End If
        Return salida
    End Function

    ''' <summary>
    ''' When op is True, bfind is matched as a normalized rif; when op is False, it is matched as
    ''' the table's id. donde selects clientes, representantes or alumnos.
    ''' </summary>
    Private Sub BuscarQuienfacturar(ByVal bfind As String, ByVal op As Boolean, donde As String)
        If bfind = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Sub

        ''Primero Busca si Existe en el grupo de clientes!
        MyData = New DataTable
        MyCommand.Connection = CoN
        If donde = "Cliente" Then
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                MyCommand.CommandText = "select cid,crif,cnombre,cdireccion,ctelefono,cdeuda,cidvende,cvende1,cestado,civendefijo,ccorreo,cpagado,ccontribuy,cidentifica,cjuridic from clientes where replace(replace(crif,'-',''),'.','') ='" & MySqlHelper.EscapeString(bfind) & "';"
            Else
                MyCommand.CommandText = "select cid,crif,cnombre,cdireccion,ctelefono,cdeuda,cidvende,cvende1,cestado,civendefijo,ccorreo,cpagado,ccontribuy,cidentifica,cjuridic from clientes where cid ='" & MySqlHelper.EscapeString(bfind) & "';"
            End If
        ElseIf donde = "Representante" Then
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                MyCommand.CommandText = "select rid,rnombre,rrif,robserva,rdir,rtel,remail,rprc,afac1,afac2 FROM representantes where replace(replace(rrif,'-',''),'.','') ='" & MySqlHelper.EscapeString(bfind) & "';"
            Else
                MyCommand.CommandText = "select rid,rnombre,rrif,robserva,rdir,rtel,remail,rprc,afac1,afac2 FROM representantes where rid ='" & MySqlHelper.EscapeString(bfind) & "';"
            End If
        ElseIf donde = "Alumno" Then
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                MyCommand.CommandText = "select aid,anombre,arif,aoberva,adir,atel,aemail,aafavor,aafavor1 FROM alumnos where replace(replace(arif,'-',''),'.','') ='" & MySqlHelper.EscapeString(bfind) & "';"
            Else
                MyCommand.CommandText = "select aid,anombre,arif,aoberva,adir,atel,aemail,aafavor,aafavor1 FROM alumnos where aid ='" & MySqlHelper.EscapeString(bfind) & "';"
            End If
        End If

        MyAdapter.SelectCommand = MyCommand
        Try
            ' The form is cleared and both credit labels are set to zero before any row is read.
            ' If no row is found, the billing fields stay empty.
            MyAdapter.Fill(MyData)
            LimpiarCliente()
            lblafavorA.Text = My_Formati(0, DecTot, 0)
            lblafavorB.Text = My_Formati(0, DecTot, 0)
            SumaSaldosafav()
            If MyData.Rows.Count > 0 Then
                If donde = "Representante" Then
                    ' Representantes and alumnos carry no tax-type columns, so their three combos
                    ' are reset to entry 0.
                    txtnombrecaja.Text = MyData.Rows(0)("rnombre").ToString.ToUpper
                    lblIDClienteAFacturar.Text = MyData.Rows(0)("rid").ToString.ToUpper
                    txtrifcaja.Text = MyData.Rows(0)("rrif").ToString.ToUpper
                    txtdircaja.Text = MyData.Rows(0)("rdir").ToString
                    txttelcaja.Text = MyData.Rows(0)("rtel").ToString
                    txtemail.Text = MyData.Rows(0)("remail").ToString
                    cmbjuridica.Text = ListadosProd.DevJuridicoSTR(0)
                    cmbidentifica.Text = ListadosProd.DevIdentificaSTR(0)
                    cmbcontribuye.Text = ListadosProd.DevContribuyeSTR(0)
                ElseIf donde = "Cliente" Then
                    txtnombrecaja.Text = MyData.Rows(0)("cnombre").ToString.ToUpper
                    lblIDClienteAFacturar.Text = MyData.Rows(0)("Cid").ToString.ToUpper
                    txtrifcaja.Text = MyData.Rows(0)("crif").ToString.ToUpper
                    txtdircaja.Text = MyData.Rows(0)("cdireccion").ToString
                    txttelcaja.Text = MyData.Rows(0)("ctelefono").ToString

                    ' Turns the decimal point into a comma before formatting.
                    lbldeuda1.Text = My_Formati(Replace(MyData.Rows(0)("cdeuda").ToString, ".", ","), DecTot, 0)
                    ' The limit shown is cpagado minus cdeuda; for example, 500 paid and 120 owed
                    ' shows 380.
                    txtlimite.Text = My_Formati(Reemplazardecimales(MyData.Rows(0)("cpagado").ToString) - Reemplazardecimales(MyData.Rows(0)("cdeuda").ToString), DecTot, 0)
                    txtemail.Text = MyData.Rows(0)("ccorreo").ToString
                    cmbjuridica.Text = ListadosProd.DevJuridicoSTR(Val(MyData.Rows(0)("cjuridic").ToString))
                    cmbidentifica.Text = ListadosProd.DevIdentificaSTR(Val(MyData.Rows(0)("cidentifica").ToString))
                    cmbcontribuye.Text = ListadosProd.DevContribuyeSTR(Val(MyData.Rows(0)("ccontribuy").ToString))

                ElseIf donde = "Alumno" Then
                    txtnombrecaja.Text = MyData.Rows(0)("anombre").ToString.ToUpper
                    lblIDClienteAFacturar.Text = MyData.Rows(0)("aid").ToString.ToUpper
                    txtrifcaja.Text = MyData.Rows(0)("arif").ToString.ToUpper
                    txtdircaja.Text = MyData.Rows(0)("adir").ToString
                    txttelcaja.Text = MyData.Rows(0)("atel").ToString
                    txtemail.Text = MyData.Rows(0)("aemail").ToString
                    cmbjuridica.Text = ListadosProd.DevJuridicoSTR(0)
                    cmbidentifica.Text = ListadosProd.DevIdentificaSTR(0)
                    cmbcontribuye.Text = ListadosProd.DevContribuyeSTR(0)
                End If
            End If
            ' Closes the connection before BuscarSaldoFavorAlumno opens its own. The balance
            ' lookup uses LblIDalumno, not the id just loaded.
            CN_Close(CoN)
            If Val(LblIDalumno.Text) > 0 Then
                BuscarSaldoFavorAlumno(Val(LblIDalumno.Text))
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' A zero id exits without touching the labels.
    ''' </summary>
    Private Sub BuscarSaldoFavorAlumno(ByVal Bidalumno As Integer)
        If Bidalumno = 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select aafavor,aafavor1 FROM alumnos where aid ='" & Bidalumno & "';"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            lblafavorA.Text = My_Formati(0, DecTot, 0)
            lblafavorB.Text = My_Formati(0, DecTot, 0)
            If MyData.Rows.Count > 0 Then
                ' aafavor fills balance A and aafavor1 fills balance B, matching the types 0 and 1
                ' used when ListoOtros deducts them.
                lblafavorA.Text = My_Formati(Replace(MyData.Rows(0)("aafavor").ToString, ".", ","), DecTot, 0)
                lblafavorB.Text = My_Formati(Replace(MyData.Rows(0)("aafavor1").ToString, ".", ","), DecTot, 0)
            End If
            CN_Close(CoN)
            SumaSaldosafav()
            ' btnsaldo is enabled only when lbltotalafavor shows a value above zero after
            ' SumaSaldosafav runs. The label text is converted implicitly for the comparison.
            If lbltotalafavor.Text > 0 Then
                btnsaldo.Enabled = True
            Else
                btnsaldo.Enabled = False
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the billing fields and the credits already applied. The three combos are reset only
    ''' when they are empty, so a user's earlier choice survives. SumaPagos then recomputes the
    ''' totals from the cleared values.
    ''' </summary>
    Private Sub LimpiarCliente()
        txtnombrecaja.Clear()
        lblIDClienteAFacturar.Text = 0
        txtdircaja.Clear()
        txttelcaja.Clear()
        lbldeuda1.Text = 0
        txtlimite.Text = 0
        lblafavorcliente.Text = 0
        btnsaldo.Enabled = False
        lbltotalafavor.Enabled = False
        txtemail.Text = ""
        If cmbjuridica.Text = "" Then cmbjuridica.Text = ListadosProd.DevJuridicoSTR(0)
        If cmbidentifica.Text = "" Then cmbidentifica.Text = ListadosProd.DevIdentificaSTR(0)
        If cmbcontribuye.Text = "" Then cmbcontribuye.Text = ListadosProd.DevContribuyeSTR(0)
        lblafav1.Text = 0
        lblafav2.Text = 0
        lblafav3.Text = 0
        lblutilizado.Text = 0

        SumaPagos()
    End Sub

    Private Sub NuevoPago_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When the form was opened for "Abono Inscribe", closing it zeroes the total label on
        ' ControlPagosPerid.
        If lblavisa.Text = "Abono Inscribe" Then
            ControlPagosPerid.Lbltotf.Text = 0
        End If
        Dispose()
    End Sub
End Class

' Builds the billing side of the payment form: restoring the saved search mode, finding the
' customer, representative or student to invoice, adding extra charge lines, turning third-party
' billing on or off, and working out the 3% IGTF on the payments. Search results fill the customer
' labels and the form-level MyData, MyCommand and MyAdapter objects shared over the CoN
' connection. Each lookup opens that connection with ConectaLe and closes it with CN_Close,
' whether it succeeds or fails. Adding or removing lines is always followed by Yosumoaqui and then
' SumaPagos, so totals stay current. The IGTF base is chosen through ValidarIgtfTotalico, and only
' while no payment row exists.
Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    Private Sub LocalConfOpen()
        'Leer Archivo COVPG1Local.dat para asignar las Marcas-->Por Rif, Por Rif+Membrecia
        Dim narchi1 As String = RutaLocal.ToString & "COVPG1LOCAL.DAT"

        ' With no config file, the search falls back to RIF (mode 0) and nothing is read.
        If My.Computer.FileSystem.FileExists(narchi1) = False Then
            'PONER POR DEFECTO POR RIF
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
            Exit Sub
        End If

        Try

            ' The reader is closed only on the success path. An exception goes straight to the
            ' Catch, which restores the RIF default.
            Dim fic2 As New IO.StreamReader(narchi1)
            Dim reg1 As String = ""
            Dim i As Integer = 0
            ' Holds at most 11 lines, indexes 0 to 10. Only entries 0 and 1 are used below.
            Dim columnX(10) As String

            'Acumular el Archivo de configuracion en un Arreglo
            Do
                reg1 = fic2.ReadLine
                If reg1 IsNot Nothing Then
                    ' Drops the first character of each line and keeps the numeric value of the
                    ' rest, so a line "A1" gives 1 and "A" gives 0.
                    columnX(i) = Val(Mid(reg1, 2))
                End If
                i += 1
            Loop While reg1 IsNot Nothing

            'Modiicacion de columna 1 y 2 --> Por RIF y Por Membrecia
            PorRIFToolStripMenuItem.CheckState = Val(columnX(0))
            PorMembresíaToolStripMenuItem.CheckState = Val(columnX(1))

            ' The search mode is 1 only when membership search is Checked. Any other state,
            ' including Indeterminate, gives mode 0.
            Dim dd As Short = 0
            If PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked Then dd = 1
            AjustarPOrdondeBusco(dd)

            fic2.Close()
            fic2.Dispose()


        Catch ex As Exception
            'PONER POR DEFECTO POR RIF
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
        End Try

    End Sub
    Friend Function CargarLineadeSaldoaFavor_PagoFalso() As Boolean

        ' The label holds pipe-separated fields. Indexes 1 to 4 are read and index 0 is ignored. A
        ' label with fewer than five fields fails here.
        Dim ax() As String = LblLineaSaldoaFavor.Text.Split("|"c)
        Dim pornde As Byte = Val(ax(1))
        Dim monto As Double = ax(2)
        Dim montoIGTF As Double = ax(3)
        Dim adicionalBS As Double = ax(4)

        Dim nDesc As Byte = 0
        Dim nom1 As String = "Cambio Saldo a Favor"
        Dim barra As Boolean = True
        ' The minus sign goes in front of both the amount and the total column, so this line shows
        ' as money going out rather than a payment received.
        Dim simboloMone As String = "-"
        Dim whatsMediotype As Byte = 5

        ' The column order must match DbPagos. The order number comes from LblPedidoE.Tag, and the
        ' cashier date and time are read from Main.
        Me.DbPagos.Rows.Add(Nothing, nom1, Mone.ToString _
                     , simboloMone & My_Formati(monto, DecTot, 1), simboloMone & My_Formati(monto, DecTot, 1) _
                      , 1083, 0, nDesc, Val(LblPedidoE.Tag), ListadosProd.DevCategoriaMedioPagoSTR(whatsMediotype) _
                      , My_Formati(adicionalBS, DecTot, 1), Main.LblFecaja.Text, Main.lblhora.Text, 0, barra _
                      , False, False, Main.LblFecaja.Text, 0, "", Main.LblFecaja.Text, 0, 0, False, 0)

        'Aumentar el Alto de la Row a 60
        Me.DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

        'Columna 0-->Colocar la Imagen del Producto, Buscando la misma carpeta de los items
        Dim Rutaimage As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & 0 & ".png"
        Dim rutaImgDefault As String = RutaLocal.ToString & "Others\xidefault.png"
        Try
            If My.Computer.FileSystem.FileExists(Rutaimage) = False Then
                Rutaimage = rutaImgDefault
            End If
            Using imgFile As Image = System.Drawing.Image.FromFile(Rutaimage)
                ' The image is copied into a new Bitmap so the Using block can release the file
                ' while the grid keeps the picture.
                DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(imgFile)
            End Using
        Catch ex As Exception
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try
    End Function
    ''' <summary>
    ''' In "Total" mode the whole subtotal becomes the IGTF-applicable amount. Any other mode clears
    ''' it, and SumaPagos then recomputes with the new setting.
    ''' </summary>
    Sub ValidarIgtfTotalico()
        'Poner sobre el Total los pagos 
        If LblIgtfMUestra.Text = "Total" Then
            siAplicaIGTFenpagos = True
            MOntoAplicanteIGTF = Me.lblSubTotal.Text
        Else
            siAplicaIGTFenpagos = False
            MOntoAplicanteIGTF = 0
        End If

        SumaPagos()
    End Sub
    Friend Sub CheckIGTFNew()

        'LIMPIAR
        lblcaligtf.Text = My_Formati(0, DecTot, 1)
        lbltotigtf.Text = My_Formati(0, DecTot, 1)
        LblFinal.Text = My_Formati(lblTotalOtr.Text, DecTot, 1)
        'PERIMERA REGLA
        'VALIDAR PARA SABER SI ES VENEZUELA
        'VALIDAR SI EL USUARIO ES AGENTE DE RETENCION IVA
        If MyCodeCountry <> 862 Then : Exit Sub : End If
        If IsAgenteRetIva = False Then : Exit Sub : End If


        If siAplicaIGTFenpagos = False Then : Exit Sub : End If
        'MONTO QUE APLICA PARA IGTF
        If MOntoAplicanteIGTF <= 0 Then : Exit Sub : End If

        Dim Total As Double = Me.lblTotalOtr.Text
        Dim baseimponible As Double = MOntoAplicanteIGTF
        ' On a cash sale the whole total is taxed, whatever amount was set aside. For example,
        ' Total 500 gives a base of 500.
        If deContadoOaCRedito = True Then baseimponible = Total
        If baseimponible = 0 Then : Exit Sub : End If  'SIN PAGOS QUE APLICAR
        'PARA AJUSTAR EL BASE IMPONIBLEo MONTO DEL PAGO
        If baseimponible >= Total Then baseimponible = Total

        Dim Tasa As Double = 3
        Me.lblcaligtf.Text = My_Formati(baseimponible, DecTot, 1)
        ' With base 200 and rate 3, the IGTF is 6 and the final total is 506. The final total
        ' re-reads the formatted IGTF label, so it adds the rounded figure.
        Me.lbltotigtf.Text = My_Formati(baseimponible * Tasa / 100, DecTot, 1)
        Me.LblFinal.Text = My_Formati(Total + Me.lbltotigtf.Text, DecTot, 1)

    End Sub
    Private Sub IGTFSobreElMontoTotalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGTFSobreElMontoTotalToolStripMenuItem.Click

        ' The IGTF mode can't be changed while DbPagos has any payment row, because the mode
        ' decides the base used for every payment.
        If DbPagos.RowCount > 0 Then : MsgBox("¡Para aplicar esta función no puede tener Pago registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual") : Exit Sub : End If

        LblIgtfMUestra.Text = "Total"
        ValidarIgtfTotalico()
    End Sub
    Private Sub SobrePagoDeterminadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SobrePagoDeterminadoToolStripMenuItem.Click

        If DbPagos.RowCount > 0 Then : MsgBox("¡Para aplicar esta función no puede tener Pago registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual") : Exit Sub : End If

        LblIgtfMUestra.Text = "Auto"
        ValidarIgtfTotalico()

    End Sub
    Sub CerrarTeclado()
        ' Closes the keyboard form only if it is open, so calling this when it is already closed
        ' does nothing.
        If FormIsOpenYet("KeyBoardnew") Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()
        End If
    End Sub
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles TlAddOtros.Click
        Listados.lblllamada.Text = "Mensualidades"
        Listados.ShowDialog()
    End Sub
    Friend Sub MOntarPedidoX()
        ' The order number is assigned only once. A Tag of zero or non-numeric gets a new number
        ' from AumentarNumbers, and later calls keep that number.
        If Val(LblPedidoE.Tag) = 0 Then LblPedidoE.Tag = AumentarNumbers("i"c)
        Me.LblPedidoE.Text = "Pedido # " & LblPedidoE.Tag
    End Sub
    Sub Addotros(ByVal cant As Double, ByVal codigoa As String, ByVal describe As String _
                  , ByVal preciou As Double, ByVal TasaL As String)

        MOntarPedidoX()
        Dim tasanum As Double
        ' IVA1 to IVA3 use the configured rates, and "0" keeps its label with rate 0. Any other
        ' text is relabelled EXENTO with rate 0.
        Select Case TasaL
            Case "IVA1"
                tasanum = Iva1
            Case "IVA2"
                tasanum = Iva2
            Case "IVA3"
                tasanum = Iva3
            Case "0"
                tasanum = 0
            Case Else
                TasaL = "EXENTO"
                tasanum = 0
        End Select
        Dim N_Unitario As Double = My_Formati(preciou, DecTot, 0)
        ' The entered price includes tax, so the tax is removed by building the divisor "1." plus
        ' the two-digit rate. For example, 116 at rate 16 gives 116 / 1.16 = 100.
        N_Unitario = My_Formati(N_Unitario / Val("1." & Format(tasanum, "00")), DecTot, 0)
        Dim s_Labs As String = "SERVICIO"
        Dim sdata As String = "NO APLICA"
        Dim Tunidad As String = "UNI"
        Dim namebenef As String = ""
        Dim ncodeBH As String = ""
        Dim idAlumnoStr As String = LblIDalumno.Text
        Dim Lterceros As String = lblFacturacaTercerosPro.Text

        ' The "OTR" prefix on the code is what lets btnremove delete this line later. Column 21
        ' takes the current third-party flag from lblFacturacaTercerosPro.
        AddItemInRows(cant, "OTR" + codigoa, describe, N_Unitario, Format(N_Unitario * cant, "0.00"), TasaL, _
                      Tunidad, sdata, s_Labs, "", namebenef, 0, 0, 1, Val(Me.LblIDalumno.Text), ncodeBH, _
                      idAlumnoStr, lblgrado.Text, 0, 0, 0, Val(Lterceros))

        Yosumoaqui()
        SumaPagos()
    End Sub
    Friend Sub AddItemInRows(ByVal nqtycant As Double, ByVal ncodido As String, ByVal ndescribe As String, ByVal npreciox As Double _
                  , ByVal nsubtotal As Double, ByVal niva As String, ByVal nTipoMedida As String, ByVal ngarantia As String _
                  , ByVal ndeparament As String, ByVal nOtros As String, ByVal ACdetails As String, ByVal ncostounitairo As Double _
                  , ByVal nobligaSeriral As Integer, ByVal nsenalCCE As Integer, ByVal idAlumno As Integer, ByVal PeriodoEscolarDat As String _
                  , ByVal AlumnoName As String, ByVal DatosdelAlumnoyPLan As String, ByVal GradoId As Integer, ByVal ValorTax As Double _
                  , ByVal ndevuelto As Double, ByVal naterceros As Integer)


        Dim myPrest As String = ""
        'DEMO PARA ITEMS
        If Ltrue = False And LdemoX <> 2 Then myPrest = "DEMO "

        ' The values are in Db1 column order. Column 1 is the code checked by btnremove, and the
        ' last value, naterceros, lands in column 21, which ImplementarMarcasTerceros rewrites.
        Db1.Rows.Add(My_Formati(nqtycant, DevFormatoUnidadINT(nTipoMedida), 0), ncodido, myPrest & ndescribe, My_Formati(npreciox, DecTot, 1) _
                     , My_Formati(nsubtotal, DecTot, 1), niva, nTipoMedida, ngarantia, ndeparament, nOtros, ACdetails, nobligaSeriral _
                     , ncostounitairo, nsenalCCE, idAlumno, PeriodoEscolarDat, AlumnoName, DatosdelAlumnoyPLan, GradoId, ValorTax _
                     , ndevuelto, naterceros)

    End Sub
    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles btnremove.Click
        If Db1.Rows.Count = 0 Then : Exit Sub : End If

        ' slrow1 comes from the last click or key press on Db1. Only lines whose code starts with
        ' "OTR" or "DIF" can be removed.
        If Microsoft.VisualBasic.Left(Db1.Item(1, slrow1).Value, 3) = "OTR" Then
            Db1.Rows.RemoveAt(slrow1)
        ElseIf Microsoft.VisualBasic.Left(Db1.Item(1, slrow1).Value, 3) = "DIF" Then
            Db1.Rows.RemoveAt(slrow1)
        Else
            MsgBox("¡El Item Seleccionado No se Puede Eliminar!", MsgBoxStyle.Exclamation, "Solo se eliminan Conceptos")
            Exit Sub
        End If
        Yosumoaqui()
        SumaPagos()
        ' The selection is reset and the button disabled, so a new row must be chosen before the
        ' next removal.
        slrow1 = 0
        btnremove.Enabled = False
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.Rows.Count = 0 Then : Exit Sub : End If
        slrow1 = Db1.CurrentRow.Index

        btnremove.Enabled = True
    End Sub
    Private Sub Db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Db1.RowCount = 0 Then : Exit Sub : End If
        slrow1 = Db1.CurrentRow.Index

        btnremove.Enabled = True
    End Sub
    Private Sub cmbfacturaA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfacturaA.SelectedIndexChanged
        ' Reacts only while the combo has focus, so changes made in code don't clear and search
        ' the customer again.
        If cmbfacturaA.Focused = False Then Exit Sub
        LimpiarCliente()
        ' A search started from here always uses RIF matching, with op set to True.
        If TxtSearch.Text <> "" Then BuscarQuienfacturar(TxtSearch.Text, True, cmbfacturaA.Text)
        ' Records who is invoiced: 2 for a student, 1 for a client, 0 for a representative.
        If cmbfacturaA.Text = "Alumno" Then lblaquienfacturo.Text = 2 _
            Else If cmbfacturaA.Text = "Cliente" Then lblaquienfacturo.Text = 1 _
            Else lblaquienfacturo.Text = 0
    End Sub
    Friend Sub BuscarQuienfacturar(ByVal bfind As String, ByVal op As Boolean, ByVal donde As String)
        If bfind = "" Then Exit Sub

        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        'Primero buscarlo en la tabla de Clientes Data Normal Global
        MyData = New DataTable()
        MyCommand.Connection = CoN
        If donde = "Cliente" Then
            Dim whereRif As String = " where cid=@bfind"
            ' In RIF mode, dots and dashes are removed from both the input and the column, so
            ' "J-12.345" matches a stored "J12.345".
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                whereRif = " where replace(replace(crif,'-',''),'.','') =@bfind"
            End If

            MyCommand.CommandText = "select * from clientes" & whereRif
        ElseIf donde = "Representante" Then
            Dim whereRif As String = " where rid =@bfind;"
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                whereRif = " where replace(replace(rrif,'-',''),'.','') =@bfind"
            End If

            MyCommand.CommandText = "select * FROM representantes" & whereRif
        ElseIf donde = "Alumno" Then
            Dim whereRif As String = "  where aid =@bfind"
            If op = True Then
                bfind = Replace(Trim(bfind), ".", "")
                bfind = Replace(bfind, "-", "")
                whereRif = " where replace(replace(arif,'-',''),'.','') =@bfind"
            End If

            MyCommand.CommandText = "select * FROM alumnos" & whereRif
        End If
        ' Parameters are cleared first because MyCommand is shared with other queries.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        LimpiarCliente()
        Try

            ' Balance labels are reset before the rows are read, so a customer with no match shows
            ' zero balances.
            MyAdapter.Fill(MyData)
            lblafavorA.Text = My_Formati(0, DecTot, 0)
            lblafavorB.Text = My_Formati(0, DecTot, 0)
            SumaSaldosafav()

            If MyData.Rows.Count > 0 Then
                ' Only the first matching row is used. Representatives and students always get 0
                ' for the legal-person, identification and taxpayer flags, and only clients read
                ' them from the table.
                If donde = "Representante" Then
                    Me.LblNcliente.Text = MyData.Rows(0).Item("rnombre").ToString.ToUpper

                    Me.lblidcl.Text = MyData.Rows(0).Item("rid").ToString.ToUpper
                    Me.TxtRif.Text = MyData.Rows(0).Item("rrif").ToString.ToUpper

                    Me.TxtDirv.Text = MyData.Rows(0).Item("rdir").ToString
                    Me.TxtTelV.Text = MyData.Rows(0).Item("rtel").ToString
                    Me.LblEmail.Text = MyData.Rows(0).Item("remail").ToString

                    Me.LblJuridico.Text = 0
                    Me.LblIdentifica.Text = 0
                    Me.LblContribuyente.Text = 0

                ElseIf donde = "Cliente" Then
                    Me.LblNcliente.Text = MyData.Rows(0).Item("cnombre").ToString.ToUpper

                    Me.lblidcl.Text = MyData.Rows(0).Item("cid").ToString.ToUpper
                    Me.TxtRif.Text = MyData.Rows(0).Item("crif").ToString.ToUpper

                    Me.TxtDirv.Text = MyData.Rows(0).Item("cdireccion").ToString
                    Me.TxtTelV.Text = MyData.Rows(0).Item("ctelefono").ToString
                    Me.LblEmail.Text = MyData.Rows(0).Item("ccorreo").ToString

                    Me.LblJuridico.Text = Val(MyData.Rows(0).Item("cjuridic").ToString)
                    Me.LblIdentifica.Text = Val(MyData.Rows(0).Item("cidentifica").ToString)
                    Me.LblContribuyente.Text = Val(MyData.Rows(0).Item("ccontribuy").ToString)

                ElseIf donde = "Alumno" Then
                    Me.LblNcliente.Text = MyData.Rows(0).Item("anombre").ToString.ToUpper

                    Me.lblidcl.Text = MyData.Rows(0).Item("aid").ToString.ToUpper
                    Me.TxtRif.Text = MyData.Rows(0).Item("arif").ToString.ToUpper

                    Me.TxtDirv.Text = MyData.Rows(0).Item("adir").ToString
                    Me.TxtTelV.Text = MyData.Rows(0).Item("atel").ToString
                    Me.LblEmail.Text = MyData.Rows(0).Item("aemail").ToString

                    Me.LblJuridico.Text = 0
                    Me.LblIdentifica.Text = 0
                    Me.LblContribuyente.Text = 0
                End If

            End If
            CN_Close(CoN)

            'Buscamos Saldos a Favor del Alumno
            If Val(Me.LblIDalumno.Text) > 0 Then
                BuscarSaldoFavorAlumno(Val(Me.LblIDalumno.Text))
            End If

        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al buscar")
        End Try

    End Sub
    Private Sub BuscarSaldoFavorAlumno(ByVal Bidalumno As Integer)
        If Bidalumno = 0 Then Exit Sub
        'Agregamos los saldos a favor del Alumno
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable()
        MyCommand.Connection = CoN
        ' Reads both credit-balance columns of the student.
        MyCommand.CommandText = "select aafavor,aafavor1 FROM alumnos where aid ='" & Bidalumno & "';"
        MyAdapter.SelectCommand = MyCommand

        Try

            MyAdapter.Fill(MyData)
            lblafavorA.Text = My_Formati(0, DecTot, 0)
            lblafavorB.Text = My_Formati(0, DecTot, 0)

            If MyData.Rows.Count > 0 Then
                ' Each dot is turned into a comma before formatting. A missing row leaves both
                ' balances at zero.
                lblafavorA.Text = My_Formati(Replace(MyData.Rows(0).Item("aafavor").ToString, ".", ","), DecTot, 0)
                lblafavorB.Text = My_Formati(Replace(MyData.Rows(0).Item("aafavor1").ToString, ".", ","), DecTot, 0)
            End If
            CN_Close(CoN)

            SumaSaldosafav()

        Catch ex As Exception
            CN_Close(CoN)
            ' The balances are added up again on failure too, so the displayed sum matches the
            ' zeroed labels.
            SumaSaldosafav()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al buscar saldos a favor")
        End Try

    End Sub
    Private Sub LimpiarCliente()

        ' Clears every customer, fiscal-flag and balance field to an empty or zero state, then
        ' recomputes the balance sum so it agrees with the cleared labels.
        lblidcl.Text = 0
        LblNcliente.Text = ""
        TxtRif.Text = ""
        TxtDirv.Text = ""
        TxtTelV.Text = ""
        LblEmail.Text = ""

        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        LblContribuyente.Text = 0
        TxtRif.Tag = ""

        lblultimafecha.Text = ""
        lblagente.Text = 0
        lblsiniva.Text = 0
        lblextradatos.Text = ""
        LblIdMembresia.Text = 0

        lbldeuda1.Text = 0
        lblafavorA.Text = 0
        lblafavorB.Text = 0
        lblafavorC.Text = 0

        lblStatusCliente.Text = ""
        SumaSaldosafav()
    End Sub
    Private Sub MetodoPrincipalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MetodoPrincipalToolStripMenuItem.Click
        ' The two billing methods are mutually exclusive: principal sets 0 and secondary sets 1,
        ' and the check marks are kept in step.
        MetodoFacturaUNooDos = 0
        Me.MetodoSecundarioToolStripMenuItem.Checked = False

        Me.MetodoPrincipalToolStripMenuItem.Checked = True
    End Sub
    Private Sub MetodoSecundarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MetodoSecundarioToolStripMenuItem.Click
        MetodoFacturaUNooDos = 1
        Me.MetodoSecundarioToolStripMenuItem.Checked = True
        Me.MetodoPrincipalToolStripMenuItem.Checked = False
    End Sub

    Private Sub FacturaciónATercerosImplementarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturaciónATercerosImplementarToolStripMenuItem.Click
        ' The dialog is not opened while the third-party panel is shown. When it opens, it is
        ' pre-filled with the current third-party RIF, name and ID.
        If PnlTerceros.Visible = True Then Exit Sub
        'llamar al formulario 
        FctTercerosAdd.txtrif.Text = LblRifTerceros.Text
        FctTercerosAdd.CmbNombre.Text = LblNombreTerceros.Text
        FctTercerosAdd.lblidcl.Text = Val(lblidterceros.Text)
        FctTercerosAdd.ShowDialog()
    End Sub
    ''' <summary>
    ''' Sets or clears third-party billing. It also rewrites column 21 of every line already in the
    ''' order so they follow the new setting.
    ''' </summary>
    Friend Sub ImplementarMarcasTerceros(ByVal isTerceros As Boolean _
                                         , ByVal nnombre As String, ByVal nrif As String, ByVal nid As Integer)

        If isTerceros = True Then
            'Actulizar Labels
            LblRifTerceros.Text = nrif
            LblNombreTerceros.Text = nnombre
            ' lblFacturacaTercerosPro is the flag that Addotros copies into column 21 of each new
            ' line.
            lblidterceros.Text = nid
            'Actualizar Facturacion a Terceros dentro del Labels escondido
            lblFacturacaTercerosPro.Text = 1

        Else
            LblRifTerceros.Text = ""
            LblNombreTerceros.Text = ""
            lblidterceros.Text = 0
            'Actualizar Facturacion a Terceros dentro del Labels escondido
            lblFacturacaTercerosPro.Text = 0

        End If

        'Actualizar todo lo que tenga en el Pedido-->Facturacion a Terceros dentro del 
        Dim qy As Short
        ' Every line is set to the new flag, so lines added before the change agree with it.
        For qy = 0 To Db1.Rows.Count - 1
            If isTerceros = True Then
                Db1.Item(21, qy).Value = 1
            Else
                Db1.Item(21, qy).Value = 0
            End If
        Next

        ' Totals are recalculated here with Yosumoaqui only. SumaPagos is not called.
        Yosumoaqui()
    End Sub

    Private Sub btncloseFctThirds_Click(sender As Object, e As EventArgs) Handles btncloseFctThirds.Click
        ' Only the flag is reset here. Lines already in Db1 keep their column 21 value.
        lblFacturacaTercerosPro.Text = 0
        Me.PnlTerceros.Visible = False

    End Sub
    Private Sub Label10_MouseDown(sender As Object, e As MouseEventArgs) Handles Label10.MouseDown
        If e.Button = MouseButtons.Left Then
            arrastrando = True
            ' The panel position and the pointer position are both recorded in form coordinates.
            ' Any fixed offset from converting through the panel cancels out when the deltas are
            ' taken.
            posicionInicialLabel = PnlTerceros.Location
            posicionInicialRaton = Me.PointToClient(PnlTerceros.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub Label10_MouseMove(sender As Object, e As MouseEventArgs) Handles Label10.MouseMove
        If arrastrando Then
            ' The panel moves by the pointer's travel since the press. For example, pressed at
            ' (100,50) with the panel at (20,30), then moved to (130,40), the panel goes to
            ' (50,20).
            Dim posicionActualRaton As Point = Me.PointToClient(PnlTerceros.PointToScreen(e.Location))
            Dim deltaX As Integer = posicionActualRaton.X - posicionInicialRaton.X
            Dim deltaY As Integer = posicionActualRaton.Y - posicionInicialRaton.Y

            PnlTerceros.Location = New Point(posicionInicialLabel.X + deltaX, posicionInicialLabel.Y + deltaY)
        End If
    End Sub

    Private Sub Label10_MouseUp(sender As Object, e As MouseEventArgs) Handles Label10.MouseUp
        If e.Button = MouseButtons.Left Then
            ' Dragging stops only on a left-button release, which matches the button that started
            ' it.
            arrastrando = False
        End If
    End Sub


End Class

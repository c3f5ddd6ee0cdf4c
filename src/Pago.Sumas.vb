' Computes the totals and payment state of a payment form by reading and writing its labels and
' grids. Yosumoaqui sums the item grid Db1 by tax group, keeping third-party rows apart, applies
' the percentage discount and tax, and writes the bases, taxes, subtotal and LblFinal. SumaPagos
' then reads the payment grid DbPagos against LblFinal to set the paid amount, change or
' shortfall, cash or credit type and IGTF flags, and ValidarDatosINfo refreshes the indicator
' icons from those labels. Because SumaPagos reads what Yosumoaqui writes, callers such as the
' discount button run Yosumoaqui first and SumaPagos second. VistaPreviaF hands the resulting
' label values to Facturacion.FCTMake, and SumaSaldosafav works out the customer's available
' balance across three currencies.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math
Imports System.Web.Script.Serialization

Partial Public Class Pago
    Inherits Form

    Private Sub VistaPreviaF()
        ' A preview is refused when Pfiscal is set; otherwise the current label values are sent to
        ' Facturacion.
        If Pfiscal = True Then
            MsgBox("¡La vista previa de factura no esta disponible utilizando Impresora Fiscal!", MsgBoxStyle.Information, "Vista Previa de Factura")
        Else
            Dim Eoa As Boolean = False
            If lbltipodevenTa.Text = "Venta de Contado" Then
                Eoa = True
            End If

            'Creditos
            Dim ValorCreditosDBL(12) As Double
            Dim ValorCreditosSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", ""}
            ' Each label's text is converted to Double implicitly, so every label must hold a
            ' number or this line throws; the order is the four base groups, then exempt, matching
            ' how Yosumoaqui fills them.
            Dim ValorMontosDBL() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text}
            Dim ValorIvaDBL() As Double = {lbli1.Text, lbli2.Text, lbli3.Text}
            ' Third-party figures use the same five-then-three layout as the own-sale arrays
            ' above.
            Dim ValorMontosFDBL() As Double = {lblB1T.Text, lblb2T.Text, lblb3T.Text, lblb4T.Text, lblexT.Text}
            Dim ValorIvaFDBL() As Double = {lbli1T.Text, lbli2T.Text, lbli3T.Text}

            Dim lGi As Boolean = False
            If lblgroupDone.Text = "¡Grupo de Facturas Abierto!" Then
                lGi = True
            End If
            ' Uses the exchange rate of Mone; if that rate is zero, the rate of Monex1 is used
            ' instead.
            Dim DofMN As Double = DevMonedaValorcambioDeCobroDBL(Mone.ToString)
            If DofMN = 0 Then
                DofMN = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            End If
            Dim BF As New Facturacion
            ' The figures passed here come from Yosumoaqui (subtotal, final, discount, bases,
            ' taxes) and from SumaPagos (LblPagado, lblpgo, deContadoOaCRedito), so both should
            ' have run before the preview.
            BF.FCTMake(1, ImpFact.ToString, tipoFact.ToString, lblpgo.Text, "", Db1, CDbl(lblSubTotal.Text), CDbl(LblFinal.Text), CDbl(lblTotalTerceros.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), 0, 0, deContadoOaCRedito, LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblfechae.Text, lblfechavence.Text, "(" & LblIDalumno.Text & ") " & LBLNAME.Text, "", lblgrado.Text & " - " & lblseccion.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, CDbl(LblPagado.Text), "", Val(LblPedidoE.Tag), ValorMontosDBL, ValorIvaDBL, ValorMontosFDBL, ValorIvaFDBL, Mone.ToString, DofMN, 0, 0, "", lGi, "", CDbl(lblcaligtf.Text), "", True)
        End If
    End Sub

    ''' <summary>
    ''' True docks the Plock overlay over the whole form and disables the menu and main panels;
    ''' False undocks it and enables them again.
    ''' </summary>
    Private Sub BloquearPantalla(truep As Boolean)
        If truep = True Then
            lbllinka.Text = "Espere mientras se Imprime el Documento"
            Plock.Dock = DockStyle.Fill
            MenuStrip1.Enabled = False
            Panel6.Enabled = False
            TableLayoutPanel2.Enabled = False
        Else
            Plock.Dock = DockStyle.None
            MenuStrip1.Enabled = True
            Panel6.Enabled = True
            TableLayoutPanel2.Enabled = True
        End If
        Plock.Visible = truep
        ' Refresh paints the form at once, so the overlay is visible before any long work that
        ' follows on the same thread.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Amounts in Mone, Monex1 and Monex2 are converted with each currency's rate and combined;
    ''' non-numeric labels count as zero.
    ''' </summary>
    Public Sub SumaSaldosafav()
        Dim sometoN As Double = 0
        Dim sometoD As Double = 0
        Dim sometoR As Double = 0
        If IsNumeric(lblafavorA.Text) = True Then
            sometoN = lblafavorA.Text
        End If
        If IsNumeric(lblafavorB.Text) = True Then
            sometoD = PriceInDifMoneyUPS(lblafavorB.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        End If
        If IsNumeric(lblafavorC.Text) = True Then
            sometoR = PriceInDifMoneyUPS(lblafavorC.Text, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        End If
        Dim LsumN As Double = My_Formati(sometoN + sometoD + sometoR, DecTot, 1)
        ' The three variables are reset so they can hold the used amounts from lblafav1, lblafav2
        ' and lblafav3.
        sometoN = 0
        sometoD = 0
        sometoR = 0
        If IsNumeric(lblafav1.Text) = True Then
            sometoN = lblafav1.Text
        End If
        If IsNumeric(lblafav2.Text) = True Then
            sometoD = PriceInDifMoneyUPS(lblafav2.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        End If
        If IsNumeric(lblafav3.Text) = True Then
            sometoR = PriceInDifMoneyUPS(lblafav3.Text, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        End If
        ' Example: lblafavorA 100 with B and C blank, and lblafav1 40 with 2 and 3 blank, gives
        ' 60. Nothing stops the result from going negative.
        Dim LSaldo As Double = LsumN - (sometoN + sometoD + sometoR)
        lblSaldoDispo.Text = My_Formati(LSaldo, DecTot, 1)
        LblSaldoExplica.Text = "Saldo a Favor " & Mone.ToString & " " & My_Formati(LSaldo, DecTot, 1)
    End Sub
    Friend Sub SumaPagos()
        ' Starts from cash; any payment row of category 0 switches it to credit inside the loop.
        deContadoOaCRedito = False
        lbltipodevenTa.Text = "CONTADO"
        BloquearAlCambiarClienteAqui(False)

        ' The IGTF flags are cleared when rows exist or the label is not "Total"; with no rows and
        ' "Total" shown, the earlier values stay.
        If DbPagos.RowCount > 0 Or LblIgtfMUestra.Text <> "Total" Then
            siAplicaIGTFenpagos = False
            MOntoAplicanteIGTF = 0
        End If
        MetValCredit = False
        lblpgo.Text = ""
        ' El resto para el calculo del cambio

        Dim G As Integer
        Dim S As Double
        Dim k As Double = 0
        ' Per row, column 4 is the amount, column 2 the currency, column 9 the payment method,
        ' column 21 the IGTF marker and column 26 the credit marker.
        For G = 0 To DbPagos.RowCount - 1 Step 1
            Dim SomeToN As Double = 0
            If IsNumeric(DbPagos.Item(4, G).Value) = True Then
                SomeToN = DbPagos.Item(4, G).Value
            End If
            S = S + SomeToN
            ' Negative amounts are highlighted but still lower the sum S.
            If SomeToN < 0 Then
                ColorearUnaLinea(DbPagos, G, Color.LightCoral)
            End If
            Dim CatPagoDb = DevCategoriaMedioPagoBYTE(DbPagos.Item(9, G).Value)
            ' k sums only the amounts whose currency differs from Mone, for the single-payment
            ' test below.
            If DbPagos.Item(2, G).Value <> Mone.ToString Then
                k = k + SomeToN
            End If

            If CatPagoDb = 0 Then
                deContadoOaCRedito = True
                lbltipodevenTa.Text = "CREDITO"
            End If

            ' Category 5 locks customer changes only when a RIF is already entered.
            If CatPagoDb = 5 Then
                If TxtRif.Text <> "" Then
                    BloquearAlCambiarClienteAqui(True)
                End If
            End If

            If Val(DbPagos.Item(26, G).Value) > 0 Then
                MetValCredit = True
                BloquearAlCambiarClienteAqui(True)
            End If
            ' Each row marked in column 21 adds its amount to the IGTF base.
            If Val(DbPagos.Item(21, G).Value) > 0 Then
                siAplicaIGTFenpagos = True
                MOntoAplicanteIGTF += SomeToN
            End If

            ' After the loop this holds the last row's method; it is replaced below when more than
            ' one row exists.
            lblpgo.Text = DbPagos.Item(9, G).Value
        Next
        If (siAplicaIGTFenpagos = False And DbPagos.RowCount > 0) Then
            LblIgtfMUestra.Text = "Auto"
        End If
        ' Runs after the IGTF flags are settled and before LblFinal is read.
        CheckIGTFNew()
        Dim LTotal As Double = LblFinal.Text
        Dim LPago As Double = S
        Dim LFalNG As Double = 0
        Dim LFalNP As Double = 0

        LblPagado.Text = My_Formati(LPago, DecTot, 1)
        LblCambioEDIV.Text = ""
        BtnVuelto.Enabled = False
        BtnAfavorCliente.Enabled = False
        ' More than one row shows category 11; a single row whose foreign-currency amount covers
        ' the total shows category 10. Example: one row of 50 in another currency against a total
        ' of 50.
        If DbPagos.RowCount > 1 Then
            lblpgo.Text = DevCategoriaMedioPagoSTR(11)
        Else
            If k >= LTotal Then
                lblpgo.Text = DevCategoriaMedioPagoSTR(10)
            End If
        End If
        ' Example: total 100, paid 120 gives change 20 and enables the change button, and the
        ' balance button only for a client with lblidcl above 0; paid 80 gives "Falta" 20.
        If LPago > LTotal Then
            LFalNG = LPago - LTotal
            LblFalta.Text = My_Formati(LFalNG, DecTot, 1)
            BtnVuelto.Enabled = True
            If Val(lblidcl.Text) > 0 Then
                BtnAfavorCliente.Enabled = True
            End If
            Label4.Text = "Vuelto o Cambio"
            Label4.ForeColor = Color.Blue
            LblFaltaE.ForeColor = Color.Blue
            LblFaltaEDIV.ForeColor = Color.Blue
        Else
            If LPago < LTotal Then
                LFalNP = LTotal - LPago
                LblFalta.Text = My_Formati(LFalNP, DecTot, 1)
                Label4.Text = "Falta"
                Label4.ForeColor = Color.Maroon
                LblFaltaE.ForeColor = Color.Maroon
                LblFaltaEDIV.ForeColor = Color.Maroon
            Else
                LblFalta.Text = My_Formati(0, DecTot, 1)
                Label4.Text = "Pago Exacto"
                Label4.ForeColor = Color.Black
                LblFaltaE.ForeColor = Color.Black
                LblFaltaEDIV.ForeColor = Color.Black
            End If
        End If
        ' The secondary-currency labels are cleared here and filled again only when
        ' PvpEnOtraMOneda is set.
        LblfinalE.Text = Mone.ToString() & " " & LblFinal.Text
        LblfinalEDIV.Text = ""
        LblPagadoE.Text = Mone.ToString() & " " & LblPagado.Text
        LblPagadoEDIV.Text = ""
        LblFaltaE.Text = Mone.ToString() & " " & LblFalta.Text
        LblFaltaEDIV.Text = ""

        ' Must come after Label4 and LblFalta are set, since it reads both.
        ValidarDatosINfo()
        If PvpEnOtraMOneda = True Then
            LblfinalEDIV.Text = Monex1.ToString() & " " & My_Formati(PriceInDifMoneyDownS(LblFinal.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
            LblPagadoEDIV.Text = Monex1.ToString() & " " & My_Formati(PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
            LblFaltaEDIV.Text = Monex1.ToString() & " " & My_Formati(PriceInDifMoneyDownS(LblFalta.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
    End Sub

    Public Sub Yosumoaqui()
        lblSubTotal.Text = 0
        Dim b1NW As Double = 0
        Dim b2NW As Double = 0
        Dim b3NW As Double = 0
        Dim b4NW As Double = 0
        Dim exNW As Double = 0
        Dim i1NW As Double = 0
        Dim i2NW As Double = 0
        Dim i3NW As Double = 0
        Dim b1Desc As Double = 0
        Dim b2Desc As Double = 0
        Dim b3Desc As Double = 0
        Dim b4Desc As Double = 0
        Dim exDesc As Double = 0
        Dim b1NPrice As Double = 0
        Dim b2NPrice As Double = 0
        Dim b3NPrice As Double = 0
        Dim b4NPrice As Double = 0
        Dim exNPrice As Double = 0
        Dim TotT1NW As Double = 0
        Dim TotT2NW As Double = 0
        Dim TotT3NW As Double = 0
        Dim TotT4NW As Double = 0
        Dim TotTExNW As Double = 0
        Dim b1TUtility As Double = 0
        Dim b2TUtility As Double = 0
        Dim b3TUtility As Double = 0
        Dim b1TDesc As Double = 0
        Dim b2TDesc As Double = 0
        Dim b3TDesc As Double = 0
        Dim b4TDesc As Double = 0
        Dim exTDesc As Double = 0
        Dim b1TNPrice As Double = 0
        Dim b2TNPrice As Double = 0
        Dim b3TNPrice As Double = 0
        Dim b4TNPrice As Double = 0
        Dim exTNPrice As Double = 0
        ' Any exception falls into the Catch, which only logs it. Labels written before the
        ' failure keep their new values, and later ones keep their old values.
        Try
            Dim B1 As Integer
            ' Column 3 is the quantity, column 0 the price, column 21 with value 1 marks a
            ' third-party row, and column 5 holds the tax name.
            For B1 = 0 To Db1.Rows.Count - 1 Step 1
                Dim CantDB As Double = 0
                Dim PriceDB As Double = 0
                Dim Atercero As Boolean = False
                If IsNumeric(Db1.Item(3, B1).Value) = True Then
                    CantDB = Db1.Item(3, B1).Value
                End If
                If IsNumeric(Db1.Item(0, B1).Value) = True Then
                    PriceDB = Db1.Item(0, B1).Value
                End If
                ' CantDB now holds the line amount. Example: quantity 3 at price 12.5 gives 37.5.
                CantDB = My_Formati(CantDB * PriceDB, DecTot, 0)
                If Val(Db1.Item(21, B1).Value) = 1 Then
                    Atercero = True
                End If
                ' A tax name matching none of DevTaxNameSTR(1) to (4), including an empty one,
                ' goes to the exempt group.
                Select Case Db1.Item(5, B1).Value
                    Case DevTaxNameSTR(1)
                        If Atercero Then
                            TotT1NW += CantDB
                        Else
                            b1NW += CantDB
                        End If
                    Case DevTaxNameSTR(2)
                        If Atercero Then
                            TotT2NW += CantDB
                        Else
                            b2NW += CantDB
                        End If
                    Case DevTaxNameSTR(3)
                        If Atercero Then
                            TotT3NW += CantDB
                        Else
                            b3NW += CantDB
                        End If
                    Case DevTaxNameSTR(4)
                        If Atercero Then
                            TotT4NW += CantDB
                        Else
                            b4NW += CantDB
                        End If

                    Case Else
                        If Atercero Then
                            TotTExNW += CantDB
                        Else
                            exNW += CantDB
                        End If
                End Select
            Next

            Dim pdescuento As Double = 0
            Dim bprima As Double = 0
            If IsContribuyente = True Then
                lbliva.Text = Iva1 & " %"
            End If

            ' lblprd holds the discount percentage; non-numeric text means no discount.
            If IsNumeric(lblprd.Text) Then
                pdescuento = lblprd.Text
            End If

            ' The same percentage applies to every group. Example: base 200 at 10% gives a
            ' discount of 20 and a net base of 180.
            b1Desc = b1NW * pdescuento / 100
            b2Desc = b2NW * pdescuento / 100
            b3Desc = b3NW * pdescuento / 100
            b4Desc = b4NW * pdescuento / 100
            exDesc = exNW * pdescuento / 100

            b1TDesc = TotT1NW * pdescuento / 100
            b2TDesc = TotT2NW * pdescuento / 100
            b3TDesc = TotT3NW * pdescuento / 100
            b4TDesc = TotT4NW * pdescuento / 100
            exTDesc = TotTExNW * pdescuento / 100

            ' Net bases are formatted before tax is worked out, so the tax uses these values.
            b1NW = My_Formati(b1NW - b1Desc, DecTot, 0)
            b2NW = My_Formati(b2NW - b2Desc, DecTot, 0)
            b3NW = My_Formati(b3NW - b3Desc, DecTot, 0)
            b4NW = My_Formati(b4NW - b4Desc, DecTot, 0)
            exNW = My_Formati(exNW - exDesc, DecTot, 0)

            TotT1NW = My_Formati(TotT1NW - b1TDesc, DecTot, 0)
            TotT2NW = My_Formati(TotT2NW - b2TDesc, DecTot, 0)
            TotT3NW = My_Formati(TotT3NW - b3TDesc, DecTot, 0)
            TotT4NW = My_Formati(TotT4NW - b4TDesc, DecTot, 0)
            TotTExNW = My_Formati(TotTExNW - exTDesc, DecTot, 0)

            Dim TotDesc As Double = b1Desc + b2Desc + b3Desc + b4Desc + exDesc
            Dim TotTDesc As Double = b1TDesc + b2TDesc + b3TDesc + b4TDesc + exTDesc

            ' The rate is written as "00.00", commas are removed and "0." is put in front.
            ' Example: 16 gives 0.16 and 8 gives "08.00", that is 0.08; this holds for rates below
            ' 100. Only groups 1 to 3 carry tax.
            i1NW = My_Formati(b1NW * Val("0." & Replace(Format(Iva1, "00.00"), ",", "")), DecTot, 0)
            i2NW = My_Formati(b2NW * Val("0." & Replace(Format(Iva2, "00.00"), ",", "")), DecTot, 0)
            i3NW = My_Formati(b3NW * Val("0." & Replace(Format(Iva3, "00.00"), ",", "")), DecTot, 0)

            ' The b*TUtility variables hold the tax on the third-party groups, worked out like the
            ' own-sale tax.
            b1TUtility = My_Formati(TotT1NW * Val("0." & Replace(Format(Iva1, "00.00"), ",", "")), DecTot, 0)
            b2TUtility = My_Formati(TotT2NW * Val("0." & Replace(Format(Iva2, "00.00"), ",", "")), DecTot, 0)
            b3TUtility = My_Formati(TotT3NW * Val("0." & Replace(Format(Iva3, "00.00"), ",", "")), DecTot, 0)

            Dim TotBaseNw As Double = b1NW + b2NW + b3NW + b4NW + exNW
            Dim TotTerN As Double = TotT1NW + TotT2NW + TotT3NW + TotT4NW + TotTExNW
            Dim TotBaseIva As Double = i1NW + i2NW + i3NW
            Dim TotTerIVA As Double = b1TUtility + b2TUtility + b3TUtility


            ' Non-contributors show "Exento"; for contributors, no tax gives an empty text,
            ' exactly one taxed group shows its rate, and any mix shows "Var. %".
            Dim gurpoIVA As String = "Exento"
            If IsContribuyente = True Then

                If i1NW = 0 And i2NW = 0 And i3NW = 0 Then
                    gurpoIVA = ""
                ElseIf i1NW > 0 And i2NW = 0 And i3NW = 0 Then
                    gurpoIVA = Format(Iva1, "00") & " %"
                ElseIf i2NW > 0 And i1NW = 0 And i3NW = 0 Then
                    gurpoIVA = Format(Iva2, "00") & " %"
                ElseIf i3NW > 0 And i1NW = 0 And i2NW = 0 Then
                    gurpoIVA = Format(Iva3, "00") & " %"
                Else
                    gurpoIVA = "Var. %"
                End If
            End If

            lbldesc1.Text = My_Formati(TotDesc + TotTDesc, DecTot, 1)

            lblb1.Text = My_Formati(b1NW, DecTot, 1)
            lblb2.Text = My_Formati(b2NW, DecTot, 1)
            lblb3.Text = My_Formati(b3NW, DecTot, 1)
            lblb4.Text = My_Formati(b4NW, DecTot, 1)
            lblex.Text = My_Formati(exNW, DecTot, 1)

            lbli1.Text = My_Formati(i1NW, DecTot, 1)
            lbli2.Text = My_Formati(i2NW, DecTot, 1)
            lbli3.Text = My_Formati(i3NW, DecTot, 1)


            lblB1T.Text = My_Formati(TotT1NW, DecTot, 1)
            lblb2T.Text = My_Formati(TotT2NW, DecTot, 1)
            lblb3T.Text = My_Formati(TotT3NW, DecTot, 1)
            lblb4T.Text = My_Formati(TotT4NW, DecTot, 1)
            lblexT.Text = My_Formati(TotTExNW, DecTot, 1)

            lbli1T.Text = My_Formati(b1TUtility, DecTot, 1)
            lbli2T.Text = My_Formati(b2TUtility, DecTot, 1)
            lbli3T.Text = My_Formati(b3TUtility, DecTot, 1)

            lbliva.Text = gurpoIVA

            ' Discounts are added back, so the subtotal is the amount before discount. Example:
            ' 180 net plus 20 discount shows 200.
            lblSubTotal.Text = My_Formati(TotBaseNw + TotTerN + TotDesc + TotTDesc, DecTot, 1)
            lblTotalTerceros.Text = My_Formati(TotTerN + TotTerIVA, DecTot, 1)

            Dim IgtfMb As Double = 0
            ' IGTF from lbltotigtf is added only when there are item rows.
            If Db1.RowCount > 0 Then
                If IsNumeric(lbltotigtf.Text) Then
                    IgtfMb = lbltotigtf.Text
                End If
            End If
            Dim briceOt As Double = TotBaseNw + TotBaseIva + TotTerN + TotTerIVA
            lblTotalOtr.Text = My_Formati(briceOt, DecTot, 1)
            ' Final total is bases plus taxes, third-party bases and taxes, plus IGTF.
            LblFinal.Text = My_Formati(briceOt + IgtfMb, DecTot, 1)
            BtnAbonoAjuste.Enabled = False
            ' lblDeudaajuste is compared as a number; non-numeric text throws and lands in the
            ' Catch.
            If lblDeudaajuste.Text > 0 Then
                BtnAbonoAjuste.Enabled = True
            End If


        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Calculando totales de pago")
        End Try
    End Sub
    ''' <summary>
    ''' Clears all indicators first, so each icon reflects only the current labels; these label
    ''' comparisons have no Try, so non-numeric text throws to the caller.
    ''' </summary>
    Public Sub ValidarDatosINfo()
        LblDctoEDIV.Text = "" 'DESCUENTOS
        LblCambioEDIV.Text = "" 'CAMBIO O VUELTO
        pidcto.Image = Nothing 'IMAGEN DE DESCUENTOS
        pipropinas.Image = Nothing 'IMAGEN DE PROPINAS
        piVuelto.Image = Nothing 'IMAGEN DE VUELTO
        piIgtf.Image = Nothing


        If lbldesc1.Text > 0 Then
            LblDctoEDIV.Text = lbldesc1.Text
            pidcto.Image = My.Resources.accept
        End If

        If lblDeudaajuste.Text > 0 Then
            pipropinas.Image = My.Resources.accept
        End If
        If lbltotigtf.Text > 0 Then
            piIgtf.Image = My.Resources.accept
        End If

        ' The change amount is shown only while Label4 is in the change state set by SumaPagos.
        If Label4.Text = "Vuelto o Cambio" Then
            If LblFalta.Text > 0 Then
                LblCambioEDIV.Text = LblFalta.Text
                piVuelto.Image = My.Resources.accept
            End If
        End If
    End Sub

    Private Sub BtnDescuento_Click(sender As Object, e As EventArgs) Handles BtnDescuento.Click
        ' A discount is refused while a surcharge exists in lblrecar.
        If lblrecar.Text > 0 Then
            MsgBox("¡El descuento debe ir antes del recargo!", MsgBoxStyle.Exclamation, "Descuento antes del recargo")
            Exit Sub
        End If
        ' With MdescU set, the discount continues only if HRespA is True after Seguro(41) returns.
        If MdescU = True Then
            HRespA = False
            Seguro(41, "")

            If HRespA = False Then
                Exit Sub 'descontinuar descuento
            End If
        End If
        If max_des > 0 Then
            ' Refreshes the labels before the dialog reads the percentage, subtotal and discount.
            SumaPagos()
            FrmDesc.PrepareDescRecarg(1, max_des, lblprd.Text, DevMonedaID(Mone.ToString), lblSubTotal.Text, lbldesc1.Text)
            FrmDesc.ShowDialog()
        Else
            MsgBox("¡Los descuentos han sido deshabilitados!", MsgBoxStyle.Exclamation, "Porcentaje de descuento = 0")
        End If

        ' Totals are recomputed in the order Yosumoaqui then SumaPagos, even when discounts are
        ' disabled.
        Yosumoaqui()
        SumaPagos()
    End Sub

    Friend Sub AdjudicarCredito(nifo As Short, siigtf As Byte)
        LblDaysCredit.Text = nifo
        ' The due date is the cashier date from Main.LblFecaja plus nifo days. Example: 30 days
        ' after the first of a month.
        lblfechavence.Text = DateAdd(DateInterval.Day, nifo, CDate(eformatTime(Main.LblFecaja.Text)))
        Dim LFinaL As Double = LblFinal.Text

        ' IGTF already marked on the payments forces siigtf to 1 whatever the caller passed.
        If siAplicaIGTFenpagos = True Then
            siigtf = 1
        End If

        ' The credit line uses the current LblFinal and due date, then SumaPagos recomputes with
        ' the new credit row.
        CargarLineadeCredito(LFinaL, Mone.ToString, siigtf, lblfechavence.Text)
        SumaPagos()
    End Sub
End Class

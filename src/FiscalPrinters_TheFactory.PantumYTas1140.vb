' Prints a fiscal document on a fiscal printer from the rows of a DataGridView, sending text
' commands through Impr_thfka.SendCmd. Pantum_LegNotaDebito marks each item with "D+" and
' Tas1140_Legal with "F+". Both go in the same order: open and check the printer, send customer
' header lines, send one command per row, totalize with "3", apply the global discount and
' surcharge, print footer lines, then close the payment through BIO_MediosdePagos or with "109".
' The shared flag PFNerror collects failures that do not stop the run at once; it is checked again
' at the end. A clean run closes the port and returns True, and every failure path returns False.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification
Imports ZXing
Imports MySql.Data.MySqlClient

Partial Public Class FiscalPrinters_TheFactory
    ''' <summary>
    ''' Prints the document with item type "D+". It splits the customer name at 27 characters and
    ''' sends the affected document's data (nota1, nota2, serialprt1) in the header. It returns True
    ''' only when no send has failed by the end, so callers must treat False as a cancelled
    ''' transaction.
    ''' </summary>
    Friend Function Pantum_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' This cast is outside the Try, so an Obji that is not a DataGridView throws
        ' InvalidCastException to the caller before anything reaches the printer.
        Dim i As DataGridView = CType(Obji, DataGridView)
        Dim precio As Double, pre As Double, ImpTax As Char, ok As Boolean, CMDTORED, tasaCam, TotalNF, Donde As String, respuesta As Boolean
        Dim LongFila As Integer, PrintNameTax As String
        Dim iContador As Short, iTipoItem As Integer
        Dim iPrinVend As Integer
        Dim ItemDescrp As Integer, PrintNameTax1 As String, UNDXITEM As String
        Dim diavence As String, fechavenceFactura As String, iContadorItem As Integer
        Dim iCMD, serialprt As String, msjfiscal As Boolean, MontoTotal As Double, MontoAbonadoBs As Double, NumFactura As Integer, Numctrl As Integer, TotalPedido As Double, TotalDesc As Double, TotalFact As Double
        Dim mensaje As String
        Dim PrintMsg As Short
        Dim Linea As Double
        Dim bb As Short
        Dim totpagCredito As Double
        Dim SimbMoneda As String, MntBase As Double
        Dim TotFact As Boolean
        Dim IGTFAmount As Boolean
        Dim contfact As Integer
        Dim msg50porc As Short
        Dim aux As Integer
        Dim c As String
        ''Tamaño Maximo de Impresion
        Dim camporeng As Integer = 127
        ' Inserted after "G" in every item command, so item commands here start with "GD+".
        Dim PrintTypeFiscal As String = "D+"
        ''Funcion inizialice printer - abre puerto
        BIO_Iniciopts()
        ' PFNerror is never set to False in this method, so a True left from an earlier call also
        ' makes this run cancel before printing.
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Pantum_LegNotaDebito = False
            Exit Function
        End If
        ' An exception from here on shows a message box, cancels the transaction, sets PFNerror
        ' and returns False.
        Try
            ''Aqui comienza la impresión

            ''los 2 caracteres son por si tiene por ejemplo categoria ventas excentas y va a aparecer
            ''en el tickeque me imprime en A o E, entonces me quedaria el espacio para imprimir
            ''la descripcion de 40 y me alcanza
            Dim sll As Integer = 40, sll1 As Integer = 2 ''2 caracteres para porcentaje tax en la descripcion del item
            Dim Linea2 As Double
            ' An empty name or ID is replaced so that the iR and iS commands always carry text.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' The ID is cut to 30 characters; a refused send cancels the transaction and returns
            ' at once.
            respuesta = Impr_thfka.SendCmd("iR*" & Left(cii, 30)) ''RIF
            If Not respuesta Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function
            ' The name is cut at sll - 13 = 27 characters. For a 35-character name, characters
            ' 1–27 go here and characters 28–35 go, uppercased, on the "i00" line below.
            respuesta = Impr_thfka.SendCmd("iS*" & Left(clinti, sll - 13)) ''Razon Social
            If Not respuesta Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function
            ''Segunda Linea del cliente
            If clinti.Length > sll - 13 Then
                ' Mid takes at most 40 more characters (28–67), so anything past character 67 is
                ' not printed. The result of this send is not checked.
                respuesta = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), sll - 13 + 1, sll))
            End If
            Dim msjpago As String
            ' An empty serial is replaced with "N/A" so the iI command is never sent without text.
            If serialprt1 = "" Then serialprt1 = "N/A"
            ''Documento Afectado
            respuesta = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If Not respuesta Then PFNerror = True
            ' nota2 is sent as its first 6 characters followed by its last 2; for example
            ' "ABCDEFGHIJ" becomes "ABCDEFIJ".
            respuesta = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not respuesta Then PFNerror = True
            respuesta = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not respuesta Then PFNerror = True
            ' For VB strings, comparing with Nothing also matches "", so an empty address prints
            ' no line. iContador starts at 0, so the address goes on line "i01".
            If diri <> Nothing Then
                iContador = iContador + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(diri, sll))
            End If
            ' The phone line takes the next number: "i02" after an address, "i01" without one.
            If tili <> Nothing Then
                iContador = iContador + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left("Tlf: " & tili, sll))
            End If
            Threading.Thread.Sleep(50)
            ' The one point where failures of the affected-document commands stop the run.
            If PFNerror = True Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function
            For iContadorItem = 0 To i.Rows.Count - 1
                '1 es para gravado y 0 para excento
                If i.Item(5, iContadorItem).Value = DevTaxNameSTR(0) Then
                    ImpTax = "0"
                ElseIf i.Item(5, iContadorItem).Value = DevTaxNameSTR(1) Then
                    ImpTax = "1"
                ElseIf i.Item(5, iContadorItem).Value = DevTaxNameSTR(2) Then
                    ImpTax = "2"
                ElseIf i.Item(5, iContadorItem).Value = DevTaxNameSTR(3) Then
                    ImpTax = "3"
                ElseIf i.Item(5, iContadorItem).Value = DevTaxNameSTR(5) Then
                    ImpTax = "4"
                Else
                    ImpTax = "0"
                End If
                ' Column 3 is the unit price and column 0 the quantity. Their product is used only
                ' when an item send fails, as the value stored in TotalWorkBs.
                pre = CDbl(i.Item(3, iContadorItem).Value)
                MontoTotal = pre * CDbl(i.Item(0, iContadorItem).Value)
                PrintNameTax1 = i.Item(2, iContadorItem).Value
                ' When Fis1 is True, the code from column 1 is put before the description, giving
                ' "|code|description".
                If Fis1 = True Then PrintNameTax1 = "|" & i.Item(1, iContadorItem).Value.ToString & "|" & i.Item(2, iContadorItem).Value
                ''Codigo Articulo/Servicio - Descripcion- Precio- Excento,IGTF,IVA-Cant
                If CDbl(i.Item(0, iContadorItem).Value) <= 0 Then
                    ''Nota de credito
                    respuesta = Impr_thfka.SendCmd("@" & Left(PrintNameTax1, camporeng))
                Else
                    ''Venta
                    Dim ImportBS1 As String = Format(pre, "0.00")
                    ' Reached only for a quantity above zero. A row with a zero or negative
                    ' quantity is printed only as a "@" text line, with no price or tax.
                    Dim sort As String = Format(CDbl(i.Item(0, iContadorItem).Value), "0.000")
                    ' For price 12.5, quantity 2, tax code "1" and description "CAFE", this builds
                    ' "GD+112.50||2.000||CAFE". The price always has 2 decimals.
                    CMDTORED = "G" & PrintTypeFiscal & ImpTax & ImportBS1 & "||" & sort & "||" & Left(ReemP(PrintNameTax1), camporeng) 'la cantidad siempre debe tener 3 decimales
                    ' Sends again after each 60 ms step until it is confirmed, at most 15 steps
                    ' (about 0.9 s); a confirmed send leaves after the first step.
                    Dim contrpt As Integer = 0
                    respuesta = Impr_thfka.SendCmd(CMDTORED)
                    Do
                        Threading.Thread.Sleep(60)
                        contrpt += 1
                        If respuesta = False Then respuesta = Impr_thfka.SendCmd(CMDTORED)
                    Loop Until respuesta = True Or contrpt = 15
                    ' A success on the 15th try has respuesta True and continues. Only a final
                    ' failure records the row amount, reads the status and cancels.
                    If contrpt = 15 And respuesta = False Then
                        TotalWorkBs = MontoTotal
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Pantum_LegNotaDebito = False
                        Exit Function
                    End If
                End If
                ' When Fis3 is True, a description longer than 127 characters prints characters
                ' 128–254 as a "@" line after the item.
                If Fis3 = True And PrintNameTax1.Length > camporeng Then respuesta = Impr_thfka.SendCmd("@" & Mid(PrintNameTax1, camporeng + 1, camporeng))
            Next

            ' Totalizes after every row has been sent. The discount and surcharge below are sent
            ' after this command.
            respuesta = Impr_thfka.SendCmd("3")  ''Totaliza
            Threading.Thread.Sleep(100)
            If Not respuesta Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function

            ' A barcode is printed only when both flags are set and BIO_CodigoBarra returns a
            ' command. Its send result is not checked.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim msjbarraS As String = BIO_CodigoBarra(PedNum, "y")
                    If msjbarraS <> "" Then
                        respuesta = Impr_thfka.SendCmd(msjbarraS)
                    End If
                End If
            End If
            ''DESCUENTO ITEMS MONTOS
            If prdes > 0 Then
                ' The global discount percentage is sent with two decimals; for example, prdes 5
                ' gives "GP-*5.00".
                Dim auxdesc As String = Format(prdes, "0.00")
                respuesta = Impr_thfka.SendCmd("GP" + "-" + "*" & auxdesc)
                Threading.Thread.Sleep(50) 'para evitar que me imprima el Item
                If Not respuesta Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function
            End If
            'RECARGO ITEMS MONTOS
            If prRec > 0 Then
                Dim auxrecItem As String = Format(prRec, "0.00")
                ' The surcharge uses the same format with "+"; for example, prRec 2.5 gives
                ' "GP+*2.50".
                respuesta = Impr_thfka.SendCmd("GP" + "+" + "*" & auxrecItem)
                Threading.Thread.Sleep(50) 'para evitar que me imprima el Item
                If Not respuesta Then BIO_CancelTR() : Pantum_LegNotaDebito = False : Exit Function
            End If
            Dim Pagado As Boolean
            Dim msjcontado As String = "CONTADO"
            ' Cash sales show "CONTADO". Credit sales show the due date, cut to 40 characters.
            If Cond_pago = True Then
                msjcontado = Left("CREDITO,Vence: " & FechaVence, sll)
            End If
            Dim msj5 As String = ""
            ' For order 1234 paid in cash this gives "Pedido: 1234 CONTADO ". bb numbers the
            ' footer lines separately from iContador, starting at "i01".
            msj5 = "Pedido: " & PedNum & " " & msjcontado & " "
            bb = bb + 1
            respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(msj5, sll))
            ' Extra message lines are printed only if longer than 2 characters, uppercased and cut
            ' to 40. A Nothing value throws here and is handled by the Catch.
            If mensajeNuevo.Length > 2 Then
                bb = bb + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(mensajeNuevo.ToUpper, sll))
            End If
            If Fis8 = True Then
                bb = bb + 1
                ' The text returned by ColetillaTasaCambioFiscal for the amount due is printed cut
                ' to 40 characters.
                respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), sll))
            End If

            ' A credit sale with no NmontoIGTF closes with "109". A cash sale, or a credit sale
            ' with NmontoIGTF above zero, closes through BIO_MediosdePagos with the payment
            ' amounts.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    respuesta = Impr_thfka.SendCmd("109") 'Cerrar Recibo CREDITO
                    Threading.Thread.Sleep(50)
                End If
            Else
                respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            ' A failed close is only recorded, so the "199" command below is still sent when
            ' VlFlag50 is 1.
            If respuesta = False Then PFNerror = True

            ' The result of "199" overwrites respuesta, and it is checked again on the next line.
            If VlFlag50 = 1 Then
                respuesta = Impr_thfka.SendCmd("199") 'Cerrar_Recibo
            End If
            If respuesta = False Then PFNerror = True
            ' On success the port is closed. On failure the transaction is cancelled only if
            ' BIO_GetReadStatus returns True, and the method still returns False.
            If Not PFNerror Then
                BIO_Closeport()
                Pantum_LegNotaDebito = True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Pantum_LegNotaDebito = False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Pantum_LegNotaDebito = False
        End Try
    End Function
    ''' <summary>
    ''' Prints the document with item type "F+". Its header is larger than the other method's: a
    ''' customer block, order, seller, bundles, transport and payment condition. Each row can add a
    ''' discount from column 16 and a warranty line from column 7, and a coupon line can follow the
    ''' items. Its pauses are shorter (1 and 10 ms) and an item is tried up to 20 times.
    ''' </summary>
    Friend Function Tas1140_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal CuponDesc As String, ByVal NmontoIGTF As Double) As Boolean
        Dim i As DataGridView = CType(Obji, DataGridView)
        Dim precio As Double, pre As Double, ImpTax As Char, ok As Boolean, CMDTORED, tasaCam, TotalNF, Donde As String, respuesta As Boolean
        Dim LongFila As Integer, PrintNameTax As String
        Dim iContador As Short, iTipoItem As Integer
        Dim iPrinVend As Integer, RetIVAItem As Double
        Dim ItemDescrp As Integer, PrintNameTax1 As String, UNDXITEM As String
        Dim diavence As String, fechavenceFactura As String, iContadorItem As Short
        Dim iCMD, serialprt As String, msjfiscal As Boolean, MontoTotal As Double, MontoAbonadoBs As Double, NumFactura As Integer, Numctrl As Integer, TotalPedido As Double, TotalDesc As Double, TotalFact As Double
        Dim mensaje As String
        Dim PrintMsg As Short
        Dim Linea As Double
        Dim bb As Short
        Dim totpagCredito As Double
        Dim SimbMoneda As String, MntBase As Double
        Dim TotFact As Boolean
        Dim IGTFAmount As Boolean
        Dim contfact As Integer
        Dim msg50porc As Short
        Dim aux As Integer
        Dim c As String
        ''Tamaño Maximo de Impresion
        Dim camporeng As Integer = 127
        ' Item commands here start with "GF+".
        Dim PrintTypeFiscal As String = "F+"
        ''Funcion inizialice printer - abre puerto
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        ' Only a 1 ms pause here, compared with 100 ms in Pantum_LegNotaDebito.
        Threading.Thread.Sleep(1)
        If PFNerror = True Then
            BIO_CancelTR()
            Tas1140_Legal = False
            Exit Function
        End If
        Try
            ''Aqui comienza la impresión

            ''los 2 caracteres son por si tiene por ejemplo categoria ventas excentas y va a aparecer
            ''en el tickeque me imprime en A o E, entonces me quedaria el espacio para imprimir
            ''la descripcion de 40 y me alcanza
            Dim sll As Integer = 40, sll1 As Integer = 2 ''2 caracteres para porcentaje tax en la descripcion del item
            Dim Linea2 As Double
            Dim compradorF As String

            ''NOMBRE DEL CLIENTE
            If clinti <> Nothing And cii <> Nothing Then
                ' The ID is cut to 40 characters and the name is split at 40. For a 55-character
                ' name, characters 41–55 are printed uppercased on "i00".
                respuesta = Impr_thfka.SendCmd("iR*" & Left(cii, 40)) ''RIF
                If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
                respuesta = Impr_thfka.SendCmd("iS*" & Left(clinti, sll)) ''Razon Social
                If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
                If clinti.Length > sll Then
                    respuesta = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), sll + 1, sll))
                End If
                If diri <> Nothing Then
                    iContador = iContador + 1
                    respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(diri, sll))
                    ' An address longer than 40 characters gets a second line starting at
                    ' character 41.
                    If diri.Length > sll Then
                        iContador = iContador + 1
                        respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Mid(diri, sll + 1, sll))
                    End If
                End If
                ' Puts the phone and OperadorDiariodeTurno on one line, "Tlf: <phone> Operador:
                ' <name>", cut to 40 characters; the line is skipped if both are empty.
                Dim coletilla As String = ""
                If tili <> Nothing Then
                    coletilla = coletilla & "Tlf: " & tili & " "
                End If
                If OperadorDiariodeTurno <> "" Then
                    coletilla = coletilla & "Operador: " & OperadorDiariodeTurno
                End If

                If coletilla <> "" Then
                    iContador = iContador + 1
                    respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(coletilla, sll))
                End If
            End If

            Dim msj3 As String
            msj3 = ""
            ''Numero de pedido----- y vendedor
            msj3 = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then
                msj3 = msj3 & Left("Vend: " & vendedor, sll - 19)
            End If

            ' This line is sent whether or not the customer block was printed.
            iContador = iContador + 1
            respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(msj3, sll))
            msj3 = ""
            ''Numero de bultos----- y Transporte
            If CajasBul <> Nothing Then
                msj3 = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                msj3 = msj3 & Left("Transp: " & Transporte, sll - 16)
            End If
            ' Sent only if bundles or transport produced any text.
            If msj3.Length > 1 Then
                iContador = iContador + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(msj3, sll))
            End If

            ''Cond de pago y fecha de Vencimiento
            If iContador < 9 Then
                iContador = iContador + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left(msj3, sll))
                If Cond_pago = True Then
                    respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left("VENTA A CREDITO,Vence: " & FechaVence, sll))
                Else
                    respuesta = Impr_thfka.SendCmd("i" & Format(iContador, "00") & Left("VENTA DE CONTADO", sll))
                End If
            End If
            Threading.Thread.Sleep(1)
            If PFNerror = True Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
            Dim precDesc As Double
            Dim AuxRetIVA As Double
            ' The row loop works like the one in Pantum_LegNotaDebito, adding a per-row discount
            ' and a warranty line.
            For i0 = 0 To i.Rows.Count - 1
                '1 es para gravado y 0 para excento
                If i.Item(5, i0).Value = DevTaxNameSTR(0) Then ''Exento
                    ImpTax = "0"
                ElseIf i.Item(5, i0).Value = DevTaxNameSTR(1) Then
                    ImpTax = "1"
                ElseIf i.Item(5, i0).Value = DevTaxNameSTR(2) Then
                    ImpTax = "2"
                ElseIf i.Item(5, i0).Value = DevTaxNameSTR(3) Then
                    ImpTax = "3"
                ElseIf i.Item(5, i0).Value = DevTaxNameSTR(5) Then
                    ImpTax = "4"
                Else
                    ImpTax = "0"
                End If
                AuxRetIVA = 0
                ' A non-numeric or empty column 16 leaves the discount at 0, so no discount
                ' command is sent for that row.
                If IsNumeric(i.Item(16, i0).Value) = True Then
                    AuxRetIVA = CDbl(i.Item(16, i0).Value) 'MontoDescuento
                End If
                pre = CDbl(i.Item(3, i0).Value)
                MontoTotal = pre * CDbl(i.Item(0, i0).Value)
                PrintNameTax1 = i.Item(2, i0).Value
                If Fis1 = True Then PrintNameTax1 = "|" & i.Item(1, i0).Value.ToString & "|" & i.Item(2, i0).Value
                ''Codigo Articulo/Servicio - Descripcion- Precio- Excento,IGTF,IVA-Cant
                If CDbl(i.Item(0, i0).Value) <= 0 Then
                    ''Nota de credito
                    respuesta = Impr_thfka.SendCmd("@" & Left(PrintNameTax1, camporeng))
                Else
                    ''Venta
                    Dim ImportBS1 As String = Format(pre, "0.00")
                    Dim sort As String = Format(CDbl(i.Item(0, i0).Value), "0.000")
                    CMDTORED = "G" & PrintTypeFiscal & ImpTax & ImportBS1 & "||" & sort & "||" & Left(ReemP(PrintNameTax1), camporeng) 'la cantidad siempre debe tener 3 decimales
                    Dim contrpt As Integer = 0
                    respuesta = Impr_thfka.SendCmd(CMDTORED)
                    Do
                        Threading.Thread.Sleep(10)
                        contrpt += 1
                        If respuesta = False Then respuesta = Impr_thfka.SendCmd(CMDTORED)
                    Loop Until respuesta = True Or contrpt = 20
                    If contrpt = 20 And respuesta = False Then
                        TotalWorkBs = MontoTotal
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Tas1140_Legal = False
                        Exit Function
                    End If
                End If
                ' The row discount is sent right after its item, so it applies to that item; for
                ' example, 3.5 gives "GP-*3.50". A refused send cancels the transaction.
                If AuxRetIVA > 0 Then
                    'Descuento General Q Afecta el Grabado
                    Dim auxdesc As String = Format(AuxRetIVA, "0.00")
                    respuesta = Impr_thfka.SendCmd("GP" + "-" + "*" & auxdesc)
                    Threading.Thread.Sleep(10) 'para evitar que me imprima el Item
                    If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
                End If


                If Fis3 = True And PrintNameTax1.Length > camporeng Then
                    respuesta = Impr_thfka.SendCmd("@" & Mid(PrintNameTax1, camporeng + 1, camporeng))
                End If
                ' When Fis2 is True and column 7 is not empty, a warranty text line is printed
                ' under the item.
                If Fis2 = True And i.Item(7, i0).Value <> Nothing Then
                    respuesta = Impr_thfka.SendCmd("@" & " Garantia: " & Left(i.Item(7, i0).Value, camporeng))
                End If

            Next
            If CuponDesc <> "" Then
                ' CuponDesc must have at least three "|"-separated parts, and parts 1 and 2 are
                ' printed. For example, "X|10%|VERANO" prints "*** DCTO 10% - VERANO ***". Fewer
                ' parts throw, and the Catch cancels the transaction.
                Dim cadPartes() As String = Split(CuponDesc, "|")
                respuesta = Impr_thfka.SendCmd("@" & Left("*** DCTO" & " " & cadPartes(1) & " - " & cadPartes(2) & " ***", camporeng))
            End If
            respuesta = Impr_thfka.SendCmd("3")  ''Totaliza
            Threading.Thread.Sleep(10)
            If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim msjbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If msjbarra <> "" Then
                        respuesta = Impr_thfka.SendCmd(msjbarra)
                    End If
                End If
            End If
            ''DESCUENTO ITEMS MONTOS
            If prdes > 0 Then
                Dim auxdesc As String = Format(prdes, "0.00")
                respuesta = Impr_thfka.SendCmd("GP" + "-" + "*" & auxdesc)
                Threading.Thread.Sleep(10) 'para evitar que me imprima el Item
                If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
            End If
            'RECARGO ITEMS MONTOS
            If prRec > 0 Then
                Dim auxrecItem As String = Format(prRec, "0.00")
                respuesta = Impr_thfka.SendCmd("GP" & "+" & "*" & auxrecItem)
                Threading.Thread.Sleep(10) 'para evitar que me imprima el Item
                If Not respuesta Then BIO_CancelTR() : Tas1140_Legal = False : Exit Function
            End If
            ' Unlike Pantum_LegNotaDebito, mensajeNuevo is not uppercased here.
            If mensajeNuevo.Length > 2 Then
                bb = bb + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(mensajeNuevo, sll))
            End If
            If FisMsgDynamic.Length > 2 Then
                bb = bb + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(FisMsgDynamic.ToString, sll))
                ' A FisMsgDynamic longer than 41 characters gets a second line with characters
                ' 41–80. For example, 60 characters print as 40 and then 20.
                If FisMsgDynamic.Length > sll + 1 Then
                    bb = bb + 1
                    respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Mid(FisMsgDynamic.ToString, sll + 1, sll))
                End If
            End If
            If Fis8 = True Then
                bb = bb + 1
                respuesta = Impr_thfka.SendCmd("i" & Format(bb, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), sll))
            End If

            ' Closes the payment the same way as Pantum_LegNotaDebito: "109" for credit with no
            ' NmontoIGTF, otherwise BIO_MediosdePagos.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    respuesta = Impr_thfka.SendCmd("109") 'Cerrar Recibo CREDITO
                    Threading.Thread.Sleep(50)
                End If
            Else
                respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If respuesta = False Then PFNerror = True

            If VlFlag50 = 1 Then
                respuesta = Impr_thfka.SendCmd("199") 'Cerrar_Recibo
            End If
            If respuesta = False Then PFNerror = True
            ' A closed port and True mean the document went through. Otherwise the transaction is
            ' cancelled only when a status read returns True.
            If Not PFNerror Then
                BIO_Closeport()
                Tas1140_Legal = True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Tas1140_Legal = False
            End If
        Catch ex As Exception
            ' Any exception after the printer check ends here: the user is told, the transaction
            ' is cancelled and PFNerror stays True for the caller.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas1140_Legal = False
        End Try
    End Function

End Class

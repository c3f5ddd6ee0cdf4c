Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports TfhkaNet.IF.VE.Documento
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory

    ' <summary>
    ' Aqui colocar todas la impresoras de factura del mercado venezolano
    ' </summary>
    ' <remarks></remarks>
    ''' <summary>
    ''' Prints a legal invoice from the grid rows. Column 0 is the quantity, 2 the text, 3 the unit
    ''' price and 5 the tax label; 1 is used when Fis1 is set, and 14, 16 and 17 when Ogrupo is set.
    ''' Returns False after cancelling when the printer is not ready, or when a checked command
    ''' fails.
    ''' </summary>
    Friend Function HKA112_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, ByVal nota1 As String, nota2 As String, Ogrupo As Boolean) As Boolean

        ' The cast is outside the Try, so an Obji that is not a DataGridView throws to the caller
        ' with no cancel sent.
        Dim Dgv1 As DataGridView = Obji

        Dim i As Integer
        Dim X As Integer, LineaMsg As Short, LRxP As Short
        Dim Respuesta As Boolean
        Dim TotalLinea, ValorLinea As Double
        Dim Letra As Char
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código

        BIO_Iniciopts()
        ' This function sets PFNerror but never clears it, so a True left from an earlier call
        ' makes it cancel and return False at once.
        If BIO_GetReadStatus() Then PFNerror = True

        BIO_Checkflagf21() 'reviso si tiene 5 gavetista
        System.Threading.Thread.Sleep(100) 'pause 0,100 segundo   ----------------------------------------------------------

        If PFNerror Then 'sale si la fiscal no da Estatus listo
            BIO_CancelTR()
            Return False
        End If

        Try
            ' Header lines are cut to 56 characters. Each one is sent as "i" plus a two-digit line
            ' number plus the text, so the third line starts "i03".
            Dim Longr As Integer = 56

            'RIF Y NombredeCliente
            If Not (clinti = Nothing) And Not (cii = Nothing) Then
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(idpais.ToString + " " + cii, 30))
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
                LineaMsg = LineaMsg + 1
                ' "CLIENTE: " takes 9 characters, so the name is cut to 47 to keep the line at 56.
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("CLIENTE: " + Left(UCase(clinti), Longr - 9), Longr))
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > Longr - 9 Then
                    LineaMsg = LineaMsg + 1
                    ' The continuation starts at character 48, the first one not printed above. A
                    ' 70-character name prints 47 characters here and 23 on the next line.
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Mid(UCase(clinti), Longr - 9 + 1, Longr))
                End If

                ' From here on in the header, send results are not checked. Only the fiscal-id and
                ' CLIENTE lines cancel on failure.
                If Not (diri = Nothing) Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(diri, Longr))
                    If diri.Length > Longr Then
                        LineaMsg = LineaMsg + 1
                        ' The address continues from character 57, after the 56 already printed.
                        Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Mid(diri, Longr + 1, Longr))
                    End If
                End If

                If Not (tili = Nothing) Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("Tlf: " + tili, Longr))
                End If
            End If

            ' Transporte, CajasBul, vendedor and mensajeNuevo must not be Nothing. Length on
            ' Nothing throws, and the Catch then cancels the document.
            If Transporte.Length > 1 Then
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(Transporte, Longr))
            End If
            If CajasBul.Length > 1 Then
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(CajasBul, Longr))
            End If

            If vendedor.Length > 2 Then
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(vendedor, Longr))
            End If

            'Mensaje1 y Mensaje 2 del Encabezado
            If LineaMsg < 9 Then
                LineaMsg = LineaMsg + 1
                If Cond_pago = True Then
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("VENTA A CREDITO,Vence: " + FechaVence, Longr))
                Else
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("VENTA DE CONTADO", Longr))
                End If
                If mensajeNuevo.Length > 2 Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(mensajeNuevo, Longr))
                End If
            End If
            'FinEncabezado
            System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            If PFNerror Then 'sale si la fiscal no da Estatus listo
                BIO_CancelTR()
                Return False
            End If

            'VAmos a pasar al Contenido del ticket
            X = 37
            For i = 0 To Dgv1.Rows.Count - 1 'DetalleTicket 'VA EL CONTENIDO
                ' The first character of an item carries its tax rate. A label not listed is sent
                ' like EXENTO.
                If Dgv1.Item(5, i).Value = "EXENTO" Then
                    Letra = " "c
                ElseIf Dgv1.Item(5, i).Value = "IVA1" Then 'GRAVADA
                    Letra = "!"c
                ElseIf Dgv1.Item(5, i).Value = "IVA2" Then
                    Letra = Chr(34)
                ElseIf Dgv1.Item(5, i).Value = "IVA3" Then
                    Letra = "#"c
                Else
                    Letra = " "c
                End If

                ValorLinea = Dgv1.Item(3, i).Value
                TotalLinea = ValorLinea * CDbl(Dgv1.Item(0, i).Value)

                Dim CadP As String = ""
                If Ogrupo Then CadP = " ID (" & Dgv1.Item(14, i).Value & ") " & Dgv1.Item(16, i).Value & " " & Dgv1.Item(17, i).Value
                Dim Cadem As String = Dgv1.Item(2, i).Value & CadP
                If Fis1 Then Cadem = Dgv1.Item(1, i).Value.ToString + "-" & Dgv1.Item(2, i).Value & CadP

                ' A quantity of zero or less prints the text as a "@" comment line instead of a
                ' sold item.
                If CDbl(Dgv1.Item(0, i).Value) <= 0 Then
                    Respuesta = Impr_thfka.SendCmd("@" + Left(Cadem, X))
                Else
                    ' Price and quantity go to the printer as digits only, with the decimals
                    ' implied: both comma and period are stripped whatever the culture. Quantity
                    ' 2.5 formats as "00002.500" and is sent as "00002500", always 8 digits with
                    ' three decimals.
                    Dim PrecioPrint As String = Replace(Replace(Format(ValorLinea, IdBsFormat), ",", ""), ".", "")
                    Dim CantPrint As String = Replace(Replace(Format(CDbl(Dgv1.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    Dim Cad1 As String = Letra + PrecioPrint + CantPrint + Left(ReemP(Cadem), X)
                    Dim vez As Integer = 0

                    Respuesta = Impr_thfka.SendCmd(Cad1)
                    ' A send that succeeds passes after one 60 ms pause. A failed one is sent again
                    ' after each pause, for up to 15 pauses (900 ms).
                    Do
                        System.Threading.Thread.Sleep(60) 'pause 0,060 segundo 
                        vez = vez + 1
                        If Not Respuesta Then Respuesta = Impr_thfka.SendCmd(Cad1)
                    Loop Until Respuesta = True Or vez = 15

                    If vez = 15 And Respuesta = False Then
                        TotalWorkBs = TotalLinea
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If
                ' With Fis3, text longer than X goes on to one more comment line of at most X
                ' characters. A 90-character text with X = 37 prints 37 + 37, and the last 16 are
                ' not printed.
                If Fis3 And Cadem.Length > X Then Respuesta = Impr_thfka.SendCmd("@" + Mid(Cadem, X + 1, X))
            Next i

            Respuesta = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            ' A failure of this command cancels the document. Failed item lines before it are not
            ' checked on their own.
            If Not Respuesta Then
                BIO_CancelTR()
                Return False
            End If
            ' The barcode goes out only when both flags are set and the built string is not empty.
            ' Its send result is not checked.
            If Fis5 = True Then ' Imprimir el codigo de barra si tiene activado el facturador
                If SIcodigobarra Then
                    Dim CBar As String = BIO_CodigoBarra(PedNum, "y")
                    If CBar <> "" Then
                        Respuesta = Impr_thfka.SendCmd(CBar)
                    End If
                End If
            End If

            If prdes > 0 Then
                Dim Pdes As String = Format(prdes, "00.00")
                ' Both separators are removed, so the percentage reaches the printer with two
                ' implied decimals: 5 becomes "05,00" or "05.00", sent as "p-0500". A value of 100
                ' or more gives one more integer digit.
                Respuesta = Impr_thfka.SendCmd("p-" + Replace(Replace(Pdes, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim Prec As String = Format(prRec, "00.00")
                Respuesta = Impr_thfka.SendCmd("p+" + Replace(Replace(Prec, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If mensajeNuevo.Length > 2 Then
                LRxP = LRxP + 1
                ' LRxP starts at zero and is used only here, so this message always goes out as
                ' line "i01", whatever number of header lines was used.
                Respuesta = Impr_thfka.SendCmd("i" & Format(LRxP, "00") & Left(mensajeNuevo, Longr))
            End If

            ' A credit sale sends "109"; otherwise the paid amounts go through BIO_MediosdePagos.
            If Cond_pago Then
                Respuesta = Impr_thfka.SendCmd("109")
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            Else 'ImprimirMedio de Pagos realizados durante la Fac <---------------------------------------------------
                Respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0.0)
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                'FinmediodePago
            End If

            ' The outcome rests on PFNerror, which a refused payment or credit command sets, and
            ' the port is closed only on the True path.
            If Not Respuesta Then PFNerror = True
            If Not PFNerror Then 'TodoOk
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False

            End If

        Catch ex As Exception
            ' Any exception shows the message, cancels the document and leaves PFNerror True for
            ' the next call.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a credit note with the same flow as HKA112_Legal. It always adds the affected invoice
    ''' line and the printer serial line, has no transport, box, seller or condition lines, and cuts
    ''' item text to 40. Items start with "d" and a digit tax code, and no Ogrupo suffix is added.
    ''' </summary>
    Friend Function HKA112_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, ByVal nota1 As String, nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim Dgv1 As DataGridView = Obji

        Dim i As Integer
        Dim LineaMsg As Short, LRxP As Short
        Dim Respuesta As Boolean
        Dim TotalLinea, ValorLinea As Double
        Dim Letra As Char, vez As Integer
        Dim X As Integer = 40
        Dim Serealfa As String = "d"

#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código

        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True

        BIO_Checkflagf21() 'reviso si tiene 5 gavetista
        System.Threading.Thread.Sleep(100) 'pause 0,100 segundo   ----------------------------------------------------------

        If PFNerror Then 'sale si la fiscal no da Estatus listo
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim Longr As Integer = 56

            'RIF Y NombredeCliente
            If Not (clinti = Nothing) And Not (cii = Nothing) Then
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(idpais.ToString + " " + cii, 30))
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
                LineaMsg = LineaMsg + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("CLIENTE: " + Left(UCase(clinti), Longr - 9), Longr))
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > Longr - 9 Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Mid(UCase(clinti), Longr - 9 + 1, Longr))
                End If

                If Not (diri = Nothing) Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left(diri, Longr))
                    If diri.Length > Longr Then
                        LineaMsg = LineaMsg + 1
                        Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Mid(diri, Longr + 1, Longr))
                    End If
                End If

                If Not (tili = Nothing) Then
                    LineaMsg = LineaMsg + 1
                    Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("Tlf: " + tili, Longr))
                End If

            End If

            'Mensaje1 y Mensaje 2 del Encabezado
            LineaMsg = LineaMsg + 1
            ' These two lines are sent even when nota1, nota2 or serialprt1 are empty, since
            ' Nothing concatenates as an empty string.
            Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("Factura Afec: " + nota1 + " - Fecha " + nota2, Longr))
            LineaMsg = LineaMsg + 1
            Respuesta = Impr_thfka.SendCmd("i" & Format(LineaMsg, "00") & Left("Impresora: " + serialprt1, Longr))
            'FinEncabezado
            System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            If PFNerror Then 'sale si la fiscal no da Estatus listo
                BIO_CancelTR()
                Return False
            End If

            'VAmos a pasar al Contenido del ticket
            For i = 0 To Dgv1.Rows.Count - 1 'DetalleTicket 'VA EL CONTENIDO
                If Dgv1.Item(5, i).Value = "EXENTO" Then
                    ' Credit note rates use the digits 0 to 3 instead of the invoice symbols. An
                    ' unknown label falls back to "0", as EXENTO does.
                    Letra = Chr(48) '48 para NC
                ElseIf Dgv1.Item(5, i).Value = "IVA1" Then 'GRAVADA
                    Letra = Chr(49)
                ElseIf Dgv1.Item(5, i).Value = "IVA2" Then
                    Letra = Chr(50)
                ElseIf Dgv1.Item(5, i).Value = "IVA3" Then
                    Letra = Chr(51)
                Else
                    Letra = Chr(48)
                End If

                ValorLinea = Dgv1.Item(3, i).Value
                TotalLinea = ValorLinea * CDbl(Dgv1.Item(0, i).Value)

                Dim Cadem As String = Dgv1.Item(2, i).Value
                If Fis1 Then Cadem = Dgv1.Item(1, i).Value.ToString + "-" & Dgv1.Item(2, i).Value

                If CDbl(Dgv1.Item(0, i).Value) <= 0 Then
                    Respuesta = Impr_thfka.SendCmd("@" + Left(Cadem, X))
                Else

                    Dim PrecioPrint As String = Replace(Replace(Format(ValorLinea, IdBsFormat), ",", ""), ".", "")
                    Dim CantPrint As String = Replace(Replace(Format(CDbl(Dgv1.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' Order matters: prefix, rate digit, price digits, quantity digits, then the
                    ' text.
                    Dim Cad1 As String = Serealfa + Letra + PrecioPrint + CantPrint + Left(ReemP(Cadem), X)
                    vez = 0

                    Respuesta = Impr_thfka.SendCmd(Cad1)
                    Do
                        System.Threading.Thread.Sleep(60) 'pause 0,060 segundo 
                        vez = vez + 1
                        If Not Respuesta Then Respuesta = Impr_thfka.SendCmd(Cad1)
                    Loop Until Respuesta = True Or vez = 15

                    If vez = 15 And Respuesta = False Then
                        TotalWorkBs = TotalLinea
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If
                If Fis3 And Cadem.Length > X Then Respuesta = Impr_thfka.SendCmd("@" + Mid(Cadem, X + 1, X))
            Next i

            Respuesta = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            If Not Respuesta Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 = True Then ' Imprimir el codigo de barra si tiene activado el facturador
                If SIcodigobarra Then
                    Dim CBar As String = BIO_CodigoBarra(PedNum, "y")
                    If CBar <> "" Then
                        Respuesta = Impr_thfka.SendCmd(CBar)
                    End If
                End If
            End If

            If prdes > 0 Then
                Dim Pdes As String = Format(prdes, "00.00")
                Respuesta = Impr_thfka.SendCmd("p-" + Replace(Replace(Pdes, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim Prec As String = Format(prRec, "00.00")
                Respuesta = Impr_thfka.SendCmd("p+" + Replace(Replace(Prec, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                If Not Respuesta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If mensajeNuevo.Length > 2 Then
                LRxP = LRxP + 1
                Respuesta = Impr_thfka.SendCmd("i" & Format(LRxP, "00") & Left(mensajeNuevo, Longr))
            End If

            If Cond_pago Then
                Respuesta = Impr_thfka.SendCmd("109")
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------

            Else 'ImprimirMedio de Pagos realizados durante la Fac <---------------------------------------------------
                Respuesta = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0.0)
                System.Threading.Thread.Sleep(50) 'pause 0,050 segundo   ----------------------------------------------------------
                'FinmediodePago
            End If

            If Not Respuesta Then PFNerror = True
            If Not PFNerror Then 'TodoOk
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False

            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function


End Class

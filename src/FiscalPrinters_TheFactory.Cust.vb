' Prints sales documents on a fiscal printer by sending text commands through
' `Impr_thfka.SendCmd`, with each line read from a `DataGridView`. Both functions run the same
' sequence of steps. They start with the `BIO_` setup calls and a check of the shared `PFNerror`
' flag. Then they send numbered header lines, one item command per grid row, the `"3"` command,
' and an optional barcode, discount and surcharge. After that come a trailing message and the
' payment step. The port is closed through `BIO_Closeport` only when nothing failed. On any
' failure they call `BIO_CancelTR` and return False, and they also read the shared flags `Fis1`,
' `Fis3`, `Fis5` and `SIcodigobarra` and the shared values `IdBsFormat` and `idpais`.
Option Strict Off
Option Explicit On

Imports TfhkaNet.IF
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Imports System.Drawing.Printing


Partial Public Class FiscalPrinters_TheFactory


    Friend Function Cust_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                     ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                     ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal Ogrupo As Boolean) _
                    As Boolean
        ' Obji must hold a `DataGridView`. The code reads grid column 0 as the quantity, 1 as the
        ' code, 2 as the description, 3 as the unit price and 5 as the tax label. This cast sits
        ' before the `Try`, so a wrong type raises an exception to the caller instead of reaching
        ' the message box.
        Dim dg As DataGridView = Obji
        ' Numbers the header lines. Each header command is "i", then a two-digit index, then the
        ' text, so the first line goes out as "i01…".
        Dim LinesCount As Short = 0
        ' A separate counter for the trailing message, so that message is always sent as "i01"
        ' whatever the header used.
        Dim IDocumento As Short = 0
        Dim tipoIva As Char
        Dim montoItem As Double
        Dim precioItem As Double
        Dim bw As Boolean
        ' Setup comes before any text is sent. `PFNerror` becomes True when `BIO_GetReadStatus`
        ' returns True, and after the 100 ms pause a True flag stops the job with `BIO_CancelTR`.
        Call BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        Call BIO_Checkflagf21()
        Threading.Thread.Sleep(100)
        If PFNerror = True Then
            Call BIO_CancelTR()
            Return False
        End If
        Try
            ' A header line holds 56 characters. The client name gets 47 of them, because
            ' "CLIENTE: " takes 9.
            Dim LineLengt = 56
            'ANEXA RIF DE RAZON SOCIAL
            'Para Venezuela
            'Cliente = Nombre,RIF,Direccion, Telefono
            If clinti <> Nothing And cii <> Nothing Then
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left((idpais.ToString & " " & cii), 30))
                ' Only the first two header lines stop the job on failure. The later header sends
                ' overwrite `bw` without stopping.
                If Not bw Then Call BIO_CancelTR() : Return False
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), LineLengt - 9), LineLengt))
                If Not bw Then Call BIO_CancelTR() : Return False
                ' A name longer than 47 characters continues on one more line, starting at
                ' character 48. For example, a 60-character name prints 47 characters after
                ' "CLIENTE: " and characters 48 to 60 on the next line. Characters beyond 103 are
                ' dropped.
                If clinti.Length > LineLengt - 9 Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Mid(UCase(clinti), LineLengt - 9 + 1, LineLengt))
                End If
                If diri <> Nothing Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(diri, LineLengt))
                    ' The address gets at most two lines of 56 characters, so anything past
                    ' character 112 is lost.
                    If diri.Length > LineLengt Then
                        LinesCount += 1
                        bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Mid(diri, LineLengt + 1, LineLengt))
                    End If
                End If
                If tili <> Nothing Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, LineLengt))
                End If
            End If
            ' These length tests throw on a null string, and the `Catch` below handles that. The
            ' thresholds skip values of one or two characters.
            If Transporte.Length > 1 Then
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(Transporte, LineLengt))
            End If
            If CajasBul.Length > 1 Then
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(CajasBul, LineLengt))
            End If
            If vendedor.Length > 2 Then
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(vendedor, LineLengt))
            End If
            ' The payment-condition line is added only while fewer than 9 header lines have been
            ' used. For example, name, id, address, phone, transport, boxes and seller fill 7
            ' lines. The condition then goes out as i08 and the message as i09.
            If LinesCount < 9 Then
                LinesCount += 1
                If Cond_pago = True Then
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO,Vence: " & FechaVence, LineLengt))
                Else
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", LineLengt))
                End If
                ' `mensajeNuevo` is sent here as a header line and again after the discount step
                ' under its own counter.
                If mensajeNuevo.Length > 2 Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LineLengt))
                End If
            End If
            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                Call BIO_CancelTR()
                Return False
            End If
            ' The width of the description inside an item command. A longer text is cut here and,
            ' when `Fis3` is set, continues on a comment line.
            Dim Wdesc_itm As Integer = 37
            'Procesa los items
            For i1 As Integer = 0 To dg.Rows.Count - 1
                ' Maps the tax label to the prefix character of the sale command. EXENTO and
                ' unknown labels give a space, IVA1 gives "!", IVA2 gives a double quote and IVA3
                ' gives "#".
                If dg.Item(5, i1).Value = "EXENTO" Then
                    tipoIva = " "c
                ElseIf dg.Item(5, i1).Value = "IVA1" Then
                    tipoIva = "!"c
                ElseIf dg.Item(5, i1).Value = "IVA2" Then
                    tipoIva = CChar(""""c)
                ElseIf dg.Item(5, i1).Value = "IVA3" Then
                    tipoIva = "#"c
                Else
                    tipoIva = " "c
                End If
                ' `montoItem` is only used when an item finally fails, where it is stored in
                ' `TotalWorkBs`.
                precioItem = CDbl(dg.Item(3, i1).Value)
                montoItem = precioItem * CDbl(dg.Item(0, i1).Value)
                Dim ides As String = ""
                ' With `Ogrupo` set, text from grid columns 14, 16 and 17 is appended to the
                ' description.
                If Ogrupo Then
                    ides = " ID (" & dg.Item(14, i1).Value & ") " & dg.Item(16, i1).Value & " " & (dg.Item(17, i1).Value)
                End If
                Dim DescItem As String = dg.Item(2, i1).Value & ides
                If Fis1 = True Then
                    DescItem = dg.Item(1, i1).Value.ToString & "-" & dg.Item(2, i1).Value & ides
                End If
                ' A quantity above zero makes a sale item. Zero or a negative quantity prints only
                ' the description, as an "@" comment line.
                If CDbl(dg.Item(0, i1).Value) > 0 Then
                    ' The price is formatted with `IdBsFormat`, and the quantity is formatted as
                    ' "00000.000". Both then lose their separators to become fixed-width digit
                    ' fields, so a quantity of 2.5 becomes "00002.500" and then "00002500".
                    Dim Pric As String = Replace(Replace(Format(precioItem, IdBsFormat), ",", ""), ".", "")
                    Dim CantxItem As String = Replace(Replace(Format(CDbl(dg.Item(0, i1).Value), "00000.000"), ",", ""), ".", "")
                    ' The command is the tax character, the price digits, the quantity digits and
                    ' the description passed through `ReemP`, cut to 37 characters.
                    Dim Linea As String = tipoIva & Pric & CantxItem & Microsoft.VisualBasic.Left(ReemP(DescItem), Wdesc_itm)
                    Dim IRec As Integer = 0
                    bw = Impr_thfka.SendCmd(Linea)
                    ' This is a post-test loop, so even a first-try success waits 60 ms once. A
                    ' failure is resent up to 15 more times, which makes 16 sends at most.
                    Do
                        Threading.Thread.Sleep(60)
                        IRec += 1
                        If Not bw Then bw = Impr_thfka.SendCmd(Linea)
                    Loop Until bw = True Or IRec = 15

                    ' The job is abandoned only when the last resend also failed. A success on the
                    ' fifteenth try leaves `bw` True and the loop continues.
                    If IRec = 15 And bw = False Then
                        TotalWorkBs = montoItem
                        Call BIO_GetReadStatus()
                        Call BIO_CancelTR()
                        Return False
                    End If
                Else
                    bw = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(DescItem, Wdesc_itm))
                End If
                ' With `Fis3`, a description over 37 characters prints characters 38 to 74 as an
                ' extra "@" line. This happens for both sale items and comment lines.
                If Fis3 And DescItem.Length > Wdesc_itm Then
                    bw = Impr_thfka.SendCmd("@" & Mid(DescItem, Wdesc_itm + 1, Wdesc_itm))
                End If
            Next i1
            'Fin de iteracion
            bw = Impr_thfka.SendCmd("3")
            ' The result of the "3" command, which follows the last item, is checked after a 50 ms
            ' pause. On failure nothing further is sent.
            Threading.Thread.Sleep(50)
            If bw = False Then
                Call BIO_CancelTR()
                Return False
            End If

            ' A barcode is sent only when `Fis5` and `SIcodigobarra` are both set and
            ' `BIO_CodigoBarra` returns a non-empty command.
            If Fis5 = True Then
                If SIcodigobarra Then
                    Dim codigo As String = BIO_CodigoBarra(PedNum, "y")
                    If codigo <> "" Then
                        bw = Impr_thfka.SendCmd(codigo)
                    End If
                End If
            End If
            '********DESCUENTO-RECARGO*********
            If prdes > 0D Then '*********DESCUENTO******
                ' The percentage is formatted "00.00" and both separators are stripped, so 5 becomes
                ' "0500" under either decimal separator.
                Dim pr1 As String = Format(prdes, "00.00")
                ' A discount is sent as "p-" followed by the percentage digits. For example, 12.5
                ' gives "12.50" and then "p-1250".
                bw = Impr_thfka.SendCmd("p-" & Replace(Replace(pr1, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If bw = False Then
                    Call BIO_CancelTR()
                    Return False
                End If
            End If
            ' A surcharge uses the same encoding with "p+", so 3 gives "p+0300". When both are
            ' above zero, the discount goes first.
            If prRec > 0D Then '********RECARGO****
                Dim pr2 As String = Format(prRec, "00.00")
                bw = Impr_thfka.SendCmd("p+" & Replace(Replace(pr2, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If bw = False Then
                    Call BIO_CancelTR()
                    Return False
                End If
            End If
            'FIN DESCUENTO-RECARGO******************************************
            If mensajeNuevo.Length > 2 Then
                ' This line starts again at index 01, separate from the header numbering.
                IDocumento += 1
                bw = Impr_thfka.SendCmd("i" & Format(IDocumento, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LineLengt))
            End If
            '*******************************************************************************************
            If Cond_pago = True Then
                ' A credit sale sends only "109". Otherwise `BIO_MediosdePagos` receives the
                ' payment arrays, the amount paid and the amount due, and its result becomes `bw`.
                bw = Impr_thfka.SendCmd("109")  'A credito
                Threading.Thread.Sleep(50)
            Else
                bw = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            '***************************************************
            If Not bw Then PFNerror = True
            ' Only the payment step's result, or a `PFNerror` set elsewhere, decides the outcome
            ' here. On success the port is closed. On failure `BIO_CancelTR` is called only if
            ' `BIO_GetReadStatus` returns True.
            If Not PFNerror Then
                Call BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then Call BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Any exception in the sequence shows the error box, calls `BIO_CancelTR` and leaves
            ' `PFNerror` True for the caller.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Call BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    '******************************************************************************************************
    Friend Function Cust_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                    ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                    ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) _
                    As Boolean
        ' Runs the same sequence as `Cust_Legal`, with three differences. Each item command starts
        ' with "d" followed by a digit tax code. The header always adds the affected invoice and
        ' printer serial lines. There are no transport, boxes, seller or payment-condition lines
        ' and no group suffix.
        Dim dg As DataGridView = Obji
        Dim LinesCount As Short = 0
        Dim IDocumento As Short = 0
        Dim tipoIva As Char
        Dim montoItem As Double
        Dim precioItem As Double
        Dim bw As Boolean
        Dim Wdesc_itm As Integer = 37
        ' The per-item prefix, which comes before the tax digit in every sale command of this
        ' document.
        Dim ComandoFiscDev As String = "d" ' devolucion total "d"
        Call BIO_Iniciopts()
        ' These are the same pre-flight steps as in `Cust_Legal`. A True from `BIO_GetReadStatus`,
        ' or an earlier `PFNerror`, stops the job before the header is sent.
        If BIO_GetReadStatus() Then PFNerror = True
        Call BIO_Checkflagf21()
        Threading.Thread.Sleep(100)
        If PFNerror = True Then
            Call BIO_CancelTR()
            Return False
        End If
        Try
            Dim LineLengt = 56

            'Cliente = Nombre,RIF,Direccion, Telefono
            If clinti <> Nothing And cii <> Nothing Then
                LinesCount += 1
                ' The client block and its two-line limits match `Cust_Legal`, and again only the
                ' first two sends are checked.
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left((idpais.ToString & " " & cii), 30))
                If Not bw Then Call BIO_CancelTR() : Return False
                LinesCount += 1
                bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), LineLengt - 9), LineLengt))
                If Not bw Then Call BIO_CancelTR() : Return False
                If clinti.Length > LineLengt - 9 Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Mid(UCase(clinti), LineLengt - 9 + 1, LineLengt))
                End If
                If diri <> Nothing Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left(diri, LineLengt))
                    If diri.Length > LineLengt Then
                        LinesCount += 1
                        bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Mid(diri, LineLengt + 1, LineLengt))
                    End If
                End If
                If tili <> Nothing Then
                    LinesCount += 1
                    bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, LineLengt))
                End If
            End If

            ' These two lines are always sent, with no line limit. They carry `nota1` with the
            ' date `nota2` and the printer serial `serialprt1`, each cut to 56 characters.
            LinesCount += 1
            bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("Factura Afec: " & nota1 & " - Fecha " & nota2, LineLengt))
            LinesCount += 1
            bw = Impr_thfka.SendCmd("i" & Format(LinesCount, "00") & Microsoft.VisualBasic.Left("Impresora: " & serialprt1, LineLengt))

            Threading.Thread.Sleep(50)

            '*******************************************************************************************
            If PFNerror = True Then
                Call BIO_CancelTR()
                Return False
            End If
            'Procesa los items
            For j As Integer = 0 To dg.Rows.Count - 1
                ' Here the tax label maps to a digit. EXENTO and unknown labels give "0", and
                ' IVA1, IVA2 and IVA3 give "1", "2" and "3".
                If dg.Item(5, j).Value = "EXENTO" Then
                    tipoIva = "0"c
                ElseIf dg.Item(5, j).Value = "IVA1" Then
                    tipoIva = "1"c
                ElseIf dg.Item(5, j).Value = "IVA2" Then
                    tipoIva = "2"c
                ElseIf dg.Item(5, j).Value = "IVA3" Then
                    tipoIva = "3"c
                Else
                    tipoIva = "0"c
                End If
                precioItem = CDbl(dg.Item(3, j).Value)
                montoItem = precioItem * CDbl(dg.Item(0, j).Value)
                ' No `Ogrupo` suffix exists in this function, so the description is column 2, with
                ' the code from column 1 in front when `Fis1` is set.
                Dim DescItem As String = dg.Item(2, j).Value
                If Fis1 = True Then
                    DescItem = dg.Item(1, j).Value.ToString & "-" & dg.Item(2, j).Value
                End If
                If CDbl(dg.Item(0, j).Value) > 0 Then
                    Dim Pric As String = Replace(Replace(Format(precioItem, IdBsFormat), ",", ""), ".", "")
                    Dim CantxItem As String = Replace(Replace(Format(CDbl(dg.Item(0, j).Value), "00000.000"), ",", ""), ".", "")
                    ' For example, an IVA1 row gives "d1", then the price digits, the quantity
                    ' digits and up to 37 description characters.
                    Dim Linea As String = ComandoFiscDev & tipoIva & Pric & CantxItem & Microsoft.VisualBasic.Left(ReemP(DescItem), Wdesc_itm)
                    Dim IRec As Integer = 0
                    ' Uses the same send-and-retry rule as the sale path: one send plus up to 15
                    ' resends, 60 ms apart.
                    bw = Impr_thfka.SendCmd(Linea)
                    Do
                        Threading.Thread.Sleep(60)
                        IRec += 1
                        If Not bw Then bw = Impr_thfka.SendCmd(Linea)
                    Loop Until bw = True Or IRec = 15

                    If IRec = 15 And bw = False Then
                        TotalWorkBs = montoItem
                        Call BIO_GetReadStatus()
                        Call BIO_CancelTR()
                        Return False
                    End If
                Else
                    bw = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(DescItem, Wdesc_itm))
                End If
                ' The description overflow line depends on `Fis3` exactly as in `Cust_Legal`.
                If Fis3 And DescItem.Length > Wdesc_itm Then
                    bw = Impr_thfka.SendCmd("@" & Mid(DescItem, Wdesc_itm + 1, Wdesc_itm))
                End If
            Next j
            'Fin de iteracion
            bw = Impr_thfka.SendCmd("3")  ' totalizar factura
            ' The return document is totalled with the same "3" command, and a failure cancels
            ' before any discount or payment step.
            Threading.Thread.Sleep(50)
            If bw = False Then
                Call BIO_CancelTR()
                Return False
            End If
            '********CODIGO DE BARRAS*********************************************************
            If Fis5 = True Then
                ' The barcode step is identical to the sale path, including the `"y"` argument.
                If SIcodigobarra Then
                    Dim codigo As String = BIO_CodigoBarra(PedNum, "y")
                    If codigo <> "" Then
                        bw = Impr_thfka.SendCmd(codigo)
                    End If
                End If
            End If
            '********DESCUENTO-RECARGO*********
            If prdes > 0D Then '*********DESCUENTO******
                Dim pr1 As String = Format(prdes, "00.00")
                ' Discount and surcharge are encoded as in `Cust_Legal`. For example, 10 becomes
                ' "p-1000".
                bw = Impr_thfka.SendCmd("p-" & Replace(Replace(pr1, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If bw = False Then
                    Call BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0D Then '********RECARGO****
                Dim pr2 As String = Format(prRec, "00.00")
                bw = Impr_thfka.SendCmd("p+" & Replace(Replace(pr2, ",", ""), ".", ""))
                Threading.Thread.Sleep(50)
                If bw = False Then
                    Call BIO_CancelTR()
                    Return False
                End If
            End If
            'FIN DESCUENTO-RECARGO******************************************
            If mensajeNuevo.Length > 2 Then
                ' The trailing message again starts at index 01.
                IDocumento += 1
                bw = Impr_thfka.SendCmd("i" & Format(IDocumento, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LineLengt))
            End If
            '*******************************************************************************************
            If Cond_pago = True Then
                ' The payment step matches the sale path. A credit condition sends "109", and
                ' otherwise `BIO_MediosdePagos` decides `bw`.
                bw = Impr_thfka.SendCmd("109")  'A credito
                Threading.Thread.Sleep(50)
            Else
                bw = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            '***************************************************
            If Not bw Then PFNerror = True
            ' The port is closed only on full success. Otherwise `BIO_CancelTR` depends on
            ' `BIO_GetReadStatus`.
            If Not PFNerror Then
                Call BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then Call BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Uses the same exception handling as `Cust_Legal`: the message box, `BIO_CancelTR`,
            ' `PFNerror` set True and a False result.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Call BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
End Class

' Prints a credit note and a debit note on a fiscal printer by sending text commands through
' Impr_thfka.SendCmd; the two functions differ only in the item prefix held in y, "C+" or "D+".
' Each runs the same sequence: start the port and read status, send customer and reference header
' lines, send one command per grid row, send "3", then an optional barcode, percentage discount
' and surcharge, footer lines and the payment commands. The class-level flag PFNerror is shared
' with the BIO_ helpers: failed reference commands and exceptions set it, and it decides the final
' result. Most failure paths call BIO_CancelTR and return False, while the success path ends with
' BIO_Closeport.
Imports System.Threading

Imports System.Drawing.Printing

Imports TfhkaNet.IF.VE

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Obji must be a DataGridView whose column 0 holds the quantity, columns 1 and 2 the code
    ''' text, column 3 the unit price and column 5 the tax name. Returns True only when every
    ''' checked command succeeds and PFNerror is False at the end.
    ''' </summary>
    Friend Function BIO_LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double _
                                  , prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean _
                                  , clinti As String, cii As String, diri As String, tili As String _
                                  , FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String _
                                  , CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String _
                                  , Mipago1 As Double, mensajeNuevo As String, PedNum As Integer _
                                  , nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        ' Holds the result of the latest SendCmd or BIO_MediosdePagos call and is tested only at
        ' selected points.
        Dim u As Boolean
        Dim dgw As DataGridView = Obji
        Dim Codigo As String
        Dim Precio As Double
        Dim TaxCode As Char
        Dim TotalWork As Double
        ' Maximum item text length per command; when Fis3 is set, longer text continues on one
        ' extra "@" line.
        Dim x As Integer = 127
        ' j numbers the address and phone lines and i numbers the footer lines; both start at 0,
        ' so each first line is sent as "01".
        Dim j, i As Int16
        ' Inserted after "G" in every item command, giving "GC+" followed by the tax code.
        Dim y As String = "C+"

        BIO_Iniciopts()
        ' A True result from the status read marks the job as failed before anything is sent.
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            ' Width applied to the name, address, phone and footer lines.
            Dim lon As Integer = 40
            ' In Visual Basic a Nothing string equals "", so a missing name is also replaced and
            ' the header line is never empty.
            If Not clinti = "" Then
            Else
                clinti = "No Aplica"
            End If
            If Not cii = "" Then
            Else
                cii = "No Aplica"
            End If
            ' Name and ID failures abort at once, while the three reference commands below only
            ' set PFNerror and are checked together after the address and phone.
            u = Impr_thfka.SendCmd("iS*" & Left(clinti, lon))
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            u = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            If Not serialprt1 = "" Then
            Else
                serialprt1 = "No Aplica"
            End If
            u = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If Not u Then PFNerror = True
            u = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not u Then PFNerror = True
            ' Sends the first six and last two characters of nota2, e.g. "ABCDEFGHIJ" becomes
            ' "ABCDEFIJ".
            u = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not u Then PFNerror = True


            ' Numbering follows j: a 55-character address plus a phone gives "01" with characters
            ' 1 to 40, "02" with 41 to 55 and "03" with the phone.
            If Not diri = Nothing Then
                j += 1
                u = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(diri, lon))
                ' The second address line carries characters 41 to 80. It is sent only when the
                ' address is longer than 40 characters.
                If diri.Length > lon Then
                    j += 1
                    u = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(diri, lon + 1, lon))
                End If
            End If
            If Not tili = Nothing Then
                j += 1
                ' The "Tlf: " prefix counts toward the 40 characters, leaving 35 for the number.
                u = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Tlf: " & tili, lon))
            End If
            Thread.Sleep(50)
            ' Any failure among the nota1, serial and nota2 commands stops the job here, before
            ' items are sent.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' Tax names at DevTaxNameSTR indexes 0, 1, 2, 3 and 5 map to codes 0 to 4; index 4 is
            ' not tested, and any unmatched name gets code 0.
            For fila As Integer = 0 To dgw.Rows.Count - 1
                If dgw(5, fila).Value = DevTaxNameSTR(0) Then
                    TaxCode = "0"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(1) Then
                    TaxCode = "1"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(2) Then
                    TaxCode = "2"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(3) Then
                    TaxCode = "3"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(5) Then
                    TaxCode = "4"
                Else
                    TaxCode = "0" 'no SE POSIBLE. EL CODIGO DE IMPUESTO DEBE HACER ALGUNA DE LA "0,1,2 o 3"
                End If
                Precio = dgw(3, fila).Value
                ' The line total is used only to fill TotalWorkBs when an item cannot be sent.
                TotalWork = Precio * CDbl(dgw(0, fila).Value)
                Codigo = dgw(2, fila).Value
                If Fis1 Then
                    ' With Fis1 the text becomes "|" + column 1 + "|" + column 2, e.g.
                    ' "|A12|Tornillo".
                    Codigo = "|" & dgw(1, fila).Value.ToString & "|" & dgw(2, fila).Value
                End If
                ' A row with zero or negative quantity is printed as a plain "@" text line without
                ' price or tax.
                If CDbl(dgw(0, fila).Value) <= 0 Then
                    u = Impr_thfka.SendCmd("@" & Left(Codigo, x))

                Else
                    Dim spre As String = Format(Precio, "0.00")
                    Dim scant As String = Format(CDbl(dgw(0, fila).Value), "0.000")
                    ' Price 12.5, quantity 2, tax code 1 and text "ABC" give "GC+112.50||2.000||"
                    ' followed by ReemP applied to "ABC"; Format uses the current culture's
                    ' decimal separator.
                    Dim sret As String = "G" & y & TaxCode & spre & "||" & scant & "||" & Left(ReemP(Codigo), x)

                    Dim sRes As Integer = 0
                    u = Impr_thfka.SendCmd(sret)
                    ' Resends up to 15 times, 60 ms apart, so an item gets at most 16 attempts and
                    ' about 900 ms of waiting.
                    Do Until (u) Or sRes = 15
                        Thread.Sleep(60)
                        sRes += 1
                        u = Impr_thfka.SendCmd(sret)
                    Loop
                    If sRes = 15 And Not u Then
                        ' After the last retry fails, the line total is kept in TotalWorkBs,
                        ' status is read and the document is cancelled.
                        TotalWorkBs = TotalWork
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' This also runs for zero-quantity rows; characters 128 to 254 go on the extra
                ' line, and anything after 254 is not sent.
                If Fis3 And Codigo.Length > x Then
                    u = Impr_thfka.SendCmd("@" & Mid(Codigo, x + 1, x))
                End If

            Next

            ' Sent once after all rows; its failure aborts, and the 100 ms pause comes before the
            ' check.
            u = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)

            If Not u Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra = True Then
                    ' The barcode needs both Fis5 and SIcodigobarra; an empty string from
                    ' BIO_CodigoBarra sends nothing, and the send result is not checked.
                    Dim cb As String = BIO_CodigoBarra(PedNum, "y")
                    If Not cb = "" Then
                        u = Impr_thfka.SendCmd(cb)
                    End If
                End If
            End If
            If prdes > 0 Then
                ' A 5 percent discount is sent as "GP-*5.00"; when both are positive, the discount
                ' goes before the surcharge.
                Dim DescCmd As String = Format(prdes, "0.00")
                u = Impr_thfka.SendCmd("GP-*" & DescCmd)
                Thread.Sleep(50)
                If Not u Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim RecCmd As String = Format(prRec, "0.00")
                u = Impr_thfka.SendCmd("GP+*" & RecCmd)
                Thread.Sleep(50)
                If Not u Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' A Nothing message throws here and is handled by the Catch block, which cancels the
            ' document.
            If mensajeNuevo.Length > 2 Then
                i += 1
                u = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(mensajeNuevo, lon))
            End If

            If Fis8 Then
                i += 1
                ' The Fis8 line is numbered "02" when a message line was sent and "01" otherwise.
                u = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), lon))
            End If
            ' Only Cond_pago True with no IGTF amount sends the single "109" command; every other
            ' case goes through BIO_MediosdePagos with the paid amounts.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    u = Impr_thfka.SendCmd("109")
                    Thread.Sleep(50)
                End If
            Else
                u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            ' The result of "199" is overwritten in u and does not change the return value.
            If VlFlag50 = 1 Then u = Impr_thfka.SendCmd("199")
            ' Once the payment commands succeed, success depends on PFNerror.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                ' The final cancel runs only when the status read reports True.
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Setting PFNerror after the cancel leaves the class flagged as failed for code that
            ' reads it after this call.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the same sequence with the same arguments as BIO_LegNotaCr, so a change to one usually
    ''' has to be mirrored in the other.
    ''' </summary>
    Friend Function BIO_LegNotaDebito(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double _
                                      , prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean _
                                      , clinti As String, cii As String, diri As String, tili As String _
                                      , FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String _
                                      , CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String _
                                      , Mipago1 As Double, mensajeNuevo As String, PedNum As Integer _
                                      , nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        Dim u As Boolean
        Dim dgw As DataGridView = Obji
        Dim Codigo As String
        Dim Precio As Double
        Dim TaxCode As Char
        Dim TotalWork As Double
        Dim x As Integer = 127
        Dim j, i As Int16
        ' Item commands start with "GD+", e.g. "GD+012.50||2.000||" followed by the text.
        Dim y As String = "D+"

        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        ' The pause comes after both status checks and before PFNerror is read.
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim lon As Integer = 40
            If Not clinti = "" Then
            Else
                clinti = "No Aplica"
            End If
            If Not cii = "" Then
            Else
                cii = "No Aplica"
            End If
            u = Impr_thfka.SendCmd("iS*" & Left(clinti, lon))
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            ' The ID is cut to 30 characters, ten fewer than the name.
            u = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            If Not serialprt1 = "" Then
            Else
                serialprt1 = "No Aplica"
            End If
            u = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If Not u Then PFNerror = True
            u = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not u Then PFNerror = True
            u = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not u Then PFNerror = True


            If Not diri = Nothing Then
                j += 1
                u = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(diri, lon))
                If diri.Length > lon Then
                    j += 1
                    u = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(diri, lon + 1, lon))
                End If
            End If
            If Not tili = Nothing Then
                j += 1
                u = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Tlf: " & tili, lon))
            End If
            Thread.Sleep(50)
            ' Failures of the address and phone commands are not part of this check, only those
            ' that set PFNerror.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            For fila As Integer = 0 To dgw.Rows.Count - 1
                If dgw(5, fila).Value = DevTaxNameSTR(0) Then
                    TaxCode = "0"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(1) Then
                    TaxCode = "1"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(2) Then
                    TaxCode = "2"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(3) Then
                    TaxCode = "3"
                ElseIf dgw(5, fila).Value = DevTaxNameSTR(5) Then
                    TaxCode = "4"
                Else
                    TaxCode = "0" 'no SE POSIBLE. EL CODIGO DE IMPUESTO DEBE HACER ALGUNA DE LA "0,1,2 o 3"
                End If
                ' Assigning the cell to a Double converts it implicitly; a non-numeric price
                ' throws and ends in the Catch block.
                Precio = dgw(3, fila).Value
                TotalWork = Precio * CDbl(dgw(0, fila).Value)
                Codigo = dgw(2, fila).Value
                If Fis1 Then
                    Codigo = "|" & dgw(1, fila).Value.ToString & "|" & dgw(2, fila).Value
                End If
                If CDbl(dgw(0, fila).Value) <= 0 Then
                    u = Impr_thfka.SendCmd("@" & Left(Codigo, x))

                Else
                    Dim spre As String = Format(Precio, "0.00")
                    Dim scant As String = Format(CDbl(dgw(0, fila).Value), "0.000")
                    Dim sret As String = "G" & y & TaxCode & spre & "||" & scant & "||" & Left(ReemP(Codigo), x)

                    Dim sRes As Integer = 0
                    u = Impr_thfka.SendCmd(sret)
                    ' The loop exits on the first success, so a printer that accepts on the second
                    ' attempt costs only one 60 ms wait.
                    Do Until (u) Or sRes = 15
                        Thread.Sleep(60)
                        sRes += 1
                        u = Impr_thfka.SendCmd(sret)
                    Loop
                    If sRes = 15 And Not u Then
                        TotalWorkBs = TotalWork
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                If Fis3 And Codigo.Length > x Then
                    u = Impr_thfka.SendCmd("@" & Mid(Codigo, x + 1, x))
                End If

            Next

            ' The subtotal command follows the extra "@" line of the last row when that row's text
            ' exceeds 127 characters.
            u = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)

            If Not u Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra = True Then
                    Dim cb As String = BIO_CodigoBarra(PedNum, "y")
                    If Not cb = "" Then
                        u = Impr_thfka.SendCmd(cb)
                    End If
                End If
            End If
            If prdes > 0 Then
                Dim DescCmd As String = Format(prdes, "0.00")
                u = Impr_thfka.SendCmd("GP-*" & DescCmd)
                Thread.Sleep(50)
                If Not u Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Zero or negative percentages skip the command, so a zero surcharge never reaches the
            ' printer.
            If prRec > 0 Then
                Dim RecCmd As String = Format(prRec, "0.00")
                u = Impr_thfka.SendCmd("GP+*" & RecCmd)
                Thread.Sleep(50)
                If Not u Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                i += 1
                u = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(mensajeNuevo, lon))
            End If

            If Fis8 Then
                i += 1
                u = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), lon))
            End If
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    u = Impr_thfka.SendCmd("109")
                    Thread.Sleep(50)
                End If
            Else
                ' When Cond_pago is False, BIO_MediosdePagos is used even when NmontoIGTF is zero.
                u = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Not u Then
                BIO_CancelTR()
                Return False
            End If
            If VlFlag50 = 1 Then u = Impr_thfka.SendCmd("199")
            ' Reaching this point means the subtotal and payment commands succeeded, yet a True
            ' PFNerror still returns False without closing the port.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' The same message is shown for credit and debit notes.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class

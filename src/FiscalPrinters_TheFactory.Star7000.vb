Option Strict Off
Option Explicit On
Imports System
Imports TfhkaNet.IF
Imports MySql.Data.MySqlClient
Imports System.IO.File
Imports System.Web.HttpUtility
Imports System.Threading 'para hbls y subprocesos de ser necesarios
Imports DTPDFiscalCOM
Imports DFiscalCOM
Imports PrtFiscal_DevPrSeInst

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Prints a sales invoice whose items use the "F+" prefix. Returns True only when PFNerror is
    ''' still False at the end. Each checked failure calls BIO_CancelTR and returns False.
    ''' </summary>
    Friend Function Star7000_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                               ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                               ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                               ByVal Mipago1 As Double, ByVal mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, ByVal Ogrupo As Boolean) As Boolean
        Dim aUX, aUXMsg As Short
        Dim Impresora As DataGridView = Obji 'se toma la grid como si fuera una impresora
        Dim TotalDV, PrecioDV As Double
        Dim Tasas As Char
        Dim CmdStr As String
        Dim Resultado As Boolean
        Dim CodPago As Char
        Dim iRpta, Lfmto, i As Int32
        Dim Maxlin As Integer = 127 'máximo de caracteres por líneas en las notas adicionales (Max.127)
        Dim printtype As String = "F+"

        '-----Inicio de facturación-----
        BIO_Iniciopts()

        ' A true status read marks the document as failed, but BIO_Checkflagf21 and the 100 ms
        ' pause still run before the flag is checked.
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim long1 As Integer = 40 'longitud para datos del cliente

            ' Name and ID are sent only when both are non-empty. Otherwise the numbered lines
            ' start with the address-free fields below.
            If clinti <> vbNullString And cii <> vbNullString Then
                Resultado = Impr_thfka.SendCmd("iR*" + Strings.Left(cii, 30))
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
                Resultado = Impr_thfka.SendCmd("iS*" + Strings.Left(clinti, long1))
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Only a name longer than 40 characters gets a second line, "i00", with characters
                ' 41 to 80 in upper case. Example: with 55 characters, 1 to 40 go on "iS*" and 41
                ' to 55 on "i00".
                If clinti.Length > long1 Then
                    Resultado = Impr_thfka.SendCmd("i00" + Mid(UCase(clinti), long1 + 1, long1))
                End If
                If diri <> vbNullString Then
                    ' aUX numbers the extra header lines as 01, 02 and so on, so the order of
                    ' these blocks fixes each line's number. Example: a long address plus a phone
                    ' gives i01 and i02 for the address and i03 for "Tlf: ".
                    aUX += 1
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(diri, long1))
                    If diri.Length > long1 Then
                        aUX += 1
                        Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Mid(diri, long1 + 1, long1))
                    End If
                End If
                If tili <> vbNullString Then
                    aUX += 1
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left("Tlf: " & tili, long1))
                End If
            End If

            ' Transporte and CajasBul need more than 1 character and vendedor more than 2. Calling
            ' .Length on Nothing throws, which ends in the Catch below.
            If Transporte.Length > 1 Then
                aUX += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(Transporte, long1))
            End If
            If CajasBul.Length > 1 Then
                aUX += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(CajasBul, long1))
            End If
            If vendedor.Length > 2 Then
                aUX += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(vendedor, long1))
            End If
            ' The payment condition and message are added only while fewer than 9 lines are used.
            If aUX < 9 Then
                aUX += 1
                If Cond_pago Then
                    ' The prefix takes 23 of the 40 characters, which leaves 17 for FechaVence.
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left("VENTA A CREDITO,Vence: " + FechaVence, long1))
                Else
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left("VENTA DE CONTADO", long1))
                End If
                If mensajeNuevo.Length > 2 Then
                    aUX += 1
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(mensajeNuevo, long1))
                End If
            End If

            Thread.Sleep(50)
            'FOR DE ITEMS
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            '---------VEnta de items de la Factura Fiscal-----
            For i = 0 To Impresora.Rows.Count - 1

                ' The tax channel comes from matching column 5 to DevTaxNameSTR. Index 5 maps to
                ' channel "4", and index 4 is never compared.
                If Impresora(5, i).Value = DevTaxNameSTR(0) Then
                    'El canal 0 es utilizado para la Tasa1
                    Tasas = "0"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(1) Then
                    'El canal 1 es utilizado para la Tasa2
                    Tasas = "1"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(2) Then
                    'El canal 2 es utilizado para la Tasa3
                    Tasas = "2"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(3) Then
                    'El canal 3 es utilizado para la Tasa exenta
                    Tasas = "3"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(5) Then
                    'El canal 4 es utilizado para la Tasa4
                    Tasas = "4"
                Else
                    ' Any rate name that matches none of them prints on channel 0.
                    Tasas = "0"
                End If

                'El máximo tamaño del Precio unitario del Producto son 10 enteros y 2 decimales, en total 12 caracteres
                PrecioDV = CDbl(Impresora(3, i).Value)
                'El máximo tamaño de la cantidad del Producto son 5 enteros y 3 decimales, en total 8 caracteres
                TotalDV = PrecioDV * CDbl(Impresora(0, i).Value)

                'Descripcion del Producto
                Dim gru As String = ""
                ' Ogrupo appends " ID (" column 14 ") " column 16 and column 17 to the
                ' description.
                If Ogrupo Then gru = " ID (" & Impresora(14, i).Value & ") " & Impresora(16, i).Value & " " & Impresora(17, i).Value
                Dim envR As String = Impresora(2, i).Value & gru
                ' Fis1 puts the column 1 code between pipes in front of the description and keeps
                ' the group text.
                If Fis1 = True Then envR = "|" & Impresora(1, i).Value.ToString & "|" & Impresora(2, i).Value & gru
                ' A quantity of zero or less prints only as "@" comment text, with no amount.
                If CDbl(Impresora(0, i).Value) <= 0 Then
                    Resultado = Impr_thfka.SendCmd("@" + Strings.Left(envR, Maxlin))
                Else
                    Dim cprecio As String = Format(PrecioDV, "0.00")
                    Dim cCan As String = Format(CDbl(Impresora(0, i).Value), "0.000")
                    ' Example: price 12.5, quantity 2 and channel 1 give "GF+112.50||2.000||" plus
                    ' the description. Format uses the current culture's decimal separator.
                    CmdStr = "G" & printtype & Tasas & cprecio & "||" & cCan & "||" & Strings.Left(ReemP(envR), Maxlin)
                    'IMPRIMIR LOS PRODUCTOS
                    Dim j As Integer = 0
                    'CADA VEZ QUE SE IMPRIMA UN PRODUCTO SE ESPERARA UN MOMENTO
                    Resultado = Impr_thfka.SendCmd(CmdStr)
                    ' A False result is sent again after each 60 ms pause, up to 15 × 60 ms = 900
                    ' ms; a True result leaves after one pause.
                    Do
                        Thread.Sleep(60)
                        j += 1
                        If Resultado = False Then Resultado = Impr_thfka.SendCmd(CmdStr)
                    Loop Until Resultado = True Or j = 15
                    ' After the wait the document is cancelled and the function returns False.
                    If j = 15 And Resultado = False Then
                        TotalWorkBs = TotalDV
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' Fis3 adds characters 128 to 254 of envR as one more comment line, and anything
                ' past that is not sent. The length is tested on envR, not on ReemP(envR).
                If Fis3 = True And envR.Length > Maxlin Then
                    Resultado = Impr_thfka.SendCmd("@" & Mid(envR, Maxlin + 1, Maxlin))
                End If
            Next

            ' "3" is sent once all items are in and before the barcode, discount and surcharge. A
            ' failure here cancels the document.
            Resultado = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)
            If Resultado = False Then
                BIO_CancelTR()
                Return False
            End If

            'imprimir codigo de barras
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then Resultado = Impr_thfka.SendCmd(cbarra)
                End If
            End If

            'imprimir el descuento global si hubiera 
            Dim cprDe As String
            ' Only a positive value is sent, with 2 decimals. Example: prdes 5 gives "GP-*5.00".
            ' Tot_Desc and Tot_Recargo are not sent.
            If prdes > 0 Then
                cprDe = Format(prdes, "0.00")
                Resultado = Impr_thfka.SendCmd("GP-*" & cprDe)
                Thread.Sleep(50)
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            'imprimir el recargo global si hubiera 
            If prRec > 0 Then
                cprDe = Format(prRec, "0.00")
                Resultado = Impr_thfka.SendCmd("GP+*" & cprDe)
                Thread.Sleep(50)
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' This footer line counts from aUXMsg, which starts at 01 whatever aUX reached.
            If mensajeNuevo.Length > 2 Then
                aUXMsg += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUXMsg, "00") & Strings.Left(mensajeNuevo, long1))
            End If

            ' A credit sale closes with "109", and a cash sale closes through BIO_MediosdePagos.
            ' A False Resultado sets PFNerror, and PFNerror decides the outcome.
            If Cond_pago Then
                Resultado = Impr_thfka.SendCmd("109")
                Thread.Sleep(200)
            Else
                '-----------Terminar la factura con varias formas de pago-----
                'En el multiplePago y el arraycampos esta contenido el multipago y 
                Resultado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Thread.Sleep(200)
            End If

            ' The port is closed only on success. On failure the document is cancelled only when
            ' the status read returns True.
            If Resultado = False Then PFNerror = True
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Every exception shows the message, cancels the document and sets PFNerror, so
            ' callers see the failure.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Credit note version, with items using "C+". It always sends name and ID, defaulting to "No
    ''' Aplica", plus invoice number, printer serial and date. It sends no group, transport, boxes,
    ''' vendor or condition lines.
    ''' </summary>
    Friend Function Star7000_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                               ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                               ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                               ByVal Mipago1 As Double, ByVal mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim aUX, aUXMsg As Short
        Dim Impresora As DataGridView = Obji 'se toma la grid como si fuera una impresora
        Dim TotalDV, PrecioDV As Double
        Dim Tasas As Char
        Dim CmdStr As String
        Dim Resultado As Boolean
        Dim CodPago As Char
        Dim iRpta, Lfmto, i As Int32
        Dim Maxlin As Integer = 127 'máximo de caracteres por líneas en las notas adicionales (Max.127)
        Dim printtype As String = "C+"

        '-----Inicio de facturación-----
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim long1 As Integer = 40 'longitud para datos del cliente

            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' The name goes before the ID here, which is the reverse of the invoice.
            Resultado = Impr_thfka.SendCmd("iS*" + Strings.Left(clinti, long1))
            If Resultado = False Then
                BIO_CancelTR()
                Return False
            End If
            Resultado = Impr_thfka.SendCmd("iR*" + Strings.Left(cii, 30))
            If Resultado = False Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"

            ' A failure of these three lines only sets PFNerror, and the check after the address
            ' lines cancels the document.
            Resultado = Impr_thfka.SendCmd("iF*" + Strings.Left(nota1, 15)) 'Numero de factura
            If Resultado = False Then PFNerror = True
            Resultado = Impr_thfka.SendCmd("iI*" + Strings.Left(serialprt1, 32)) 'serial impresora fiscal
            If Resultado = False Then PFNerror = True
            ' The date is the first 6 characters of nota2 plus its last 2. Example: 10 characters
            ' give characters 1 to 6 and 9 to 10, which is 8 in all.
            Resultado = Impr_thfka.SendCmd("iD*" + Strings.Left(nota2, 6) & Strings.Right(nota2, 2)) 'Fecha factura
            If Resultado = False Then PFNerror = True
            If diri <> vbNullString Then
                aUX += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left(diri, long1))
                If diri.Length > long1 Then
                    aUX += 1
                    Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Mid(diri, long1 + 1, long1))
                End If
            End If
            If tili <> vbNullString Then
                aUX += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUX, "00") & Strings.Left("Tlf: " & tili, long1))
            End If

            Thread.Sleep(50)
            'FOR DE ITEMS
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            '---------VEnta de items de la Factura Fiscal-----
            For i = 0 To Impresora.Rows.Count - 1

                If Impresora(5, i).Value = DevTaxNameSTR(0) Then
                    'El canal 0 es utilizado para la Tasa1
                    Tasas = "0"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(1) Then
                    'El canal 1 es utilizado para la Tasa2
                    Tasas = "1"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(2) Then
                    'El canal 2 es utilizado para la Tasa3
                    Tasas = "2"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(3) Then
                    'El canal 3 es utilizado para la Tasa exenta
                    Tasas = "3"
                ElseIf Impresora(5, i).Value = DevTaxNameSTR(5) Then
                    'El canal 4 es utilizado para la Tasa4
                    Tasas = "4"
                Else
                    Tasas = "0"
                End If

                'El máximo tamaño del Precio unitario del Producto son 10 enteros y 2 decimales, en total 12 caracteres
                PrecioDV = CDbl(Impresora(3, i).Value)
                'El máximo tamaño de la cantidad del Producto son 5 enteros y 3 decimales, en total 8 caracteres
                TotalDV = PrecioDV * CDbl(Impresora(0, i).Value)

                'Descripcion del Producto
                Dim envR As String = Impresora(2, i).Value
                If Fis1 = True Then envR = "|" & Impresora(1, i).Value.ToString & "|" & Impresora(2, i).Value
                If CDbl(Impresora(0, i).Value) <= 0 Then
                    Resultado = Impr_thfka.SendCmd("@" + Strings.Left(envR, Maxlin))
                Else
                    Dim cprecio As String = Format(PrecioDV, "0.00")
                    Dim cCan As String = Format(CDbl(Impresora(0, i).Value), "0.000")
                    ' Same item layout as the invoice, with "C+" instead of "F+".
                    CmdStr = "G" & printtype & Tasas & cprecio & "||" & cCan & "||" & Strings.Left(ReemP(envR), Maxlin)
                    'IMPRIMIR LOS PRODUCTOS
                    Dim j As Integer = 0
                    'CADA VEZ QUE SE IMPRIMA UN PRODUCTO SE ESPERARA UN MOMENTO
                    Resultado = Impr_thfka.SendCmd(CmdStr)
                    Do
                        Thread.Sleep(60)
                        j += 1
                        If Resultado = False Then Resultado = Impr_thfka.SendCmd(CmdStr)
                    Loop Until Resultado = True Or j = 15
                    If j = 15 And Resultado = False Then
                        TotalWorkBs = TotalDV
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 = True And envR.Length > Maxlin Then
                    Resultado = Impr_thfka.SendCmd("@" & Mid(envR, Maxlin + 1, Maxlin))
                End If
            Next

            Resultado = Impr_thfka.SendCmd("3")
            Thread.Sleep(100)
            If Resultado = False Then
                BIO_CancelTR()
                Return False
            End If

            'imprimir codigo de barras
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then Resultado = Impr_thfka.SendCmd(cbarra)
                End If
            End If

            'imprimir el descuento global si hubiera 
            Dim cprDe As String
            If prdes > 0 Then
                cprDe = Format(prdes, "0.00")
                Resultado = Impr_thfka.SendCmd("GP-*" & cprDe)
                Thread.Sleep(50)
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            'imprimir el recargo global si hubiera 
            If prRec > 0 Then
                cprDe = Format(prRec, "0.00")
                Resultado = Impr_thfka.SendCmd("GP+*" & cprDe)
                Thread.Sleep(50)
                If Resultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                aUXMsg += 1
                Resultado = Impr_thfka.SendCmd("i" & Format(aUXMsg, "00") & Strings.Left(mensajeNuevo, long1))
            End If

            If Cond_pago Then
                Resultado = Impr_thfka.SendCmd("109")
                Thread.Sleep(200)
            Else
                '-----------Terminar la factura con varias formas de pago-----
                'En el multiplePago y el arraycampos esta contenido el multipago y 
                Resultado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Thread.Sleep(200)
            End If

            If Resultado = False Then PFNerror = True
            If PFNerror = False Then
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

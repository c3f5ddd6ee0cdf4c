' Builds fiscal-printer documents by sending command strings through Impr_thfka.SendCmd:
' ACLPP9_LegNotaDebito prints a debit note and BIO_Legal an invoice, both from the rows of a
' DataGridView passed in as Object. Both follow the same order: set up and check the port with
' BIO_Iniciopts, BIO_GetReadStatus and BIO_Checkflagf21, send the customer and header lines, send
' one item command per row, then send "3". After that come an optional barcode, discount,
' surcharge and message lines, then payment through BIO_MediosdePagos or the "109" command. The
' shared PFNerror flag carries failures between steps. When it is clear at the end, the port is
' closed with BIO_Closeport and True is returned; otherwise False is returned, and the early exits
' call BIO_CancelTR first.
Imports System.Math
Imports System.Net.Mail.SmtpClient
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Web.Script.Serialization
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Colegios.ModMain
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports ZXing.OneD

Partial Public Class FiscalPrinters_TheFactory
    ' Variables privadas



    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    '''''''''''''''' F U N C I O N E S    PPL EXPORTACION E IMPRESION


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    'Nota de Debito Completa hasta 400 Caracteres por Producto
    Friend Function ACLPP9_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                                      ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                      ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                      ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                      ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        'Constantes
        Dim i As DataGridView = CType(Obji, DataGridView)

        ' codproc numbers the header lines. As a Short it starts at 0, so the first line sent is
        ' i01 and each added line takes the next number. codmsg is a separate counter for the
        ' message line after the totals, so that line starts again at i01.
        Dim codproc As Short
        Dim codmsg As Short
        'El precio debe ser positivo
        Dim Precio As Double
        'Para almacenar el precio total
        Dim PrTot As Double
        'Para almacenar los decimales de Porcentaje de ivas
        Dim AliIva As Char
        'Estado del envio de comandos
        Dim estado As Boolean
        Dim mto As Double
        ' Max is the length limit for one item description; when Fis3 is set, the characters
        ' beyond it go out as a second @ line.
        Const Max As Integer = 127


        Dim cx As String
        Dim PrnDes As String
        Dim op As String
        'Inicializar el puerto
        BIO_Iniciopts()
        ' A True from BIO_GetReadStatus sets the shared PFNerror flag. After BIO_Checkflagf21 and
        ' a 100 ms pause, a set flag cancels the transaction and returns False before any document
        ' command is sent.
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            ACLPP9_LegNotaDebito = False
            Exit Function
        End If
        Try
            ' Dimc is the width of each header line here (48 characters). An empty or Nothing name
            ' or ID becomes "No Aplica", so iS* (first 34 characters of the name) and iR* (first
            ' 30 of the ID) are always sent, and a failure of either aborts at once.
            Dim Dimc As Integer = 48
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            estado = Impr_thfka.SendCmd("iS*" & Left(clinti, 34))
            If Not estado Then BIO_CancelTR() : ACLPP9_LegNotaDebito = False : Exit Function
            estado = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If Not estado Then BIO_CancelTR() : ACLPP9_LegNotaDebito = False : Exit Function
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            'numeros fiscales desde la app  
            estado = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            ' A failed iF, iI or iD send does not abort right away. It only sets PFNerror, which
            ' is tested after the address and phone lines and before any item is sent.
            If Not estado Then PFNerror = True
            estado = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not estado Then PFNerror = True
            ' iD takes the first six and the last two characters of nota2; for example
            ' "ABCDEFGHIJ" gives "ABCDEFIJ".
            estado = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not estado Then PFNerror = True

            'envio de Direccion
            If diri <> Nothing Then
                ' Header lines are numbered i01, i02 and so on through codproc. The address is
                ' split into lines of at most 48 characters. A second line, holding characters 49
                ' to 96, is added only when the address is longer than 48 characters.
                codproc = codproc + 1
                estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(diri, Dimc))
                If diri.Length > Dimc Then
                    codproc = codproc + 1
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Mid(diri, Dimc + 1, Dimc))
                End If
            End If
            'Envio de Telefono
            If tili <> Nothing Then
                ' The phone line takes the next number, and the "Tlf: " prefix counts toward the
                ' 48-character cut, which leaves 43 characters for the number itself.
                codproc = codproc + 1
                estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left("Tlf: " & tili, Dimc))
            End If

            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                ACLPP9_LegNotaDebito = False
                Exit Function
            End If
            Dim ttl As Double
            Dim row As Integer
            'Se crea el detalle
            For row = 0 To i.Rows.Count - 1
                ' Column 5 holds the tax name. It is matched against DevTaxNameSTR entries 0, 1,
                ' 2, 3 and 5 to give rate codes "0" to "4". Entry 4 is not compared, and any name
                ' that does not match falls back to "0".
                If i.Item(5, row).Value = DevTaxNameSTR(0) Then
                    AliIva = "0"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(1) Then
                    AliIva = "1"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(2) Then
                    AliIva = "2"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(3) Then
                    AliIva = "3"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(5) Then
                    AliIva = "4"
                Else
                    AliIva = "0"
                End If

                ' Column 3 is the unit amount and column 0 the multiplier; for example 12.5 and 2
                ' give a Precio of 25. Precio is used only to set TotalWorkBs when an item finally
                ' fails.
                PrTot = CDbl(i(3, row).Value)
                Precio = CDbl(PrTot * CDbl(i(0, row).Value))

                Dim DesPro As String
                DesPro = i(2, row).Value
                ' With Fis1 set, the column 1 value is put between bars in front of the
                ' description; for example 100 and "Pan" give "|100|Pan".
                If Fis1 = True Then DesPro = "|" & i(1, row).Value.ToString & "|" & i(2, row).Value

                'El precio no puede ser cero
                If CDbl(i(0, row).Value) <= 0 Then
                    'Se crea el detalle
                    estado = Impr_thfka.SendCmd("@" & Left(DesPro, Max))
                Else

                    ' The amount is formatted with two decimals and the quantity with three;
                    ' Format uses the current culture's decimal separator.
                    op = Format(PrTot, "0.00")

                    cx = Format(CDbl(i(0, row).Value), "0.000")
                    ' The item command is "GD+", then the rate code, the amount, "||", the
                    ' quantity, "||", and the description passed through ReemP and cut to 127
                    ' characters. With code 1, amount 12.5 and quantity 2 it begins
                    ' "GD+112.50||2.000||".
                    Dim CmdF9 As String = "G" & "D+" & AliIva & op & "||" & cx & "||" & Left(ReemP(DesPro), Max)
                    Dim contin As Integer = 0

                    estado = Impr_thfka.SendCmd(CmdF9)
                    ' After the first send the loop always waits at least 60 ms, and it resends
                    ' only while the last send failed. The counter stops it at 15, so an item is
                    ' sent at most 16 times. A success on the fifteenth resend leaves estado True,
                    ' and the item stands.
                    Do
                        Threading.Thread.Sleep(60)
                        contin = contin + 1
                        If Not estado Then estado = Impr_thfka.SendCmd(CmdF9)
                    Loop Until estado Or contin = 15

                    ' Only a failure after all resends ends the note here: the status is read, the
                    ' transaction is cancelled and False is returned.
                    If contin = 15 And Not estado Then
                        TotalWorkBs = Precio
                        BIO_GetReadStatus() : BIO_CancelTR()
                        ACLPP9_LegNotaDebito = False
                        Exit Function
                    End If
                End If
                ' With Fis3 set, a description longer than 127 characters sends characters 128 to
                ' 254 as an extra @ line right after the item. This part is not passed through
                ' ReemP.
                If Fis3 And DesPro.Length > Max Then estado = Impr_thfka.SendCmd("@" & Mid(DesPro, Max + 1, Max))
            Next
            'Se carga el total
            estado = Impr_thfka.SendCmd("3")
            ' "3" follows the last item. After a 100 ms pause, a failed send cancels the note.
            System.Threading.Thread.Sleep(100)
            If Not estado Then BIO_CancelTR() : ACLPP9_LegNotaDebito = False : Exit Function


            ' When both Fis5 and SIcodigobarra are set, BIO_CodigoBarra builds a command from
            ' PedNum and "y", and that command is sent only if it is not empty.
            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodigoBarraSI As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarraSI <> "" Then estado = Impr_thfka.SendCmd(CodigoBarraSI)
                End If
            End If
            'Descuento
            If prdes > 0 Then
                ' The discount goes out as GP-* with two decimals; for example prdes 10 becomes
                ' "GP-*10.00". A zero or negative value sends nothing, and a failed send cancels
                ' the note.
                Dim pcd As String = Format(prdes, "0.00")
                estado = Impr_thfka.SendCmd("GP-*" & pcd)
                System.Threading.Thread.Sleep(50)
                If Not estado Then BIO_CancelTR() : ACLPP9_LegNotaDebito = False : Exit Function
            End If

            'Recargo
            If prRec > 0 Then
                ' The surcharge mirrors the discount with GP+*; for example prRec 5.5 becomes
                ' "GP+*5.50".
                Dim pcd As String = Format(prRec, "0.00")
                estado = Impr_thfka.SendCmd("GP+*" & pcd)
                System.Threading.Thread.Sleep(50)
                If Not estado Then BIO_CancelTR() : ACLPP9_LegNotaDebito = False : Exit Function
            End If


            ' A message longer than two characters is printed as line i01, numbered from codmsg
            ' and cut to 48 characters.
            If mensajeNuevo.Length > 2 Then
                codmsg = codmsg + 1
                estado = Impr_thfka.SendCmd("i" & Format(codmsg, "00") & Left(mensajeNuevo, Dimc))
            End If

            ' When Cond_pago is True and NmontoIGTF is zero or less, only the "109" command is
            ' sent. In every other case BIO_MediosdePagos sends the payments from MontosPagados,
            ' MontosPagadosDet, Mipago1, MontoApagar and NmontoIGTF.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    estado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    estado = Impr_thfka.SendCmd("109")
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                estado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            If Not estado Then PFNerror = True
            ' When VlFlag50 is 1, "199" follows the payment. A failure there or in the payment
            ' step sets PFNerror.
            If VlFlag50 = 1 Then estado = Impr_thfka.SendCmd("199")
            If Not estado Then PFNerror = True

            ' On success the port is closed and True is returned. Otherwise BIO_CancelTR is called
            ' only if BIO_GetReadStatus reports True, and False is returned.
            If Not PFNerror Then
                BIO_Closeport()
                ACLPP9_LegNotaDebito = True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                ACLPP9_LegNotaDebito = False
            End If
        Catch ex As Exception
            ' Any exception in the block shows an error message, cancels the transaction, sets
            ' PFNerror and returns False.
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            ACLPP9_LegNotaDebito = False
        End Try
    End Function

    'Factura Completa hasta 400 Caracteres por Producto
    Friend Function BIO_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                                      ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                      ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                      ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                      ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal Ogrupo As Boolean, ByVal NmontoIGTF As Double) As Boolean
        'Constantes
        Dim i As DataGridView = CType(Obji, DataGridView)

        ' These are the same counters as in the debit note. Here header lines are 40 characters
        ' wide (Dimc below); codproc numbers the header and codmsg numbers the lines after the
        ' totals.
        Dim codproc As Short
        Dim codmsg As Short
        'El precio debe ser positivo
        Dim Precio As Double
        'Para almacenar el precio total
        Dim PrTot As Double
        'Para almacenar los decimales de Porcentaje de ivas
        Dim AliIva As Char
        'Estado del envio de comandos
        Dim estado As Boolean
        Dim mto As Double
        Const Max As Integer = 127

        Dim cx As String
        Dim PrnDes As String
        Dim op As String
        'Inicializar el puerto
        BIO_Iniciopts()
        ' This is the same start-up check as in the debit note: a True read status or a set
        ' PFNerror cancels the invoice before anything is printed.
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            BIO_Legal = False
            Exit Function
        End If
        Try
            Dim Dimc As Integer = 40
            ' A VB string compared with Nothing treats Nothing as empty, so the whole customer
            ' block, including address and phone, is skipped when either the name or the ID is
            ' empty. Unlike the debit note, the ID is sent first and the name keeps 40 characters.
            If clinti <> Nothing And cii <> Nothing Then
                estado = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If Not estado Then BIO_CancelTR() : BIO_Legal = False : Exit Function
                estado = Impr_thfka.SendCmd("iS*" & Left(clinti, 40))
                If Not estado Then BIO_CancelTR() : BIO_Legal = False : Exit Function

                ' A name longer than 40 characters adds characters 41 to 80, in upper case, as
                ' line i00.
                If clinti.Length > Dimc Then estado = Impr_thfka.SendCmd("i" & "00" & Mid(UCase(clinti), Dimc + 1, Dimc))

                ' Address lines are 40 characters wide. A 90-character address sends characters 1
                ' to 40 as i01 and 41 to 80 as i02, and the last 10 are not printed.
                If diri <> Nothing Then
                    codproc = codproc + 1
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(diri, Dimc))
                    If diri.Length > Dimc Then
                        codproc = codproc + 1
                        estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Mid(diri, Dimc + 1, Dimc))
                    End If
                End If

                If tili <> Nothing Then
                    codproc = codproc + 1
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left("Tlf: " & tili, Dimc))
                End If
            End If

            ' The transport and boxes lines need more than one character and the seller line more
            ' than two. Each takes the next header number and is cut to 40 characters.
            If Transporte.Length > 1 Then
                codproc = codproc + 1
                estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(Transporte, Dimc))
            End If

            If CajasBul.Length > 1 Then
                codproc = codproc + 1
                estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(CajasBul, Dimc))
            End If

            If vendedor.Length > 2 Then
                codproc = codproc + 1
                estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(vendedor, Dimc))
            End If
            ' For example, two address lines plus phone, transport, boxes and seller bring codproc
            ' to 6, so the sale condition prints as i07 and the message as i08. A credit sale puts
            ' FechaVence after "VENTA A CREDITO,Vence: " within the same 40-character cut.
            If codproc < 9 Then
                codproc = codproc + 1
                If Cond_pago Then
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left("VENTA A CREDITO,Vence: " & FechaVence, Dimc))
                Else
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left("VENTA DE CONTADO", Dimc))
                End If

                If mensajeNuevo.Length > 2 Then
                    codproc = codproc + 1
                    estado = Impr_thfka.SendCmd("i" & Format(codproc, "00") & Left(mensajeNuevo, Dimc))
                End If
            End If
            Threading.Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                BIO_Legal = False
                Exit Function
            End If

            Dim ttl As Double
            Dim row As Integer
            For row = 0 To i.Rows.Count - 1
                ' This is the same tax-name to rate-code mapping as in the debit note.
                If i.Item(5, row).Value = DevTaxNameSTR(0) Then
                    AliIva = "0"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(1) Then
                    AliIva = "1"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(2) Then
                    AliIva = "2"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(3) Then
                    AliIva = "3"
                ElseIf i.Item(5, row).Value = DevTaxNameSTR(5) Then
                    AliIva = "4"
                Else
                    AliIva = "0"
                End If

                PrTot = CDbl(i(3, row).Value)
                Precio = CDbl(PrTot * CDbl(i(0, row).Value))
                Dim PreDesc As String = ""
                ' With Ogrupo set, columns 14, 16 and 17 are appended to the description; 7, "A"
                ' and "B" give " ID (7) A B".
                If Ogrupo Then PreDesc = " ID (" & i(14, row).Value & ") " & i(16, row).Value & " " & i(17, row).Value

                Dim DesPro As String = i(2, row).Value & PreDesc
                If Fis1 = True Then DesPro = "|" & i(1, row).Value.ToString & "|" & i(2, row).Value & PreDesc

                'El precio no puede ser cero
                If CDbl(i(0, row).Value) <= 0 Then
                    'Se crea el detalle
                    estado = Impr_thfka.SendCmd("@" & Left(DesPro, Max))
                Else

                    op = Format(PrTot, "0.00")

                    cx = Format(CDbl(i(0, row).Value), "0.000")
                    ' Invoice items use "GF+" where the debit note uses "GD+". The field layout,
                    ' the 127-character cut and the 15-resend loop below are the same.
                    Dim CmdF9 As String = "G" & "F+" & AliIva & op & "||" & cx & "||" & Left(ReemP(DesPro), Max)
                    Dim contin As Integer = 0

                    estado = Impr_thfka.SendCmd(CmdF9)
                    Do
                        Threading.Thread.Sleep(60)
                        contin = contin + 1
                        If Not estado Then estado = Impr_thfka.SendCmd(CmdF9)
                    Loop Until estado Or contin = 15

                    If contin = 15 And Not estado Then
                        TotalWorkBs = Precio
                        BIO_GetReadStatus() : BIO_CancelTR()
                        BIO_Legal = False
                        Exit Function
                    End If
                End If
                If Fis3 And DesPro.Length > Max Then estado = Impr_thfka.SendCmd("@" & Mid(DesPro, Max + 1, Max))
            Next
            'Se carga el total
            estado = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(100)
            If Not estado Then BIO_CancelTR() : BIO_Legal = False : Exit Function

            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodigoBarraSI As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarraSI <> "" Then estado = Impr_thfka.SendCmd(CodigoBarraSI)
                End If
            End If
            'Descuento
            If prdes > 0 Then
                Dim pcd As String = Format(prdes, "0.00")
                estado = Impr_thfka.SendCmd("GP-*" & pcd)
                System.Threading.Thread.Sleep(50)
                If Not estado Then BIO_CancelTR() : BIO_Legal = False : Exit Function
            End If

            'Recargo
            If prRec > 0 Then
                Dim pcd As String = Format(prRec, "0.00")
                estado = Impr_thfka.SendCmd("GP+*" & pcd)
                System.Threading.Thread.Sleep(50)
                If Not estado Then BIO_CancelTR() : BIO_Legal = False : Exit Function
            End If
            ' The message, already printed as a header line when it was longer than two
            ' characters, is sent again here as i01 from codmsg.
            If mensajeNuevo.Length > 2 Then
                codmsg = codmsg + 1
                estado = Impr_thfka.SendCmd("i" & Format(codmsg, "00") & Left(mensajeNuevo, Dimc))
            End If

            ' MODIFICACION 5
            If Fis8 Then '22/01/2024
                ' With Fis8 set, a line built by ColetillaTasaCambioFiscal from MontoApagar takes
                ' the next codmsg number and is cut to 40 characters.
                codmsg = codmsg + 1
                estado = Impr_thfka.SendCmd("i" & Format(codmsg, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), Dimc))
            End If

            ' Payment, the optional "199" and the final close or cancel work exactly as in the
            ' debit note.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    estado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    estado = Impr_thfka.SendCmd("109")
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                estado = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If Not estado Then PFNerror = True
            If VlFlag50 = 1 Then estado = Impr_thfka.SendCmd("199")
            If Not estado Then PFNerror = True
            If Not PFNerror Then
                BIO_Closeport()
                BIO_Legal = True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                BIO_Legal = False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación,¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            BIO_Legal = False
        End Try

    End Function

End Class

' Drives a fiscal printer through the TfhkaNet library for tasks outside the normal invoice flow:
' reading a cheque's MICR line, choosing amount format patterns from the value of VlFlag21,
' reading S2 status fields, and printing non-fiscal documents. The printing methods follow one
' sequence: BIO_Iniciopts opens the port, BIO_CancelTR runs when BIO_GetReadStatus returns True, a
' line prefixed "80$" starts the document, lines prefixed "800" carry the text, and "810" ends it
' before BIO_Closeport. The value they return comes from the opening and closing commands; results
' of the body lines do not change it. VlFlag21, IdBsFormat, Impr_thfka and the currency values
' Mone, Monex1 and Monex2 are shared with the rest of the class.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns the cheque's MICR text with its first three characters and last character removed
    ''' and each "?" shown as "*", or an empty string when no cheque is in the slip, the read
    ''' command fails, an exception occurs, or the reading matches the unreadable pattern. The port
    ''' is opened here and closed before each return.
    ''' </summary>
    Friend Function BIO_ChequeRead() As String
        Dim Read As Boolean = False
        Dim dataMICR As String = ""
        Dim DatosS6 As TfhkaNet.IF.VE.S6PrinterData

        BIO_Iniciopts()

        'Verificar si el CHeque esta colocado en el Slip

        DatosS6 = Impr_thfka.GetS6PrinterData()

        ' Val turns the Bit_Slip text into a number; anything other than 1, including empty or
        ' non-numeric text that Val reads as 0, is treated as no cheque in the slip.
        If Val(DatosS6.Bit_Slip) <> 1 Then
            MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!",
                   MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
            BIO_ChequeRead = ""
            BIO_Closeport()
            Exit Function
        End If

        Try

            ' MICR data is only requested after this command succeeds; a False result closes the
            ' port and returns an empty string.
            Read = SendCmdToLast("?", 50)

            If Read = True Then
                ' The S7 data is read while the port is still open, and the port is closed only
                ' afterwards.
                Dim DatosMICR As TfhkaNet.IF.VE.S7PrinterData = Impr_thfka.GetS7PrinterData()
                System.Threading.Thread.Sleep(50)
                BIO_Closeport()
                dataMICR = DatosMICR.MICR

                ' This exact pattern is treated as a cheque inserted the wrong way or unreadable;
                ' the user is told to turn it over and an empty string is returned.
                If dataMICR = "---????????-????-????-??-??????????-??-" Then
                    MsgBox("¡Coloque el Cheque Mirando el Lector MICR! e Intente de Nuevo",
                           MsgBoxStyle.Information, "Cheque Alreves o Datos Invalidos")
                    Return ""
                Else
                    'El MICR debe ser = cheq -cta-----?? ,los 3 primer caracteres lo despreciamos
                    dataMICR = Replace(Mid(dataMICR, 4, dataMICR.Length - 4), "?", "*")

                    Return dataMICR

                End If

            Else
                BIO_Closeport()
                BIO_ChequeRead = ""
            End If

        Catch ex As Exception

            BIO_Closeport()
            BIO_ChequeRead = ""
        End Try

    End Function
    ''' <summary>
    ''' Refreshes the flags with BIO_LeerFlagsAll, then sets IdBsFormat to a zero-padded pattern
    ''' chosen by VlFlag21: 1 gives three digits after the point, 2 gives four, 11 gives one, 12
    ''' gives none, 30 gives 14 integer digits and two decimals, and any other value falls back to
    ''' eight integer digits and two decimals.
    ''' </summary>
    Public Sub BIO_Checkflagf21()
        Call BIO_LeerFlagsAll()
        If VlFlag21 = 1 Then
            IdBsFormat = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            IdBsFormat = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            IdBsFormat = "000000000.0"
        ElseIf VlFlag21 = 12 Then
            IdBsFormat = "0000000000"
        ElseIf VlFlag21 = 30 Then
            IdBsFormat = "00000000000000.00"
        Else
            IdBsFormat = "00000000.00"
        End If
    End Sub
    ''' <summary>
    ''' Returns a payment format pattern from VlFlag21 as last set, without calling BIO_LeerFlagsAll
    ''' itself. For 1 and 2 it matches IdBsFormat, but 11, 12, 30 and the default all keep two
    ''' decimals with a wider integer part; for example 11 gives 11 integer digits and 2 decimals
    ''' where IdBsFormat has 9 and 1.
    ''' </summary>
    Private Function DevFormatePayforFlag() As String
        Dim lbisa As String = "0000000000.00"
        If VlFlag21 = 1 Then
            lbisa = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            lbisa = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            lbisa = "00000000000.00"
        ElseIf VlFlag21 = 12 Then
            lbisa = "000000000000.00"
        ElseIf VlFlag21 = 30 Then
            lbisa = "000000000000000.00"
        Else
            lbisa = "0000000000.00"
        End If
        DevFormatePayforFlag = lbisa
    End Function
    ''' <summary>
    ''' Reads one field of the S2 status block: 1 returns NumberPaymentsMade, 2 returns
    ''' QuantityArticles, and any other value returns AmountPayable. It neither opens nor closes the
    ''' port, and any exception yields the text "ER", so callers must check for it before parsing
    ''' the result.
    ''' </summary>
    Friend Function BIO_ReadStatusS2Invoice(ByVal Nquedevuelvo As Integer) As String
        Try
            Dim datosS2 As TfhkaNet.IF.VE.S2PrinterData
            datosS2 = Impr_thfka.GetS2PrinterData()
            System.Threading.Thread.Sleep(50)
            Dim DevRes As String
            If Nquedevuelvo = 1 Then
                DevRes = datosS2.NumberPaymentsMade
            ElseIf Nquedevuelvo = 2 Then
                DevRes = datosS2.QuantityArticles
            Else
                DevRes = datosS2.AmountPayable
            End If
            BIO_ReadStatusS2Invoice = DevRes
        Catch ex As Exception
            BIO_ReadStatusS2Invoice = "ER"
        End Try
    End Function
    ''' <summary>
    ''' Prints an operator cash report from parametros, a "|"-separated list with fixed positions: 1
    ''' operator, 2 start, 3 close, then amounts per currency in groups of main, Monex1, Monex2,
    ''' such as 4–6 cash fund, 7–9 cash balance, 13–15 income and 16–18 outflows. Positions 0 and 35
    ''' are not read. At least 40 fields are needed since index 39 is used; fewer throws inside the
    ''' Try, which shows an error and cancels the document.
    ''' </summary>
    Friend Function BIO_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean
        Dim printOK As Boolean = False
        BIO_Iniciopts()
        ' When BIO_GetReadStatus returns True, BIO_CancelTR clears the printer before this report
        ' starts; BIO_PrintCosas and BIO_ReciboPOS open with the same guard.
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        'isizes = Maxi.caracteres Cuadno es hoja carta normal
        Dim dataarr() As String
        Try


            dataarr = Split(parametros, "|")

            ' Only this opening line's result decides whether to go on; the title is cut to isizes
            ' characters.
            printOK = SendCmdToLast("80$" + Left("INFORME OPERADOR " & dataarr(1), isizes), 50)

            If printOK = False Then
                BIO_Closeport()
                Return False
            End If
            '+++++++++ Datos Factura +++++++++++++
            Call SendCmdToLast("800Fecha de Reporte: " & Main.LblFecaja.Text, 50)

            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            Call SendCmdToLast("800Operador: " & dataarr(1), 50)
            Call SendCmdToLast("800Inicio: " & dataarr(2), 50)
            Call SendCmdToLast("800Cierre: " & dataarr(3), 50)
            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ' Each amount line pads and cuts the label to isizes-18 characters, adds a space, and
            ' right-aligns the value in 17 characters, so the line is exactly isizes wide; with
            ' isizes=40 the label takes 22 columns. An isizes below 18 gives Left a negative
            ' length and throws. Rate lines appear only for rates above zero.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                Call SendCmdToLast("800" & Left("TASA DE CAMBIO " &
                   Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " +
                   My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1)), 17), 50)
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Call SendCmdToLast("800" & Left("TASA DE CAMBIO " &
                      Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " +
                      My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1)), 17), 50)
            End If

            ' The separator is printed only when at least one exchange-rate line was printed
            ' above.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            End If

            ' Comparing the string field with 0 converts it to a number, so an empty or
            ' non-numeric field throws and ends in the Catch; zero or negative amounts are
            ' skipped. A value longer than 17 characters keeps only its last 17.
            If dataarr(4) > 0 Then
                Call SendCmdToLast("800" & Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(4)), 17), 50)
            End If
            If dataarr(5) > 0 Then
                Call SendCmdToLast("800" & Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(5)), 17), 50)
            End If
            If dataarr(6) > 0 Then
                Call SendCmdToLast("800" & Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(6)), 17), 50)
            End If
            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            If dataarr(7) > 0 Then
                Call SendCmdToLast("800" & Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(7)), 17), 50)
            End If
            If dataarr(8) > 0 Then
                Call SendCmdToLast("800" & Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(8)), 17), 50)
            End If
            If dataarr(9) > 0 Then
                Call SendCmdToLast("800" & Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(9)), 17), 50)
            End If
            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            Call SendCmdToLast("800- TOTAL DE TRANSACIONES -", 50)
            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' Main-currency income is printed even when zero, unlike the Monex1 and Monex2 lines
            ' after it; Total Salidas follows the same rule.
            Call SendCmdToLast("800" & Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(13)), 17), 50)

            If dataarr(14) > 0 Then
                Call SendCmdToLast("800" & Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(14)), 17), 50)
            End If
            If dataarr(15) > 0 Then
                Call SendCmdToLast("800" & Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(15)), 17), 50)
            End If

            Call SendCmdToLast("800" & Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(16)), 17), 50)

            If dataarr(17) > 0 Then
                Call SendCmdToLast("800" & Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(17)), 17), 50)
            End If
            If dataarr(18) > 0 Then
                Call SendCmdToLast("800" & Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(18)), 17), 50)
            End If

            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            Call SendCmdToLast("800- CUADRE DE CAJA -", 50)
            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            If dataarr(19) > 0 Then
                Call SendCmdToLast("800" & Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(19)), 17), 50)
            End If
            If dataarr(20) > 0 Then
                Call SendCmdToLast("800" & Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(20)), 17), 50)
            End If
            If dataarr(21) > 0 Then
                Call SendCmdToLast("800" & Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(21)), 17), 50)
            End If

            If dataarr(22) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(22)), 17), 50)
            End If
            If dataarr(23) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(23)), 17), 50)
            End If
            If dataarr(24) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(24)), 17), 50)
            End If

            If dataarr(25) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(25)), 17), 50)
            End If
            If dataarr(26) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(26)), 17), 50)
            End If
            If dataarr(27) > 0 Then
                Call SendCmdToLast("800" & Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(27)), 17), 50)
            End If

            If dataarr(28) > 0 Then
                Call SendCmdToLast("800" & Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(28)), 17), 50)
            End If
            If dataarr(29) > 0 Then
                Call SendCmdToLast("800" & Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(29)), 17), 50)
            End If
            If dataarr(30) > 0 Then
                Call SendCmdToLast("800" & Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(30)), 17), 50)
            End If

            ' Pago Movil reads positions 37–39 and is printed before the lines taken from
            ' positions 31–34.
            If dataarr(37) > 0 Then
                Call SendCmdToLast("800" & Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(37)), 17), 50)
            End If
            If dataarr(38) > 0 Then
                Call SendCmdToLast("800" & Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(38)), 17), 50)
            End If
            If dataarr(39) > 0 Then
                Call SendCmdToLast("800" & Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(39)), 17), 50)
            End If


            ' Por Cobrar, Notas de Crédito, Cheques and Retenciones are printed only in the main
            ' currency.
            If dataarr(31) > 0 Then
                Call SendCmdToLast("800" & Left("Por Cobrar " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(31)), 17), 50)
            End If

            If dataarr(32) > 0 Then
                Call SendCmdToLast("800" & Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(32)), 17), 50)
            End If

            If dataarr(33) > 0 Then
                Call SendCmdToLast("800" & Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(33)), 17), 50)
            End If
            If dataarr(34) > 0 Then
                Call SendCmdToLast("800" & Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(34)), 17), 50)
            End If

            Call SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ' The main-currency total comes from position 36, the Monex1 and Monex2 totals from 10
            ' and 11, and position 12 holds the overall total in the main currency.
            Call SendCmdToLast("800" & Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(36)), 17), 50)

            If dataarr(10) > 0 Then
                Call SendCmdToLast("800" & Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(10)), 17), 50)
            End If
            If dataarr(11) > 0 Then
                Call SendCmdToLast("800" & Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(11)), 17), 50)
            End If
            Call SendCmdToLast("800" & Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) + " " + Right((Space(17) + " " + dataarr(12)), 17), 50)

            ' The return value depends only on this closing command; when it fails,
            ' BIO_GetReadStatus is called before the port is closed.
            printOK = SendCmdToLast("810   ", 50)
            Dim resultBoolean As Boolean = False
            If printOK = False Then
                BIO_GetReadStatus()
                resultBoolean = False
            Else
                resultBoolean = True
            End If
            BIO_Closeport()
            Return resultBoolean
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento",
                       MsgBoxStyle.Critical, "Error al imprimir")
            ' On an exception the open document is cancelled through BIO_CancelTR instead of being
            ' ended with 810.
            BIO_CancelTR()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a titled table from a DataGridView passed as Object: HeadersSTR splits on "|" into
    ''' header lines with empty ones skipped, MatricesDatos lists the grid column indexes to print,
    ''' and MsizesDatos gives each column's width as a percentage of isizes. MsizesDatos needs at
    ''' least as many entries as MatricesDatos, and Dblinea must convert to DataGridView or the
    ''' assignment throws before the Try.
    ''' </summary>
    Friend Function BIO_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        Dim datagrid As DataGridView = Dblinea
        Dim printOK As Boolean = False
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        'isizes = Maxi.caracteres Cuadno es hoja carta normal

        Try
            Dim HeaderArr() As String
            HeaderArr = Split(HeadersSTR, "|")

            printOK = SendCmdToLast("80$" + Left(TituloSTR, isizes), 50)

            If printOK = False Then
                BIO_Closeport()
                Return False
            End If
            Dim i As Integer
            Dim j As Integer
            Dim msize As Integer
            For i = 0 To UBound(HeaderArr)
                If HeaderArr(i) <> "" Then
                    Call SendCmdToLast("800" & Left(HeaderArr(i), isizes), 50)
                End If
            Next
            '+++++++++++IMPRESDION DE DATOS SEGUN GRILLA +++++++++++++
            Dim msize2 As Integer
            ' cols is the last index, so the column loop runs 0 to cols inclusive; cfilas likewise
            ' makes the row loop cover every grid row.
            Dim cols As Integer = UBound(MatricesDatos)
            Dim cfilas As Integer = datagrid.Rows.Count - 1
            Dim arfila(cols) As String

            For j = 0 To cfilas
                Dim StrLinea As String = ""
                msize = cols
                For i = 0 To msize
                    msize2 = MsizesDatos(i)
                    Dim col As Integer = MatricesDatos(i)
                    If msize2 = 0 Then msize2 = 1
                    ' With isizes=40 each percent is 0.4 characters, so a width of 30 gives 12;
                    ' the conversion to Integer rounds, and a width of 0 becomes 1, giving 0.4,
                    ' which rounds to 0 and leaves an empty column.
                    Dim UnoPorCiento As Double = (isizes / 100) 'Rangos de 30% asi da cols=3
                    Dim tmsize As Integer = msize2 * UnoPorCiento
                    Dim vaForizquierda As Boolean = True
                    ' Numeric cells are right-aligned and other cells left-aligned, both padded or
                    ' cut to tmsize; 12.5 at width 8 becomes "    12.5". Each column is followed
                    ' by one space, so a row's length is the sum of widths plus the column count.
                    If IsNumeric(datagrid.Item(col, j).Value) Then
                        arfila(i) = Right((Space(tmsize) & datagrid.Item(col, j).Value), tmsize)
                    Else
                        arfila(i) = Left(datagrid.Item(col, j).Value & Space(tmsize), tmsize)
                    End If

                    StrLinea = StrLinea & arfila(i) & Space(1)

                Next
                ' One grid row becomes one printed line; line results are not checked.
                Call SendCmdToLast("800" & StrLinea, 50)
            Next


            printOK = SendCmdToLast("810   ", 50)
            Dim resultBoolean As Boolean = False
            If printOK = False Then
                BIO_GetReadStatus()

                resultBoolean = False
            Else

                resultBoolean = True
            End If
            BIO_Closeport()
            Return resultBoolean
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento",
                   MsgBoxStyle.Exclamation, "Error al imprimir")
            BIO_CancelTR()

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a text file line by line as a non-fiscal receipt, with detmon as the file path. An
    ''' empty path also equals Nothing in VB string comparison, so both leave through Exit Function
    ''' with the default False, as do a missing file and a file with no content.
    ''' </summary>
    Friend Function BIO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim arfactu() As String

        Dim cntError As Integer = 0
        Dim printOK As Boolean = False
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        If detmon = Nothing Then
            BIO_Closeport()
            Exit Function
        End If

        Try

            Dim fileImpresos As String = detmon


            If My.Computer.FileSystem.FileExists(fileImpresos) = False Then
                BIO_Closeport()
                Return False
            End If
            Dim datoimp As String
            Dim posi As Integer
            Dim sbt As New Text.StringBuilder
            sbt.Length = 0
            ' Read errors are swallowed here and Finally closes file number 1, so a partial read
            ' still prints whatever was collected.
            Try

                FileOpen(1, fileImpresos, OpenMode.Input)
                Dim ArrayFac(6) As String
                Do While Not EOF(1)
                    datoimp = LineInput(1)
                    ' Each line gets a trailing "|" and the text is split on "|" later, so a line
                    ' that itself contains "|" prints as separate lines.
                    sbt.Append(datoimp & "|")

                Loop
                FileClose(1)
            Catch ex As Exception
            Finally

                FileClose(1)

            End Try
            If sbt.ToString = Nothing Then
                BIO_Closeport()
                Return False
            End If
            '++++++++++++++++++
            arfactu = Split(sbt.ToString & "|", "|")

            printOK = SendCmdToLast("80$   ", 50)
            If printOK = False Then
                BIO_Closeport()
                Return False
            End If
            '+++++++++ Datos Factura +++++++++++++

            For posi = 0 To UBound(arfactu) - 1
                ' Each entry is cut to isizes characters. Lines "A" and "B" build "A|B|", plus "|"
                ' gives "A|B||", which splits into A, B, "", ""; the loop stops one short of
                ' UBound, so A, B and one blank line are printed.
                printOK = SendCmdToLast("800" & Left(arfactu(posi), isizes), 50)
                If printOK = False Then
                    ' Failed lines are counted in cntError but do not change the returned value,
                    ' which comes from the closing command.
                    cntError += 1
                End If
            Next

            ' A blank line is printed before the closing command.
            Call SendCmdToLast("800     ", 50)
            printOK = SendCmdToLast("810   ", 50)

            Dim resultBoolean As Boolean = False
            If printOK = False Then
                BIO_GetReadStatus()
                resultBoolean = False
            Else
                resultBoolean = True
            End If
            BIO_Closeport()
            Return resultBoolean
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento",
                       MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False

        End Try

    End Function


End Class

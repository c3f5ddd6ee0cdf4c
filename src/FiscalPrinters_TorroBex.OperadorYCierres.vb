' Prints operator shift cash reports, payment receipts and a test text as printer documents, and
' wraps single printer commands whose replies are turned into Booleans. Each printed report opens
' a document with RIGAbrirDNF, sends it line by line through RIGTextoNF and ends it with
' RIGCerrarDNF. A False from opening or closing makes the method return False, and an exception
' after opening closes the document before returning False. The command wrappers (date and time
' change, item, discount, partial and total close, audit report by number) count as success only
' when the reply, or its first "|"-separated field, is "OK". RIGiniciaPuerto is called first by
' the date, rate and audit methods, but not by the item, discount and close wrappers.
Partial Public Class FiscalPrinters_TorroBex


    ''' <summary>
    ''' Builds the operator report from a "|"-separated parametros string. It reads fields 1 to 34
    ''' and 36 to 39, so a string with fewer fields throws IndexOutOfRange, and a non-numeric amount
    ''' field makes CDbl throw. Both cases land in the Catch.
    ''' </summary>
    Friend Function RIG_OPERADOR(isizes As Short, parametros As String, objtt1 As DataGridView, objtt2 As DataGridView) As Boolean
        If isizes > 70 Then
        Else
        End If

        Dim rtapues As Boolean

        rtapues = RIGAbrirDNF()
        If rtapues = False Then
            Return False
        End If

        Try

            ' Index 0 is never read. Field 1 is the operator, fields 2 and 3 are the start and
            ' close texts, and the remaining fields are amounts printed exactly as given, without
            ' reformatting.
            Dim nprm = Split(parametros, "|")
            RIGTextoNF(Left("INFORME OPERADOR " & nprm(1), isizes))
            If rtapues = False Then
                Return False
            End If
            RIGTextoNF("Fecha de Reporte: " & Main.LblFecaja.Text)
            RIGTextoNF("Fecha de Reporte: " & Main.LblFecaja.Text)
            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("Operador: " & nprm(1))
            RIGTextoNF("Inicio: " & nprm(2))
            RIGTextoNF("Cierre: " & nprm(3))
            RIGTextoNF(StrDup(isizes, "-"))

            ' Exchange-rate lines for the two extra currencies print only when
            ' DevMonedaValorcambioInternaDBL returns a positive rate. They are formatted with
            ' My_Formati using DecTot.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                RIGTextoNF(Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                RIGTextoNF(Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17))
            End If
            ' The separator after the rate block appears only if at least one rate line was
            ' printed, so the report has no empty section.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                RIGTextoNF(StrDup(isizes, "-"))
            End If

            ' Amount lines print only when the field is positive, so zero and negative values are
            ' skipped. The exceptions are the base-currency income and outflow totals, the
            ' base-currency cuadre total and the grand total, which always print.
            If CDbl(nprm(4)) > 0 Then
                ' The label is padded or cut to isizes-18 characters, followed by one space and
                ' the value right-aligned in 17 characters. With isizes 40, that is 22+1+17 = 40.
                ' A value longer than 17 characters loses its leading characters. An isizes below
                ' 18 makes Left throw.
                RIGTextoNF(Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(4), 17))
            End If

            If CDbl(nprm(5)) > 0 Then
                RIGTextoNF(Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(5), 17))
            End If

            If CDbl(nprm(6)) > 0 Then
                RIGTextoNF(Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(6), 17))
            End If
            RIGTextoNF(StrDup(isizes, "-"))
            If CDbl(nprm(7)) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(7), 17))
            End If

            If CDbl(nprm(8)) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(8), 17))
            End If

            If CDbl(nprm(9)) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(9), 17))
            End If
            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("- TOTAL DE TRANSACIONES -")
            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF(Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(13), 17))

            If CDbl(nprm(14)) > 0 Then
                RIGTextoNF(Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(14), 17))
            End If

            If CDbl(nprm(15)) > 0 Then
                RIGTextoNF(Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(15), 17))
            End If

            RIGTextoNF(Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(16), 17))

            If CDbl(nprm(17)) > 0 Then
                RIGTextoNF(Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(17), 17))
            End If

            If CDbl(nprm(18)) > 0 Then
                RIGTextoNF(Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(18), 17))
            End If
            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("- CUADRE DE CAJA -")
            RIGTextoNF(StrDup(isizes, "-"))
            If CDbl(nprm(19)) > 0 Then
                RIGTextoNF(Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(19), 17))
            End If

            If CDbl(nprm(20)) > 0 Then
                RIGTextoNF(Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(20), 17))
            End If


            If CDbl(nprm(21)) > 0 Then
                RIGTextoNF(Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(21), 17))
            End If

            If CDbl(nprm(22)) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(22), 17))
            End If

            If CDbl(nprm(23)) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(23), 17))
            End If

            If CDbl(nprm(24)) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(24), 17))
            End If

            If CDbl(nprm(25)) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(25), 17))
            End If

            If CDbl(nprm(26)) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(26), 17))
            End If

            If CDbl(nprm(27)) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(27), 17))
            End If

            If CDbl(nprm(28)) > 0 Then
                RIGTextoNF(Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(28), 17))
            End If

            If CDbl(nprm(29)) > 0 Then
                RIGTextoNF(Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(29), 17))
            End If

            If CDbl(nprm(30)) > 0 Then
                RIGTextoNF(Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(30), 17))
            End If


            ' Fields 37 to 39 print before fields 31 to 34, so the paper order differs from the
            ' field order.
            If CDbl(nprm(37)) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(37), 17))
            End If

            If CDbl(nprm(38)) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(38), 17))
            End If

            If CDbl(nprm(39)) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(39), 17))
            End If

            If CDbl(nprm(31)) > 0 Then
                RIGTextoNF(Left("Por Cobrar " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(31), 17))
            End If

            If CDbl(nprm(32)) > 0 Then
                RIGTextoNF(Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(32), 17))
            End If


            If CDbl(nprm(33)) > 0 Then
                RIGTextoNF(Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(33), 17))
            End If

            If CDbl(nprm(34)) > 0 Then
                RIGTextoNF(Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(34), 17))
            End If

            RIGTextoNF(StrDup(isizes, "-"))

            ' The cuadre totals come from fields 36, 10 and 11, and the grand total in the base
            ' currency from field 12.
            RIGTextoNF(Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(36), 17))


            If CDbl(nprm(10)) > 0 Then
                RIGTextoNF(Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(10), 17))
            End If

            If CDbl(nprm(11)) > 0 Then
                RIGTextoNF(Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(11), 17))
            End If


            RIGTextoNF(Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nprm(12), 17))

            rtapues = RIGCerrarDNF()
            If rtapues = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ' The document is closed even on failure, so the printer is not left with an open
            ' document.
            RIGCerrarDNF()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a payment receipt from a tab-separated detmon string. The string needs at least ten
    ''' fields (indexes 0 to 9), otherwise the Catch closes the document and returns False.
    ''' </summary>
    Friend Function RIG_ReciboPos(detmon As String, isizes As Short) As Boolean

        If isizes > 70 Then
        Else
        End If

        Dim rtapues As Boolean

        rtapues = RIGAbrirDNF()
        If rtapues = False Then
            Return False
        End If

        Try

            ' The 13-element array is replaced by the Split result, so its declared size places no
            ' limit on the fields.
            Dim nprm(12) As String

            ' In VB, comparing a String to Nothing is also True for "", so both null and empty
            ' input close the document and return the default False.
            If detmon = Nothing Then
                RIGCerrarDNF()
                Exit Function
            End If
            nprm = Split(detmon, Chr(9))
            RIGTextoNF("RECIBO")
            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("   " & "Hemos recibido de:")
            RIGTextoNF(Left(nprm(2).ToUpper, isizes))
            ' idpais is used as the label for the identification text in field 3, with field 1
            ' printed after "ID".
            RIGTextoNF(Left(idpais.ToString & ": " & nprm(3).ToUpper & "  ID " & nprm(1), isizes))
            RIGTextoNF(Left("Por concepto de: " & nprm(0).ToUpper, isizes))
            ' Field 8 is printed here as the paid amount, and it is also subtracted below to get
            ' the remaining debt.
            RIGTextoNF(Left("Documento #: " & nprm(4).ToUpper & " Por " & Mone.ToString & nprm(8), isizes))
            RIGTextoNF(Left("Deuda Inicial " & Mone.ToString & nprm(5).ToUpper & ", Del: " & nprm(6), isizes))
            ' The current-debt line appears only when field 7 is numeric. A non-numeric field 8
            ' counts as 0, so 150 and 40 print 110, while 150 and "x" print 150.
            If IsNumeric(nprm(7)) Then
                Dim tota1 = CDbl(nprm(7))
                Dim tota2 As Double
                If IsNumeric(nprm(8)) Then
                    tota2 = CDbl(nprm(8))
                Else
                    tota2 = 0
                End If
                RIGTextoNF(Left("Deuda Actual " & Mone.ToString & My_Formati(tota1 - tota2, DecTot, 0), isizes))
            End If

            RIGTextoNF("                       ")
            RIGTextoNF(Left("Forma de Pago: " & nprm(9).ToUpper, isizes))
            RIGTextoNF("     ")
            RIGTextoNF("Firma")
            RIGTextoNF("Sello")


            rtapues = RIGCerrarDNF()
            If rtapues = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            RIGCerrarDNF()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a single text, followed by a fixed footer line, inside its own document.
    ''' </summary>
    Friend Function RIGPrintText(TextTest As String) As Boolean

        Dim rtapues As Boolean

        rtapues = RIGAbrirDNF()
        If rtapues = False Then
            Return False
        End If

        Try

            RIGTextoNF(TextTest)

            If rtapues = False Then
                Return False
            End If

            RIGTextoNF("Sistemas DordaBex - Colegios ".ToString & " " & "1.0.58".ToString)

            rtapues = RIGCerrarDNF()
            If rtapues = False Then
                Return False
            End If
            Return True
        Catch ex As Exception

            Return False
        End Try

    End Function
    ''' <summary>
    ''' The port is initialised before the Try, so an exception thrown by RIGiniciaPuerto is not
    ''' caught here.
    ''' </summary>
    Friend Function RIG_CambiatasasIval(t1 As Double, t2 As Double, t3 As Double) As Boolean

        RIGiniciaPuerto()
        Try


            Dim mtasabsv As String
            Dim mtasaitcp As String
            Dim mtasabtcn As String

            ' The Double is first turned into text using the current culture, and then any commas
            ' are removed.
            mtasabsv = Replace(t1, ",", "")
            mtasaitcp = Replace(t2, ",", "")
            mtasabtcn = Replace(t3, ",", "")


            RIG_CambiatasasIval = False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", 64, "Respuesta de Impresora")
            RIG_CambiatasasIval = False
        End Try

    End Function
    ''' <summary>
    ''' Sends a new date and time to the printer and reports True only for an exact "OK" reply.
    ''' </summary>
    Friend Function RIG_CambiarFecha(cfecha As String, chora As String) As Boolean
        RIGiniciaPuerto()
        Try
            cfecha = Replace(cfecha, "/", "")
            ' After the slashes are removed, the first four and last two characters are kept, so
            ' an eight-character ABCDEFGH becomes ABCDGH.
            cfecha = Left(cfecha, 4) & Right(cfecha, 2)

            chora = Replace(chora, ":", "")
            ' After the colons are removed, only the first four characters are kept, so 12:34:56
            ' becomes 1234.
            chora = Left(chora, 4)
            Dim mnresp As String
            mnresp = CambioFechaHora(cfecha, chora)
            ' The thread waits 700 ms after the command before the reply is checked, which blocks
            ' the caller for that time.
            System.Threading.Thread.Sleep(700)
            If mnresp = "OK" Then

                Return True

            Else
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ha ocurrido un error", 64, "Respuesta de Impresora")

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Applies a discount through DescuentoX, passing the description and the ncanti value
    ''' converted to Double. The nprecio parameter is not passed on.
    ''' </summary>
    Private Function RIG_DescuentoPorcen(nprod As String, ncanti As String, nprecio As String) As Boolean 'DESCRIPCION$ PRECIO As DOUBLE, OPCIONALMENTE RESTO%

        Try


            Dim mnresp As String

            ' A non-numeric ncanti makes CDbl throw, and the Catch then returns False.
            mnresp = DescuentoX(nprod, CDbl(ncanti))

            ' The whole reply must equal "OK", unlike the item and close wrappers, which check
            ' only the first "|" field.
            If mnresp = "OK" Then

                Return True

            Else
                Dim vprmt(3) As String
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Registers one fiscal item by passing all four texts unchanged to ItemFiscaL.
    ''' </summary>
    Private Function RIG_ItemProd(nprod As String, ncanti As String, nprecio As String, niva As String) As Boolean 'DESCRIPCION$ PRECIO As DOUBLE, OPCIONALMENTE RESTO%

        Try

            Dim mnresp As String
            mnresp = ItemFiscaL(nprod, ncanti, nprecio, niva)

            ' The reply may carry extra "|"-separated data, and only its first field decides
            ' success.
            Dim vprmt = Split(mnresp, "|")
            If vprmt(0) = "OK" Then

                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Closes the current fiscal document partially. Success requires "OK" in the first "|" field
    ''' of the reply.
    ''' </summary>
    Private Function RIG_CierreParcial() As Boolean

        Try

            Dim mnresp As String

            mnresp = CerrarDocFiscalParcialmente()

            Dim vprmt = Split(mnresp, "|")

            If vprmt(0) = "OK" Then

                Return True

            Else
                Return False
            End If
        Catch ex As Exception

            ' Unlike the total close, a failure here also shows a message box to the user.
            MsgBox("Ha ocurrido un error", 64, "Respuesta de Impresora")

            Return False
        End Try

    End Function

    'CIERRE DOCUMENTO FISCAL TOTAL

    Friend Function RIG_CierreTotal() As Boolean

        Try


            Dim mnresp As String

            ' Closes the current fiscal document completely. Success requires "OK" in the first
            ' "|" field, and exceptions return False silently.
            mnresp = CerrarDocFiscal()

            Dim vprmt = Split(mnresp, "|")

            If vprmt(0) = "OK" Then
                Return True

            Else

                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Asks for the audit memory report between two numbers, sent in the order given by cmdoRDEN.
    ''' </summary>
    Friend Function RIGReport_AuditoriaPNumero(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        RIGiniciaPuerto()

        Try

            ' Both numbers are zero-padded to four digits, so "7" becomes "0007" and non-numeric
            ' text becomes "0000". Longer values such as 12345 are not cut.
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")


            Dim mnresp As String
            mnresp = RepMemoriaAuditoriaxNumero(zeta1, zeta2, cmdoRDEN)

            ' A short 50 ms pause runs before the reply's first "|" field is checked for "OK".
            System.Threading.Thread.Sleep(50)
            Dim vprmt = Split(mnresp, "|")

            If vprmt(0) = "OK" Then

                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", 64, "Respuesta de Impresora")
            Return False
        End Try

    End Function

End Class

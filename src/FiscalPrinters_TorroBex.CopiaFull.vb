' Prints a full copy of an invoice, credit note or debit note as a non-fiscal document on the
' printer. The document is opened with RIGAbrirDNF, and RIGTextoNF then writes each line in order:
' a centered company header, the document heading, customer data, one or two lines per grid row,
' totals and tax bases, payment text and a closing message. RIGCerrarDNF then closes it. The
' column width comes from isizes, and widths above 77 switch to a single-line-per-item layout.
' Only the results of opening and closing decide the return value; a failed close or any exception
' cancels the document with RIGCancelDoc.
Imports System.Text


Partial Public Class FiscalPrinters_TorroBex

    ''' <summary>
    ''' Obji must hold a DataGridView whose rows are read by column index: 0 quantity, 1 and 2
    ''' identifier parts, 3 unit price, 4 amount shown for single units, 5 tax name, 16 discount
    ''' percent. Amounts for discount, surcharge, tax bases and tax are printed as passed in, not
    ''' recomputed. The function returns True only when the document closes successfully.
    ''' </summary>
    Friend Function RIGCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, _
 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
 ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        'Rif,Numero de Factura,Fecha de Factura, Numero de Pedido 
        Dim porcDesc As Double
        Dim i As Boolean = False
        Dim dtg As System.Windows.Forms.DataGridView = Obji
        Dim d As Double
        Dim s As Double
        Dim memline As New StringBuilder
        ' Nothing can be printed until the non-fiscal document is open, so a failed open returns
        ' False before any text is sent.
        i = RIGAbrirDNF()
        If Not i Then : RIGCopiaFull = False : Exit Function : End If

        Try
            'Recorre las lineas de productos
            'torna la cabecera
            i = RIGTextoNF(Space(CInt((isizes - Len("SENIAT")) / 2)) & "SENIAT")
            i = RIGTextoNF(Space(CInt((isizes - Len(RifEmpresa.ToString)) / 2)) & RifEmpresa.ToString)
            ' Left caps the text at isizes, so the computed padding never goes below zero.
            i = RIGTextoNF(Space(CInt((isizes - Len(Left(NombreEmpresa.ToString, isizes))) / 2)) & Left(NombreEmpresa.ToString, isizes))
            i = RIGTextoNF(Space(CInt((isizes - Len(Left(DirEmpresa.ToString, isizes))) / 2)) & Left(DirEmpresa.ToString, isizes))
            i = RIGTextoNF(Space(CInt((isizes - Len(Left(TelEmpresa.ToString, isizes))) / 2)) & Left(TelEmpresa.ToString, isizes))
            i = RIGTextoNF(" ")
            If itipo = 0 Then
                ' "FACTURA: " (9) plus the 8-digit number is 17 characters, so Space(isizes-17)
                ' pushes the number flush to the right edge.
                i = RIGTextoNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                i = RIGTextoNF("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then 'Nota Credito
                ' "NOTA DE CREDITO " and "NOTA DE DEBITO: " are both 16 characters; with the
                ' 8-digit number that accounts for the 24 subtracted.
                i = RIGTextoNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                i = RIGTextoNF("FECHA: " & FechaEmite)
                ' Wide printers get the affected invoice, its date and the printer serial on one
                ' truncated line, while narrow ones use three lines.
                If isizes > 77 Then
                    i = RIGTextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    i = RIGTextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    i = RIGTextoNF(Left("DE FECHA: " & nota2, isizes))
                    i = RIGTextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If

            Else 'Nota Debito
                i = RIGTextoNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                i = RIGTextoNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    i = RIGTextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    i = RIGTextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    i = RIGTextoNF(Left("DE FECHA: " & nota2, isizes))
                    i = RIGTextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))

                End If
            End If

            ' In VB, comparing a string with Nothing treats it as empty, so an empty name is
            ' skipped too.
            If clinti <> Nothing Then
                i = RIGTextoNF("CLIENTE: " & Left(clinti, isizes - 9))
            End If
            If clinti <> Nothing AndAlso clinti.Length > (isizes - 9) Then
                ' The second line takes the name from character isizes-8 onward. With isizes 40,
                ' characters 32 to 71 are printed in upper case and anything past that is dropped.
                i = RIGTextoNF(Mid(UCase(clinti), (isizes - 9) + 1, isizes))
            End If

            If cii <> Nothing Then
                i = RIGTextoNF(Left(IVApais.ToString & ": " & cii, isizes))
            End If
            If diri <> Nothing Then
                i = RIGTextoNF(Left(diri, isizes))
            End If
            ' The address wraps the same way, to a second line holding characters isizes+1 through
            ' 2*isizes.
            If diri <> Nothing AndAlso diri.Length > isizes Then
                i = RIGTextoNF(Mid(diri, isizes + 1, isizes))
            End If
            If tili <> Nothing Then
                i = RIGTextoNF(Left("Tlf: " & tili, isizes))
            End If
            Dim strf As String = ""
            ' The order part is capped at 19 characters plus two spaces (21), which is why the
            ' vendor text is limited to isizes-21.
            strf = Left("Pedido: " & PedNum, 19) & "  "

            If vendedor.Length > 2 Then strf = strf & Left("Vend: " & vendedor, isizes - 21)
            i = RIGTextoNF(strf)
            strf = ""
            ' The bultos part is capped at 15 plus two spaces, and the transport text gets the
            ' remaining isizes-17.
            If CajasBul <> Nothing Then strf = Left("Bultos: " & CajasBul, 15) & "  "
            If Transporte <> "" Then strf = strf & Left("Transp: " & Transporte, isizes - 17)
            ' The line is printed only when bultos or transport added text.
            If strf.Length > 1 Then i = RIGTextoNF(strf)
            If Cond_pago Then i = RIGTextoNF(Left("VENTA A CREDITO,Vence: " & FechaVence, isizes)) Else i = RIGTextoNF("VENTA DE CONTADO")
            i = RIGTextoNF(StrDup(isizes, "-"))
            For dgt As Integer = 0 To dtg.Rows.Count - 1
                Dim porci As String
                ' Column 5 is matched against the four tax names. Index 0 and any unmatched name
                ' are shown as exempt "(E)", and indexes 1 to 3 show rates Iva1 to Iva3.
                If dtg.Item(5, dgt).Value = DevTaxNameSTR(0) Then
                    porci = "(E)"
                ElseIf dtg.Item(5, dgt).Value = DevTaxNameSTR(1) Then
                    porci = Iva1 & "%"
                ElseIf dtg.Item(5, dgt).Value = DevTaxNameSTR(2) Then
                    porci = Iva2 & "%"
                ElseIf dtg.Item(5, dgt).Value = DevTaxNameSTR(3) Then
                    porci = Iva3 & "%"
                Else
                    porci = "(E)"
                End If
                ' porcDesc is declared outside the loop. A non-numeric cell sets it to zero for
                ' this row.
                If IsNumeric(dtg.Item(16, dgt).Value) Then
                    porcDesc = dtg.Item(16, dgt).Value
                Else
                    porcDesc = 0
                End If
                'calcula el total a pagar por linea
                s = CDbl(dtg.Item(3, dgt).Value) - ((CDbl(dtg.Item(3, dgt).Value)) * porcDesc / 100)
                d = (s * CDbl(dtg.Item(0, dgt).Value))
                Dim mnot As String
                Dim IDe As String
                IDe = dtg.Item(2, dgt).Value
                If Fis1 Then
                    ' When Fis1 is set, the column 1 value and a dash are prefixed to the
                    ' description.
                    IDe = dtg.Item(1, dgt).Value.ToString & "-" & dtg.Item(2, dgt).Value
                End If
                ' Each line is tagged "(G)" when taxed or "(E)" when exempt.
                mnot = "(G)"
                If porci = "(E)" Then mnot = "(E)"
                ' Rows with a quantity of zero or less print only their identifier.
                If CDbl(dtg.Item(0, dgt).Value) > 0 Then
                    If isizes > 77 Then
                        ' The fields are 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 + 13 = 80 characters,
                        ' holding quantity, description, tag, discounted unit price and line
                        ' total.
                        i = RIGTextoNF(Right((Space(9) & My_Formati(dtg.Item(0, dgt).Value, 3, 0)), 9) & " " & Left(IDe.ToUpper & Space(38), 38) & " " & mnot & " " & Right(Space(13) & Format(s, "#,##0.00"), 13) & " " & Right(Space(13) & Format(d, "#,##0.00"), 13))
                    Else
                        ' In the narrow layout a single unit prints one line using the column 4
                        ' amount. Other quantities print "qty x price" and then the description on
                        ' its own line.
                        If CDbl(dtg.Item(0, dgt).Value) = 1 Then
                            ' The description width isizes-22, plus the spaced tag (5) and the
                            ' 17-character amount, fills exactly isizes.
                            i = RIGTextoNF(Left(IDe & Space(isizes), isizes - 22) & " " & mnot & " " & Right(Space(17) & Mone.ToString() & Format(CDbl(dtg.Item(4, dgt).Value), "#,##0.00"), 17))
                        Else
                            i = RIGTextoNF(My_Formati(dtg.Item(0, dgt).Value, 3, 0) & " x " & Mone.ToString() & Format(s, "#,##0.00"))
                            ' isizes-4 leaves room for the space and the three-character tag.
                            i = RIGTextoNF(Left(IDe, isizes - 4) & " " & mnot)
                        End If
                    End If
                Else
                    i = RIGTextoNF(Left(IDe, isizes))
                End If

                If porcDesc > 0 Then
                    i = RIGTextoNF("Descuento en Producto " & porcDesc & "% ")
                End If
            Next dgt
            i = RIGTextoNF(StrDup(isizes, "-"))

            ' Each total line pads its label to isizes-18 and appends a space and a 17-character
            ' right-aligned amount.
            i = RIGTextoNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(SubTotal, "#,##0.00"), 17))
            i = RIGTextoNF(StrDup(isizes, "-"))
            ' The discount line appears only for a positive percentage, which is formatted
            ' "00.00", so 5 prints as "05.00".
            If prdes > 0 Then
                Dim ds As String = Format(prdes, "00.00")
                i = RIGTextoNF(Left("DESCUENTO " & ds & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim ds As String = Format(prRec, "00.00")
                i = RIGTextoNF(Left("RECARGO " & ds & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            ' The exempt total and each tax-rate block are printed only when their base is
            ' positive.
            If be > 0 Then
                i = RIGTextoNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(be, "#,##0.00"), 17))
            End If

            If b1 > 0 Then
                i = RIGTextoNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(b1, "#,##0.00"), 17))
                i = RIGTextoNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                i = RIGTextoNF(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(b2, "#,##0.00"), 17))
                i = RIGTextoNF(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                i = RIGTextoNF(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(b3, "#,##0.00"), 17))
                i = RIGTextoNF(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(i3, "#,##0.00"), 17))
            End If

            i = RIGTextoNF(StrDup(isizes, "-"))
            ' The grand total is MontoApagar as given, not a sum of the printed lines.
            i = RIGTextoNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString() & Format(MontoApagar, "#,##0.00"), 17))
            i = RIGTextoNF(StrDup(isizes, "-"))

            ' Credit sales print fixed text instead of the payment detail in det_Pago.
            If Cond_pago Then
                i = RIGTextoNF("VENTA CREDITO")
            Else
                i = RIGTextoNF(det_Pago)

            End If
            i = RIGTextoNF(mensajeNuevo)
            ' A failed close cancels the open document so the printer is not left mid-document.
            i = RIGCerrarDNF()
            If i = False Then
                RIGCancelDoc()
                Return False
            Else
                Return True
            End If

        Catch ex As System.Exception
            ' Any exception during printing shows an error box, cancels the document and returns
            ' False.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            RIGCancelDoc()
            Return False
        End Try
    End Function

End Class

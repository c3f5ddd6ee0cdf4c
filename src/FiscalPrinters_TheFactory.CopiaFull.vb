' Prints a "COPIA" document on the printer through Impr_thfka, one text command per printed line.
' It sends the opening command "80¡COPIA", then lines prefixed "800": customer data, sale
' condition, a header chosen by itipo, one or more lines per grid row, then the subtotal,
' adjustments, tax bases and total. It finishes with the closing command "810". The width isizes
' drives all truncation and padding. The port is prepared by BIO_Iniciopts and closed by
' BIO_Closeport, and an exception shows a message and calls BIO_CancelTR.
Imports TfhkaNet.IF
Partial Public Class FiscalPrinters_TheFactory

    '***********************
    '  C O P I A
    '***********************
    Friend Function BIO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, _
                        ByVal SubTotal As Double, ByVal MontoApagar As Double, _
                        ByVal prdes As Double, ByVal Tot_Desc As Double, _
                        ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                        ByVal clinti As String, ByVal cii As String, _
                        ByVal diri As String, ByVal tili As String, _
                        ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                        ByVal Transporte As String, ByVal CajasBul As String, _
                        ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, _
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                    ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, _
                                        ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                                            ByVal isizes As Int16, ByVal itipo As Int16, _
                                            ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim CalcIva, IvaXreng, Totiva, Bigxr, PRECIO_U As Double
        Dim S, ivasArt As String
        Dim L, i1x As Int32
        Dim cantcar As Integer
        Dim r As Boolean = False
        Dim lar As Boolean
        ' Obji must be a DataGridView. By use, column 0 is the quantity, 3 the unit price, 16 a
        ' discount percentage, 5 the tax class, and 2 (optionally with 1) the printed description.
        Dim I As System.Windows.Forms.DataGridView = Obji
        BIO_Iniciopts()

        ' When BIO_GetReadStatus reports True, BIO_CancelTR runs before the opening command is
        ' sent.
        If BIO_GetReadStatus() Then BIO_CancelTR()
        Try
            ' Only this result and the closing command's result decide the return value; the
            ' results of the line commands in between are not checked.
            r = Impr_thfka.SendCmd("80¡COPIA")

            ' If the opening command fails, nothing more is sent, the port is closed and False is
            ' returned.
            If r = False Then
                BIO_CopiaFull = False
                BIO_Closeport()
                Exit Function
            End If
            ' Comparing a string with Nothing in VB also matches "", so an empty name is skipped.
            ' The first line keeps isizes-9 characters to leave room for the 9-character "CLIENTE:
            ' " label.
            If clinti <> Nothing Then  ' Cliente
                Impr_thfka.SendCmd("800" & "CLIENTE: " & Microsoft.VisualBasic.Strings.Left(clinti, isizes - 9))
            End If
            ' The remainder starts at position isizes-8 and is upper-cased. With isizes 40 and a
            ' 50-character name, line one holds characters 1–31 and this line holds 32–50. Text
            ' beyond isizes further characters is dropped.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then  ' Cliente
                Impr_thfka.SendCmd("800" & Mid(UCase(clinti), isizes - 9 + 1, isizes))
            End If

            If cii <> Nothing Then  ' CEDULA
                Impr_thfka.SendCmd("800" & Left(idpais.ToString + ": " & cii, isizes))
            End If
            If diri <> Nothing Then  ' Direccion
                Impr_thfka.SendCmd("800" & Left(diri, isizes))
            End If
            ' The address gets at most two lines: characters 1..isizes, then isizes+1..2*isizes.
            If diri <> Nothing AndAlso diri.Length > isizes Then  ' Direccion
                Impr_thfka.SendCmd("800" & Mid(diri, isizes + 1, isizes))
            End If
            If tili <> Nothing Then  ' Telefono
                Impr_thfka.SendCmd("800" & Left("Tlf: " & tili, isizes))
            End If

            S = ""
            ' Single-character values are skipped here and for CajasBul; vendedor needs at least
            ' three characters.
            If Transporte.Length > 1 Then

                r = Impr_thfka.SendCmd("800" + Left(Transporte, isizes))
            End If
            If CajasBul.Length > 1 Then

                r = Impr_thfka.SendCmd("800" + Left(CajasBul, isizes))
            End If
            If vendedor.Length > 2 Then

                r = Impr_thfka.SendCmd("800" + Left(vendedor, isizes))
            End If
            If Cond_pago Then
                Impr_thfka.SendCmd("800" & Left("VENTA A CREDITO,Vence: " + FechaVence, isizes))
            Else
                Impr_thfka.SendCmd("800" & "VENTA DE CONTADO")
            End If

            '-----------------Añadir Fecha de Emision----------------'
            If itipo = 0 Then
                ' The padding makes the line exactly isizes wide: 9 label characters + (isizes-17)
                ' spaces + 8 digits. With isizes 40 that is 9+23+8.
                Impr_thfka.SendCmd("800" & "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                ' "NOTA DE CREDITO " is 16 characters, so 16 + (isizes-24) + 8 again equals
                ' isizes.
                Impr_thfka.SendCmd("800" & "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)

                ' Printers wider than 77 columns get the affected-document data on one truncated
                ' line; narrower ones get three lines.
                If isizes > 77 Then
                    Impr_thfka.SendCmd("800" + Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Impr_thfka.SendCmd("800" + Left("FACTURA AFECTADA: " & nota1, isizes))
                    Impr_thfka.SendCmd("800" + Left("DE FECHA: " & nota2, isizes))
                    Impr_thfka.SendCmd("800" + Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If

            Else
                ' Any itipo other than 0 or 1 prints as a debit note.
                Impr_thfka.SendCmd("800" & "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)
                If isizes > 77 Then
                    Impr_thfka.SendCmd("800" + Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Impr_thfka.SendCmd("800" + Left("FACTURA AFECTADA: " & nota1, isizes))
                    Impr_thfka.SendCmd("800" + Left("DE FECHA: " & nota2, isizes))
                    Impr_thfka.SendCmd("800" + Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If

            End If
            '----------------------------------------------------------
            Impr_thfka.SendCmd("800" + StrDup(isizes, "-"))
            Dim y As Int32, a, b, c, ur, ivasr As String
            ' ur holds the rate label. An unrecognised tax class falls back to "(E)", and every
            ' non-exempt rate marks the item "(G)".
            For y = 0 To I.Rows.Count - 1
                If I.Item(5, y).Value = "EXENTO" Then
                    ur = "(E)"
                ElseIf I.Item(5, y).Value = "IVA1" Then
                    ur = Iva1 & "%"
                ElseIf I.Item(5, y).Value = "IVA2" Then
                    ur = Iva2 & "%"
                ElseIf I.Item(5, y).Value = "IVA3" Then
                    ur = Iva3 & "%"
                Else
                    ur = "(E)"
                End If
                ' The unit price is reduced by the row's percentage; a non-numeric column 16
                ' counts as 0. For a price of 100 and 10 the result is 90, and with quantity 3
                ' Mtotal is 270.
                PRECIO_U = CDbl(I.Item(3, y).Value) - CDbl(I.Item(3, y).Value) * If(IsNumeric(I.Item(16, y).Value), CDbl(I.Item(16, y).Value), 0) / 100
                Dim Mtotal As Double = CType(PRECIO_U * CDbl(I.Item(0, y).Value), Double)


                ivasr = I.Item(2, y).Value
                ' With Fis1 set, the column 1 value and a hyphen are prefixed to the description.
                If Fis1 = True Then
                    ivasr = I.Item(1, y).Value.ToString + "-" & I.Item(2, y).Value
                End If
                ivasArt = "(G)"
                If ur = "(E)" Then
                    ivasArt = "(E)"
                End If
                ' Rows with quantity zero or less print only their description, as a comment line.
                If CDbl(I.Item(0, y).Value) <= 0 Then
                    Impr_thfka.SendCmd("800" + Microsoft.VisualBasic.Strings.Left(ivasr, isizes))
                Else
                    If isizes > 77 Then
                        ' The fixed fields total 80 characters: 9 for quantity, 1, 38 for
                        ' description, 1, 3 for class, 1, 13 for unit price, 1, and 13 for total.
                        Impr_thfka.SendCmd("800" & Right(Space(9) + My_Formati(I.Item(0, y).Value, 3, 0), 9) & " " & Left(ivasr.ToUpper + Space(38), 38) & " " & ivasArt & " " & Right(Space(13) + Format(PRECIO_U, "#,##0.00"), 13) & " " & Right(Space(13) + Format(Mtotal, "#,##0.00"), 13))
                    Else
                        ' On narrow paper a single unit prints on one line using column 4 as the
                        ' amount. Other quantities use two lines: "qty x price", then the
                        ' description and class.
                        If CType(I.Item(0, y).Value, Double) = 1 Then
                            Impr_thfka.SendCmd("800" + Left(ivasr + Space(isizes), isizes - 22) & " " & ivasArt & " " & Right(Space(17) + Mone.ToString + (Format(CDbl(I.Item(4, y).Value), "#,##0.00")), 17))
                        Else
                            Impr_thfka.SendCmd("800" + My_Formati(I.Item(0, y).Value, 3, 0) + " " & "x " & Mone.ToString + (Format(PRECIO_U, "#,##0.00")))
                            Impr_thfka.SendCmd("800" + Left(ivasr, isizes - 4) & " " & ivasArt)
                        End If

                    End If
                End If
            Next
            Impr_thfka.SendCmd("800" + StrDup(isizes, "-"))
            ' Total-style lines use a label field of isizes-18 characters, a space and a
            ' 17-character right-aligned amount, which together fill isizes exactly.
            Impr_thfka.SendCmd("800" + Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(SubTotal, "#,##0.00")), 17))
            Impr_thfka.SendCmd("800" + StrDup(isizes, "-"))

            ' Discount and surcharge lines appear only for a positive percentage, shown in the
            ' "00.00" format.
            If prdes > 0 Then
                Dim PorD As String = Format(prdes, "00.00")
                Impr_thfka.SendCmd("800" & Left("DESCUENTO " & PorD & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(Tot_Desc, "#,##0.00")), 17))
            End If
            If prRec > 0 Then
                Dim PorD As String = Format(prRec, "00.00")
                Impr_thfka.SendCmd("800" & Left("RECARGO " & PorD & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(Tot_Recargo, "#,##0.00")), 17))
            End If

            If be > 0 Then
                Impr_thfka.SendCmd("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(be, "#,##0.00")), 17))

            End If
            ' Each rate prints its base and its tax only when the base is positive. The tax amount
            ' prints even if it is zero.
            If b1 > 0 Then ''Base Imponible IVA1

                Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(b1, "#,##0.00")), 17))
                Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(i1, "#,##0.00")), 17))

            End If

            If b2 > 0 Then ''Base Imponible IVA2

                Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(b2, "#,##0.00")), 17))
                Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(i2, "#,##0.00")), 17))

            End If

            If b3 > 0 Then ''Base Imponible IVA3

                Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(b3, "#,##0.00")), 17))
                Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(i3, "#,##0.00")), 17))

            End If

            Impr_thfka.SendCmd("800" + StrDup(isizes, "-"))

            ' The total line uses the "800" prefix only above 78 columns; narrower printers get
            ' "80*".
            If isizes > 78 Then
                Impr_thfka.SendCmd("800" + Left("TOTAL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(MontoApagar, "#,##0.00")), 17))
            Else
                Impr_thfka.SendCmd("80*" + Left("TOTAL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + (Format(MontoApagar, "#,##0.00")), 17))
            End If
            Impr_thfka.SendCmd("800" + StrDup(isizes, "-"))


            If Cond_pago Then
                Impr_thfka.SendCmd("800" + "VENTA CREDITO")
            Else
                ' For cash sales the payment detail text is printed upper-cased.
                Impr_thfka.SendCmd("800" + det_Pago.ToUpper)
            End If


            ' mensajeNuevo is sent without truncation to isizes.
            Impr_thfka.SendCmd("800" + mensajeNuevo)

            If isizes > 78 Then
                ' Both widths send the same closing command; its result becomes the function's
                ' return value.
                r = Impr_thfka.SendCmd("810   ")
            Else
                r = Impr_thfka.SendCmd("810   ")
            End If

            Dim bz As Boolean = False
            ' On failure BIO_GetReadStatus is called and its result discarded. The port is closed
            ' in both cases before returning.
            If r = False Then
                BIO_GetReadStatus()
                bz = False
            Else
                bz = True
            End If
            BIO_Closeport()
            Return bz


        Catch ex As Exception
            ' Any exception shows the message box, calls BIO_CancelTR and returns False.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function


End Class

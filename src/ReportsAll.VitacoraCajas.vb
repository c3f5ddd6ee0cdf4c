' Reads text files from the company folder under RutaMain and EmpFolder and turns them into either
' the Lreports grid or pipe-delimited strings. Inf_RepVitacoPorCajasUserMoneyI rebuilds Dbh with
' 26 columns, loads the rpfullallxf10_ file, optionally filters by user and then calls
' SumaRepMoneyVitacora. The three Get functions each read one file and return matching lines
' joined by vbCrLf, or "" when the file is missing or reading fails. Every method reads through
' file number 1 and closes it before returning, so none can run while another reader holds that
' number open.
Partial Public Class ReportsAll
    '//Reporte de Vitacora por usuario
    Friend Function Inf_RepVitacoPorCajasUserMoneyI(ByVal nfile As String, ByVal nuserm As String, ByVal ilop As Short) As Boolean
        ' The report file is picked by nfile alone; the user filter is applied per line further
        ' down.
        Dim lfileIN As String = RutaMain.ToString & EmpFolder &
                                "Servicios\rpfullallxf10_" & nfile & ".Res"
        ' Returning 0 from a Boolean function yields False, the same result as an empty report.
        If Not My.Computer.FileSystem.FileExists(lfileIN) Then Return 0

        Dim lb As New System.Text.StringBuilder
        Lreports.lblmor.Text = ""

        Try
            With Lreports.Dbh
                ' The integer first argument becomes the column name ("0", "1", …) and the second
                ' becomes the header, so columns can be addressed both by index and by that name.
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(0, "Fecha")
                .Columns.Add(1, "Concepto")

                ' Each payment type gets three columns, one for each currency held in Mone, Monex1
                ' and Monex2. Later payment types only get a Mone column.
                .Columns.Add(2, "Fondo Caja " & Mone.ToString)
                .Columns.Add(3, "Fondo Caja " & Monex1.ToString)
                .Columns.Add(4, "Fondo Caja " & Monex2.ToString)

                .Columns.Add(5, "Efectivo " & Mone.ToString)
                .Columns.Add(6, "Efectivo " & Monex1.ToString)
                .Columns.Add(7, "Efectivo " & Monex2.ToString)

                .Columns.Add(8, "T. Débito " & Mone.ToString)
                .Columns.Add(9, "T. Débito " & Monex1.ToString)
                .Columns.Add(10, "T. Débito " & Monex2.ToString)

                .Columns.Add(11, "T. Crédito " & Mone.ToString)
                .Columns.Add(12, "T. Crédito " & Monex1.ToString)
                .Columns.Add(13, "T. Crédito " & Monex2.ToString)

                .Columns.Add(14, "Transferencias " & Mone.ToString)
                .Columns.Add(15, "Transferencias " & Monex1.ToString)
                .Columns.Add(16, "Transferencias " & Monex2.ToString)

                .Columns.Add(17, "Por Cobrar " & Mone.ToString)
                .Columns.Add(18, "Notas de Crédito " & Mone.ToString)
                .Columns.Add(19, "Cheques " & Mone.ToString)
                .Columns.Add(20, "Retenciones " & Mone.ToString)
                .Columns.Add(21, "No definido " & Mone.ToString)
                ' Column 22 receives x1(0) unformatted. It is left-aligned because it is not in
                ' the alignment list below.
                .Columns.Add(22, "Simbolo ")
                .Columns.Add(23, "Pago Movil " & Mone.ToString)
                .Columns.Add(24, "Pago Movil " & Monex1.ToString)
                .Columns.Add(25, "Pago Movil " & Monex2.ToString)

                ' MiddleRight also drives Lreports.ExportarPdf, which right-anchors exactly these
                ' columns in the PDF.
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The file is read line by line. A line that does not parse leaves the grid holding
            ' only the rows added so far.
            FileOpen(1, lfileIN, OpenMode.Input)
            Do While Not EOF(1)
                Dim x(29) As String
                lb.Length = 0
                lb.Append(LineInput(1))
                ' The first character of every line is dropped before splitting on "|".
                x = Split(Mid(lb.ToString(), 2), "|")
                Dim ix As Boolean = False
                ' Lines tagged "**" carry one extra leading field. Shifting everything left by one
                ' makes x1 line up with untagged lines, so x(1) becomes x1(0).
                If x(0) = "**" Then
                    ix = True
                End If
                Dim x1(29) As String
                If ix Then
                    x1(0) = x(1)
                    x1(1) = x(2)
                    x1(2) = x(3)
                    x1(3) = x(4)
                    x1(4) = x(5)
                    x1(5) = x(6)
                    x1(6) = x(7)
                    x1(7) = x(8)
                    x1(8) = x(9)
                    x1(9) = x(10)
                    x1(10) = x(11)
                    x1(11) = x(12)
                    x1(12) = x(13)
                    x1(13) = x(14)
                    x1(14) = x(15)
                    x1(15) = x(16)
                    x1(16) = x(17)
                    x1(17) = x(18)
                    x1(18) = x(19)
                    x1(19) = x(20)
                    x1(20) = x(21)
                    x1(21) = x(22)
                    x1(22) = x(23)
                    x1(23) = x(24)
                    ' Trailing fields are copied only when present. x1 keeps its 30 slots in this
                    ' branch, so absent fields stay Nothing.
                    If UBound(x) >= 25 Then x1(24) = x(25)
                    If UBound(x) >= 26 Then x1(25) = x(26)
                    If UBound(x) >= 27 Then x1(26) = x(27)
                    If UBound(x) >= 28 Then x1(27) = x(28)
                    If UBound(x) >= 29 Then x1(28) = x(29)
                    If UBound(x) >= 30 Then x1(29) = x(30)
                Else
                    ' Untagged lines use the split result directly, so UBound(x1) is the actual
                    ' field count.
                    x1 = x
                End If

                Dim lshow As Boolean = True

                ' An empty nuserm shows every line. Otherwise ilop = 0 matches the user against
                ' field 3 and any other ilop matches it against field 2.
                If nuserm <> "" Then
                    If ilop = 0 Then
                        If nuserm <> x1(3) Then lshow = False
                    Else
                        If nuserm <> x1(2) Then lshow = False
                    End If
                End If

                ' These fill the three Pago Movil columns (23–25). They fall back to 0 when the
                ' field is absent or not numeric.
                Dim ib, ie, id As Double
                ib = 0 : ie = 0 : id = 0
                If UBound(x1) >= 25 AndAlso IsNumeric(x1(25)) Then ib = CDbl(x1(25))
                If UBound(x1) >= 26 AndAlso IsNumeric(x1(26)) Then ie = CDbl(x1(26))
                If UBound(x1) >= 27 AndAlso IsNumeric(x1(27)) Then id = CDbl(x1(27))

                ' The mapping is x1(1) to Fecha, x1(4) to Concepto, x1(5)…x1(24) to columns 2–21
                ' and x1(0) to column 22. A non-numeric value in fields 5–24 makes CDbl throw,
                ' which ends the whole load with False.
                If lshow Then Lreports.Dbh.Rows.Add(x1(1), x1(4), My_Formati(CDbl(x1(5)), DecTot, 1), My_Formati(CDbl(x1(6)), DecTot, 1), My_Formati(CDbl(x1(7)), DecTot, 1),
      My_Formati(CDbl(x1(8)), DecTot, 1), My_Formati(CDbl(x1(9)), DecTot, 1), My_Formati(CDbl(x1(10)), DecTot, 1),
      My_Formati(CDbl(x1(11)), DecTot, 1), My_Formati(CDbl(x1(12)), DecTot, 1), My_Formati(CDbl(x1(13)), DecTot, 1),
      My_Formati(CDbl(x1(14)), DecTot, 1), My_Formati(CDbl(x1(15)), DecTot, 1), My_Formati(CDbl(x1(16)), DecTot, 1),
      My_Formati(CDbl(x1(17)), DecTot, 1), My_Formati(CDbl(x1(18)), DecTot, 1), My_Formati(CDbl(x1(19)), DecTot, 1),
      My_Formati(CDbl(x1(20)), DecTot, 1), My_Formati(CDbl(x1(21)), DecTot, 1), My_Formati(CDbl(x1(22)), DecTot, 1),
     My_Formati(CDbl(x1(23)), DecTot, 1), My_Formati(CDbl(x1(24)), DecTot, 1), x1(0),
    My_Formati(ib, DecTot, 1), My_Formati(ie, DecTot, 1), My_Formati(id, DecTot, 1))
            Loop
            FileClose(1)
            ' Totals are computed only after the file is closed and every row is in the grid.
            SumaRepMoneyVitacora()
            ' True requires at least one row to survive the user filter.
            If Lreports.Dbh.RowCount > 0 Then Return True Else Return False
        Catch ex As Exception
            ' Closing here frees file number 1 for the next report call after a parse error.
            FileClose(1)
            Return 0
        End Try
    End Function


    '//Transacciones de Usario
    Public Function GetUserTransSess(ByVal nCombinaUserStation As String, ByVal nfecha As String) As String
        Dim lfile As String
        ' There is one file per date, with "/" in nfecha turned into "-" so the date can appear in
        ' the file name.
        lfile = RutaMain.ToString & EmpFolder &
                               "Servicios\Altrxs_" & Replace(nfecha, "/", "-") & ".hab"
        If Not My.Computer.FileSystem.FileExists(lfile) Then Return ""

        Try
            FileOpen(1, lfile, OpenMode.Input)

            Dim cEtiqs As String = ""
            Do While Not EOF(1)
                Dim s As String
                s = LineInput(1)
                ' Only lines starting with "Ü" are transactions; every other line is ignored.
                If Microsoft.VisualBasic.Left(s, 1) = "Ü" Then
                    Dim ss() As String
                    ss = Split(Mid(s, 2), "|")
                    ' At least nine fields are needed because fields 0 through 6 are read.
                    If UBound(ss) > 7 Then
                        Dim lcont As Boolean = False
                        ' The caller may pass either field 3 alone or fields 2 and 3 concatenated.
                        ' For example, "A" & "B" matches "AB".
                        If ss(3) = nCombinaUserStation Then
                            lcont = True
                        Else
                            Dim sscomb As String = ss(2) & ss(3)
                            If nCombinaUserStation = sscomb Then lcont = True
                        End If

                        If lcont Then
                            Dim cc As String, ch As String
                            ' A "-" in field 0 puts the formatted amount in the last output column
                            ' and "0" in the third. Otherwise the placement is reversed.
                            If ss(0) = "-" Then
                                cc = My_Formati(CDbl(ss(6)), DecTot, 1)
                                ch = 0
                            Else
                                cc = 0
                                ch = My_Formati(CDbl(ss(6)), DecTot, 1)
                            End If
                            ' Each output line is field 4, field 5, then the two amount columns.
                            cEtiqs = cEtiqs & ss(4) & "|" & ss(5) & "|" & ch & "|" & cc & vbCrLf
                        End If
                    End If
                End If
            Loop

            FileClose(1)
            Return cEtiqs
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function

    '//Transacciones de Usario
    Public Function GetUserOtherPay(ByVal nuserm As String, ByVal nfile As String, ByVal nexacta As String, ByVal ilop As Short) As String
        Dim lfile As String, rutarchi As String = RutaMain.ToString & EmpFolder & "Cuentas\VitUs\"
        ' The VitUs folder is created even when the requested file turns out not to exist.
        If My.Computer.FileSystem.DirectoryExists(rutarchi) = False Then My.Computer.FileSystem.CreateDirectory(rutarchi)
        ' The file name is nfile with every "/" and "-" removed, followed by nuserm and
        ' "pvitus.pvt".
        lfile = rutarchi & Replace(Replace(nfile, "/", ""), "-", "") & nuserm & "pvitus.pvt"
        Dim lb As New System.Text.StringBuilder
        If Not My.Computer.FileSystem.FileExists(lfile) Then Return ""

        Try
            FileOpen(1, lfile, OpenMode.Input)

            Dim Strx As String = ""
            Do While Not EOF(1)
                Dim s(15) As String
                lb.Length = 0 : lb.Append(LineInput(1))
                ' Fields in this file are separated by the four-character token "|i¢|", not by a
                ' plain "|".
                s = Split(Mid(lb.ToString, 2), "|i¢|")
                Dim lcont As Boolean = True

                ' A non-empty nexacta keeps only lines whose field 0 equals it exactly.
                If nexacta <> "" Then
                    If nexacta <> s(0) Then
                        lcont = False
                    End If
                End If
                Dim cc0, cc1, cc2, cc3, cc4, cc5, cc6, ch3 As String
                Dim ch0, ch1, ch2 As Double
                ' These CDbl conversions run before any filter. A non-numeric field 8, 11 or 12 on
                ' any line makes the whole call return "".
                cc0 = s(0) : cc1 = s(1) : cc2 = s(4) : cc3 = s(9) : cc4 = s(7) : cc5 = s(5) : cc6 = s(10) : ch0 = CDbl(s(8)) : ch1 = CDbl(s(11))
                ch2 = CDbl(s(12)) : ch3 = s(13) : Dim cftrlocal As String = s(14)
                ' Field 2 selects the kind. ilop 0 takes kind 12 except "PAGO MOVIL", 1 takes kind
                ' 13, 2 takes kind 14, and 3 takes only the "PAGO MOVIL" lines of kind 12. Any
                ' other ilop keeps every kind.
                If ilop = 0 Then
                    If Val(s(2)) <> 12 Then lcont = False
                    If UCase(s(4)) = "PAGO MOVIL" Then lcont = False
                ElseIf ilop = 1 Then
                    If Val(s(2)) <> 13 Then lcont = False
                ElseIf ilop = 2 Then
                    If Val(s(2)) <> 14 Then lcont = False
                ElseIf ilop = 3 Then
                    If Val(s(2)) <> 12 Then lcont = False
                    If UCase(s(4)) <> "PAGO MOVIL" Then lcont = False
                    ' Pago Movil lines store their values in different positions, so output
                    ' columns 4–9 are reloaded from other fields.
                    cc2 = s(0) : cc3 = s(4) : cc4 = s(8) : cc5 = s(6) : cc6 = s(9) : ch0 = CDbl(s(5)) : ch1 = CDbl(s(11))
                    ch2 = CDbl(s(12)) : ch3 = s(13) : cftrlocal = s(14)
                End If
                If lcont Then
                    Dim ingr As String = "Ingreso", negat As String = ""
                    ' A "-" in field 3 marks an outflow. Only the first amount gets the minus
                    ' sign.
                    If s(3) = "-" Then negat = "-" : ingr = "Egreso"
                    ' The output line has 13 pipe-separated fields, with the three amounts
                    ' formatted to DecTot decimals.
                    Strx = Strx & cc0 & "|" & cc1 & "|" & ingr & "|" & cc2 & "|" & cc3 & "|" & cc4 & "|" & cc5 & "|" & cc6 & "|" & negat & My_Formati(ch0, DecTot, 1) & "|" & My_Formati(ch1, DecTot, 1) & "|" & My_Formati(ch2, DecTot, 1) & "|" & ch3 & "|" & cftrlocal & vbCrLf
                End If
            Loop

            FileClose(1)
            Return Strx
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function

    '//Cuadre de Cajas para el Usuario 
    Public Function GetUserCuadreCaja(ByVal nuserlo As String, ByVal nfecha As String) As String
        ' "Caja Unica" means the shared file that has no user part in its name.
        If nuserlo = "Caja Unica" Then nuserlo = ""
        Dim lfile As String
        lfile = RutaMain.ToString & EmpFolder & "Servicios\NOpe_" & nuserlo &
                                Replace(nfecha, "/", "-") & ".hab"

        If Not My.Computer.FileSystem.FileExists(lfile) Then Return ""

        Try
            FileOpen(1, lfile, OpenMode.Input)

            Dim Strx As String = ""
            Do While Not EOF(1)
                Dim s As String
                s = LineInput(1)
                ' Lines starting with "Ã" are skipped.
                If Microsoft.VisualBasic.Left(s, 1) = "Ã" Then
                ElseIf Microsoft.VisualBasic.Left(s, 1) = "Ü" Then
                    Dim ss() As String
                    ' This file separates fields with "ø".
                    ss = Split(Mid(s, 2), "ø")
                    ' Lines need at least 12 fields. Lines with fewer than 16 are padded, and the
                    ' added Nothing slots concatenate as empty text, so every "x21" line has 16
                    ' values.
                    If UBound(ss) > 10 Then
                        If UBound(ss) < 15 Then ReDim Preserve ss(15)
                        Strx = Strx & "x21|" & ss(0) & "|" & ss(1) & "|" & ss(2) & "|" & ss(3) & "|" & ss(4) & "|" & ss(5) & "|" & ss(6) &
                                      "|" & ss(7) & "|" & ss(8) & "|" & ss(9) & "|" & ss(10) & "|" & ss(11) & "|" & ss(12) &
                                      "|" & ss(13) & "|" & ss(14) & "|" & ss(15) & vbCrLf
                    End If
                Else
                    ' Any other line needs at least three fields. Those three are joined by "*~"
                    ' after each "|" is replaced with "Çç", so a reader splitting on "|" sees a
                    ' single field after the "x22" tag.
                    Dim ss() As String
                    ss = Split(Mid(s, 2), "ø")
                    If UBound(ss) > 1 Then Strx = Strx & "x22|" & Replace(ss(0), "|", "Çç") & "*~" & Replace(ss(1), "|", "Çç") & "*~" & Replace(ss(2), "|", "Çç") & vbCrLf
                End If
            Loop

            ' The tags "x21" and "x22" let the caller tell the two kinds of line apart in the
            ' returned string.
            FileClose(1)
            Return Strx
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function

End Class

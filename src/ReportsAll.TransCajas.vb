' Loads a tab-separated cash-register transfer file into the Lreports.Dbh grid, one row per line,
' optionally keeping only the lines of one date. The grid columns are rebuilt on every call before
' the file is read, so the row values are placed by column position. Lines that start with "*"
' carry one extra leading field, and their fields are mapped to columns differently from plain
' lines. After the read, SumaRepTrMoney is called, and the function returns True only if the grid
' then holds rows.
Option Strict Off
Option Explicit On
Partial Public Class ReportsAll
	
	
	
	''' <summary>
	''' Returns False, without touching the grid, when the file is missing, and also when no row is
	''' left or a line fails to parse; an empty fechaexacta keeps every line.
	''' </summary>
	Friend Function Inf_RepTranscajasMoney(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
		Dim Narch As String
		Dim Tex As New System.Text.StringBuilder()
        ' The path is a plain concatenation, so nfile "05" reads "...Servicios\Nsicpall05.Res"
        ' under RutaMain and EmpFolder.
        Narch = RutaMain.ToString & EmpFolder & "Servicios\Nsicpall" & nfile & ".Res"
        If My.Computer.FileSystem.FileExists(Narch) = False Then
            Return False
        End If
        ' This is cleared only after the file is found, so a message from an earlier failed call
        ' stays visible when the file is missing.
        Lreports.lblmor.Text = ""
		' Columns are cleared along with rows, so the layout below always starts from an empty
		' grid.
		Lreports.Dbh.Columns.Clear()
		Lreports.Dbh.Rows.Clear()
		' Under Option Strict Off the integer is passed as the column name, giving names "0"
		' through "26", while the second argument is the header text.
		Lreports.Dbh.Columns.Add(CInt(0), "Fecha")
		Lreports.Dbh.Columns.Add(CInt(1), "Equipo")
		Lreports.Dbh.Columns.Add(CInt(2), "Operador")
		Lreports.Dbh.Columns.Add(CInt(3), "Fondo Caja " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(4), "Fondo Caja " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(5), "Fondo Caja " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(6), "Efectivo " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(7), "Efectivo " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(8), "Efectivo " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(9), "T. Débito " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(10), "T. Débito " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(11), "T. Débito " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(12), "T. Crédito " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(13), "T. Crédito " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(14), "T. Crédito " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(15), "Transferencias " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(16), "Transferencias " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(17), "Transferencias " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(18), "Pago Movil " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(19), "Pago Movil " & Monex1.ToString)
		Lreports.Dbh.Columns.Add(CInt(20), "Pago Movil " & Monex2.ToString)
		Lreports.Dbh.Columns.Add(CInt(21), "Por Cobrar " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(22), "Notas de Crédito " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(23), "Cheques " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(24), "Retenciones " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(25), "No definido " & Mone.ToString)
		Lreports.Dbh.Columns.Add(CInt(26), "Process ")

		' Only the amount columns 3 to 25 are right-aligned; the date, device, operator and
		' Process columns keep the default alignment.
		Lreports.Dbh.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Lreports.Dbh.Columns.Item(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		Try
            ' File number 1 is fixed, and both the normal path and the Catch close it.
            FileOpen(1, Narch, OpenMode.Input) 'Abre el archivo en modo de Lectura
            Do While Not (EOF(1))
                ' Split replaces this array, so its declared size sets no limit on the fields
                ' read.
                Dim warray1(30) As String
                Tex.Length = 0
                ' Six tabs are appended so Split yields six extra elements past the line's own
                ' fields; those padded elements are empty strings, which CDbl rejects, so every
                ' amount field read must still be present in the line itself.
                Tex.Append(LineInput(1) & StrDup(6, vbTab))
                warray1 = Split(Tex.ToString, vbTab)
                Dim esproc As Boolean = False
                Dim proce As Boolean = True
                ' The date field is field 0 on plain lines and field 1 on "*" lines, since the
                ' marker occupies field 0.
                Dim fproc As String = warray1(0)
                If warray1(0) = "*" Then
                    esproc = True
                    fproc = warray1(1)
                End If

                ' The match is an exact text comparison with no date parsing, so fechaexacta
                ' "05/03/2024" skips a line dated "5/3/2024".
                If fechaexacta <> "" Then
                    If fechaexacta <> fproc Then
                        proce = False
                    End If
                End If

                If proce Then
                    If esproc Then
                        ' On "*" lines, fields 1 to 18 fill columns 0 to 17, fields 24 to 26 fill
                        ' the three mobile-payment columns, and fields 19 to 23 fill columns 21 to
                        ' 25; this gives 26 values, so column 26 is left empty and the line needs
                        ' at least 27 fields.
                        Lreports.Dbh.Rows.Add(warray1(1), warray1(2), warray1(3),
                                          My_Formati(CDbl(warray1(4)), DecTot),
                                          My_Formati(CDbl(warray1(5)), DecTot),
                                          My_Formati(CDbl(warray1(6)), DecTot),
                                          My_Formati(CDbl(warray1(7)), DecTot),
                                          My_Formati(CDbl(warray1(8)), DecTot),
                                          My_Formati(CDbl(warray1(9)), DecTot),
                                          My_Formati(CDbl(warray1(10)), DecTot),
                                          My_Formati(CDbl(warray1(11)), DecTot),
                                          My_Formati(CDbl(warray1(12)), DecTot),
                                          My_Formati(CDbl(warray1(13)), DecTot),
                                          My_Formati(CDbl(warray1(14)), DecTot),
                                          My_Formati(CDbl(warray1(15)), DecTot),
                                          My_Formati(CDbl(warray1(16)), DecTot),
                                          My_Formati(CDbl(warray1(17)), DecTot),
                                          My_Formati(CDbl(warray1(18)), DecTot),
                                          My_Formati(CDbl(warray1(24)), DecTot),
                                          My_Formati(CDbl(warray1(25)), DecTot),
                                          My_Formati(CDbl(warray1(26)), DecTot),
                                          My_Formati(CDbl(warray1(19)), DecTot),
                                          My_Formati(CDbl(warray1(20)), DecTot),
                                          My_Formati(CDbl(warray1(21)), DecTot),
                                          My_Formati(CDbl(warray1(22)), DecTot),
                                          My_Formati(CDbl(warray1(23)), DecTot)
                                          )
                    Else
                        ' On plain lines, fields 0 to 17 fill columns 0 to 17, the three
                        ' mobile-payment columns get a formatted zero, and fields 18 to 23 fill
                        ' columns 21 to 26, which puts field 23 in the Process column.
                        Lreports.Dbh.Rows.Add(warray1(0), warray1(1), warray1(2),
                                          My_Formati(CDbl(warray1(3)), DecTot),
                                          My_Formati(CDbl(warray1(4)), DecTot),
                                          My_Formati(CDbl(warray1(5)), DecTot),
                                          My_Formati(CDbl(warray1(6)), DecTot),
                                          My_Formati(CDbl(warray1(7)), DecTot),
                                          My_Formati(CDbl(warray1(8)), DecTot),
                                          My_Formati(CDbl(warray1(9)), DecTot),
                                          My_Formati(CDbl(warray1(10)), DecTot),
                                          My_Formati(CDbl(warray1(11)), DecTot),
                                          My_Formati(CDbl(warray1(12)), DecTot),
                                          My_Formati(CDbl(warray1(13)), DecTot),
                                          My_Formati(CDbl(warray1(14)), DecTot),
                                          My_Formati(CDbl(warray1(15)), DecTot),
                                          My_Formati(CDbl(warray1(16)), DecTot),
                                          My_Formati(CDbl(warray1(17)), DecTot),
                                          My_Formati(0, DecTot),
                                          My_Formati(0, DecTot),
                                          My_Formati(0, DecTot),
                                          My_Formati(CDbl(warray1(18)), DecTot),
                                          My_Formati(CDbl(warray1(19)), DecTot),
                                          My_Formati(CDbl(warray1(20)), DecTot),
                                          My_Formati(CDbl(warray1(21)), DecTot),
                                          My_Formati(CDbl(warray1(22)), DecTot),
                                          My_Formati(CDbl(warray1(23)), DecTot)
                                          )
                    End If

                End If

            Loop
            ' The file is closed before SumaRepTrMoney runs, so that call runs with file number 1
            ' free.
            FileClose(1)
            ' The row count below is read after this call, so the result reflects the grid as
            ' SumaRepTrMoney leaves it.
            SumaRepTrMoney()
            ' A file that exists but has no line matching the date gives False, just like a
            ' missing file, and lblmor stays empty.
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any bad line, such as a non-numeric amount, stops the read here. Rows already added
            ' are cleared and the error text is shown in lblmor.
            FileClose(1)
            Lreports.Dbh.Rows.Clear()
            Lreports.lblmor.Text = ex.Message
            ' False is returned here, as it is for a missing file, and only the message in lblmor
            ' tells this case apart.
            Return False
		End Try
		
	End Function
	
End Class

' Builds report tables in the shared grid Lreports.Dbh, either from one user's transaction file
' read line by line or from the pdeuda_per rows of one period. Each report clears the grid,
' defines its columns, then fills rows with ids and formatted amounts. The database reports leave
' the name, grade and section cells blank or holding raw ids until a fill routine resolves them,
' which runs after the connection is closed. Those reports call their totals routine before the
' columns are added and again once the rows are in. Every function returns True only when rows
' were produced, and read, query or parse failures give False.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports System.Web.Script.Serialization
Imports Microsoft.VisualBasic.Devices
Imports TfhkaNet.IF.VE

Partial Public Class ReportsAll

    ''' <summary>
    ''' Lists one user's transactions from a file whose name joins nfile, stripped of every "/" and
    ''' "-", with nuserm and the suffix "pvitus.pvt". For example, nfile "a/b-c" and user "u1" give
    ''' "abcu1pvitus.pvt". A missing file returns False without touching the grid.
    ''' </summary>
    Friend Function Inf_RepPayOtherListUser(ByVal nfile As String, ByVal nuserm As String, ByVal nexacta As String, ilop As Short) As Boolean
        Dim iRutaOther As String = RutaMain.ToString & EmpFolder & "Cuentas\VitUs\"
        ' When the folder does not exist yet, it is created here, and the file check below then
        ' returns False because the new folder is empty.
        If My.Computer.FileSystem.DirectoryExists(iRutaOther) = False Then
            My.Computer.FileSystem.CreateDirectory(iRutaOther)
        End If
        Dim nfile_m As String = iRutaOther & Replace(Replace(nfile, "/", ""), "-", "") & nuserm & "pvitus.pvt"
        If My.Computer.FileSystem.FileExists(nfile_m) = False Then
            Return False
        End If
        Dim nLine As New StringBuilder
        Lreports.lblmor.Text = ""
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Ingreso/Egreso")
            Lreports.Dbh.Columns.Add(3, "Fecha trans.")
            Lreports.Dbh.Columns.Add(4, "Transacción")
            Lreports.Dbh.Columns.Add(5, "Banco")
            Lreports.Dbh.Columns.Add(6, "Referencia")
            Lreports.Dbh.Columns.Add(7, "Moneda")
            Lreports.Dbh.Columns.Add(8, "Monto")
            Lreports.Dbh.Columns.Add(9, "T. Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "T. al Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(11, "Pedido")
            Lreports.Dbh.Columns.Add(12, "Descripción")
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Handle number 1 is fixed, and the catch block closes that same number, so an
            ' exception inside the loop does not leave the file open.
            FileOpen(1, nfile_m, OpenMode.Input)
            Do While Not EOF(1)
                Dim Ds() As String = New String(15) {}
                nLine.Length = 0
                nLine.Append(LineInput(1))
                ' The first character of each line is dropped before splitting on the "|i¢|"
                ' separator. A line that passes the filters is read up to field 14, so it needs at
                ' least 15 fields. A shorter one throws, and the whole call returns False.
                Ds = Split(Mid(nLine.ToString, 2), "|i¢|")
                Dim bAdd As Boolean = True
                ' An empty nexacta keeps every line. Otherwise only lines whose first field is
                ' exactly equal to it, as a plain string comparison, are kept.
                If nexacta <> "" Then
                    If nexacta <> Ds(0) Then bAdd = False
                End If
                ' ilop 0, 1 and 2 keep only lines whose third field is numerically 12, 13 or 14.
                ' Any other ilop applies no type filter. Val reads leading digits, so "12abc"
                ' still counts as 12.
                If ilop = 0 Then
                    If Val(Ds(2)) <> 12 Then bAdd = False
                ElseIf ilop = 1 Then
                    If Val(Ds(2)) <> 13 Then bAdd = False
                ElseIf ilop = 2 Then
                    If Val(Ds(2)) <> 14 Then bAdd = False
                End If
                If bAdd Then
                    Dim nTipoOpe = "Ingreso", Signo = ""
                    ' Only a fourth field of exactly "-" marks an outflow. The row is then
                    ' labelled Egreso and the formatted amount gets a leading minus, while the two
                    ' exchange-rate columns keep their own values.
                    If Ds(3) = "-" Then
                        Signo = "-"
                        nTipoOpe = "Egreso"
                    End If
                    ' Fields are placed out of file order: fields 4, 9, 7, 5 and 10 feed columns 3
                    ' to 7, field 8 is the amount, and fields 11 and 12 go to the two exchange
                    ' columns.
                    Lreports.Dbh.Rows.Add(Ds(0), Ds(1), nTipoOpe, Ds(4), Ds(9), Ds(7), Ds(5), Ds(10), Signo & My_Formati(Ds(8), DecTot, 1), My_Formati(Ds(11), DecTot, 1), My_Formati(Ds(12), DecTot, 1), Ds(13), Ds(14))
                End If
            Loop
            FileClose(1)
            ' Totals are computed after the file is closed and before the row count decides the
            ' result. A file whose lines were all filtered out still gets this call and then
            ' returns False.
            SumaRepPayListUser()
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Per-student debt totals for one period. otp 1 limits rows to section codaulagrado, otp 2 to
    ''' grade codaulagrado, and any other value takes the whole period. Only rows with mstatus 0 are
    ''' read, in pid order.
    ''' </summary>
    Friend Function Report_DeudasPeriodosAulasGrado(ByVal codaulagrado As Integer, ByVal periodol As String, ByVal otp As Integer) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        ' The totals routine runs here on an empty grid and again after the rows are filled below.
        Call Suma_Report_deudasPerio()
        Lreports.Dbh.Columns.Add(0, "ID Alumno")
        Lreports.Dbh.Columns.Add(1, "Nombre")
        Lreports.Dbh.Columns.Add(2, idpais.ToString)
        Lreports.Dbh.Columns.Add(3, "Grado")
        Lreports.Dbh.Columns.Add(4, "Sección")
        Lreports.Dbh.Columns.Add(5, "Id Grado")
        Lreports.Dbh.Columns.Add(6, "Id Aula")
        Lreports.Dbh.Columns.Add(7, "Profesor")
        Lreports.Dbh.Columns.Add(8, "T. Deuda " & DevMonedaSTR(MonedaProcesos))
        Lreports.Dbh.Columns.Add(9, "T. Pagado " & DevMonedaSTR(MonedaProcesos))
        Lreports.Dbh.Columns.Add(10, "T. Saldo " & DevMonedaSTR(MonedaProcesos))
        ' A failed connection returns False before the Try, leaving the grid with its columns and
        ' no rows.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim addcons As String = ""
        If otp = 1 Then addcons = " and psecc =" & codaulagrado
        If otp = 2 Then addcons = " and pidgrado=" & codaulagrado
        ' Only the period text goes through EscapeString; the integer id is concatenated as a
        ' number.
        MyCommand.CommandText = "select * FROM pdeuda_per where pperiodo='" & MySqlHelper.EscapeString(periodol) & "'" & addcons & " and mstatus=0 order by pid asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim iTotImport As Double = 0
                    Dim iTotpay As Double = 0
                    Dim iTotSaldo As Double = 0
                    ' Columns im1..im12 are summed under the debt header and m1..m12 under the
                    ' paid header. The balance is their difference: debt sums of 100 and paid sums
                    ' of 60 give 40, each formatted with DecTot decimals.
                    For im = 1 To 12
                        Dim smium As String = "m" & im
                        Dim simium = "im" & im
                        iTotImport = iTotImport + Reemplazardecimales(MyData.Rows(i)(simium).ToString)
                        iTotpay = iTotpay + Reemplazardecimales(MyData.Rows(i)(smium).ToString)
                    Next
                    iTotSaldo = iTotImport - iTotpay
                    ' The name, country, grade, section and teacher cells start blank, while
                    ' columns 5 and 6 carry the grade and section ids as numbers.
                    Lreports.Dbh.Rows.Add(MyData.Rows(i)("pid").ToString, "", "", "", "", Val(MyData.Rows(i)("pidgrado").ToString), Val(MyData.Rows(i)("psecc").ToString), "", My_Formati(iTotImport, DecTot, 1), My_Formati(iTotpay, DecTot, 1), My_Formati(iTotSaldo, DecTot, 1))
                Next
                Call CN_Close(CoN)
                ' The blank text cells are filled only after the connection is closed, and the
                ' totals are then recomputed over the completed rows.
                RellenardatosReport_deudasPerio()
                Call Suma_Report_deudasPerio()
                Return True
            Else
                Call CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            Call CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same debt report, but months are summed from PeriodoIniciaEn forward, wrapping from 12 to 1,
    ''' and stopping before month nmonth.
    ''' </summary>
    Friend Function Report_DeudasPeriodosAulasGradoToMonth(ByVal codaulagrado As Integer, ByVal periodol As String, ByVal nmonth As Integer, ByVal otp As Integer) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Call Suma_Report_deudasPerio()
        Lreports.Dbh.Columns.Add(0, "ID Alumno")
        Lreports.Dbh.Columns.Add(1, "Nombre")
        Lreports.Dbh.Columns.Add(2, idpais.ToString)
        Lreports.Dbh.Columns.Add(3, "Grado")
        Lreports.Dbh.Columns.Add(4, "Sección")
        Lreports.Dbh.Columns.Add(5, "Id Grado")
        Lreports.Dbh.Columns.Add(6, "Id Aula")
        Lreports.Dbh.Columns.Add(7, "Profesor")
        Lreports.Dbh.Columns.Add(8, "T. Deuda " & DevMonedaSTR(MonedaProcesos))
        Lreports.Dbh.Columns.Add(9, "T. Pagado " & DevMonedaSTR(MonedaProcesos))
        Lreports.Dbh.Columns.Add(10, "T. Saldo " & DevMonedaSTR(MonedaProcesos))
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim addcons As String = ""
        If otp = 1 Then addcons = " and psecc =" & codaulagrado
        If otp = 2 Then addcons = " and pidgrado=" & codaulagrado
        MyCommand.CommandText = "select * FROM pdeuda_per where pperiodo='" & MySqlHelper.EscapeString(periodol) & "'" & addcons & " and mstatus=0 order by pid asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim nflag As Boolean = False
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim iTotImport As Double = 0
                    Dim iTotpay As Double = 0
                    Dim iTotSaldo As Double = 0
                    Dim inew As Integer = 0
                    Dim ini As Integer = PeriodoIniciaEn
                    ' The stop test runs after a month is added and the index advanced, so nmonth
                    ' itself is excluded. For example, start 9 with nmonth 1 sums months 9, 10, 11
                    ' and 12. If nmonth equals the start month or lies outside 1 to 12, all twelve
                    ' months are summed, because only the counter inew ends the loop.
                    Do
                        Dim smium As String = "m" & ini
                        Dim simium = "im" & ini
                        iTotImport = iTotImport + Reemplazardecimales(MyData.Rows(i)(simium).ToString)
                        iTotpay = iTotpay + Reemplazardecimales(MyData.Rows(i)(smium).ToString)
                        If ini = 12 Then
                            ini = 1
                        Else
                            ini = ini + 1
                        End If
                        inew = inew + 1
                    Loop Until ini = nmonth Or inew = 12
                    iTotSaldo = iTotImport - iTotpay
                    Lreports.Dbh.Rows.Add(MyData.Rows(i)("pid").ToString, "", "", "", "", Val(MyData.Rows(i)("pidgrado").ToString), Val(MyData.Rows(i)("psecc").ToString), "", My_Formati(iTotImport, DecTot, 1), My_Formati(iTotpay, DecTot, 1), My_Formati(iTotSaldo, DecTot, 1))
                Next
                ' Unlike Report_DeudasPeriodosAulasGrado, an empty result here still reaches the
                ' close and the totals call, and nflag carries the result.
                nflag = True
            End If
            Call CN_Close(CoN)
            If nflag Then RellenardatosReport_deudasPerio()
            Call Suma_Report_deudasPerio()
            Return nflag
        Catch ex As Exception
            Call CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Per-student month-by-month debt and payment amounts for a period. otp 1 limits rows to
    ''' section codaula, and any other value takes the whole period; this report has no grade
    ''' filter.
    ''' </summary>
    Friend Function Report_PagosPerio(ByVal codaula As Integer, ByVal periodol As String, ByVal otp As Integer) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Call Suma_Report_PagosPerio()
        Lreports.Dbh.Columns.Add(0, "ID Alumno")
        Lreports.Dbh.Columns.Add(1, "Nombre")
        Lreports.Dbh.Columns.Add(2, idpais.ToString)
        Lreports.Dbh.Columns.Add(3, "Grado")
        Lreports.Dbh.Columns.Add(4, "Sección")
        Lreports.Dbh.Columns.Add(5, "Id Grado")
        ' Headers follow period order from PeriodoIniciaEn, with one T. column and one P. column
        ' per month. That gives 6 + 24 + 3 = 33 columns, which the row added below must match in
        ' count.
        Dim ncolum As Integer = 6
        Dim inm As Integer = PeriodoIniciaEn
        For i = 1 To 12
            Lreports.Dbh.Columns.Add(ncolum, "T." & Dev_Mes(inm))
            ncolum = ncolum + 1
            Lreports.Dbh.Columns.Add(ncolum, "P." & Dev_Mes(inm))
            ncolum = ncolum + 1
            If inm = 12 Then
                inm = 1
            Else
                inm = inm + 1
            End If
        Next
        Lreports.Dbh.Columns.Add(ncolum, "T. Deuda " & DevMonedaSTR(MonedaProcesos))
        ncolum = ncolum + 1
        Lreports.Dbh.Columns.Add(ncolum, "T. Pagado " & DevMonedaSTR(MonedaProcesos))
        ncolum = ncolum + 1
        Lreports.Dbh.Columns.Add(ncolum, "T. Saldo " & DevMonedaSTR(MonedaProcesos))
        ncolum = ncolum + 1
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim addcons As String = ""
        If otp = 1 Then addcons = " and psecc =" & codaula
        MyCommand.CommandText = "select * FROM pdeuda_per where pperiodo='" & MySqlHelper.EscapeString(periodol) & "'" & addcons & " and mstatus=0 order by pid asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim nTotImport As Double = 0
                    Dim nTotpay As Double = 0
                    Dim nTotSaldo As Double = 0
                    Dim iTotImport(13) As Double
                    Dim iPay(13) As Double
                    ' inI walks the month columns in the same wrapped order as the headers, while
                    ' im - 1 is the slot in period order. With PeriodoIniciaEn 9, slot 0 holds
                    ' im9/m9, slot 3 holds im12/m12 and slot 4 holds im1/m1.
                    Dim inI As Integer = PeriodoIniciaEn
                    For im = 1 To 12
                        Dim smium As String = "m" & inI
                        Dim simium = "im" & inI
                        iTotImport(im - 1) = Reemplazardecimales(MyData.Rows(i)(simium).ToString)
                        ' iPay is freshly zeroed for each row, so += gives the same value as plain
                        ' assignment.
                        iPay(im - 1) += Reemplazardecimales(MyData.Rows(i)(smium).ToString)
                        nTotImport = nTotImport + iTotImport(im - 1)
                        nTotpay = nTotpay + iPay(im - 1)
                        If inI = 12 Then
                            inI = 1
                        Else
                            inI = inI + 1
                        End If
                    Next
                    nTotSaldo = nTotImport - nTotpay
                    ' Here column 4 receives the section id and column 5 the grade id.
                    ' RellenardatosReport_PagosPerio reads both, then overwrites column 4 with the
                    ' section text.
                    Lreports.Dbh.Rows.Add(MyData.Rows(i)("pid").ToString, "", "", "", Val(MyData.Rows(i)("psecc").ToString), Val(MyData.Rows(i)("pidgrado").ToString), My_Formati(iTotImport(0), DecTot, 1), My_Formati(iPay(0), DecTot, 1), My_Formati(iTotImport(1), DecTot, 1), My_Formati(iPay(1), DecTot, 1), My_Formati(iTotImport(2), DecTot, 1), My_Formati(iPay(2), DecTot, 1), My_Formati(iTotImport(3), DecTot, 1), My_Formati(iPay(3), DecTot, 1), My_Formati(iTotImport(4), DecTot, 1), My_Formati(iPay(4), DecTot, 1), My_Formati(iTotImport(5), DecTot, 1), My_Formati(iPay(5), DecTot, 1), My_Formati(iTotImport(6), DecTot, 1), My_Formati(iPay(6), DecTot, 1), My_Formati(iTotImport(7), DecTot, 1), My_Formati(iPay(7), DecTot, 1), My_Formati(iTotImport(8), DecTot, 1), My_Formati(iPay(8), DecTot, 1), My_Formati(iTotImport(9), DecTot, 1), My_Formati(iPay(9), DecTot, 1), My_Formati(iTotImport(10), DecTot, 1), My_Formati(iPay(10), DecTot, 1), My_Formati(iTotImport(11), DecTot, 1), My_Formati(iPay(11), DecTot, 1), My_Formati(nTotImport, DecTot, 1), My_Formati(nTotpay, DecTot, 1), My_Formati(nTotSaldo, DecTot, 1))
                Next
                Call CN_Close(CoN)
                RellenardatosReport_PagosPerio()
                Call Suma_Report_PagosPerio()
                Return True
            Else
                Call CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            Call CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the blank text cells from the ids in columns 0, 5 and 4. A zero or non-numeric id, or
    ''' an empty lookup, leaves the default text.
    ''' </summary>
    Public Sub RellenardatosReport_PagosPerio()
        ' Each text value is reset to its default on every row, so a failed lookup never reuses
        ' the previous row's text.
        For i As Integer = 0 To Lreports.Dbh.RowCount - 1
            Dim sName As String = "No especificado"
            Dim sLName As String = "Vacio"
            Dim sGrado As String = "No especificado"
            Dim sAula As String = "No especificado"
            ' Val yields 0 for an empty or non-numeric cell, which skips the lookup.
            Dim codalum As Integer = Val(Lreports.Dbh.Item(0, i).Value)
            If codalum > 0 Then
                Dim nDatos = GetDatosAlumnosByID(codalum)
                If nDatos <> "" Then
                    ' The student lookup result is split on "|". Field 0 goes to the name column
                    ' and field 1 to column 2, whose header is idpais.
                    Dim aDatos = Split(nDatos, "|")
                    sName = aDatos(0)
                    sLName = aDatos(1)
                End If
            End If
            Dim codgrado As Integer = Val(Lreports.Dbh.Item(5, i).Value)
            If codgrado > 0 Then
                Dim nGrado = GetGradoDatosbyID(codgrado)
                If nGrado <> "" Then
                    Dim aDatos2 = Split(nGrado, "|")
                    sGrado = aDatos2(0)
                End If
            End If
            ' Column 4 is read as a section id before it is overwritten below. On a second pass
            ' over the same grid, a section name that does not start with digits reads as 0 and
            ' falls back to the default.
            Dim codaula As Integer = Val(Lreports.Dbh.Item(4, i).Value)
            If codaula > 0 Then
                Dim nAula = GetAulaDatosbyID(codaula)
                If nAula <> "" Then
                    Dim aDatos2 = Split(nAula, "|")
                    ' The section text comes from the second field of its lookup, whereas the
                    ' grade uses the first field.
                    sAula = aDatos2(1)
                End If
            End If
            Lreports.Dbh.Item(1, i).Value = sName
            Lreports.Dbh.Item(2, i).Value = sLName
            Lreports.Dbh.Item(3, i).Value = sGrado
            Lreports.Dbh.Item(4, i).Value = sAula
        Next
    End Sub

End Class

' Builds several report tables on the shared grid Lreports.Dbh. Each report routine clears the
' grid's columns and rows, sets headers, and adds rows from a database query or a tab-separated
' file; most then call a totals routine or Lreports.BorrarAqui. Every query uses the shared
' MyCommand, MyAdapter and MyData with the connection CoN, opened by ConectaLe and closed by
' CN_Close, so parameters are cleared around each use. The per-period debt report first adds rows
' holding only ids and amounts, then a second pass swaps the ids for names taken from
' pipe-separated lookup strings. A separate lookup returns a representative's name by tax id,
' ignoring dashes and dots.
Imports System.Text
Imports iTextSharp.text.pdf.PdfDocument
Imports System.Data.OleDb
Partial Public Class ReportsAll

    ''' <summary>
    ''' Second pass for Report_AlumnosConDeudas. It reads the student id from column 0, the grade id
    ''' from column 5 and the classroom id from column 6, then writes the looked-up values into
    ''' columns 1, 2, 3, 4 and 7 of the same row. The ids stay where they are. When an id is zero or
    ''' a lookup returns an empty string, the placeholder text set below stays in the cell.
    ''' </summary>
    Sub RellenardatosReport_deudasPerio()

        Dim i As Integer
        For i = 0 To Lreports.Dbh.RowCount - 1
            Dim np As String = "No especificado"
            Dim ap As String = "Vacio"
            Dim ngrado As String = "No especificado"
            Dim campus As String = "No especificado"
            Dim plantel As String = "No especificado"
            Dim datanomA() As String
            ' Val gives 0 for a blank or non-numeric cell, so such rows skip the lookup and keep
            ' "No especificado" and "Vacio".
            Dim cIdalusNOM As Integer = CInt(Val(Lreports.Dbh.Item(0, i).Value))
            If cIdalusNOM > 0 Then
                Dim datan As String = GetDatosAlumnosByID(cIdalusNOM)
                If datan <> "" Then
                    ' The student lookup returns pipe-separated fields. Field 0 goes to column 1
                    ' and field 1 goes to column 2.
                    datanomA = Split(datan, "|")
                    np = datanomA(0)
                    ap = datanomA(1)
                End If
            End If
            Dim idgrado As Integer = CInt(Val(Lreports.Dbh.Item(5, i).Value))
            If idgrado > 0 Then
                Dim datag As String = GetGradoDatosbyID(idgrado)
                If datag <> "" Then
                    Dim partesG() As String
                    partesG = Split(datag, "|")

                    ' Only the first pipe field of the grade lookup is used, and it becomes the
                    ' grade name in column 3.
                    ngrado = partesG(0)
                End If
            End If
            Dim idAula As Integer = CInt(Val(Lreports.Dbh.Item(6, i).Value))
            If idAula > 0 Then
                Dim dataA As String = GetAulaDatosbyID(idAula)
                If dataA <> "" Then
                    Dim datanA() As String
                    datanA = Split(dataA, "|")
                    ' Fields 1 and 4 of the classroom lookup are used: field 1 goes to column 4
                    ' and field 4 goes to column 7.
                    campus = datanA(1)
                    plantel = datanA(4)
                End If
            End If

            Lreports.Dbh.Item(1, i).Value = np
            Lreports.Dbh.Item(2, i).Value = ap
            Lreports.Dbh.Item(3, i).Value = ngrado
            Lreports.Dbh.Item(4, i).Value = campus
            Lreports.Dbh.Item(7, i).Value = plantel

        Next

    End Sub

    ''' <summary>
    ''' Returns rnombre from the first representantes row whose rrif matches bfind once dashes and
    ''' dots are removed from both. For example, "V-12.345" and a stored "V12.345" both become
    ''' "V12345" and match. Returns "" for empty input, a failed connection, no match or an
    ''' exception.
    ''' </summary>
    Function GetRepresentantes(ByVal bfind As String) As String
        If bfind = "" Then
            GetRepresentantes = ""
            Exit Function
        End If

        ' Stripping the input in the same way as the SQL strips rrif means formatting differences
        ' never stop a match.
        bfind = Replace(bfind, "-", "")
        bfind = Replace(bfind, ".", "")

        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            GetRepresentantes = ""
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * " & _
              "FROM representantes where replace(replace(rrif,'-',''),'.','') =@bfind;"
            ' MyCommand is shared by every query, so parameters left over from another call must
            ' be removed before @bfind is added.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@bfind", bfind)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                If MyData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    GetRepresentantes = ""
                    Exit Function
                Else
                    ' Only the first matching row is read, even if several representatives share
                    ' the same stripped id.
                    Dim nombre As String = MyData.Rows(0).Item("rnombre").ToString
                    CN_Close(CoN)
                    GetRepresentantes = nombre

                End If
            Catch ex As Exception
                MyCommand.Parameters.Clear()
                CN_Close(CoN)
                GetRepresentantes = ""
            End Try
        End If
    End Function

    ''' <summary>
    ''' Lists active students (aastatus=0) whose aulpagof date falls between the two dates, oldest
    ''' first, with the monthly fee in the last column. Returns True only when at least one row was
    ''' found. A failed connection leaves the grid unchanged.
    ''' </summary>
    Friend Function Inf_InscribeGrado(ByVal Fecha1 As String, ByVal Fecha2 As String) As Boolean
        Dim Nceldas As Integer
        Dim I, J As Integer
        Dim Celda5, Celda6 As DataGridViewCellStyle
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Inf_InscribeGrado = False
        Else

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "ID Alumno")
            Lreports.Dbh.Columns.Add(2, "Alumno")
            Lreports.Dbh.Columns.Add(3, "Cédula")
            Lreports.Dbh.Columns.Add(4, "Grado")
            Lreports.Dbh.Columns.Add(5, "Sección")
            Lreports.Dbh.Columns.Add(6, "ID Aula")
            Lreports.Dbh.Columns.Add(7, "Mensualidad " & DevMonedaSTR(MonedaProcesos))
            ' Dashes become slashes so that FechaFormatedYMD gets one separator style whichever
            ' one the caller used.
            Fecha1 = Replace(Fecha1, "-", "/")
            Fecha2 = Replace(Fecha2, "-", "/")

            Dim cuotastrg As String = "  where aulpagof BETWEEN @fecha1 and @fecha2 and aastatus=0"

            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select aid,anombre,arif,agrado,aidaula,aseccion,aperiodo,aulpagof,amensual " & _
                                "FROM alumnos" & cuotastrg & " Order By aulpagof asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(Fecha1))
            MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(Fecha2))
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    For I = 0 To MyData.Rows.Count - 1
                        ' Dots in amensual are turned into commas before CDbl, so the conversion
                        ' reads the value with a comma as the decimal sign. For example "1500.5"
                        ' becomes "1500,5", which is then shown with two decimals and group
                        ' separators.
                        Lreports.Dbh.Rows.Add(New Object() {FechaFormatedCustomFromYMD(MyData.Rows(I).Item("aulpagof").ToString),
                        MyData.Rows(I).Item("aid").ToString,
                        MyData.Rows(I).Item("anombre").ToString, MyData.Rows(I).Item("arif").ToString, MyData.Rows(I).Item("agrado").ToString, MyData.Rows(I).Item("aseccion").ToString,
                        MyData.Rows(I).Item("aidaula").ToString, Format(CDbl(Replace(MyData.Rows(I).Item("amensual").ToString, ".", ",")), "#,##0.00")})

                    Next
                    CN_Close(CoN)
                    ' BorrarAqui runs after the rows are added, and only in the branch that found
                    ' data.
                    Lreports.BorrarAqui()
                    Inf_InscribeGrado = True
                Else
                    CN_Close(CoN)
                    Inf_InscribeGrado = False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Inf_InscribeGrado = False
            Finally
                ' Finally runs on every path, including the returns above, so the shared
                ' parameters are always cleared and the connection is closed again.
                MyCommand.Parameters.Clear()
                CN_Close(CoN)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Loads a reservations report from the file TRes&lt;nfile&gt;.dat in the company's Data
    ''' folder. Each line must hold at least six tab-separated fields, and field 4 must be numeric.
    ''' Returns True when any line was loaded, after Suma_Report_Reservas has added its totals.
    ''' </summary>
    Friend Function Inf_ReservasInscribe(ByVal nfile As String) As Boolean

        Dim nomfile As String = RutaMain.ToString & EmpFolder & "Data\TRes" & nfile & ".dat"
        Dim Str As New System.Text.StringBuilder
        Dim detalpart() As String
        Try
            Lreports.BorrarAqui()
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Grado")
            Lreports.Dbh.Columns.Add(2, "Id Alumno")
            Lreports.Dbh.Columns.Add(3, "Alumno")

            Lreports.Dbh.Columns.Add(4, "Monto " & DevMonedaSTR(MonedaProcesos))
            Lreports.Dbh.Columns.Add(5, "Detalle de Pago")
            ' Right-aligns the amount column so that the formatted numbers line up.
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            ' This uses the classic VB file number 1, so any other code holding file number 1 open
            ' at this moment would clash with this call.
            FileOpen(1, nomfile, OpenMode.Input)
            While Not EOF(1)
                ' The builder is reset for each line, so only the current line is split.
                Str.Length = 0
                Str.Append(LineInput(1))
                detalpart = Split(Str.ToString, vbTab)
                Lreports.Dbh.Rows.Add(New Object() {detalpart(0), detalpart(1), detalpart(2), detalpart(3), Format(CDbl(detalpart(4)), "#,##0.00"), detalpart(5)})
                ReDim detalpart(8)
            End While

            Suma_Report_Reservas()
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' A missing file, a short line or a non-numeric amount all lead here and return False.
            ' Finally closes file 1 again.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Lists active students enrolled in courses, joining alumnos with curso_deuda on oid=aid and
    ''' sorting by name. When chip is 1, every enrollment in the calendar month of nfile is listed;
    ''' otherwise only those on the exact date nfile are listed.
    ''' </summary>
    Friend Function InformeInscribeCursos(ByVal nfile As String, ByVal chip As Integer) As Boolean
        'chip= 1 mes 0 fecha
        Dim whereFech As String
        Dim CuotasTot As Integer
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            InformeInscribeCursos = False
        Else

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "ID Alumno")
            Lreports.Dbh.Columns.Add(2, "Alumno")
            Lreports.Dbh.Columns.Add(3, "Cédula")
            Lreports.Dbh.Columns.Add(4, "Curso")
            Lreports.Dbh.Columns.Add(5, "Explica")
            Lreports.Dbh.Columns.Add(6, "Cuotas")

            Dim fechaDesde As String = FechaFormatedYMD(nfile)
            Dim fechaHasta As String = ""
            ' Default filter for the single-date mode, where only @fecha1 is compared.
            whereFech = "pdeu.ofechainscribe=@fecha1"

            MyData = New DataTable
            MyCommand.Connection = CoN
            If chip = 1 Then
                ' nfile is converted to DateTime implicitly, so it must be a date string that the
                ' current culture can parse, or the conversion throws outside the Try.
                Dim objFECHA As DateTime = nfile
                Dim nFechamesA As DateTime = objFECHA
                ' The first day of the month is built as "01/MM/yyyy". Fin_del_Mes receives the
                ' full date and gives the matching upper bound for the month.
                Dim nFech1 As String = "01/" & Format(objFECHA.Month, "00") & "/" & objFECHA.Year
                Dim nFech2 As String = Fin_del_Mes(Format(nFechamesA.Day, "00") & "/" & Format(nFechamesA.Month, "00") & "/" & nFechamesA.Year)

                whereFech = " where pdeu.ofechainscribe BETWEEN @fecha1 and @fecha2"
                ' The clause is written without "where" because the query text below already
                ' supplies that keyword before whereFech.
                whereFech = "pdeu.ofechainscribe BETWEEN @fecha1 and @fecha2"
                fechaDesde = FechaFormatedYMD(nFech1)
                fechaHasta = FechaFormatedYMD(nFech2)
            End If

            MyCommand.CommandText = "select alu.aid,alu.anombre,alu.arif,pdeu.ofechainscribe,pdeu.oid,pdeu.ocurso,pdeu.otitulo,pdeu.ocuotas " & _
                                "FROM alumnos as alu,curso_deuda as pdeu where " & whereFech & " and pdeu.oid=alu.aid and alu.aastatus=0 order by alu.anombre asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fechaDesde)
            ' @fecha2 is always added, holding "" in single-date mode, where the SQL does not
            ' reference it.
            MyCommand.Parameters.AddWithValue("@fecha2", fechaHasta)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    For I As Integer = 0 To MyData.Rows.Count - 1
                        Lreports.Dbh.Rows.Add(New Object() {FechaFormatedCustomFromYMD(MyData.Rows(I).Item("ofechainscribe").ToString),
                        MyData.Rows(I).Item("aid").ToString,
                        MyData.Rows(I).Item("anombre").ToString, MyData.Rows(I).Item("arif").ToString, MyData.Rows(I).Item("ocurso").ToString, MyData.Rows(I).Item("otitulo").ToString, MyData.Rows(I).Item("ocuotas").ToString})

                    Next
                    CN_Close(CoN)
                    Lreports.BorrarAqui()
                    InformeInscribeCursos = True
                Else
                    CN_Close(CoN)
                    InformeInscribeCursos = False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                InformeInscribeCursos = False
            Finally
                MyCommand.Parameters.Clear()
                CN_Close(CoN)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Lists every active student with contact data, age, representative and credit balance. The id
    ''' column headers use idpais and the balance header uses Mone. A failed connection exits with
    ''' the default False after the headers have been set.
    ''' </summary>
    Friend Function Inf_AlumnosTodos() As Boolean

        Dim Str As New System.Text.StringBuilder
        Lreports.BorrarAqui()
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Codigo")
        Lreports.Dbh.Columns.Add(1, "Nombre")
        Lreports.Dbh.Columns.Add(2, idpais.ToString)
        Lreports.Dbh.Columns.Add(3, "Dirección")
        Lreports.Dbh.Columns.Add(4, "Teléfono")
        Lreports.Dbh.Columns.Add(5, "Correo")
        Lreports.Dbh.Columns.Add(6, "Fecha Nac.")
        Lreports.Dbh.Columns.Add(7, "Edad")
        Lreports.Dbh.Columns.Add(8, "Observaciones")
        Lreports.Dbh.Columns.Add(9, "Representante")
        Lreports.Dbh.Columns.Add(10, idpais.ToString & " Rep")
        Lreports.Dbh.Columns.Add(11, "Saldo a Favor " & Mone.ToString)

        Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Function
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * " & _
                "FROM alumnos where aastatus=0;"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count = 0 Then
                    Lreports.Dbh.Rows.Clear()
                Else
                    Lreports.Dbh.Rows.Clear()
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        ' Age is computed from the birth date up to the date shown in
                        ' Main.LblFecaja, not the system clock.
                        Dim edades As String = CalcularEdad(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("afechanac").ToString), Main.LblFecaja.Text)
                        ' Names are upper-cased and dashes are removed from arif. aabono goes
                        ' through Reemplazardecimales before CDbl and is formatted with DecTot
                        ' decimals.
                        Lreports.Dbh.Rows.Add(New Object() {MyData.Rows(i).Item("aid").ToString,
                                                            MyData.Rows(i).Item("anombre").ToString.ToUpper,
                                                            Replace(MyData.Rows(i).Item("arif").ToString.ToUpper, "-", ""),
                                                            MyData.Rows(i).Item("adir").ToString,
                                                            MyData.Rows(i).Item("atel").ToString,
                                                            MyData.Rows(i).Item("aemail").ToString,
                                                FechaFormatedCustomFromYMD(MyData.Rows(i).Item("afechanac").ToString), edades,
                                                            MyData.Rows(i).Item("aoberva").ToString,
                                                            MyData.Rows(i).Item("aprnombre1").ToString,
                                                            MyData.Rows(i).Item("arrif").ToString,
                                                            My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("aabono").ToString)), DecTot, 1)})
                    Next
                End If
                CN_Close(CoN)
                ' Totals are added only after the connection has been closed and every row is in
                ' place.
                Suma_AlumnosTodos()
                If Lreports.Dbh.RowCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Debt report for one period from pdeuda_per (mstatus=0, ordered by pid). Each row gets total
    ''' charged, total paid and balance over the twelve month columns. Name, grade, section and
    ''' teacher cells are left empty here and are filled by RellenardatosReport_deudasPerio. Returns
    ''' True only when rows were found.
    ''' </summary>
    Friend Function Report_AlumnosConDeudas(ByVal periodol As String, ByVal otp As Integer) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        ' Suma_Report_deudasPerio runs here before any columns exist, and again after the rows
        ' have been filled in.
        Suma_Report_deudasPerio()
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

        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim whpermeses As String = ""
            ' An otp from 1 to 12 adds a filter for that month only: otp=3 gives " and m3<im3",
            ' keeping rows where that month's m value is below its im value. Any other otp, such
            ' as 0, adds no month filter.
            If otp > 0 And otp < 13 Then
                whpermeses = " and m" & otp & "<im" & otp
            End If
            MyCommand.CommandText = "select * " &
                "FROM pdeuda_per where pperiodo=@periodo" & whpermeses & " and mstatus=0 order by pid asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@periodo", periodol)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim tDEuda As Double = 0, tPago As Double = 0, tSaldo As Double = 0
                        ' im1..im12 are added up as the debt and m1..m12 as the amount paid. For
                        ' example, im1=100 and m1=60 with all other months at 0 gives debt 100,
                        ' paid 60 and balance 40.
                        For col As Integer = 1 To 12
                            Dim nImpmes As String = "m" & col
                            Dim nPagMes As String = "im" & col
                            tDEuda += CDbl(Reemplazardecimales(MyData.Rows(i).Item(nPagMes).ToString))
                            tPago += CDbl(Reemplazardecimales(MyData.Rows(i).Item(nImpmes).ToString))
                        Next
                        tSaldo = tDEuda - tPago

                        ' pidgrado goes into column 5 and psecc into column 6, which are the
                        ' columns the fill-in pass reads as the grade id and the classroom id.
                        Lreports.Dbh.Rows.Add(New Object() {MyData.Rows(i).Item("pid").ToString,
                                                        "",
                                                        "",
                                                        "",
                                                        "",
                                                        Val(MyData.Rows(i).Item("pidgrado").ToString),
                                                        Val(MyData.Rows(i).Item("psecc").ToString), "", My_Formati(tDEuda, DecTot, 1), My_Formati(tPago, DecTot, 1), My_Formati(tSaldo, DecTot, 1)})
                    Next
                    ' The connection is closed before the per-row lookups of the fill-in pass
                    ' start.
                    CN_Close(CoN)
                    RellenardatosReport_deudasPerio()
                    Suma_Report_deudasPerio()
                    Return True
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex As Exception
                MyCommand.Parameters.Clear()
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

End Class

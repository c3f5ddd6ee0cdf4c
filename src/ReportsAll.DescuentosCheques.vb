' Fills the shared report grid Lreports.Dbh from two sources: sales rows read from MySQL for a
' date range, and tab-separated text files under the company's "Servicios" folder. The database
' reports open CoN through ConectaLe, run a parameterized query on the shared MyCommand, fill the
' shared MyData table through MyAdapter, rebuild the grid columns and add rows. Rows whose client
' name is "Anulado" are skipped, then a totals routine runs and the connection is closed. The file
' reports read with file number 1, split each line on tabs and filter lines before adding them.
' Each method returns True only when rows were produced and False on any exception.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Data.OleDb

Partial Public Class ReportsAll
    '============================================================================================================
    'ESTA PARTE ES LA DE LOS REPORTES
    Friend Function Inf_ReporteDescuentosGral(ByVal fecha1 As String, ByVal fecha2 As String, ByVal RecargooDescuento As Short) As Boolean
        ' Dashes become slashes so FechaFormatedYMD always receives slash-separated dates before
        ' they are bound as @fecha1 and @fecha2.
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        ' The date fragment is repeated in both OR branches because AND binds tighter than OR in
        ' SQL: a row qualifies when it is in range and has either a discount percentage above zero
        ' or a surcharge percentage above zero.
        Dim sqlcontrolf As String = " fdate BETWEEN @fecha1 and @fecha2"
        ' The body runs only when ConectaLe succeeds; otherwise control falls through to the final
        ' Return False.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' MyCommand is shared, so parameters left by an earlier call must go before the @fecha
            ' values are added again.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
            MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
            MyCommand.CommandText = "select fpedid,fnumero,fdate,ftipo,fpdesc,fprec,fclienten,fclienterif,fcondicion,ftotal,fdescuento,frecargo,fmoneda,fncd from ventas " &
                               "where" & sqlcontrolf & " and fpdesc>0 or" & sqlcontrolf & " and fprec>0 Order By fdate Desc;"
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                ' Parameters are cleared right after the fill so the shared command carries
                ' nothing into the next report.
                MyCommand.Parameters.Clear()
                Dim valret As Boolean = False
                ' With no matching rows, the grid keeps whatever it showed before, and the method
                ' returns False after closing the connection.
                If MyData.Rows.Count > 0 Then
                    Lreports.Dbh.Columns.Clear()
                    Lreports.Dbh.Rows.Clear()
                    Lreports.Dbh.Columns.Add("0", "Fecha")
                    Lreports.Dbh.Columns.Add("1", "Pedido")
                    Lreports.Dbh.Columns.Add("2", "Documento")
                    Lreports.Dbh.Columns.Add("3", "Nro. Doc.")
                    Lreports.Dbh.Columns.Add("4", "Cliente")
                    Lreports.Dbh.Columns.Add("5", idpais.ToString)
                    Lreports.Dbh.Columns.Add("6", "Condición")
                    Lreports.Dbh.Columns.Add("7", "Total Doc. " & Mone.ToString)
                    Lreports.Dbh.Columns.Add("8", "% Desc.")
                    Lreports.Dbh.Columns.Add("9", "Total Descuento. " & Mone.ToString)
                    Lreports.Dbh.Columns.Add("10", "% Recargo.")
                    Lreports.Dbh.Columns.Add("11", "Total Recargo. " & Mone.ToString)
                    Lreports.Dbh.Columns.Add("12", "Moneda")
                    Lreports.Dbh.Columns.Add("13", "Tasa de Cambio")

                    ' Only the five numeric columns, 7 to 11, are right-aligned.
                    Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Dim i As Integer
                    For i = 0 To MyData.Rows.Count - 1
                        Dim controlrow As Boolean = True
                        ' An "Anulado" row stays in MyData but not in the grid, so a range holding
                        ' only such rows still returns True with an empty grid.
                        If MyData.Rows(i).Item("fclienten").ToString = "Anulado" Then
                            controlrow = False
                        End If
                        If controlrow Then
                            ' Values are passed by position in column order: fpedid goes under
                            ' "Pedido", ftipo under "Documento" and fnumero under "Nro. Doc.".
                            ' Each amount passes through Reemplazardecimales, CDbl and My_Formati
                            ' with DecTot decimals. The exchange-rate column is always 0.
                            Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString), MyData.Rows(i).Item("fpedid").ToString, MyData.Rows(i).Item("ftipo").ToString, MyData.Rows(i).Item("fnumero").ToString,
                                                  MyData.Rows(i).Item("fclienten").ToString, MyData.Rows(i).Item("fclienterif").ToString, MyData.Rows(i).Item("fcondicion").ToString,
                                                  My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("ftotal").ToString)), DecTot, 1),
                                                  My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("fpdesc").ToString)), DecTot, 1),
                                                  My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("fdescuento").ToString)), DecTot, 1),
                                                  My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("fprec").ToString)), DecTot, 1),
                                                  My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i).Item("frecargo").ToString)), DecTot, 1),
                                                  MyData.Rows(i).Item("fmoneda").ToString, 0)
                        End If
                    Next
                    ' Suma_DctsGral runs only after every row is in the grid, so it sees the final
                    ' content.
                    Suma_DctsGral()
                    valret = True
                End If
                CN_Close(CoN)
                Return valret
            Catch ex As Exception
                ' A failed fill or a failed number conversion lands here: the connection is
                ' closed, the grid may be partly filled, and the method returns False.
                CN_Close(CoN)
                Return False
            End Try
        End If
        Return False
    End Function
    ''' <summary>
    ''' Lists documents with a nonzero fespec amount and computes IGTF on it. Amounts are shown in
    ''' Nmoneda, which is converted from the local currency Mone when it differs.
    ''' </summary>
    Friend Function Inf_ReporteDocsIGTF(ByVal fecha1 As String, ByVal fecha2 As String, ByVal Nmoneda As String) As Boolean
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        Dim sqlcontrolf As String = " fdate BETWEEN @fecha1 and @fecha2"
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
            MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
            ' The second branch, fespec<>0, also covers the first, so the query returns every
            ' in-range row whose fespec is not zero, including negative values.
            MyCommand.CommandText = "select fpedid,fnumero,fdate,ftipo,fclienten,fclienterif,fcondicion,ftotal,fespec,fameri,fempty2 from ventas " &
                               "where" & sqlcontrolf & " and fespec>0 or" & sqlcontrolf & " and fespec<>0 Order By fdate Desc;"
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                Dim valret As Boolean = False
                If MyData.Rows.Count > 0 Then
                    Lreports.Dbh.Columns.Clear()
                    Lreports.Dbh.Rows.Clear()
                    Lreports.Dbh.Columns.Add("0", "Fecha")
                    Lreports.Dbh.Columns.Add("1", "Pedido")
                    Lreports.Dbh.Columns.Add("2", "Documento")
                    Lreports.Dbh.Columns.Add("3", "Nro. Doc.")
                    Lreports.Dbh.Columns.Add("4", "Cliente")
                    Lreports.Dbh.Columns.Add("5", idpais.ToString)
                    Lreports.Dbh.Columns.Add("6", "Condición")
                    Lreports.Dbh.Columns.Add("7", "Total Doc. " & Nmoneda)
                    Lreports.Dbh.Columns.Add("8", "Total Base IGTF " & Nmoneda)
                    Lreports.Dbh.Columns.Add("9", "Total IGTF " & Nmoneda)

                    Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Dim i As Integer
                    For i = 0 To MyData.Rows.Count - 1
                        ' CDbl parses the text form of the column under the current culture.
                        Dim ftotalTrans As Double = CDbl(MyData.Rows(i).Item("fespec").ToString)
                        Dim ftotalDoc As Double = CDbl(MyData.Rows(i).Item("ftotal").ToString)
                        ' For a foreign currency, the rate stored on the document is used. fameri
                        ' is the default, and fempty2 is used when Nmoneda equals Monex2. A stored
                        ' rate of 0 falls back to DevMonedaValorcambioInternaDBL. Example: fespec
                        ' 3600 with rate 36 gives a base of 100.
                        If Nmoneda <> Mone.ToString Then
                            Dim MontoTbDolar As Double = CDbl(MyData.Rows(i).Item("fameri").ToString)
                            Dim MontoTbOtro As Double = CDbl(MyData.Rows(i).Item("fempty2").ToString)
                            Dim DividirTb As Double = MontoTbDolar
                            If Nmoneda = Monex2.ToString Then
                                DividirTb = MontoTbOtro
                            End If
                            If DividirTb = 0 Then
                                DividirTb = DevMonedaValorcambioInternaDBL(Nmoneda)
                            End If
                            If Not ftotalTrans = 0 Then
                                ' Zero amounts skip the division, so they stay 0 even if the rate
                                ' is 0. Otherwise 0/0 would give NaN. The quotient is rounded
                                ' through My_Formati mode 0 and parsed back, so IGTF is computed
                                ' on the rounded base.
                                ftotalTrans = CDbl(My_Formati(ftotalTrans / DividirTb, DecTot, 0))
                            End If
                            If Not ftotalDoc = 0 Then
                                ftotalDoc = CDbl(My_Formati(ftotalDoc / DividirTb, DecTot, 0))
                            End If
                        End If
                        Dim totalIGTF As Double = 0
                        If Not ftotalTrans = 0 Then
                            ' IGTF is 3 percent of the converted base. A base of 100 gives 3,
                            ' which is formatted only when it is shown.
                            totalIGTF = ftotalTrans * 3 / 100
                        End If
                        Dim controlrow As Boolean = True
                        If MyData.Rows(i).Item("fclienten").ToString = "Anulado" Then
                            controlrow = False
                        End If
                        If controlrow Then
                            Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString), MyData.Rows(i).Item("fpedid").ToString, MyData.Rows(i).Item("ftipo").ToString, MyData.Rows(i).Item("fnumero").ToString,
                                                  MyData.Rows(i).Item("fclienten").ToString, MyData.Rows(i).Item("fclienterif").ToString, MyData.Rows(i).Item("fcondicion").ToString,
                              My_Formati(ftotalDoc, DecTot, 1), My_Formati(ftotalTrans, DecTot, 1), My_Formati(totalIGTF, DecTot, 1))
                        End If
                    Next
                    ' Suma_DIGTF receives the same currency name so its totals match the column
                    ' headers.
                    Suma_DIGTF(Nmoneda)
                    valret = True
                End If
                CN_Close(CoN)
                Return valret
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reads CHK&lt;nfile&gt;.cqs. Each line holds date, type code, reference, bank, amount, order
    ''' and concept. With intlo = 1 only lines whose type code equals 2 are shown; any other intlo
    ''' shows only lines whose type code differs from 2.
    ''' </summary>
    Friend Function Inf_ChequesInt(ByVal nfile As String, ByVal intlo As Short) As Boolean
        Dim DiscoFile As String = RutaMain.ToString & EmpFolder & "Servicios\" & "CHK" & nfile & ".cqs"
        Dim fina As New StringBuilder
        Try
            Lreports.BorrarAqui()
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add("0", "Fecha")
            Lreports.Dbh.Columns.Add("1", "Referencia")
            Lreports.Dbh.Columns.Add("2", "Banco")
            Lreports.Dbh.Columns.Add("3", "Monto " & Mone.ToString)
            Lreports.Dbh.Columns.Add("4", "Pedido")
            Lreports.Dbh.Columns.Add("5", "Concepto")
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' File number 1 is fixed, so it must not already be open elsewhere when this runs.
            ' Otherwise FileOpen throws and the method returns False.
            FileOpen(1, DiscoFile, OpenMode.Input)
            Do While Not EOF(1)
                Dim periodo() As String
                ' Split replaces the ReDim array, so the line itself sets the field count. A line
                ' with fewer than seven fields, or a non-numeric code or amount, throws and ends
                ' the method with False, leaving the rows added so far in the grid.
                ReDim periodo(8)
                ' The single StringBuilder is reset on every line instead of being reallocated.
                fina.Length = 0
                fina.Append(LineInput(1))
                periodo = Split(fina.ToString, vbTab)
                If intlo = 1 And CDbl(periodo(1)) = 2 Then
                    Lreports.Dbh.Rows.Add(periodo(0), periodo(2), periodo(3), (My_Formati(CDbl(periodo(4)), DecTot, 1)), (periodo(5)), (periodo(6)))
                ElseIf intlo <> 1 And CDbl(periodo(1)) <> 2 Then
                    Lreports.Dbh.Rows.Add(periodo(0), periodo(2), periodo(3), (My_Formati(CDbl(periodo(4)), DecTot, 1)), (periodo(5)), (periodo(6)))
                End If
            Loop
            ' The result reflects the grid after filtering. Finally closes file number 1 on every
            ' path, including the early Returns.
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    '2024 Monedas extra.
    Friend Function Inf_EspecialesAll(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim DiscoFile As String = RutaMain.ToString & EmpFolder & "Servicios\" & "SpDifMoney" & nfile & ".dat"
        Dim fina As New StringBuilder
        Try
            Lreports.BorrarAqui()
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add("0", "Fecha")
            Lreports.Dbh.Columns.Add("1", "Moneda")
            Lreports.Dbh.Columns.Add("2", "Valor Moneda")
            Lreports.Dbh.Columns.Add("3", "Valor Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add("4", "Valor Total " & Mone.ToString)
            Lreports.Dbh.Columns.Add("5", "Operación")
            Lreports.Dbh.Columns.Add("6", "Concepto")
            Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FileOpen(1, DiscoFile, OpenMode.Input)
            Do While Not EOF(1)
                Dim periodo() As String
                ReDim periodo(8)
                fina.Length = 0
                fina.Append(LineInput(1))
                ' Mid(...,2) drops the first character of every line before splitting. The fields
                ' are then date, operation, currency, currency value, exchange rate, total and
                ' concept. The operation field moves to the "Operación" column when added.
                periodo = Split(Mid(fina.ToString, 2), vbTab)
                Dim isPrint As Boolean = True
                ' An empty fechaexacta shows every line. Otherwise the date field must equal the
                ' string exactly as text, so both must use the same format.
                If fechaexacta <> "" Then
                    If fechaexacta = periodo(0) Then
                        isPrint = True
                    Else
                        isPrint = False
                    End If
                End If
                If isPrint Then
                    Lreports.Dbh.Rows.Add(periodo(0), periodo(2), My_Formati(CDbl(periodo(3)), DecTot, 1), My_Formati(CDbl(periodo(4)), DecTot, 1), My_Formati(CDbl(periodo(5)), DecTot, 1), periodo(1), periodo(6))
                End If
            Loop
            ' The file is closed before totals run, because this method has no Finally. On
            ' failure, the Catch closes it instead.
            FileClose(1)
            ' Suma_Especial runs even when no line matched, before the row count decides the
            ' result.
            Suma_Especial()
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
End Class

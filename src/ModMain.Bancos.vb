' Records money movements for banks, cheques and foreign currency by appending tab-separated lines
' to per-month files under the company's Servicios folder. For banks, it also adjusts the banco
' table total through CrearVarios. The Add_/ADD_ functions split a pipe-separated detail string
' into records, split each record on "*", and pass the fields to the matching Guardar_*_Moving
' writer. They report success only when more records succeeded than failed. The module also saves
' purchase orders from a grid, checks whether a form is open, and runs numbered migration steps
' before clearing a database field.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Text
Imports System.Media
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Colegios.FacturaFiscal
Imports Colegios.CtKinformes
Imports TfhkaNet.IF
Imports TfhkaNet.IF.VE


Partial Module ModMain

    ''' <summary>
    ''' Writes one bank movement and, unless NoModifibanco is True, first moves the stored balance
    ''' by the amount. Success needs both the SQL update and the file append; a zero bank id writes
    ''' nothing and returns False.
    ''' </summary>
    Friend Function Guardar_Bancos_Moving(quinfue As Integer, mas As String, valorToTal As Double,
                                      cfecha As String, ref As String, concept As String, NoModifibanco As Boolean, origen As String) As Boolean
        If Val(quinfue) = 0 Then Return False
        If Not NoModifibanco Then
            ' The mas argument is the SQL operator itself ("+" or "-"). The comma is swapped for a
            ' dot so a locale decimal comma still gives a valid SQL number. This UPDATE runs
            ' before the ledger write, and a later file failure reverses it.
            If Not CrearVarios("UPDATE banco SET btotal = btotal " & mas & " " & Replace(valorToTal, ",", ".") & " where bid ='" & Val(quinfue) & "';", 0) Then Return False
        End If
        ' Fields are date, concept, reference, amount, operator, a fixed 0 and origin, led by "{".
        ' Another tab and 0 are added when the line is printed.
        Dim Texto As String = "{" & cfecha & Chr(9) & concept & Chr(9) & ref & Chr(9) &
       valorToTal & Chr(9) & mas & Chr(9) & 0 & Chr(9) & origen
        ' The ledger file is per bank and per month: bank id, the first three letters of Dev_Mes
        ' for the month upper-cased, "-", the year, then ".ban".
        Dim cnFe As DateTime = eformatTime(cfecha)
        Dim CMeS As String = Strings.Left(Dev_Mes(cnFe.Month), 3).ToUpper & "-" & cnFe.Year
        Dim Rtm As String = RutaMain.ToString & EmpFolder & "Servicios\" & quinfue & CMeS & ".ban"
        Dim fila As Short = FreeFile()
        Try
            FileOpen(fila, Rtm, OpenMode.Append)
            PrintLine(fila, Texto & Chr(9) & 0)
            FileClose(fila)
            Return True
        Catch ex As Exception
            FileClose(fila)
            ' The parentheses make the undo work for either operator: "+" with 100 gives btotal -
            ' (+ 100), and "-" with 100 gives btotal - (- 100), which adds it back.
            If Not NoModifibanco Then CrearVarios("UPDATE banco SET btotal = btotal - (" & mas & " " & Replace(valorToTal, ",", ".") & ") where bid ='" & Val(quinfue) & "';", 0)
            Return False
        Finally
            FileClose(fila)
        End Try
    End Function

    ''' <summary>
    ''' Input is pipe-separated records, each with "*"-separated fields. Blank records are skipped.
    ''' A string of five characters or fewer reaches End Function and returns the default False.
    ''' </summary>
    Friend Function Add_TransBanking(idetbanco As String, tip As String, describelo As String) As Boolean
        If idetbanco.Length > 5 Then
            Try
                Dim Forma As String() = Split(idetbanco, "|")
                Dim fback As Integer = 0
                Dim Sgd As Integer = 0
                For B = LBound(Forma) To UBound(Forma)
                    If Forma(B).Trim <> "" Then
                        Dim CadFor As String() = Split(Forma(B), "*")
                        Dim Elbanco As Integer
                        Dim elMonto As Double
                        Dim Describe As String
                        Dim quinfue As String
                        ' Pago Movil records use a different layout: bank in field 7, amount in 1,
                        ' date in 10 and reference in 2. Other records use fields 2, 7, 0 and 1
                        ' instead.
                        If CadFor(0) = "Pago Movil" Then
                            Elbanco = Val(CadFor(7))
                            ' The string field converts implicitly to Double. A non-numeric amount
                            ' throws, which ends the loop and returns False, while records written
                            ' before it stay written.
                            elMonto = CadFor(1)
                            Describe = CadFor(10)
                            quinfue = CadFor(2)
                        Else
                            Elbanco = Val(CadFor(2))
                            elMonto = CadFor(7)
                            Describe = CadFor(0)
                            quinfue = CadFor(1)
                        End If
                        ' tip is passed as the SQL operator, so it must be "+" or "-". The bank
                        ' balance is always updated here.
                        If Guardar_Bancos_Moving(Elbanco, tip, elMonto, Describe, quinfue, describelo, False, "") Then
                            Sgd += 1
                        Else
                            fback += 1
                        End If
                    End If
                Next
                ' A majority rule decides the result: 2 of 3 saved returns True, 1 of 2 returns
                ' False, and no records at all returns False.
                If Sgd > fback Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    Friend Function ADD_TransCheque(Idetbanco As String, Tip As Short, Describelo As String, PedidoN As Integer, Edatel As String) As Boolean
        If Idetbanco.Length > 5 Then
            Try
                If Idetbanco = "" Then Exit Function

                Dim Forma As String() = Split(Idetbanco, "|")
                Dim Sgd = 0
                Dim fback = 0
                ' The upper bound stops one short, so the text after the last "|" is ignored. For
                ' "A|B|", the split gives three pieces and only A and B are saved.
                For B = LBound(Forma) To UBound(Forma) - 1
                    Dim Chq As String() = Split(Forma(B), "*")

                    ' Each cheque piece supplies number, bank name and amount. The order number
                    ' becomes the reference and Edatel the date.
                    If Guardar_Cheques_Moving(Chq(0), Chq(1), Chq(2), Tip, Edatel, PedidoN, Describelo) Then
                        Sgd += 1
                    Else
                        fback += 1
                    End If
                Next

                If Sgd > fback Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Appends one cheque line to a monthly file shared by all banks. No balance is changed, and an
    ''' empty cheque number returns False.
    ''' </summary>
    Friend Function Guardar_Cheques_Moving(nro As String, bancona As String, valorToTal As Double,
                                       simboly As Short, cfecha As String, ref As Integer, concept As String) As Boolean
        If nro = "" Then
            Return False
        End If

        Dim Texto As String
        Dim cnFe As DateTime = eformatTime(cfecha)
        ' The month is zero-padded, so March gives "CHK03-" plus the year. Unlike the bank ledger,
        ' this line has no "{" prefix and no trailing 0.
        Dim CMeS As String = Format(Val(cnFe.Month), "00") & "-" & cnFe.Year
        Dim Rtm As String = RutaMain.ToString & EmpFolder & "Servicios\CHK" & CMeS & ".cqs"
        Dim Fila As Short = FreeFile()

        Texto = cfecha & Chr(9) & simboly & Chr(9) & nro & Chr(9) & bancona & Chr(9) & valorToTal & Chr(9) & ref & Chr(9) & concept

        Try
            FileOpen(Fila, Rtm, OpenMode.Append)
            PrintLine(Fila, Texto)
            FileClose(Fila)
            Return True
        Catch ex As Exception
            FileClose(Fila)
            Return False
        Finally
            FileClose(Fila)
        End Try

    End Function

    ''' <summary>
    ''' Each piece carries currency, amount in that currency, exchange rate and total. The date
    ''' comes from Main.LblFecaja.Text, not from a parameter. As with cheques, the text after the
    ''' final "|" is skipped.
    ''' </summary>
    Friend Function ADD_OtherMoneyReport(detalle As String, tip As String, elmonto As Double, describelo As String) As Boolean
        Dim Fba = 0
        Dim Sgd = 0
        If detalle.Length > 5 Then

            Try
                Dim PlitOtherMoney = Split(detalle, "|")
                For I = LBound(PlitOtherMoney) To UBound(PlitOtherMoney) - 1
                    Dim tseD = Split(PlitOtherMoney(I), "*")
                    If Guardar_OtherMoney_Moving(tip, tseD(0), tseD(1), tseD(2), tseD(3), Main.LblFecaja.Text, describelo) Then
                        Sgd += 1
                    Else
                        Fba += 1
                    End If
                Next
            Catch ex As Exception
                Return False
            End Try
        End If
        ' With a short or empty detail, both counters stay 0 and the result is False.
        If Sgd > Fba Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Appends a foreign-currency line to the SpDifMoney monthly file using the same zero-padded
    ''' month-year naming as cheques. No balance is touched.
    ''' </summary>
    Friend Function Guardar_OtherMoney_Moving(tip As String, moneda As String,
                                         ValorMoneda As Double, ValorCambio As Double,
                                         Valortotal As Double, cfecha As String, concept As String) As Boolean

        Dim guardado As Boolean = False
        Dim Texto As String = "{" & cfecha & Chr(9) & tip & Chr(9) & moneda & Chr(9) &
                               ValorMoneda & Chr(9) & ValorCambio & Chr(9) & Valortotal & Chr(9) & concept
        Dim cnFe As DateTime = eformatTime(cfecha)
        Dim CMeS As String = Format(Val(cnFe.Month), "00") & "-" & cnFe.Year
        Dim Rtm As String = RutaMain.ToString & EmpFolder & "Servicios\SpDifMoney" & CMeS & ".dat"
        Dim fila As Short = FreeFile()
        Try
            FileOpen(fila, Rtm, OpenMode.Append)
            PrintLine(fila, Texto & Chr(9) & 0)
            FileClose(fila)
            guardado = True
        Catch ex As Exception
            FileClose(fila)
            guardado = False
        End Try

        If guardado Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' obji must be a DataGridView; the assignment converts it and throws otherwise.
    ''' OpenMode.Output replaces any existing file for the same order number.
    ''' </summary>
    Friend Function GuardaOrdenCompra(obji As Object, Nroordenc As Integer, headstr As String, footstr As String) As Boolean
        Dim Tablaactual As DataGridView
        Tablaactual = obji
        Dim Rut As String = RutaMain.ToString & EmpFolder & "OrBuy\"
        If Not My.Computer.FileSystem.DirectoryExists(Rut) Then
            My.Computer.FileSystem.CreateDirectory(Rut)
        End If


        Try
            FileOpen(1, Rut & Nroordenc & ".Ddo", OpenMode.Output)
            ' Layout is "*" header, "~" footer, then one "{" line per grid row with every cell
            ' followed by a tab.
            PrintLine(1, "*" & headstr)
            PrintLine(1, "~" & footstr)

            For C = 0 To Tablaactual.Rows.Count - 1
                Dim itm As String = ""
                For I = 0 To Tablaactual.ColumnCount - 1
                    itm &= Tablaactual.Item(I, C).Value & Chr(9)
                Next
                PrintLine(1, "{" & itm)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            ' Failures are shown to the user and logged through Errores_locales before returning
            ' False.
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Ordenes de compra")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compares each open form's Name with iname ignoring case. Any exception during the scan
    ''' returns False.
    ''' </summary>
    Friend Function FormIsOpenYet(iname As String) As Boolean
        Try
            Dim C = 0
            For I = 0 To My.Application.OpenForms.Count - 1
                If My.Application.OpenForms.Item(I).Name.ToUpper = iname.ToUpper Then C += 1
            Next
            If C > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub RePararCositas(noptp As String)
        If noptp = "" Then Exit Sub
        ' Codes are separated by "x" and run in the order given, so "01x06" runs LosMigradores and
        ' then the sales migration. "03" and unknown codes do nothing.
        Dim fpd = Split(noptp, "x")
        Dim dShon As Integer = 0

        For J = 0 To UBound(fpd)
            Select Case fpd(J)
                Case "01"
                    LosMigradores()
                Case "02"
                    MigrarTasasCambio()
                Case "03"

                Case "05"
                    MigrarOrdenes()
                Case "06"
                    MsgBox("Se realizará una migración de tres (03) meses de ventas al nuevo protocolo,este procedimiento puede tardar dependiendo del volumen de ventas",
                    vbInformation, "Cambio importante en Base de Datos")
                    MigrarDocsVentas("")
                Case "07"
                    MigrarCuentasxPagarAnteriores()
                Case "08"
                    MigrarPassswordSettings()

            End Select
        Next
        ' Runs after every call with a non-empty list, even if no code matched. The three-second
        ' pause happens only when the update succeeds.
        If CrearVarios("UPDATE fijos SET holddbname='' where hdecov=10", 0) Then
            Thread.Sleep(3000)
            dShon += 1
        End If
    End Sub

End Module

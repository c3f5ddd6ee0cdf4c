' Shared ModMain helpers: date-string checks, a startup check of the OS regional date and decimal
' formats against the chosen country, text cleanup, grid scrolling, a payment lock read from an
' encrypted file, and balance updates on student, client and supplier rows. The balance functions
' share the module-level CoN, MyCommand, MyAdapter and MyData. Each one connects through
' ConectaLe, reads one column, closes the connection and then writes the new amount through
' CrearVarios. Both payment-lock routines use file number 1 and rely on eformatTime to turn the
' stored date text into a Date.
Imports MySql.Data.Entity
Imports MySql.Data.MySqlClient
Imports System.Data

Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic

Imports System.Text
Imports TfhkaNet.IF

Partial Module ModMain


    ''' <summary>
    ''' Returns a date string the current culture can parse. If CDate accepts chip, chip is returned
    ''' unchanged in both branches. If CDate throws, the first two fields are swapped, so
    ''' "25/12/2023" comes back as "12/25/2023". The year is taken as four characters starting at
    ''' position 7.
    ''' </summary>
    Friend Function eformatTime(ByVal chip As String) As String
        Try
            Dim FechaTXT As Date = CDate(chip)
            ' Checks that the leading two characters are the month and characters 4-5 are the day,
            ' which means chip was parsed month-first.
            If (Val(Left(chip, 2)) = FechaTXT.Month And Val(Mid(chip, 4, 2)) = FechaTXT.Day) Then
                Return chip
            Else
                FechaTXT = CDate("30/12/2011")
                Return chip
            End If
        Catch ex As Exception
            ' Assumes a fixed dd/MM/yyyy or MM/dd/yyyy layout with single-character separators at
            ' positions 3 and 6.
            Dim dato11 = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)
            Return dato11
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when chip parses with its first field as the month and the culture also
    ''' accepts "12/28/2011" (month-first). It returns False when the fields come out day-first or
    ''' that probe fails. An unparseable chip also yields True, through the Catch.
    ''' </summary>
    Friend Function EF_fechas(ByVal chip As String) As Boolean
        Try
            Dim FechaTXT As Date = CDate(chip)
            If (Val(Left(chip, 2)) = FechaTXT.Month And Val(Mid(chip, 4, 2)) = FechaTXT.Day) Then
                Try
                    ' Probe date: it can only parse if month comes first, so a day-first culture
                    ' drops into the inner Catch and returns False.
                    FechaTXT = CDate("12/28/2011")
                Catch exD As Exception
                    Return False
                End Try
                Return True
            Else
                FechaTXT = CDate("30/12/2011")
                Return False
            End If
        Catch ex As Exception
            Dim dato11 = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Clears and refills the global country strings from the country identified by
    ''' CodigoCountryMain, then checks the OS regional settings. If any check fails, it shows
    ''' instructions and ends the whole program with End. Otherwise it stores the country's decimal
    ''' setting in eDec.
    ''' </summary>
    Friend Sub PrepararFormatosdePaises()

        ' These globals are appended to rather than assigned, so they are emptied first; calling
        ' this twice would otherwise concatenate the country texts.
        MoneSimb.Length = 0
        idpais.Length = 0
        IVApais.Length = 0
        DocSTR.Length = 0
        ClienteSTR.Length = 0
        PalabraBase.Length = 0
        NombrePais.Length = 0
        Dim NewData As New Prod_listados
        With NewData.Dev_Data_Integrated_Countries(CodigoCountryMain)
            MyCodeCountry = Val(.codigoNumPaisSTR)
            MoneSimb.Append(.monedaSimboloCortoPaisSTR)
            idpais.Append(.nombreIdentificaPaisRifNitSTR)
            IVApais.Append(.nombreIMpuestoSTR)
            DocSTR.Append(.tituloInviceDocSTR)
            ClienteSTR.Append(.nombreClienteSTR)
            PalabraBase.Append(.nombreBaseTaxSTR)
            NombrePais.Append(.nombrPaisSTR)

            'Verifica la Configuracion Regional del Sistema Operativo
            Dim errconnf As Short = 0
            ' The string literal is converted to a Date, and Left below converts it back with the
            ' current short-date format. A format like d/M/yyyy gives "1/1/2020", whose first
            ' three characters become "1*1". Two-digit formats give "01/" and become "01*".
            Dim todayPrueba As Date
            'Fecha de Prueba Incorrecta
            todayPrueba = "01/01/2020"
            Dim Todayx As String = Replace(Replace(Left(todayPrueba, 3), "/", "*"), "-", "*")
            Dim errfe As Short = 0
            ' A two-digit day, two-digit month and four-digit year with separators is exactly 10
            ' characters; anything else counts as an error.
            Dim fine As Short = Len(CStr(Today.Date))
            If fine <> 10 Then
                errfe += 1
            End If
            Dim todayt As String = Replace(Replace(Today.Date, "/", "*"), "-", "*")
            Dim tsplit() As String = Split(todayt, "*")
            ' The three part checks only run when the date splits into at least three pieces on
            ' "/" or "-". A date using another separator passes this block and is caught only by
            ' the length test.
            If UBound(tsplit) > 1 Then
                If IsNumeric(tsplit(0)) = False Then
                    errfe += 1
                End If
                If IsNumeric(tsplit(1)) = False Then
                    errfe += 1
                End If
                If IsNumeric(tsplit(2)) = False Then
                    errfe += 1
                End If
            End If
            If Todayx = "1*1" Or errfe > 0 Then
                ' The suggested format in the messages defaults to day-first unless the country
                ' record asks for month-first.
                Dim form_f As String = "dd/MM/yyyy"
                'Selecciono Formato MM/DD/YYYY
                If .fechaIncorrectaFormatSTR = "MM/dd/yyyy" Then
                    form_f = "MM/dd/yyyy"
                End If
                MsgBox("¡La configuración Regional del Sistema Operativo es incorrecto, La fecha debe estar en Formato (" & form_f & ")", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Configuración Regional de Fecha")

                MsgBox("¡Ingrese en Panel de Control - Region - Opciones adicionales de fecha hora y región... - Cambiar formatos de fecha... - Configuración adicional - Fecha (Escriba el formato " & form_f & ", luego Aplique los cambios)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pasos para cambiar el formato de fecha y hora")
                errconnf += 1
            End If
            ' Val always reads "." as the decimal point, so it yields 1500.15 on any culture. CStr
            ' then formats it with the OS decimal separator and gives "1500,15" only when that
            ' separator is a comma.
            If .montoValorFormatoIncorrectoSTR = "1500,15" Then
                'Formato Europeo
                If CStr(Val("1500.15")) = "1500,15" Then
                Else
                    MsgBox("¡La configuración Regional del programa es inadecuada, el Separador decimal debe ser (,) y el de miles (.)", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Configuración Regional (" & NombrePais.ToString & ")")
                    errconnf += 1
                End If
            ' Countries using a dot separator get no decimal check.
            ElseIf .montoValorFormatoIncorrectoSTR = "1500.15" Then
                'Formato USA/Canada
            End If
            ' End stops the process immediately, so nothing after this routine runs while the
            ' configuration is wrong.
            If errconnf > 0 Then
                MsgBox("¡El programa se cerrará, por favor solucione el problema e inicie el sistema nuevamente!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Debe solucionar el conflicto")
                End
            End If
            eDec = .decimalesconPunto
        End With
    End Sub

    ''' <summary>
    ''' Replaces accented vowels and Ñ with plain letters and removes quotes, tabs, asterisks and
    ''' several other punctuation marks.
    ''' </summary>
    Friend Function ReemP(ByVal CaracterStr As String) As String
        'Quita el "'" y los Acentos
        Dim Temp As String
        Temp = Replace(CaracterStr, "Ñ", "N")
        Temp = Replace(Temp, "Û", "U")
        Temp = Replace(Temp, "Á", "A")
        Temp = Replace(Temp, "É", "E")
        Temp = Replace(Temp, "Í", "I")
        Temp = Replace(Temp, "Ó", "O")
        Temp = Replace(Temp, "Ú", "U")
        Temp = Replace(Temp, "ñ", "n")
        Temp = Replace(Temp, "ú", "u")
        Temp = Replace(Temp, "á", "a")
        Temp = Replace(Temp, "é", "e")
        Temp = Replace(Temp, "í", "i")
        Temp = Replace(Temp, "ó", "o")
        Temp = Replace(Temp, "ú", "u")
        Temp = Replace(Temp, "´", "")
        Temp = Replace(Temp, vbTab, "")
        Temp = Replace(Temp, "ª", ".")
        Temp = Replace(Temp, "º", ".")
        Temp = Replace(Temp, "¬", "")
        Temp = Replace(Temp, "'", "")
        Temp = Replace(Temp, """", "")
        Temp = Replace(Temp, "*", "")
        Temp = Replace(Temp, "¡", "")
        Temp = Replace(Temp, "!", "")
        Temp = Replace(Temp, "¿", "")
        Temp = Replace(Temp, "?", "")
        Temp = Replace(Temp, "°", "")
        Temp = Replace(Temp, "\", "")
        Temp = Replace(Temp, ":", "")
        Temp = Replace(Temp, "|", "")
        Temp = Replace(Temp, "<", "")
        Temp = Replace(Temp, ">", "")
        'Termina Quita'
        Temp = Replace(Temp, "TOTAL", "T*TAL")
        Return Temp
    End Function

    ''' <summary>
    ''' Accepts any object and treats it as a DataGridView. Making the first cell of the last row
    ''' current scrolls that row into view. The selection is cleared before and after so no row
    ''' stays highlighted. Any exception, including a non-grid argument, is ignored.
    ''' </summary>
    Friend Sub Grid_Autoscrolling(dataPull As Object)
        Try
            Dim datTable As DataGridView = dataPull
            If datTable.RowCount = 0 Then Exit Sub
            datTable.ClearSelection()
            datTable.CurrentCell = datTable.Rows(datTable.Rows.Count - 1).Cells(0)
            datTable.ClearSelection()
        Catch ev As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Payment lock check. It runs only when the lock file exists under the company's Ventas
    ''' folder. It uses the last decrypted line, split on tabs: field 0 is the due date, field 1 the
    ''' unlock key, field 2 the contact text shown to the user.
    ''' </summary>
    Friend Sub Cobremos()
        Dim path As String
        path = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"
        If My.Computer.FileSystem.FileExists(path) = False Then Exit Sub
        Try
            Dim lea As String
            FileOpen(1, path, OpenMode.Input)
            Dim DesClaves As New Correo
            lea = ""
            ' Every line is decrypted but each overwrites lea, so only the final line of the file
            ' is used.
            While Not EOF(1)
                lea = DesClaves.DesEncriptarCadena(LineInput(1))
            End While
            Dim Deta(4) As String
            ' Split replaces the five-slot array. A line with fewer than three fields throws when
            ' Deta(1) or Deta(2) is read, and the Catch then closes the file.
            Deta = Split(lea, vbTab)
            FileClose(1)
            Dim fechamos As Date = eformatTime(Deta(0))
            Dim dfe As Date = Today.Date
            ' Nothing happens while the due date is still in the future; on the due date itself
            ' the lock applies.
            If fechamos > dfe Then
            Else

                Main.mnuventas.Visible = False
                Main.mnucaja.Visible = False
                Main.mnubuscarT.Visible = False
                Main.mnureportes.Visible = False
                MsgBox("¡Su programa ha sido bloqueado por falta de pago!" & vbCrLf & "Comuniquese con: " & vbCrLf & Deta(2), MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal, "Licencia Bloqueda por pago")
                Dim clv As String = InputBox("¡Introduzca su clave de desbloqueo!", "Programa Bloqueado por falta de pago")
                ' The key comparison ignores case. Deleting the file after a correct key stops the
                ' lock from showing again on later calls.
                If clv.ToUpper = Deta(1).ToUpper Then
                    Main.mnuventas.Visible = True
                    Main.mnucaja.Visible = True
                    Main.mnubuscarT.Visible = True
                    Main.mnureportes.Visible = True

                    MsgBox("¡Programa desbloqueado satisfactoriamente!", MsgBoxStyle.Information Or MsgBoxStyle.SystemModal, "Programa Desbloqueado")
                    My.Computer.FileSystem.DeleteFile(path)
                Else

                    MsgBox("¡Comuniquese con " & Deta(2) & "!", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal, "Bloqueado por falta de pago")
                    Dim Imprimir As New Fiscales
                    ' With a wrong key, the menus stay hidden and the fiscal printer named by
                    ' ImpFact is passed to Set_CerrarPuertos.
                    Imprimir.Set_CerrarPuertos(ImpFact.ToString)
                End If
            End If
        Catch dc As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Same lock logic as Cobremos but without the existence check. A missing file throws inside
    ''' FileOpen, and the exception is caught. File number 1 is closed in the Finally on every path.
    ''' </summary>
    Friend Sub Acobro()
        Dim path As String
        path = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"
        Try
            Dim lea As String
            FileOpen(1, path, OpenMode.Input)
            Dim DesClaves As New Correo
            lea = ""
            While Not EOF(1)
                lea = DesClaves.DesEncriptarCadena(LineInput(1))
            End While
            Dim Deta(4) As String
            Deta = Split(lea, vbTab)
            FileClose(1)
            Dim fechamos As Date = eformatTime(Deta(0))
            Dim dfe As Date = Today.Date
            If fechamos > dfe Then
            Else

                Main.mnuventas.Visible = False
                Main.mnucaja.Visible = False
                Main.mnubuscarT.Visible = False
                Main.mnureportes.Visible = False
                MsgBox("¡Su programa ha sido bloqueado por falta de pago!" & vbCrLf & "Comuniquese con: " & vbCrLf & Deta(2), MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal, "Licencia Bloqueda por pago")
                Dim clv As String = InputBox("¡Introduzca su clave de desbloqueo!", "Programa Bloqueado por falta de pago")
                If clv.ToUpper = Deta(1).ToUpper Then
                    Main.mnuventas.Visible = True
                    Main.mnucaja.Visible = True
                    Main.mnubuscarT.Visible = True
                    Main.mnureportes.Visible = True

                    MsgBox("¡Programa desbloqueado satisfactoriamente!", MsgBoxStyle.Information Or MsgBoxStyle.SystemModal, "Programa Desbloqueado")
                    My.Computer.FileSystem.DeleteFile(path)
                Else

                    MsgBox("¡Comuniquese con " & Deta(2) & "!", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal, "Bloqueado por falta de pago")
                    Dim Imprimir As New Fiscales
                    Imprimir.Set_CerrarPuertos(ImpFact.ToString)
                End If
            End If
        Catch dc As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try

    End Sub

    'av1 = 0 es saldo principal
    'av1 = 1 es saldo secundario
    'Restar a cliente
    Friend Function Saldo_AlumnosX(ByVal bfind As Integer, por_montoA As Double, ByVal av1 As Short, chr1 As String) As Boolean
        ' Zero is treated as "no student" and returns False without touching the database. A
        ' failed ConectaLe also ends with the default False.
        If bfind = 0 Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Filtro As String = " where aid=" & Val(bfind)

        ' Any av1 other than 1 selects the main balance column.
        Dim camp As String = "aafavor"

        If av1 = 1 Then
            camp = "aafavor1"
        End If

        MyCommand.CommandText = "select " & camp & " FROM alumnos" & Filtro
        MyAdapter.SelectCommand = MyCommand
        Dim Y As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            Dim monto_ax As Double = 0
            If MyData.Rows.Count > 0 Then
                ' A null or non-numeric stored value counts as 0, so the new balance is just plus
                ' or minus por_montoA.
                If IsNumeric(MyData.Rows(0).Item(camp).ToString) = True Then
                    monto_ax = CDbl(Reemplazardecimales(MyData.Rows(0).Item(camp).ToString))
                End If
                ' The read connection is closed before CrearVarios runs the update.
                CN_Close(CoN)
                ' Only "+" adds; any other chr1 subtracts. For example, stored 100.50 with
                ' por_montoA 20 and chr1 "-" writes 80.50.
                If chr1 = "+" Then
                    monto_ax += por_montoA
                Else
                    monto_ax -= por_montoA
                End If

                ' The same Filtro is reused, so the update targets the row that was read. The
                ' result is whatever CrearVarios reports.
                Y = CrearVarios("Update alumnos Set " & camp & "=" & PrepararMontosDBLparaDB(monto_ax) & Filtro, 0)
            Else
                CN_Close(CoN)
            End If
            Return Y
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    'av1 = 0 es saldo principal
    'av1 = 1 es saldo secundario
    'av1 = 2 es saldo para POS
    'Cargar a Cliente
    Friend Function Saldo_AfavorClientes(ByVal bfind As String, por_montoA As Double, ByVal av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        ' With GIdorif other than 1, the client is matched by crif with hyphens and dots removed
        ' on the database side. Only hyphens are removed from bfind, so an input such as "V-123"
        ' matches a stored "V-1.23" or "V123".
        If bfind = "" Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Filtro As String = " where replace(replace(crif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        If GIdorif = 1 Then
            ' GIdorif = 1 switches to the numeric id. Val turns non-numeric text into 0.
            Filtro = " where cid=" & Val(bfind)
        End If

        Dim camp As String = "ciafavor"

        If av1 = 1 Then
            camp = "ciafavor1"
        ElseIf av1 = 2 Then
            camp = "ciafavor2"

        End If

        MyCommand.CommandText = "select " & camp & " FROM clientes" & Filtro
        MyAdapter.SelectCommand = MyCommand
        Dim Y As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            Dim monto_ax As Double = 0
            If MyData.Rows.Count > 0 Then
                If IsNumeric(MyData.Rows(0).Item(camp).ToString) = True Then
                    monto_ax = CDbl(Reemplazardecimales(MyData.Rows(0).Item(camp).ToString))
                End If
                CN_Close(CoN)
                If chr1 = "+" Then
                    monto_ax += por_montoA
                Else
                    monto_ax -= por_montoA
                End If

                Y = CrearVarios("Update clientes Set " & camp & "=" & PrepararMontosDBLparaDB(monto_ax) & Filtro, 0)
            Else
                CN_Close(CoN)
            End If
            Return Y
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    'Proveedores

    'av1 = 0 es deuda principal
    'av1 = 1 es deuda secundario
    'Restar a cliente
    Friend Function Saldo_Proveedores(ByVal bfind As String, por_montoA As Double, ByVal av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        ' Same read-adjust-write sequence as the client version, using the supplier columns.
        If bfind = "" Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Filtro As String = " where replace(replace(srif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        If GIdorif = 1 Then
            Filtro = " where sproid=" & Val(bfind)
        End If

        Dim camp As String = "ssaldoa"

        If av1 = 1 Then
            camp = "ssaldob"
        ElseIf av1 = 2 Then
            camp = "ssaldoc"
        End If

        MyCommand.CommandText = "select " & camp & " FROM proveedores" & Filtro
        MyAdapter.SelectCommand = MyCommand
        Dim Y As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            Dim monto_ax As Double = 0
            If MyData.Rows.Count > 0 Then
                If IsNumeric(MyData.Rows(0).Item(camp).ToString) = True Then
                    monto_ax = CDbl(Reemplazardecimales(MyData.Rows(0).Item(camp).ToString))
                End If
                ' Y records that a row was found. That allows a single CN_Close afterwards for
                ' both the found and not-found cases.
                Y = True
            End If
            CN_Close(CoN)
            If Y Then
                If chr1 = "+" Then
                    monto_ax += por_montoA
                Else
                    monto_ax -= por_montoA
                End If

                Y = CrearVarios("Update proveedores Set " & camp & "=" & PrepararMontosDBLparaDB(monto_ax) & Filtro, 0)
            End If
            Return Y
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    'av1 = 0 es saldoA principal
    'av1 = 1 es saldoB secundario
    'Devolver Saldo A o B
    Friend Function Saldo_ProveedoresAmount(ByVal bfind As String, ByVal av1 As Short, GIdorif As Short) As Double
        ' Returns a supplier balance without changing it. It returns 0 for an empty key, no
        ' matching row, a non-numeric value or an error. A failed ConectaLe also yields the Double
        ' default of 0.
        If bfind = "" Then
            Return 0
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Filtro As String = " where replace(replace(srif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        If GIdorif = 1 Then
            Filtro = " where sproid=" & Val(bfind)
        End If

        Dim camp As String = "ssaldoa"

        ' Only 1 selects ssaldob; unlike Saldo_Proveedores, 2 has no third column and reads
        ' ssaldoa.
        If av1 = 1 Then
            camp = "ssaldob"
        End If

        MyCommand.CommandText = "select " & camp & " FROM proveedores" & Filtro
        MyAdapter.SelectCommand = MyCommand
        Dim Y As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            Dim monto_ax As Double = 0
            If MyData.Rows.Count > 0 Then
                If IsNumeric(MyData.Rows(0).Item(camp).ToString) = True Then
                    monto_ax = CDbl(Reemplazardecimales(MyData.Rows(0).Item(camp).ToString))
                End If
            End If
            CN_Close(CoN)
            ' The value is returned after CN_Close, so callers receive a plain number with the
            ' connection already closed.
            Return monto_ax
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
End Module

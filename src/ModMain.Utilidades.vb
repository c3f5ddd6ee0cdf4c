' Helpers for the shared module: they reshape amount strings and tax-ID strings, build messages
' and folder trees, and pick MySQL install paths. They also run two database lookups and write a
' billing audit line. Both lookups go through the same module-level objects: ConectaLe opens the
' connection CoN, then MyCommand, MyAdapter and MyData run and hold the query, and CN_Close shuts
' CoN on both the success and error paths. Because that state is shared, two lookups must not
' overlap, and each lookup rebuilds MyData before filling it. Failures in most helpers end in a
' neutral value (0, "" or the input) rather than an exception.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Math
Imports System.Web.Script.Serialization
Imports System.IO.Ports
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports drdata = Colegios.ModMain

Partial Module ModMain

#Region "VARIABLES DE PRODUCCION MAIN"

#End Region

#Region "CADENAS DE VARIABLES"

#End Region

#Region "FUNCIONES AGNOSTICAS"

#Region "FORMATOS"

    ''' <summary>
    ''' Drops a fractional part only when it is exactly "000"; the separator is "," unless eDec is
    ''' True, in which case it is ".". Example with ",": "1250,000" becomes "1250", while "1250,50"
    ''' stays "1250,50".
    ''' </summary>
    Friend Function FormatearTotalesenCantidades(Anmonto As String) As String
        Dim MyComa As String = ","
        Dim MyAprox = ""

        If eDec = True Then
            MyComa = "."
        End If

        Try
            Dim NumbString As String()
            ' The separator is appended before splitting, so index 1 always exists. "1250" splits
            ' into "1250" and "", and rebuilds as "1250" plus the separator.
            NumbString = Split(Anmonto & MyComa, MyComa)

            Dim myPart2 As String = NumbString(1)

            ' Only three zeros exactly match, so "00" or "0000" are kept as written.
            If myPart2 = "000" Then
                MyAprox = NumbString(0)
            Else
                MyAprox = NumbString(0) & MyComa & myPart2
            End If

            Return MyAprox

        Catch ex As Exception
            Return Anmonto
        End Try

    End Function

    ''' <summary>
    ''' Returns the gtasacambio of the first lista_gastos row whose gref matches and whose gdefine
    ''' is 2, passed through Reemplazardecimales. It returns 0 when the connection fails, no row
    ''' matches, or anything throws.
    ''' </summary>
    Friend Function ObtenerTasaDeGastoOCompra(idgasto As String) As Double

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0

        Try

            MyData = New DataTable
            MyCommand.Connection = CoN

            Dim sql As String
            sql = "select gtasacambio from lista_gastos where gref=@gref and gdefine=2;"

            MyCommand.CommandText = sql
            ' MyCommand is shared, so its parameters are cleared before and after use; otherwise
            ' they would carry over into the next query run on it.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@gref", idgasto)

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()

            Dim Resto As Double = 0

            If MyData.Rows.Count > 0 Then

                Resto = Reemplazardecimales(MyData.Rows(0).Item("gtasacambio").ToString)

            End If
            'Aquí se cierra la conexión
            CN_Close(CoN)
            Return Resto
        Catch ex As Exception
            ' The connection is closed on the error path as well, so CoN is not left open for the
            ' next ConectaLe caller.
            CN_Close(CoN)
            Return 0
        End Try

    End Function

#End Region

#Region "COMPROBACIONES DE ARCHIVOS"

    ''' <summary>
    ''' True only when WhereIam is True and the folder RutaMain followed by EmpFolder exists; the
    ''' two are joined directly, with no separator inserted. When WhereIam is False the result is
    ''' False without checking the disk.
    ''' </summary>
    Friend Function CheckRutaMaininRemote() As Boolean
        Dim RespuestaBool As Boolean = False

        If WhereIam = True Then
            'si es cliente moviente búsco la carpeta del servidor en c:
            If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) = True Then RespuestaBool = True
        End If

        Return RespuestaBool

    End Function

#End Region

    ''' <summary>
    ''' Funcion para devolver el valor a aplicar con el 3% a la misma moneda del codigo origen
    ''' </summary>
    ''' <param name="Ntaxaigtf"></param>
    ''' <returns></returns>
    Public Function DevCalculoTotalIGTF(Ntaxaigtf As Double) As Double
        Dim igtfa As Double = 0

        ' Takes 3 percent of the amount, for example 200 gives 6, then rounds it through
        ' My_Formati with DecTot.
        igtfa = (Ntaxaigtf * 3) / 100

        Return My_Formati(igtfa, DecTot, 0)

    End Function

    Friend Function LimpiarINjection(Ndato As String) As String
        Dim MysInje As String = Replace(Ndato, "'", "")

        MysInje = Replace(MysInje, "=", "")
        MysInje = Replace(MysInje, ";", "")
        MysInje = Replace(MysInje, "--", "")

        MysInje = Replace(MysInje, "SELECT", "")
        MysInje = Replace(MysInje, "DELETE", "")
        MysInje = Replace(MysInje, "DROP", "")
        MysInje = Replace(MysInje, "/*", "")
        MysInje = Replace(MysInje, "#", "")
        MysInje = Replace(MysInje, "\", "-")

        Return MysInje

    End Function

#Region "MENSAJES EMERGENTES"

    ''' <summary>
    ''' Holds the last balloon that was created so the next call can dispose of it, leaving at most
    ''' one of these tooltips alive.
    ''' </summary>
    Private UltimoHelpAutoEmergente As ToolTip

    Friend Sub MensajeEmergenteTopText(Lmsg As String, Nobjet As Object, Ntime As Int32)
        Dim HelpAuto As New ToolTip
        ' The previous tooltip is disposed before the new one is stored; otherwise each call would
        ' leave another ToolTip component undisposed.
        If UltimoHelpAutoEmergente IsNot Nothing Then UltimoHelpAutoEmergente.Dispose()
        UltimoHelpAutoEmergente = HelpAuto
        Try
            HelpAuto.IsBalloon = True
            HelpAuto.ToolTipIcon = ToolTipIcon.Info
            ' Nobjet must be a window the ToolTip can show on, and Ntime is the display time in
            ' milliseconds. Any failure here is swallowed.
            HelpAuto.Show(Lmsg, Nobjet, Ntime)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "LEER Y CREAR CARPETAS SERVER"

    ''' <summary>
    ''' Creates the root folder plus Data and Servicios, then the subfolders of the selected case.
    ''' The selector is the constant "1", so the Case 1 list runs: Clientes, Cuentas, Ventas and
    ''' Data\Fotos.
    ''' </summary>
    Friend Function MakeFoldersVersion(Nrutal As String) As Boolean

        ' CreateDirectory also builds any missing parent folders and does not fail when a folder
        ' already exists, so rerunning this on an existing tree is harmless.
        My.Computer.FileSystem.CreateDirectory(Nrutal)
        My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data")
        My.Computer.FileSystem.CreateDirectory(Nrutal + "\Servicios")

        Select Case "1"

            Case 0
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
            Case 1
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\Fotos")
            Case 2
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Engines")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Serv")
            Case 3
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\RCust")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\RCust\Icount")
            Case 4
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Resources")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\Imports")
            Case 5
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
            Case 6
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Resources")
            Case 7
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\RCust")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\RCust\Icount")
            Case 8
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
            Case 9
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Clientes")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Cuentas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Ventas")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Presupuestos")
                My.Computer.FileSystem.CreateDirectory(Nrutal + "\Data\inh")
        End Select
        ' After a two-second pause only the root is checked. Failures while creating subfolders
        ' surface as exceptions instead of a False result.
        Threading.Thread.Sleep(2000)
        If My.Computer.FileSystem.DirectoryExists(Nrutal) = True Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

    ''' <summary>
    ''' Looks for the MySQL bin folder under Nrut, trying 8.0 first and then 5.6. Nrut must end with
    ''' a separator, and "" means neither folder was found.
    ''' </summary>
    Friend Function ApropiateMysqlVersions(Nrut As String) As String

        Dim Rutta2 As String = "MySql Server 8.0\bin\"
        Dim rutas As String = Nrut + Rutta2

        If My.Computer.FileSystem.DirectoryExists(rutas) Then
            Return rutas
        Else
            Rutta2 = "MySql Server 5.6\bin\"
            rutas = Nrut + Rutta2
            If My.Computer.FileSystem.DirectoryExists(rutas) Then
                Return rutas
            Else
                Return ""
            End If

        End If

    End Function

    ''' <summary>
    ''' Maps the unit code from DevUniMedidaInt to 0 for code 0, 2 for code 6, and 3 for any other
    ''' code.
    ''' </summary>
    Friend Function DevFormatoUnidadINT(nforma1 As String) As Integer
        Dim nform As Int16 = DevUniMedidaInt(nforma1)
        Dim retn As Int16 = 0

        If nform = 0 Then
            retn = 0
        ElseIf nform = 6 Then
            retn = 2
        Else
            retn = 3
        End If

        Return retn
    End Function

    ''' <summary>
    ''' Builds "Monto &lt;Monex1&gt; &lt;converted amount&gt; Tasa &lt;label&gt;&lt;rate&gt;". A
    ''' zero rate is replaced by the collection rate of Monex1 before converting, and the label is
    ''' "BCV " when MyCodeCountry is 862.
    ''' </summary>
    Friend Function ColetillaTasaCambioFiscal(NmontoTotal As Double, NtaxA As Double) As String
        Dim msg = ""

        If NtaxA = 0 Then
            NtaxA = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If

        Dim MontoTransf As Double = PriceInDifMoneyDownS(NmontoTotal, NtaxA)
        Dim msgcy As String = "Cambio"
        If MyCodeCountry = 862 Then
            msgcy = "BCV "
        End If
        msg = "Monto " & Monex1.ToString & " " & My_Formati(MontoTransf, DecTot, 1) & " Tasa " & msgcy & My_Formati(NtaxA, DecTot, 1)
        Return msg

    End Function

    ''' <summary>
    ''' Removes the last character only from all-numeric strings longer than 11 characters; for
    ''' example, 13 digits become 12 and 11 digits stay unchanged. A Nothing input throws on Length
    ''' and is returned as Nothing by the handler.
    ''' </summary>
    Friend Function RemoverCbarLast(Nlen As String) As String
        Try
            If Nlen.Length > 11 Then
                If IsNumeric(Nlen) Then
                    Nlen = Left(Nlen, Nlen.Length - 1)
                End If
            End If
            Return Nlen
        Catch ex As Exception
            Return Nlen
        End Try
    End Function

    ''' <summary>
    ''' Late-bound, so any control with an Items collection works. Items are added in code order 0
    ''' to 10, so an item's index equals its unit code.
    ''' </summary>
    Friend Sub Dev_Medidad_ListAdd(oblo As Object)
        With oblo

            .Items.Clear()
            .Items.Add(DevUniMedidaStr(0))
            .Items.Add(DevUniMedidaStr(1))
            .Items.Add(DevUniMedidaStr(2))
            .Items.Add(DevUniMedidaStr(3))
            .Items.Add(DevUniMedidaStr(4))
            .Items.Add(DevUniMedidaStr(5))
            .Items.Add(DevUniMedidaStr(6))
            .Items.Add(DevUniMedidaStr(7))
            .Items.Add(DevUniMedidaStr(8))
            .Items.Add(DevUniMedidaStr(9))
            .Items.Add(DevUniMedidaStr(10))

        End With
    End Sub
    ''' <summary>
    ''' Appends "date|time|Epor|Ntipodoc|Npedido|Nresultado" to a file named from the year and month
    ''' of LblFecaja, with no zero padding, plus YoSoy. CDate throws if the label does not hold a
    ''' date.
    ''' </summary>
    Private Sub AuditoriadeFacturacionredactar(Epor As String, Ntipodoc As String, Npedido As Int32, Nresultado As Boolean)
        Dim fechadeldia1 As Date = CDate(Main.LblFecaja.Text)
        Dim Rut As String = RutaMain.ToString & EmpFolder & "Servicios\iprocs" & fechadeldia1.Year & fechadeldia1.Month & YoSoy & ".jpg"
        Dim Lres = "Ok"
        If Not Nresultado Then Lres = "Error"
        GuardarCualquierDato_Append(Rut, Main.LblFecaja.Text & "|" & PrepararFormatoTimeFree(Main.lblhora.Text) & "|" & Epor & "|" & Ntipodoc & "|" & Npedido & "|" & Nresultado)
    End Sub

#Region "PRESENTACIONES DE VERSION PDD"
    ''' <summary>
    ''' Byte 1 selects the 30-day demo text and 2 the limited edition text; any other value keeps
    ''' the evaluation text.
    ''' </summary>
    Friend Function DemMensajeTipo(Nlen As Byte) As String
        Dim Ms As String = "Usted está usando Sistemas DordaBex - Colegios  en versión Evaluación"

        If Nlen = 1 Then
            'demostrativa 30 días
            Ms = "Usted está disfrutando de Sistemas DordaBex - Colegios  en versión DEMOSTRATIVA de 30 días."
        ElseIf Nlen = 2 Then
            'Limitada para Emprendedores
            Ms = "Usted está disfrutando de Sistemas DordaBex - Colegios  en su versión LIMITADA para Emprendedores"
        End If

        Return Ms
    End Function

#End Region


    ''' <summary>
    ''' An empty input becomes "0", and hyphens, dots and spaces are removed. Example:
    ''' "V-12.345.678" becomes "V12345678"; the 9-character branch then makes "V-12345678", and the
    ''' final Replace returns "V12345678".
    ''' </summary>
    Friend Function ToFixRiCustomer(nduin As String) As String
        Dim resp As String = nduin
        Dim ndualf As String = ""

        If resp = "" Then
            resp = "0"
        End If

        resp = Replace(resp.Trim(), "-", "")
        resp = Replace(resp, ".", "")
        resp = Trim(resp)
        resp = Replace(resp, " ", "")

        ndualf = resp

        If Not resp = "" Then
            Dim Prefi = Left(resp, 1)
            If Not IsNumeric(Prefi) Then
                If resp.Length > 9 Then
                    Dim sufi = Mid(resp, 2, resp.Length - 2)
                    ndualf = Prefi & "-" & sufi & "-" & Right(resp, 1)
                ElseIf resp.Length > 8 Then
                    Dim sufi = Mid(resp, 2, resp.Length - 1)
                    ndualf = Prefi & "-" & sufi
                ElseIf resp.Length > 7 Then
                    Dim sufi = Mid(resp, 2, resp.Length - 1)
                    ndualf = Prefi & "-" & sufi
                End If

            End If
        End If

        Return Replace(ndualf, "-", "")

    End Function

#Region "GNERADORES"

    ''' <summary>
    ''' Randomize reseeds from the timer on every call. Rnd lies in [0,1), so the raw value falls
    ''' between minimo (exclusive) and maximo (inclusive). CType then rounds, which makes minimo
    ''' reachable. Example with 0 and 4: Rnd 0.9 gives 0.4, which rounds to 0, and Rnd 0 gives 4.
    ''' </summary>
    Public Function GenerarNumeroAleatorioEntre(minimo As Integer, maximo As Integer) As Integer
        Dim nresto As Integer = 0

        Randomize()
        nresto = CType((minimo - maximo) * Rnd() + maximo, Integer)

        Return nresto
    End Function


    ''' <summary>
    ''' Returns the sidpayme of a randomly chosen ispagos row where both sfree and sidped are 0. It
    ''' returns 0 on a failed connection, no rows, or an error.
    ''' </summary>
    Private Function ObtenerPagoLibreInReuso() As Integer

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0

        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select sidpayme from ispagos WHERE sfree=0 and sidped=0"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim Resto As Integer = 0
            'Verifico que la tabla contenga datos
            Dim Contar = MyData.Rows.Count

            If Contar > 0 Then

                Dim indx = 0
                ' With two or more rows the index lies between 0 and Contar-1.
                If Contar > 1 Then
                    ' Passing Contar - 1 as the upper bound keeps the rounded index inside the row
                    ' range.
                    indx = GenerarNumeroAleatorioEntre(0, Contar - 1)
                End If

                ' Val turns a non-numeric sidpayme into 0, the same value this function returns
                ' when nothing is found.
                Resto = Val(MyData.Rows(indx).Item("sidpayme").ToString)
            End If

            'Aquí se cierra la conexión
            CN_Close(CoN)

            Return Resto

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

#End Region

#End Region
End Module

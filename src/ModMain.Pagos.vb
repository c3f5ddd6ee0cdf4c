' Keeps the ispagos payment rows in MySQL: adds and edits them, marks them paid, moves them to
' another order and blanks them out. It also looks up payment methods and converts document-type
' codes to bytes. Writes build one SQL string and pass it to CrearVarios, and their Boolean result
' is CrearVarios' result. Reads open a connection with ConectaLe and fill the shared module-level
' MyData through MyCommand and MyAdapter. They close CoN on both the success and the exception
' path. "Deleting" a payment overwrites its row with zeros and empty strings, so the row stays and
' can be reused.
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Builds either an INSERT or an UPDATE for one payment. When ntrans is False and sidpayme is
    ''' 0, it asks ObtenerPagoLibreInReuso for a free row id. If that id is positive, the call
    ''' becomes an update of that row instead of adding a new one.
    ''' </summary>
    Public Function Inst_AddEdit_PagosNew(ntrans As Boolean, sidpayme As Integer, sidped As Integer, stipoDocumento As Byte, sidvinccpay As Byte, stipopago As Byte, smoneda As Byte, smontoa As Double, smontob As Double, stcambio As Double, sambito As Boolean, sdatepayme As String, sdatepay As String, sstatuspayme As Boolean, sdebehaber As Boolean, siIgtf As Byte, sref As String, stime_reg As String, sidbank As Byte, sidbankget As Byte, sdeta As String, sdetb As String, sphone As String, socupado As Byte, sPagoCertificado As Boolean, sidcomplent As Integer, sidrelation As Integer, susurio As String, sidequipo As Integer) As Boolean
        ' A value that is not a date falls back to the cash-date label for the payment date, and
        ' to DateDefault for sdatepay. This includes the empty strings passed by Inst_Borrar_Pago.
        If IsDate(sdatepayme) = False Then sdatepayme = Main.LblFecaja.Text
        If IsDate(sdatepay) = False Then sdatepay = DateDefault
        ' For example, if the helper returns 15, the row with sidpayme=15 is overwritten with
        ' these values and no row is inserted.
        If Not ntrans And sidpayme = 0 Then
            Dim dimedx = ObtenerPagoLibreInReuso()
            If dimedx > 0 Then
                sidpayme = dimedx : ntrans = True
            End If
        End If
        ' Each text value has its quotes stripped, is cut to its column width (20 for reference
        ' and details, 8 for time, 12 for phone), then escaped. stime_reg is trimmed without a
        ' Nothing guard, so callers must pass a string. Booleans are concatenated as True/False,
        ' which MySQL reads as boolean literals. Some parameters map to differently named columns:
        ' siIgtf to scontar, socupado to sfree, sPagoCertificado to sinborrable and susurio to
        ' suser.
        Dim lsqlTra = "INSERT INTO ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sambito,sdatepayme,sdatepay,sstatuspayme,sdebehaber,scontar,sref,stime_reg,sidbank,sidbankget,sdeta,sdetb,sphone,sfree,sinborrable,stipodoc,sidcomplent,sidrelation,suser,sidequipo) VALUES(" & sidped & "," & sidvinccpay & "," & stipopago & "," & smoneda & "," & PrepararMontosDBLparaDB(smontoa) & "," & PrepararMontosDBLparaDB(smontob) & "," & PrepararMontosDBLparaDB(stcambio) &
            "," & sambito & ",'" & FechaFormatedYMD(sdatepayme) & "','" & FechaFormatedYMD(sdatepay) & "'," & sstatuspayme & "," & sdebehaber & "," & siIgtf & ",'" & MySqlHelper.EscapeString(Left(Replace(If(sref, ""), "'", ""), 20)) & "','" & MySqlHelper.EscapeString(Left(Replace(stime_reg.Trim, "'", ""), 8)) & "'," & sidbank & "," & sidbankget & ",'" & MySqlHelper.EscapeString(Left(Replace(If(sdeta, ""), "'", ""), 20)) & "','" & MySqlHelper.EscapeString(Left(Replace(If(sdetb, ""), "'", ""), 20)) & "','" & MySqlHelper.EscapeString(Left(Replace(If(sphone, ""), "'", ""), 12)) & "'," & socupado & "," & sPagoCertificado & "," & stipoDocumento & "," & sidcomplent & "," & sidrelation & ",'" & MySqlHelper.EscapeString(If(susurio, "")) & "'," & sidequipo & ")"
        ' The UPDATE writes every column, not just changed ones, keyed by sidpayme. That is either
        ' the caller's id or the reused free id.
        If ntrans Then lsqlTra = "UPDATE ispagos SET sidped=" & sidped & ",sidvinccpay=" & sidvinccpay & ",stipopago=" & stipopago & ",smoneda=" & smoneda & ",smontoa=" & PrepararMontosDBLparaDB(smontoa) & ",smontob=" & PrepararMontosDBLparaDB(smontob) & ",stcambio=" & PrepararMontosDBLparaDB(stcambio) & ",sambito=" & sambito & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "',sdatepay='" & FechaFormatedYMD(sdatepay) & "',sstatuspayme=" & sstatuspayme & ",sdebehaber=" & sdebehaber & ",scontar=" & siIgtf & ",sref='" & MySqlHelper.EscapeString(Left(Replace(If(sref, ""), "'", ""), 20)) & "',stime_reg='" &
            MySqlHelper.EscapeString(Left(Replace(stime_reg.Trim, "'", ""), 8)) & "',sidbank=" & sidbank & ",sidbankget=" & sidbankget & ",sdeta='" & MySqlHelper.EscapeString(Left(Replace(If(sdeta, ""), "'", ""), 20)) & "',sdetb='" & MySqlHelper.EscapeString(Left(Replace(If(sdetb, ""), "'", ""), 20)) & "',sphone='" & MySqlHelper.EscapeString(Left(Replace(If(sphone, ""), "'", ""), 12)) & "',sfree=" & socupado & ",sinborrable=" & sPagoCertificado & ",stipodoc=" & stipoDocumento & ",sidcomplent=" & sidcomplent & ",sidrelation=" & sidrelation & ",suser='" & MySqlHelper.EscapeString(If(susurio, "")) & "',sidequipo=" & sidequipo & " WHERE sidpayme=" & sidpayme
        If CrearVarios(lsqlTra, 0) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Sets the paid flag and payment date on every payment of one order and document type in one
    ''' statement. Only an empty date is defaulted here, with no IsDate check like the one in
    ''' Inst_AddEdit_PagosNew.
    ''' </summary>
    Public Function Inst_Marcar_PagosPorPedidos(sIDped As Integer, sdatepayme As String, sStatusPayMe As Boolean, stipoDocumento As Byte) As Boolean
        If sdatepayme = "" Then sdatepayme = DateDefault
        Dim lsqlTra = "UPDATE ispagos SET sstatuspayme=" & sStatusPayMe & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidped=" & sIDped & " and stipodoc=" & stipoDocumento
        If CrearVarios(lsqlTra, 0) Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Moves a single payment to another order by id and restamps its payment date. The date is
    ''' passed to FechaFormatedYMD without any defaulting.
    ''' </summary>
    Public Function Inst_Revincular_PagosNew(sidpayme As Integer, sidped As Integer, sdatepayme As String) As Boolean

        Dim lsqlTra = "UPDATE ispagos SET sidped=" & sidped & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidpayme=" & sidpayme
        If CrearVarios(lsqlTra, 0) Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Clears one payment by sending all-zero and empty values through Inst_AddEdit_PagosNew with
    ''' ntrans True. The row therefore stays and gets sfree=0, while its dates fall back to the cash
    ''' date and DateDefault.
    ''' </summary>
    Public Function Inst_Borrar_Pago(sIDpayMe As Integer, stipoDocumento As Byte) As Boolean

        Return Inst_AddEdit_PagosNew(True, sIDpayMe, 0, 0, 0, 0, 0, 0, 0, 0, False, "", "", False, False, 0, "", "", 0, 0, "", "", "", 0, False, 0, 0, "", 0)

    End Function
    ''' <summary>
    ''' Blanks every payment of one order and document type at once. Unlike Inst_Borrar_Pago, it
    ''' leaves sdatepayme and sdatepay unchanged. stipodoc becomes 0, so the same call will not
    ''' match these rows again.
    ''' </summary>
    Public Function Inst_Borrar_TodoslosPagosVinculadosPedido(sIDped As Integer, stipoDocumento As Byte) As Boolean

        Dim lsqlTra = "UPDATE ispagos SET sidped=0,sidvinccpay=0,stipopago=0,smoneda=0,smontoa=0,smontob=0,stcambio=0,sambito=false,sdebehaber=false,scontar=0,sref='',sstatuspayme=false,stime_reg='',sidbank=0,sidbankget=0,sdeta='',sdetb='',sphone='',sfree=0,sinborrable=false,stipodoc=0,sidcomplent=0,sidrelation=0,suser='',sidequipo=0 WHERE sidped=" & sIDped & " and stipodoc=" & stipoDocumento
        If CrearVarios(lsqlTra, 0) Then Return True
        Return False

    End Function

    ''' <summary>
    ''' Builds the filter by op: 1 matches the escaped name, 2 uses Bfind itself as the whole WHERE
    ''' clause, and any other value matches mpidcode through Val (non-numeric text gives 0). The
    ''' result comes from the first row only, as code|name|type|predefined|currency text|gateway
    ''' id|bank id. It is "" for empty input, failed connection, no match or any exception.
    ''' </summary>
    Friend Function ObtenerDatosdeMediodePago(Bfind As String, op As Byte) As String
        If Bfind = "" Then Return ""
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""

        ' MyData, MyCommand, MyAdapter and CoN are shared module state, so each lookup replaces
        ' the table left by the previous one.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Filtro As String
        If op = 1 Then
            Filtro = "mpnombre='" & MySqlHelper.EscapeString(Bfind) & "'"
        ElseIf op = 2 Then
            Filtro = Bfind
        Else
            Filtro = "mpidcode=" & Val(Bfind)
        End If
        MyCommand.CommandText = "select * from fmediospagos where " & Filtro
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim dta As String = ""
            If MyData.Rows.Count > 0 Then
                Dim sIDmPag As Byte = Val(MyData.Rows(0).Item("mpidcode").ToString)
                Dim snombre As String = MyData.Rows(0).Item("mpnombre").ToString
                ' mptipo is converted implicitly rather than through Val, so a non-numeric value
                ' throws and the function returns "".
                Dim stipoPaym As Byte = MyData.Rows(0).Item("mptipo").ToString
                Dim spreDeterminado As Byte = Val(MyData.Rows(0).Item("mppredefine").ToString)
                Dim xsmoned As String = DevMonedaSTR(Val(MyData.Rows(0).Item("mpmoneda").ToString))
                Dim sidPassadela As Integer = Val(MyData.Rows(0).Item("mpidpasarela").ToString)
                Dim sidBank As Integer = Val(MyData.Rows(0).Item("mpidbanco").ToString)
                dta = sIDmPag & "|" & snombre & "|" & stipoPaym & "|" & spreDeterminado & "|" & xsmoned & "|" & sidPassadela & "|" & sidBank
            End If
            CN_Close(CoN)
            Return dta
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one unpaid (sstatuspayme=0) payment exists for the order and
    ''' document type. It returns False on no rows, failed connection or query error.
    ''' </summary>
    Friend Function VerificarSiexisteMediodePagoPrevio(idpedido As Integer, stipoDocumento As Byte) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " And sstatuspayme=0"
        MyAdapter.SelectCommand = MyCommand
        Dim snd As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then snd = True
            CN_Close(CoN)
            Return snd
        Catch ex As Exception
            CN_Close(CoN)
            Return snd
        End Try
    End Function

    ''' <summary>
    ''' Unknown codes, including an empty string, return 9.
    ''' </summary>
    Friend Function DevTipoDocsOficialByte(nlp As String) As Byte
        Select Case nlp
            Case "FCT" : Return 0
            Case "NCD" : Return 1
            Case "NDB" : Return 2
            Case "COB" : Return 3
            Case "ADM" : Return 4
            Case "PAG" : Return 5
            Case "NTE" : Return 6

        End Select
        Return 9
    End Function

    ''' <summary>
    ''' Any byte outside 0–6 returns "FCT", so 9 from DevTipoDocsOficialByte does not convert back
    ''' to its code.
    ''' </summary>
    Friend Function DevTipoDocsOficialSTR(srcr As Byte) As String
        Dim jo As String = "FCT"
        Select Case srcr
            Case 0 : jo = "FCT"
            Case 1 : jo = "NCD"
            Case 2 : jo = "NDB"
            Case 3 : jo = "COB"
            Case 4 : jo = "ADM"
            Case 5 : jo = "PAG"
            Case 6 : jo = "NTE"

        End Select
        Return jo
    End Function

    ''' <summary>
    ''' This mapping differs from DevTipoDocsOficialByte in three ways. NTE shares 0 with FCT, ADP
    ''' rather than PAG gets 5, and unknown codes give 0 instead of 9.
    ''' </summary>
    Friend Function DevTipoDocumentoSoloPagosByte(srcr As String) As Byte

        DevTipoDocumentoSoloPagosByte = 0
        Select Case srcr
            Case "FCT" : DevTipoDocumentoSoloPagosByte = 0
            Case "NTE" : DevTipoDocumentoSoloPagosByte = 0
            Case "NCD" : DevTipoDocumentoSoloPagosByte = 1
            Case "NDB" : DevTipoDocumentoSoloPagosByte = 2
            Case "COB" : DevTipoDocumentoSoloPagosByte = 3
            Case "ADM" : DevTipoDocumentoSoloPagosByte = 4
            Case "ADP" : DevTipoDocumentoSoloPagosByte = 5

        End Select

    End Function

    ''' <summary>
    ''' Appends one pipe-separated line to a daily file named from the cash-date label. For example,
    ''' day 5 of month 3 gives Altrxs_05-03-&lt;year&gt;.hab under the company's Servicios folder.
    ''' The line starts with Ü and ends with "xxxy|". Amounts of zero or below write nothing and
    ''' return False. A label that is not a date throws when it is converted to fecha.
    ''' </summary>
    Friend Function ReportarMovimientoEstationOperador(nusuario As String, ncajaname As String, simbolo As String, nmonto As Double, nmoneda As String, describedatos As String) As Boolean

        Dim fecha As Date = Main.LblFecaja.Text
        Dim rtounf As String = RutaMain.ToString & EmpFolder & "Servicios\" & "Altrxs_" & Format(fecha.Day, "00") & "-" & Format(fecha.Month, "00") & "-" & fecha.Year & ".hab"
        ReportarMovimientoEstationOperador = False
        If nmonto > 0 Then ReportarMovimientoEstationOperador = GuardarCualquierDato_Append(rtounf, "Ü" & simbolo & "|" & Main.LblFecaja.Text & "|" & ncajaname & "|" & nusuario & "|" & describedatos & "|" & nmoneda & "|" & nmonto & "|" & "xxxy" & "|")

    End Function

    ''' <summary>
    ''' "LoNuevo" opens the latest-changes page only when a network is available, swallows any error
    ''' and returns. Any other topic opens the local Ayuda\&lt;dima&gt;.htm file with the anchor
    ''' appended, or shows a message box if that file is missing.
    ''' </summary>
    Friend Sub Showhelp1(dima As String, Optional anclaje As String = "")
        If dima = "LoNuevo" Then
            If My.Computer.Network.IsAvailable Then
                Try
                    web1.Text = "Ultimas modificaciones del Producto"
                    web1.EsconderBarra(False)
                    web1.wbro1.Navigate(Lomasnuevo)
                    web1.Show()
                Catch ex As Exception

                End Try

            End If
            Exit Sub
        End If

        Dim rtha As String = RutaMain.ToString & "Ayuda\" & dima & ".htm"
        If My.Computer.FileSystem.FileExists(rtha) Then
            web1.Text = "Ayuda Sistemas DordaBex - Colegios  Vers. 1.0.58 Tema (" & dima & ")"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(rtha & anclaje)
            web1.Show()
        Else
            MsgBox("¡No se ha encontrado el Indice de Ayuda!", MsgBoxStyle.Exclamation, "Ayuda Local")
        End If
    End Sub

    ''' <summary>
    ''' Sums smontoa over the order's payments that have sidrelation=1, with the document type
    ''' mapped through DevTipoDocumentoSoloPagosByte. For example, rows of 100 and 50.5 give 150.5.
    ''' It returns 0 on failed connection, no rows or any error.
    ''' </summary>
    Friend Function ObtenerMontoDeudaaClienteApp(idpedido As Integer, lTipoDoc As String) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0


        Dim lstd As Byte = DevTipoDocumentoSoloPagosByte(lTipoDoc)
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select sdeta,smontoa,smontob,sref from ispagos WHERE sidped=" & idpedido & " and sidrelation=1 and stipodoc=" & lstd
        MyAdapter.SelectCommand = MyCommand
        Dim mixtoa(0, 4) As String
        Dim SnTotal As Double = 0
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ReDim mixtoa(MyData.Rows.Count, 4)
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim nmetpg As String = MyData.Rows(i).Item("sdeta").ToString
                    ' Amounts are converted implicitly from text, so one value that does not parse
                    ' throws. The whole call then returns 0 rather than a partial sum.
                    Dim nmonto As Double = MyData.Rows(i).Item("smontoa").ToString
                    Dim sMptPgo As Double = MyData.Rows(i).Item("smontob").ToString
                    Dim snrefer As String = MyData.Rows(i).Item("sref").ToString
                    SnTotal += nmonto
                Next

            End If
            CN_Close(CoN)
            Return SnTotal
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

End Module

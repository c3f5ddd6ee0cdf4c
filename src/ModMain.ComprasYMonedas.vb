' Module-level helpers that work on one shared database connection and on global settings. They
' cover period and student lookups, month and year boundary dates, price conversion by an exchange
' rate, document counters, applying credit notes to supplier purchases, payment logs, receipt
' printing, the main background image, and currency and tax lookups. Every database method follows
' the same path: open with ConectaLe, build a new MyData, point the shared MyCommand at CoN, fill
' through MyAdapter, then close with CN_Close. Because they share those fields, they rely on
' running one at a time. BuscarFacturaCompraOriginal hands off to BuscarEnGastosTambien, which
' changes balances through CrearVarios and then logs the payment with Reportar_Pagos_Proveedores.
Imports System.Text
Imports System.Threading
Imports System.Reflection
Imports System.Web.Script.Serialization
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Partial Module ModMain

#Region "VARIABLES GLOBALES"

#End Region

    ''' <summary>
    ''' Returns True when pdeuda_per has a row for this student, grade and period. A zero id or a
    ''' failed connection returns False, but an exception during the fill returns True. The function
    ''' has no As clause, so the Boolean travels as Object.
    ''' </summary>
    Friend Function VerificarMismoAno(idalumno As Integer, idgrado As Integer, elperiodo As String)

        If idalumno = 0 Then Return False

        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pperiodo from pdeuda_per where pid=" & idalumno & " and pperiodo=@elperiodo and pidgrado=" & idgrado & ";"
        ' MyCommand is shared across calls, so earlier parameters are cleared before @elperiodo is
        ' added. A Nothing period is sent as an empty string.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@elperiodo", If(elperiodo, ""))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim registros As Boolean = False
            If MyData.Rows.Count > 0 Then registros = True
            CN_Close(CoN)

            Return registros
        Catch ex As Exception
            CN_Close(CoN)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Builds "anombre|arif|atel|aemail" from the first matching row. It returns an empty string
    ''' for id 0, a failed connection, no row, or any error.
    ''' </summary>
    Friend Function GetDatosAlumnosByID(LID As Integer) As String
        If LID = 0 Then Return ""
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return ""

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select aid,anombre,arif,adir,atel,aemail FROM alumnos where aid=" & LID & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim res As String = ""
            If MyData.Rows.Count > 0 Then res = MyData.Rows(0).Item("anombre").ToString & "|" & MyData.Rows(0).Item("arif").ToString & "|" & MyData.Rows(0).Item("atel").ToString & "|" & MyData.Rows(0).Item("aemail").ToString

            CN_Close(CoN)

            Return res
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns the first day of the parsed date's month. An unparsable string falls through with no
    ''' Return, so the default Date value comes back; the other three boundary helpers behave the
    ''' same way.
    ''' </summary>
    Friend Function Inicio_del_Mes(Fecha As String) As Date
        Dim d As Date
        If IsDate(Fecha) = True Then
            d = CDate(Fecha)
            Return DateSerial(Year(d), Month(d), 1)
        End If
    End Function

    ''' <summary>
    ''' Adds one month, snaps to day 1, then steps back a day. For example, any February day in a
    ''' leap year moves into March, becomes March 1, and ends as February 29.
    ''' </summary>
    Friend Function Fin_del_Mes(Fecha As String) As Date
        Dim d As Date
        If IsDate(Fecha) = True Then
            d = DateAdd("m", 1, Fecha)
            d = DateSerial(Year(d), Month(d), 1)
            Return DateAdd("d", -1, d)

        End If
    End Function

    Friend Function Inicio_del_Año(Fecha As String) As Date
        Dim d As Date
        If IsDate(Fecha) = True Then
            d = CDate(Fecha)
            Return DateSerial(Year(d), 1, 1)
        End If
    End Function

    Friend Function Fin_del_Año(Fecha As String) As Date
        Dim d As Date
        If IsDate(Fecha) = True Then
            d = CDate(Fecha)
            Return DateSerial(Year(d), 12, 31)
        End If
    End Function

    ''' <summary>
    ''' Only acts when PvpEnOtraMOneda is on and the rate is positive. It multiplies and rounds with
    ''' My_Formati to DecTot decimals, so 10 at rate 36.5 gives 365. Otherwise the price comes back
    ''' unchanged.
    ''' </summary>
    Friend Function PriceInDifMoneyUPS(elprecio As Double, VTASA As Double) As Double
        If PvpEnOtraMOneda = False Then Return elprecio
        If VTASA > 0 Then
            Return My_Formati(elprecio * VTASA, DecTot, 0)
        End If
        Return elprecio
    End Function

    ''' <summary>
    ''' Inverse of PriceInDifMoneyUPS under the same conditions: 365 at rate 36.5 gives 10, rounded
    ''' to DecTot decimals.
    ''' </summary>
    Friend Function PriceInDifMoneyDownS(elprecio As Double, VTASA As Double) As Double
        If PvpEnOtraMOneda = False Then Return elprecio
        If VTASA > 0 Then
            Return My_Formati(elprecio / VTASA, DecTot, 0)
        End If
        Return elprecio
    End Function

    ''' <summary>
    ''' Maps the letters a–p plus ñ to columns corre1–corre17 and reads that column from the first
    ''' row of correlos. An unmapped letter leaves ndoc Nothing, the SELECT fails, and the catch
    ''' returns 0; an empty table or a non-numeric value also yields 0.
    ''' </summary>
    Friend Function ObtenerNumbersDoc(iSec As Char) As Integer

        Dim ndoc As String = Nothing

        If iSec = "a" Then ndoc = "corre1"
        If iSec = "b" Then ndoc = "corre2"
        If iSec = "c" Then ndoc = "corre3"
        If iSec = "d" Then ndoc = "corre4"
        If iSec = "e" Then ndoc = "corre5"
        If iSec = "f" Then ndoc = "corre6"
        If iSec = "g" Then ndoc = "corre7"
        If iSec = "h" Then ndoc = "corre8"
        If iSec = "i" Then ndoc = "corre9"
        If iSec = "j" Then ndoc = "corre10"
        If iSec = "k" Then ndoc = "corre11"
        If iSec = "l" Then ndoc = "corre12"
        If iSec = "m" Then ndoc = "corre13"
        If iSec = "n" Then ndoc = "corre14"
        If iSec = "ñ" Then ndoc = "corre15"
        If iSec = "o" Then ndoc = "corre16"
        If iSec = "p" Then ndoc = "corre17"

        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return 0

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The column name is concatenated into the SQL because it can only come from the fixed
        ' list above.
        MyCommand.CommandText = "select " & ndoc & " FROM correlos;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim allnum As Integer = Val(MyData.Rows(0).Item(ndoc).ToString)
            CN_Close(CoN)

            Return allnum
        Catch ex As Exception
            Dim allnum As Integer = 0
            CN_Close(CoN)
            Return allnum
        End Try

    End Function

    ''' <summary>
    ''' Returns the digit at 1-based position ilo of donde: "120" with ilo 2 gives 2. An empty donde
    ''' gives 1, and a position past the end gives Val("") = 0.
    ''' </summary>
    Friend Function DevuelveParametroCobroyPago(ilo As Integer, donde As String) As Integer
        Dim a As String = 1
        If donde = "" Then Return a
        a = Mid(donde, ilo, 1)
        Return Val(a)
    End Function

    Friend Function BuscarFacturaCompraOriginal(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short

        Return BuscarEnGastosTambien(bfind, idpr, totalnota, NroFactura)
    End Function

    ''' <summary>
    ''' Finds a purchase by invoice number and supplier and applies a credit note of totalnota
    ''' against its unpaid amount. It returns 200 when the purchase exists, whether or not the
    ''' updates succeed, 1 when no row matches, and 0 on a connection failure or error.
    ''' </summary>
    Friend Function BuscarEnGastosTambien(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return 0

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gref,gfecha,gfechavence,gotrsaldoajustado,gpagado,gtasacambio,gdefine from lista_gastos where gnumerof=@bfind and gidprov='" & idpr & "'"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", If(bfind, ""))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim refs As String = MyData.Rows(0).Item("gref").ToString
                Dim fecha As String = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gfecha").ToString)

                Dim diferencia As Double
                Dim whodec As Short = Val(MyData.Rows(0).Item("gdefine").ToString)
                Dim tasacomp As Double = Reemplazardecimales(MyData.Rows(0).Item("gtasacambio").ToString)
                Dim Totcomp As Double = Reemplazardecimales(MyData.Rows(0).Item("gotrsaldoajustado").ToString)
                Dim PagCompra As Double = Reemplazardecimales(MyData.Rows(0).Item("gpagado").ToString)
                ' The connection is closed here, before any writes; every later change goes
                ' through CrearVarios.
                CN_Close(CoN)
                ' The outstanding amount is gotrsaldoajustado minus gpagado, floored at 0 when the
                ' purchase is already fully paid.
                If PagCompra >= Totcomp Then
                    diferencia = 0
                Else
                    diferencia = Totcomp - PagCompra
                End If

                Dim totnotads, diferenciads As Double
                totnotads = totalnota
                diferenciads = diferencia
                ' When gdefine is 2 and the rate is positive, the note is divided by the rate and
                ' the outstanding amount is multiplied by it. With note 100, rate 4 and
                ' outstanding 30, totnotads is 25, which fits, so gpagado grows by 25.
                If whodec = 2 And tasacomp > 0 Then
                    totnotads = totalnota / tasacomp
                    diferenciads = diferencia * tasacomp
                End If

                If totnotads <= diferencia Then
                    If CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & PrepararMontosDBLparaDB(totnotads) & " where gref='" & refs & "'", 0) = True Then
                        ' The log records the full totalnota, not the converted amount.
                        Reportar_Pagos_Proveedores(idpr, Main.LblFecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, fecha, "Procesado", "", "Documento Unico")
                        MsgBox("¡Nota de Credito Descontada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                    End If
                Else
                    ' The note exceeds what is owed. If nothing is owed, the whole note becomes
                    ' supplier credit in ssaldoa.
                    If diferencia = 0 Then
                        ' Commas are replaced with dots so an amount formatted with a decimal
                        ' comma stays a valid SQL number.
                        If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota, ",", ".") & " where sproid=" & idpr & "", 0) = True Then
                            MsgBox("¡Se ha creado un saldo a Favor sobre el Proveedor actual!", MsgBoxStyle.Information, "Documento Ajustado")
                        End If

                    Else
                        ' Pays off the outstanding amount in full, then credits the remainder.
                        ' Without conversion, note 100 against 30 owed gives gpagado +30 and
                        ' ssaldoa +70. With gdefine 2, rate 4 and 10 owed, gpagado grows by 10 and
                        ' ssaldoa by 100 − 40 = 60.
                        If CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & PrepararMontosDBLparaDB(diferencia) & " where gref='" & refs & "'", 0) Then
                            If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota - diferenciads, ",", ".") & " where sproid=" & idpr & "", 0) = True Then
                                Reportar_Pagos_Proveedores(idpr, Main.LblFecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, fecha, "Procesado", "", "Documento Unico")
                                MsgBox("¡Nota de Credito Rebajada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                            End If
                        End If

                    End If

                End If
                Return 200
            End If
            CN_Close(CoN)
            Return 1
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Appends one tab-separated line to the supplier's pr_&lt;id&gt;v.shc file under the company's
    ''' Cuentas folder. The fields are date, payment form, amount, document, due date, status,
    ''' document loop, a new number from AumentarNumbers("j"), and scope. It returns that number, or
    ''' 0 on any error.
    ''' </summary>
    Friend Function Reportar_Pagos_Proveedores(nido As String, tfecha As String, tformapago As String, totalpagado As Double, tndoc As String, fechavenceDoc As String, tstatus As String, tBucleDocumentos As String, tambito As String) As Integer
        Dim fk As String = RutaMain.ToString & EmpFolder & "Cuentas\pr_" & nido & "v.shc"
        Try

            FileOpen(1, fk, OpenMode.Append)
            Dim newnumbs As Integer = AumentarNumbers("j")

            Dim mddoc As String = tfecha & Chr(9) & tformapago & Chr(9) & totalpagado & Chr(9) & tndoc & Chr(9) & fechavenceDoc & Chr(9) & tstatus & Chr(9) & tBucleDocumentos & Chr(9) & newnumbs & Chr(9) & tambito
            PrintLine(1, mddoc)
            FileClose(1)
            Reportar_Pagos_Proveedores = newnumbs
            Exit Function
        Catch ex As Exception
            Return 0
        Finally
            ' Closes file number 1 on every exit path, including after an exception raised before
            ' the normal FileClose.
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Compares Montocomp with the amount already paid on purchase gref. If Montocomp is larger,
    ''' the result is "M|paid|excess", because montoTP works out to tpagado: 80 against 50 paid
    ''' gives "M|50|30". Otherwise the result is "P|Montocomp|0", and failures give "F|0". A missing
    ''' row leaves paid at 0, so any positive amount yields "M|0|amount".
    ''' </summary>
    Friend Function GetDocCompraDBL(bfind As String, Montocomp As Double) As String
        If bfind = "" Then Return "F|0"

        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return "F|0"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gbtotal,gpagado from lista_gastos where gref=@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Dim tpagado, totalga As Double
        tpagado = 0 : totalga = 0
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                totalga = MyData.Rows(0).Item("gbtotal").ToString
                tpagado = MyData.Rows(0).Item("gpagado").ToString
            End If
            CN_Close(CoN)

            ' A negative stored payment is treated as nothing paid.
            If tpagado < 0 Then tpagado = 0

            Dim diferencia As Double = 0
            Dim montoTP As Double = 0
            Dim resultRT As String

            If Montocomp > tpagado Then
                diferencia = Montocomp - tpagado
                montoTP = Montocomp - diferencia
                resultRT = "M|" & montoTP & "|" & diferencia
            Else
                resultRT = "P|" & Montocomp & "|" & 0
            End If
            Return resultRT
        Catch ex As Exception
            CN_Close(CoN)
            Return "F|0"
        End Try
    End Function

    ''' <summary>
    ''' Paints every cell of row nfilas. An out-of-range row or column raises an error that is
    ''' swallowed, leaving the grid as it is.
    ''' </summary>
    Friend Sub ColorearUnaLinea(spp As DataGridView, nfilas As Integer, ncolor As Color)
        Try
            Dim i As Integer
            For i = 0 To spp.ColumnCount - 1
                spp.Item(i, nfilas).Style.BackColor = ncolor
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares each one-character slice with ncaract, so a multi-character ncaract never matches
    ''' and the count stays 0.
    ''' </summary>
    Friend Function ChrInStrQty(etext As String, ncaract As String) As Integer
        Dim pase As Integer
        For i As Integer = 0 To etext.Length - 1
            If Mid(etext, i + 1, 1) = ncaract Then pase += 1
        Next
        Return pase
    End Function

    ''' <summary>
    ''' nvaouchers holds records separated by "|". The loop stops at UBound − 1, so the segment
    ''' after the last "|" is skipped and input is expected to end with "|". The result is True when
    ''' at least one receipt printed.
    ''' </summary>
    Friend Function ReciboAllPos(nvaouchers As String) As Boolean

        Dim cfpos As New MchSePotocols
        Dim NetChar As String = ""
        If nvaouchers = "" Then Return False
        Dim retmovData As String() = Split(nvaouchers, "|")
        Dim paso As Integer = 0
        Try
            For ig As Integer = 0 To UBound(retmovData) - 1
                Dim reclepos As String() = Split(retmovData(ig), vbTab)
                NetChar = reclepos(0)
                Dim QRData As String() = Split(NetChar, "*")
                ' The fifth "*"-separated piece of each record's first tab field is a path.
                ' Doubled backslashes collapse and a colon goes after the first character, so
                ' "C\\dir\\f" becomes "C:\dir\f".
                NetChar = QRData(4)
                Dim NetCharAdap As String = Replace(NetChar, "\\", "\")
                NetCharAdap = Left(NetCharAdap, 1) & ":" & Mid(NetCharAdap, 2)
                Dim pathdirrec As String = NetCharAdap
                ' Non-fiscal mode adds whatever ReciboPos returns. Fiscal mode waits two seconds
                ' before each record and counts one per successful Set_RecibosPOS call on printer
                ' ImpFact.
                If Pfiscal = False Then
                    Dim impre As New Facturacion
                    paso += impre.ReciboPos("", NetCharAdap)
                Else
                    Thread.Sleep(2000)
                    Dim myfac As New Fiscales
                    If myfac.Set_RecibosPOS(ImpFact.ToString, NetCharAdap) = True Then paso += 1
                End If

            Next
            If paso >= 1 Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Sub MyFondoImagen()
        Dim MyimagenJPG As String = RutaMain.ToString & EmpFolder & "Servicios\pctitemp.png"
        Dim mainimagenJPG = RutaMain.ToString & EmpFolder & "Servicios\main_full.png"
        ' A pending pctitemp.png replaces main_full.png by delete-then-rename. Image.FromFile
        ' keeps the loaded file open, so this swap can fail while the image is in use; the error
        ' is swallowed.
        If My.Computer.FileSystem.FileExists(MyimagenJPG) Then
            Try
                If My.Computer.FileSystem.FileExists(mainimagenJPG) Then My.Computer.FileSystem.DeleteFile(mainimagenJPG)
                My.Computer.FileSystem.RenameFile(MyimagenJPG, "main_full.png")
            Catch ex As Exception

            End Try
        End If
        Dim checkfile As Boolean = False
        ' Prefers main_full.png and falls back to main_full.jpg; with neither present, the
        ' background is left as it is.
        If My.Computer.FileSystem.FileExists(mainimagenJPG) Then
            checkfile = True
        Else
            mainimagenJPG = RutaMain.ToString & EmpFolder & "Servicios\main_full.jpg"
            If My.Computer.FileSystem.FileExists(mainimagenJPG) Then
                checkfile = True
            End If
        End If

        If checkfile = True Then
            Try
                Main.BackgroundImage = Image.FromFile(mainimagenJPG)
            Catch ex As Exception

            End Try
        End If

    End Sub


#Region "Controles de Monedas"

    ''' <summary>
    ''' oblo must be a ComboBox. Names are added for the base slot and slots 1–5, skipping empty
    ''' ones, so list positions equal slot indexes only when no earlier slot is empty.
    ''' </summary>
    Friend Sub Dev_Moneda_ListAdd(oblo As Object)
        Dim bgr As New ComboBox
        bgr = oblo
        bgr.Items.Clear()
        Dim i As Integer = 0
        bgr.Items.Clear()
        If Mone.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(0))
        If Monex1.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(1))
        If Monex2.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(2))
        If Monex3.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(3))
        If Monex4.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(4))
        If Monex5.ToString <> "" Then bgr.Items.Add(DevMonedaSTR(5))
    End Sub

    ''' <summary>
    ''' Slot index to name: 1–5 give Monex1–Monex5, 999 gives "NO", and 0 or any other value gives
    ''' Mone.
    ''' </summary>
    Friend Function DevMonedaSTR(ilo As Integer) As String
        If ilo = 1 Then Return Monex1.ToString
        If ilo = 2 Then Return Monex2.ToString
        If ilo = 3 Then Return Monex3.ToString
        If ilo = 4 Then Return Monex4.ToString
        If ilo = 5 Then Return Monex5.ToString

        If ilo = 999 Then Return "NO"
        Return Mone.ToString
    End Function

    ''' <summary>
    ''' Name to slot index, checking Monex1–Monex5 before "NO". The base name Mone or an unknown
    ''' name gives 0. A name held in two slots resolves to the lower slot.
    ''' </summary>
    Friend Function DevMonedaID(ilo As String) As Integer


        If ilo = Monex1.ToString Then Return 1
        If ilo = Monex2.ToString Then Return 2
        If ilo = Monex3.ToString Then Return 3
        If ilo = Monex4.ToString Then Return 4
        If ilo = Monex5.ToString Then Return 5

        If ilo = "NO" Then Return 999
        Return 0
    End Function

    ''' <summary>
    ''' Uses the same matching order as DevMonedaID, but returns the slot's TipMone code.
    ''' </summary>
    Friend Function DevTipoDeMonedaID(ilo As String) As Integer


        If ilo = Monex1.ToString Then Return TipMone1
        If ilo = Monex2.ToString Then Return TipMone2
        If ilo = Monex3.ToString Then Return TipMone3
        If ilo = Monex4.ToString Then Return TipMone4
        If ilo = Monex5.ToString Then Return TipMone5

        If ilo = "NO" Then Return 999
        Return 0
    End Function

    ''' <summary>
    ''' Returns the Vmonexa value for the matching foreign slot. The base currency or an unknown
    ''' name gives 0.
    ''' </summary>
    Public Function DevMonedaValorcambioDeCobroDBL(alom As String) As Double
        Dim allvarco As Double = 0
        If alom = Monex1.ToString Then
            allvarco = Vmonexa1
        ElseIf alom = Monex2.ToString Then
            allvarco = Vmonexa2
        ElseIf alom = Monex3.ToString Then
            allvarco = Vmonexa3
        ElseIf alom = Monex4.ToString Then
            allvarco = Vmonexa4
        ElseIf alom = Monex5.ToString Then
            allvarco = Vmonexa5
        Else
            allvarco = 0
        End If
        Return allvarco


    End Function

    ''' <summary>
    ''' Uses the same matching as DevMonedaValorcambioDeCobroDBL, but reads the Vmonexb values.
    ''' </summary>
    Public Function DevMonedaValorcambioInternaDBL(alom As String) As Double
        Dim allvarco As Double = 0
        If alom = Monex1.ToString Then
            allvarco = Vmonexb1
        ElseIf alom = Monex2.ToString Then
            allvarco = Vmonexb2
        ElseIf alom = Monex3.ToString Then
            allvarco = Vmonexb3
        ElseIf alom = Monex4.ToString Then
            allvarco = Vmonexb4
        ElseIf alom = Monex5.ToString Then
            allvarco = Vmonexb5
        Else
            allvarco = 0
        End If
        Return allvarco


    End Function

    ''' <summary>
    ''' Tax name to rate: the names of slots 1–3 give Iva1–Iva3; slots 4 and 0 and "(E)" give 0. A
    ''' numeric string that matches no name is returned as its own value, and anything else gives 0.
    ''' Name matches are checked before the numeric test.
    ''' </summary>
    Friend Function DevTaxNowValorDbl(icla As String) As Double
        If icla = DevTaxNameSTR(1) Then Return Iva1
        If icla = DevTaxNameSTR(2) Then Return Iva2
        If icla = DevTaxNameSTR(3) Then Return Iva3
        If icla = DevTaxNameSTR(4) Then Return 0
        If icla = DevTaxNameSTR(0) Then Return 0
        If icla = "(E)" Then Return 0
        If IsNumeric(icla) = True Then Return icla
        Return 0
    End Function

#End Region

End Module

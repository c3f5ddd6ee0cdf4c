' Gathers helpers shared by the school and cash-desk screens: number and tax formatting, licence
' checks, tooltips, an append-only text log, grade, classroom and enrolment lookups, and a
' one-time move of grade data from student records into per-period debt records. Every database
' helper uses the module-wide CoN, MyCommand, MyAdapter and MyData. Each one opens the connection
' with ConectaLe, refills MyData and closes with CN_Close before returning, so a helper that calls
' another must copy out its own rows first. Lookups return pipe-delimited strings that callers
' split on "|", or "" when nothing is found.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.DBNull
Imports System.Drawing.Printing
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Module ModMain



    ''' <summary>
    ''' Loads the payout context into the shared PagoCtrlNew form and opens it modally, so every
    ''' value must be set before ShowDialog. itransaccion picks the captions: 0 balance in favour, 1
    ''' set-aside balance, 2 supplier documents, 3 supplier credit, 4 employee loan, 5 extraordinary
    ''' payout, 6 petty-cash reduction, 7 student reserve refund. Any other code keeps the default
    ''' "Saldo Actual"/"Total Egreso" labels and leaves LblTipo.Text unchanged.
    ''' </summary>
    Friend Sub PrepararDocsEgresosNew(ByVal nropedidoNuevo As Integer, ByVal itransaccion As Integer, ByVal iunica As Integer, ByVal iTotalPagar As Double, ByVal ititulo As String, ByVal intercoding As String, ByVal indoc As String, ByVal ifecha As String, ByVal itpagagado As Double, ByVal ideudainicial As Double, ByVal itafavorA As Double, ByVal itafavorB As Double, ByVal itafavorC As Double, ByVal itactbuttafavor As Boolean, ByVal idcustomer As Integer, ByVal cedulaTambien As String, ByVal idMonedaPay As Short, ByVal nusuario As String, ByVal Ncaja As String, ByVal NtasaCambio As Double, ByVal CondicionarMOneda As Boolean)
        If iunica = 1 Then
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim nmoneda As String = DevMonedaSTR(idMonedaPay)
        PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        PagoCtrlNew.Lbl2.Text = "Total Egreso"
        ' The numeric transaction code is kept in the Tag, separate from the caption text set
        ' below.
        PagoCtrlNew.LblTipo.Tag = itransaccion
        PagoCtrlNew.LblEntraoSale.Text = 1
        PagoCtrlNew.LblTipoDoc.Text = "ADM"
        PagoCtrlNew.LblNewParametrosX.Text = ""
        PagoCtrlNew.LblPedidoE.Text = nropedidoNuevo
        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        ' The Boolean is stored on the label as 0 or 1 rather than as True/False text.
        Dim NCondicionarMoneda As Byte = 0
        If CondicionarMOneda Then
            NCondicionarMoneda = 1
        End If
        PagoCtrlNew.LblCondicionarMonedas.Text = NCondicionarMoneda
        ' A rate of zero means none was supplied, so the collection rate of currency id 1 is
        ' looked up instead.
        If NtasaCambio = 0 Then
            NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        End If
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio
        If itransaccion = 0 Then  'egreso de saldo a favor
            PagoCtrlNew.LblTipo.Text = "Egreso de saldo a Favor"
        ElseIf itransaccion = 1 Then  'egreso de saldo apartado
            PagoCtrlNew.LblTipo.Text = "Egreso de Saldo Apartado"
            PagoCtrlNew.Lbl1.Text = "Total Pagado"
            PagoCtrlNew.Lbl2.Text = "Total a Devolver"
        ElseIf itransaccion = 2 Then 'pago de documentos a proveedor pero solo sumando documentos
            PagoCtrlNew.LblTipo.Text = "Pago Documento Proveedor"
        ElseIf itransaccion = 3 Then 'ingreso de saldo a proveedor
            PagoCtrlNew.LblTipo.Text = "Ingreso de Saldo a Proveedor"
            PagoCtrlNew.Lbl2.Text = "Total Ingreso"
        ElseIf itransaccion = 4 Then 'fondo de empleados o prestamo
            PagoCtrlNew.LblTipo.Text = "Prestamo a Empleados"
            PagoCtrlNew.Lbl1.Text = "Maximo Prestamo"
            PagoCtrlNew.Lbl2.Text = "Total Prestamo"
        ElseIf itransaccion = 5 Then 'egreso extraordinario (compra o prestamo)
            PagoCtrlNew.LblTipo.Text = "Egreso Extraordinario"
        ElseIf itransaccion = 6 Then 'Disminuir fondo de caja chica
            PagoCtrlNew.LblTipo.Text = "Disminuir fondo de Caja Chica"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 7 Then 'Devolucion a Saldo reserva (remanente de cobro en facts)
            PagoCtrlNew.LblTipo.Text = "Devolución de Saldo Reserva Alumno"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        End If
        PagoCtrlNew.Text = ititulo
        ' Amounts are rounded to DecTot decimals and shown with thousands grouping (ef = 1).
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, DecTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        ' The single/multiple document flag is kept in the Tag beside the document number.
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, DecTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, DecTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja
        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, DecTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, DecTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, DecTot, 1)

        ' The three balances in favour are summed. The total is written raw and unformatted, and
        ' only when positive; otherwise the label keeps its current text.
        Dim costoafavor As Double = itafavorA + itafavorB + itafavorC
        If costoafavor > 0 Then
            PagoCtrlNew.LblTotSaldoAFavor.Text = costoafavor
        End If

        PagoCtrlNew.lbllocalid.Text = idcustomer
        PagoCtrlNew.ShowDialog()

    End Sub

    'cursos de interes
    Friend Function BUSCAR_Cursos(ByVal LID As Integer) As Short
        ' Counts the student's course-debt rows whose ostatus is not 2. Id 0, a failed connection
        ' or a query error all give 0. A failed connection reaches Exit Function, which returns
        ' the Short default of 0.
        If LID = 0 Then
            Return 0
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The integer id is concatenated straight into the SQL; only string parameters elsewhere
        ' go through MySqlHelper.EscapeString.
        MyCommand.CommandText = "select oid,ocurso,otitulo,ostatus from curso_deuda WHERE oid =" & LID & " and ostatus <> 2 order by otitulo asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim nxx As Integer = MyData.Rows.Count
            CN_Close(CoN)
            Return nxx
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counts the student's pdeuda_per rows, one per enrolled period, using the same rules as
    ''' BUSCAR_Cursos: 0 for id 0, a failed connection or an error.
    ''' </summary>
    Friend Function Buscar_PeriodosSimultaneos(ByVal LID As Integer) As Short
        If LID = 0 Then
            Return 0
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pidgrado from pdeuda_per where pid=" & LID
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim nxx As Integer = MyData.Rows.Count
            CN_Close(CoN)
            Return nxx
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Rounds and formats a number as text. ef = 0, the default, gives a plain pattern. Any other
    ''' ef adds grouping. Example: 1234.5 with 2 decimals and ef = 1 becomes "1,234.50" in a culture
    ''' that groups with commas. The separators follow the current culture.
    ''' </summary>
    Friend Function My_Formati(ByVal elvalor As Double, ByVal enumdec As Short, Optional ByVal ef As Short = Nothing) As String
        ' Midpoints round away from zero, so 0.125 to 2 decimals gives 0.13 rather than the
        ' banker's 0.12.
        Dim valor As Double = Math.Round(elvalor, enumdec, MidpointRounding.AwayFromZero)
        Dim elementos As String
        If ef = 0 Then
            elementos = "0." & StrDup(enumdec, "0")
        Else
            elementos = "#,##0." & StrDup(enumdec, "0")
        End If
        Return Format(valor, elementos)
    End Function
    ''' <summary>
    ''' Reports whether a licensed feature may run. An active licence (Ltrue) passes silently. Demo
    ''' (LdemoX = 1) and entrepreneur (LdemoX = 2) modes warn and still pass. Any other state warns,
    ''' opens the activation dialog RperoMain and refuses.
    ''' </summary>
    Friend Function Legaliza() As Boolean
        Dim Puede As Boolean = False
        If Ltrue Then
            Return True
        End If
        If Puede = False Then
            If LdemoX = 1 Then
                MsgBox("¡Versión Demostrativa del producto por 30 días!", 48 + 0, "Licencia en modo Demostrativo")
                Return True
            ElseIf LdemoX = 2 Then
                MsgBox("¡Versión LIMITADA del producto para EMPRENDEDORES!", 48 + 0, "Licencia en modo EMPRENDEDOR")
                Return True
            Else
                MsgBox("¡Función No disponible hasta activar el Programa!", 48 + 0, "Licencia en modo Demostrativo")
                RperoMain.ShowDialog()
                Return False
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' One ToolTip is created on first use and reused, so repeated calls do not pile up tooltip
    ''' components.
    ''' </summary>
    Private TopTextTip As ToolTip
    Friend Sub TopText(ByVal msg As String, ByVal lug As Object, Optional ByVal als As Integer = 0)
        If TopTextTip Is Nothing Then TopTextTip = New ToolTip()
        Dim ToltipInfo As ToolTip = TopTextTip
        ToltipInfo.ShowAlways = True
        Try
            ToltipInfo.IsBalloon = True
            ToltipInfo.ToolTipIcon = ToolTipIcon.Info
            ' A positive als is passed as the display duration in milliseconds. Otherwise the tip
            ' stays until the control hides it. Any display error is swallowed.
            If als > 0 Then
                ToltipInfo.Show(msg, lug, als)
            Else
                ToltipInfo.Show(msg, lug)
            End If
        Catch es As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Appends the line "Sin Procesar&lt;TAB&gt;eLineup" to
    ''' "&lt;RutaMain&gt;Update\&lt;sss1&gt;.sls" and returns True on success. The folder is created
    ''' first if needed. RutaMain is concatenated directly, so it must already end with a path
    ''' separator.
    ''' </summary>
    Friend Function Save_RETENCIÓN_line(ByVal sss1 As String, ByVal eLineup As String) As Boolean
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & "Update\") Then
            Call My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & "Update\")
        End If
        Try
            ' Append mode creates the file when absent and keeps earlier lines. The fixed file
            ' number 1 means no other legacy file handle 1 may be open at the same time.
            FileOpen(1, RutaMain.ToString & "Update\" & sss1 & ".sls", OpenMode.Append)
            PrintLine(1, "Sin Procesar" & vbTab & eLineup)
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación")
            Return False
        Finally
            ' Closing again in Finally makes sure handle 1 is released when the write fails.
            ' FileClose on an already-closed number does nothing.
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Counts how many distinct forbidden characters appear, not how many times they occur.
    ''' "a/b/c?" gives 2, because "/" counts once. A result of 0 means the string has none of / \ *
    ''' " ? ¿ : &lt; &gt; |.
    ''' </summary>
    Friend Function FindInvalidCharacters(ByVal ncadena As String) As Integer
        Dim nCount As Short
        ' InStr returns the 1-based position, or 0 when absent, so any nonzero position converts
        ' to True.
        If InStr(1, ncadena, "/", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "\", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "*", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, Chr(34), CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "?", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "¿", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, ":", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "<", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, ">", CompareMethod.Binary) Then nCount += 1
        If InStr(1, ncadena, "|", CompareMethod.Binary) Then nCount += 1
        Return nCount
    End Function
    ''' <summary>
    ''' Turns a tax class into a rate. IVA1 to IVA3 map to the configured module rates. "0",
    ''' "EXENTO" and "(E)" give 0. A numeric string is taken as the rate itself, and anything else
    ''' gives 0. This is the reverse of GetTaxSTR.
    ''' </summary>
    Friend Function GetTaxNowDbl(ByVal icla As String) As Double
        If icla = "IVA1" Then
            Return Iva1
        ElseIf icla = "IVA2" Then
            Return Iva2
        ElseIf icla = "IVA3" Then
            Return Iva3
        ElseIf icla = "0" Then
            Return 0
        ElseIf icla = "EXENTO" Then
            Return 0
        ElseIf icla = "(E)" Then
            Return 0
        End If

        ' Example: "16" gives 16.0, and "abc" gives 0.
        If IsNumeric(icla) Then
            Return CDbl(icla)
        Else
            Return 0
        End If
    End Function
    'iva
    Friend Function GetTaxSTR(ByVal icla As String) As String
        ' Turns a rate back into a tax class. The rate must equal one of Iva1 to Iva3 exactly. If
        ' Iva1 is 12, "12" gives "IVA1", while "7.5" gives "IVANOREG".
        If IsNumeric(icla) Then
            Dim elValor As Double = CDbl(icla)
            If elValor > 0 Then
                If elValor = Iva1 Then
                    Return "IVA1"
                ElseIf elValor = Iva2 Then
                    Return "IVA2"
                ElseIf elValor = Iva3 Then
                    Return "IVA3"
                ElseIf elValor = 0 Then
                    Return "0"
                Else
                    Return "IVANOREG"
                End If
            Else
                ' Zero or negative numeric rates are all reported as exempt.
                Return "EXENTO"
            End If
        Else
            ' Non-numeric input such as "IVA2" or "EXENTO" is passed back unchanged.
            Return icla
        End If
    End Function

    ''' <summary>
    ''' Checks one month of sales for rows with no stored VAT value (fvaliv1 null). If any exist, it
    ''' asks the user for that month's rate through the AjustIva dialog. Nfile is the month-and-year
    ''' tail of a date string, so that prefixing "01/" gives the month's first day.
    ''' </summary>
    Friend Sub UpdateTasasIva(ByVal Nfile As String)
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Sub
        End If
        ' The range runs from the first day to the last day Fin_del_Mes returns, both converted to
        ' year-month-day text for the BETWEEN filter.
        Dim inicio As String = "01/" & Nfile
        Dim fin As String = Fin_del_Mes(inicio)
        Dim Nperiodo As String = "fdate BETWEEN '" & FechaFormatedYMD(inicio) & "' and '" & FechaFormatedYMD(fin) & "'"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select fpedid from ventas where " & Nperiodo & " and fvaliv1 is null"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The connection is closed before the modal dialog opens, so the dialog's own database
            ' work starts from a closed CoN.
            If MyData.Rows.Count > 0 Then
                CN_Close(CoN)
                AjustIva.lblmonth.Text = Nfile
                AjustIva.Label1.Text = "Defina el valor del " & IVApais.ToString & " del mes " & Nfile
                AjustIva.ShowDialog()
            Else
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the old-period debt migration screen only when Colegios reports it is needed for the
    ''' current period. The grade migration then runs every time. It is a no-op once the student
    ''' rows have been cleared.
    ''' </summary>
    Friend Sub LosMigradores()
        Dim ss As New Colegios
        If ss.SiMigrarLoViejo(Now_periodo.ToString) Then
            act_deuda.ShowDialog()
        End If

        MigrarDatosGradosAll()

    End Sub
    ''' <summary>
    ''' Moves each student's grade and section from the alumnos table into that period's pdeuda_per
    ''' row, then blanks those fields in alumnos.
    ''' </summary>
    Private Sub MigrarDatosGradosAll()
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select aid,agrado,aperiodo,aidaula FROM alumnos where agrado <>'' and aid > 0;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The rows are copied into a string array before CN_Close because GetGradoDataByName
            ' reconnects and replaces the shared MyData on each iteration.
            Dim jj As Integer = MyData.Rows.Count
            If jj > 0 Then
                Dim tempdata(jj, 4) As String
                Dim i, j As Integer
                For i = 0 To jj - 1
                    tempdata(i, 0) = Val(MyData.Rows(i).Item("aid").ToString)
                    tempdata(i, 1) = MyData.Rows(i).Item("agrado").ToString
                    tempdata(i, 2) = MyData.Rows(i).Item("aperiodo").ToString
                    tempdata(i, 3) = Val(MyData.Rows(i).Item("aidaula").ToString)
                Next
                CN_Close(CoN)
                For j = 0 To jj - 1
                    Dim aidalu As Integer = Val(tempdata(j, 0))
                    Dim nomgrado As String = tempdata(j, 1)
                    Dim periodox As String = tempdata(j, 2)
                    Dim idaulax As Integer = CInt(Val(tempdata(j, 3)))
                    ' Grade names are resolved to ids through Grados_todos. A name with no match
                    ' leaves codigogrado at 0, and that student is skipped and left untouched.
                    Dim datosGradosx As String = GetGradoDataByName(nomgrado)
                    Dim codigogrado As Integer = 0
                    If datosGradosx <> "" Then
                        Dim jj1() As String = Split(datosGradosx, "|")
                        codigogrado = CInt(jj1(0))
                    End If
                    If aidalu > 0 And codigogrado > 0 Then
                        ' The student record is cleared only after the pdeuda_per update succeeds.
                        ' A failed update leaves the old grade in alumnos, so a later run can
                        ' retry it.
                        If CrearVarios("Update pdeuda_per Set pidgrado=" & codigogrado & ",psecc=" & idaulax & " where pperiodo='" & MySqlHelper.EscapeString(periodox) & "' and pid =" & aidalu & ";", 0) Then
                            'aqui limpiamos los datos del volumen mayor ahora
                            If CrearVarios("Update alumnos Set agrado='',aperiodo='',aidaula=0,aseccion='',aprofesor='' where aid =" & aidalu & ";", 0) Then
                                i += 1
                            End If
                        End If
                    End If
                Next
            Else
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub


    'grado
    Friend Function GetGradoDataByName(ByVal bfind As String) As String
        ' Looks up a grade by exact name and returns "gid|gins|gmes1|gmes2|gmes3" from the first
        ' row. It returns "" for an empty name, no match, a failed connection or an error.
        If bfind = "" Then
            Return ""
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gid,ggrado,gotro,gstatus,gins,gmes1,gmes2,gmes3 from Grados_todos where ggrado ='" & MySqlHelper.EscapeString(bfind) & "' order by ggrado asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return ""
            End If
            ' Dots in the fee fields become commas, so a stored 150.50 comes back as "150,50" for
            ' comma-decimal parsing by callers. The pipe separator is not escaped.
            Dim tempdata As String = MyData.Rows(0).Item("gid").ToString & "|" & Replace(MyData.Rows(0).Item("gins").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes1").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes2").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes3").ToString, ".", ",")
            CN_Close(CoN)
            Return tempdata
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Does the same lookup by id, but the first field is the grade name instead of the id:
    ''' "ggrado|gins|gmes1|gmes2|gmes3". Id 0, no match or a failure give "".
    ''' </summary>
    Friend Function GetGradoDatosbyID(ByVal bfind As Integer) As String
        If bfind = 0 Then
            Return ""
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gid,ggrado,gotro,gstatus,gins,gmes1,gmes2,gmes3 from Grados_todos where gid =" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return ""
            End If
            Dim tempdata As String = MyData.Rows(0).Item("ggrado").ToString & "|" & Replace(MyData.Rows(0).Item("gins").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes1").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes2").ToString, ".", ",") & "|" & Replace(MyData.Rows(0).Item("gmes3").ToString, ".", ",")
            CN_Close(CoN)
            Return tempdata
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns classroom data as "codaula|seccion|detalle|profid|profesor|mcupos", with values as
    ''' stored and no decimal swap. It gives "" for id 0, no row or any failure.
    ''' </summary>
    Friend Function GetAulaDatosbyID(ByVal bfind As Integer) As String
        If bfind = 0 Then
            Return ""
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select codaula,seccion,detalle,profid,profesor,mcupos from aulas where codaula=" & bfind
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim tempdata As String = ""
            If MyData.Rows.Count > 0 Then
                tempdata = MyData.Rows(0).Item("codaula").ToString & "|" & MyData.Rows(0).Item("seccion").ToString & "|" & MyData.Rows(0).Item("detalle").ToString & "|" & MyData.Rows(0).Item("profid").ToString & "|" & MyData.Rows(0).Item("profesor").ToString & "|" & MyData.Rows(0).Item("mcupos").ToString
            End If
            CN_Close(CoN)
            Return tempdata
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try

    End Function
    'grado
    Friend Function GetIDGradoPeriodo(ByVal LID As Integer, ByVal periodoaBuscar As String) As String
        ' Returns "gradeId|period" from the student's pdeuda_per rows. An empty periodoaBuscar
        ' drops the period filter, and the query has no ORDER BY, so the first row the server
        ' returns is used.
        If LID = 0 Then
            Return ""
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return ""
        End If
        MyData = New DataTable
        Dim perOo As String = ""
        If periodoaBuscar <> "" Then
            perOo = " and pperiodo='" & MySqlHelper.EscapeString(periodoaBuscar) & "'"
        End If
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pidgrado,pperiodo from pdeuda_per where pid=" & LID & perOo & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim GradoPeriodo As String = ""
            If MyData.Rows.Count > 0 Then
                ' Val turns a null or non-numeric pidgrado into 0, so the grade part is always a
                ' number.
                GradoPeriodo = Val(MyData.Rows(0).Item("pidgrado").ToString) & "|" & MyData.Rows(0).Item("pperiodo").ToString
            End If
            CN_Close(CoN)
            Return GradoPeriodo
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Reports whether the student already has a pdeuda_per row for this grade and period. No
    ''' return type is declared, so the Boolean comes back as Object.
    ''' </summary>
    Friend Function VerificarinscribmismoGRado(ByVal idalumno As Integer, ByVal idgrado As Integer, ByVal elperiodo As String)
        If idalumno = 0 Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pidgrado,pperiodo from pdeuda_per where pid=" & idalumno & " and pidgrado=" & idgrado & " and pperiodo='" & MySqlHelper.EscapeString(elperiodo) & "';"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim Inscrito As Boolean = False
            If MyData.Rows.Count > 0 Then
                Inscrito = True
            End If
            CN_Close(CoN)
            Return Inscrito
        Catch ex As Exception
            CN_Close(CoN)
            ' A query error is reported as already enrolled (True). Id 0 or a failed connection
            ' give False instead.
            Return True
        End Try
    End Function
End Module

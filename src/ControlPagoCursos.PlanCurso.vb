' Shows a student's enrollment in a course, builds the installment schedule, and sends the chosen
' installments to the shared payment form for billing. FindPlanCurso reads the enrollment row and
' then calls FindAlumnos, FindCurso and CrearControladores in that order, because each later step
' reads labels the earlier ones filled. CrearControladores splits the installments into paid rows
' in Lvw2 and pending rows in LVw1. Double-clicking a pending row moves it into lb1, and
' cmdfact_Click, AddEnCuenta and ListoPlan turn lb1 into invoice lines and a recorded payment.
' Every query shares the MyData, MyCommand, MyAdapter and CoN fields, so one query must finish
' before the next starts.
Imports Colegios.Modulos
Imports MySql.Data.MySqlClient
Imports ZXing
Imports ZXing.Datamatrix.Internal
Imports PagoMovil
Partial Public Class ControlPagoCursos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one enrollment from curso_deuda into the form and returns True when a row was found.
    ''' With buscaBy = 1 it matches on the student id only, and with soloactivos it skips rows whose
    ''' ostatus is 2. When no row is found it clears every field and disables the action buttons.
    ''' </summary>
    Friend Function FindPlanCurso(bfind As String, bcurso As String, buscaBy As Int16, soloactivos As Boolean) As Boolean
        If bfind = "" Then
            Return False
        End If

        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@oid", bfind)
        MyCommand.Parameters.AddWithValue("@ocurso", bcurso)

        ' The query filters on both student and course by default, and buscaBy = 1 drops the
        ' course filter. The ostatus clause is added last, so it applies in either case.
        Dim SQLs As String = " WHERE oid = @oid and ocurso = @ocurso"
        If buscaBy = 1 Then SQLs = " WHERE oid = @oid"
        If soloactivos = True Then SQLs = SQLs & " and ostatus <> 2"

        MyCommand.CommandText = "select oid,ocurso,otitulo,ostatus,ocostoinscribe,ofechainscribe,ofechapago,ocuotas,opagadas,opagprof,ototpagado,otopagprof,oulpago,olock,onew,oregimen,ovacio,opausafecha,opausados from curso_deuda" & SQLs & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Me.lblcodecurso.Text = MyData.Rows(0).Item("ocurso").ToString
                Me.lblncurso.Text = MyData.Rows(0).Item("ocurso").ToString & "-" & MyData.Rows(0).Item("otitulo").ToString
                Me.lbltotalc.Text = Val(MyData.Rows(0).Item("ocuotas").ToString)
                Me.lblpag.Text = Val(MyData.Rows(0).Item("opagadas").ToString)
                ' Pending installments are total minus paid. For example, 10 total and 4 paid
                ' shows 6, and this value decides the state branch below.
                Me.lblpend.Text = Val(Me.lbltotalc.Text) - Val(Me.lblpag.Text)
                Me.lblultpago.Text = MyData.Rows(0).Item("oulpago").ToString
                Me.lblinicia.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("ofechainscribe").ToString)
                Me.lblregimen.Tag = Val(MyData.Rows(0).Item("oregimen").ToString)
                If Me.lblregimen.Tag = "1" Then
                    Me.lblregimen.Text = "Especial"
                Else
                    Me.lblregimen.Text = "Normal"
                End If
                Me.lblfechapag.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("ofechapago").ToString)
                Me.lblestadoalumno.Tag = Val(MyData.Rows(0).Item("ostatus").ToString)
                Me.btnpausa.Enabled = True
                ' With nothing pending, ostatus 2 means the plan is closed, so the button is
                ' disabled; otherwise the button offers to close it. With installments still
                ' pending, ostatus 1 means paused, so the button offers to resume.
                If Val(lblpend.Text) = 0 Then
                    If Me.lblestadoalumno.Tag = 2 Then
                        Me.lblestadoalumno.Text = "Finalizó"
                        Me.btnpausa.Text = "Finalizado"
                        btnpausa.Enabled = False
                        btnpausa.Image = My.Resources.control_stop_blue
                    Else
                        Me.lblestadoalumno.Text = "Completado"
                        Me.btnpausa.Text = "Finalizar"
                        btnpausa.Image = My.Resources.control_stop_blue
                    End If
                Else
                    If Me.lblestadoalumno.Tag = 1 Then
                        Me.lblestadoalumno.Text = "En Pausa"
                        Me.btnpausa.Text = "Reanudar"
                        btnpausa.Image = My.Resources.control_play_blue
                    Else
                        Me.lblestadoalumno.Text = "Activo"
                        Me.btnpausa.Text = "Pausar"
                        btnpausa.Image = My.Resources.control_pause_blue
                    End If
                End If

                Me.lblnumpause.Text = Val(MyData.Rows(0).Item("opausados").ToString)
                Me.lblfechapause.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("opausafecha").ToString)
                Me.lblcuotapagprof.Text = MyData.Rows(0).Item("opagprof").ToString
                Me.lblcostoinscrib.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("ocostoinscribe").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                Me.lblpagpcurso.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("ototpagado").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                Me.lblpagaprof.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("otopagprof").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                ' The connection is closed before the chained lookups because FindCurso opens its
                ' own connection and replaces the shared MyData table. No row data is read after
                ' this point. FindCurso needs lblcodecurso and lblregimen, and CrearControladores
                ' needs the counts, the start date and FindCurso's period fields.
                CN_Close(CoN)
                Me.FindAlumnos(bfind, 0)
                Me.FindCurso(Me.lblcodecurso.Text)
                Me.CrearControladores()
                Me.btnemail.Enabled = True
                Me.btnimprime.Enabled = True
                Return True
            End If

            ' Reached only when no enrollment matched. The labels are reset so an earlier
            ' student's data does not stay on screen.
            Me.lbltipoperi.Text = ""
            Me.lblinicia.Text = ""
            lblregimen.Tag = 0
            Me.lblregimen.Text = ""
            Me.lblcodecurso.Text = ""
            Me.lblncurso.Text = ""

            Me.lblestatus.Text = ""
            Me.lblfechapag.Text = ""
            Me.lbltotalc.Text = 0
            Me.lblpag.Text = 0
            Me.lblpend.Text = 0

            Me.lblvenc.Text = 0
            Me.lblultpago.Text = ""
            Me.lblfechapag.Text = ""
            Me.lblestadoalumno.Tag = 0
            Me.lblestadoalumno.Text = ""

            Me.lblcostoinscrib.Text = 0
            Me.lblcuotapagprof.Text = 0
            Me.lblpagpcurso.Text = 0
            Me.lblpagaprof.Text = 0
            Me.lblnumpause.Text = 0
            Me.lblfechapause.Text = ""
            Me.LVw1.Clear()
            Me.Lvw2.Clear()
            Me.btnpausa.Enabled = False
            Me.btnpausa.Enabled = False
            Me.btnemail.Enabled = False
            Me.btnimprime.Enabled = False

            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reads the course's price, status, payment period, due-day offset and number of periods. When
    ''' the connection fails, Exit Function returns the Boolean default, False.
    ''' </summary>
    Friend Function FindCurso(LID As String) As Boolean
        If LID = "" Then
            Return False
        End If

        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@codcurso", LID)
        MyCommand.CommandText = "select ccuotareg,ccuota,cstatus,cplanes,cvence,cperiodos from cursos WHERE codcurso = @codcurso;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Depends on FindPlanCurso having set lblregimen first. The "Normal" regime uses
                ' ccuota, and any other regime uses ccuotareg.
                If Me.lblregimen.Text = "Normal" Then
                    Me.lblcostocuota.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("ccuota").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                Else
                    Me.lblcostocuota.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("ccuotareg").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                End If

                Me.lblestatus.Tag = Val(MyData.Rows(0).Item("cstatus").ToString)
                If Me.lblestatus.Tag = 1 Then
                    Me.lblestatus.Text = "Finalizado"
                Else
                    If lblestatus.Tag = 2 Then
                        Me.lblestatus.Text = "Pausado"
                    Else
                        Me.lblestatus.Text = "Activo"
                    End If
                End If
                Me.lbltipoperi.Tag = Val(MyData.Rows(0).Item("cplanes").ToString)
                If Me.lbltipoperi.Tag = 1 Then
                    Me.lbltipoperi.Text = "Quincenal"
                Else
                    If Me.lbltipoperi.Tag = 2 Then
                        Me.lbltipoperi.Text = "Semanal"
                    Else
                        Me.lbltipoperi.Text = "Mensual"
                    End If
                End If
                ' lblvenceal holds the number of days CrearControladores adds to each
                ' installment's start date to get its due date.
                Me.lblvenceal.Text = Val(MyData.Rows(0).Item("cvence").ToString)
                Me.lblcuotascurso.Text = Val(MyData.Rows(0).Item("cperiodos").ToString)
                CN_Close(CoN)
                Return True
            Else
                Me.lbltipoperi.Tag = 0
                Me.lbltipoperi.Text = ""
                Me.lblcostocuota.Text = 0
                Me.lblcuotascurso.Text = 0
                Me.lblestatus.Tag = 0
                Me.lblestatus.Text = ""
                Me.lblvenceal.Text = 0
            End If

            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets lblrepresentante only when a match is found, so a failed lookup leaves the previous
    ''' name shown.
    ''' </summary>
    Private Sub buscar_Representantes(varFD As String)
        If varFD = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@rrif", varFD)
        ' Dashes are removed from the stored value before comparing, so the caller must pass the
        ' identifier without dashes.
        MyCommand.CommandText = "select rnombre from representantes where replace(rrif,'-','') = @rrif;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Me.lblrepresentante.Text = MyData.Rows(0).Item("rnombre").ToString
                CN_Close(CoN)
                Exit Sub
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Records the payment of the installments in lb1, then runs the common billing steps with the
    ''' given invoice parameters. Returns True only when both steps succeed.
    ''' </summary>
    Friend Function ListoPlan(TipoDoc As String, nPedido As Integer, Condicion1 As String, TotalaCredito As Double, FVencimiento1 As String, FctToWho As Byte, IDAlumno As Integer, NombreAlumno As String, NmontoIGTF As Double, MetValCredit As Boolean) As Boolean
        Try
            Dim clasePago As New instituto
            Dim nlistachequer As Integer = lb1.Items.Count

            ' The installment count is the number of lines in lb1. The amount is lbltotf converted
            ' back with the process currency's rate, and the date comes from the cash register
            ' date on Main.
            If Not clasePago.Set_PagoPlan(lblidcl.Text, lblcodecurso.Text, Val(lb1.Items.Count), My_Formati(PriceInDifMoneyDownS(lbltotf.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0), Main.LblFecaja.Text, pago.lblpgo.Text) Then
                MsgBox("¡No se pudo registrar el pago de la Cuota!", vbExclamation, "Error al registrar el pago")
                Return False
            End If
            Dim UpdateTrue As Boolean = False
            If ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho, IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit) Then
                Me.lb1.Items.Clear()
                Me.cmdfact.Enabled = False
                Me.cmddel.Enabled = False
                Me.lbltotf.Text = My_Formati(0, DecTot, 1)
                Me.Label22.Text = My_Formati(0, DecTot, 1)
                Me.Label26.Text = My_Formati(0, DecTot, 1)
                ' The plan is reloaded with soloactivos False, so a plan finished by this payment
                ' still loads and rebuilds its lists.
                Me.FindPlanCurso(lblidcl.Text, lblcodecurso.Text, 0, False)
                Main.UpdateHeres()
                UpdateTrue = True
                ' Resetting the order number makes cmdfact_Click take a fresh number from
                ' AumentarNumbers on the next billing.
                Me.lblPedido.Text = 0
            End If

            Return UpdateTrue
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Clears the selection and totals. desbloq rebuilds LVw1, so the installments taken out by
    ''' double-click come back.
    ''' </summary>
    Private Sub cmddel_Click(sender As Object, e As EventArgs) Handles cmddel.Click
        lb1.Items.Clear()
        Add_sumtf("")
        Me.lbltotf.Text = My_Formati(0, DecTot, 1)
        Me.Label22.Text = My_Formati(0, DecTot, 1)
        Me.Label26.Text = My_Formati(0, DecTot, 1)
        Me.cmdfact.Enabled = False
        Me.cmddel.Enabled = False
        Add_sumtf("")
        desbloq()
        lblpagosel.Text = "Ningún Pago Seleccionado"
    End Sub
    ''' <summary>
    ''' Rebuilds both installment lists from the current labels.
    ''' </summary>
    Sub desbloq()
        CrearControladores()
    End Sub
    ''' <summary>
    ''' Checks that a student and at least one installment are selected, and that operators and
    ''' legalization pass, before opening the payment form.
    ''' </summary>
    Private Sub cmdfact_Click(sender As Object, e As EventArgs) Handles cmdfact.Click
        If Val(lblidcl.Text) = 0 Then
            MsgBox("¡No ha escogido ningun Alumno!", vbExclamation, "Alumno ? ")
            Exit Sub
        End If
        If Not lb1.Items.Count > 0 Then
            MsgBox("¡Nada que facturar!", vbExclamation, "No hay meses Seleccionados")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If Not Legaliza() Then Exit Sub
        ' With a fiscal printer, a printer date mismatch or a communication error stops billing.
        ' Without one, a program date different from today only shows a warning, and billing goes
        ' on.
        If Pfiscal = True Then
            PFNerror = False
            Dim A As New Fiscales
            A.Get_FuncionesPF(ImpFact.ToString, 0)
            If A.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", vbExclamation, "Datos incorrectos")
                Exit Sub
            End If
            If PFNerror = True Then
                MsgBox("No hay comunicación con la Impresora", vbCritical, "Impresora Fiscal")
                Exit Sub
            End If
        Else
            If Not Main.LblFecaja.Text = Today.Date.ToString("dd/MM/yyyy") Then
                MsgBox("¡La fecha del programa: " & Main.LblFecaja.Text & " es diferente a la fecha del computador: " & CStr(Today.Date) & ", Tenga este detalle en consideración antes de facturar!", vbExclamation, "Fecha del programa distinta a la fecha del computador")
            End If
        End If
        pago.lblavisa.Text = "Pago de Plan/Curso"
        pago.LblFinal.Text = Me.lbltotf.Text
        AddEnCuenta()
        pago.lblaquienfacturo.Text = Val(lblafactura.Text)
        pago.TxtRif.Text = Me.lblf1.Text
        pago.TxtSearch.Text = Me.lblf1.Text
        pago.LblIDalumno.Text = Me.lblidcl.Text
        pago.lblgrado.Text = Me.lblncurso.Text
        pago.lblseccion.Text = ""
        pago.TlAgruparfct.Enabled = False
        pago.LBLNAME.Text = Me.lblgalumno.Text.ToUpper
        ' An order number is taken only when none is pending. A retried billing therefore reuses
        ' the same number until ListoPlan resets it.
        If Val(Me.lblPedido.Text) = 0 Then
            Me.lblPedido.Text = AumentarNumbers("i")
        End If
        pago.LblPedidoE.Text = "Pedido # " & Me.lblPedido.Text
        pago.LblPedidoE.Tag = Me.lblPedido.Text
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & Me.lbltotf.Text)
        pago.ShowDialog()
    End Sub
    ''' <summary>
    ''' Rebuilds pago.Db1 with one invoice line per entry in lb1. Each entry is "TEXT|number", as
    ''' written by LVw1_DoubleClick.
    ''' </summary>
    Friend Sub AddEnCuenta()
        eLocal_inicia(pago.Db1)
        pago.Db1.Rows.Clear()
        Dim i As Integer
        For i = 0 To Me.lb1.Items.Count - 1
            ' valores(0) is the installment's display text and valores(1) is its number, which
            ' becomes the item code "PL" plus that number.
            Dim valores() As String = Split(lb1.Items(i), "|")
            Dim UnoCurso As String = valores(0)
            Dim elementoEstaActual As String = valores(1)
            Dim IVAa As String = "EXENTO"
            If IsContribuyente = True Then IVAa = "IVA1"
            Dim CN As Double = DevTaxNowValorDbl(IVAa)
            Dim preciofinal As Double = My_Formati(Me.lblcostocuota.Text, DecTot, 0)
            ' Removes tax from the installment price by dividing by "1." plus the rate formatted
            ' as two digits. For example, a rate of 16 and a cost of 116 give 116 / 1.16 = 100,
            ' and a rate of 8 gives a divisor of 1.08.
            preciofinal = My_Formati((preciofinal / (Val("1." & Format(CN, "00")))), DecTot, 0)
            pago.AddItemInRows(1, "PL" & elementoEstaActual, "PAGO " & UnoCurso, preciofinal, preciofinal, IVAa, "UNI", "NO APLICA", "CUOTA", "", "", 0, 0, 1, Val(Me.lblidcl.Text), Me.lblcodecurso.Text, Me.lblgalumno.Text, Me.lblncurso.Text, 0, 0, 0, 0)
        Next
    End Sub
    ''' <summary>
    ''' Moves the double-clicked pending installment into the billing selection and removes it from
    ''' LVw1.
    ''' </summary>
    Private Sub LVw1_DoubleClick(sender As Object, e As EventArgs) Handles LVw1.DoubleClick
        If LVw1.Items.Count = 0 Then
            Exit Sub
        End If
        ' Only the first remaining row can be chosen, which keeps payments in order. Once that row
        ' is removed, the next installment becomes index 0.
        If LVw1.FocusedItem.Index > 0 Then
            MsgBox("¡Debe ir pagado las cuotas en el Orden especificado!" & vbCrLf & "Cuota 1,2,3 .. 5", vbExclamation, "Pagar las Cuotas en Secuencia")
            Exit Sub
        End If
        If Not lblcodecurso.Text = "" Then
            If lblestadoalumno.Tag = "1" Then
                MsgBox("¡El Curso para este Alumno esta Pausado,No puede Realizar Pago!", vbExclamation, "Curso Pausado")
                Exit Sub
            End If

            ' The hidden fourth column (SubItems(3)) holds the installment number that AddEnCuenta
            ' reads after the "|".
            Me.Add_sumtf(Me.LVw1.FocusedItem.Text.ToUpper & "|" & LVw1.FocusedItem.SubItems(3).Text)
            Me.LVw1.FocusedItem.Remove()

        End If
    End Sub
    ''' <summary>
    ''' Builds the schedule from lblinicia, lbltotalc, lblpag, lblvenceal, lbltipoperi.Tag and the
    ''' pause fields. Paid installments come first, and the running start date carries on into the
    ''' pending loop, so pending dates continue the same sequence. Also counts overdue installments
    ''' into lblvenc.
    ''' </summary>
    Public Sub CrearControladores()
        Dim varStartDate As Date
        Try
            ' When lblinicia does not parse as a date, for example when it is empty, the schedule
            ' starts at the cash register date instead.
            varStartDate = Me.lblinicia.Text
        Catch ex As Exception
            varStartDate = Main.LblFecaja.Text
        End Try
        Dim elementoMax, elementoPagado, elementoRestante As Short
        elementoMax = Val(Me.lbltotalc.Text)
        elementoPagado = Val(Me.lblpag.Text)
        elementoRestante = elementoMax - elementoPagado
        Me.Lvw2.Clear()
        Me.Lvw2.Columns.Add("Cuotas", 290, HorizontalAlignment.Left)
        Me.Lvw2.Columns.Add("Vencimiento", 90, HorizontalAlignment.Left)
        Me.Lvw2.Columns.Add("Status", 80, HorizontalAlignment.Left)
        ' Zero-width column that stores the installment number for later use by LVw1_DoubleClick.
        Me.Lvw2.Columns.Add("Cuota", 0, HorizontalAlignment.Left)
        Dim i As Integer
        Dim LI As System.Windows.Forms.ListViewItem
        Dim fechaUlt As Date
        For i = 1 To elementoPagado
            LI = New ListViewItem("Cuota # " & i & " de " & elementoMax & " (" & varStartDate & ")", 0)
            ' Due date = period start + lblvenceal days. For example, a start of 01/03 with 5 days
            ' is due 06/03.
            fechaUlt = DateAdd(DateInterval.Day, Val(Me.lblvenceal.Text), varStartDate)
            LI.SubItems.Add(fechaUlt)
            LI.SubItems.Add("Pagado")
            LI.SubItems.Add(i)
            Me.Lvw2.Items.Add(LI)
            ' Createdate gives the next period's start from the period type (1, 2, or another
            ' value), the pause date and the pause count.
            varStartDate = Createdate(Val(Me.lbltipoperi.Tag), varStartDate, Me.lblfechapause.Text, CInt(Me.lblnumpause.Text))
        Next
        Me.LVw1.Clear()
        Me.LVw1.Columns.Add("Cuotas", 290, HorizontalAlignment.Left)
        Me.LVw1.Columns.Add("Vence el", 90, HorizontalAlignment.Left)
        Me.LVw1.Columns.Add("Status", 80, HorizontalAlignment.Left)
        Me.LVw1.Columns.Add("Cuota", 0, HorizontalAlignment.Left)
        Dim listaVencidos As Short
        For i = elementoPagado + 1 To elementoMax
            fechaUlt = DateAdd(DateInterval.Day, Val(Me.lblvenceal.Text), varStartDate)

            Dim imgNow As Integer
            ' A pending installment whose due date is before the cash register date is counted as
            ' overdue and shown with image 1 and "Vencida". Otherwise it uses image 3 and "Por
            ' Pagar". For example, due 06/03 with a register date of 10/03 is overdue.
            If fechaUlt < Main.LblFecaja.Text Then listaVencidos = listaVencidos + 1 : imgNow = 1 Else imgNow = 3
            LI = New ListViewItem("Cuota # " & i & " de " & elementoMax & " (" & varStartDate & ")", imgNow)
            LI.SubItems.Add(fechaUlt)
            If imgNow = 1 Then LI.SubItems.Add("Vencida") Else LI.SubItems.Add("Por Pagar")
            LI.SubItems.Add(i)
            Me.LVw1.Items.Add(LI)
            varStartDate = Createdate(Val(Me.lbltipoperi.Tag), varStartDate, Me.lblfechapause.Text, CInt(Me.lblnumpause.Text))
        Next
        lblvenc.Text = listaVencidos
    End Sub

    ''' <summary>
    ''' Prints the collection notice only when a student and a course are loaded.
    ''' </summary>
    Private Sub AvisoDeCobroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvisoDeCobroToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        ' Does nothing while installments are selected for billing, meaning the running total is
        ' above zero.
        If lbltotf.Text > 0 Then Exit Sub
        If lblcodecurso.Text = "" Then Exit Sub

        ImprimirOrdenes(1)
    End Sub

End Class

' Lists each billing period of one student with its owed, paid and remaining totals, fills in
' grade and classroom names, and opens a period's payment control, while guarding enrolment and
' grade or year changes. BuscarTodosPeriodos rebuilds LVw1 from pdeuda_per and then calls
' RellenarGradosyAulas, which opens the period through MostrarPeriodos by itself when there is
' only one row. Columns 6 and 7 of LVw1 hold grade and classroom IDs that the name lookup, the
' double-click handler and ObtieneDatosdeGradosInscrito read back by position. While cmdfacturar
' is enabled a payment is being prepared, and every handler that would change the query, student
' or enrolment refuses to act. The hover handlers show label amounts in two other currencies.
Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the connection fails it returns before touching the list. Columns are rebuilt in a fixed
    ''' order on each call, so the ID columns land at indexes 6 and 7, which other methods here read
    ''' by position; money headers carry the currency from Mone.
    ''' </summary>
    Friend Function BuscarTodosPeriodos(ByVal idlumno As Integer) As Integer
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        LVw1.Clear()
        LVw1.Columns.Add("Periodo", 150, HorizontalAlignment.Left)
        LVw1.Columns.Add("Grado", 150, HorizontalAlignment.Left)
        LVw1.Columns.Add("Aula/Sec", 100, HorizontalAlignment.Left)
        LVw1.Columns.Add("T. Deuda " & Mone.ToString, 100, HorizontalAlignment.Right)
        LVw1.Columns.Add("T. Pagado " & Mone.ToString, 100, HorizontalAlignment.Right)
        LVw1.Columns.Add("T. Actual " & Mone.ToString, 100, HorizontalAlignment.Right)
        LVw1.Columns.Add("ID Grado", 30, HorizontalAlignment.Left)
        LVw1.Columns.Add("ID Aula", 30, HorizontalAlignment.Left)
        ' Counters are zeroed first so a student with no rows never shows the previous student's
        ' totals.
        Label17.Text = 0 : Label25.Text = 0 : lblsumadeuda.Text = 0
        Dim tlistitem As ListViewItem
        Dim numero As Integer = 0 : Dim deudores As Integer = 0 : Dim totdedeuda As Double = 0 : Dim dif As Double = 0 : Dim deuda As Double = 0, pagado As Double = 0 : Dim idgrado As Integer = 0, idaula As Integer = 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Rows come for this student only, highest pperiodo first.
        MyCommand.CommandText = "select * from pdeuda_per where pid =" & idlumno & " order by pperiodo desc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                numero = 0
                For numero = 0 To MyData.Rows.Count - 1
                    tlistitem = New ListViewItem(MyData.Rows(numero).Item("pperiodo").ToString) : idgrado = Val(MyData.Rows(numero).Item("pidgrado").ToString) : idaula = Val(MyData.Rows(numero).Item("psecc").ToString)
                    ' Two empty subitems hold the Grado and Aula columns, which
                    ' RellenarGradosyAulas fills with names after the connection is closed.
                    tlistitem.SubItems.Add("") : tlistitem.SubItems.Add("") 'textfic
                    pagado = 0 : Dim totdeuda As Double = 0 : Dim mdeuda As Double = 0
                    ' The twelve im columns are summed into totdeuda and the twelve m columns into
                    ' pagado, each passed through Reemplazardecimales before CDbl.
                    For cont = 1 To 12
                        Dim lmes = "m" & cont  'label de la prop med
                        Dim limp = "im" & cont 'label de la prop importepagado
                        totdeuda += CDbl(Reemplazardecimales(MyData.Rows(numero).Item(limp).ToString))
                        pagado += CDbl(Reemplazardecimales(MyData.Rows(numero).Item(lmes).ToString))
                    Next
                    ' Example: im totals of 1200 and m totals of 900 give mdeuda 300, so the row
                    ' counts as a debtor and adds 300 to deuda. With im 900 and m 1000, mdeuda is
                    ' -100: the row is not counted, but deuda drops by 100.
                    mdeuda = (totdeuda - pagado) : If mdeuda > 0 Then deudores += 1
                    deuda += mdeuda
                    ' Amounts are converted from the internal value by the MonedaProcesos rate and
                    ' formatted with DecTot decimals.
                    tlistitem.SubItems.Add(My_Formati(PriceInDifMoneyUPS(totdeuda, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1))   'columna de total deuda
                    tlistitem.SubItems.Add(My_Formati(PriceInDifMoneyUPS(pagado, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1))  'columna de total pagado
                    tlistitem.SubItems.Add(My_Formati(PriceInDifMoneyUPS(mdeuda, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1))  'columna de total actual
                    tlistitem.SubItems.Add(idgrado)
                    tlistitem.SubItems.Add(idaula)
                    LVw1.Items.Add(tlistitem)
                Next
                Label17.Text = MyData.Rows.Count : Label25.Text = deudores
                ' lblajuste holds a displayed amount, so it is converted back down to internal
                ' value before being added to deuda, and the sum is converted up again for
                ' lblsumadeuda.
                Dim y As Double = PriceInDifMoneyDownS(lblajuste.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
                lblsumadeuda.Text = My_Formati(PriceInDifMoneyUPS(deuda + y, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1) 'lblsumadeuda
            End If
            ' The connection is closed before the name lookups and the possible automatic opening
            ' of a period.
            CN_Close(CoN)
            RellenarGradosyAulas()
        Catch ex As Exception
            CN_Close(CoN)
            ' A debt that could not be read is not shown as zero: the screen is cleared and locked
            ' as after a failed search, so no enrolment goes on from it.
            LockandPrint(True, "¡No se pudo consultar la deuda de los Periodos!") : Mi_cargaAlumnos(False)
        End Try
    End Function

    Private Sub RellenarGradosyAulas()
        For n = 0 To LVw1.Items.Count - 1
            Dim idgrado As Integer = Val(LVw1.Items(n).SubItems(6).Text)
            Dim s As String = "No especificado" : Dim ss As String = "No Matriculado"
            ' In a single-line If both the split and the assignment depend on the condition, so an
            ' ID of 0 keeps the default text; the name is the first pipe-separated field.
            If idgrado > 0 Then Dim r() = Split(GetGradoDatosbyID(idgrado), "|") : s = r(0)
            Dim idaula As Integer = Val(LVw1.Items(n).SubItems(7).Text)
            If idaula > 0 Then Dim rr() = Split(GetAulaDatosbyID(idaula), "|") : ss = rr(0)
            LVw1.Items(n).SubItems(1).Text = s
            LVw1.Items(n).SubItems(2).Text = ss
        Next
        ' The payment tab stays hidden and the period menus locked until a period is opened.
        tabctrlpagos.Visible = False : LockMenus(False)
        ' With exactly one period it is opened at once, using the student ID in Lblidcl and that
        ' row's period and grade ID.
        If LVw1.Items.Count = 1 Then
            tabcon.SelectTab(1) : MostrarPeriodos(Val(Lblidcl.Text), LVw1.Items(0).SubItems(0).Text, Val(LVw1.Items(0).SubItems(6).Text))
        ElseIf LVw1.Items.Count = 0 Then
            lblquepaso.Text = "No tiene información Registrada"
        Else
            tabcon.SelectTab(0) : lblquepaso.Text = "Debe escoger un Item para consulta"
        End If
    End Sub

    Private Sub LVw1_DoubleClick(sender As Object, e As EventArgs) Handles LVw1.DoubleClick
        If LVw1.Items.Count <= 0 Then Exit Sub
        If cmdfacturar.Enabled = True Then MsgBox("No puede realizar esta consulta,se esta preparando un pago", vbExclamation + vbOKOnly, "Inicio de Pago en proceso") : Exit Sub
        ' The period and grade ID are taken from the focused row, not from the selection.
        MostrarPeriodos(Val(Lblidcl.Text), LVw1.FocusedItem.Text, Val(LVw1.FocusedItem.SubItems(6).Text))
    End Sub

    Friend Function MostrarPeriodos(ByVal idalumno As Integer, ByVal periodoabuscar As String, ByVal idgrado As Integer) As Boolean
        ' Returns False, leaving the tabs as they are, while Panhide is shown or when idalumno is
        ' not positive.
        If Panhide.Visible = True Then
            Exit Function
        Else
            If idalumno > 0 Then
                ' On success the payment tab and the period menus are opened; on failure the list
                ' tab is shown and the menus locked.
                If Buscar_ControldePago(idalumno, idgrado, periodoabuscar) = True Then
                    tabcon.SelectTab(1) : tabctrlpagos.Visible = True : LockMenus(True)
                    Return True
                Else
                    tabcon.SelectTab(0) : tabctrlpagos.Visible = False : LockMenus(False)
                    Return False
                End If
            End If
        End If
    End Function

    Sub LockMenus(ByVal truep As Boolean)
        tleditar.Enabled = truep : tlexonerar.Enabled = truep : tleliminar.Enabled = truep : tlenviar.Enabled = truep : tlimprimit.Enabled = truep
    End Sub

    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If cmdfacturar.Enabled = True Then MsgBox("¡No puede cambiar la consulta mientras este preparando un Pago!", vbExclamation + vbOKOnly, "Selección de Pago en proceso") : Exit Sub
        ' Only Enter starts a search, and an empty box does nothing.
        If e.KeyChar = ChrW(13) Then : If txtsearch.Text = "" Then Exit Sub
            ' In search mode 0 the text must be a positive number before BuscarAlumno is called.
            If Buscarpordonde = 0 And IsNumeric(txtsearch.Text) = False Then LockandPrint(True, "Busqueda ilógica") : Exit Sub
            If Buscarpordonde = 0 And Val(txtsearch.Text) <= 0 Then LockandPrint(True, "¡El ID de alumno debe ser distinto de Cero!") : Exit Sub
            BuscarAlumno(txtsearch.Text, Buscarpordonde)
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles tllistado.Click
        If cmdfacturar.Enabled = True Then Exit Sub
        listaAlumnos.lp1.Text = "Busqueda de Alumnos" : listaAlumnos.chkopcion.Text = "Agregar Resultados en Periodos"
        listaAlumnos.ShowDialog()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles tlinscribir.Click
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        If cmdfacturar.Enabled = True Then Exit Sub
        ' When PeriodosSimultaneos is True, both the debt check and the same-period check are
        ' skipped.
        If PeriodosSimultaneos = False Then 'Mira si esta habilitada la matriculaciones simutallas en alumnos
            ' Any remaining total debt, including the lblajuste adjustment, blocks enrolment.
            If lblsumadeuda.Text > 0 Then MsgBox("¡Tiene una deuda pendiente en algún Periodo,No puede Inscribir si tiene deuda pendiente!", vbCritical + vbOKOnly, "Existe Deuda anterior") : Exit Sub
            If LVw1.Items.Count > 0 Then
                ' Looks for a list row whose period text in column 0 equals the current period.
                Dim ff As String = ObtieneDatosdeGradosInscrito(Now_periodo.ToString, 0)
                If ff <> "" Then
                    Dim FG() = Split(ff, "|")
                    If FG(0) = Now_periodo.ToString Then MsgBox("¡Ya el alumno esta Inscrito en este periodo " & Now_periodo.ToString & "!", vbExclamation + vbOKOnly, "No puede Inscribir en el mismo periodo") : Exit Sub
                End If
            End If
        End If
        ' The enrolment dialog opens only when listaRLosGrados can fill its grade list, and it
        ' receives the student's ID, name and reserve amount.
        If listaRLosGrados(inscribir.txtgr) = False Then : MsgBox("¡No existe ningun Grado ni Mensualidad!", vbExclamation + vbOKOnly, "Debe crear la lista de Grados") : Exit Sub
        Else
            inscribir.lblidcl.Text = Lblidcl.Text : inscribir.lblname.Text = lblgalumno.Text : inscribir.lblabonoreserva.Text = lblreserva.Text
            inscribir.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Compares datoscompare with column nrocol of each row; the last matching row wins. Example: a
    ''' match on a row with grade ID 3 and classroom ID 7 returns its period text followed by
    ''' "|3|7|", and no match returns "".
    ''' </summary>
    Private Function ObtieneDatosdeGradosInscrito(ByVal datoscompare As String, ByVal nrocol As Int16) As String
        Dim devo As String : Dim idgrado As Integer = 0 : Dim idaula As Integer = 0 : devo = ""
        For n = 0 To LVw1.Items.Count - 1
            idgrado = Val(LVw1.Items(n).SubItems(6).Text) : idaula = Val(LVw1.Items(n).SubItems(7).Text)
            If datoscompare = LVw1.Items(n).SubItems(nrocol).Text Then devo = LVw1.Items(n).SubItems(0).Text & "|" & idgrado & "|" & idaula & "|"
        Next
        Return devo
    End Function
    Private Sub lblsumadeuda_MouseHover(sender As Object, e As EventArgs) Handles lblsumadeuda.MouseHover
        Dim convert As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' The label shows converted amounts, so each is brought down by one of two rates,
            ' Vmonexa1 and Vmonexa2; without PvpEnOtraMOneda the tooltip only says the currencies
            ' are undefined.
            Dim p1 As Double = PriceInDifMoneyDownS(CDbl(lblsumadeuda.Text), Vmonexa1) : Dim p2 As Double = PriceInDifMoneyDownS(CDbl(lblsumadeuda.Text), Vmonexa2)
            convert = Monex1.ToString & " " & My_Formati(p1, DecTot, 1) & vbNewLine : convert += Monex2.ToString & " " & My_Formati(p2, DecTot, 1)
        End If
        tpl1.SetToolTip(lblsumadeuda, convert) : tpl1.ToolTipTitle = "Total deuda en otras monedas" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lbldeuda_MouseHover(sender As Object, e As EventArgs) Handles lbldeuda.MouseHover
        Dim convert As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' Same conversion as the total debt tooltip, applied to lbldeuda.
            Dim p1 As Double = PriceInDifMoneyDownS(CDbl(lbldeuda.Text), Vmonexa1) : Dim p2 As Double = PriceInDifMoneyDownS(CDbl(lbldeuda.Text), Vmonexa2)
            convert = Monex1.ToString & " " & My_Formati(p1, DecTot, 1) & vbNewLine : convert += Monex2.ToString & " " & My_Formati(p2, DecTot, 1)
        End If
        tpl1.SetToolTip(lbldeuda, convert) : tpl1.ToolTipTitle = "Monto en otras monedas" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lblpagado_MouseHover(sender As Object, e As EventArgs) Handles lblpagado.MouseHover
        Dim convert As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' Same conversion applied to lblpagado.
            Dim p1 As Double = PriceInDifMoneyDownS(CDbl(lblpagado.Text), Vmonexa1) : Dim p2 As Double = PriceInDifMoneyDownS(CDbl(lblpagado.Text), Vmonexa2)
            convert = Monex1.ToString & " " & My_Formati(p1, DecTot, 1) & vbNewLine : convert += Monex2.ToString & " " & My_Formati(p2, DecTot, 1)
        End If
        tpl1.SetToolTip(lblpagado, convert) : tpl1.ToolTipTitle = "Monto en otras monedas" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub GradoDeInscipciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GradoDeInscipciónToolStripMenuItem.Click
        If cmdfacturar.Enabled = True Then Exit Sub
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        Dim valork As String = MsgBox("¿Desea Cambiar el Grado del Alumno?" & vbNewLine & "#" & Lblidcl.Text & "," & Microsoft.VisualBasic.Left(lblgalumno.Text, 38) & "..." & vbNewLine & "¡Debe tener Permiso para Ejecutar este Cambio!", vbYesNo + vbQuestion + MsgBoxStyle.DefaultButton1, "Modificar Grado")
        If valork = vbNo Then Exit Sub
        Dim AUX_grado As String = Lblgrado.Text
        '----------VERIFICAR
        Seguro(80, "Cambiar Grado Alumno " & lblgalumno.Text & " " & lblrifalumno.Text)
        If HRespA = False Then Exit Sub
        ' The tag is zeroed before the dialog, so a value above zero afterwards can only come from
        ' a choice made in Mensualidades.
        lblIDgrado.Tag = 0 : Mensualidades.Text = "Seleccionar Grado en Alumnos" : Mensualidades.ShowDialog()
        If Val(lblIDgrado.Tag) > 0 Then
            ' Choosing a grade the student is already enrolled in for this period is refused.
            If VerificarinscribmismoGRado(Val(Lblidcl.Text), Val(lblIDgrado.Tag), Lgperiodo.Text) Then : MsgBox("¡No puede cambiar a este grado,el alumno ya está inscrito en él mismo!", vbExclamation + vbOKOnly, "No puede Cambiar por un grado que ya esta inscrito") : Exit Sub
            Else
                Dim setG As New Colegios
                ' The current grade ID comes from lblIDgrado.Text and the new one from its Tag; on
                ' success the student is reloaded and the period reopened under the new grade.
                If setG.Set_CambiarElGrado(Val(Lblidcl.Text), Val(lblIDgrado.Text), Val(lblIDgrado.Tag), Lgperiodo.Text) = True Then
                    BuscarAlumno(Val(Lblidcl.Text), 0)
                    MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Tag))
                    MsgBox("¡Grado Cambiado Satisfactoriamente!", vbInformation + vbOKOnly, "Grado Cambiado")
                Else
                    MsgBox("¡No se realizó el cambio solicitado!", vbExclamation + vbOKOnly, "Cambiar Grado")
                End If
            End If
        End If
        ' Cleared again so a later dialog run cannot reuse this choice.
        lblIDgrado.Tag = 0
    End Sub
    Private Sub AñoDeInscripciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñoDeInscripciónToolStripMenuItem.Click
        If cmdfacturar.Enabled = True Then Exit Sub
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        ' The period in Lgperiodo is moved to the year shown in LblPeriodoActual, keeping the same
        ' grade.
        Dim valork As String = MsgBox("¿Desea Cambiar el año " & Lgperiodo.Text & " del periodo del Alumno al periodo " & LblPeriodoActual.Text & "?" & vbNewLine & "#" & Lblidcl.Text & "," & Microsoft.VisualBasic.Left(lblgalumno.Text, 38) & "..." & vbNewLine & "¡Debe tener Permiso para Ejecutar este Cambio!", vbYesNo + vbQuestion + MsgBoxStyle.DefaultButton1, "Modificar Año")
        If valork = vbNo Then Exit Sub
        Dim AUX_grado As String = Lblgrado.Text
        '----------VERIFICAR
        Seguro(80, "Cambiar Año del periodo del Alumno al año periodo actual " & lblgalumno.Text & " " & lblrifalumno.Text)
        ' As for the grade change, the change only runs when HRespA is True after Seguro.
        If HRespA = False Then Exit Sub
        ' Refused if the student already has a period in the same grade for the current year.
        If VerificarMismoAno(Val(Lblidcl.Text), Val(lblIDgrado.Text), LblPeriodoActual.Text) = True Then : MsgBox("¡No puede cambiar a este año ya tiene un periodo registrado y en el mismo grado y en el mismo año!", vbExclamation + vbOKOnly, "No puede Cambiar año") : Exit Sub
        Else
            Dim setG As New Colegios
            If setG.Set_Redefinir_AñoCurso(Val(Lblidcl.Text), Val(lblIDgrado.Text), Lgperiodo.Text, LblPeriodoActual.Text) = True Then
                BuscarAlumno(Val(Lblidcl.Text), 0)
                MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
                MsgBox("¡Año Cambiado Satisfactoriamente!", vbInformation + vbOKOnly, "Año Cambiado")
            Else
                MsgBox("¡No se realizó el cambio solicitado!", vbExclamation + vbOKOnly, "Cambiar Año")
            End If
        End If
    End Sub

    Private Sub lbltotf_MouseHover(sender As Object, e As EventArgs) Handles Lbltotf.MouseHover
        Dim convert As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' Same two-rate conversion as the other tooltips, applied to Lbltotf.
            Dim p1 As Double = PriceInDifMoneyDownS(CDbl(Lbltotf.Text), Vmonexa1) : Dim p2 As Double = PriceInDifMoneyDownS(CDbl(Lbltotf.Text), Vmonexa2)
            convert = Monex1.ToString & " " & My_Formati(p1, DecTot, 1) & vbNewLine : convert += Monex2.ToString & " " & My_Formati(p2, DecTot, 1)
        End If
        tpl1.SetToolTip(Lbltotf, convert) : tpl1.ToolTipTitle = "Monto en otras monedas" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
End Class

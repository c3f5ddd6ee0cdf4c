' Menu and toolbar handlers for the course-payment form: they unenroll a student, void one paid
' installment, pause, unpause or finish a course, add or remove extra periods, open the course
' history, start a new enrollment or a course change, show the installment price in other
' currencies, and grey out a retired student. Most handlers read their inputs from the form's
' labels and run the same guards in order: a nonzero student id, no positive lbltotf, a course
' code, a Yes/No confirmation, then a Seguro check. That check resets the shared HRespA to False
' and goes on only if it comes back True. Handlers that change the plan call FindPlanCurso
' afterwards so the labels are reloaded from the stored data.
Partial Public Class ControlPagoCursos
    Inherits System.Windows.Forms.Form

    Private Sub DesIncribirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesIncribirToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        ' Any positive value in lbltotf blocks every plan action here. The label text is converted
        ' to a number for this comparison, unlike the Val calls around it.
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Then Exit Sub
        ' A professor-payment count that equals the installments paid blocks the action. For
        ' example, 3 and 3 is refused, while 2 and 3 goes on; a count of 0 skips the check.
        If Val(lblcuotapagprof.Text) > 0 Then
            If Val(lblcuotapagprof.Text) = Val(lblpag.Text) Then
                MsgBox("¡Ya esta pagada esta cuota al profesor!" & vbCrLf & "No Puede Anular pago si ya esta procesado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pago Procesado")
                Exit Sub
            End If
        End If
        ' Unenrolling is allowed only while cmdfact is disabled.
        If cmdfact.Enabled = True Then Exit Sub
        Dim R As Short = MsgBox("¿Seguro que desea anular la inscripción Previa al curso actual?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Anular Inscripción")
        If R = vbNo Then Exit Sub
        ' HRespA is cleared first, so a stale True from an earlier check cannot let this operation
        ' through.
        HRespA = False : Seguro(14, "")
        If Not HRespA Then MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Anular Inscripción") : Exit Sub
        ' On success UN_Inscribir closes and disposes this form, so nothing may run after this
        ' call.
        UN_Inscribir()
    End Sub

    Private Sub MensualidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MensualidadesToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Then Exit Sub
        If Val(lblcuotapagprof.Text) > 0 Then
            If Val(lblcuotapagprof.Text) = Val(lblpag.Text) Then
                MsgBox("¡Ya esta pagada esta cuota al profesor!" & vbCrLf & "No Puede Anular pago si ya esta procesado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pago Procesado")
                Exit Sub
            End If
        End If
        Dim R As String = MsgBox("¿Desea Anular una (1) Cuota Previamente pagada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Anular Pago de Cuota")
        If R = vbNo Then Exit Sub
        HRespA = False : Seguro(60, "")
        ' Unlike the other handlers, a refused Seguro check here exits without a message.
        If Not HRespA Then Exit Sub
        Dim eInst As New Global.Colegios.instituto
        ' Exactly one installment is voided, at the current installment cost converted down as
        ' ListoPlan stores payments, and the note records the currency.
        If eInst.Des_PagoPlan(lblidcl.Text, lblcodecurso.Text, 1, My_Formati(PriceInDifMoneyDownS(lblcostocuota.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0), "Anulada 1 Cuota por " & Mone.ToString & " " & lblcostocuota.Text) Then
            MsgBox("Cuota Anulada Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso Satisfactorio")
        End If
        ' The plan is reloaded whether or not the void succeeded, so the labels always show the
        ' stored state.
        FindPlanCurso(lblidcl.Text, lblcodecurso.Text, 0, False)
    End Sub

    ''' <summary>
    ''' Wired to btnpausa. The label state picks the action: a Tag of "1" offers unpausing, a Tag of
    ''' "0" offers finishing when the text reads "Completado" and pausing otherwise, and any other
    ''' Tag means the course is already finished.
    ''' </summary>
    Private Sub btneditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpausa.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Then Exit Sub
        HRespA = False : Seguro(65, "Operaciones de Pausado,despausado o finalización de Curso " & lblidcl.Text & lblgalumno.Text)
        If Not HRespA Then MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pausado en Cursos") : Exit Sub
        If lblestadoalumno.Tag = "1" Then
            pausar.lp1.Text = "Despausar Curso"
        ElseIf lblestadoalumno.Tag = "0" Then
            If lblestadoalumno.Text = "Completado" Then
                ' A course cannot be finished while lblpag is below lbltotalc.
                If Val(lblpag.Text) < Val(lbltotalc.Text) Then MsgBox("¡No Puede Finalizar un Curso con cuotas por Pagar!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Procedimiento Incorrecto") : Exit Sub
                pausar.lp1.Text = "Finalizar Curso"
            Else
                ' Pausing is refused while any overdue installment is shown in lblvenc.
                If Val(lblvenc.Text) > 0 Then MsgBox("¡No Puede Pausar un Curso con Cuotas Vencidas!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Procedimiento Incorrecto") : Exit Sub
                pausar.lp1.Text = "Pausar Curso"
            End If
        Else 'ya esta finalizado 
            MsgBox("¡Curso finalizado!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Sin acciones")
            Exit Sub
        End If
        ' The pausar dialog is reused through its default instance, so its date list, text and
        ' duration are reset before each show.
        pausar.lbltipoplan.Text = Val(lbltipoperi.Tag)
        pausar.lblproximafecha.Text = ""
        pausar.cmbfechas.Items.Clear()
        pausar.cmbfechas.Text = ""
        pausar.nudur.Value = 0
        If lblestadoalumno.Text <> "Completado" Then
            ' When a pause is already recorded, only its date is offered and the duration is
            ' locked to the stored count.
            If Val(lblnumpause.Text) > 0 And lblfechapause.Text <> "" Then
                pausar.cmbfechas.Items.Add(lblfechapause.Text)
                pausar.cmbfechas.Text = lblfechapause.Text
                pausar.lblproximafecha.Text = lblfechapause.Text
                pausar.nudur.Value = Val(lblnumpause.Text)
                pausar.nudur.Enabled = False
                pausar.lblproximafecha.Text = Createdate(Val(lbltipoperi.Tag), lblfechapause.Text, lblfechapause.Text, Val(lblnumpause.Text))
            Else
                ' The start date falls back to the cash date in Main.LblFecaja when lblinicia does
                ' not parse as a date.
                Dim LP1 As Date
                Try
                    LP1 = lblinicia.Text
                Catch ex As Exception
                    LP1 = Main.LblFecaja.Text
                End Try
                Dim LPX As Integer = Val(lbltotalc.Text)
                ' One candidate date per period, lbltotalc in all, each stepped from the previous
                ' one by Createdate. Dates before the cash date are skipped, so with 4 periods
                ' whose first two fall before it, only the last two are listed. A total of 0 lists
                ' none.
                For a As Integer = 1 To LPX
                    If LP1 >= CDate(Main.LblFecaja.Text) Then pausar.cmbfechas.Items.Add(LP1)
                    LP1 = ModMain.Createdate(Val(lbltipoperi.Tag), LP1, lblfechapause.Text, lblnumpause.Text)
                Next
            End If
        Else
            pausar.cmbfechas.Enabled = False
            pausar.nudur.Enabled = False
        End If
        pausar.lblidcl.Text = lblidcl.Text
        ' The name is cut to 50 characters and "..." is always appended, even when the name is
        ' shorter.
        pausar.lblnombrealumno.Text = Microsoft.VisualBasic.Left(lblgalumno.Text, 50) & "..."
        pausar.lblidcurso.Text = lblcodecurso.Text
        pausar.lblnombrecurso.Text = Microsoft.VisualBasic.Left(lblcodecurso.Text, 50) & "..."
        pausar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the enrollment through Des_Inscribe. Success closes and disposes the form; a failure
    ''' only reports the problem and leaves the form open.
    ''' </summary>
    Sub UN_Inscribir()
        Dim eInst As New Global.Colegios.instituto
        If eInst.Des_Inscribe(lblidcl.Text, lblcodecurso.Text) Then
            MsgBox("¡Fue anulada Satisfactoriamente la Inscripción del Curso!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Alumnos en Cursos")
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡Imposible Anular inscripción de Curso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Alumnos en Cursos")
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Showhelp1("col_plancurso", "")
    End Sub

    ''' <summary>
    ''' Puts focus on the first tab each time the form is shown.
    ''' </summary>
    Private Sub ControlPagoCursos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TabPage1.Focus()
    End Sub

    Private Sub PeriodosAdicionalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PeriodosAdicionalesToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Then Exit Sub
        Dim R As Short = MsgBox("¿Seguro que desea Aumentar 1 Periodo Adicional al Curso del Alumno actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aumentar 1 Periodo adicional")
        If R = vbNo Then Exit Sub
        ' With Option Strict Off the text plus 8 is added as numbers, so with 12 base installments
        ' a course can grow from 19 to 20 periods but a request at 20 is refused.
        If (Val(lbltotalc.Text) + 1) > Val(lblcuotascurso.Text + 8) Then MsgBox("¡Ha sobrepasado el maximo de Periodos Extras a Extender!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Maximos periodos a Extender (8) ") : Exit Sub
        ' The period-limit check above runs before the Seguro check, so an over-limit request is
        ' refused without asking for permission.
        HRespA = False : Seguro(49, "Aumentando 1 Periodo Adicional al Alumno: " & lblidcl.Text & lblgalumno.Text)
        If Not HRespA Then MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Aumento de Periodo") : Exit Sub
        Dim Einst As New Global.Colegios.instituto
        ' ModificarPeriodoCurso receives 1 here to add a period, and 0 in the decrease handler to
        ' remove one.
        If Einst.ModificarPeriodoCurso(lblidcl.Text, lblcodecurso.Text, 1) Then
            MsgBox("¡Se ha Aumentado un (1) Periodo Adicional a este alumno en el Curso Actual de manera Satisfactoria!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso Satisfactorio")
        End If
        FindPlanCurso(lblidcl.Text, lblcodecurso.Text, 0, False)
    End Sub

    Private Sub Disminuir1PeriodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Disminuir1PeriodoToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Then Exit Sub
        Dim R As Short = MsgBox("¿Seguro que desea Disminuir 1 Periodo al Curso del Alumno actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Disminuir 1 Periodo")
        If R = vbNo Then Exit Sub
        ' The total can never drop below the course's base installment count. With a base of 12, a
        ' total of 13 may go down to 12, but a total of 12 is refused.
        If Val(lbltotalc.Text) <= Val(lblcuotascurso.Text) Then MsgBox("¡Ha sobrepasado el maximo de Periodos a Disminuir!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Maximos periodos a Disminuir alcanzado") : Exit Sub
        HRespA = False : Seguro(64, "Disminución de 1 Periodo al Alumno: " & lblidcl.Text & lblgalumno.Text)
        If Not HRespA Then MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Disminución de Periodo") : Exit Sub
        Dim Einst As New Global.Colegios.instituto
        If Einst.ModificarPeriodoCurso(lblidcl.Text, lblcodecurso.Text, 0) Then
            MsgBox("¡Se ha Disminuido un (1) Periodo a este alumno en el Curso Actual de manera Satisfactoria!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso Satisfactorio")
        End If
        FindPlanCurso(lblidcl.Text, lblcodecurso.Text, 0, False)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The history is opened only when eListarMisCursos returns more than 1 for this student;
        ' otherwise a message says there are no earlier courses.
        If ListadeCursos.eListarMisCursos(Val(lblidcl.Text), 0) > 1 Then
            ListadeCursos.BTNACCION.Tag = "cursos"
            ListadeCursos.Text = "Histórico de Cursos"
            ListadeCursos.Tag = "2"
            ListadeCursos.lblidcl.Text = lblidcl.Text
            ListadeCursos.ShowDialog()
        Else
            MsgBox("¡Este Alumno no posee cursos anteriores vinculados!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ningún curso histórico listado")
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A new enrollment needs no current course code, only a student. The student's identity labels
    ''' are copied into InscribirCurso before it is shown modally.
    ''' </summary>
    Private Sub InsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        Dim R As Short = MsgBox("¿Desea Inscribir este Alumno en un Nuevo Curso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nueva Inscripción")
        If R = vbNo Then Exit Sub
        InscribirCurso.lblidcl.Text = lblidcl.Text
        InscribirCurso.lblgalumno.Text = lblgalumno.Text
        InscribirCurso.lblrifalumno.Text = lblrifalumno.Text
        InscribirCurso.lblrepresentante.Text = lblrepresentante.Text
        InscribirCurso.lblci.Text = lblci.Text
        InscribirCurso.ShowDialog()
    End Sub

    Private Sub CambiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiToolStripMenuItem.Click
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If lbltotf.Text > 0 Then Exit Sub
        'validar que exista un codigo de PLAN
        If lblcodecurso.Text = "" Or lblcodecurso.Text = "0" Then Exit Sub
        Dim R As Short = MsgBox("¿Desea Cambiar a este Alumno de Curso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cambio de Cursos")
        If R = vbNo Then Exit Sub
        cambiardecurso.ShowDialog()
    End Sub

    Private Sub lblcostocuota_MouseHover(sender As Object, e As EventArgs) Handles lblcostocuota.MouseHover
        Dim P As String = "Otras Monedas sin definir"
        ' Without PvpEnOtraMOneda the tooltip keeps its default text. Otherwise it shows the
        ' installment price converted with Vmonexa1 and Vmonexa2, one currency per line.
        If PvpEnOtraMOneda Then
            P = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblcostocuota.Text, Vmonexa1), DecTot, 1) & vbCrLf
            P = P & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblcostocuota.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lblcostocuota, P)
        tpl1.ToolTipTitle = "Monto en otras monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

#Region "Borrado logico de datos"
    ''' <summary>
    ''' Public toggle for the retired look. Nlingo = 1 greys the main panel, shows LblRetirado and
    ''' disables every tab; any other value restores the normal state.
    ''' </summary>
    Public Sub AlumnoEstaRetirado(Nlingo As Short)
        If Nlingo = 1 Then
            gpmain.BackColor = Color.DimGray
            LblRetirado.Visible = True
            TabControl1.Enabled = False
        Else
            gpmain.BackColor = Color.Transparent
            LblRetirado.Visible = False
            TabControl1.Enabled = True
        End If
    End Sub
#End Region

End Class

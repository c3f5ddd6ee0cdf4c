''' <summary>
''' Teacher payments for a course. Cursos.Añadir finds the teacher, fills db1 with one row per
''' student (id, name, cédula, course, instalments, instalment price, %, teacher amount, date, "")
''' and shows the form with lblestadopag "Sin Procesar"; btnsave records each row through
''' instituto.Set_PagoProf and in pagoprofesores. Cursos.ToolStripButton2 shows it with
''' lblestadopag "Historico": the teacher's payments, where a payment can be annulled through
''' instituto.Des_PagoProf. Amounts on screen are in the process currency and are stored in the
''' base currency, as Set_PagoPlan stores the students' payments.
''' </summary>
Public Class PagoProfesores

    Private Sub PagoProfesores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        lblmoneda.Text = DevMonedaSTR(MonedaProcesos)
        If lblestadopag.Text = "Historico" Then
            btnsave.Enabled = False
            btncancel.Enabled = False
            AbrirHistorico("")
            TabControl2.SelectTab(0)
        End If
    End Sub

    Private Sub PagoProfesores_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function FindProfesor(ByVal bfind As String) As Boolean
        If Val(bfind) = 0 Then Return False
        Dim Tb As DataTable = DatosVentana.Tabla("select profid,pnombre,prif,ptel from profesores where profid=@p0;", Val(bfind))
        If Tb.Rows.Count = 0 Then Return False
        lblidprof.Text = Tb.Rows(0).Item("profid").ToString
        lblprofesor.Text = Tb.Rows(0).Item("pnombre").ToString
        lblrifprof.Text = Tb.Rows(0).Item("prif").ToString
        Return True
    End Function

    ''' <summary>
    ''' Lists the payments made to the teacher in lblidprof; bcurso "" lists every course.
    ''' </summary>
    Friend Sub AbrirHistorico(ByVal bcurso As String)
        db2.Rows.Clear()
        Dim filtro As String = ""
        If bcurso <> "" Then filtro = " and ppcurso=@p1"
        Dim total As Double = 0
        For Each r As DataRow In DatosVentana.Tabla("select ppid,ppfecha,ppcurso,ppidalumno,ppalumno,ppcuotas,ppmonto,ppstatus,ppusuario from pagoprofesores where ppprofid=@p0" & filtro & " order by ppid desc;", Val(lblidprof.Text), bcurso).Rows
            Dim monto As Double = PriceInDifMoneyUPS(Reemplazardecimales(r("ppmonto").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            Dim estado As String = "Pagado"
            If Val(r("ppstatus").ToString) = 1 Then
                estado = "Anulado"
            Else
                total = total + monto
            End If
            db2.Rows.Add(r("ppid").ToString, FechaFormatedCustomFromYMD(r("ppfecha").ToString), r("ppcurso").ToString, r("ppidalumno").ToString, r("ppalumno").ToString, r("ppcuotas").ToString, My_Formati(monto, DecTot, 1), estado, r("ppusuario").ToString)
        Next
        lbltotalhist.Text = My_Formati(total, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Adds up the instalments (column 4) into lblcuotas and the teacher amounts (column 7) into
    ''' lbltotal.
    ''' </summary>
    Friend Sub sumatodo()
        Dim cuotas As Integer = 0
        Dim total As Double = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            cuotas = cuotas + Val(db1.Item(4, i).Value)
            If IsNumeric(db1.Item(7, i).Value) Then total = total + CDbl(db1.Item(7, i).Value)
        Next
        lblcuotas.Text = cuotas
        lbltotal.Text = My_Formati(total, DecTot, 1)
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblestadopag.Text <> "Sin Procesar" Then Exit Sub
        If MsgBox("¿Desea procesar el pago de " & lblcuotas.Text & " cuota(s) al profesor " & lblprofesor.Text & " por " & lbltotal.Text & " " & lblmoneda.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pago a Profesores") = MsgBoxResult.No Then Exit Sub
        Dim e1 As New instituto
        Dim hechos As Integer = 0
        Dim tasa As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))
        For i As Integer = 0 To db1.Rows.Count - 1
            Dim aid As String = db1.Item(0, i).Value
            Dim curso As String = db1.Item(3, i).Value
            Dim cuotas As Short = Val(db1.Item(4, i).Value)
            Dim montocuota As Double = My_Formati(PriceInDifMoneyDownS(CDbl(db1.Item(5, i).Value), tasa), DecTot, 0)
            Dim monto As Double = My_Formati(PriceInDifMoneyDownS(CDbl(db1.Item(7, i).Value), tasa), DecTot, 0)
            If e1.Set_PagoProf(aid, curso, cuotas, monto) Then
                GuardarHistorico(aid, db1.Item(1, i).Value, curso, cuotas, montocuota, Val(db1.Item(6, i).Value), monto)
                hechos = hechos + 1
            End If
        Next
        If hechos = db1.Rows.Count Then
            MsgBox("¡Pago al Profesor procesado satisfactoriamente!", MsgBoxStyle.Information, "Pago a Profesores")
        Else
            MsgBox("¡Se procesaron " & hechos & " de " & db1.Rows.Count & " alumnos!", MsgBoxStyle.Exclamation, "Pago a Profesores")
        End If
        db1.Rows.Clear()
        lblestadopag.Text = "Procesado"
        btnsave.Enabled = False
        btncancel.Enabled = False
        ' Cursos clears its marks and colours the paid instalments again.
        Cursos.btnborrar.PerformClick()
        Me.Close()
    End Sub

    Private Function GuardarHistorico(ByVal aid As String, ByVal alumno As String, ByVal curso As String, ByVal cuotas As Short, ByVal montocuota As Double, ByVal porcent As Double, ByVal monto As Double) As Boolean
        Return CrearVariosParam("insert into pagoprofesores(ppprofid,ppcurso,ppidalumno,ppalumno,ppcuotas,ppmontocuota,ppporcent,ppmonto,ppfecha,ppusuario,ppstatus) values(@prof,@curso,@aid,@alumno,@cuotas,@montocuota,@porcent,@monto,@fecha,@usuario,0);",
                                "@prof", Val(lblidprof.Text), "@curso", curso, "@aid", Val(aid), "@alumno", alumno, "@cuotas", cuotas, "@montocuota", montocuota,
                                "@porcent", porcent, "@monto", monto, "@fecha", FechaFormatedYMD(Main.LblFecaja.Text), "@usuario", YoSoy)
    End Function

    Private Sub btnanular_Click(sender As Object, e As EventArgs) Handles btnanular.Click
        If db2.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db2.CurrentRow.Index
        If db2.Item(7, r).Value <> "Pagado" Then Exit Sub
        If MsgBox("¿Desea anular el pago #" & db2.Item(0, r).Value & " de " & db2.Item(5, r).Value & " cuota(s) del alumno " & db2.Item(4, r).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Anular Pago a Profesor") = MsgBoxResult.No Then Exit Sub
        Dim Tb As DataTable = DatosVentana.Tabla("select ppidalumno,ppcurso,ppcuotas,ppmonto from pagoprofesores where ppid=@p0 and ppstatus=0;", Val(db2.Item(0, r).Value))
        If Tb.Rows.Count = 0 Then Exit Sub
        Dim aid As String = Tb.Rows(0).Item("ppidalumno").ToString
        Dim curso As String = Tb.Rows(0).Item("ppcurso").ToString
        Dim cuotas As Short = Val(Tb.Rows(0).Item("ppcuotas").ToString)
        Dim monto As Double = Reemplazardecimales(Tb.Rows(0).Item("ppmonto").ToString)
        Dim e1 As New instituto
        If e1.Des_PagoProf(aid, curso, cuotas, monto, "Anulado pago #" & db2.Item(0, r).Value) = False Then
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Anular Pago a Profesor")
            Exit Sub
        End If
        CrearVariosParam("update pagoprofesores set ppstatus=1 where ppid=@p0;", "@p0", Val(db2.Item(0, r).Value))
        MsgBox("¡Pago Anulado Satisfactoriamente!", MsgBoxStyle.Information, "Anular Pago a Profesor")
        AbrirHistorico("")
        If Cursos.txtcod.Text <> "" Then Cursos.ProcesarDatosPago(Cursos.txtcod.Text)
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        db1.Rows.Clear()
        Me.Close()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

' Lists courses in one grid and passes the chosen course to another form. eListarMisCursos fills
' it with course-debt rows for one id, or for all rows with status 0, and returns a row count.
' eListarCursos fills it with the whole course catalogue and a converted price, and returns
' success. Clicks and keys store the current row index in the shared field i, and accionar copies
' that row's code and title to labels. BTNACCION then uses Me.Tag to decide whether InscribirCurso
' or ControlPagoCursos receives the code.
Imports MySql.Data.MySqlClient

Public Class ListadeCursos
    Private Sub ListadeCursos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcurso.Text = ""
        Me.Text = "Lista de Cursos Vinculados"
        lblelperiodo.Text = ""
        lblcodigocurso.Text = 0
        lblcurso.Text = ""
    End Sub
    Friend Function eListarMisCursos(ByVal LID As Integer, ByVal todos As Short) As Short
        If LID = 0 Then eListarMisCursos = 0 : Exit Function
        Dim i As Integer
        db1.Columns.Clear()
        db1.Columns.Add("0", "Codigo")
        db1.Columns.Add("1", "Titulo")
        db1.Columns.Add("2", "Cuotas")
        db1.Columns.Add("3", "Pagadas")
        db1.Columns.Add("4", "Estado")
        db1.Columns.Add("5", "Datos")
        ' If the connection fails, Exit Function leaves the Short result at its default of 0.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        If todos = 1 Then
            MyCommand.CommandText = "select ocurso,otitulo,ostatus,ocuotas,opagadas from curso_deuda WHERE ostatus ='" & 0 & "' order by otitulo asc;"
        Else
            MyCommand.CommandText = "select ocurso,otitulo,ostatus,ocuotas,opagadas from curso_deuda WHERE oid ='" & LID & "' order by otitulo asc;"
        End If
        MyAdapter.SelectCommand = MyCommand
        Dim vtipo As String
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                eListarMisCursos = 0
                Exit Function
            End If
            For i = 0 To MyData.Rows.Count - 1
                vtipo = "Activo"
                ' Maps status to a label: 1 gives Pausado, 2 gives Finalizado, and any other value
                ' gives Activo, including text that Val reads as 0.
                If Val(MyData.Rows(i)("ostatus").ToString) = 1 Then vtipo = "Pausado" _
                            Else If Val(MyData.Rows(i)("ostatus").ToString) = 2 Then vtipo = "Finalizado"
                ' Five values fill the six columns, so the Datos column stays empty.
                db1.Rows.Add(MyData.Rows(i)("ocurso").ToString, MyData.Rows(i)("otitulo").ToString.ToUpper, MyData.Rows(i)("ocuotas").ToString.ToUpper,
                              MyData.Rows(i)("opagadas").ToString, vtipo)
            Next
            CN_Close(CoN)
            ' Equals the rows added, since every fetched row is added once.
            eListarMisCursos = MyData.Rows.Count
        Catch ex As Exception
            CN_Close(CoN)
            eListarMisCursos = 0
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when at least one course is loaded; no rows, an exception or a failed
    ''' connection leaves False.
    ''' </summary>
    Friend Function eListarCursos() As Boolean
        Dim i As Integer
        db1.Columns.Clear()
        db1.Columns.Add("0", "Codigo")
        db1.Columns.Add("1", "Titulo")
        db1.Columns.Add("2", "Duración")
        db1.Columns.Add("3", "Periodos")
        ' The cost header names the currency in Mone, matching the converted prices below.
        db1.Columns.Add("4", "Costo " & Mone.ToString)
        db1.Columns.Add("5", "Status")
        db1.Columns.Add("6", "Profesor")
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select codcurso,ctitulo,cdetalle,cfecha,cprofid,cprofesor,cplanes,cperiodos," +
                    "cstatus,cvence,ccupos,ccuota,cporcent,cotro from cursos order by ctitulo asc;"
        MyAdapter.SelectCommand = MyCommand
        Dim vtipo As String
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                ' Clears rows here as well as before filling, so a failed search leaves db1
                ' without stale courses.
                db1.Rows.Clear()
                eListarCursos = False
                Exit Function
            End If
            db1.Rows.Clear()
            For i = 0 To MyData.Rows.Count - 1
                vtipo = "Activo"
                If Val(MyData.Rows(i)("cstatus").ToString) = 1 Then vtipo = "Pausado" _
                            Else If Val(MyData.Rows(i)("cstatus").ToString) = 2 Then vtipo = "Finalizado"
                ' The ccuota text passes through Reemplazardecimales, then CDbl, then
                ' PriceInDifMoneyUPS with the exchange value for MonedaProcesos, and is formatted
                ' with DecTot decimals. Text that CDbl cannot parse throws, and the Catch returns
                ' False.
                db1.Rows.Add(MyData.Rows(i)("codcurso").ToString, MyData.Rows(i)("ctitulo").ToString.ToUpper, MyData.Rows(i)("cperiodos").ToString.ToUpper, MyData.Rows(i)("cplanes").ToString,
                             My_Formati(PriceInDifMoneyUPS(CDbl(Reemplazardecimales(MyData.Rows(i)("ccuota").ToString)), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1), vtipo,
                             MyData.Rows(i)("cprofesor").ToString)
            Next
            CN_Close(CoN)
            eListarCursos = True
        Catch ex As Exception
            CN_Close(CoN)
            eListarCursos = False
        End Try

    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Row index shared between the click and key handlers and accionar.
    ''' </summary>
    Private i As Integer
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        i = db1.CurrentRow.Index
        accionar()
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        BTNACCION.PerformClick()
    End Sub
    ''' <summary>
    ''' Handles both KeyDown and KeyUp, so moving with the arrow keys keeps the labels on the
    ''' current row.
    ''' </summary>
    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown, db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        i = db1.CurrentRow.Index
        accionar()
    End Sub
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count = 0 Then Exit Sub
        ' Enter (character 13) runs the action, the same as a double-click.
        If e.KeyChar = Chr(13) Then BTNACCION.PerformClick()
    End Sub
    Public Sub accionar()
        ' Column 1 holds the title and column 0 the code, matching both column layouts.
        lblcurso.Text = db1.Item(1, i).Value
        lblcodigocurso.Text = db1.Item(0, i).Value
        BTNACCION.Enabled = True
    End Sub
    Private Sub BTNACCION_Click(sender As Object, e As EventArgs) Handles BTNACCION.Click
        If lblcodigocurso.Text = "" Then Exit Sub
        ' Tag "1" sends the code to InscribirCurso, Tag "2" only loads the plan in
        ' ControlPagoCursos, and any other Tag also shows that form.
        If Me.Tag = "1" Then
            InscribirCurso.txtcod.Text = lblcodigocurso.Text
            InscribirCurso.FindCurso(lblcodigocurso.Text)
            Me.Close()
            Me.Dispose()
            Exit Sub
        ElseIf Me.Tag = "2" Then
            ' lblidcl must be set by the caller beforehand; 0 stops the action.
            If lblidcl.Text = 0 Then Exit Sub
            If ControlPagoCursos.FindPlanCurso(lblidcl.Text, lblcodigocurso.Text, 0, False) = True Then
                Me.Close() : Me.Dispose()
            End If
            Exit Sub
        End If
        If lblidcl.Text = 0 Then Exit Sub
        If ControlPagoCursos.FindPlanCurso(lblidcl.Text, lblcodigocurso.Text, 0, False) = True Then
            Me.Close()
            Me.Dispose()
            ' Only this path makes ControlPagoCursos an MDI child of Main and shows it, and only
            ' after FindPlanCurso returns True.
            ControlPagoCursos.MdiParent = Main
            ControlPagoCursos.Show()
        End If
    End Sub
End Class

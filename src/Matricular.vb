''' <summary>
''' Loads the students recorded for a grade and period into db1, lets the user move them one at a
''' time into db2, and then assigns a classroom to every student left in db2. The search reads pid
''' and psecc from pdeuda_per, fills in names through GetDatosAlumnosByID, and then locks the search
''' controls so results are not appended twice. Rows move on Enter or double-click, using the row
''' index remembered from the last click or key press in that grid. Saving calls
''' Colegios.Set_Matricular once per db2 row, and locla_clear then returns the form to its search
''' state.
''' </summary>
Public Class Matricular
    ''' <summary>
    ''' Row index last chosen in db1 by click or key. It starts at 0, so Enter or double-click
    ''' before any selection moves the first row.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Same as slrow but for db2, used by adda1.
    ''' </summary>
    Dim slrow1 As Integer

    Private Sub Matricular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both grids get the same four columns in the same order, because adda and adda1 copy
        ' cells by position 0 to 3.
        db1.Columns.Clear()
        db1.Columns.Add("0", "ID")
        db1.Columns.Add("1", "Nombre")
        db1.Columns.Add("2", "ID Aula")
        db1.Columns.Add("3", "Status")

        db2.Columns.Clear()
        db2.Columns.Add("0", "ID")
        db2.Columns.Add("1", "Nombre")
        db2.Columns.Add("2", "ID Aula")
        db2.Columns.Add("3", "Status")

        txtperiodo.Text = Now_periodo.ToString()
        Me.Location = New Point(6, 6)

    End Sub

    ''' <summary>
    ''' Returns False when idgrado is 0, the connection fails, no rows match, or the query throws.
    ''' Returns True only after rows are appended to db1 and named. It does not clear db1 first, so
    ''' cmdfind_Click prevents a second run until locla_clear.
    ''' </summary>
    Public Function BuscarPlanesAlumnos(idgrado As Integer, periodol As String) As Boolean
        Dim resul As Boolean
        If idgrado = 0 Then
            resul = False
            Return resul
        End If

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            resul = False
            Return resul
        End If

        Dim i As Integer

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Checked lists records with psecc equal to 0 and unchecked lists those with psecc above
        ' 0. Both cases require mstatus 0 and sort by pid.
        If CheckBox1.CheckState = CheckState.Checked Then
            MyCommand.CommandText = "select pid,psecc FROM pdeuda_per where pidgrado=" + CStr(idgrado) + " and pperiodo=@pperiodo and psecc=" & 0 & " and mstatus=0 order by pid asc;"
        Else
            MyCommand.CommandText = "select pid,psecc FROM pdeuda_per where pidgrado='" + CStr(idgrado) + "' and pperiodo=@pperiodo and psecc>" & 0 & " and mstatus=0 order by pid asc;"
        End If
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pperiodo", periodol)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Dim stxt As String = "Sin Matricular"
                    ' Status is derived from psecc: 3 gives "Matriculado" and 0 gives "Sin
                    ' Matricular". The name column is left blank for RelenarNombres to fill.
                    If Val(MyData.Rows(i).Item("psecc").ToString) > 0 Then
                        stxt = "Matriculado"
                    End If
                    db1.Rows.Add(MyData.Rows(i).Item("pid").ToString, "", Val(MyData.Rows(i).Item("psecc").ToString), stxt)
                Next
                ' The connection is closed on each exit path, including the error path, before
                ' returning.
                CN_Close(CoN)
                RelenarNombres()
                resul = True
                Return resul
            Else
                CN_Close(CoN)
                resul = False
                Return resul
            End If

        Catch ex As Exception
            CN_Close(CoN)
            db1.Rows.Clear()
            MsgBox("Error al buscar alumnos: " + ex.Message, MsgBoxStyle.Critical, "Error")
            resul = False
            Return resul
        End Try


    End Function

    ''' <summary>
    ''' For each db1 row, looks up the student by the ID in column 0 and writes the first
    ''' pipe-separated field of the result into column 1. An empty result writes "Alumno No
    ''' encontrado" instead.
    ''' </summary>
    Public Sub RelenarNombres()
        Dim slu As String
        Dim Datos() As String
        Dim Matric1 As String

        Dim i As Integer

        For i = 0 To db1.RowCount - 1
            slu = GetDatosAlumnosByID(CInt(Val(db1.Item(0, i).Value)))
            Matric1 = "Alumno No encontrado"
            If slu <> "" Then
                Datos = Split(slu, "|")
                Matric1 = Datos(0)
            End If
            db1.Item(1, i).Value = Matric1
        Next

    End Sub
    ''' <summary>
    ''' Restores the starting state: both grids empty, counters at 0, search controls enabled, and
    ''' save and cancel disabled until a row reaches db2.
    ''' </summary>
    Public Sub locla_clear()
        db1.Rows.Clear()
        db2.Rows.Clear()

        txtidgradito.Text = CStr(0)
        txtgradito.Text = ""

        txtalumnos.Text = CStr(0)
        TextBox1.Text = CStr(0)

        cmdfind.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
        CheckBox1.Enabled = True
        Button1.Enabled = True
    End Sub

    Private Sub cmdfind_Click(sender As Object, e As EventArgs) Handles cmdfind.Click
        ' A search needs a nonzero grade ID and a period.
        If Val(txtidgradito.Text) = 0 Then Return
        If txtperiodo.Text = "" Then Return
        Dim Adds As Boolean
        Adds = BuscarPlanesAlumnos(CInt(Val(txtidgradito.Text)), txtperiodo.Text)
        txtalumnos.Text = CStr(db1.Rows.Count())
        ' If nothing was found, the search controls stay enabled so the user can retry. Once rows
        ' exist they are locked, so another search cannot append duplicates.
        If db1.Rows.Count > 0 Then
            cmdfind.Enabled = False
            CheckBox1.Enabled = False
            Button1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Moves row laf from db1 to db2 and refreshes both counters. Save and cancel become available
    ''' as soon as db2 holds a row.
    ''' </summary>
    Private Sub adda(laf As Integer)
        If db1.Rows.Count = 0 Then Return
        db2.Rows.Add(db1(0, laf).Value, db1(1, laf).Value, db1(2, laf).Value, db1(3, laf).Value)
        db1.Rows.RemoveAt(laf)
        TextBox1.Text = CStr(db2.Rows.Count)
        txtalumnos.Text = CStr(db1.Rows.Count)
        If db2.Rows.Count > 0 Then
            btnsave.Enabled = True
            btncancel.Enabled = True
        End If
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click

        If db1.Rows.Count = 0 Then Return
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown

        If db1.Rows.Count = 0 Then Return
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count = 0 Then Return
        If e.KeyChar = Chr(Keys.Enter) Then
            adda(slrow)
        End If
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Return
        adda(slrow)
    End Sub

    ''' <summary>
    ''' Moves row laf back from db2 to db1 and refreshes both counters.
    ''' </summary>
    Private Sub adda1(laf As Integer)
        If db2.Rows.Count = 0 Then Return
        db1.Rows.Add(db2(0, laf).Value, db2(1, laf).Value, db2(2, laf).Value, db2(3, laf).Value)
        db2.Rows.RemoveAt(laf)
        TextBox1.Text = CStr(db2.Rows.Count)
        txtalumnos.Text = CStr(db1.Rows.Count)
    End Sub

    Private Sub db2_Click(sender As Object, e As EventArgs) Handles db2.Click

        If db2.Rows.Count = 0 Then Return
        slrow1 = db2.CurrentRow.Index
    End Sub
    Private Sub db2_KeyDown(sender As Object, e As KeyEventArgs) Handles db2.KeyDown

        If db2.Rows.Count = 0 Then Return
        slrow1 = db2.CurrentRow.Index
    End Sub

    Private Sub db2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db2.KeyPress
        If db2.Rows.Count = 0 Then Return
        If e.KeyChar = Chr(Keys.Enter) Then
            adda1(slrow1)
        End If
    End Sub

    Private Sub db2_DoubleClick(sender As Object, e As EventArgs) Handles db2.DoubleClick
        If db2.Rows.Count = 0 Then Return
        adda1(slrow1)
    End Sub

    Private Sub btnaula_Click(sender As Object, e As EventArgs) Handles btnaula.Click
        ' Sets the aulas form's lblaccion to "1" and shows that form inside Main.
        aulas.lblaccion.Text = "1"
        aulas.MdiParent = Main
        aulas.Show()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        locla_clear()
    End Sub

    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' Nothing is saved without a classroom ID or with no selected students.
        If txtidaula.Text = "" Then Return
        If db2.Rows.Count = 0 Then Return
        Dim Option_MsgBox As Short
        Option_MsgBox = MsgBox("¿Desea aplicar esta Aula a los (" + CStr(Val(TextBox1.Text)) + ") alumnos seleccionados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aplicar Aula")
        ' 7 is the No result of the Yes/No box.
        If Option_MsgBox = 7 Then Return
        Dim rx As Integer
        Dim cont1 As Integer

        Dim s_cn As New Colegios
        For rx = 0 To db2.Rows.Count - 1
            If s_cn.Set_Matricular(CStr(db2(0, rx).Value), CInt(Val(txtidaula.Text)), txtperiodo.Text, CInt(Val(txtidgradito.Text))) Then
                cont1 = cont1 + 1
            End If
        Next

        ' After the loop, rx equals db2's row count. For example, 3 rows leave rx = 3, so the
        ' message shows only when all 3 Set_Matricular calls returned True. The form is cleared
        ' either way.
        If cont1 = rx Then
            MsgBox("¡Alumnos Matriculados Satisfactoriamente!", MsgBoxStyle.Information, "Aplicado")
        End If
        locla_clear()
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        locla_clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens Mensualidades modally under this caption.
        Mensualidades.Text = "Seleccionar Grado en Matricula"
        Mensualidades.ShowDialog()
    End Sub

End Class

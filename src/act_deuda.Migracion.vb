' Drives a step-by-step migration of student debt: it backs up the database to the desktop, lists
' the grades, and loads each grade's monthly prices from Grados_todos into 36 month boxes (tc, ta
' and tb, twelve each) plus an inscription cost. The user may edit those boxes; each LostFocus
' forces a number and passes it to ReasignarPrecios, and each TextChanged sets modifi only while
' the user is typing. cmdfact_Click writes the boxes into pdeuda_per for one grade or for all
' listed grades, then moves pasoshechos to the next entry of ListBox1 and preloads that grade's
' prices. After the last step it deletes the period's pdeuda rows and closes the form.
' Button1_Click starts the flow by enabling cmdfact, cmddel and grp1, and FindpreciosMensuales
' does its work through the shared MyCommand, MyAdapter, MyData and CoN.
Partial Public Class act_deuda
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lblmuestra.Text = "Se realizará una copia de Seguridad en el escritorio en caso de algún problema con la migración,espo puede tomar algunos minutos... " & vbCrLf & "Es posibel que el equipo parezca colgado por un momento,pero tenga un poco de paciencia hasta finalizar la operación"
        Button1.Text = "Preparando"

        ' This pause and the later two-second pause run on the UI thread, so the form does not
        ' respond while they last.
        System.Threading.Thread.Sleep(500)
        ' The months and the grade list are prepared before the buttons and grp1 are enabled, so
        ' the first grade in ListBox1 can be loaded at once.
        Diseñarmes()
        ListarGrados()
        cmdfact.Enabled = True : cmddel.Enabled = True : grp1.Enabled = True
        ' With an empty list no prices are loaded and the boxes keep whatever they held before.
        If ListBox1.Items.Count > 0 Then FindpreciosMensuales(ListBox1.Items(0))
        ' The folder name takes the cash date label with each "/" turned into "-", because a slash
        ' cannot appear in a folder name. The file tag takes the first three characters of the
        ' time with its colons removed; for example, a time string of 14:35:20 gives "143520" and
        ' then "143". The success message appears only when MakeAccionBackup returns True.
        If MakeAccionBackup(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Respaldo Antes Migrar " & Replace(Main.LblFecaja.Text, "/", "-") & "\", DBGlobal, RifEmpresa.ToString & "ANTES-Migrar-time-" & Microsoft.VisualBasic.Left(Replace(TimeOfDay, ":", ""), 3)) Then
            System.Threading.Thread.Sleep(2000)
            MsgBox("¡Creada Copia de seguridad Satisfactoriamente en el Escritorio!", vbInformation, "Respaldo de Data")
        End If
        ' The progress bar is shown and Panel1 is hidden whether or not the backup succeeded.
        pb2.Visible = True
        Panel1.Visible = False


    End Sub

    ''' <summary>
    ''' All 36 LostFocus handlers follow this pattern. Text that IsNumeric rejects is replaced by 0
    ''' (shown as "0"). The month number from the box name, the text and the box prefix (tc, tb or
    ''' ta) are then passed to ReasignarPrecios.
    ''' </summary>
    Private Sub tc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc1.LostFocus
        If IsNumeric(tc1.Text) = False Then tc1.Text = 0
        ReasignarPrecios(1, tc1.Text, "tc")
    End Sub
    Private Sub tc2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc2.LostFocus
        If IsNumeric(tc2.Text) = False Then tc2.Text = 0
        ReasignarPrecios(2, tc2.Text, "tc")
    End Sub
    Private Sub tc3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc3.LostFocus
        If IsNumeric(tc3.Text) = False Then tc3.Text = 0
        ReasignarPrecios(3, tc3.Text, "tc")
    End Sub
    Private Sub tc4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc4.LostFocus
        If IsNumeric(tc4.Text) = False Then tc4.Text = 0
        ReasignarPrecios(4, tc4.Text, "tc")
    End Sub
    Private Sub tc5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc5.LostFocus
        If IsNumeric(tc5.Text) = False Then tc5.Text = 0
        ReasignarPrecios(5, tc5.Text, "tc")
    End Sub
    Private Sub tc6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc6.LostFocus
        If IsNumeric(tc6.Text) = False Then tc6.Text = 0
        ReasignarPrecios(6, tc6.Text, "tc")
    End Sub
    Private Sub tc7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc7.LostFocus
        If IsNumeric(tc7.Text) = False Then tc7.Text = 0
        ReasignarPrecios(7, tc7.Text, "tc")
    End Sub
    Private Sub tc8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc8.LostFocus
        If IsNumeric(tc8.Text) = False Then tc8.Text = 0
        ReasignarPrecios(8, tc8.Text, "tc")
    End Sub
    Private Sub tc9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc9.LostFocus
        If IsNumeric(tc9.Text) = False Then tc9.Text = 0
        ReasignarPrecios(9, tc9.Text, "tc")
    End Sub
    Private Sub tc10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc10.LostFocus
        If IsNumeric(tc10.Text) = False Then tc10.Text = 0
        ReasignarPrecios(10, tc10.Text, "tc")
    End Sub
    Private Sub tc11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc11.LostFocus
        If IsNumeric(tc11.Text) = False Then tc11.Text = 0
        ReasignarPrecios(11, tc11.Text, "tc")
    End Sub
    Private Sub tc12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc12.LostFocus
        If IsNumeric(tc12.Text) = False Then tc12.Text = 0
        ReasignarPrecios(12, tc12.Text, "tc")
    End Sub
    ''' <summary>
    ''' These are the tb boxes, months 1 to 12, handled in the same way as tc.
    ''' </summary>
    Private Sub tb1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb1.LostFocus
        If IsNumeric(tb1.Text) = False Then tb1.Text = 0
        ReasignarPrecios(1, tb1.Text, "tb")
    End Sub
    Private Sub tb2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb2.LostFocus
        If IsNumeric(tb2.Text) = False Then tb2.Text = 0
        ReasignarPrecios(2, tb2.Text, "tb")
    End Sub
    Private Sub tb3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb3.LostFocus
        If IsNumeric(tb3.Text) = False Then tb3.Text = 0
        ReasignarPrecios(3, tb3.Text, "tb")
    End Sub
    Private Sub tb4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb4.LostFocus
        If IsNumeric(tb4.Text) = False Then tb4.Text = 0
        ReasignarPrecios(4, tb4.Text, "tb")
    End Sub
    Private Sub tb5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb5.LostFocus
        If IsNumeric(tb5.Text) = False Then tb5.Text = 0
        ReasignarPrecios(5, tb5.Text, "tb")
    End Sub
    Private Sub tb6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb6.LostFocus
        If IsNumeric(tb6.Text) = False Then tb6.Text = 0
        ReasignarPrecios(6, tb6.Text, "tb")
    End Sub
    Private Sub tb7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb7.LostFocus
        If IsNumeric(tb7.Text) = False Then tb7.Text = 0
        ReasignarPrecios(7, tb7.Text, "tb")
    End Sub
    Private Sub tb8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb8.LostFocus
        If IsNumeric(tb8.Text) = False Then tb8.Text = 0
        ReasignarPrecios(8, tb8.Text, "tb")
    End Sub
    Private Sub tb9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb9.LostFocus
        If IsNumeric(tb9.Text) = False Then tb9.Text = 0
        ReasignarPrecios(9, tb9.Text, "tb")
    End Sub
    Private Sub tb10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb10.LostFocus
        If IsNumeric(tb10.Text) = False Then tb10.Text = 0
        ReasignarPrecios(10, tb10.Text, "tb")
    End Sub
    Private Sub tb11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb11.LostFocus
        If IsNumeric(tb11.Text) = False Then tb11.Text = 0
        ReasignarPrecios(11, tb11.Text, "tb")
    End Sub
    Private Sub tb12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb12.LostFocus
        If IsNumeric(tb12.Text) = False Then tb12.Text = 0
        ReasignarPrecios(12, tb12.Text, "tb")
    End Sub

    ''' <summary>
    ''' These are the ta boxes, months 1 to 12, handled in the same way.
    ''' </summary>
    Private Sub ta1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta1.LostFocus
        If IsNumeric(ta1.Text) = False Then ta1.Text = 0
        ReasignarPrecios(1, ta1.Text, "ta")
    End Sub
    Private Sub ta2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta2.LostFocus
        If IsNumeric(ta2.Text) = False Then ta2.Text = 0
        ReasignarPrecios(2, ta2.Text, "ta")
    End Sub

    Private Sub ta3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta3.LostFocus
        If IsNumeric(ta3.Text) = False Then ta3.Text = 0
        ReasignarPrecios(3, ta3.Text, "ta")
    End Sub

    Private Sub ta4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta4.LostFocus
        If IsNumeric(ta4.Text) = False Then ta4.Text = 0
        ReasignarPrecios(4, ta4.Text, "ta")
    End Sub

    Private Sub ta5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta5.LostFocus
        If IsNumeric(ta5.Text) = False Then ta5.Text = 0
        ReasignarPrecios(5, ta5.Text, "ta")
    End Sub

    Private Sub ta6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta6.LostFocus
        If IsNumeric(ta6.Text) = False Then ta6.Text = 0
        ReasignarPrecios(6, ta6.Text, "ta")
    End Sub
    Private Sub ta7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta7.LostFocus
        If IsNumeric(ta7.Text) = False Then ta7.Text = 0
        ReasignarPrecios(7, ta7.Text, "ta")
    End Sub

    Private Sub ta8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta8.LostFocus
        If IsNumeric(ta8.Text) = False Then ta8.Text = 0
        ReasignarPrecios(8, ta8.Text, "ta")
    End Sub

    Private Sub ta9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta9.LostFocus
        If IsNumeric(ta9.Text) = False Then ta9.Text = 0
        ReasignarPrecios(9, ta9.Text, "ta")
    End Sub

    Private Sub ta10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta10.LostFocus
        If IsNumeric(ta10.Text) = False Then ta10.Text = 0
        ReasignarPrecios(10, ta10.Text, "ta")
    End Sub
    Private Sub ta11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta11.LostFocus
        If IsNumeric(ta11.Text) = False Then ta11.Text = 0
        ReasignarPrecios(11, ta11.Text, "ta")
    End Sub
    Private Sub ta12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta12.LostFocus
        If IsNumeric(ta12.Text) = False Then ta12.Text = 0
        ReasignarPrecios(12, ta12.Text, "ta")
    End Sub

    ''' <summary>
    ''' Loads one grade's prices into the form. It returns True only when a row is found and all
    ''' four prices convert. An empty grade name or a failed ConectaLe falls through to the end
    ''' without a Return, so the function gives the default False and the boxes are left untouched.
    ''' </summary>
    Private Function FindpreciosMensuales(ByVal bfind As String) As Boolean

        If bfind = "" Then
        Else
            If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
                MyData = New DataTable
                MyCommand.Connection = CoN
                ' The query is filtered by grade name (ggrado), and only the first matching row is
                ' used.
                MyCommand.CommandText = "select gins,gmes1,gmes2,gmes3 from Grados_todos where ggrado =@grado;"
                ' MyCommand is shared with other queries, so old parameters are cleared before
                ' @grado is added, and cleared again after the fill.
                MyCommand.Parameters.Clear()
                MyCommand.Parameters.AddWithValue("@grado", bfind)
                MyAdapter.SelectCommand = MyCommand
                Try
                    ' vg has five slots, and only indexes 0 to 3 are filled.
                    Dim vg(4) As Double
                    MyAdapter.Fill(MyData)
                    MyCommand.Parameters.Clear()
                    ' With no row, the boxes are reset by clearBut so the previous grade's prices
                    ' do not stay on screen.
                    If MyData.Rows.Count = 0 Then CN_Close(CoN) : clearBut() : Return False
                    ' The dot is swapped for a comma before the assignment to Double. Under a
                    ' culture whose decimal separator is the comma, a stored 150.50 then reads as
                    ' 150,5.
                    vg(0) = Replace(MyData.Rows(0).Item("gmes1").ToString, ".", ",") 'precio pagar mensualidad
                    vg(1) = Replace(MyData.Rows(0).Item("gmes2").ToString, ".", ",") 'precio1 pagar Pre-escolar
                    vg(2) = Replace(MyData.Rows(0).Item("gmes3").ToString, ".", ",") 'precio2 pagar Pre-escolar
                    vg(3) = Replace(MyData.Rows(0).Item("gins").ToString, ".", ",") 'costo de inscricpcion

                    ' The column mapping is gins to the inscription cost, gmes1 to every tc box,
                    ' gmes2 to every ta box and gmes3 to every tb box.
                    txtcostoinscribe.Text = vg(3)

                    ' Every month of a regime starts with the same price. Each assignment raises
                    ' TextChanged, but modifi is set only if the box being written has focus.
                    tc1.Text = vg(0) : tc2.Text = vg(0) : tc3.Text = vg(0) : tc4.Text = vg(0) : tc5.Text = vg(0) : tc6.Text = vg(0)
                    tc7.Text = vg(0) : tc8.Text = vg(0) : tc9.Text = vg(0) : tc10.Text = vg(0) : tc11.Text = vg(0) : tc12.Text = vg(0)

                    ta1.Text = vg(1) : ta2.Text = vg(1) : ta3.Text = vg(1) : ta4.Text = vg(1) : ta5.Text = vg(1) : ta6.Text = vg(1)
                    ta7.Text = vg(1) : ta8.Text = vg(1) : ta9.Text = vg(1) : ta10.Text = vg(1) : ta11.Text = vg(1) : ta12.Text = vg(1)

                    tb1.Text = vg(2) : tb2.Text = vg(2) : tb3.Text = vg(2) : tb4.Text = vg(2) : tb5.Text = vg(2) : tb6.Text = vg(2)
                    tb7.Text = vg(2) : tb8.Text = vg(2) : tb9.Text = vg(2) : tb10.Text = vg(2) : tb11.Text = vg(2) : tb12.Text = vg(2)

                    CN_Close(CoN)
                    Return True
                Catch ex As Exception
                    CN_Close(CoN)
                    clearBut()
                    Return False
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' All 36 TextChanged handlers follow this pattern: modifi becomes True only when the box has
    ''' focus, so values written by code do not count as edits.
    ''' </summary>
    Private Sub tc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc1.TextChanged
        If tc1.Focused = True Then modifi = True
    End Sub

    Private Sub tc2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc2.TextChanged
        If tc2.Focused = True Then modifi = True

    End Sub

    Private Sub tc3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc3.TextChanged
        If tc3.Focused = True Then modifi = True
    End Sub

    Private Sub tc4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc4.TextChanged
        If tc4.Focused = True Then modifi = True
    End Sub

    Private Sub tc5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc5.TextChanged
        If tc5.Focused = True Then modifi = True

    End Sub

    Private Sub tc6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc6.TextChanged
        If tc6.Focused = True Then modifi = True

    End Sub

    Private Sub tc7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc7.TextChanged
        If tc7.Focused = True Then modifi = True

    End Sub

    Private Sub tc8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc8.TextChanged
        If tc8.Focused = True Then modifi = True

    End Sub

    Private Sub tc9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc9.TextChanged
        If tc9.Focused = True Then modifi = True

    End Sub

    Private Sub tc10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc10.TextChanged
        If tc10.Focused = True Then modifi = True

    End Sub

    Private Sub tc11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc11.TextChanged
        If tc11.Focused = True Then modifi = True

    End Sub

    Private Sub tc12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc12.TextChanged
        If tc12.Focused = True Then modifi = True
    End Sub

    Private Sub tb1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb1.TextChanged
        If tb1.Focused = True Then modifi = True
    End Sub

    Private Sub tb2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb2.TextChanged
        If tb2.Focused = True Then modifi = True
    End Sub

    Private Sub tb3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb3.TextChanged
        If tb3.Focused = True Then modifi = True
    End Sub

    Private Sub tb4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb4.TextChanged
        If tb4.Focused = True Then modifi = True
    End Sub

    Private Sub tb5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb5.TextChanged
        If tb5.Focused = True Then modifi = True
    End Sub

    Private Sub tb6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb6.TextChanged
        If tb6.Focused = True Then modifi = True
    End Sub

    Private Sub tb7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb7.TextChanged
        If tb7.Focused = True Then modifi = True
    End Sub


    Private Sub tb8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb8.TextChanged
        If tb8.Focused = True Then modifi = True
    End Sub

    Private Sub tb9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb9.TextChanged
        If tb9.Focused = True Then modifi = True
    End Sub

    Private Sub tb10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb10.TextChanged
        If tb10.Focused = True Then modifi = True
    End Sub

    Private Sub tb11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb11.TextChanged
        If tb11.Focused = True Then modifi = True
    End Sub

    Private Sub tb12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb12.TextChanged
        If tb12.Focused = True Then modifi = True
    End Sub

    Private Sub ta1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta1.TextChanged
        If ta1.Focused = True Then modifi = True
    End Sub

    Private Sub ta2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta2.TextChanged
        If ta2.Focused = True Then modifi = True
    End Sub

    Private Sub ta3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta3.TextChanged
        If ta3.Focused = True Then modifi = True
    End Sub

    Private Sub ta4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta4.TextChanged
        If ta4.Focused = True Then modifi = True
    End Sub

    Private Sub ta5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta5.TextChanged
        If ta5.Focused = True Then modifi = True
    End Sub

    Private Sub ta6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta6.TextChanged
        If ta6.Focused = True Then modifi = True
    End Sub

    Private Sub ta7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta7.TextChanged
        If ta7.Focused = True Then modifi = True
    End Sub

    Private Sub ta8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta8.TextChanged
        If ta8.Focused = True Then modifi = True
    End Sub

    Private Sub ta9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta9.TextChanged
        If ta9.Focused = True Then modifi = True
    End Sub

    Private Sub ta10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta10.TextChanged
        If ta10.Focused = True Then modifi = True
    End Sub

    Private Sub ta11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta11.TextChanged
        If ta11.Focused = True Then modifi = True
    End Sub

    Private Sub ta12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta12.TextChanged
        If ta12.Focused = True Then modifi = True
    End Sub

    Private Sub CHKtodos_CheckedChanged(sender As Object, e As EventArgs) Handles CHKtodos.CheckedChanged
        ' Igual que ListarGrados: sin grados listados no hay pasos que calcular.
        If ListBox1.Items.Count = 0 Then Exit Sub
        ' Handles the CheckedChanged event of CHKtodos by calling CalcularPasos again.
        CalcularPasos()
    End Sub

    Private Sub cmddel_Click(sender As Object, e As EventArgs) Handles cmddel.Click
        ' Closing here skips BorrarDeudaAnterior. Costs already applied to pdeuda_per in earlier
        ' steps remain in place.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Aplica el paso actual: el grado de Label11, o todos los grados listados cuando CHKtodos está
    ''' marcado, toma el costo de inscripción y los 12 meses de cada régimen (tc = 0, ta = 1,
    ''' tb = 2) en pdeuda_per del periodo actual. Al terminar el último paso se borran las cuentas
    ''' anteriores de pdeuda del periodo.
    ''' </summary>
    Private Sub cmdfact_Click(sender As Object, e As EventArgs) Handles cmdfact.Click
        If ListBox1.Items.Count = 0 Then Exit Sub
        ' Only a No answer cancels the step. Any other result goes on to apply the costs.
        Dim Prg As String = MsgBox("¿Desea aplicar los costos definidos a: " & Label11.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Migrar deuda")
        If Prg = vbNo Then Exit Sub
        Dim Losgrados As New List(Of String)
        ' When CHKtodos is checked, every listed grade is applied in one pass; otherwise only the
        ' grade shown in Label11 is applied.
        If CHKtodos.CheckState = CheckState.Checked Then
            For Each g In ListBox1.Items
                Losgrados.Add(g.ToString)
            Next
        Else
            Losgrados.Add(Label11.Text)
        End If
        ' pb1 advances once per grade, so with four grades it runs from 0 to 4.
        pb1.Maximum = Losgrados.Count : pb1.Value = 0
        For Each g In Losgrados
            ' A grade that fails is reported, and the loop goes on to the remaining grades, so one
            ' bad grade does not stop the others.
            If Not AplicarPreciosGrado(g) Then MsgBox("¡No se pudo aplicar los costos al grado " & g & "!", MsgBoxStyle.Exclamation, "Migrar deuda")
            pb1.Value += 1
        Next
        ' pb2 shows the steps done before this click, capped at pasos, and is set before the
        ' counter moves.
        pb2.Maximum = pasos : pb2.Value = Math.Min(pasoshechos, pasos)
        ' Trace with pasos = 3: if pasoshechos was 1, it becomes 2, so the second list entry
        ' (index 1) is loaded as "Paso 2 de 3". If it was 3, it becomes 4, which is above 3, so
        ' the final delete runs.
        pasoshechos += 1
        If pasoshechos > pasos Then
            ' When the delete fails, the form stays open with pasoshechos above pasos. A later
            ' click applies the costs again and retries the delete.
            If BorrarDeudaAnterior() Then
                MsgBox("¡Migración realizada satisfactoriamente!", MsgBoxStyle.Information, "Migrar deuda")
                Me.Close()
            End If
            Exit Sub
        End If
        ' pasoshechos counts steps from 1, so it indexes ListBox1 at pasoshechos - 1.
        Label11.Text = ListBox1.Items(pasoshechos - 1)
        Label10.Text = "Paso " & pasoshechos & " de " & pasos
        ' The next grade's stored prices replace the boxes, ready for review before the next
        ' click.
        FindpreciosMensuales(Label11.Text)
    End Sub

    Private Function AplicarPreciosGrado(ByVal ngrado As String) As Boolean
        ' The first "|"-separated field of the grade data is the id. Val turns an empty or
        ' non-numeric field into 0.
        Dim datosg() As String = Split(GetGradoDataByName(ngrado), "|")
        Dim idgrado As Integer = CInt(Val(datosg(0)))
        ' Without a valid id, nothing is written and the caller reports the grade.
        If idgrado = 0 Then Return False
        ' A non-numeric inscription cost is taken as 0.
        Dim Costoins As Double = 0
        ' In the insert below, the cost fills ins and ins1 of each new row, and ins1 is set again
        ' in every update. Because the insert uses insert ignore, duplicate-key errors become
        ' skipped rows rather than a failed statement. Only students whose pdeuda row belongs to
        ' the current period and whose agrado matches this grade are copied.
        If IsNumeric(txtcostoinscribe.Text) Then Costoins = CDbl(txtcostoinscribe.Text)
        ' Los alumnos del grado con cuenta anterior pasan al nuevo esquema como inscritos.
        If Not CrearVariosParam("insert ignore into pdeuda_per(pid,pperiodo,pidgrado,ins1,ins,mfechains) select distinct p.pid,p.pperiodo,@gid,@ins,@ins,@fecha from pdeuda p inner join alumnos a on a.aid=p.pid where p.pperiodo=@per and a.agrado=@grado;",
                                "@per", Now_periodo.ToString, "@gid", idgrado, "@grado", ngrado, "@ins", Costoins, "@fecha", FechaFormatedYMD(Main.LblFecaja.Text)) Then Return False
        ' The regime number picks a Tag letter: 0 uses "a", 1 uses "b" and 2 uses "c". Only the
        ' TextBoxes in grp1 whose Tag starts with that letter are read.
        Dim letras() As String = {"a", "b", "c"}
        For regimen As Integer = 0 To 2
            Dim campos As String = "ins1=@ins"
            ' CrearVariosParam receives the pairs as alternating name and value entries.
            Dim pares As New List(Of Object) From {"@per", Now_periodo.ToString, "@gid", idgrado, "@ins", Costoins, "@reg", regimen}
            For Each ctl As Control In grp1.Controls
                ' A control with no Tag gives an empty string, which matches no letter and is
                ' skipped.
                If TypeOf ctl Is TextBox AndAlso Strings.Left(CStr(ctl.Tag), 1) = letras(regimen) Then
                    ' The rest of the Tag is the month. For example, a Tag of "b7" in regime 1
                    ' adds ",im7=@im7" and the pair "@im7" with that box's value, and non-numeric
                    ' text becomes 0. If no box matches, the update sets only ins1.
                    Dim nmes As Integer = CInt(Val(Mid(CStr(ctl.Tag), 2)))
                    Dim valor As Double = 0
                    If IsNumeric(ctl.Text) Then valor = CDbl(ctl.Text)
                    campos = campos & ",im" & nmes & "=@im" & nmes
                    pares.Add("@im" & nmes)
                    pares.Add(valor)
                End If
            Next
            ' The rows to update are chosen by period, grade id and mregimen. A failure returns
            ' False, and updates already run for earlier regimes are not undone here.
            If Not CrearVariosParam("update pdeuda_per set " & campos & " where pperiodo=@per and pidgrado=@gid and mregimen=@reg;", pares.ToArray()) Then Return False
        Next
        Return True
    End Function

    Private Function BorrarDeudaAnterior() As Boolean
        ' Removes every pdeuda row of the current period, not just those of the grades applied. It
        ' is called only after the last step.
        Return CrearVariosParam("delete from pdeuda where pperiodo=@per;", "@per", Now_periodo.ToString)
    End Function

    ''' <summary>
    ''' Sin precios para el grado, el costo de inscripción y los 36 meses vuelven a 0.
    ''' </summary>
    Private Sub clearBut()
        ' Only TextBoxes placed directly in grp1 are reset, and each shows "0". This runs when the
        ' grade has no price row or the load fails.
        txtcostoinscribe.Text = 0
        For Each ctl As Control In grp1.Controls
            If TypeOf ctl Is TextBox Then ctl.Text = 0
        Next
    End Sub

End Class

' Loads every enrollment of a course from curso_deuda into the db2 grid, with one row per
' enrollment and one column per installment. Each installment cell is colored by its state: paid
' to the teacher, paid by the student, overdue, or pending. Double-clicking or pressing Enter on a
' student-paid cell marks it for a teacher payment, counted in nmarcadas and lblselprpagar. Añadir
' then turns the marked cells into PagoProfesores.db1 rows through VCompara and opens that dialog
' only if its installment count matches. The remaining handlers reset marks, print, show payment
' history and recompute price labels in the process currency.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Resources

Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.Script.Services
Imports System.Math
Imports System.Drawing


Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification

Partial Public Class Cursos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Row and column of the current cell, recorded on click and key-down; laccion2 acts on this
    ''' recorded cell rather than re-reading the grid's selection.
    ''' </summary>
    Dim slrow1 As Integer
    Dim scol As Integer
    ''' <summary>
    ''' Number of cells marked for teacher payment; it is mirrored into lblselprpagar and zeroed
    ''' whenever the grid is rebuilt.
    ''' </summary>
    Dim nmarcadas As Integer
    ''' <summary>
    ''' Rebuilds db2 for one course. Columns 0 to 6 hold ID, three student-info columns filled later
    ''' by Rellenaraqui, status, start date and regimen. Installment n lives in column n+6, so
    ''' ncuotas 12 gives installment columns 7 through 26 plus a final Pagadas column.
    ''' </summary>
    Friend Sub ProcesarDatosPago(bcurso As String)
        ' Only sizes the grid; each row's real installment count comes from its own ocuotas. A row
        ' with more installments than ncuotas+8 indexes past the last column and ends in the Catch
        ' block.
        Dim ncuotas As Short = Val(nudur.Value)
        ' If the connection fails, the grid and labels keep their previous contents.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Exit Sub
        End If
        ' Marks exist only as cell colors, so a rebuild discards them and the counter must restart
        ' at zero.
        nmarcadas = 0
        db2.Columns.Clear()
        db2.Columns.Add("0", "ID")
        db2.Columns.Add("1", "Nombre")
        db2.Columns.Add("2", idpais.ToString)
        db2.Columns.Add("3", "Teléfonos")
        db2.Columns.Add("4", "Status")
        db2.Columns.Add("5", "Fecha de Inicio")
        db2.Columns.Add("6", "Regimen")
        db2.Columns(0).Width = 50
        db2.Columns(1).Width = 120
        db2.Columns(2).Width = 100
        db2.Columns(4).Width = 50
        db2.Columns(5).Width = 80
        Dim i As Integer
        Dim vencidas As Integer
        Dim k As Integer = ncuotas + 8
        For i = 1 To k
            db2.Columns.Add(i + 6, "Cuota " & i)
            db2.Columns(i + 6).Width = 80
        Next
        ' After the loop i equals k+1, so the key passed here is k+2; the header is what
        ' identifies the column.
        db2.Columns.Add(i + 1, "Pagadas")
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select oid,ostatus,ofechainscribe,ofechapago,ocuotas,opagadas,opagprof,oregimen,opausafecha,opausados from curso_deuda WHERE ocurso =@ocurso;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ocurso", bcurso)
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            ' An empty result clears the grid and zeroes all counters instead of keeping rows from
            ' another course.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                db2.Rows.Clear()
                lblalumnoto.Text = 0
                lblalumnos.Text = 0
                lblcuotasven.Text = 0
                lblselprpagar.Text = 0
            Else
                db2.Rows.Clear()
                Dim U As Integer
                For U = 0 To MyData.Rows.Count - 1
                    Dim cuotas As Integer = Val(MyData.Rows(U).Item("ocuotas").ToString)
                    ' Array of cuotas+1 slots; index 0 is unused and slots 1 to cuotas hold each
                    ' installment's date.
                    Dim lafechaFinal(cuotas) As String
                    Dim lafecha As Date = MyData.Rows(U).Item("ofechainscribe").ToString()
                    ' opagadas and opagprof are cut-off positions. With 5 and 3, installments 1 to
                    ' 3 turn ForestGreen, 4 and 5 turn Lime, and 6 onward are red or turquoise
                    ' depending on their dates.
                    Dim lafactu As Short = Val(MyData.Rows(U).Item("opagadas").ToString)
                    Dim lafactupro As Short = Val(MyData.Rows(U).Item("opagprof").ToString)
                    Dim lapausafecha As String = FechaFormatedCustomFromYMD(MyData.Rows(U).Item("opausafecha").ToString)
                    Dim lapausades As Integer = Val(MyData.Rows(U).Item("opausados").ToString)
                    Dim Lastatus As String
                    ' Any ostatus other than 1 or 2, including an empty value, shows as Activo.
                    If Val(MyData.Rows(U).Item("ostatus").ToString) = 1 Then
                        '--pausado
                        Lastatus = "En Pausa"
                    ElseIf Val(MyData.Rows(U).Item("ostatus").ToString) = 2 Then
                        '--terminado
                        Lastatus = "Finalizó"
                    Else
                        '--activo
                        Lastatus = "Activo"
                    End If
                    ' Eight values fill columns 0 to 7; the trailing empty string lands in Cuota 1
                    ' and is overwritten at n = 1.
                    db2.Rows.Add(MyData.Rows(U).Item("oid").ToString, "", "", "", Lastatus, FechaFormatedCustomFromYMD(MyData.Rows(U).Item("ofechainscribe").ToString), MyData.Rows(U).Item("oregimen").ToString, "")
                    For n As Short = 1 To cuotas
                        lafechaFinal(n) = lafecha
                        ' Rows.Count - 1 and U refer to the same row because the grid was cleared
                        ' and exactly one row is added per record.
                        db2.Item(n + 6, db2.Rows.Count - 1).Value = lafechaFinal(n)
                        If n <= lafactu Then
                            If n <= lafactupro Then
                                db2.Item(n + 6, U).Style.BackColor = Color.ForestGreen
                                db2.Item(n + 6, U).Style.ForeColor = Color.White
                                db2.Item(n + 6, U).ReadOnly = False

                            Else
                                ' Lime marks installments paid by the student but not by the
                                ' teacher payment; laccion2 accepts only this color.
                                db2.Item(n + 6, U).Style.BackColor = Color.Lime '' Pago
                            End If
                        Else
                            ' The due date is the installment date plus nuvence days of grace. For
                            ' example, an installment on day 1 with a grace of 5 is overdue only
                            ' when the Main.LblFecaja date is later than day 6.
                            Dim fechallega As Date = DateAdd(DateInterval.Day, Val(nuvence.Value), lafecha) ''calcular fecha pasada
                            If fechallega < Main.LblFecaja.Text Then
                                db2.Item(n + 6, U).Style.BackColor = Color.Red
                                db2.Item(n + 6, U).Style.ForeColor = Color.White
                                ' vencidas accumulates over all rows, so lblcuotasven shows the
                                ' course-wide overdue total.
                                vencidas = vencidas + 1

                            Else
                                db2.Item(n + 6, U).Style.BackColor = Color.MediumTurquoise
                                db2.Item(n + 6, U).Style.ForeColor = Color.Black
                            End If
                        End If
                        ' The next installment date depends on the period held in cmbperiodo.Tag
                        ' and the row's pause date and pause days.
                        lafecha = Createdate(Val(cmbperiodo.Tag), lafecha, lapausafecha, lapausades)
                    Next
                Next

                CN_Close(CoN)
                lblcuotasven.Text = vencidas
                lblalumnoto.Text = db2.RowCount
                lblalumnos.Text = lblalumnoto.Text
                lblselprpagar.Text = 0
                If db2.Rows.Count > 0 Then
                    ' Student details are filled only after all rows exist because Rellenaraqui
                    ' looks them up by the ID in column 0.
                    Rellenaraqui()
                End If
            End If

        Catch ex As Exception
            CN_Close(CoN)
            db2.Rows.Clear()
            lblalumnoto.Text = 0
            ' In the failure case the total label is zeroed while lblalumnos shows how many
            ' records were fetched before the failure.
            lblalumnos.Text = MyData.Rows.Count
            lblcuotasven.Text = 0
            lblselprpagar.Text = 0
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Cuotas del Curso")
        End Try
    End Sub

    ''' <summary>
    ''' For each row, RellenarAlumno returns a pipe-separated string whose first three parts go to
    ''' columns 1 to 3. An empty reply gets placeholders, and a reply with fewer parts throws and
    ''' also falls back to placeholders.
    ''' </summary>
    Private Sub Rellenaraqui()
        Dim i As Integer
        For i = 0 To db2.Rows.Count - 1
            Try
                Dim p As String = RellenarAlumno(db2.Item(0, i).Value)
                If p = "" Then
                    p = "No Disponible|No Disponible|No Disponible"

                End If
                Dim g() As String = Split(p, "|")
                db2.Item(1, i).Value = g(0)
                db2.Item(2, i).Value = g(1)
                db2.Item(3, i).Value = g(2)
            Catch ex As Exception
                db2.Item(1, i).Value = "No Disponible"
                db2.Item(2, i).Value = "No Disponible"
                db2.Item(3, i).Value = "No Disponible"
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Payment is refused when teacher payment by course is switched off, or when nothing is
    ''' marked.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles btnpagar.Click

        If pagoprofxcurso Then
            MsgBox("Deshabilitada la función de Pago a Profesores desde Configuración", vbExclamation, "Pago a Profesores")
            Exit Sub
        End If

        If Val(lblselprpagar.Text) = 0 Then
            MsgBox("¡No Hay Cuotas seleccionadas para Pagar!", MsgBoxStyle.Exclamation, "Selección de Cuotas")
            Exit Sub
        End If
        Añadir()

    End Sub
    ''' <summary>
    ''' The teacher must exist before anything is added to the PagoProfesores form; if not, the form
    ''' is disposed so no partial state survives.
    ''' </summary>
    Sub Añadir()
        If PagoProfesores.FindProfesor(txtidprof.Text) = False Then
            MsgBox("¡No existe este profesor,No puede continuar!", MsgBoxStyle.Exclamation, "Profesor No Existe")
            PagoProfesores.Dispose()
            Exit Sub
        End If

        PagoProfesores.lblcodcurso.Text = txtcod.Text
        PagoProfesores.btncancel.Enabled = True
        PagoProfesores.btnsave.Enabled = True
        ' AbrirHistorico runs before the marked rows are added, so the aggregation in VCompara
        ' starts from whatever db1 holds after that call.
        PagoProfesores.AbrirHistorico("")
        Dim i As Integer
        For i = 0 To db2.Rows.Count - 1
            Dim k As Integer
            ' Each DarkGoldenrod cell counts as one installment; several marked cells in one row
            ' reach VCompara separately and are merged there by ID.
            For k = 6 To db2.Columns.Count - 1
                If db2.Item(k, i).Style.BackColor = Color.DarkGoldenrod Then
                    Dim preciocuota As Double
                    ' Column 6 is the regimen; a value of 1 selects the txtcuotaregi price, and
                    ' anything else selects txtcuota. Either price is converted to the
                    ' MonedaProcesos currency.
                    If db2.Item(6, i).Value = 1 Then
                        preciocuota = My_Formati(PriceInDifMoneyUPS(txtcuotaregi.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)
                    Else
                        preciocuota = My_Formati(PriceInDifMoneyUPS(txtcuota.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)
                    End If

                    VCompara(db2.Item(0, i).Value, db2.Item(1, i).Value, db2.Item(2, i).Value, txtcod.Text, 1, preciocuota, txtprforf.Text, Main.LblFecaja.Text, "")
                End If
            Next
        Next
        PagoProfesores.sumatodo()
        ' The dialog opens only when the teacher-side count equals the number of marked cells. On
        ' a mismatch, db1 is emptied and the form disposed so the payment must be prepared again.
        If Val(lblselprpagar.Text) = Val(PagoProfesores.lblcuotas.Text) Then
            PagoProfesores.lblestadopag.Text = "Sin Procesar"
            PagoProfesores.TabControl2.SelectTab(1)
            PagoProfesores.ShowDialog()
        Else
            MsgBox("¡Incosistencia de Datos,prepare el pago de Nuevo!", MsgBoxStyle.Exclamation, "Datos inconsistentes")
            PagoProfesores.db1.Rows.Clear()
            PagoProfesores.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Adds one student's installments to PagoProfesores.db1. vdum is the teacher's share: a price
    ''' of 40 at 25 percent gives 10. An empty ID adds nothing.
    ''' </summary>
    Friend Function VCompara(ByVal codid As String, uno1 As String, uno2 As String, uno3 As String, cuotas As Short, cosotcuota As Double, cporcent As Double, uno4 As String, uno5 As String) As Boolean
        If codid = "" Then
            VCompara = False
            Exit Function
        End If
        Dim vdum As Double = My_Formati(cosotcuota * cporcent / 100, DecTot, 0)
        Dim i As Integer
        Dim Dfila As Integer
        If PagoProfesores.db1.Rows.Count = 0 Then
            PagoProfesores.db1.Rows.Add(codid, uno1, uno2, uno3, cuotas, My_Formati(cosotcuota, DecTot, 1), cporcent, My_Formati(vdum, DecTot, 1), uno4, uno5)
        Else
            Dim chequear As Boolean = False
            ' The loop does not stop at the first match, so with duplicate IDs already in db1 the
            ' last matching row is updated.
            For i = 0 To PagoProfesores.db1.Rows.Count - 1
                If PagoProfesores.db1.Item(0, i).Value = codid Then
                    chequear = True
                    Dfila = i
                End If
            Next
            If chequear = True Then
                ' A repeated ID increments the installment count in column 4 and adds the share to
                ' column 7, while the unit price in column 5 stays as first written. Two marks for
                ' one student at 40 and 25 percent give count 2 and amount 20.
                PagoProfesores.db1.Item(4, Dfila).Value = Val(PagoProfesores.db1.Item(4, Dfila).Value) + cuotas
                Dim adun As Double
                adun = PagoProfesores.db1.Item(7, Dfila).Value + vdum
                PagoProfesores.db1.Item(7, Dfila).Value = My_Formati(adun, DecTot, 1)
            Else
                PagoProfesores.db1.Rows.Add(codid, uno1, uno2, uno3, cuotas, My_Formati(cosotcuota, DecTot, 1), cporcent, My_Formati(vdum, DecTot, 1), uno4, uno5)
            End If
        End If
    End Function
    Private Sub db2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db2.CellClick
        If db2.RowCount = 0 Then Exit Sub
        ' Only the position is stored; marking waits for a double-click or Enter.
        slrow1 = db2.CurrentRow.Index
        scol = db2.CurrentCell.ColumnIndex
    End Sub


    Private Sub db2_DoubleClick(sender As Object, e As EventArgs) Handles db2.DoubleClick
        If db2.Rows.Count = 0 Then Exit Sub

        laccion2()
    End Sub

    Private Sub db2_KeyDown(sender As Object, e As KeyEventArgs) Handles db2.KeyDown
        If db2.Rows.Count = 0 Then Exit Sub

        slrow1 = db2.CurrentRow.Index
        scol = db2.CurrentCell.ColumnIndex
    End Sub

    Private Sub db2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If db2.Rows.Count = 0 Then Exit Sub

            laccion2()
        End If
    End Sub

    Private Sub laccion2()
        If pagoprofxcurso Then
            MsgBox("Deshabilitada la función de Pago a Profesores desde Configuración", vbExclamation, "Pago a Profesores")
            Exit Sub
        End If
        ' Only installments paid by the student and not yet paid to the teacher can be marked. A
        ' marked cell turns DarkGoldenrod, so it cannot be marked twice and nmarcadas stays equal to
        ' the number of marked cells.
        If db2.Item(scol, slrow1).Style.BackColor = Color.Lime Then


            ' The cell text is read as the installment date; an installment dated after the
            ' Main.LblFecaja date cannot be paid to the teacher yet.
            Dim laf As Date = db2.Item(scol, slrow1).Value
            If Main.LblFecaja.Text < laf Then
                MsgBox("¡No puede pagar una Cuota al profesor fuera de la fecha permitida!", MsgBoxStyle.Exclamation, "Fecha de Cuota Fuera de Rango")
                Exit Sub
            End If

            ' Status must be exactly Activo, the text written by ProcesarDatosPago for any ostatus
            ' other than 1 or 2.
            If db2.Item(4, slrow1).Value <> "Activo" Then
                MsgBox("¡Este Alumno Posee un Estatus No Valido!", MsgBoxStyle.Exclamation, "Estado: " & db2.Item(4, slrow1).Value)
                Exit Sub
            End If
            btnpagar.Enabled = True
            btnborrar.Enabled = True
            db1.Enabled = True
            ' The color changes only when Add_sumtf counted the mark, so an empty ID leaves the
            ' cell Lime.
            If Add_sumtf(db2.Item(0, slrow1).Value) = True Then
                db2.Item(scol, slrow1).Style.BackColor = Color.DarkGoldenrod
                TopText("Marcado para Pagar # " & nmarcadas, lblselprpagar, 1000)
            End If


        End If
    End Sub
    ''' <summary>
    ''' Marks are undone by reloading the course from the database, which restores every cell's
    ''' original color.
    ''' </summary>
    Private Sub btnborrar_Click(sender As Object, e As EventArgs) Handles btnborrar.Click
        btnpagar.Enabled = False
        btnborrar.Enabled = False
        db1.Enabled = True
        lblselprpagar.Text = 0
        nmarcadas = 0
        ProcesarDatosPago(txtcod.Text)
    End Sub
    ''' <summary>
    ''' Returns True after counting one mark; an empty code exits early and returns the default
    ''' False without counting. The first mark of a round shows a notice naming the teacher.
    ''' </summary>
    Function Add_sumtf(ByVal codei As String) As Boolean
        If codei = "" Then
            Exit Function
        End If
        nmarcadas += 1
        lblselprpagar.Text = nmarcadas
        If Val(lblselprpagar.Text) = 1 Then MsgBox("¡Se ha comenzado a preparar Pago de cuotas al Profesor:" & vbCrLf & txtprof.Text & "!", MsgBoxStyle.Information, "Preparando Pago de Cuotas")

        Add_sumtf = True
    End Function
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Showhelp1("col_curso", "")
    End Sub

    ''' <summary>
    ''' Printing requires a loaded course and no unsaved edit, since btnsave is enabled while
    ''' editing.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If txtcod.Text = "" Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        ImprimirOrdenes(1)
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        If txtcod.Text = "" Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        If db2.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The second report is refused while marks are pending. maximoTotal is set to the last row
        ' index for ImprimirOrdenes.
        If Val(lblselprpagar.Text) > 0 Then Exit Sub
        maximoTotal = db2.Rows.Count - 1
        ImprimirOrdenes(2)
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' History is blocked while a payment is being prepared, because it reuses the same
        ' PagoProfesores form that Añadir fills.
        If btnpagar.Enabled = True Then Exit Sub

        If PagoProfesores.FindProfesor(Val(txtidprof.Text)) = False Then
            MsgBox("¡No existe este profesor,No puede continuar!", MsgBoxStyle.Exclamation, "Profesor No Existe")
            Exit Sub
        End If
        PagoProfesores.lblestadopag.Text = "Historico"
        PagoProfesores.ShowDialog()
    End Sub
    ''' <summary>
    ''' Shows the currency symbol and the three prices converted to MonedaProcesos; a non-numeric
    ''' price text leaves its label at zero.
    ''' </summary>
    Sub CalcularVmonedas()
        Dim mon As String = TipoMonedalSTR(MonedaProcesos)
        lblmonchins.Text = mon
        lblmonch1.Text = mon
        lblmonch2.Text = mon
        lblcanins.Text = Mone.ToString
        lblcan1.Text = Mone.ToString
        lblcan2.Text = Mone.ToString
        Dim precioinscrip As Double
        If IsNumeric(Me.txtinscribe.Text) Then precioinscrip = PriceInDifMoneyUPS(Me.txtinscribe.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
        Dim pre1 As Double
        If IsNumeric(Me.txtcuota.Text) Then pre1 = PriceInDifMoneyUPS(Me.txtcuota.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
        Dim pre2 As Double
        If IsNumeric(Me.txtcuotaregi.Text) Then pre2 = PriceInDifMoneyUPS(Me.txtcuotaregi.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
        lblprecioins.Text = My_Formati(precioinscrip, DecTot, 1)
        lblpreciop1.Text = My_Formati(pre1, DecTot, 1)
        lblpreciop2.Text = My_Formati(pre2, DecTot, 1)
    End Sub

    Private Sub txtcuotaregi_TextChanged(sender As Object, e As EventArgs) Handles txtcuotaregi.TextChanged
        ' Only typing in the focused box recomputes. When CalculoPreciosVenta rewrites the other
        ' boxes, their handlers return immediately.
        If Me.txtcuotaregi.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' Each price box is normalized by Reemplazardecimales and written back before the numeric
    ''' check, so the labels reflect the normalized text. A non-numeric cuota box shows 0.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        Dim precioinscrip As Double = 0
        Me.txtinscribe.Text = Reemplazardecimales(Me.txtinscribe.Text)
        If IsNumeric(Me.txtinscribe.Text) Then precioinscrip = Me.txtinscribe.Text
        lblprecioins.Text = My_Formati(PriceInDifMoneyUPS(precioinscrip, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)

        Me.txtcuota.Text = Reemplazardecimales(Me.txtcuota.Text)
        If Not IsNumeric(Me.txtcuota.Text) Then
            lblpreciop1.Text = 0
        Else
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(Me.txtcuota.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        End If


        Me.txtcuotaregi.Text = Reemplazardecimales(Me.txtcuotaregi.Text)
        If Not IsNumeric(Me.txtcuotaregi.Text) Then
            lblpreciop2.Text = 0
        Else
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(Me.txtcuotaregi.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        End If

    End Sub
    Private Sub txtinscribe_TextChanged(sender As Object, e As EventArgs) Handles txtinscribe.TextChanged
        If Me.txtinscribe.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub


    Private Sub txtcuota_TextChanged(sender As Object, e As EventArgs) Handles txtcuota.TextChanged
        If Me.txtcuota.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub
End Class

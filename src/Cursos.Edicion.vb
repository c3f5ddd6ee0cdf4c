' Maintains course records: a grid (db1) lists courses, and a detail tab shows one course for
' creating, editing or deleting. When lblaccion is 0, a double-click or Enter on a row loads that
' course through FindCurso. Pcrea carries the mode from btnnuevo (0) or btneditar (1) to btnsave,
' which checks the fields in a fixed order and then builds either an INSERT or an UPDATE. Editing
' needs bloqCtrl(False) first. bloqCtrl(True) makes the fields read-only, disables save, cancel
' and the professor button, and re-enables the grid. The lookups use the shared CoN, MyCommand,
' MyAdapter and MyData objects, opening with ConectaLe and closing with CN_Close.
Partial Public Class Cursos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last row index of db1, set just before ImprimirOrdenes runs.
    ''' </summary>
    Dim maximoTotal As Integer
    ''' <summary>
    ''' Save mode: 0 inserts a new course and 1 updates the course whose code is in txtcod. It
    ''' returns to 0 after a successful save and on cancel.
    ''' </summary>
    Private Pcrea As Integer
    ''' <summary>
    ''' Grid row index recorded by the click and key handlers and read by laccion1. It stays 0 until
    ''' one of them runs.
    ''' </summary>
    Dim slrow As Integer

    Friend WithEvents btncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents lblaccion As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtprof As System.Windows.Forms.TextBox
    Friend WithEvents txttitulo As System.Windows.Forms.TextBox
    Friend WithEvents txtidprof As System.Windows.Forms.TextBox
    Friend WithEvents txtcod As System.Windows.Forms.TextBox
    Friend WithEvents txtdescri As System.Windows.Forms.TextBox
    Friend WithEvents lblplan As System.Windows.Forms.Label
    Friend WithEvents nudur As System.Windows.Forms.NumericUpDown
    Friend WithEvents nuvence As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtprforf As System.Windows.Forms.TextBox
    Friend WithEvents txtinscribe As System.Windows.Forms.TextBox
    Friend WithEvents nucupos As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblalumnos As System.Windows.Forms.Label
    Friend WithEvents lbldates As System.Windows.Forms.Label
    Friend WithEvents txtcuota As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Doubles each backslash and then each single quote, so text can sit inside the quoted SQL
    ''' literals built below. Example: O'Neil becomes O''Neil and a\b becomes a\\b.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        ' Unlocks the fields first, so every validation branch below can return focus to an
        ' editable control. In edit mode the code stays locked, as btneditar left it: it is the
        ' UPDATE's key.
        bloqCtrl(False)
        If Pcrea = 1 Then txtcod.ReadOnly = True
        If (txtcod.Text = "") Then
            MsgBox("¡Debe escribir un Código para el Curso!", MsgBoxStyle.Exclamation, "Cursos")
            txtcod.Focus()
        ElseIf (txttitulo.Text = "") Then
            MsgBox("¡Debe escribir un Titulo o Nombre del Curso!", MsgBoxStyle.Exclamation, "Cursos")
            txttitulo.Focus()
        ElseIf (txtdescri.Text = "") Then
            MsgBox("¡Debe escribir una Descripción del Curso válida!", MsgBoxStyle.Exclamation, "Cursos")
            txtdescri.Focus()
        ElseIf (cmbperiodo.Text = "") Then
            MsgBox("¡Debe Especificar el Tipo de Plan del Curso!", MsgBoxStyle.Exclamation, "Cursos")
            cmbperiodo.Focus()
        ElseIf (cmbstatus.Text = "") Then
            MsgBox("¡Debe Especificar el Estatus del Curso!", MsgBoxStyle.Exclamation, "Cursos")
            cmbstatus.Focus()
        ElseIf Val(nucupos.Value) < 2 Then
            MsgBox("¡Debe especificar la cantidad de cupos Maximos!", MsgBoxStyle.Exclamation, "Cursos")
            nucupos.Focus()
        ElseIf (Val(txtidprof.Text) = 0) Then
            MsgBox("¡Debe Asignar un Profesor para este Curso!", MsgBoxStyle.Exclamation, "Cursos")
            Button1.Focus()

        ElseIf (Not IsNumeric(txtinscribe.Text)) Then
            MsgBox("Especifique el Costo de la Inscripción en " & Mone.ToString, MsgBoxStyle.Exclamation, "Cursos")
            txtinscribe.Focus()
        ElseIf (Not IsNumeric(txtcuota.Text)) Then
            MsgBox("Especifique un Costo de Cuota Correcto en " & Mone.ToString, MsgBoxStyle.Exclamation, "Cursos")
            txtcuota.Focus()
        ElseIf (Not IsNumeric(txtcuotaregi.Text)) Then
            MsgBox("Especifique un Costo de Cuota Régimen Correcto en " & Mone.ToString, MsgBoxStyle.Exclamation, "Cursos")
            txtcuotaregi.Focus()


        ElseIf Not IsNumeric(txtprforf.Text) Then
            MsgBox("Especifique un Porcentaje de pago a profesores", MsgBoxStyle.Exclamation, "Cursos")
            txtprforf.Focus()
        ElseIf (txtcuota.Text = 0) Then
            MsgBox("El Costo de la Cuota Estandar No puede ser igual a Cero(0)", MsgBoxStyle.Exclamation, "Cursos")
            txtcuota.Focus()
        ElseIf (Not IsNumeric(txtinscribe.Text)) Then
            MsgBox("¡Debe escribir un Costo de Inscripción Válido!", MsgBoxStyle.Exclamation, "Cursos")
            txtinscribe.Focus()

        Else

            If Pcrea = 0 Then
                ' Quotes are stripped from code, title and description before SqlTexto, and code
                ' and title are upper-cased. Each amount goes through CDbl, which reads the
                ' current culture's separator, then CStr, with any comma turned into a dot.
                ' Example: "12,5" under a comma culture becomes 12.5 and is written as '12.5'.
                ' cfecha comes from Main.LblFecaja, and cotro starts at 0.
                If CrearVarios("INSERT INTO Cursos(codcurso,ctitulo,cdetalle,cfecha,cprofid,cprofesor,cplanes,cperiodos,cstatus,cvence,ccupos,ccuotains,ccuota,ccuotareg,cporcent,cotro) VALUES('" & SqlTexto(Replace(txtcod.Text.ToUpper, "'", "")) & "','" & SqlTexto(Replace(txttitulo.Text.ToUpper, "'", "")) & "','" & SqlTexto(Replace(txtdescri.Text, "'", "")) & "','" & FechaFormatedYMD(Main.LblFecaja.Text) & "','" & SqlTexto(txtidprof.Text) & "','" & SqlTexto(txtprof.Text) & "','" & Val(cmbperiodo.Tag) & "','" & Val(nudur.Value) & "','" & Val(cmbstatus.Tag) & "','" & Val(nuvence.Value) & "','" & Val(nucupos.Value) & "','" & Replace(CStr(CDbl(txtinscribe.Text)), ",", ".") & "','" & Replace(CStr(CDbl(txtcuota.Text)), ",", ".") & "','" & Replace(CStr(CDbl(txtcuotaregi.Text)), ",", ".") & "','" & Replace(CStr(CDbl(txtprforf.Text)), ",", ".") & "',0);", 0) = True Then
                    MsgBox("¡Curso creado satisfactoriamente!", MsgBoxStyle.Information, "Cursos")
                Else
                    ' A failed save leaves the form unlocked and Pcrea unchanged, so the user can
                    ' correct the data and press save again.
                    Exit Sub
                End If
            ElseIf Pcrea = 1 Then
                If (txtcod.Text = "") Then
                    MsgBox("¡No se puede modificar esta Matricula!", MsgBoxStyle.Exclamation, "Cursos")
                    Exit Sub
                End If
                ' The code appears only in WHERE, never in SET, so an edit cannot rename a course.
                ' cprofid is written from Val of the text, and ccupos from nucupos.Text.
                If CrearVarios("UPDATE Cursos SET ctitulo ='" & SqlTexto(Replace(txttitulo.Text.ToUpper, "'", "")) & "',cdetalle ='" & SqlTexto(Replace(txtdescri.Text, "'", "")) & "',cprofid ='" & Val(txtidprof.Text) & "',cprofesor ='" & SqlTexto(txtprof.Text) & "',cplanes ='" & Val(cmbperiodo.Tag) & "',cperiodos ='" & Val(nudur.Value) & "',cstatus ='" & Val(cmbstatus.Tag) & "',cvence ='" & Val(nuvence.Value) & "',ccupos ='" & Val(nucupos.Text) & "',ccuotains ='" & Replace(CStr(CDbl(txtinscribe.Text)), ",", ".") & "',ccuota ='" & Replace(CStr(CDbl(txtcuota.Text)), ",", ".") & "',ccuotareg ='" & Replace(CStr(CDbl(txtcuotaregi.Text)), ",", ".") & "',cporcent ='" & Replace(CStr(CDbl(txtprforf.Text)), ",", ".") & "' where codcurso ='" & SqlTexto(txtcod.Text) & "';", 0) = True Then
                    MsgBox("¡Curso Modificado satisfactoriamente!", MsgBoxStyle.Information, "Cursos")
                Else
                    Exit Sub
                End If
            End If
            ' Reached only after a successful INSERT or UPDATE. The form returns to create mode
            ' with cleared, locked fields, a refreshed list and the list tab shown.
            Pcrea = 0
            Ctrlclear()
            bloqCtrl(True)
            ListarCursos()
            TabControl1.SelectTab(0)
        End If
    End Sub

    Private Sub btncancel_Click(sender As System.Object, e As System.EventArgs) Handles btncancel.Click
        ' Only the code is blanked and the other fields keep their values. With an empty code,
        ' btneditar and btneliminar do nothing until a course is loaded again.
        bloqCtrl(True)
        Pcrea = 0
        txtcod.Text = ""
    End Sub
    ''' <summary>
    ''' Builds lblplan from the duration and the plan name after its two-character "N-" prefix. It
    ''' is skipped when there is no code or the duration is below 2. Example: nudur 4 with
    ''' "2-Semanal" gives "Plan 4 Semanal".
    ''' </summary>
    Sub Informenos()
        If (txtcod.Text = "") Then Exit Sub
        If Val(nudur.Value) < 2 Then Exit Sub
        lblplan.Text = "Plan " & nudur.Value & " " & Mid(cmbperiodo.Text, 3)
    End Sub
    ''' <summary>
    ''' The up-downs go back to 1 and the amounts to 0. A 0 passes the IsNumeric checks on save, but
    ''' a cuota of 0 is still refused there. Pcrea is left as it is.
    ''' </summary>
    Sub Ctrlclear()
        txtcod.Text = ""
        txttitulo.Text = ""
        txtdescri.Text = ""
        cmbperiodo.Text = ""
        cmbstatus.Text = ""
        nudur.Value = 1
        nuvence.Value = 1
        nucupos.Value = 1
        lblplan.Text = ""
        txtidprof.Text = ""
        txtprof.Text = ""
        txtinscribe.Text = 0
        txtcuota.Text = 0
        txtcuotaregi.Text = 0
        txtprforf.Text = 0
        lblalumnos.Text = 0
        lbldates.Text = ""
        lblselprpagar.Text = 0

        ' CalcularVmonedas runs after the amounts are zeroed, so it sees the cleared values.
        CalcularVmonedas()
    End Sub
    ''' <summary>
    ''' trueo True locks the form: text boxes become read-only, Button1, save and cancel are
    ''' disabled, and the grid is enabled. False does the reverse. Each branch flips the parameter,
    ''' so the combos and up-downs, which use Enabled rather than ReadOnly, get the opposite value.
    ''' </summary>
    Sub bloqCtrl(trueo As Boolean)
        txtcod.ReadOnly = trueo
        txttitulo.ReadOnly = trueo
        txtdescri.ReadOnly = trueo

        txtinscribe.ReadOnly = trueo
        txtcuota.ReadOnly = trueo
        txtcuotaregi.ReadOnly = trueo
        txtprforf.ReadOnly = trueo
        If trueo = True Then
            Button1.Enabled = False
            btncancel.Enabled = False
            btnsave.Enabled = False
            db1.Enabled = True
            trueo = False
        Else
            Button1.Enabled = True
            btncancel.Enabled = True
            btnsave.Enabled = True
            db1.Enabled = False
            trueo = True
        End If
        ' trueo is inverted at this point, so these controls are enabled exactly while editing is
        ' allowed.
        cmbperiodo.Enabled = trueo
        cmbstatus.Enabled = trueo
        nudur.Enabled = trueo
        nuvence.Enabled = trueo

        nucupos.Enabled = trueo
    End Sub

    Private Sub txtinscribe_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtinscribe.KeyPress
        ' Either separator key goes through Cambiadecimales, and the character code it returns
        ' replaces the typed one.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        ' Separators, digits, backspace, Enter and the Delete key code pass through. Anything else
        ' becomes Chr(0), which the text box discards. The number of separators is not limited
        ' here; the IsNumeric checks on save reject such text.
        Select Case e.KeyChar
            Case ",", "."
            Case vbBack, vbCr, Chr(Keys.Delete)
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter moves on to the standard cuota field.
        If e.KeyChar = Chr(13) Then txtcuota.Focus()

    End Sub

    Private Sub txtprforf_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtprforf.KeyPress
        ' Same key filter as txtinscribe.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ",", "."
            Case vbBack, vbCr, Chr(Keys.Delete)
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' On Enter, a non-numeric percentage such as an empty field is replaced by 0, and focus
        ' stays here.
        If e.KeyChar = Chr(13) Then
            If Not IsNumeric(txtprforf.Text) Then
                txtprforf.Text = 0
            End If
        End If
    End Sub

    Private Sub txttitulo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttitulo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdescri.Focus()
        End If
    End Sub

    Private Sub txtdescri_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescri.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbperiodo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every key except Enter is swallowed, so typing cannot change the "N-Name" text that the Tag
    ''' handler and Informenos rely on.
    ''' </summary>
    Private Sub cmbperiodo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbperiodo.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            nudur.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same key rule as the plan combo; Enter continues to cupos.
    ''' </summary>
    Private Sub cmbstatus_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbstatus.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            nucupos.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter walks the entry order: code, title, description, plan, duration, vence, status, cupos,
    ''' then the professor button.
    ''' </summary>
    Private Sub txtcod_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcod.KeyPress
        If e.KeyChar = Chr(13) Then
            txttitulo.Focus()
        End If
    End Sub

    Private Sub nudur_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nudur.KeyPress
        If e.KeyChar = Chr(13) Then
            nuvence.Focus()
        End If
    End Sub

    Private Sub nucupos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nucupos.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The last Enter step lands on the professor picker button.
            Button1.Focus()
        End If
    End Sub

    Private Sub nuvence_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nuvence.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbstatus.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The leading digit of "N-Name" becomes the Tag, and save writes the Tag to cplanes. Any other
    ''' first character gives 0.
    ''' </summary>
    Private Sub cmbperiodo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbperiodo.SelectedIndexChanged
        If Microsoft.VisualBasic.Left(cmbperiodo.Text, 1) = "2" Then
            cmbperiodo.Tag = 2
        ElseIf Microsoft.VisualBasic.Left(cmbperiodo.Text, 1) = "1" Then
            cmbperiodo.Tag = 1
        Else
            cmbperiodo.Tag = 0
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' The picker opens only while editing. lblaccion 2 is set on Profesores before it is shown
        ' modally. txtidprof and txtprof are not written here.
        If btnsave.Enabled = True Then
            Profesores.lblaccion.Text = 2
            Profesores.ShowDialog()
            txtinscribe.Focus()
        End If
    End Sub

    Private Sub cmbstatus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbstatus.SelectedIndexChanged
        ' Same digit-to-Tag rule; save writes this Tag to cstatus.
        If Microsoft.VisualBasic.Left(cmbstatus.Text, 1) = "2" Then
            cmbstatus.Tag = 2
        ElseIf Microsoft.VisualBasic.Left(cmbstatus.Text, 1) = "1" Then
            cmbstatus.Tag = 1
        Else
            cmbstatus.Tag = 0
        End If
    End Sub

    Private Sub db1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        ' CellClick, Click and KeyDown all refresh slrow, so laccion1 acts on the current row.
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' A double-click runs laccion1 on the row last recorded in slrow.
        laccion1()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count = 0 Then Exit Sub
        ' Enter acts like a double-click.
        If e.KeyChar = Chr(13) Then laccion1()
    End Sub
    ''' <summary>
    ''' lblaccion picks the action. With 0, it loads the course whose code is in column 0 of row
    ''' slrow and shows the detail tab. With 1, it closes and disposes the form. Any other value
    ''' does nothing.
    ''' </summary>
    Private Sub laccion1()
        If lblaccion.Text = 0 Then
            If FindCurso(db1.Item(0, slrow).Value) = True Then
                TabControl1.SelectTab(1)
            End If
        ElseIf lblaccion.Text = 1 Then
            Me.Close()
            Me.Dispose()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' An empty code or a failed connection returns False without touching the form, since Exit
    ''' Function leaves the default False. No match clears the form and returns False, and a query
    ''' error also returns False. A match fills every field and returns True.
    ''' </summary>
    Friend Function FindCurso(bfind As String) As Boolean
        If (bfind = "") Then Exit Function
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = True Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select codcurso,ctitulo,cdetalle,cfecha,cprofid,cprofesor,cplanes,cperiodos,cstatus,cvence,ccupos,ccuotains,ccuota,ccuotareg,cporcent,cotro from cursos where codcurso ='" & SqlTexto(bfind) & "'order by ctitulo asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If (MyData.Rows.Count = 0) Then
                CN_Close(CoN)
                Ctrlclear()
                Return False
            End If
            txtcod.Text = MyData.Rows(0).Item("codcurso").ToString
            txttitulo.Text = MyData.Rows(0).Item("ctitulo").ToString
            txtdescri.Text = MyData.Rows(0).Item("cdetalle").ToString
            ' The Tags are set from the stored numbers first, and the text mapping further down
            ' reads them back.
            cmbperiodo.Tag = (MyData.Rows(0).Item("cplanes").ToString)
            cmbstatus.Tag = (MyData.Rows(0).Item("cstatus").ToString)
            ' The stored values arrive as strings, and VB converts them to the up-downs' Decimal
            ' Value.
            nudur.Value = (MyData.Rows(0).Item("cperiodos").ToString)
            nuvence.Value = (MyData.Rows(0).Item("cvence").ToString)
            nucupos.Value = (MyData.Rows(0).Item("ccupos").ToString)
            txtidprof.Text = MyData.Rows(0).Item("cprofid").ToString
            txtprof.Text = MyData.Rows(0).Item("cprofesor").ToString
            ' The decimal dot from the database is shown with the current culture's decimal
            ' separator, which CDbl reads when saving. Saving turns it back into a dot.
            txtinscribe.Text = Reemplazardecimales(MyData.Rows(0).Item("ccuotains").ToString)
            txtcuota.Text = Reemplazardecimales(MyData.Rows(0).Item("ccuota").ToString)
            txtcuotaregi.Text = Reemplazardecimales(MyData.Rows(0).Item("ccuotareg").ToString)
            txtprforf.Text = Reemplazardecimales(MyData.Rows(0).Item("cporcent").ToString)

            ' cfecha is stored Y-M-D and shown through FechaFormatedCustomFromYMD.
            lbldates.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfecha").ToString)


            ' Tag 2, 1 or any other value picks the "N-Name" text that the SelectedIndexChanged
            ' handlers parse, so a later save writes back the same number.
            If cmbperiodo.Tag = 2 Then
                cmbperiodo.Text = "2-Semanal"
            ElseIf cmbperiodo.Tag = 1 Then
                cmbperiodo.Text = "1-Quincenal"
            Else
                cmbperiodo.Text = "0-Mensual"
            End If
            If cmbstatus.Tag = 2 Then
                cmbstatus.Text = "2-Pausado"
            ElseIf cmbstatus.Tag = 1 Then
                cmbstatus.Text = "1-Finalizado"
            Else
                cmbstatus.Text = "0-Activo"
            End If

            ' The follow-up calls run after the connection is closed. Informenos must come after
            ' txtcod, nudur and cmbperiodo are filled, because it reads them.
            CN_Close(CoN)
            CalcularVmonedas()
            Informenos()
            ProcesarDatosPago(txtcod.Text)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Finds a student by aid and returns name, rif and phone joined with "|"; for example, values
    ''' N, R and T give "N|R|T". It returns "" for an empty id, a failed connection, no match or a
    ''' query error, so a caller cannot tell these cases apart.
    ''' </summary>
    Private Function RellenarAlumno(ByVal bfind As String) As String
        If (bfind = "") Then
            Return ""
        ElseIf Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = True Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select anombre,arif,atel FROM alumnos where aid ='" & SqlTexto(bfind) & "';"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                CN_Close(CoN)
                Return MyData.Rows(0).Item("anombre").ToString & "|" & MyData.Rows(0).Item("arif").ToString & "|" & MyData.Rows(0).Item("atel").ToString
            Else
                CN_Close(CoN)
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub btnnuevo_Click(sender As Object, e As System.EventArgs) Handles btnnuevo.Click
        ' Ignored while an edit is open, since btnsave is enabled only between bloqCtrl(False) and
        ' bloqCtrl(True).
        If btnsave.Enabled = True Then Exit Sub
        Pcrea = 0
        bloqCtrl(False)
        txtcod.Text = ""
        Ctrlclear()
        txtcod.Focus()
    End Sub

    Private Sub btneditar_Click(sender As Object, e As System.EventArgs) Handles btneditar.Click
        If btnsave.Enabled = True Then Exit Sub
        ' Needs a loaded course. The code is then locked because it is the UPDATE key.
        If txtcod.Text = "" Then Exit Sub
        Pcrea = 1
        bloqCtrl(False)
        txtcod.ReadOnly = True
        txttitulo.Focus()
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As System.EventArgs) Handles btneliminar.Click
        If btnsave.Enabled = True Then Exit Sub
        If txtcod.Text = "" Then Exit Sub

        ' Any count above 0 in lblalumnos blocks deletion.
        If Val(lblalumnos.Text) > 0 Then
            MsgBox("¡No puede eliminar un Curso,mientras tenga Alumnos Inscritos!", MsgBoxStyle.Exclamation, "Cursos")
        Else
            ' The MsgBox result is held as text, and Val turns it back into its number for the
            ' comparison with MsgBoxResult.No.
            Dim vb As String = MsgBox("¿Desea Eliminar este Curso (" & txtcod.Text & ")", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Curso")
            If Val(vb) = MsgBoxResult.No Then Exit Sub
            ' HRespA is cleared before Seguro(36, "") is called, and the DELETE runs only if
            ' HRespA is True afterward.
            HRespA = False
            Seguro(36, "")
            If HRespA = True Then
                ' Deletes by code only. On success the form is cleared, the list refreshed and the
                ' list tab shown; on failure the course stays loaded.
                If CrearVarios("DELETE FROM cursos where codcurso ='" & SqlTexto(txtcod.Text) & "'", 0) = True Then
                    MsgBox("¡Curso Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Cursos")
                    Ctrlclear()
                    ListarCursos()
                    TabControl1.SelectTab(0)
                Else
                    MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
                End If
            End If
        End If
    End Sub

    Private Sub ImprimirListadoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImprimirListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' maximoTotal is set to the last row index before printing starts at row 0.
        maximoTotal = db1.Rows.Count - 1
        ImprimirOrdenes(0)
    End Sub


End Class

' Runs the actions of the student form. Toolbar buttons re-raise menu item clicks, Enter walks the
' focus through the student, father and mother fields, and Enter on a parent's ID runs a lookup
' for that parent. TlSave.Enabled is read throughout as a mode switch: searches and deletes run
' only while it is off, and the photo and representative search run only while it is on. LblIdcl
' holds the current student's code, read with Val, and a zero value stops the photo, delete,
' payment, course, email and print commands. The form also opens the search list, payment periods,
' course plans, email and help forms, and prints the student data through a PrintDocument.
Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these three buttons only fires the matching menu item's Click, so the button and the
    ''' menu run the same handler and share its guards.
    ''' </summary>
    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        NuevoClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btneditar_Click(sender As Object, e As EventArgs) Handles btneditar.Click
        EditarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        EliminarClienteToolStripMenuItem.PerformClick()
    End Sub


    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Chr(13) is the carriage return that Enter sends; every KeyPress handler in this file
        ' reacts only to it and lets other keys through untouched.
        If e.KeyChar = Chr(13) Then
            If txtsearch.Text = "" Then
                Exit Sub
            Else
                ' No search is run while TlSave is enabled, so the values on the form are left as
                ' they are until that mode ends.
                If TlSave.Enabled = True Then
                    Exit Sub
                Else
                    ' The label's caption picks the search mode by exact text, accent included:
                    ' "Código de Alumno" passes 0 to FindAlumnos, and any other caption passes 1.
                    If lblabuscar.Text = "Código de Alumno" Then
                        FindAlumnos(txtsearch.Text, 0)
                    Else
                        FindAlumnos(txtsearch.Text, 1)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub BTNSEARCH_Click(sender As Object, e As EventArgs) Handles BTNSEARCH.Click
        ' Going through the menu item means the TlSave check in its handler also applies to this
        ' button.
        BuscarAlumnoF4ToolStripMenuItem.PerformClick()

    End Sub

    Private Sub btnrepresenta_Click(sender As Object, e As EventArgs) Handles btnDadrepresenta.Click
        ' This is the reverse of the student search: the representative search opens only while
        ' TlSave is enabled. lp1 and chkopcion are set before the modal ShowDialog so the list
        ' opens with these captions.
        If TlSave.Enabled = False Then Exit Sub
        listaAlumnos.lp1.Text = "Busqueda de Representantes"
        listaAlumnos.chkopcion.Text = "Agregar Resultados en Alumnos 2"
        listaAlumnos.ShowDialog()
    End Sub


    ''' <summary>
    ''' Enter moves through the student fields in this order: name, RIF, address, phone, email,
    ''' birthplace, birth date, representative, allergies, blood, sex, observations, nationality,
    ''' then TabControl1.
    ''' </summary>
    Private Sub txtnombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAluNombre.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAlurif.Focus()
        End If
    End Sub

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAlurif.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAludir.Focus()
        End If
    End Sub

    Private Sub txtdate1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAludatenac.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbrepresenta.Focus()
        End If
    End Sub

    Private Sub cmbrepresenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbrepresenta.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAlumalergic.Focus()
        End If
    End Sub

    Private Sub txtAlumalergic_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAlumalergic.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbalumblod.Focus()
        End If
    End Sub

    Private Sub cmbalumblod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbalumblod.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbsexalum.Focus()
        End If
    End Sub

    Private Sub cmbsexalum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbsexalum.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAluobserva.Focus()
        End If
    End Sub

    Private Sub txtAluobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAluobserva.KeyPress
        If e.KeyChar = Chr(13) Then
            txtalumnacionali.Focus()
        End If
    End Sub

    Private Sub txtalumnacionali_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtalumnacionali.KeyPress
        If e.KeyChar = Chr(13) Then
            TabControl1.Focus()
        End If
    End Sub

    Private Sub txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAludir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAlutel.Focus()
        End If
    End Sub

    Private Sub txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAlutel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAluemail.Focus()
        End If
    End Sub

    Private Sub txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAluemail.KeyPress
        If e.KeyChar = Chr(13) Then
            txtalulugarnac.Focus()
        End If
    End Sub

    Private Sub txtalulugarnac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtalulugarnac.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAludatenac.Focus()
        End If
    End Sub

    Private Sub txtobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAluobserva.KeyPress
        If e.KeyChar = Chr(13) Then
            txtalumnacionali.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty ID skips the lookup but focus still moves on. Otherwise the typed ID is kept, and
    ''' when FindPapa returns False it is written back. For example, typing 123 with no match leaves
    ''' 123 in the box whatever the lookup did to it.
    ''' </summary>
    Private Sub txtDadci_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadci.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtDadci.Text = "" Then
            Else
                Dim oldDadCi As String = txtDadci.Text
                Dim nodadCi As Boolean = FindPapa(txtDadci.Text, 1)
                If nodadCi = False Then txtDadci.Text = oldDadCi
            End If
            txtDadNombre.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Father fields follow this order: name, phone, address, observations, email, nationality,
    ''' civil status, profession, workplace, work address, position, work phone, birth date,
    ''' religion, other details, and finally the toolbar.
    ''' </summary>
    Private Sub txtDadNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadNombre.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadtel.Focus()
        End If
    End Sub

    Private Sub txtDadtel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadtel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDaddir.Focus()
        End If
    End Sub

    Private Sub txtDaddir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDaddir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadobserva.Focus()
        End If
    End Sub

    Private Sub txtDadobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadobserva.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDademail.Focus()
        End If
    End Sub

    Private Sub txtDademail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDademail.KeyPress
        If e.KeyChar = Chr(13) Then

            txtdadnacionality.Focus()
        End If
    End Sub

    Private Sub txtdadnacionality_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdadnacionality.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbdadedoCivil.Focus()
        End If
    End Sub

    Private Sub cmbdadedoCivil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbdadedoCivil.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadProfesion.Focus()
        End If
    End Sub

    Private Sub txtDadProfesion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadProfesion.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadlugarWork.Focus()

        End If
    End Sub

    Private Sub txtDadlugarWork_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadlugarWork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDaddirwork.Focus()

        End If
    End Sub

    Private Sub txtDaddirwork_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDaddirwork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadCargo.Focus()
        End If
    End Sub

    Private Sub txtDadCargo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadCargo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadtelefonowork.Focus()

        End If
    End Sub

    Private Sub TxtDadTelefoffice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadtelefonowork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdadDatenac.Focus()


        End If
    End Sub

    Private Sub txtdadDatenac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdadDatenac.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadReligion.Focus()
        End If
    End Sub

    Private Sub txtDadReligion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadReligion.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDadOtrosdetails.Focus()
        End If
    End Sub

    Private Sub txtDadOtrosdetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDadOtrosdetails.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the father's ID, using FindMama. The variable named oldDadCi holds the
    ''' mother's typed ID here.
    ''' </summary>
    Private Sub txtmomci_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomCi.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtMomCi.Text = "" Then
            Else
                Dim oldDadCi As String = txtMomCi.Text
                Dim nomomCi As Boolean = FindMama(txtMomCi.Text, 1)
                If nomomCi = False Then txtMomCi.Text = oldDadCi

            End If
            txtMomNombre.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Mother fields follow the same order as the father's, from name through other details, and
    ''' end on ToolStrip1.
    ''' </summary>
    Private Sub txtmomNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomNombre.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomtel.Focus()

        End If
    End Sub

    Private Sub txtmomtel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomtel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomdir.Focus()

        End If
    End Sub

    Private Sub txtmomdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomObserva.Focus()

        End If
    End Sub

    Private Sub txtmomobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomObserva.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomemail.Focus()

        End If
    End Sub

    Private Sub txtmomemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomemail.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomNacionality.Focus()

        End If
    End Sub

    Private Sub txtmomnacionality_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomNacionality.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbMomedoCivil.Focus()

        End If
    End Sub

    Private Sub cmbmomedoCivil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbMomedoCivil.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomprofesion.Focus()

        End If
    End Sub

    Private Sub txtmomProfesion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomprofesion.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomlugarwork.Focus()

        End If
    End Sub

    Private Sub txtmomlugarWork_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomlugarwork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomdirwork.Focus()

        End If
    End Sub

    Private Sub txtmomdirwork_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomdirwork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomcargo.Focus()

        End If
    End Sub

    Private Sub txtmomCargo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomcargo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomtelefonowork.Focus()

        End If
    End Sub

    Private Sub txtmomtelefonowork_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomtelefonowork.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomdatenac.Focus()

        End If
    End Sub

    Private Sub txtmomDatenac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomdatenac.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomreligion.Focus()


        End If
    End Sub

    Private Sub txtmomReligion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomreligion.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmomotrosdetails.Focus()

        End If
    End Sub

    Private Sub txtmomOtrosdetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmomotrosdetails.KeyPress
        If e.KeyChar = Chr(13) Then

            ToolStrip1.Focus()
        End If
    End Sub

    Private Sub btnfoto_Click(sender As Object, e As EventArgs) Handles btnfoto.Click
        ' A photo can be attached only while TlSave is enabled.
        If TlSave.Enabled = False Then
            Exit Sub
        Else
            ' Val reads the leading number of the label, so "" or "abc" give 0 and stop here,
            ' while "15" gives 15. The code becomes the photo's file name, so a photo cannot be
            ' stored before the student has one.
            If Val(LblIdcl.Text) = 0 Then
                MsgBox("¡No Existe un Código asignado para este Alumno", vbExclamation, "Debe existir un codigo antes de añadir la Foto")
                Exit Sub
            End If
            Dim dialog As New OpenFileDialog
            dialog.Title = "Seleccionar Imagen Alumno ... "
            ' Only .jpg, .png and .gif files are offered, yet the saved copy below always takes a
            ' .jpg name.
            dialog.Filter = "Imagenes (*.Jpg,Png,Gif) |*.jpg; *.png; *.gif"
            Try
                If dialog.ShowDialog = DialogResult.OK Then
                    ' The target is RutaMain & EmpFolder & "Data\Fotos\" & code & ".jpg", for
                    ' example ...Data\Fotos\15.jpg. ReturnImage on the next step and
                    ' EliminarImagen use the same folder and name.
                    Dim Converted As Boolean = CambiarImagePr(dialog.FileName, 100, 100, RutaMain.ToString & EmpFolder & "Data\Fotos\" & LblIdcl.Text & ".jpg")
                    If Converted Then
                        ' The picture box is reloaded from the saved file, so it shows what was
                        ' written to disk rather than the picked source.
                        pbpicture.Image = ReturnImage(LblIdcl.Text, RutaMain.ToString & EmpFolder & "Data\Fotos\", ".jpg")
                        MsgBox("¡Imagen asociada a producto satisfactoriamente!", vbInformation, "Imagen Asociada")
                    Else
                        MsgBox("¡No se puede Asociar la Imagen al Alumno seleccionado " & LblIdcl.Text & "!", vbExclamation, "Imagen de producto")
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                ' Errors from the dialog, the conversion or the reload are shown in a message box,
                ' and the form stays open.
                MsgBox(ex.Message, vbExclamation, "Imagen de producto")
            End Try
        End If


    End Sub

    Private Sub EliminarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarClienteToolStripMenuItem.Click
        ' Deleting is refused in three cases: while TlSave is enabled, when there is no code, or
        ' when LblRetirado is showing.
        If TlSave.Enabled = True Then
            Exit Sub
        End If
        If Val(LblIdcl.Text) = 0 Then Exit Sub

        If LblRetirado.Visible Then Exit Sub

        MsgBox("¡Al Eliminar un alumno se eliminaran todos sus periodos de Pago y planes de cursos!", vbExclamation, "Advertencia Importante")
        ' MsgBox returns a MsgBoxResult that is stored here as text, "6" for Yes or "7" for No.
        ' The confirmation shows the code and only the first 30 characters of the name.
        Dim YesNo As String = MsgBox("¿Desea Eliminar este Alumno?" & vbCrLf & "#" & LblIdcl.Text & "," & Microsoft.VisualBasic.Left(txtAluNombre.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar Alumno")
        'verificar que no tenga saldo a favor
        Dim totalBs_a_favor As Double = CheckSaldoAFavor()
        ' The balance check runs before the answer is looked at, so a positive balance ends the
        ' handler whichever button was chosen. A balance of zero or less passes on to the answer
        ' check.
        If totalBs_a_favor > 0 Then
            MsgBox("No se puede eliminar este Alumno ya que posee un saldo a Favor!", vbQuestion + vbYesNo, "Alumno con saldo a favor")
            Exit Sub
        End If

        ' 7 is the No result, and the string "7" compares equal to it after conversion.
        If YesNo = 7 Then Exit Sub
        ' HRespA is cleared before Seguro(47, "") so that only a True present after this call lets
        ' the delete go ahead.
        HRespA = False
        Seguro(47, "")
        If HRespA Then
            ' The photo, pdeuda_per periods and curso_deuda plans are removed only after this delete
            ' reports success. A failed delete leaves all of them in place.
            If CrearVarios("DELETE FROM alumnos where aid=" & Val(LblIdcl.Text), 0) Then
                MsgBox("¡Alumno Eliminado Satisfactoriamente!", vbInformation, "Eliminación de Alumnos")
                EliminarImagen()
                CrearVarios("delete from pdeuda_per WHERE pid=" & Val(LblIdcl.Text), 1) 'eliminares sus pagos de periodos en esta empresa
                CrearVarios("delete from curso_deuda WHERE oid=" & Val(LblIdcl.Text), 1) 'eliminares sus cursoas del plan de cursos programados en esta empresa
                Mi_cargaAlumnos(False)
            Else
                MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the student's .jpg existed and was deleted. It returns False when
    ''' there is no file or when the delete throws. The delete handler ignores the result, so a
    ''' photo left behind does not undo the student delete.
    ''' </summary>
    Private Function EliminarImagen() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\Fotos\" & LblIdcl.Text & ".jpg") Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\Fotos\" & LblIdcl.Text & ".jpg")
                EliminarImagen = True

            Else
                EliminarImagen = False

            End If
        Catch ex As Exception
            EliminarImagen = False
        End Try
    End Function

    Private Sub BuscarAlumnoF4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarAlumnoF4ToolStripMenuItem.Click
        ' Student search is refused while TlSave is enabled, the opposite of the representative
        ' search.
        If TlSave.Enabled = True Then
            Exit Sub
        End If
        listaAlumnos.lp1.Text = "Busqueda de Alumnos"
        listaAlumnos.chkopcion.Text = "Agregar Resultados en Alumnos 2"
        listaAlumnos.ShowDialog()
    End Sub

    Private Sub cmdcontrolperiodo_Click(sender As Object, e As EventArgs) Handles cmdcontrolperiodo.Click
        If Val(LblIdcl.Text) = 0 Then Exit Sub
        ' The numeric code is handed to BuscarAlumno before Show, and the form opens as a
        ' non-modal MDI child of Main.
        ControlPagosPerid.BuscarAlumno(Val(LblIdcl.Text), 0)
        ControlPagosPerid.MdiParent = Main
        ControlPagosPerid.Show()
    End Sub

    Private Sub cmdcontrolcursos_Click(sender As Object, e As EventArgs) Handles cmdcontrolcursos.Click
        If Val(LblIdcl.Text) = 0 Then Exit Sub
        ' BUSCAR_Cursos gives the number of open courses of the student: none opens the control
        ' with the student loaded (to enrol), one opens its plan (FindPlanCurso loads the
        ' student), several are listed to choose from.
        Dim elim As Short = BUSCAR_Cursos(LblIdcl.Text)
        ' In this branch lblidcl is filled before FindAlumnos and FindPlanCurso run. The next
        ' branch fills it only after FindPlanCurso.
        If elim = 0 Then
            'si existen cursos asignados
            ControlPagoCursos.lblidcl.Text = LblIdcl.Text
            ControlPagoCursos.FindAlumnos(LblIdcl.Text, 0)
            ControlPagoCursos.FindPlanCurso(LblIdcl.Text, 0, 1, True)
            ControlPagoCursos.MdiParent = Main
            ControlPagoCursos.Show()
        ElseIf elim = 1 Then
            'si existen pero no hay cursos generados o programados para elalumno
            ControlPagoCursos.FindPlanCurso(LblIdcl.Text, 0, 1, True)
            ControlPagoCursos.lblidcl.Text = LblIdcl.Text
            ControlPagoCursos.MdiParent = Main
            ControlPagoCursos.Show()
        Else
            'no existen cursos guardados, necesitas guardarlos
            ListadeCursos.BTNACCION.Tag = "cursos"
            ListadeCursos.lblidcl.Text = LblIdcl.Text
            ListadeCursos.eListarMisCursos(LblIdcl.Text, 0)

            ListadeCursos.ShowDialog()
        End If
    End Sub

    Private Sub bt1_Click(sender As Object, e As EventArgs) Handles bt1.Click
        ' lblcomof is set by the three radio buttons. Any caption other than "Representante" or
        ' "Cliente" falls to the student search. Unlike the other openings of listaAlumnos, this
        ' uses the non-modal Show.
        If lblcomof.Text = "Representante" Then
            listaAlumnos.lp1.Text = "Busqueda de Representantes"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Alumnos F1"
            listaAlumnos.Show()
        ElseIf lblcomof.Text = "Cliente" Then
            listaAlumnos.lp1.Text = "Busqueda de Clientes"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Alumnos F1"
            listaAlumnos.Show()
        Else
            listaAlumnos.lp1.Text = "Busqueda de Alumnos"
            listaAlumnos.chkopcion.Text = "Agregar Resultados a Alumnos F1"
            listaAlumnos.Show()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a radio button loses its check, so this handler also runs for
    ''' the button being deselected.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        lblcomof.Text = "Representante"
        hacer1()

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        lblcomof.Text = "Cliente"
        hacer1()

    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        lblcomof.Text = "Alumno"
        hacer1()


    End Sub

    ''' <summary>
    ''' Enables bt1 and fills the lf1/lf11 pair with the RIF and name for the chosen kind.
    ''' Representante copies lblrifrep and lblrepresenta, Alumno copies the student's RIF and name,
    ''' and Cliente blanks both.
    ''' </summary>
    Private Sub hacer1()
        bt1.Enabled = True
        If lblcomof.Text = "Cliente" Then
            lf1.Text = ""
            lf11.Text = ""
        ElseIf lblcomof.Text = "Representante" Then
            lf1.Text = lblrifrep.Text
            lf11.Text = lblrepresenta.Text
        Else
            lf1.Text = txtAlurif.Text
            lf11.Text = txtAluNombre.Text
        End If
    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' Opens help on the "col_alumnos" topic.
        Showhelp1("col_alumnos", "")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If Val(LblIdcl.Text) = 0 Then Exit Sub

        'enviar correo 
        If txtAluemail.Text = "" And txtDademail.Text = "" And txtMomemail.Text = "" Then
            MsgBox("¡No existen correos Electrónicos registrados!", vbInformation, "Correo Electrónico no definido")
            Exit Sub
        End If


        enviarcorreo.TextBox1.Text = "Enviado desde " & NombreEmpresa.ToString

        enviarcorreo.TextBox2.Text = ""

        enviarcorreo.TextBox3.Text = "Notificación desde: " & vbCrLf & NombreEmpresa.ToString & vbCrLf & RifEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf

        enviarcorreo.txtrecip.Text = txtAluemail.Text & ";" & txtDademail.Text & ";" & txtMomemail.Text
        enviarcorreo.txtrecip.Focus()

        enviarcorreo.ShowDialog()

    End Sub

    Private Sub ImprimirDatosDelAlumnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirDatosDelAlumnoToolStripMenuItem.Click

        If Val(LblIdcl.Text) = 0 Then Exit Sub
        ' Page1 and ItemsImpresos are reset before each job so that a new print does not carry on
        ' from values left by the last one.
        Page1 = 1 : ItemsImpresos = 0

        ImprimirOrdenes()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ImprimirDatosDelAlumnoToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Only i = 0, the default, does anything. Any other value returns without printing.
    ''' </summary>
    Private Sub ImprimirOrdenes(Optional i As Short = 0)
        Dim pageSettings As New Printing.PageSettings()
        Dim dialogPrint = New PrintDialog() ' prepara la impresion
        ' UseEXDialog shows the newer Windows print dialog instead of the older style.
        dialogPrint.UseEXDialog = True

        If i = 0 Then
            Dim printDoc As New Printing.PrintDocument
            Dim myResult As Windows.Forms.DialogResult
            Try
                printDoc.DefaultPageSettings = pageSettings

                dialogPrint.Document = printDoc
                myResult = dialogPrint.ShowDialog()
                If myResult = Windows.Forms.DialogResult.OK Then

                    ' A new PrintDocument is made on each call, and the PrintPage handler is added
                    ' only after OK. Each job therefore gets exactly one handler, and cancelling
                    ' the dialog prints nothing.
                    AddHandler printDoc.PrintPage, AddressOf Imprime_Detalle
                    printDoc.DefaultPageSettings.Landscape = False
                    ' StandardPrintController sends the pages without the progress dialog that the
                    ' default controller shows.
                    printDoc.PrintController = New Printing.StandardPrintController()
                    printDoc.Print()
                End If

            Catch ex As Exception

                ' Printer or page errors are shown in a message box and do not escape the handler.
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub
End Class

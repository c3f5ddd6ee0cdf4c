' Saves the student edit form when the save tool is clicked. The handler first checks the required
' student fields and the fields of the chosen representative, and it settles who is billed by
' default. It then either creates records (Var_modifica = 0) or updates them, writing mother,
' father and student in that order. The student row takes lblMomID and lblDadid as they stand
' after the parent steps have run. Free text is passed through TextoSql before it is spliced into
' the inline SQL, and on success the form is locked and navigation is enabled again.
Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check below runs before any database write. A failed check shows a message, moves
    ''' focus to the offending control where there is one, and exits, so nothing is saved. The
    ''' checks compare with "", so a field holding only spaces passes.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles TlSave.Click

        If txtAluNombre.Text = "" Then
            MsgBox("¡Es necesario un Nombre de Alumno!", vbExclamation, "Alumnos")
            txtAluNombre.Focus()
            Exit Sub
        End If
        If txtAlurif.Text = "" Then
            MsgBox("¡Es necesario un Numero de Cédula o Cédula Escular del alumno!", vbExclamation, "Datos incompletos del alumno")
            txtAlurif.Focus()
            Exit Sub
        End If
        If txtalulugarnac.Text = "" Then
            MsgBox("¡Escriba el lugar de Nacimiento del Alumno!", vbExclamation, "Datos incompletos del alumno")
            txtalulugarnac.Focus()
            Exit Sub
        End If
        Dim fac As Int16
        Dim continue0 As Boolean = True
        ' Only the representative chosen in cmbrepresenta has required contact fields. "Alumno"
        ' needs the student's address and phone, "Madre" or "Padre" needs that parent's name,
        ' cédula, address and phone, and any other text stops the save. The other parent may be
        ' left blank.
        If cmbrepresenta.Text = "Alumno" Then
            If txtAludir.Text = "" Then
                MsgBox("¡Es necesaria la dirección del Alumno!", vbExclamation, "Datos incompletos del alumno")
                txtAludir.Focus()
                Exit Sub
            End If
            If txtAlutel.Text = "" Then
                MsgBox("¡Escriba los Numeros de Teléfono del Alumno!", vbExclamation, "Datos incompletos del alumno")
                txtAlutel.Focus()
                Exit Sub
            End If
            continue0 = False
        ElseIf cmbrepresenta.Text = "Madre" Then
            If txtMomNombre.Text = "" Then
                MsgBox("¡Es necesario un Nombre del Representante!", vbExclamation, "Representantes")
                txtMomNombre.Focus()
                Exit Sub
            End If
            If txtMomCi.Text = "" Then
                MsgBox("¡Es necesario un Numero de Cédula del Representante!", vbExclamation, "Representantes")
                txtMomCi.Focus()
                Exit Sub
            End If
            If txtMomdir.Text = "" Then
                MsgBox("¡Es necesaria la dirección del Representante!", vbExclamation, "Representantes")
                txtMomdir.Focus()
                Exit Sub
            End If
            If txtMomtel.Text = "" Then
                MsgBox("¡Escriba los Numeros de Teléfono del Representante!", vbExclamation, "Representantes")
                txtMomtel.Focus()
                Exit Sub
            End If
        ElseIf cmbrepresenta.Text = "Padre" Then
            If txtDadNombre.Text = "" Then
                MsgBox("¡Es necesario un Nombre del Representante!", vbExclamation, "Representantes")
                txtDadNombre.Focus()
                Exit Sub
            End If
            If txtDadci.Text = "" Then
                MsgBox("¡Es necesario un Numero de Cédula del Representante!", vbExclamation, "Representantes")
                txtDadci.Focus()
                Exit Sub
            End If
            If txtDaddir.Text = "" Then
                MsgBox("¡Es necesaria la dirección del Representante!", vbExclamation, "Representantes")
                txtDaddir.Focus()
                Exit Sub
            End If
            If txtDadtel.Text = "" Then
                MsgBox("¡Escriba los Numeros de Teléfono del Representante!", vbExclamation, "Representantes")
                txtDadtel.Focus()
                Exit Sub
            End If
        Else
            MsgBox("¡Debe definir un representante para el alumno!", vbExclamation, "Falta el Representante")
            Exit Sub
        End If
        ' Default billing is filled in only when lf1 is still empty, so a billing party picked
        ' earlier is kept. With "Representante", "Padre" uses the father and every other choice
        ' uses the mother. So if the representative is "Alumno" and the mother's cédula is blank,
        ' lf1 stays empty and the check below stops the save.
        If lblcomof.Text = "Representante" And lf1.Text = "" Then
            If cmbrepresenta.Text = "Padre" Then
                lf1.Text = txtDadci.Text
                lf11.Text = txtDadNombre.Text.ToUpper
            Else
                lf1.Text = txtMomCi.Text
                lf11.Text = txtMomNombre.Text.ToUpper
            End If
        ElseIf lblcomof.Text = "Cliente" And lf1.Text = "" Then
            ' Billing to a client cannot be filled in from the form, so lf1 must already hold a
            ' chosen client.
            MsgBox("¡No se ha asignado un nombre de cliente para facturar!", vbExclamation, "Facturar por defecto a Cliente Actual")
            Exit Sub
        ElseIf lblcomof.Text = "Alumno" And lf1.Text = "" Then
            lf1.Text = txtAlurif.Text
            lf11.Text = txtAluNombre.Text.ToUpper
        End If
        ' Catches the cases left empty above, for example representative billing taken from a
        ' blank mother's cédula, or an lblcomof text that matches none of the three options.
        If lf1.Text = "" Then
            MsgBox("¡Debe Seleccionar a nombre de quien se facturará de manera predeterminada!", vbExclamation, "Datos incompletos del alumno")
            bt1.Focus()
            Exit Sub
        End If
        ' Billing code stored with the student: 0 for Representante, 1 for Cliente, and 2 for
        ' Alumno or any other label text.
        If lblcomof.Text = "Representante" Then
            fac = 0
        ElseIf lblcomof.Text = "Cliente" Then
            fac = 1
        Else
            fac = 2
        End If

        'crear
        If Var_modifica = 0 Then
            ' A mother with no ID yet but with both cédula and name is inserted with sex code 2.
            ' The record is then looked up by cédula (mode 1), and that lookup fills the form from
            ' the new row. Without a cédula or name the mother is skipped entirely.
            If Val(lblMomID.Text) = 0 And txtMomCi.Text <> "" And txtMomNombre.Text <> "" Then
                'madre
                If CrearRepresentantesNew(0, txtMomNombre.Text, txtMomCi.Text, txtMomObserva.Text, txtMomdir.Text, txtMomtel.Text, txtMomemail.Text, txtmomtelefonowork.Text, 0, 0, 2, txtmomNacionality.Text, DevCivilINT(cmbMomedoCivil.Text), txtmomprofesion.Text, txtmomlugarwork.Text, txtmomdirwork.Text, txtmomcargo.Text, txtmomreligion.Text, Val(0), txtmomotrosdetails.Text, txtMomdatenac.Value, 0) = True Then
                    FindMama(txtMomCi.Text, 1)
                End If
            Else
                ' An existing mother is overwritten in full. The cédula loses dashes and dots, so
                ' "V-12.345.678" is stored as "V12345678". afac1, afac2, rppal and rotr1 are reset
                ' to 0 on every save.
                If Val(lblMomID.Text) > 0 And txtMomCi.Text <> "" And txtMomNombre.Text <> "" Then
                    'MOM
                    CrearVarios("Update representantes set rnombre='" & TextoSql(txtMomNombre.Text) & "',rrif='" & TextoSql(Replace(Replace(txtMomCi.Text, "-", ""), ".", "")) & "',robserva ='" & TextoSql(txtMomObserva.Text) & "',rdir='" & TextoSql(txtMomdir.Text) & "',rtel='" & TextoSql(txtMomtel.Text) & "',remail='" & TextoSql(txtMomemail.Text) & "',rprc='" & TextoSql(txtmomtelefonowork.Text) & "',afac1='0',afac2='0',rsexo=2,rnacionalidad='" & TextoSql(txtmomNacionality.Text) & "',rcivil=" & DevCivilINT(cmbMomedoCivil.Text) & ",rprofesion='" & TextoSql(txtmomprofesion.Text) & "',rlugar='" & TextoSql(txtmomlugarwork.Text) & "',rworkaddres='" & TextoSql(txtmomdirwork.Text) & "',rcargo='" & TextoSql(txtmomcargo.Text) & "',rreligion='" & TextoSql(txtmomreligion.Text) & "',rppal=" & Val(0) & ",rdetailsmore='" & TextoSql(txtmomotrosdetails.Text) & "',rdatenac='" & FechaFormatedYMD(txtMomdatenac.Value) & "',rotr1=0 where rid=" & Val(lblMomID.Text) & ";", 0)
                End If
            End If

            ' Same rule for the father, inserted with sex code 1 and then looked up by his cédula.
            If Val(lblDadid.Text) = 0 And txtDadci.Text <> "" And txtDadNombre.Text <> "" Then
                'dad
                If CrearRepresentantesNew(0, txtDadNombre.Text, txtDadci.Text, txtDadobserva.Text, txtDaddir.Text, txtDadtel.Text, txtDademail.Text, txtDadtelefonowork.Text, 0, 0, 1, txtdadnacionality.Text, DevCivilINT(cmbdadedoCivil.Text), txtDadProfesion.Text, txtDadlugarWork.Text, txtDaddirwork.Text, txtDadCargo.Text, txtDadReligion.Text, Val(0), txtDadOtrosdetails.Text, txtdadDatenac.Value, 0) = True Then
                    FindPapa(txtDadci.Text, 1)
                End If

            Else
                ' Full overwrite of an existing father, with the same cédula cleanup and reset
                ' columns as the mother's update.
                If Val(lblDadid.Text) > 0 And txtDadci.Text <> "" And txtDadNombre.Text <> "" Then
                    CrearVarios("Update representantes set rnombre='" & TextoSql(txtDadNombre.Text) & "',rrif='" & TextoSql(Replace(Replace(txtDadci.Text, "-", ""), ".", "")) & "',robserva ='" & TextoSql(txtDadobserva.Text) & "',rdir='" & TextoSql(txtDaddir.Text) & "',rtel='" & TextoSql(txtDadtel.Text) & "',remail='" & TextoSql(txtDademail.Text) & "',rprc='" & TextoSql(txtDadtelefonowork.Text) & "',afac1='0',afac2='0',rsexo=1,rnacionalidad='" & TextoSql(txtdadnacionality.Text) & "',rcivil=" & DevCivilINT(cmbdadedoCivil.Text) & ",rprofesion='" & TextoSql(txtDadProfesion.Text) & "',rlugar='" & TextoSql(txtDadlugarWork.Text) & "',rworkaddres='" & TextoSql(txtDaddirwork.Text) & "',rcargo='" & TextoSql(txtDadCargo.Text) & "',rreligion='" & TextoSql(txtDadReligion.Text) & "',rppal=" & Val(0) & ",rdetailsmore='" & TextoSql(txtDadOtrosdetails.Text) & "',rdatenac='" & FechaFormatedYMD(txtdadDatenac.Value) & "',rotr1=0 where rid=" & Val(lblDadid.Text) & ";", 0)
                End If
            End If

            ' Representative code: 1 stores the student's cédula, 2 the father's, and any other
            ' value the mother's (as llenarRepresentaX).
            Dim hc As Integer = DevRepresentaINT(cmbrepresenta.Text)
            ' Representative cédula for the new student: code 1 takes the student's own cédula,
            ' code 2 the father's, and anything else the mother's.
            If hc = 1 Then
                lblrifrep.Text = txtAlurif.Text
            ElseIf hc = 2 Then
                lblrifrep.Text = txtDadci.Text
            Else
                lblrifrep.Text = txtMomCi.Text
            End If

            ' Parent IDs are read from the labels only now, after the parent steps above. The
            ' billing name and cédula are upper-cased. If the insert fails the handler exits
            ' before the form is locked, so the user can correct the data and save again.
            If CrearNuevoAlumno(0, txtAluNombre.Text, txtAlurif.Text, txtAludir.Text, txtAlutel.Text, txtAluemail.Text, txtAluobserva.Text, Val(0), fac, Val(lblMomID.Text), Val(lblDadid.Text), "", Val(0), lf11.Text.ToUpper, lf1.Text.ToUpper, "", "", "", hc, lblrifrep.Text, txtAludatenac.Text, txtAlumalergic.Text, DevBloodINT(cmbalumblod.Text), DevSexoINT(cmbsexalum.Text), txtalumnacionali.Text, txtalulugarnac.Text) = True Then
                MsgBox("¡Alumno Almacenado satisfactoriamente!", vbInformation, "Alumnos")
                ' Reloads the new student, by cédula (mode 1) when one is present, otherwise by
                ' name (mode 2).
                If txtAlurif.Text <> Nothing Then
                    FindAlumnos(txtAlurif.Text, 1)
                Else
                    FindAlumnos(txtAluNombre.Text, 2)
                End If
            Else
                MsgBox("¡No se pudo Crear el Alumno!", vbCritical, "Error al Crear Nuevo Alumno")
                Exit Sub
            End If

            ' modificar 
        Else
            ' Editing an existing student repeats the parent rules of the create path.
            If Val(lblMomID.Text) = 0 And txtMomCi.Text <> "" And txtMomNombre.Text <> "" Then
                'madre
                If CrearRepresentantesNew(0, txtMomNombre.Text, txtMomCi.Text, txtMomObserva.Text, txtMomdir.Text, txtMomtel.Text, txtMomemail.Text, txtmomtelefonowork.Text, 0, 0, 2, txtmomNacionality.Text, DevCivilINT(cmbMomedoCivil.Text), txtmomprofesion.Text, txtmomlugarwork.Text, txtmomdirwork.Text, txtmomcargo.Text, txtmomreligion.Text, Val(0), txtmomotrosdetails.Text, txtMomdatenac.Value, 0) = True Then
                    FindMama(txtMomCi.Text, 1)
                End If
            Else
                ' Unlike the create path, a successful mother update here is followed by a reload
                ' of that mother.
                If Val(lblMomID.Text) > 0 And txtMomCi.Text <> "" And txtMomNombre.Text <> "" Then
                    'MOM
                    If CrearVarios("Update representantes set rnombre='" & TextoSql(txtMomNombre.Text) & "',rrif='" & TextoSql(Replace(Replace(txtMomCi.Text, "-", ""), ".", "")) & "',robserva ='" & TextoSql(txtMomObserva.Text) & "',rdir='" & TextoSql(txtMomdir.Text) & "',rtel='" & TextoSql(txtMomtel.Text) & "',remail='" & TextoSql(txtMomemail.Text) & "',rprc='" & TextoSql(txtmomtelefonowork.Text) & "',afac1='0',afac2='0',rsexo=2,rnacionalidad='" & TextoSql(txtmomNacionality.Text) & "',rcivil=" & DevCivilINT(cmbMomedoCivil.Text) & ",rprofesion='" & TextoSql(txtmomprofesion.Text) & "',rlugar='" & TextoSql(txtmomlugarwork.Text) & "',rworkaddres='" & TextoSql(txtmomdirwork.Text) & "',rcargo='" & TextoSql(txtmomcargo.Text) & "',rreligion='" & TextoSql(txtmomreligion.Text) & "',rppal=" & Val(0) & ",rdetailsmore='" & TextoSql(txtmomotrosdetails.Text) & "',rdatenac='" & FechaFormatedYMD(txtMomdatenac.Value) & "',rotr1=0 where rid=" & Val(lblMomID.Text) & ";", 0) = True Then
                        ' Reloads by ID (mode 0) rather than by cédula, because the row already
                        ' exists.
                        FindMama(Val(lblMomID.Text), 0)
                    End If
                End If
            End If

            ' Same father rule as in the create path: insert when there is no ID but both cédula
            ' and name are given.
            If Val(lblDadid.Text) = 0 And txtDadci.Text <> "" And txtDadNombre.Text <> "" Then
                'dad
                If CrearRepresentantesNew(0, txtDadNombre.Text, txtDadci.Text, txtDadobserva.Text, txtDaddir.Text, txtDadtel.Text, txtDademail.Text, txtDadtelefonowork.Text, 0, 0, 1, txtdadnacionality.Text, DevCivilINT(cmbdadedoCivil.Text), txtDadProfesion.Text, txtDadlugarWork.Text, txtDaddirwork.Text, txtDadCargo.Text, txtDadReligion.Text, Val(0), txtDadOtrosdetails.Text, txtdadDatenac.Value, 0) = True Then
                    FindPapa(txtDadci.Text, 1)
                End If

            Else
                ' On a successful father update the father is reloaded by ID, mirroring the
                ' mother's branch.
                If Val(lblDadid.Text) > 0 And txtDadci.Text <> "" And txtDadNombre.Text <> "" Then
                    'DAD
                    If CrearVarios("Update representantes set rnombre='" & TextoSql(txtDadNombre.Text) & "',rrif='" & TextoSql(Replace(Replace(txtDadci.Text, "-", ""), ".", "")) & "',robserva ='" & TextoSql(txtDadobserva.Text) & "',rdir='" & TextoSql(txtDaddir.Text) & "',rtel='" & TextoSql(txtDadtel.Text) & "',remail='" & TextoSql(txtDademail.Text) & "',rprc='" & TextoSql(txtDadtelefonowork.Text) & "',afac1='0',afac2='0',rsexo=1,rnacionalidad='" & TextoSql(txtdadnacionality.Text) & "',rcivil=" & DevCivilINT(cmbdadedoCivil.Text) & ",rprofesion='" & TextoSql(txtDadProfesion.Text) & "',rlugar='" & TextoSql(txtDadlugarWork.Text) & "',rworkaddres='" & TextoSql(txtDaddirwork.Text) & "',rcargo='" & TextoSql(txtDadCargo.Text) & "',rreligion='" & TextoSql(txtDadReligion.Text) & "',rppal=" & Val(0) & ",rdetailsmore='" & TextoSql(txtDadOtrosdetails.Text) & "',rdatenac='" & FechaFormatedYMD(txtdadDatenac.Value) & "',rotr1=0 where rid=" & Val(lblDadid.Text) & ";", 0) = True Then
                        FindPapa(Val(lblDadid.Text), 0)
                    End If
                End If
            End If

            ' Choose(code + 1, mother, student, father) picks the stored representative cédula.
            ' Code 0 gives the mother's, 1 the student's and 2 the father's; any other code gives
            ' Nothing, which TextoSql turns into an empty string. Allergy text is not passed
            ' through TextoSql: apostrophes become ´ and the text is cut to 50 characters before
            ' escaping. aprnombre2 and aprc2 are always cleared, and the row is matched on
            ' LblIdcl.
            If CrearVarios("Update alumnos Set arif ='" & TextoSql(Replace(Replace(txtAlurif.Text, "-", ""), ".", "")) & "',anombre ='" & TextoSql(txtAluNombre.Text) & "',aoberva ='" & TextoSql(txtAluobserva.Text) & "',adir ='" & TextoSql(txtAludir.Text) & "',atel='" & TextoSql(txtAlutel.Text) & "',aemail ='" & TextoSql(txtAluemail.Text) & "',afac1='" & fac & "',apr1=" & Val(lblMomID.Text) & ",apr2=" & Val(lblDadid.Text) & ",aprnombre1 ='" & TextoSql(lf11.Text.ToUpper) & "',aprnombre2 ='',aprc1 ='" & TextoSql(lf1.Text.ToUpper) & "',aprc2 ='',atime=" & DevRepresentaINT(cmbrepresenta.Text) & ",arrif ='" & TextoSql(Choose(DevRepresentaINT(cmbrepresenta.Text) + 1, txtMomCi.Text, txtAlurif.Text, txtDadci.Text)) & "',afechanac='" & FechaFormatedYMD(txtAludatenac.Text) & "',aalergic='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Strings.Left(Replace(txtAlumalergic.Text, "'", "´"), 50)) & "',ablood=" & DevBloodINT(cmbalumblod.Text) & ",asexo=" & DevSexoINT(cmbsexalum.Text) & ",anacionalidad='" & TextoSql(txtalumnacionali.Text) & "',alugarnac='" & TextoSql(txtalulugarnac.Text) & "' where aid=" & Val(LblIdcl.Text) & ";", 0) = True Then
                ' The student is reloaded by ID (mode 0) before the success message is shown.
                FindAlumnos(LblIdcl.Text, 0)
                MsgBox("¡Alumnos Modificado satisfactoriamente!", vbInformation, "Alumnos")
            Else
                ' On failure the handler exits here, leaving save and cancel enabled so the edit
                ' can be retried.
                MsgBox("¡No se pudo Modificar el Alumno!", vbCritical, "Error al Modificar Alumno")
                Exit Sub
            End If
        End If
        ' Reached only after a successful create or update. Save and cancel are turned off, the
        ' student fields are locked, and the new, edit, delete and search controls are enabled
        ' again.
        TlSave.Enabled = False
        tlcancel.Enabled = False
        tlcancel.Enabled = False
        TlSave.Enabled = False
        LockAlumno(True)
        NuevoClienteToolStripMenuItem.Enabled = True
        EditarClienteToolStripMenuItem.Enabled = True
        EliminarClienteToolStripMenuItem.Enabled = True
        btneditar.Enabled = True
        btneliminar.Enabled = True
        btnnuevo.Enabled = True
        BTNSEARCH.Enabled = True
        txtsearch.Enabled = True

    End Sub

    ''' <summary>
    ''' Single quotes are dropped, not escaped, before MySqlHelper escapes what is left, so "O'Neil"
    ''' is stored as "ONeil". Replace gives Nothing for an empty field, hence the &amp; "".
    ''' </summary>
    Private Shared Function TextoSql(valor As String) As String
        ' Every free-text value in the inline UPDATE statements above passes through here. The
        ' allergy field is the one value escaped directly instead.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(valor, "'", "") & "")
    End Function

End Class

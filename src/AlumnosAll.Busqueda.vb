' Loads one student record from the MySQL alumnos table into the form's controls, then pulls the
' linked father and mother rows from representantes, and switches the form between view and edit
' modes. FindAlumnos is the entry point. It queries into the shared MyData table, clears the form,
' fills it from row 0 and closes the connection. It then calls FindMama and FindPapa, which each
' reopen the connection and replace MyData, so the student row must be read first. LockAlumno,
' LockPapa and LockMama share one flag meaning read-only and give the combos and buttons its
' inverse; the edit and cancel handlers use them to enter and leave edit mode.
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class AlumnosAll
    Inherits Form

    ''' <summary>
    ''' Maps a stored blood-type code from 1 to 8 to its display text, as the inverse of
    ''' DevBloodINT; for example 5 gives "AB Positivo", and 0 or any code outside 1 to 8 gives "No
    ''' definido", which is what the cleared form shows.
    ''' </summary>
    Private Function DevBloodSTR(ByVal dev As Short) As String
        If dev = 1 Then
            Return "A Positivo"
        ElseIf dev = 2 Then
            Return "A Negativo"
        ElseIf dev = 3 Then
            Return "B Positivo"
        ElseIf dev = 4 Then
            Return "B Negativo"
        ElseIf dev = 5 Then
            Return "AB Positivo"
        ElseIf dev = 6 Then
            Return "AB Negativo"
        ElseIf dev = 7 Then
            Return "O Positivo"
        ElseIf dev = 8 Then
            Return "O Negativo"
        Else
            Return "No definido"
        End If
    End Function
    ''' <summary>
    ''' Turns the combo's display text back into a code from 1 to 8; any text not in the list,
    ''' including "No definido", returns 0, so each listed value round-trips through DevBloodSTR.
    ''' </summary>
    Private Function DevBloodINT(ByVal dev As String) As Integer
        If dev = "A Positivo" Then
            Return 1
        ElseIf dev = "A Negativo" Then
            Return 2
        ElseIf dev = "B Positivo" Then
            Return 3
        ElseIf dev = "B Negativo" Then
            Return 4
        ElseIf dev = "AB Positivo" Then
            Return 5
        ElseIf dev = "AB Negativo" Then
            Return 6
        ElseIf dev = "O Positivo" Then
            Return 7
        ElseIf dev = "O Negativo" Then
            Return 8
        Else
            Return 0
        End If
    End Function
    Friend Function FindAlumnos(ByVal bfind As String, ByVal buscaBy As Short) As Boolean
        ' An empty search text returns False before any connection is opened, leaving the form as
        ' it was.
        If bfind = "" Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        ' A fresh table on each call keeps rows from a previous search, or from the parent lookups
        ' that also fill MyData, out of this result.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim seekby As String = ""
        If buscaBy = 0 Then
            seekby = "aid = @bfind"
        ElseIf buscaBy = "2" Then
            seekby = "anombre = @bfind"
        Else
            seekby = "arif = @bfind"
        End If
        MyCommand.CommandText = "select * FROM alumnos where " & seekby & ";"
        ' Clearing first matters because MyCommand is shared with FindPapa and FindMama, which add
        ' their own @bfind.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' When nothing matches, the form is cleared so the previous student's data does not
            ' stay on screen.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Mi_cargaAlumnos(False)
                Return False
            End If
            ' Clearing before loading also resets both parent panels through LimpiarMama and
            ' LimpiarPapa, so a student with no linked parent shows empty parent fields instead of
            ' the previous student's.
            Mi_cargaAlumnos(False)
            Mi_cargaAlumnos(True)
            ' The connection is closed before the follow-up calls because FindMama and FindPapa
            ' open their own through ConectaLe.
            CN_Close(CoN)
            CheckSaldoAFavor()
            ' lblidx1 and lblidx2 now hold apr1 and apr2, and the parents are looked up by rid
            ' (buscaBy 0); a zero id skips the lookup and leaves that panel cleared.
            If Val(lblidx1.Text) > 0 Then FindMama(Val(lblidx1.Text), 0)
            If Val(lblidx2.Text) > 0 Then FindPapa(Val(lblidx2.Text), 0)
            ' Runs after both parent lookups so it can copy the representative's name and id from
            ' whichever panel is already filled.
            llenarRepresentaX()
            Try
                ' The photo is found by student id in the Data\Fotos folder under RutaMain and
                ' EmpFolder, with a .jpg extension; any failure just empties the picture box
                ' instead of failing the search.
                pbpicture.Image = ReturnImage(LblIdcl.Text, RutaMain.ToString & EmpFolder & "Data\Fotos\", ".jpg")
            Catch ex As Exception
                pbpicture.Image = Nothing
            End Try
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' With okfind True, copies row 0 of MyData into the student controls, so MyData must still
    ''' hold the student query result. With False, resets every student control and both parent
    ''' panels to their empty defaults.
    ''' </summary>
    Private Sub Mi_cargaAlumnos(ByVal okfind As Boolean)
        If okfind Then
            LblIdcl.Text = MyData.Rows(0)("aid").ToString
            txtAluNombre.Text = MyData.Rows(0)("anombre").ToString.ToUpper
            ' Dashes and dots are removed so the id shows as plain digits, e.g. "12.345.678"
            ' becomes "12345678", the same form FindPapa and FindMama search by.
            txtAlurif.Text = Replace(Replace(MyData.Rows(0)("arif").ToString, "-", ""), ".", "")
            txtAlutel.Text = MyData.Rows(0)("atel").ToString
            txtAludir.Text = MyData.Rows(0)("adir").ToString
            txtAluemail.Text = MyData.Rows(0)("aemail").ToString.ToLower
            cmbrepresenta.Text = DevRepresentaSTR(Val(MyData.Rows(0)("atime").ToString))
            Dim fecha As Date = Main.LblFecaja.Text
            ' Falls back to the date in Main.LblFecaja when afechanac is missing or not a date, so
            ' the picker always gets a valid value.
            If IsDate(MyData.Rows(0)("afechanac").ToString) Then fecha = FechaFormatedCustomFromYMD(MyData.Rows(0)("afechanac").ToString)
            txtAludatenac.Value = fecha
            ' Holds the representative's id number from arrif, normalized like arif;
            ' llenarRepresentaX uses it to fetch a parent by id number when that panel is empty.
            lblrifrep.Text = Replace(Replace(MyData.Rows(0)("arrif").ToString, "-", ""), ".", "")
            txtalulugarnac.Text = MyData.Rows(0)("alugarnac").ToString
            txtAlumalergic.Text = MyData.Rows(0)("aalergic").ToString
            txtAluobserva.Text = MyData.Rows(0)("aoberva").ToString
            txtalumnacionali.Text = MyData.Rows(0)("anacionalidad").ToString
            cmbsexalum.Text = DevSexoSTR(Val(MyData.Rows(0)("asexo").ToString))
            cmbalumblod.Text = DevBloodSTR(Val(MyData.Rows(0)("ablood").ToString))
            lblidx1.Text = Val(MyData.Rows(0)("apr1").ToString)
            lblidx2.Text = Val(MyData.Rows(0)("apr2").ToString)
            ' afac1 chooses who is billed: 0 is the representative, 1 the client and any other
            ' value the student, with the matching radio button checked.
            If Val(MyData.Rows(0)("afac1").ToString) = 0 Then
                lblcomof.Text = "Representante"
                RadioButton1.Checked = True
            ElseIf Val(MyData.Rows(0)("afac1").ToString) = 1 Then
                lblcomof.Text = "Cliente"
                RadioButton2.Checked = True
            Else
                lblcomof.Text = "Alumno"
                RadioButton3.Checked = True
            End If
            ' A blank aprc1 falls back to the father's id number. When called from FindAlumnos,
            ' the clear just before has emptied txtDadci, so the result is empty and the check
            ' below switches billing to the representative.
            If Trim(MyData.Rows(0)("aprc1").ToString) = "" Then
                lf1.Text = txtDadci.Text.ToUpper
            Else
                lf1.Text = MyData.Rows(0)("aprc1").ToString
            End If

            If Trim(MyData.Rows(0)("aprnombre1").ToString) = "" Then
                lf11.Text = txtDadNombre.Text
            Else
                lf11.Text = MyData.Rows(0)("aprnombre1").ToString
            End If
            ' Without a billing id, billing goes back to the representative whatever afac1 said.
            If lf1.Text = "" Then
                lblcomof.Text = "Representante"
                RadioButton1.Checked = True
            End If
            lblAluEdad.Text = CalcularEdad(txtAludatenac.Value, Main.LblFecaja.Text)
            ' Both balance columns are normalized by Reemplazardecimales and formatted with DecTot
            ' decimals; CheckSaldoAFavor later parses these same label texts with CDbl.
            lblafavor.Text = My_Formati(Reemplazardecimales(MyData.Rows(0)("aafavor").ToString), DecTot, 1)
            lblafavor1.Text = My_Formati(Reemplazardecimales(MyData.Rows(0)("aafavor1").ToString), DecTot, 1)
            ' ModoColegio 0 enables only the period control, 2 enables only the course control,
            ' and any other value enables both.
            If ModoColegio = 0 Then
                cmdcontrolperiodo.Enabled = True
                cmdcontrolcursos.Enabled = False
            ElseIf ModoColegio = 2 Then
                cmdcontrolcursos.Enabled = True
                cmdcontrolperiodo.Enabled = False
            Else
                cmdcontrolperiodo.Enabled = True
                cmdcontrolcursos.Enabled = True
            End If
            AlumnoEstaRetirado(Val(MyData.Rows(0)("aastatus").ToString))
        Else
            ' Reset branch: the id 0 set here is what the edit handler checks to refuse editing
            ' when no student is loaded.
            LblIdcl.Text = 0
            txtAlurif.Text = ""
            txtAluNombre.Text = ""
            txtAlutel.Text = ""
            txtAludir.Text = ""
            txtAluemail.Text = ""
            cmbrepresenta.Text = DevRepresentaSTR(0)
            txtAludatenac.Text = Main.LblFecaja.Text
            txtalulugarnac.Text = ""
            txtAlumalergic.Text = ""
            txtAluobserva.Text = ""
            txtalumnacionali.Text = ""
            lblAluEdad.Text = "No Definida"
            cmbsexalum.Text = DevSexoSTR(0)
            cmbalumblod.Text = DevBloodSTR(0)
            lblidx1.Text = 0
            lblidx2.Text = 0
            lblcomof.Text = "Representante"
            RadioButton1.Checked = True
            lf1.Text = ""
            lf11.Text = ""
            cmdcontrolperiodo.Enabled = False
            cmdcontrolcursos.Enabled = False
            pbpicture.Image = Nothing
            lblrepresenta.Text = ""
            lblrifrep.Text = ""
            lblafavor.Text = ""
            lblafavor1.Text = ""
            ' Both parent panels are cleared as well, so the reset leaves no parent data behind.
            LimpiarMama()
            LimpiarPapa()
            AlumnoEstaRetirado(0)
        End If
    End Sub
    ''' <summary>
    ''' Fills the representative summary from the choice in cmbrepresenta through DevRepresentaINT:
    ''' 1 uses the student's own name and id, 2 the father panel, and any other value the mother
    ''' panel.
    ''' </summary>
    Sub llenarRepresentaX()
        If DevRepresentaINT(cmbrepresenta.Text) = 1 Then ' alumno
            lblrepresenta.Text = txtAluNombre.Text
            lblrifrep.Text = txtAlurif.Text
        ElseIf DevRepresentaINT(cmbrepresenta.Text) = 2 Then
            ' If the father panel is empty but the student row carried a representative id, the
            ' father is fetched by id number (buscaBy 1) before copying, so the summary is not
            ' left blank.
            If txtDadci.Text = "" And lblrifrep.Text <> "" Then FindPapa(lblrifrep.Text, 1)
            lblrepresenta.Text = txtDadNombre.Text
            lblrifrep.Text = txtDadci.Text
            ' hacer1 runs here only when the representative billing option is checked.
            If RadioButton1.Checked Then hacer1()
        Else
            If txtMomCi.Text = "" And lblrifrep.Text <> "" Then FindMama(lblrifrep.Text, 1)
            lblrepresenta.Text = txtMomNombre.Text
            lblrifrep.Text = txtMomCi.Text
        End If
    End Sub
    ''' <summary>
    ''' Fills the father panel from representantes and returns True only when a row was found.
    ''' Dashes and dots are removed from the input. buscaBy 0 then matches rid, and any other value
    ''' matches rrif with the same characters stripped in SQL, so "V-12.345" and "V12345" find the
    ''' same row.
    ''' </summary>
    Friend Function FindPapa(ByVal bfind As String, ByVal buscaBy As Short) As Boolean
        If bfind = "" Then
            Return False
        End If
        bfind = Replace(Replace(bfind, "-", ""), ".", "")
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        ' Clearing before the query means a miss leaves the panel empty instead of showing the
        ' previous father.
        LimpiarPapa()
        MyData = New DataTable
        MyCommand.Connection = CoN
        If buscaBy = 0 Then
            MyCommand.CommandText = "select * FROM representantes where rid = @bfind;"
        Else
            MyCommand.CommandText = "select * FROM representantes where replace(replace(rrif,'-',''),'.','') = @bfind;"
        End If
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim done As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblDadid.Text = MyData.Rows(0)("rid").ToString
                txtDadci.Text = MyData.Rows(0)("rrif").ToString
                txtDadNombre.Text = MyData.Rows(0)("rnombre").ToString
                txtDaddir.Text = MyData.Rows(0)("rdir").ToString
                txtDadtel.Text = MyData.Rows(0)("rtel").ToString
                txtDademail.Text = MyData.Rows(0)("remail").ToString
                txtDadobserva.Text = MyData.Rows(0)("robserva").ToString
                txtdadnacionality.Text = MyData.Rows(0)("rnacionalidad").ToString
                cmbdadedoCivil.Text = DevCivilSTR(Val(MyData.Rows(0)("rcivil").ToString))
                txtDadProfesion.Text = MyData.Rows(0)("rprofesion").ToString
                txtDadlugarWork.Text = MyData.Rows(0)("rlugar").ToString
                txtDaddirwork.Text = MyData.Rows(0)("rworkaddres").ToString
                txtDadCargo.Text = MyData.Rows(0)("rcargo").ToString
                txtDadtelefonowork.Text = MyData.Rows(0)("rprc").ToString
                Dim fecha As Date = Main.LblFecaja.Text
                ' Unlike the student's date, rdatenac is assigned straight from its text when it
                ' parses as a date; otherwise the Main.LblFecaja date stays.
                If IsDate(MyData.Rows(0)("rdatenac").ToString) Then fecha = MyData.Rows(0)("rdatenac").ToString
                txtdadDatenac.Value = fecha
                txtDadReligion.Text = MyData.Rows(0)("rreligion").ToString
                txtDadOtrosdetails.Text = MyData.Rows(0)("rdetailsmore").ToString
                lbldadsexo.Text = Val(MyData.Rows(0)("rsexo").ToString)
                done = True
                lblDadEdad.Text = CalcularEdad(txtdadDatenac.Value, Main.LblFecaja.Text)
            End If
            CN_Close(CoN)
            Return done
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Alumnos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets the father panel to defaults: id 0, empty texts, civil status from DevCivilSTR(0),
    ''' birth date from Main.LblFecaja and sex code 1.
    ''' </summary>
    Sub LimpiarPapa()
        lblDadid.Text = 0
        txtDadci.Text = ""
        txtDadNombre.Text = ""
        txtDaddir.Text = ""
        txtDadtel.Text = ""
        txtDademail.Text = ""
        txtDadobserva.Text = ""
        txtdadnacionality.Text = ""
        cmbdadedoCivil.Text = DevCivilSTR(0)
        txtDadProfesion.Text = ""
        txtDadlugarWork.Text = ""
        txtDaddirwork.Text = ""
        txtDadCargo.Text = ""
        txtDadtelefonowork.Text = ""
        txtdadDatenac.Value = Main.LblFecaja.Text
        txtDadReligion.Text = ""
        txtDadOtrosdetails.Text = ""
        lbldadsexo.Text = 1
    End Sub
    ''' <summary>
    ''' Mother counterpart of FindPapa, with the same representantes query, parameter handling,
    ''' normalization and result only on a found row.
    ''' </summary>
    Friend Function FindMama(ByVal bfind As String, ByVal buscaBy As Short) As Boolean
        If bfind = "" Then
            Return False
        End If
        bfind = Replace(Replace(bfind, "-", ""), ".", "")
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Cleared after the command setup but still before the query, so a miss or failure leaves
        ' the mother panel empty.
        LimpiarMama()
        If buscaBy = 0 Then
            MyCommand.CommandText = "select * FROM representantes where rid = @bfind;"
        Else
            MyCommand.CommandText = "select * FROM representantes where replace(replace(rrif,'-',''),'.','') = @bfind;"
        End If
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim done As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblMomID.Text = MyData.Rows(0)("rid").ToString
                txtMomCi.Text = MyData.Rows(0)("rrif").ToString
                txtMomNombre.Text = MyData.Rows(0)("rnombre").ToString
                txtMomdir.Text = MyData.Rows(0)("rdir").ToString
                txtMomtel.Text = MyData.Rows(0)("rtel").ToString
                txtMomemail.Text = MyData.Rows(0)("remail").ToString
                txtMomObserva.Text = MyData.Rows(0)("robserva").ToString
                txtmomNacionality.Text = MyData.Rows(0)("rnacionalidad").ToString
                cmbMomedoCivil.Text = DevCivilSTR(Val(MyData.Rows(0)("rcivil").ToString))
                txtmomprofesion.Text = MyData.Rows(0)("rprofesion").ToString
                txtmomlugarwork.Text = MyData.Rows(0)("rlugar").ToString
                txtmomdirwork.Text = MyData.Rows(0)("rworkaddres").ToString
                txtmomcargo.Text = MyData.Rows(0)("rcargo").ToString
                txtmomtelefonowork.Text = MyData.Rows(0)("rprc").ToString
                Dim fecha As Date = Main.LblFecaja.Text
                If IsDate(MyData.Rows(0)("rdatenac").ToString) Then fecha = MyData.Rows(0)("rdatenac").ToString
                txtMomdatenac.Value = fecha
                txtmomreligion.Text = MyData.Rows(0)("rreligion").ToString
                txtmomotrosdetails.Text = MyData.Rows(0)("rdetailsmore").ToString
                lblmomsexo.Text = Val(MyData.Rows(0)("rsexo").ToString)
                done = True
                lblmomedad.Text = CalcularEdad(txtMomdatenac.Value, Main.LblFecaja.Text)
            End If
            CN_Close(CoN)
            Return done
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Alumnos")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets the mother panel to the same defaults that LimpiarPapa uses for the father.
    ''' </summary>
    Sub LimpiarMama()
        lblMomID.Text = 0
        txtMomCi.Text = ""
        txtMomNombre.Text = ""
        txtMomdir.Text = ""
        txtMomtel.Text = ""
        txtMomemail.Text = ""
        txtMomObserva.Text = ""
        txtmomNacionality.Text = ""
        cmbMomedoCivil.Text = DevCivilSTR(0)
        txtmomprofesion.Text = ""
        txtmomlugarwork.Text = ""
        txtmomdirwork.Text = ""
        txtmomcargo.Text = ""
        txtmomtelefonowork.Text = ""
        txtMomdatenac.Value = Main.LblFecaja.Text
        txtmomreligion.Text = ""
        txtmomotrosdetails.Text = ""
        lblmomsexo.Text = 1
    End Sub
    ''' <summary>
    ''' truep True makes the student text boxes and both parent panels read-only, and the combos,
    ''' date picker, photo button and gfact group get the inverse. For example, LockAlumno(False)
    ''' sets ReadOnly to False and Enabled to True.
    ''' </summary>
    Sub LockAlumno(ByVal truep As Boolean)
        txtAluNombre.ReadOnly = truep
        txtAlurif.ReadOnly = truep
        txtAludir.ReadOnly = truep
        txtAlutel.ReadOnly = truep
        txtAluemail.ReadOnly = truep
        txtalulugarnac.ReadOnly = truep
        txtAlumalergic.ReadOnly = truep
        txtAluobserva.ReadOnly = truep
        txtalumnacionali.ReadOnly = truep
        LockMama(truep)
        LockPapa(truep)
        ' Flips truep so the rest of the method can use it as an Enabled value.
        If truep Then
            truep = False
        Else
            ' When unlocking with a representative other than "Alumno", both parent panels are
            ' left editable.
            If cmbrepresenta.Text <> "Alumno" Then
                LockMama(truep)
                LockPapa(truep)
            End If
            truep = True
        End If
        cmbrepresenta.Enabled = truep
        cmbsexalum.Enabled = truep
        cmbalumblod.Enabled = truep
        txtAludatenac.Enabled = truep
        cmbrepresenta.Enabled = truep
        btnfoto.Enabled = truep
        gfact.Enabled = truep
    End Sub

    ''' <summary>
    ''' Father panel with the same flag rule as LockAlumno: the flag sets ReadOnly on the text
    ''' boxes, and its inverse enables the date picker, the representative button and the civil
    ''' status combo.
    ''' </summary>
    Sub LockPapa(ByVal truep As Boolean)
        txtDadci.ReadOnly = truep
        txtDadNombre.ReadOnly = truep
        txtDadtel.ReadOnly = truep
        txtDaddir.ReadOnly = truep
        txtDadobserva.ReadOnly = truep
        txtDademail.ReadOnly = truep
        txtdadnacionality.ReadOnly = truep
        txtDadProfesion.ReadOnly = truep
        txtDadlugarWork.ReadOnly = truep
        txtDaddirwork.ReadOnly = truep
        txtDadCargo.ReadOnly = truep
        txtDadtelefonowork.ReadOnly = truep
        txtDadReligion.ReadOnly = truep
        txtDadOtrosdetails.ReadOnly = truep
        If truep Then
            truep = False
        Else
            truep = True
        End If
        txtdadDatenac.Enabled = truep
        btnDadrepresenta.Enabled = truep
        cmbdadedoCivil.Enabled = truep
    End Sub

    ''' <summary>
    ''' Mother counterpart of LockPapa, with the same flag rule.
    ''' </summary>
    Sub LockMama(ByVal truep As Boolean)
        txtMomCi.ReadOnly = truep
        txtMomNombre.ReadOnly = truep
        txtMomtel.ReadOnly = truep
        txtMomdir.ReadOnly = truep
        txtMomObserva.ReadOnly = truep
        txtMomemail.ReadOnly = truep
        txtmomNacionality.ReadOnly = truep
        txtmomprofesion.ReadOnly = truep
        txtmomlugarwork.ReadOnly = truep
        txtmomdirwork.ReadOnly = truep
        txtmomcargo.ReadOnly = truep
        txtmomtelefonowork.ReadOnly = truep
        txtmomreligion.ReadOnly = truep
        txtmomotrosdetails.ReadOnly = truep
        If truep Then
            truep = False
        Else
            truep = True
        End If
        txtMomdatenac.Enabled = truep
        btnMoMRepresenta.Enabled = truep
        cmbMomedoCivil.Enabled = truep
    End Sub
    ''' <summary>
    ''' Adds the two balance labels and sets the available message when the sum is above zero,
    ''' otherwise it keeps "Sin Saldo a Favor"; e.g. 15 and 0 return 15 with the available message.
    ''' Both labels must hold text that CDbl can parse, as Mi_cargaAlumnos(True) leaves them.
    ''' </summary>
    Function CheckSaldoAFavor() As Double
        LblSaldoSiTiene.Text = "Sin Saldo a Favor"
        Dim bdx As Double = CDbl(lblafavor.Text) + CDbl(lblafavor1.Text)
        If bdx > 0 Then LblSaldoSiTiene.Text = "Saldo a Favor disponible"
        Return bdx
    End Function

    ''' <summary>
    ''' Puts the loaded student into edit mode after a Yes/No confirmation.
    ''' </summary>
    Private Sub EditarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarClienteToolStripMenuItem.Click
        ' Refuses when an edit is already in progress (the save button is enabled), when no
        ' student is loaded (id 0) or when the retired label is showing.
        If TlSave.Enabled Then Return
        If Val(LblIdcl.Text) = 0 Then Return
        If LblRetirado.Visible Then Return
        Dim uax As Integer = MsgBox("¿Desea Modificar los Datos del Alumno Actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Alumnos")
        If uax = MsgBoxResult.No Then Return
        ' Unlocks the student and parent fields, then disables navigation, creation and search so
        ' the only ways out are save or cancel.
        LockAlumno(False)
        btnDadrepresenta.Enabled = True
        TlSave.Enabled = True
        tlcancel.Enabled = True
        tlcancel.Enabled = True
        TlSave.Enabled = True
        NuevoClienteToolStripMenuItem.Enabled = False
        EditarClienteToolStripMenuItem.Enabled = False
        EliminarClienteToolStripMenuItem.Enabled = False
        btneditar.Enabled = False
        btneliminar.Enabled = False
        btnnuevo.Enabled = False
        BTNSEARCH.Enabled = False
        txtsearch.Enabled = False
        cmdcontrolperiodo.Enabled = False
        cmdcontrolcursos.Enabled = False
        ' Var_modifica 1 marks the pending save as an update of an existing student.
        Var_modifica = 1
        txtAluNombre.Focus()
    End Sub

    ''' <summary>
    ''' Leaves edit mode: locks the fields again and re-enables the menus, buttons, search and both
    ''' control buttons.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        TlSave.Enabled = False
        tlcancel.Enabled = False
        tlcancel.Enabled = False
        TlSave.Enabled = False
        LockAlumno(True)
        NuevoClienteToolStripMenuItem.Enabled = True
        EditarClienteToolStripMenuItem.Enabled = True
        EliminarClienteToolStripMenuItem.Enabled = True
        cmdcontrolperiodo.Enabled = True
        cmdcontrolcursos.Enabled = True
        btneditar.Enabled = True
        btneliminar.Enabled = True
        btnnuevo.Enabled = True
        BTNSEARCH.Enabled = True
        txtsearch.Enabled = True
    End Sub
End Class

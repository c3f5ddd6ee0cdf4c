' Drives the editing side of a representative form: it loads one row of the MySQL table
' representantes into the on-screen fields, clears and locks those fields, and saves them back as
' an insert or an update, with delete, email and print actions alongside. TlSave.Enabled doubles
' as the "edit in progress" flag. The New and Edit handlers set it, unlock the fields and disable
' navigation, and Save or Cancel clear it again. Var_modifica carries the chosen mode from those
' handlers to btnsave_Click, and LblMomID holds the rid of the loaded row, with 0 meaning none is
' loaded. Coded columns such as civil status and sex pass through the Dev*STR/Dev*INT pairs
' between database integers and display text.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Representantes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts create mode. It is ignored while an edit is already open, and MsgBox returns 7 (No)
    ''' when the user declines. The fields are unlocked and cleared before the buttons change,
    ''' Var_modifica = 0 tells the save handler to insert, and LblMomID goes back to 0 so no earlier
    ''' key survives into the new record.
    ''' </summary>
    Private Sub NuevoClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoClienteToolStripMenuItem.Click
        If TlSave.Enabled = True Then Exit Sub
        Dim ml As Integer
        ml = MsgBox("¿Desea crear un Nuevo Representante?", vbQuestion + vbYesNo, "Representante")
        If ml = 7 Then Exit Sub
        LockRepresenta(False)
        LimpiarMama()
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
        BtmSearch.Enabled = False
        txtsearch.Enabled = False
        txtMomCi.Text = ""
        Var_modifica = 0
        LblMomID.Text = 0

        txtMomCi.Focus()
    End Sub
    ''' <summary>
    ''' Maps a stored relationship code to its label: 1 gives "Representante", 2 gives "Padre", and
    ''' every other value, including 0, gives "Madre".
    ''' </summary>
    Private Function DevRepresentaSTR(ByVal dev As Int16) As String
        If dev = 1 Then
            Return "Representante"
        ElseIf dev = 2 Then
            Return "Padre"
        Else
            Return "Madre"
        End If

    End Function
    ''' <summary>
    ''' Inverse of DevRepresentaSTR by exact text match. Text other than "Representante" or "Padre"
    ''' yields 0, so "Madre" comes back as 0, and DevRepresentaSTR(0) is again "Madre".
    ''' </summary>
    Private Function DevRepresentaINT(ByVal dev As String) As Integer
        If dev = "Representante" Then
            Return 1
        ElseIf dev = "Padre" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Codes 1 to 6 map to civil-status labels. Anything else, such as the 0 used by LimpiarMama,
    ''' shows "No Definido".
    ''' </summary>
    Private Function DevCivilSTR(ByVal dev As Int16) As String
        If dev = 1 Then
            Return "Casado(a)"
        ElseIf dev = 2 Then
            Return "Soltero(a)"
        ElseIf dev = 3 Then
            Return "Divorciado(a)"
        ElseIf dev = 4 Then
            Return "Viudo(a)"
        ElseIf dev = 5 Then
            Return "Unión Libre"
        ElseIf dev = 6 Then
            Return "Otro"
        Else
            Return "No Definido"
        End If

    End Function
    ''' <summary>
    ''' Inverse lookup by exact text. Any string not in the list returns 0, including "No Definido"
    ''' or a variant that differs in case or accent, and DevCivilSTR turns 0 back into "No
    ''' Definido".
    ''' </summary>
    Private Function DevCivilINT(ByVal dev As String) As Integer
        If dev = "Casado(a)" Then
            Return 1
        ElseIf dev = "Soltero(a)" Then
            Return 2
        ElseIf dev = "Divorciado(a)" Then
            Return 3
        ElseIf dev = "Viudo(a)" Then
            Return 4
        ElseIf dev = "Unión Libre" Then
            Return 5
        ElseIf dev = "Otro" Then
            Return 6
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Only code 2 gives "Femenino"; every other code, 0 and 1 included, displays "Masculino".
    ''' </summary>
    Private Function DevSexoSTR(ByVal dev As Int16) As String
        If dev = 2 Then
            Return "Femenino"
        Else
            Return "Masculino"
        End If

    End Function
    ''' <summary>
    ''' Returns 2 for "Femenino" and 0 for any other text, "Masculino" included.
    ''' </summary>
    Private Function DevSexoINT(ByVal dev As String) As Integer
        If dev = "Femenino" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Codes 1 to 8 map to the eight ABO/Rh blood groups; any other value gives "No definido".
    ''' </summary>
    Private Function DevBloodSTR(ByVal dev As Int16) As String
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
    ''' Inverse of DevBloodSTR by exact text match; text it does not recognise returns 0.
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
    ''' <summary>
    ''' Loads one representative into the form and reports whether a row was found. buscaBy 0
    ''' matches the key column rid. Any other value matches rrif after both the input and the stored
    ''' value lose their dashes and dots, so "V-12.345.678" and "V12345678" find the same row. An
    ''' empty search returns Nothing, which as a Boolean is False, and a failed connection exits
    ''' with the default False.
    ''' </summary>
    Friend Function FindRepresenta(ByVal bfind As String, ByVal buscaBy As Int16) As Boolean

        If bfind = "" Then Return Nothing
        bfind = Replace(Replace(bfind, "-", ""), ".", "")
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' The form is cleared before the query runs. A search that finds nothing therefore leaves
        ' empty fields and LblMomID at 0, not the previous record.
        LimpiarMama()
        If buscaBy = 0 Then
            ' The search value is concatenated into the SQL text instead of being passed as a
            ' parameter, so it goes through MySqlHelper.EscapeString first.
            MyCommand.CommandText = "select * FROM representantes where rid ='" & MySqlHelper.EscapeString(bfind) & "';"
        Else
            MyCommand.CommandText = "select * FROM representantes where replace(replace(rrif,'-',''),'.','') ='" & MySqlHelper.EscapeString(bfind) & "';"

        End If

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim ok As Boolean = False
            ' If several rows match, only the first one returned is shown.
            If MyData.Rows.Count > 0 Then
                LblMomID.Text = MyData.Rows(0).Item("rid").ToString
                txtMomCi.Text = MyData.Rows(0).Item("rrif").ToString
                txtMomNombre.Text = MyData.Rows(0).Item("rnombre").ToString
                txtMomdir.Text = MyData.Rows(0).Item("rdir").ToString
                txtMomtel.Text = MyData.Rows(0).Item("rtel").ToString
                txtMomemail.Text = MyData.Rows(0).Item("remail").ToString
                txtMomObserva.Text = MyData.Rows(0).Item("robserva").ToString
                txtmomNacionality.Text = MyData.Rows(0).Item("rnacionalidad").ToString
                ' Coded columns go through Val, so a null or non-numeric value becomes 0 and
                ' displays as "No Definido".
                cmbMomedoCivil.Text = DevCivilSTR(Val(MyData.Rows(0).Item("rcivil").ToString))
                txtmomprofesion.Text = MyData.Rows(0).Item("rprofesion").ToString
                txtmomlugarwork.Text = MyData.Rows(0).Item("rlugar").ToString
                txtmomdirwork.Text = MyData.Rows(0).Item("rworkaddres").ToString
                txtmomcargo.Text = MyData.Rows(0).Item("rcargo").ToString
                txtmomtelefonowork.Text = MyData.Rows(0).Item("rprc").ToString
                Dim fechaok As Date
                ' The birth date defaults to the date shown in Main.LblFecaja. That default is
                ' kept when rdatenac is empty or is not a valid date.
                fechaok = Main.LblFecaja.Text
                If IsDate(MyData.Rows(0).Item("rdatenac").ToString) Then fechaok = CDate(MyData.Rows(0).Item("rdatenac").ToString)
                txtMomdatenac.Value = fechaok
                txtmomreligion.Text = MyData.Rows(0).Item("rreligion").ToString
                txtmomotrosdetails.Text = MyData.Rows(0).Item("rdetailsmore").ToString
                ' lblmomsexo keeps the numeric code that btnsave_Click later writes back; the
                ' combo only shows its label.
                lblmomsexo.Text = Val(MyData.Rows(0).Item("rsexo").ToString)
                CmbManorLady.Text = DevSexoSTR(Val(lblmomsexo.Text))
                Call Picturesele(CmbManorLady.Text)
                ok = True
                ' Age is computed from the birth date just loaded, measured against the
                ' Main.LblFecaja date.
                lblmomedad.Text = CalcularEdad(txtMomdatenac.Value, Main.LblFecaja.Text)

            End If
            ' The connection is closed before FindAlumnosLocal runs, on both the found and the
            ' not-found path. When nothing was found, txtMomCi is empty after LimpiarMama, so the
            ' student lookup receives an empty string.
            CN_Close(CoN)
            Call FindAlumnosLocal(txtMomCi.Text)
            Return ok
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Representantes")
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Resets the form to its empty state: key 0, civil status code 0 ("No Definido"), sex code 1
    ''' with its label and picture, and birth date from Main.LblFecaja. It also removes every row
    ''' from Db1.
    ''' </summary>
    Public Sub LimpiarMama()
        LblMomID.Text = 0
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
        CmbManorLady.Text = DevSexoSTR(1)
        Call Picturesele(CmbManorLady.Text)
        Db1.Rows.Clear()
    End Sub
    ''' <summary>
    ''' True locks the form for viewing and False opens it for editing. Text boxes use ReadOnly,
    ''' which has the same sense as the flag. The date picker and combos use Enabled, which has the
    ''' opposite sense, so the flag is inverted before they are set.
    ''' </summary>
    Public Sub LockRepresenta(ByVal truep As Boolean)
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
        If truep = True Then truep = False Else truep = True
        txtMomdatenac.Enabled = truep
        CmbManorLady.Enabled = truep
        cmbMomedoCivil.Enabled = truep
    End Sub

    ''' <summary>
    ''' Starts edit mode for the loaded record. It does nothing while an edit is open or when
    ''' LblMomID is 0, meaning nothing is loaded. Unlike create mode the fields keep their contents,
    ''' and Var_modifica = 1 makes the save handler issue an UPDATE keyed on rid.
    ''' </summary>
    Private Sub EditarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarClienteToolStripMenuItem.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblMomID.Text) = 0 Then Exit Sub
        Dim ml As Integer
        ml = MsgBox("¿Desea Modificar el Representante Actual?", vbQuestion + vbYesNo, "Representantes")
        If ml = 7 Then Exit Sub
        LockRepresenta(False)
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
        BtmSearch.Enabled = False
        txtsearch.Enabled = False
        Var_modifica = 1
        txtMomCi.Focus()
    End Sub

    ''' <summary>
    ''' Leaves edit mode by relocking the fields and re-enabling navigation. Field contents are not
    ''' reloaded, so whatever was typed stays on screen until the next search.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        TlSave.Enabled = False
        tlcancel.Enabled = False
        tlcancel.Enabled = False
        TlSave.Enabled = False
        LockRepresenta(True)
        NuevoClienteToolStripMenuItem.Enabled = True
        EditarClienteToolStripMenuItem.Enabled = True
        EliminarClienteToolStripMenuItem.Enabled = True
        btneditar.Enabled = True
        btneliminar.Enabled = True
        btnnuevo.Enabled = True
        BtmSearch.Enabled = True
        txtsearch.Enabled = True

    End Sub

    ''' <summary>
    ''' Checks the required fields in the order name, cédula, address, telephone. The first empty
    ''' one gets a message and the focus, and nothing is saved. Var_modifica then picks insert or
    ''' update. The buttons return to view mode only after a successful write; on failure the form
    ''' stays in edit mode and the input stays on screen.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        If txtMomNombre.Text = "" Then
            MsgBox("¡Es necesario un Nombre del Representante!", vbExclamation + vbOKOnly, "Representantes")
            txtMomNombre.Focus()
            Exit Sub
        End If

        If txtMomCi.Text = "" Then
            MsgBox("¡Es necesario un Numero de Cédula del Representante!", vbExclamation + vbOKOnly, "Representantes")
            txtMomCi.Focus()
            Exit Sub
        End If

        If txtMomdir.Text = "" Then
            MsgBox("¡Es necesaria la dirección del Representante!", vbExclamation + vbOKOnly, "Representantes")
            txtMomdir.Focus()
            Exit Sub
        End If

        If txtMomtel.Text = "" Then
            MsgBox("¡Escriba los Numeros de Teléfono del Representante!", vbExclamation + vbOKOnly, "Representantes")
            txtMomtel.Focus()
            Exit Sub
        End If

        If Var_modifica = 0 Then
            ' New rows go through CrearRepresentantesNew with 0 for the key and several fixed zero
            ' arguments. On success the record is reloaded by cédula (buscaBy 1), which puts the
            ' stored rid into LblMomID.
            If CrearRepresentantesNew(0, txtMomNombre.Text, txtMomCi.Text, txtMomObserva.Text, txtMomdir.Text, txtMomtel.Text, txtMomemail.Text, txtmomtelefonowork.Text, 0, 0, Val(lblmomsexo.Text), txtmomNacionality.Text, DevCivilINT(cmbMomedoCivil.Text), txtmomprofesion.Text, txtmomlugarwork.Text, txtmomdirwork.Text, txtmomcargo.Text, txtmomreligion.Text, 0, txtmomotrosdetails.Text, txtMomdatenac.Value, 0) = True Then
                FindRepresenta(txtMomCi.Text, 1)
                MsgBox("¡Representante Almacenado satisfactoriamente!", vbInformation + vbOKOnly, "Representante")
            Else
                MsgBox("¡No se pudo crear el Representante!", vbCritical + vbOKOnly, "Error al Crear Nuevo Representante")
                Exit Sub
            End If
        Else
            ' The UPDATE is built as text. Each text field has its single quotes removed and is
            ' then escaped, and the cédula is stored without dashes or dots. Coded fields are
            ' written as integers through Val and DevCivilINT, afac1, afac2, rppal and rotr1 are
            ' set to 0, and the birth date is formatted by FechaFormatedYMD. The row is chosen by
            ' rid taken from LblMomID.
            If CrearVarios("Update representantes set rnombre='" & MySqlHelper.EscapeString(Replace(txtMomNombre.Text, "'", "") & "") & "',rrif='" & MySqlHelper.EscapeString(Replace(Replace(txtMomCi.Text, "-", ""), ".", "") & "") & "',robserva ='" & MySqlHelper.EscapeString(Replace(txtMomObserva.Text, "'", "") & "") & "',rdir='" & MySqlHelper.EscapeString(Replace(txtMomdir.Text, "'", "") & "") & "',rtel='" & MySqlHelper.EscapeString(Replace(txtMomtel.Text, "'", "") & "") & "',remail='" & MySqlHelper.EscapeString(Replace(txtMomemail.Text, "'", "") & "") & "',rprc='" & MySqlHelper.EscapeString(Replace(txtmomtelefonowork.Text, "'", "") & "") & "',afac1='0',afac2='0',rsexo=" & Val(lblmomsexo.Text) & ",rnacionalidad='" & MySqlHelper.EscapeString(Replace(txtmomNacionality.Text, "'", "") & "") & "',rcivil=" & DevCivilINT(cmbMomedoCivil.Text) & ",rprofesion='" & MySqlHelper.EscapeString(Replace(txtmomprofesion.Text, "'", "") & "") & "',rlugar='" & MySqlHelper.EscapeString(Replace(txtmomlugarwork.Text, "'", "") & "") & "',rworkaddres='" & MySqlHelper.EscapeString(Replace(txtmomdirwork.Text, "'", "") & "") & "',rcargo='" & MySqlHelper.EscapeString(Replace(txtmomcargo.Text, "'", "") & "") & "',rreligion='" & MySqlHelper.EscapeString(Replace(txtmomreligion.Text, "'", "") & "") & "',rppal=" & 0 & ",rdetailsmore='" & MySqlHelper.EscapeString(Replace(txtmomotrosdetails.Text, "'", "") & "") & "',rdatenac='" & FechaFormatedYMD(txtMomdatenac.Value) & "',rotr1=0 where rid=" & Val(LblMomID.Text) & ";", 0) = True Then
                MsgBox("¡Cambios en Representante Almacenados satisfactoriamente!", vbInformation + vbOKOnly, "Representante")
                ' Reloads the record by key. Val yields a number that is converted to the String
                ' parameter, so 15 becomes "15".
                FindRepresenta(Val(LblMomID.Text), 0)
            Else
                MsgBox("¡No se pudo editar el Representante!", vbCritical + vbOKOnly, "Error al editar el Representante")
                Exit Sub
            End If

        End If

        TlSave.Enabled = False
        tlcancel.Enabled = False
        tlcancel.Enabled = False
        TlSave.Enabled = False
        LockRepresenta(True)
        NuevoClienteToolStripMenuItem.Enabled = True
        EditarClienteToolStripMenuItem.Enabled = True
        EliminarClienteToolStripMenuItem.Enabled = True
        btneditar.Enabled = True
        btneliminar.Enabled = True
        btnnuevo.Enabled = True
        BtmSearch.Enabled = True
        txtsearch.Enabled = True

    End Sub

    ''' <summary>
    ''' The three buttons reuse the menu handlers through PerformClick, so the guards and prompts
    ''' are written only once.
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

    ''' <summary>
    ''' Enter in the search box looks the record up by cédula. It is ignored when the box is empty
    ''' or an edit is open, so a search cannot replace fields that have unsaved changes.
    ''' </summary>
    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtsearch.Text = "" Then Exit Sub
            If TlSave.Enabled = True Then Exit Sub
            FindRepresenta(txtsearch.Text, 1)

        End If
    End Sub

    ''' <summary>
    ''' Delegates to the BuscarAlumnoF4 menu item.
    ''' </summary>
    Private Sub BtmSearch_Click(sender As Object, e As EventArgs) Handles BtmSearch.Click
        BuscarAlumnoF4ToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Enter moves the focus through the fields in a fixed order: cédula, name, telephone, address,
    ''' observations, email, nationality, civil status, profession, workplace, work address,
    ''' position, work telephone, birth date, religion, other details, and finally the tool strip.
    ''' </summary>
    Private Sub txtmomci_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMomCi.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMomNombre.Focus()
        End If
    End Sub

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

    ''' <summary>
    ''' Deletes the loaded row by rid. It refuses while an edit is open, when nothing is loaded, or
    ''' when LblVinculoalumnos shows a positive count of linked students. The Yes/No prompt shows
    ''' the key and the first 30 characters of the name, and after it Seguro must leave HRespA set
    ''' to True.
    ''' </summary>
    Private Sub EliminarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarClienteToolStripMenuItem.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblMomID.Text) = 0 Then Exit Sub
        If Val(LblVinculoalumnos.Text) > 0 Then
            MsgBox("¡No se puede eliminar el representante porque tiene vinculados alumnos!", vbInformation + vbOKOnly, "Representante con alumnos vinculados")
            Exit Sub
        End If

        Dim ml As String
        ml = MsgBox("¿Desea eliminar este Representante?" & vbNewLine & "#" & LblMomID.Text & "," & Microsoft.VisualBasic.Left(txtMomNombre.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar Representante")
        If ml = 7 Then Exit Sub

        ' HRespA is reset first, so a True left over from an earlier call cannot let this delete
        ' through.
        HRespA = False
        Seguro(47, "Eliminar Representante " & LblMomID.Text & "," & Microsoft.VisualBasic.Left(txtMomNombre.Text, 30))
        If HRespA = False Then Exit Sub


        If CrearVarios("DELETE FROM representantes where rid=" & Val(LblMomID.Text), 0) = True Then
            MsgBox("¡Representante Eliminado Satisfactoriamente!", vbInformation + vbOKOnly, "Eliminación de Representantes")

            ' On success the form is cleared and LblMomID is back at 0, so Edit and Delete do
            ' nothing until another record is loaded.
            LimpiarMama()
        Else
            MsgBox("¡Petición no realizada!", vbInformation + vbOKOnly, "Error al Eliminar")
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Opens the enviarcorreo dialog modally, addressed to the loaded representative's email, with
    ''' its text boxes prefilled from NombreEmpresa, RifEmpresa and TelEmpresa. It does nothing when
    ''' no record is loaded or the email is empty.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If Val(LblMomID.Text) = 0 Then Exit Sub
        If txtMomemail.Text = "" Then
            MsgBox("¡No existen correos Electrónicos registrados!", vbInformation + vbOKOnly, "Correo Electrónico no definido")
            Exit Sub
        End If
        enviarcorreo.TextBox1.Text = "Enviado desde " & NombreEmpresa.ToString
        enviarcorreo.TextBox2.Text = ""
        enviarcorreo.TextBox3.Text = "Notificación desde: " & vbNewLine & NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString & vbNewLine & TelEmpresa.ToString & vbNewLine
        enviarcorreo.txtrecip.Text = txtMomemail.Text
        enviarcorreo.txtrecip.Focus()
        enviarcorreo.ShowDialog()

    End Sub

    ''' <summary>
    ''' Delegates to the ImprimirDatosDelAlumno menu item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ImprimirDatosDelAlumnoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Prints through Imprime_Detalle after the user confirms the print dialog, and only i = 0 does
    ''' anything. A new PrintDocument is created on each call, so the PrintPage handler is attached
    ''' once per document. It is attached only after OK, so cancelling prints nothing.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal i As Int16)
        Dim PageSetup1 As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()

        Dim PrintDialog1 As System.Windows.Forms.PrintDialog = New System.Windows.Forms.PrintDialog()
        PrintDialog1.UseEXDialog = True

        If i = 0 Then
            Dim PrintDocument1 As PrintDocument = New System.Drawing.Printing.PrintDocument()
            Try

                PrintDocument1.DefaultPageSettings = PageSetup1
                PrintDialog1.Document = PrintDocument1
                Dim result As DialogResult = PrintDialog1.ShowDialog()
                If (result = DialogResult.OK) Then
                    AddHandler PrintDocument1.PrintPage, AddressOf Imprime_Detalle
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    ' StandardPrintController prints without the page-progress status dialog that
                    ' Windows Forms shows by default.
                    PrintDocument1.PrintController = New StandardPrintController()
                    PrintDocument1.Print()


                End If
            Catch ex As Exception
                ' Errors from the dialog or from printing are shown in a message box instead of
                ' propagating to the caller.
                MessageBox.Show(ex.Message)
            End Try
        End If


    End Sub
End Class

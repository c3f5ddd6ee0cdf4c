' Manages the student form's lifecycle and converts between stored integer codes and the labels
' shown in its combo boxes. On load it fills the combos through the STR functions, sets the
' currency captions, and loads a record if LblIdcl holds a positive id. TlSave.Enabled serves as
' the edit-in-progress flag. Starting a new student turns it on, and while it is on, FormClosing
' refuses to close the window. Each INT function reverses its STR counterpart, so a code survives
' a round trip through the label.
Imports MySql.Data.MySqlClient
Imports System.Security
Imports System.Drawing.Printing
Imports Colegios.My.Resources

Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    Private Sub AlumnosAll_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A disabled Save button means no edit is pending, so the close goes ahead. Otherwise the
        ' user is warned and the close is cancelled.
        If TlSave.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", vbCritical, "Alumnos")
            e.Cancel = True
        End If
    End Sub
    Private Sub AlumnosAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel2.BackColor = MyColorD3xD

        ' ModoColegio 0 hides the course control and 2 hides the period control. Any other value
        ' leaves both visible.
        If ModoColegio = 0 Then
            cmdcontrolcursos.Visible = False
        ElseIf ModoColegio = 2 Then
            cmdcontrolperiodo.Visible = False
        End If
        Me.Location = New Point(2, 3)

        'INICIO DE REPRESENTANTE
        cmbrepresenta.Items.Clear()
        ' Adding code 0 first makes each item's index equal its code: index 0 is Madre, 1 is
        ' Alumno, 2 is Padre.
        cmbrepresenta.Items.Add(DevRepresentaSTR(0))
        cmbrepresenta.Items.Add(DevRepresentaSTR(1))
        cmbrepresenta.Items.Add(DevRepresentaSTR(2))
        'fin

        'INICIO DE RDH FACTOR
        cmbalumblod.Items.Clear()
        ' Codes 1 to 8 come first and 0 goes last, so an item's index is its code minus one,
        ' except that index 8 holds code 0.
        cmbalumblod.Items.Add(DevBloodSTR(1))
        cmbalumblod.Items.Add(DevBloodSTR(2))
        cmbalumblod.Items.Add(DevBloodSTR(3))
        cmbalumblod.Items.Add(DevBloodSTR(4))
        cmbalumblod.Items.Add(DevBloodSTR(5))
        cmbalumblod.Items.Add(DevBloodSTR(6))
        cmbalumblod.Items.Add(DevBloodSTR(7))
        cmbalumblod.Items.Add(DevBloodSTR(8))
        cmbalumblod.Items.Add(DevBloodSTR(0))
        'FIN

        'Responsable Representante

        cmbMomedoCivil.Items.Clear()
        ' Same layout as the blood list: index i holds code i+1, and the last index, 6, holds code
        ' 0.
        cmbMomedoCivil.Items.Add(DevCivilSTR(1))
        cmbMomedoCivil.Items.Add(DevCivilSTR(2))
        cmbMomedoCivil.Items.Add(DevCivilSTR(3))
        cmbMomedoCivil.Items.Add(DevCivilSTR(4))
        cmbMomedoCivil.Items.Add(DevCivilSTR(5))
        cmbMomedoCivil.Items.Add(DevCivilSTR(6))
        cmbMomedoCivil.Items.Add(DevCivilSTR(0))


        cmbdadedoCivil.Items.Clear()
        cmbdadedoCivil.Items.Add(DevCivilSTR(1))
        cmbdadedoCivil.Items.Add(DevCivilSTR(2))
        cmbdadedoCivil.Items.Add(DevCivilSTR(3))
        cmbdadedoCivil.Items.Add(DevCivilSTR(4))
        cmbdadedoCivil.Items.Add(DevCivilSTR(5))
        cmbdadedoCivil.Items.Add(DevCivilSTR(6))
        cmbdadedoCivil.Items.Add(DevCivilSTR(0))

        'sexo
        cmbsexalum.Items.Clear()
        ' Index 3, the last, holds code 0 ("No especificado").
        cmbsexalum.Items.Add(DevSexoSTR(1))
        cmbsexalum.Items.Add(DevSexoSTR(2))
        cmbsexalum.Items.Add(DevSexoSTR(3))
        cmbsexalum.Items.Add(DevSexoSTR(0))

        Label61.Text = "Saldo a Favor " & Mone.ToString
        Label63.Text = "Saldo a Favor " & Monex1.ToString
        tlincluirSaldoEnmoneda.Text = "Incluir Saldo en " & Mone.ToString
        tlincluirSaldoEnmoneda1.Text = "Incluir Saldo en " & Monex1.ToString
        tldisminuirSaldoEnmoneda.Text = "Disminuir Saldo en " & Mone.ToString
        tldisminuirSaldoEnmoneda1.Text = "Disminuir Saldo en " & Monex1.ToString

        ' With Vmonexa1 at 0, the second-currency balance actions stay disabled.
        If Vmonexa1 = 0 Then
            tlincluirSaldoEnmoneda1.Enabled = False
            tldisminuirSaldoEnmoneda1.Enabled = False
        End If
        ' Val returns 0 for empty or non-numeric text, so nothing is loaded unless the label holds
        ' a positive id.
        If Val(LblIdcl.Text) > 0 Then
            FindAlumnos(Val(LblIdcl.Text), 0)
        End If
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Close raises FormClosing. If an edit is pending the close is cancelled and Dispose is
        ' skipped, so the form stays open.
        Me.Close()
        If TlSave.Enabled = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub NuevoClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoClienteToolStripMenuItem.Click
        ' While an edit is pending the command quietly does nothing.
        If TlSave.Enabled = True Then
            Exit Sub
        End If
        If MsgBox("¿Desea crear un Nuevo Alumno?", vbQuestion + vbYesNo, "Alumnos") = vbNo Then
            Exit Sub
        End If
        ' These steps switch the form into edit mode. Save and Cancel are enabled, while create,
        ' edit, delete and search are disabled until the edit ends.
        LockAlumno(False)

        Mi_cargaAlumnos(False)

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
        txtDadci.Text = ""
        txtMomCi.Text = ""
        Var_modifica = 0
        ' An id of 0 marks the record as not yet stored, and Load would not look it up.
        LblIdcl.Text = 0
        txtAluNombre.Focus()
    End Sub

    ''' <summary>
    ''' Every code other than 1 or 2 falls through to "Madre". For example, DevRepresentaSTR(0) and
    ''' DevRepresentaSTR(7) both return "Madre".
    ''' </summary>
    Private Function DevRepresentaSTR(ByVal dev As Short) As String
        If dev = 1 Then
            Return ("Alumno")
        ElseIf dev = 2 Then
            Return ("Padre")
        Else
            Return ("Madre")
        End If
    End Function
    ''' <summary>
    ''' "Madre" and any unrecognised text both map to 0, matching the fallback in DevRepresentaSTR.
    ''' </summary>
    Private Function DevRepresentaINT(ByVal dev As String) As Integer
        If dev = "Alumno" Then
            Return 1
        ElseIf dev = "Padre" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Codes outside 1–6 give "No Definido", and DevCivilINT maps that label back to 0. A code of 9
    ''' therefore returns as 0 after a round trip.
    ''' </summary>
    Private Function DevCivilSTR(ByVal dev As Short) As String
        If dev = 1 Then
            Return ("Casado(a)")
        ElseIf dev = 2 Then
            Return ("Soltero(a)")
        ElseIf dev = 3 Then
            Return ("Divorciado(a)")
        ElseIf dev = 4 Then
            Return ("Viudo(a)")
        ElseIf dev = 5 Then
            Return ("Unión Libre")
        ElseIf dev = 6 Then
            Return ("Otro")
        Else
            Return ("No Definido")
        End If
    End Function
    ''' <summary>
    ''' The text must match a DevCivilSTR label character for character, or the result is 0.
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
    ''' Codes outside 1–3 give "No especificado".
    ''' </summary>
    Private Function DevSexoSTR(ByVal dev As Short) As String
        If dev = 1 Then
            Return ("Masculino")
        ElseIf dev = 2 Then
            Return ("Femenino")
        ElseIf dev = 3 Then
            Return ("Otros")
        Else
            Return ("No especificado")
        End If
    End Function
    ''' <summary>
    ''' Text that is not one of the three labels, including "No especificado", returns 0.
    ''' </summary>
    Private Function DevSexoINT(ByVal dev As String) As Integer
        If dev = "Masculino" Then
            Return 1
        ElseIf dev = "Femenino" Then
            Return 2
        ElseIf dev = "Otros" Then
            Return 3
        Else
            Return 0
        End If
    End Function
End Class

Imports MySql.Data.MySqlClient

''' <summary>
''' Redefine el plan de pago de un periodo (ControlPagosPerid, Editar > Redefinir Plan de Pago): el
''' grado y el plan elegidos dan la inscripción y la mensualidad de los 12 meses, y lo ya pagado en
''' cada mes se conserva (Colegios.Set_Redefinir_inscrip).
''' </summary>
Public Class planagain

    ''' <summary>
    ''' Indexes 1 to 12 hold what was already paid in the columns m1 to m12; index 0 is unused. They
    ''' stay 0 when LeerPlanActual finds no row.
    ''' </summary>
    Dim Pagados(12) As Double
    ''' <summary>
    ''' Mfraccion, Mfracnum and Mfechains are read from the current row and passed back unchanged to
    ''' Set_Redefinir_inscrip.
    ''' </summary>
    Dim Mfraccion As Boolean = False
    Dim Mfracnum As Short = 0
    Dim Mfechains As String = ""

    Private Sub planagain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label6.Text = "Mensualidad " & Mone.ToString
        Label7.Text = "Total Pagado " & Mone.ToString
        cmbregimen.Items.Clear()
        cmbregimen.Items.Add("Plan 1")
        cmbregimen.Items.Add("Plan 2")
        cmbregimen.Items.Add("Plan 3")
        ' Plan items 0 to 2 match the stored regimen code. Setting SelectedIndex also raises
        ' cmbregimen_SelectedIndexChanged, so the fee may be computed before the explicit call
        ' below.
        cmbregimen.SelectedIndex = LeerPlanActual()
        CalcularMensualidad()
    End Sub

    ''' <summary>
    ''' Lee la fila del periodo y grado actuales: lo pagado por mes, el fraccionamiento y la fecha de
    ''' inscripción que el plan conserva. Devuelve el régimen (0 a 2).
    ''' </summary>
    Private Function LeerPlanActual() As Integer
        ' If the connection fails, the function returns Plan 1 and leaves every paid amount at 0.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * from pdeuda_per where pid=@pid and pperiodo=@pperiodo and pidgrado=@pidgrado;"
        MyCommand.Parameters.AddWithValue("@pid", CInt(Val(lblID.Text)))
        MyCommand.Parameters.AddWithValue("@pperiodo", lbllocalperiodo.Text)
        MyCommand.Parameters.AddWithValue("@pidgrado", CInt(Val(lblidgradoold.Text)))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            CN_Close(CoN)
            If MyData.Rows.Count = 0 Then Return 0
            For m As Integer = 1 To 12
                Pagados(m) = CDbl(Reemplazardecimales(MyData.Rows(0).Item("m" & m).ToString))
            Next
            Mfraccion = (Val(MyData.Rows(0).Item("mf").ToString) = 1)
            Mfracnum = CShort(Val(MyData.Rows(0).Item("mfnum").ToString))
            ' If the date cannot be converted, the Catch returns 0 after the months and the split
            ' fields have already been set.
            Mfechains = CDate(MyData.Rows(0).Item("mfechains")).ToString("yyyy-MM-dd")
            Dim reg As Integer = CInt(Val(MyData.Rows(0).Item("mregimen").ToString))
            ' A stored regimen outside 0 to 2 is shown as Plan 1.
            If reg < 0 Or reg > 2 Then reg = 0
            Return reg
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    Private Sub CalcularMensualidad()
        lblmensualidad.Text = 0
        If txtgr.Text = "" Or cmbregimen.SelectedIndex < 0 Then Exit Sub
        ' The appended "||||" guarantees at least five fields, so datos(2 + index) stays in range
        ' even for an empty result. Field 1 is the enrollment fee and fields 2 to 4 are the
        ' monthly fee per plan.
        Dim datos() As String = Split(GetGradoDataByName(txtgr.Text) & "||||", "|")
        ' The converted amount is for display only. Button1_Click saves the unconverted fee.
        lblmensualidad.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Reemplazardecimales(datos(2 + cmbregimen.SelectedIndex))), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
    End Sub

    Private Sub txtgr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtgr.SelectedIndexChanged
        CalcularMensualidad()
    End Sub

    Private Sub cmbregimen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbregimen.SelectedIndexChanged
        CalcularMensualidad()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtgr.Text = "" Then
            MsgBox("¡Debe escoger un Grado!", MsgBoxStyle.Exclamation, "Grado")
            Exit Sub
        End If
        Dim datos() As String = Split(GetGradoDataByName(txtgr.Text) & "||||", "|")
        ' An empty or non-numeric id gives 0, which is treated as an unknown grade.
        Dim NuevoGrado As Integer = CInt(Val(datos(0)))
        If NuevoGrado = 0 Then
            MsgBox("¡No existe el Grado seleccionado!", MsgBoxStyle.Exclamation, "Grado")
            Exit Sub
        End If
        ' The duplicate-enrollment check runs only when the grade actually changes. Keeping the
        ' same grade never trips it.
        If NuevoGrado <> Val(lblidgradoold.Text) AndAlso VerificarinscribmismoGRado(CInt(Val(lblID.Text)), NuevoGrado, lbllocalperiodo.Text) Then
            MsgBox("¡El alumno ya está inscrito en este grado en el mismo periodo!", MsgBoxStyle.Exclamation, "No puede redefinir a un grado ya inscrito")
            Exit Sub
        End If
        Dim Regimen As Short = CShort(cmbregimen.SelectedIndex)
        ' With no plan selected (-1), Plan 1 is used.
        If Regimen < 0 Then Regimen = 0
        ' Montos de Grados_todos en la moneda interna, la misma de pdeuda_per.
        Dim Matricula As Double = CDbl(Reemplazardecimales(datos(1)))
        Dim Mensual As Double = CDbl(Reemplazardecimales(datos(2 + Regimen)))
        If Mensual <= 0 Then
            MsgBox("¡No se han predefinido los Costos de Mensualidad por Grado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' The new balance is twelve fees minus what was already paid. For example, a fee of 100
        ' with 300 paid gives a balance of 900.
        Dim TotPagado As Double = 0
        For m As Integer = 1 To 12
            TotPagado += Pagados(m)
        Next
        Dim Cx As New Colegios
        ' Each month gets the new fee as its charge but keeps its previous paid amount.
        If Cx.Set_Redefinir_inscrip(lblID.Text, lbllocalperiodo.Text, CInt(Val(lblidgradoold.Text)), NuevoGrado, Matricula, Mensual, TotPagado, (Mensual * 12) - TotPagado,
                                    Mensual, Pagados(1), Mensual, Pagados(2), Mensual, Pagados(3), Mensual, Pagados(4), Mensual, Pagados(5), Mensual, Pagados(6),
                                    Mensual, Pagados(7), Mensual, Pagados(8), Mensual, Pagados(9), Mensual, Pagados(10), Mensual, Pagados(11), Mensual, Pagados(12),
                                    Mfraccion, txtgr.Text, Regimen, Mfracnum, Mfechains) Then
            MsgBox("¡Plan de Pago Redefinido Satisfactoriamente!", MsgBoxStyle.Information, "Plan de Pago")
            Dim Elalumno As String = lblID.Text
            Dim Elperiodo As String = lbllocalperiodo.Text
            Me.Close()
            Me.Dispose()
            ControlPagosPerid.BuscarAlumno(Elalumno, 0)
            ' The periods are reloaded with NuevoGrado, because the row is now stored under the
            ' new grade.
            ControlPagosPerid.MostrarPeriodos(CInt(Val(Elalumno)), Elperiodo, NuevoGrado)
        Else
            MsgBox("¡No se realizó el cambio solicitado!", MsgBoxStyle.Exclamation, "Plan de Pago")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

' Windows form that works out what a student owes when enrolling, for a chosen grade, fee plan,
' optional charges and the months paid up front. Load labels the amounts with the currency, fills
' the plan list, zeroes the working labels and loads the grade list into txtgr. CheckValores reads
' the selected plan, the charge check boxes and the checked month boxes. It then calls
' SacalaCuenta, which turns those label values into the totals. Labels act as shared state between
' the two: lblcuota1 to lblcuota3, lblinscribe and lblgradoid must hold numbers before
' CheckValores runs.
Imports MySql.Data
Imports MySql.Data.MySqlClient


Partial Public Class inscribir
    Inherits System.Windows.Forms.Form

    Friend WithEvents btninscribe As System.Windows.Forms.Button
    Friend WithEvents txtotros As System.Windows.Forms.TextBox
    Friend WithEvents chOtros As System.Windows.Forms.CheckBox
    Friend WithEvents chpadres As System.Windows.Forms.CheckBox
    Friend WithEvents chseguro As System.Windows.Forms.CheckBox
    Friend WithEvents chmatricula As System.Windows.Forms.CheckBox
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents txtgr As System.Windows.Forms.ComboBox
    Friend WithEvents tab1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents cmbregimen As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' lblcuota1 to lblcuota3 hold the monthly fee for Plan 1 to Plan 3; CheckValores copies one of
    ''' them into lblmensualidad.
    ''' </summary>
    Friend WithEvents lblcuota2 As System.Windows.Forms.Label
    Friend WithEvents lblcuota1 As System.Windows.Forms.Label
    Friend WithEvents lblcuota3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A grade id of zero means no grade is chosen, and CheckValores then stops before enabling
    ''' anything.
    ''' </summary>
    Friend WithEvents lblgradoid As System.Windows.Forms.Label
    Friend WithEvents lblinscribe As System.Windows.Forms.Label
    Friend WithEvents lblmensualidad As System.Windows.Forms.Label
    Friend WithEvents lblperiodototal As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' lblmonthsel holds the count of checked month boxes, and lblmesessel holds that count times
    ''' the monthly fee.
    ''' </summary>
    Friend WithEvents lblmonthsel As System.Windows.Forms.Label
    Friend WithEvents lblmesessel As System.Windows.Forms.Label
    Friend WithEvents lbldeuda As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblperiodoescolar As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblabonoreserva As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label22 As Windows.Forms.Label
    Friend WithEvents Label23 As Windows.Forms.Label
    Friend WithEvents Label24 As Windows.Forms.Label
    Friend WithEvents TxtTotalOtros As Windows.Forms.Label
    Friend WithEvents TxtPadres As Windows.Forms.Label
    Friend WithEvents TxtSeguro As Windows.Forms.Label
    Friend WithEvents Txtinscribe As Windows.Forms.Label
    Friend WithEvents Label25 As Windows.Forms.Label
    Friend WithEvents lblPedido As Windows.Forms.Label


    ''' <summary>
    ''' Closing the form raises FormClosing, so Local_Cierra also runs on this path.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub inscribir_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Local_Cierra()
    End Sub

    Private Sub inscribir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim costoNom$
        costoNom = TipoMonedalSTR(MonedaProcesos)
        lp1.BackColor = MyColorD3xD

        lblperiodoescolar.Text = Now_periodo.ToString
        Label5.Text = "Costo de Mensualidad " & Mone.ToString
        Label7.Text = "Total Periodo " & Mone.ToString
        Label16.Text = Mone.ToString
        Label18.Text = Mone.ToString
        Label19.Text = Mone.ToString
        Label20.Text = Mone.ToString
        Label21.Text = Mone.ToString
        Label22.Text = Mone.ToString
        Label23.Text = Mone.ToString
        Label24.Text = Mone.ToString
        Label9.Text = "0 Meses a Pagar con la Inscripción por un Total de " & Mone.ToString & " 0"
        Label13.Text = "Total a cobrar en el periodo escolar"
        Label11.Text = "A Pagar por Inscripción"
        Label17.Text = "Menos Abono por Reserva"

        cmbregimen.Items.Clear()
        cmbregimen.Text = "Plan 1"
        cmbregimen.Items.Add("Plan 1")
        cmbregimen.Items.Add("Plan 2")
        cmbregimen.Items.Add("Plan 3")

        ' Every working label starts at zero so the numeric conversions in SacalaCuenta find
        ' numbers before any grade is picked.
        lbldeuda.Text = 0
        lblperiodototal.Text = 0
        lblinscribe.Text = 0
        lblcuota1.Text = 0
        lblcuota2.Text = 0
        lblcuota3.Text = 0
        lblgradoid.Text = 0
        lblmensualidad.Text = 0
        lblperiodototal.Text = 0
        lblmesessel.Text = 0
        lblmonthsel.Text = 0
        lbltotal.Text = 0

        Diseñarmes()

        Local_inicia()

        ' The form is moved and lblPedido reset only when listaRLosGrados reports a grade list;
        ' otherwise the user is only warned.
        If listaRLosGrados(txtgr) = False Then
            MsgBox("¡No se han detectado lista de Grados y Mensualidades!", MsgBoxStyle.Exclamation, "Ingrese en Configuración para crear listado de Grados")
        Else
            Me.Location = New Point(2, 3)
            lblPedido.Text = 0


        End If

    End Sub


	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Me.Close()
		Me.Dispose()
	End Sub


	''' <summary>
	''' Recomputes the whole enrolment amount from the form's current state and ends by calling
	''' SacalaCuenta, so it can be rerun after any input changes.
	''' </summary>
	Sub CheckValores()


		'*** HABILITA TABCONTROLL *******************
		If Val(lblgradoid.Text) = 0 Then
			' With no grade selected, the buttons and tabs stay as they were and no totals are
			' computed.
			Exit Sub
		Else
			btninscribe.Enabled = True
			tab1.Enabled = True
			cmbregimen.Enabled = True

		End If

		'*** ACTUALIZA PRECIO PLAN COLEGIO CON CUOTA *******************
		If cmbregimen.Text = "Plan 2" Then

			' The plan's monthly fee becomes lblmensualidad; cmbregimen.Tag records the plan as 0,
			' 1 or 2, and any text other than Plan 2 or Plan 3 falls back to Plan 1.
			lblmensualidad.Text = My_Formati(CDbl(lblcuota2.Text), DecTot, 1)
			cmbregimen.Tag = 1


		ElseIf cmbregimen.Text = "Plan 3" Then
			lblmensualidad.Text = My_Formati(CDbl(lblcuota3.Text), DecTot, 1)
			cmbregimen.Tag = 2

		Else

			lblmensualidad.Text = My_Formati(CDbl(lblcuota1.Text), DecTot, 1)
			cmbregimen.Tag = 0


		End If



		'*** CALCULA MATRICULA, SEGURO Y PADRES *******************

		If chmatricula.CheckState = CheckState.Checked Then

			txtinscribe.Text = My_Formati(CDbl(lblinscribe.Text), DecTot, 1)
		Else

			txtinscribe.Text = 0

		End If


		If chseguro.CheckState = CheckState.Checked Then

			' The insurance amount passes VcolSeguro and the value DevMonedaValorcambioInternaDBL
			' gives for MonedaProcesos to PriceInDifMoneyUPS, so it is expressed in the process
			' currency.
			txtSeguro.Text = My_Formati(PriceInDifMoneyUPS(VcolSeguro, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
		Else
			txtSeguro.Text = 0

		End If

		If chpadres.CheckState = CheckState.Checked Then

			txtPadres.Text = My_Formati(PriceInDifMoneyUPS(VcolPadres, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
		Else
			txtPadres.Text = 0

		End If


		If chOtros.CheckState = CheckState.Checked Then
			txtotros.ReadOnly = False
			txtdescribe.ReadOnly = False

		Else
			txtotros.ReadOnly = True
			txtdescribe.ReadOnly = True

			' Unchecking Otros locks the fields and resets the amount to zero, so a previously
			' typed value no longer enters the total.
			txtotros.Text = My_Formati(0, DecTot, 1)
			txtdescribe.Text = ""
		End If


		'*** Obtiene y cuenta meses para calcular deuda ****************

		Dim lili%
		lili = 0

		For Each ctrl As Control In TabPage1.Controls


			If TypeOf ctrl Is CheckBox Then
				Dim chkb = CType(ctrl, CheckBox)

				' Only check boxes whose names start with "chk" count as months, so chmatricula,
				' chseguro, chpadres and chOtros are left out. Only direct children of TabPage1
				' are scanned.
				If Strings.Left(chkb.Name, 3) = "chk" And chkb.CheckState = CheckState.Checked Then
					lili += 1

				End If
			End If


		Next

		lblmonthsel.Text = lili

		SacalaCuenta()

	End Sub

	''' <summary>
	''' Builds the totals from the label values set by CheckValores. Example: monthly 100 with 3
	''' months checked gives a period total of 1200, 300 paid now and 900 owed. Adding inscription
	''' 50 and insurance 20 gives 370, and a 70 reservation deposit leaves 300 to collect.
	''' </summary>
	Sub SacalaCuenta()


		' A zero monthly fee means the plan's costs were never configured, so nothing is
		' recalculated and the previous totals remain.
		If lblmensualidad.Text = 0 Then

			MsgBox("¡No se han predefinido los Costos de Mensualidad por Grado!" _
			& vbCrLf & "Ingrese en Configuración y Especifique los Costos y Planes", MsgBoxStyle.Exclamation, "Datos incompletos")
			Exit Sub
		End If

		' Non-numeric charge fields are reset to zero so the CDbl conversions below cannot fail on
		' user input.
		If IsNumeric(Txtinscribe.Text) = False Then txtinscribe.Text = 0
		If IsNumeric(txtSeguro.Text) = False Then txtSeguro.Text = 0
		If IsNumeric(txtPadres.Text) = False Then txtPadres.Text = 0
		If IsNumeric(txtotros.Text) = False Then txtotros.Text = 0
		If IsNumeric(TxtTotalOtros.Text) = False Then TxtTotalOtros.Text = 0


		'*** CALCULA TOTALES ******
		lblperiodototal.Text = My_Formati(CDbl(lblmensualidad.Text) * 12, DecTot, 1)
		' The monthly fee is kept in Tag as a Double before the months-paid product is computed
		' from it.
		lblmensualidad.Tag = CDbl(lblmensualidad.Text)
		lblmesessel.Text = My_Formati(CDbl(lblmonthsel.Text) * CDbl(lblmensualidad.Tag), DecTot, 1)

		Dim totIni As Double
		totIni = CDbl(Txtinscribe.Text) + CDbl(txtSeguro.Text) + CDbl(txtPadres.Text) + CDbl(txtotros.Text) + CDbl(TxtTotalOtros.Text) + CDbl(lblmesessel.Text)
		' The debt counts only the months not paid now. The extra charges and the deposit do not
		' change it.
		lbldeuda.Text = My_Formati((CDbl(lblperiodototal.Text) - (CDbl(lblmensualidad.Text) * CDbl(lblmonthsel.Text))), DecTot, 1)

		lbltotal.Text = My_Formati(CDbl(totIni - lblabonoreserva.Text), DecTot, 1)

		Label9.Text = lblmonthsel.Text & " Meses a Pagar con la Inscripción por un Total de " & Mone.ToString & " " & lblmesessel.Text
	End Sub



End Class

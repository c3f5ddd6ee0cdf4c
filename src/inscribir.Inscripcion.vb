' Runs a school enrollment form: it checks the chosen student, grade and amounts, builds the
' invoice lines in the Pago payment dialog, and later records the enrollment and any prepaid
' months. The flow starts with Btninscribe_Click, which validates in a fixed order, fills Pago's
' header labels, and calls Añadir to load Pago.Db1 before opening Pago modally. Extra concepts are
' built first in the local grid db1 through Addotros, and Yosumoaqui keeps txtTototrosconcep equal
' to their sum; Añadir copies those rows only when that sum is positive. ListoInscrito is called
' once payment is taken; it saves the enrollment, then each checked month, then the payment, and
' closes this form only on success. lblPedido is shared between the steps: it gets an order number
' on the first attempt and is reset to 0 only after a successful enrollment.
Partial Public Class inscribir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the student id as text; Val of it being 0 is treated as no student selected.
    ''' </summary>
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    ''' <summary>
    ''' Grid of extra concepts with columns quantity, code, description, net unit price, line total,
    ''' tax label, unit and a fixed "NO APLICA", in the order Addotros adds them and Añadir reads
    ''' them.
    ''' </summary>
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Sum of db1 written by Yosumoaqui; Añadir only copies db1 into the invoice when this is above
    ''' zero.
    ''' </summary>
    Friend WithEvents txtTototrosconcep As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Each failed check shows a message and returns before anything is written to Pago, so the
    ''' dialog is only filled once all checks pass.
    ''' </summary>
    Private Sub Btninscribe_Click(sender As Object, e As EventArgs) Handles btninscribe.Click
        If Val(Me.lblidcl.Text) = 0 Then
            MsgBox("¡No ha escogido ningun Alumno!", MsgBoxStyle.Exclamation, "Alumno ? ")
            Exit Sub
        End If
        If Me.lblperiodototal.Text <= 0 Then
            MsgBox("¡No ha Especificado el Costo de la Mensualidad!", MsgBoxStyle.Exclamation, "Costo de Mensualidad")
            Exit Sub
        End If
        ' A zero or negative total exits without any message, unlike the other checks.
        If Me.lbltotal.Text <= 0 Then
            Exit Sub
        End If
        If Me.txtgr.Text = "" Then
            MsgBox("¡Debe escoger un Grado!", MsgBoxStyle.Exclamation, "Grado")
            Me.txtgr.Focus()
            Exit Sub
        End If
        ' Enrollment must always be ticked, even when its amount is zero, because Añadir only adds
        ' the "MAT" line from this box.
        If Me.chmatricula.CheckState = CheckState.Unchecked Then
            MsgBox("Debe estar seleccionada la opción de matricula (aunque no aplique monto en " + Mone.ToString + ")", MsgBoxStyle.Exclamation, "No puede omitir esta opción")
            Me.chmatricula.Focus()
            Exit Sub
        End If
        ' The cost and description are only required when the Otros box is ticked; otherwise their
        ' contents are ignored here.
        If Me.chOtros.CheckState = CheckState.Checked Then
            If Me.txtotros.Text <= 0 Then
                MsgBox("Debe Seleccionar un Costo de Otros o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
                Me.txtotros.Focus()
                Exit Sub
            End If
            If Me.txtdescribe.Text = "" Then
                MsgBox("¡Debe Definir un concepto valido o destildar la casilla de Otro Específico!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Me.txtdescribe.Focus()
                Exit Sub
            End If
        End If

        ' Rejects a second enrollment of the same student in the same grade during the current
        ' period.
        If VerificarinscribmismoGRado(Val(Me.lblidcl.Text), Val(Me.lblgradoid.Text), Now_periodo.ToString) Then
            MsgBox("¡Este alumno ya esta Inscrito en este grado!", MsgBoxStyle.Exclamation, "No puede inscribir de nuevo en un mismo grado")
            Exit Sub
        End If
        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If

        ' With a fiscal printer, PFNerror is cleared before the printer calls so that it reports
        ' only errors from this check, and a date mismatch blocks the sale. Without one, a
        ' mismatch between the program date and today only warns and the sale goes on.
        If Pfiscal Then
            PFNerror = False
            Dim FG As New Fiscales
            Call FG.Get_FuncionesPF(ImpFact.ToString, 0)
            If FG.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If
            If PFNerror Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        Else
            If Main.LblFecaja.Text <> Today.Date.ToString("dd/MM/yyyy") Then
                MsgBox("¡La fecha del programa: " + Main.LblFecaja.Text + " es diferente a la fecha del computador: " + Today.Date + ", Tenga este detalle en consideración antes de facturar!", MsgBoxStyle.Exclamation, "Fecha del programa distinta a la fecha del computador")
            End If
        End If

        ' The amount sent to Pago is the reserve credit plus the form total, e.g. 20 + 100 gives
        ' 120, while the customer display below shows only lbltotal.
        Dim ToTal As Double = CDbl(Me.lblabonoreserva.Text) + CDbl(Me.lbltotal.Text)
        Pago.lblSubTotal.Text = ToTal
        Pago.LblFinal.Text = My_Formati(ToTal, DecTot, 1)
        Call Añadir()
        Pago.lblavisa.Text = "Inscripción"
        Pago.TxtRif.Text = ControlPagosPerid.lblrifaquienfacturo.Text
        Pago.lblaquienfacturo.Text = Val(ControlPagosPerid.lblafactura.Text)
        Pago.lblsaldoinscribe.Text = Me.lblabonoreserva.Text
        Pago.LblIDalumno.Text = Me.lblidcl.Text
        Pago.lblgrado.Text = Me.txtgr.Text
        Pago.TlAgruparfct.Enabled = False
        Pago.lblseccion.Text = ""
        Pago.LBLNAME.Text = Me.lblname.Text
        ' An order number is taken only when none is held, so cancelling Pago and retrying reuses
        ' the same number.
        If Val(Me.lblPedido.Text) = 0 Then
            Me.lblPedido.Text = AumentarNumbers("i"c)
        End If
        Pago.LblPedidoE.Text = "Pedido # " & lblPedido.Text
        Pago.LblPedidoE.Tag = Me.lblPedido.Text
        Call DisplayLCD("Total a Pagar ", Mone.ToString + " " + Me.lbltotal.Text)
        Pago.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds Pago.Db1 from scratch on each call, so repeated attempts do not duplicate lines.
    ''' Every fixed concept, checked month and extra concept becomes one row with the student,
    ''' period and grade attached.
    ''' </summary>
    Sub Añadir()
        Call eLocal_inicia(Pago.Db1)
        Pago.Db1.Rows.Clear()
        ' Contributors are charged at the IVA1 rate; everyone else is exempt with rate 0, so the
        ' IVA2, IVA3 and "0" branches are not reached from here.
        Dim TasaL As String = "EXENTO"
        If IsContribuyente Then TasaL = "IVA1"

        Dim Tazza As Double
        If TasaL = "IVA1" Then
            Tazza = Iva1
        ElseIf TasaL = "IVA2" Then
            Tazza = Iva2
        ElseIf TasaL = "IVA3" Then
            Tazza = Iva3
        ElseIf TasaL = "0" Then
            Tazza = 0
        Else
            TasaL = "EXENTO"
            Tazza = 0
        End If
        Dim Preciop As Double
        If Me.chmatricula.Checked Then
            ' Entered prices include tax, so the net price divides by "1." plus the rate as two
            ' digits: rate 16 gives 1.16 and 116 becomes 100; rate 0 gives 1.00 and leaves the
            ' price unchanged. Val reads the "." as the decimal point whatever the regional
            ' settings.
            Preciop = My_Formati(Me.Txtinscribe.Text / Val("1." & Format(Tazza, "00")), DecTot, 0)
            Pago.AddItemInRows(1, "MAT", "INSCRIPCION PERIODO " & Me.lblperiodoescolar.Text, Preciop, Preciop, TasaL, "UNI", "NO APLICA", "INSCRIPCION", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
        End If
        If Me.chseguro.Checked Then
            Preciop = My_Formati(Me.TxtSeguro.Text / Val("1." & Format(Tazza, "00")), DecTot, 0)
            Pago.AddItemInRows(1, "SEG", "SEGURO ESCOLAR " & Me.lblperiodoescolar.Text, Preciop, Preciop, TasaL, "UNI", "NO APLICA", "SEGURO", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
        End If
        If Me.chpadres.Checked Then
            Preciop = My_Formati(Me.TxtPadres.Text / Val("1." & Format(Tazza, "00")), DecTot, 0)
            Pago.AddItemInRows(1, "SPR", "SOCIEDAD PADRES Y REPRESENTANTES ", Preciop, Preciop, TasaL, "UNI", "NO APLICA", "SOC. PADRES", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
        End If
        If Me.chOtros.Checked Then
            Preciop = My_Formati(Me.txtotros.Text / Val("1." & Format(Tazza, "00")), DecTot, 0)
            Pago.AddItemInRows(1, "OTR", Me.txtdescribe.Text, Preciop, Preciop, TasaL, "UNI", "NO APLICA", "OTROS", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
        End If
        ' Month checkboxes are those in TabPage1 whose name starts with "chk" and whose Tag is 1
        ' to 12. Each checked one adds a row coded "M" plus the two-digit month, for example Tag 3
        ' gives "M03", priced at the monthly fee in lblmensualidad.Tag.
        For Each Ct1 As Control In TabPage1.Controls
            If TypeOf (Ct1) Is CheckBox Then
                Dim CT As CheckBox = Ct1
                If Strings.Left(CT.Name, 3) = "chk" And CT.CheckState = CheckState.Checked Then
                    If Val(CT.Tag) > 0 And Val(CT.Tag) < 13 Then
                        Preciop = My_Formati(Me.lblmensualidad.Tag / Val("1." & Format(Tazza, "00")), DecTot, 0)
                        Pago.AddItemInRows(1, "M" & Format(CT.Tag, "00"), "MENSUALIDAD " & Dev_Mes(CT.Tag).ToUpper, Preciop, Preciop, TasaL, "UNI", "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
                    End If
                End If
            End If
        Next
        ' db1 prices are already net (Addotros divided out the tax), so they are copied as they
        ' are, and "OTR" is prefixed to each stored code.
        If Me.txtTototrosconcep.Text > 0 Then
            For c = 0 To db1.Rows.Count - 1
                Pago.AddItemInRows(db1(0, c).Value, "OTR" & db1(1, c).Value, db1(2, c).Value, db1(3, c).Value, db1(4, c).Value, db1(5, c).Value, db1(6, c).Value, db1(7, c).Value, "SERVICIO", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
            Next
        End If
        ' A zero-priced marker row shows on the invoice that a reserve payment was credited; the
        ' credit itself is already included in the total set on Pago.
        If Me.lblabonoreserva.Text > 0 Then
            Pago.AddItemInRows(0, "", "*** DESCUENTO POR RESERVA INSCRIPCION *** ", 0, 0, TasaL, "UNI", "NO APLICA", "OTROS", "", "", 0, 0, 1, Me.lblidcl.Text, Now_periodo.ToString, Me.lblname.Text, Me.txtgr.Text, Val(Me.lblgradoid.Text), 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Accepts the same tax labels as Añadir; any unknown label is stored as "EXENTO" with rate 0.
    ''' The gross price is rounded first, then tax is taken out and the result rounded again, e.g.
    ''' 58 at rate 16 gives 50.
    ''' </summary>
    Sub Addotros(ByVal cant As Double, ByVal codigoa As String, describe As String, ByVal preciou As Double, TasaL As String)
        Dim Tazza As Double
        If TasaL = "IVA1" Then
            Tazza = Iva1
        ElseIf TasaL = "IVA2" Then
            Tazza = Iva2
        ElseIf TasaL = "IVA3" Then
            Tazza = Iva3
        ElseIf TasaL = "0" Then
            Tazza = 0
        Else
            TasaL = "EXENTO"
            Tazza = 0
        End If
        Dim PrecioNeto As Double = My_Formati(preciou, DecTot, 0)
        PrecioNeto = My_Formati(PrecioNeto / Val("1." & Format(Tazza, "00")), DecTot, 0)
        ' The line total is net unit price times quantity, stored as text with two decimals, e.g.
        ' 3 × 50 gives "150.00".
        db1.Rows.Add(cant, codigoa, describe, PrecioNeto, Format(PrecioNeto * cant, "0.00"), TasaL, "UNI", "NO APLICA")
        Yosumoaqui()
    End Sub

    ''' <summary>
    ''' Rows whose unit price is not numeric, such as a blank new row, are skipped. The same
    ''' formatted sum is shown in both total boxes.
    ''' </summary>
    Sub Yosumoaqui()
        Dim ToTal As Double = 0
        For c = 0 To db1.Rows.Count - 1
            If IsNumeric(db1(3, c).Value) Then
                ' Column 3, the net unit price, is multiplied by the quantity in column 0.
                ToTal = ToTal + db1(3, c).Value * Val(db1(0, c).Value)
            End If
        Next
        Me.txtTototrosconcep.Text = My_Formati(ToTal, DecTot, 1)
        Me.TxtTotalOtros.Text = Me.txtTototrosconcep.Text
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: enrollment first, then each checked month, then the payment through
    ''' ParametrosGlobalesdePagos. If the enrollment is not saved, it returns False before any month
    ''' or payment is written. The trailing parameters are passed through unchanged.
    ''' </summary>
    Friend Function ListoInscrito(TipoDoc As String, nPedido As Integer, Condicion1 As String, TotalaCredito As Double, FVencimiento1 As String, FctToWho As Byte,
                                  IDAlumno As Integer, NombreAlumno As String, NmontoIGTF As Double, MetValCredit As Boolean) As Boolean
        Try
            Dim ListOK As Boolean = False
            Dim Cx As New Colegios
            Dim MEsp As String = ""

            ' Every amount is converted from the form's currency with the exchange rate of
            ' MonedaProcesos and rounded before saving; Pago.lblpgo.Text links the enrollment to
            ' the payment.
            If Cx.Set_Inscribir(Me.lblidcl.Text, Me.lblperiodoescolar.Text, Val(Me.lblgradoid.Text), My_Formati(PriceInDifMoneyDownS(Me.Txtinscribe.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0),
                                My_Formati(PriceInDifMoneyDownS(Me.lblmensualidad.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0),
                                My_Formati(PriceInDifMoneyDownS(Me.lblmensualidad.Tag, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0),
                                My_Formati(PriceInDifMoneyDownS(Me.lblperiodototal.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0),
                                Pago.lblpgo.Text, 0, "", "", False, Me.txtgr.Text, Val(Me.cmbregimen.Tag), 0, Main.LblFecaja.Text) = False Then
                Return False
            End If
            ' A month that fails to save does not stop the loop or the payment. The extra success
            ' text is added when any month is saved.
            If Val(Me.lblmonthsel.Text) > 0 Then
                For Each Ct1 As Control In TabPage1.Controls
                    If TypeOf (Ct1) Is CheckBox Then
                        Dim CT As CheckBox = Ct1
                        If Strings.Left(CT.Name, 3) = "chk" And CT.CheckState = CheckState.Checked Then
                            If Val(CT.Tag) > 0 And Val(CT.Tag) < 13 Then
                                If Cx.Set_PagoMes(Me.lblidcl.Text, Me.lblperiodoescolar.Text, Val(Me.lblgradoid.Text), Format(CT.Tag, "00"), My_Formati(PriceInDifMoneyDownS(Me.lblmensualidad.Tag, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0), Pago.lblpgo.Text) Then
                                    MEsp = vbNewLine & "(" & Me.lblmonthsel.Text & ") Meses Pagados!"
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' The enrollment and the months are already written at this point, so a False here
            ' leaves them in place.
            ListOK = ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho, IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit)
            If ListOK Then
                MsgBox("¡Inscripción Realizada Satisfactoriamente!" & MEsp, MsgBoxStyle.Information, "Alumnos")
                ControlPagosPerid.BuscarAlumno(Me.lblidcl.Text, 0)
                ' Resetting the order number means the next enrollment on this form takes a fresh
                ' number.
                Me.lblPedido.Text = 0
                ' Pago, the dialog opened from this one, is still on screen: the close waits until
                ' it returns (under Mono an outer dialog closed or disposed from inside the inner one
                ' never gives its ShowDialog back).
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            ' Runs whether or not the payment succeeded, but not after an early return or an
            ' exception. Any exception is reported only as False.
            Call Main.UpdateHeres()
            Return ListOK
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns "." into "," and drops every key except digits, comma, Backspace and Enter by
    ''' replacing it with Chr(0). Enter moves focus to the insurance box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            Me.TxtSeguro.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)
        Call CheckValores()
    End Sub

    ''' <summary>
    ''' Same input filter; Enter moves focus to the parents' association box.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            Me.TxtPadres.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)
        Call CheckValores()
    End Sub

    ''' <summary>
    ''' Same input filter; Enter moves focus to the Otros cost box.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            Me.txtotros.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs)
        Call CheckValores()
    End Sub

    ''' <summary>
    ''' Same input filter; Enter moves focus to the enroll button, which ends the chain of fields.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotros.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            Me.btninscribe.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles txtotros.TextChanged
        Call CheckValores()
    End Sub

    ''' <summary>
    ''' Each tick change reruns CheckValores so the totals follow the selected concepts.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chmatricula.CheckedChanged
        Call CheckValores()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles chseguro.CheckedChanged
        Call CheckValores()
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles chpadres.CheckedChanged
        Call CheckValores()
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles chOtros.CheckedChanged
        Call CheckValores()
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles chk1.CheckedChanged
        Call CheckValores()
    End Sub

    Private Sub txtgr_GotFocus(sender As Object, e As EventArgs) Handles txtgr.GotFocus
    End Sub

    ''' <summary>
    ''' Blocks every typed character except Enter, so the grade text can only be set by code, never
    ''' typed.
    ''' </summary>
    Private Sub txtgr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtgr.KeyPress
        If e.KeyChar = Chr(13) Then
            Exit Sub
        End If
        e.KeyChar = Chr(0)
    End Sub
End Class

' Backs the enrollment form's fee and month section. Local_inicia restores the fee and month
' checkboxes and a description from the local file INS1LI.DAT, and Local_Cierra writes them back
' in the same fixed slot order. FindGradito loads a grade's enrollment fee and three monthly fees
' from MySQL and converts them into the process currency. Diseñarmes puts month names on twelve
' month checkboxes, and hover handlers show amounts in two other currencies. Most user changes
' (grade, regime, month ticks, row removal) end by calling CheckValores, so the figures on screen
' stay in step with the controls.
Imports MySql.Data.MySqlClient

Partial Public Class inscribir
    Inherits System.Windows.Forms.Form

    Private Sub Local_inicia()
        ' Defaults go in first. If the file is missing or unreadable, the form keeps these values:
        ' zero amounts, enrollment, insurance and parents checked, others unchecked.
        TxtSeguro.Text = 0
        TxtPadres.Text = 0
        txtotros.Text = 0
        txtdescribe.Text = 0
        chmatricula.CheckState = CheckState.Checked
        chseguro.CheckState = CheckState.Checked
        chpadres.CheckState = CheckState.Checked
        chOtros.CheckState = CheckState.Unchecked

        If My.Computer.FileSystem.FileExists(RutaLocal.ToString + "INS1LI.DAT") = False Then
        Else
            ' Has 31 slots (indices 0 to 30), matching the 31 lines Local_Cierra writes. A longer
            ' file pushes xPos past the bound, and the Catch then ends the restore with only the
            ' fields assigned so far.
            Dim ObjFile(30) As String
            Dim xPos As Integer
            Try
                FileOpen(1, RutaLocal.ToString + "INS1LI.DAT", OpenMode.Input)

                xPos = 0
                Do Until EOF(1)
                    ' Each line starts with the "$" marker Local_Cierra writes, so Mid from
                    ' position 2 keeps only the value. Slot numbers here are line numbers counted
                    ' from 0.
                    ObjFile(xPos) = Mid(LineInput(1), 2)
                    xPos = xPos + 1
                Loop
                ' These three amounts come from VcolSeguro, VcolPadres and VcolOtros converted
                ' into the process currency, not from the file. Slots 1 to 4 are always written as
                ' 0.
                TxtSeguro.Text = My_Formati(PriceInDifMoneyUPS(VcolSeguro, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                TxtPadres.Text = My_Formati(PriceInDifMoneyUPS(VcolPadres, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                txtotros.Text = My_Formati(PriceInDifMoneyUPS(VcolOtros, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                txtdescribe.Text = ObjFile(5)
                ' Slots 6 to 9 hold the numeric CheckState text. A non-numeric line makes CType
                ' throw, and the Catch stops the rest of the restore.
                chmatricula.CheckState = CType(ObjFile(6), System.Windows.Forms.CheckState)
                chseguro.CheckState = CType(ObjFile(7), System.Windows.Forms.CheckState)
                chpadres.CheckState = CType(ObjFile(8), System.Windows.Forms.CheckState)
                chOtros.CheckState = CType(ObjFile(9), System.Windows.Forms.CheckState)
                ' Month flags occupy slots 13 to 24, one per checkbox chk1 to chk12, in that
                ' order. Slots 10 to 12 are read but ignored.
                Dim nn As Int32 = 13

                ' Any stored value above 1 (for example "2", Indeterminate) is turned into 0. Only
                ' Checked (1) or Unchecked (0) reach the month boxes.
                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk1.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk2.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk3.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk4.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk5.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk6.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk7.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk8.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk9.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk10.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk11.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)
                nn = nn + 1

                If Val(ObjFile(nn)) > 1 Then ObjFile(nn) = 0
                chk12.CheckState = CType(Val(ObjFile(nn)), System.Windows.Forms.CheckState)


                FileClose(1)
                ' Runs once after all stored states are applied, so totals reflect the restored
                ' selection. The CheckedChanged handlers below also fire for chk2 to chk12 while
                ' their states are being set.
                CheckValores()
            Catch ex As Exception
                FileClose(1)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rewrites INS1LI.DAT with 31 "$"-prefixed lines. The layout is slot 0 the period label, 1 to
    ''' 4 zeros, 5 the description, 6 to 9 the four fee checkboxes, 10 to 12 zeros, 13 to 24 the
    ''' month boxes, 25 to 30 zeros. Local_inicia reads by these positions, so adding or reordering
    ''' a line shifts every later slot for the reader.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            FileOpen(1, RutaLocal.ToString + "INS1LI.DAT", OpenMode.Output)
            PrintLine(1, "$" + lblperiodoescolar.Text)
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + txtdescribe.Text)
            ' CStr of a CheckState gives its numeric value ("0", "1" or "2"), which is what
            ' Local_inicia casts back.
            PrintLine(1, "$" + CStr(chmatricula.CheckState))
            PrintLine(1, "$" + CStr(chseguro.CheckState))
            PrintLine(1, "$" + CStr(chpadres.CheckState))
            PrintLine(1, "$" + CStr(chOtros.CheckState))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(chk1.CheckState))
            PrintLine(1, "$" + CStr(chk2.CheckState))
            PrintLine(1, "$" + CStr(chk3.CheckState))
            PrintLine(1, "$" + CStr(chk4.CheckState))
            PrintLine(1, "$" + CStr(chk5.CheckState))
            PrintLine(1, "$" + CStr(chk6.CheckState))
            PrintLine(1, "$" + CStr(chk7.CheckState))
            PrintLine(1, "$" + CStr(chk8.CheckState))
            PrintLine(1, "$" + CStr(chk9.CheckState))
            PrintLine(1, "$" + CStr(chk10.CheckState))
            PrintLine(1, "$" + CStr(chk11.CheckState))
            PrintLine(1, "$" + CStr(chk12.CheckState))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))
            PrintLine(1, "$" + CStr(0))

            FileClose(1)
        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' The caption is set before ShowDialog, so it is already in place when the modal Listados
        ' form opens.
        Listados.lblllamada.Text = "Inscripciones"
        Listados.ShowDialog()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' lbli holds the index of the selected row as text, kept current by the CellClick and key
        ' handlers below. The text converts implicitly for RemoveAt.
        If db1.Rows.Count = 0 Then Exit Sub
        db1.Rows.RemoveAt(lbli.Text)
        ' Resets the stored index to the first row. A second click without reselecting removes row
        ' 0.
        lbli.Text = 0
        ' After a removal the sums and values are recomputed so the totals drop the removed row.
        Yosumoaqui()
        CheckValores()
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        lbli.Text = db1.CurrentRow.Index

    End Sub

    ''' <summary>
    ''' Bound to both KeyDown and KeyUp. KeyUp records the row the current-cell cursor has moved to
    ''' after an arrow key.
    ''' </summary>
    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown, db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        lbli.Text = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' An empty grade text skips the lookup, so the fee labels keep their previous values.
    ''' </summary>
    Private Sub txtgr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtgr.SelectedIndexChanged
        If txtgr.Text = "" Then
        Else
            FindGradito(txtgr.Text)
            CheckValores()

        End If
    End Sub
    ''' <summary>
    ''' Returns True only when a matching grade row was read and all four fee labels were filled.
    ''' Only the first row of the result is used.
    ''' </summary>
    Friend Function FindGradito(ByVal bfind As String) As Boolean
        If bfind = "" Then Return False

        Dim VmyInsc As Double
        Dim VmyMen1 As Double
        Dim VmyMen2 As Double
        Dim vmyMen3 As Double

        ' If the connection fails, Exit Function returns the default False and no labels change.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gid,ggrado,gotro,gstatus,gins,gmes1,gmes2,gmes3 from Grados_todos where ggrado = @ggrado order by ggrado asc;"
        MyCommand.Parameters.Clear()
        ' The grade name is passed as a parameter rather than concatenated into the SQL.
        MyCommand.Parameters.AddWithValue("@ggrado", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' An unknown grade sets the grade id to 0 and shows all four fees as zero, so stale
            ' amounts from the previous grade are cleared.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                lblgradoid.Text = 0
                lblinscribe.Text = My_Formati(0, DecTot, 1)
                lblcuota1.Text = My_Formati(0, DecTot, 1)
                lblcuota2.Text = My_Formati(0, DecTot, 1)
                lblcuota3.Text = My_Formati(0, DecTot, 1)
                Return False
            End If
            lblgradoid.Text = MyData.Rows(0)("gid").ToString
            ' Each stored fee text goes through Reemplazardecimales to become a Double.
            ' PriceInDifMoneyUPS then converts it using the exchange value of the currency named
            ' by MonedaProcesos.
            VmyInsc = Reemplazardecimales(MyData.Rows(0)("gins").ToString)
            VmyMen1 = Reemplazardecimales(MyData.Rows(0)("gmes1").ToString)
            VmyMen2 = Reemplazardecimales(MyData.Rows(0)("gmes2").ToString)
            vmyMen3 = Reemplazardecimales(MyData.Rows(0)("gmes3").ToString)
            VmyInsc = PriceInDifMoneyUPS(VmyInsc, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            VmyMen1 = PriceInDifMoneyUPS(VmyMen1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            VmyMen2 = PriceInDifMoneyUPS(VmyMen2, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            vmyMen3 = PriceInDifMoneyUPS(vmyMen3, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))

            lblinscribe.Text = My_Formati(VmyInsc, DecTot, 1)
            lblcuota1.Text = My_Formati(VmyMen1, DecTot, 1)
            lblcuota2.Text = My_Formati(VmyMen2, DecTot, 1)
            lblcuota3.Text = My_Formati(vmyMen3, DecTot, 1)

            CN_Close(CoN)
            Return True
        Catch ex As Exception
            ' On an error the connection is closed and False is returned. Labels already assigned
            ' before the failure keep their new values.
            CN_Close(CoN)
            Return False
        End Try

    End Function


    Private Sub cmbregimen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbregimen.SelectedIndexChanged
        CheckValores()
    End Sub
    ''' <summary>
    ''' Labels chk1 to chk12 with consecutive months starting at PeriodoIniciaEn, wrapping after 12.
    ''' For example, with a start of 11, chk1 gets Dev_Mes(11), chk2 Dev_Mes(12), chk3 Dev_Mes(1),
    ''' and so on up to chk12 with Dev_Mes(10).
    ''' </summary>
    Private Sub Diseñarmes()
        Dim vmyperiodo As Integer = PeriodoIniciaEn
        For y As Integer = 1 To 12
            Dim mycolc = "chk" & y
            ' Only checkboxes placed directly on TabPage1 are searched. A box inside a nested
            ' container on that tab would not be labelled.
            For Each ctrl As Control In Me.TabPage1.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim cb As CheckBox = DirectCast(ctrl, CheckBox)
                    If cb.Name = mycolc Then
                        cb.Text = Dev_Mes(vmyperiodo)
                        ' Tag keeps the month number (1 to 12) alongside the display text.
                        cb.Tag = vmyperiodo
                    End If
                End If
            Next
            ' Wraps December back to January, so the twelve boxes cover each month exactly once.
            If vmyperiodo = 12 Then vmyperiodo = 1 Else vmyperiodo = vmyperiodo + 1

        Next
    End Sub
    ''' <summary>
    ''' Ticking or clearing a month box triggers a recalculation. The same applies to each handler
    ''' through chk12.
    ''' </summary>
    Private Sub chk2_CheckedChanged(sender As Object, e As EventArgs) Handles chk2.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk3_CheckedChanged(sender As Object, e As EventArgs) Handles chk3.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk4_CheckedChanged(sender As Object, e As EventArgs) Handles chk4.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk5_CheckedChanged(sender As Object, e As EventArgs) Handles chk5.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk6_CheckedChanged(sender As Object, e As EventArgs) Handles chk6.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk7_CheckedChanged(sender As Object, e As EventArgs) Handles chk7.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk8_CheckedChanged(sender As Object, e As EventArgs) Handles chk8.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk9_CheckedChanged(sender As Object, e As EventArgs) Handles chk9.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk10_CheckedChanged(sender As Object, e As EventArgs) Handles chk10.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk11_CheckedChanged(sender As Object, e As EventArgs) Handles chk11.CheckedChanged
        CheckValores()
    End Sub

    Private Sub chk12_CheckedChanged(sender As Object, e As EventArgs) Handles chk12.CheckedChanged
        CheckValores()
    End Sub

    Private Sub lblmensualidad_MouseHover(sender As Object, e As EventArgs) Handles lblmensualidad.MouseHover
        ' Shown unchanged when PvpEnOtraMOneda is False.
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' The label's displayed amount is converted with PriceInDifMoneyDownS at rates
            ' Vmonexa1 and Vmonexa2, giving one line per currency, each prefixed with that
            ' currency's name.
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblmensualidad.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblmensualidad.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lblmensualidad, VstrPvpm1)
        ' Title and icon are properties of the shared tpl1 instance. Each hover handler overwrites
        ' them for every control using this tooltip.
        tpl1.ToolTipTitle = Label5.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lblperiodototal_MouseHover(sender As Object, e As EventArgs) Handles lblperiodototal.MouseHover
        ' Same two-currency tooltip as the monthly amount, built from the period total label.
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblperiodototal.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblperiodototal.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lblperiodototal, VstrPvpm1)

        tpl1.ToolTipTitle = Label7.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lblabonoreserva_MouseHover(sender As Object, e As EventArgs) Handles lblabonoreserva.MouseHover
        ' Same tooltip pattern applied to the reservation payment label.
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblabonoreserva.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(lblabonoreserva.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lblabonoreserva, VstrPvpm1)
        tpl1.ToolTipTitle = Label17.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lbltotal_MouseHover(sender As Object, e As EventArgs) Handles lbltotal.MouseHover
        ' Same tooltip pattern applied to the total label.
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(lbltotal.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(lbltotal.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lbltotal, VstrPvpm1)
        tpl1.ToolTipTitle = Label11.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    Private Sub lbldeuda_MouseHover(sender As Object, e As EventArgs) Handles lbldeuda.MouseHover
        ' Same tooltip pattern applied to the debt label.
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(lbldeuda.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(lbldeuda.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(lbldeuda, VstrPvpm1)
        tpl1.ToolTipTitle = Label13.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    ''' <summary>
    ''' Hovering the caption shows the converted amount of the matching fee text box (here the
    ''' enrollment fee), titled with its checkbox's caption.
    ''' </summary>
    Private Sub Label16_MouseHover(sender As Object, e As EventArgs) Handles Label16.MouseHover
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(Txtinscribe.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(Txtinscribe.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(Label16, VstrPvpm1)
        tpl1.ToolTipTitle = chmatricula.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    ''' <summary>
    ''' Converts the insurance amount shown in TxtSeguro and titles the tooltip with chseguro's
    ''' caption.
    ''' </summary>
    Private Sub Label18_MouseHover(sender As Object, e As EventArgs) Handles Label18.MouseHover
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(TxtSeguro.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(TxtSeguro.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(Label18, VstrPvpm1)
        tpl1.ToolTipTitle = chseguro.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    ''' <summary>
    ''' Converts the parents' amount shown in TxtPadres and titles the tooltip with chpadres's
    ''' caption.
    ''' </summary>
    Private Sub Label19_MouseHover(sender As Object, e As EventArgs) Handles Label19.MouseHover
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(TxtPadres.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(TxtPadres.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(Label19, VstrPvpm1)
        tpl1.ToolTipTitle = chpadres.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    ''' <summary>
    ''' Converts the other-charges amount in txtotros and titles the tooltip with chOtros's caption.
    ''' </summary>
    Private Sub Label20_MouseHover(sender As Object, e As EventArgs) Handles Label20.MouseHover
        Dim VstrPvpm1 As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            VstrPvpm1 = Monex1.ToString + " " + My_Formati(PriceInDifMoneyDownS(txtotros.Text, Vmonexa1), DecTot, 1) + vbNewLine
            VstrPvpm1 = VstrPvpm1 + Monex2.ToString + " " + My_Formati(PriceInDifMoneyDownS(txtotros.Text, Vmonexa2), DecTot, 1)
        End If
        tpl1.SetToolTip(Label20, VstrPvpm1)
        tpl1.ToolTipTitle = chOtros.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
End Class

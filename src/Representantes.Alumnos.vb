' Part of the representative form: it draws a one-page printout of the representative's fields and
' keeps derived labels (age, sex) in step with user edits. It also checks for a duplicate ID
' number on leaving that field, lists linked students found by tax ID, and opens a selected
' student. The rest sets the date filter controls and totals the history grid by document type.
' State shared across methods includes Slrow, which grid clicks and keys set and Actua_alumnos
' reads, and Page1/ItemsImpresos, which the print menu resets before ImprimirOrdenes and which the
' page handler prints and clears. Many handlers do nothing while TlSave is enabled or when
' LblMomID holds no nonzero number.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Representantes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out one page in two columns. Labels are right-aligned to end at xPos+150 using sf;
    ''' values start at xPos+160; a gray divider at xPos+155 runs 400 units down between them.
    ''' Origin is 70 units above and left of the margins.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim PrintFont As New Font("Arial", 12, FontStyle.Bold)
        Dim PrintFongDatas As New Font("Arial", 8, FontStyle.Bold)
        Dim yPos As Single = ev.MarginBounds.Top - 70
        Dim yPos_old As Single
        Dim xPos As Single = ev.MarginBounds.Left - 70
        Dim sf As StringFormat = New StringFormat()
        Dim sfc As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim sfl As StringFormat = New StringFormat(StringFormatFlags.NoClip)

        sfc.Alignment = StringAlignment.Center
        sfl.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' The logo is optional and is drawn at 100x100 near the right margin only when the file
        ' exists. Using disposes the image after drawing.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
            Using logo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, yPos, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString, PrintFont, System.Drawing.Brushes.DarkBlue, xPos, yPos) : yPos += PrintFont.GetHeight(ev.Graphics)
        ' The statements after the colons switch PrintFongDatas to 7pt regular, so the date on the
        ' next line and the address use the smaller font.
        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, PrintFongDatas, System.Drawing.Brushes.Black, xPos, yPos) : PrintFongDatas = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & Main.LblFecaja.Text, PrintFongDatas, System.Drawing.Brushes.Black, ev.MarginBounds.Width + 60, yPos, sf) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, PrintFongDatas, System.Drawing.Brushes.Black, xPos, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 2 : PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(TelEmpresa.ToString, PrintFongDatas, System.Drawing.Brushes.Black, xPos, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics)
        ' The header ends with a gap of the 12pt bold height plus 30 before the section title.
        ev.Graphics.DrawString("Pagina " & Page1, PrintFongDatas, System.Drawing.Brushes.Black, ev.MarginBounds.Width + 60, yPos, sf) : yPos += PrintFont.GetHeight(ev.Graphics) + 30

        Dim rect As New Rectangle(xPos, yPos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Datos del Representante", PrintFont, System.Drawing.Brushes.Blue, rect, sfc) : yPos += PrintFont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, xPos + 155, yPos, xPos + 155, yPos + 400)


        ' Each field row sets PrintFongDatas to the label font, draws the label, then sets it to
        ' the value font only so its height sets the row step. Each step is the 10pt bold line
        ' height plus 5. The value itself is always drawn with a fresh 10pt bold font.
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre de Representante:", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomNombre.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(idpais.ToString & " de Representante", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomCi.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        ' The ID row steps by the 9pt height, so it is slightly shorter than the other rows even
        ' though its value is drawn at 10pt.
        PrintFongDatas = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(LblMomID.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomdir.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("E-mail / Correo", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomemail.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Observaciones: ", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomObserva.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5

        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono Representante ", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomtel.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5

        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Nacimiento", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtMomdatenac.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nacioanlidad", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomNacionality.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Profesión", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomprofesion.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Empresa donde labora", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomlugarwork.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección laboral", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomdirwork.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cargo", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomcargo.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        PrintFongDatas = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono de trabajo", PrintFongDatas, System.Drawing.Brushes.Black, xPos + 150, yPos, sf)
        PrintFongDatas = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtmomtelefonowork.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, xPos + 160, yPos) : yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5
        ' Adds one blank row of spacing before the closing rule.
        yPos += PrintFongDatas.GetHeight(ev.Graphics) + 5


        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, xPos, yPos, ev.MarginBounds.Width + 160, yPos)
        yPos += PrintFongDatas.GetHeight(ev.Graphics)
        ' The footer is placed 20 units below the bottom margin, independent of yPos, so it stays
        ' at the same spot however many rows printed.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", New Font("Arial", 6, FontStyle.Regular), System.Drawing.Brushes.Black, xPos, ev.MarginBounds.Bottom + 20)
        ' ItemsImpresos is cleared and HasMorePages is set to False, so the document always ends
        ' after this single page.
        ItemsImpresos = 0
        ev.HasMorePages = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' The Focused guard means only changes made while the picker has focus recompute the age.
    ''' Values set from code while it is unfocused leave lblmomedad as is. Age is measured against
    ''' the date shown in Main.LblFecaja.
    ''' </summary>
    Private Sub txtMomdatenac_ValueChanged(sender As Object, e As EventArgs) Handles txtMomdatenac.ValueChanged
        If Not txtMomdatenac.Focused Then Exit Sub
        lblmomedad.Text = CalcularEdad(txtMomdatenac.Value, Main.LblFecaja.Text)
    End Sub

    ''' <summary>
    ''' Same focus guard as the birth date. The selected text goes to Picturesele, and the
    ''' DevSexoINT result is stored in lblmomsexo.
    ''' </summary>
    Private Sub CmbManorLady_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbManorLady.SelectedIndexChanged
        If Not CmbManorLady.Focused Then Exit Sub
        Picturesele(CmbManorLady.Text)
        lblmomsexo.Text = DevSexoINT(CmbManorLady.Text)
    End Sub

    ''' <summary>
    ''' Blocked while TlSave is enabled. Otherwise it retitles the shared listaAlumnos dialog before
    ''' showing it modally.
    ''' </summary>
    Private Sub BuscarAlumnoF4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarAlumnoF4ToolStripMenuItem.Click
        If TlSave.Enabled Then Exit Sub
        listaAlumnos.lp1.Text = "Busqueda de Representantes"
        listaAlumnos.chkopcion.Text = "Agregar Resultados en Representantes"
        listaAlumnos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Val returns 0 for empty or non-numeric text, so no representative loaded means nothing
    ''' prints. Page1 starts at 1 so the header reads page 1.
    ''' </summary>
    Private Sub ImprimirDatosDelAlumnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirDatosDelAlumnoToolStripMenuItem.Click
        If Val(LblMomID.Text) = 0 Then Exit Sub
        Page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(0)
    End Sub

    ''' <summary>
    ''' Runs only when TlSave is enabled and Var_modifica is 0, and only for a non-empty ID.
    ''' </summary>
    Private Sub txtMomCi_LostFocus(sender As Object, e As EventArgs) Handles txtMomCi.LostFocus
        Dim A As Integer
        Dim RItem As String
        Dim Rdatos() As String
        If TlSave.Enabled = True And Var_modifica = 0 Then
            If txtMomCi.Text <> "" Then
                ' A non-empty result means a record already uses this ID. It is split on "|" and
                ' field 1 is shown as the name; for example "5|NAME|x" shows "NAME". Focus goes
                ' back to the field.
                RItem = ObtenerDatosdeRepresentantes(txtMomCi.Text, 1)
                If RItem <> "" Then
                    Rdatos = Split(RItem, "|")
                    MsgBox("¡Ya existe un Representante con este numero de Cédula de Nombre: " & Rdatos(1) & "!", vbExclamation + vbOKOnly, "Posible duplicación de Representante")
                    txtMomCi.Focus() : Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills Db1 with students whose arif matches bfind after dots and dashes are removed from both
    ''' sides. For example "12.345.678-9" and "12345678-9" both compare as "123456789". Empty input
    ''' or a failed connection returns without touching the grid.
    ''' </summary>
    Private Sub FindAlumnosLocal(ByVal bfind As String)
        Dim f As Integer
        Dim Vstatus As Short
        Dim wint As Short
        Dim rowGg As Integer
        Dim a, b, c, d As String
        Dim RRif As String = ""


        If bfind = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim whereclausule As String = ""

        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        ' The stored value is normalized in SQL and bfind is passed as a parameter, so the match
        ' ignores punctuation on either side.
        whereclausule = " where replace(replace(arrif,'-',''),'.','')=@bfind "
        whereclausule = whereclausule & "ORDER BY anombre asc"
        MyCommand.CommandText = "select aid,anombre,arif,atotald,aastatus FROM alumnos" & whereclausule & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            f = 0 : MyAdapter.Fill(MyData)
            ' The counter label is zeroed and the grid cleared before rows are added. If Fill
            ' throws, the catch only closes the connection, leaving the grid empty and the counter
            ' at 0.
            LblVinculoalumnos.Text = 0 : Db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For f = 0 To MyData.Rows.Count - 1
                    ' Columns are name, tax ID without dashes, aid and total. Column 2 (aid) is
                    ' what Actua_alumnos reads. The total has "." replaced by "," before CDbl; for
                    ' example "1234.5" becomes "1234,5" and is then formatted with two decimals.
                    Db1.Rows.Add(MyData.Rows(f).Item("anombre").ToString.ToUpper,
                                 Replace(MyData.Rows(f).Item("arif").ToString.ToUpper, "-", ""),
                                 MyData.Rows(f).Item("aid").ToString,
                                 Format(CDbl(Replace(MyData.Rows(f).Item("atotald").ToString, ".", ",")), "#,##0.00"))

                    ' Rows whose aastatus is 1 are colored MediumVioletRed. Other statuses keep
                    ' the default color.
                    Vstatus = Val(MyData.Rows(f).Item("aastatus").ToString)
                    If Vstatus = 1 Then ColorearUnaLinea(Db1, Db1.RowCount - 1, Color.MediumVioletRed)
                Next
            End If

            CN_Close(CoN) : LblVinculoalumnos.Text = Db1.Rows.Count
        Catch ex As Exception : CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Slrow records the selected row for Actua_alumnos. The double-click and Enter paths rely on
    ''' it having been set here or in KeyDown.
    ''' </summary>
    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        Actua_alumnos()
    End Sub
    ''' <summary>
    ''' KeyDown runs before KeyPress, so Slrow is updated from the current row before Enter triggers
    ''' Actua_alumnos.
    ''' </summary>
    Private Sub Db1_KeyDown(sender As Object, e As KeyEventArgs) Handles Db1.KeyDown
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If Db1.Rows.Count = 0 Then Exit Sub
        Select Case e.KeyChar
            Case Is = ChrW(Keys.Enter)
                Actua_alumnos()
        End Select
    End Sub
    ''' <summary>
    ''' Opens the student whose aid is in column 2 of row Slrow. It requires a non-empty grid,
    ''' TlSave disabled and a nonzero LblMomID. The id goes into AlumnosAll.LblIdcl before the form
    ''' is shown. If the form is already open, only that label changes.
    ''' </summary>
    Sub Actua_alumnos()
        If Db1.Rows.Count = 0 Then Exit Sub
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblMomID.Text) = 0 Then Exit Sub
        AlumnosAll.LblIdcl.Text = Val(Db1.Item(2, Slrow).Value)
        If FormIsOpenYet("AlumnosAll") = False Then AlumnosAll.MdiParent = Main : AlumnosAll.Show()
    End Sub
    ''' <summary>
    ''' Every key except Enter is discarded, so the text changes only by picking from the list.
    ''' </summary>
    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Each branch sets date2 equal to date1. "AYER" uses the day before Main.LblFecaja. "MES
    ''' ANTERIOR" uses the same day one month back, so 15/03 becomes 15/02. Empty text is treated as
    ''' "HOY" and rewritten. Any other text, such as "POR RANGO", leaves both dates untouched.
    ''' </summary>
    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = Main.LblFecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AYER" Then
            date1.Text = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            date1.Text = Main.LblFecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            date1.Text = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Text = date1.Text
        End If
    End Sub

    ''' <summary>
    ''' Preset mode: the pickers are locked and the combo drives the dates, starting from "HOY".
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles Rdde.CheckedChanged
        date1.Enabled = False
        date2.Enabled = False
        cmbmoving.Enabled = True
        CmdConsult.Enabled = True
        cmbmoving.Text = "HOY"
    End Sub

    ''' <summary>
    ''' Range mode: the pickers are editable and the combo shows "POR RANGO", which matches no
    ''' branch of the period handler.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RdRango.CheckedChanged
        date1.Enabled = True
        date2.Enabled = True
        cmbmoving.Enabled = False
        CmdConsult.Enabled = True
        cmbmoving.Text = "POR RANGO"
    End Sub

    ''' <summary>
    ''' The five labels are captioned with the currency and zeroed first, so an empty dbg1 shows
    ''' zero totals. Column 1 holds the document type, column 5 the payment condition and column 6
    ''' the amount. Only numeric amounts are added.
    ''' </summary>
    Private Sub SumarHistoricos()
        lf1.Text = "T. Compras Contado " & LblMoneda.Text : lg1.Text = 0
        lf2.Text = "T. Compras Crédito " & LblMoneda.Text : lg2.Text = 0
        lf3.Text = "T. Anulado NCD " & LblMoneda.Text : lg3.Text = 0
        lf4.Text = "T. Pago Deudas " & LblMoneda.Text : lg4.Text = 0
        lf5.Text = "T. Pago Apartados " & LblMoneda.Text : lg5.Text = 0
        If dbg1.RowCount = 0 Then Exit Sub
        Dim xs As Integer
        Dim TTM(10) As Double
        For xs = 0 To dbg1.Rows.Count - 1
            ' FCT rows count toward TTM(0) only with CONTADO and toward TTM(1) only with CREDITO.
            ' NDB rows also go to TTM(1), so FCT/CREDITO 100 plus NDB 20 shows 120 in lg2.
            If dbg1.Item(1, xs).Value = "FCT" And dbg1.Item(5, xs).Value = "CONTADO" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(0) = TTM(0) + dbg1.Item(6, xs).Value
            If dbg1.Item(1, xs).Value = "FCT" And dbg1.Item(5, xs).Value = "CREDITO" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(1) = TTM(1) + dbg1.Item(6, xs).Value
            If dbg1.Item(1, xs).Value = "NDB" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(1) = TTM(1) + dbg1.Item(6, xs).Value
            ' NCD goes to TTM(4), shown in lg3. COB goes to TTM(2) for lg4 and PAG to TTM(3) for
            ' lg5. Of the 11 slots in TTM, only indexes 0 to 4 are used.
            If dbg1.Item(1, xs).Value = "NCD" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(4) = TTM(4) + dbg1.Item(6, xs).Value
            If dbg1.Item(1, xs).Value = "COB" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(2) = TTM(2) + dbg1.Item(6, xs).Value
            If dbg1.Item(1, xs).Value = "PAG" Then If IsNumeric(dbg1.Item(6, xs).Value) = True Then TTM(3) = TTM(3) + dbg1.Item(6, xs).Value
        Next
        ' Totals are formatted with DecTot decimals through My_Formati.
        lg1.Text = My_Formati(TTM(0), DecTot, 1) : lg2.Text = My_Formati(TTM(1), DecTot, 1) : lg3.Text = My_Formati(TTM(4), DecTot, 1)
        lg4.Text = My_Formati(TTM(2), DecTot, 1) : lg5.Text = My_Formati(TTM(3), DecTot, 1)
    End Sub

End Class

' Builds and prints a one-page student record, exports the student list to a delimited file, and
' handles the balance, status and date-filter actions of the student form. The print handler moves
' a single vertical cursor down the page, drawing each label right-aligned in one column and its
' value left-aligned in the next. The balance-in and balance-out routines check the form state,
' ask for confirmation, pick a currency and amount, and pass the result to the
' document-preparation routines. The status menu and AlumnoEstaRetirado work as a pair: the menu
' reads LblRetirado.Visible to decide whether to withdraw or reinstate, and AlumnoEstaRetirado
' sets that label's visibility.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing
Imports System.Net.Mail

Partial Public Class AlumnosAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler that draws the whole record on one page and then sets HasMorePages to
    ''' False. Despite their names, leftMargin is the vertical cursor, starting 70 units above the
    ''' top margin, and topMargin is the horizontal start, 70 units left of the left margin.
    ''' </summary>
    Private Sub Imprime_Detalle(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fn As New Font("Arial", 12, FontStyle.Bold)
        Dim FnPeque2 As New Font("Arial", 8, FontStyle.Bold)


        Dim leftMargin As Single = ev.MarginBounds.Top - 70
        Dim topMargin As Single = ev.MarginBounds.Left - 70

        Dim sf As New StringFormat()
        Dim sfa As New StringFormat(StringFormatFlags.NoClip)
        Dim sfb As New StringFormat(StringFormatFlags.NoClip)

        sfa.Alignment = StringAlignment.Center
        sfb.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' The logo is drawn only if the file exists, at 100x100 on the right side, 70 units past
        ' the margin width. The Using block disposes the image, which releases the lock that
        ' Image.FromFile keeps on the file.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
            Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, leftMargin, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString(), fn, Brushes.DarkBlue, topMargin, leftMargin)
        leftMargin = leftMargin + fn.GetHeight(ev.Graphics)

        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, FnPeque2, Brushes.Black, topMargin, leftMargin)

        ' A 7pt font is used for the date and address lines. The date is right-aligned with sf so
        ' that it ends at MarginBounds.Width + 60.
        FnPeque2 = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & Main.LblFecaja.Text, FnPeque2, Brushes.Black, ev.MarginBounds.Width + 60, leftMargin, sf)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 3

        ev.Graphics.DrawString(DirEmpresa.ToString(), FnPeque2, Brushes.Black, topMargin, leftMargin)

        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 2


        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString(TelEmpresa.ToString(), FnPeque2, Brushes.Black, topMargin, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics)

        ev.Graphics.DrawString("Pagina " & Page1, FnPeque2, Brushes.Black, ev.MarginBounds.Width + 60, leftMargin, sf)

        ' The cursor advances by the 12pt bold font's height plus 30, even though the last line
        ' was drawn in 8pt. This leaves a fixed gap before the title.
        leftMargin = leftMargin + fn.GetHeight(ev.Graphics) + 30


        'Titulo Principal
        Dim r2 As Rectangle = New Rectangle(topMargin, leftMargin, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("FICHA DEL ALUMNO " & txtAluNombre.Text, fn, Brushes.Blue, r2, sfa)
        leftMargin += fn.GetHeight(ev.Graphics) + 10
        ' Gray vertical rule at x = topMargin + 155, 400 units tall. It separates the label
        ' column, which is right-aligned to end at +150, from the value column, which starts at
        ' +160.
        ev.Graphics.DrawLine(Pens.Gray, topMargin + 155, leftMargin, topMargin + 155, leftMargin + 400)

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre de Representante:", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ' Every field row follows this pattern: an 8pt label with sf (Far), then the value in a
        ' separately created 10pt bold font. The cursor then steps by FnPeque2's height plus 5, so
        ' the step follows whichever size FnPeque2 was last given.
        ev.Graphics.DrawString(txtDadNombre.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(idpais.ToString & " de Representante", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtDadci.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        ' Here FnPeque2 is 9pt, so this row's step is slightly shorter than the 10pt value drawn
        ' on it.
        FnPeque2 = New Font("Arial", 9, FontStyle.Bold)

        ev.Graphics.DrawString(LblIdcl.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtDaddir.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("E-mail / Correo", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtAluemail.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Observaciones: ", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtDadobserva.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre del Alumno", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        FnPeque2 = New Font("Arial", 9, FontStyle.Bold)

        ev.Graphics.DrawString(txtAluNombre.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Cédula de Alumno", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)

        FnPeque2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtAlurif.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5


        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono Alumno ", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtAlutel.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtAludir.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Nacimiento", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtAludatenac.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("E-mail / Correo", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)


        FnPeque2 = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(txtAluemail.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, topMargin + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 10

        FnPeque2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Foto de Alumno", FnPeque2, Brushes.Black, topMargin + 150, leftMargin, sf)
        ' A 130x150 frame is always drawn. The photo, if a file named after the student ID exists
        ' in the photos folder, is scaled into the same rectangle.
        ev.Graphics.DrawRectangle(Pens.Gray, topMargin + 160, leftMargin, 130, 150)

        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\Fotos\" & LblIdcl.Text & ".jpg") = True Then
            Using foto As System.Drawing.Image = System.Drawing.Image.FromFile(RutaMain.ToString & EmpFolder & "Data\Fotos\" & LblIdcl.Text & ".jpg")
                ev.Graphics.DrawImage(foto, topMargin + 160, leftMargin, 130, 150)
            End Using
        End If
        ' Skips past the photo area. The 410-unit jump is far larger than the 150-unit photo
        ' height, so the closing rule sits well below it.
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 410


        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics) + 5

        ev.Graphics.DrawLine(Pens.Gray, topMargin, leftMargin, ev.MarginBounds.Width + 160, leftMargin)
        leftMargin = leftMargin + FnPeque2.GetHeight(ev.Graphics)
        FnPeque2 = New Font("Arial", 6, FontStyle.Regular)
        ' The footer text is placed at MarginBounds.Bottom + 20 rather than at the cursor, so its
        ' position does not depend on how much was drawn above.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", FnPeque2, Brushes.Black, topMargin, ev.MarginBounds.Bottom + 20)

        ' Resetting the item counter and clearing HasMorePages ends the print job after this
        ' single page. Page1 is only read here, never advanced.
        ItemsImpresos = 0
        ev.HasMorePages = False

    End Sub

    Private Sub ExportarListadoDeAlumnosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoDeAlumnosToolStripMenuItem.Click
        ListarAlumnos()
    End Sub

    ''' <summary>
    ''' Loads every row of the alumnos table into an unshown DataGridView and hands that grid to
    ''' ExportarReporteS. The ID number (arif) is uppercased and stripped of hyphens, and the other
    ''' columns are copied as text.
    ''' </summary>
    Private Sub ListarAlumnos()
        ' Stops silently if the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim DT As New DataGridView
        DT.Rows.Clear()

        DT.Columns.Clear()
        ' Column headers 2 and 8 use idpais as text, so they follow the same label used for the ID
        ' number on the printed record.
        DT.Columns.Add(0, "Codigo")
        DT.Columns.Add(1, "Nombre")
        DT.Columns.Add(2, idpais.ToString)
        DT.Columns.Add(3, "Dirección")
        DT.Columns.Add(4, "Teléfono")
        DT.Columns.Add(5, "Correo")
        DT.Columns.Add(6, "Observaciones")
        DT.Columns.Add(7, "Representante")
        DT.Columns.Add(8, idpais.ToString & " Rep")
        DT.Columns.Add(9, "grado")

        DT.AllowUserToAddRows = False

        MyCommand.CommandText = "select aid,anombre,arif,adir,atel,aemail,aoberva,aprnombre1,arrif,agrado " &
        "FROM alumnos;"

        MyAdapter.SelectCommand = MyCommand
        Dim Resp As DialogResult
        Dim I As Integer
        ' Any error while reading or exporting ends the method with a message.
        Try
            MyAdapter.Fill(MyData)
            ' The connection is closed on both paths of this branch, and also in the outer Catch.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                DT.Rows.Clear()
            Else

                DT.Rows.Clear()
                For I = 0 To MyData.Rows.Count - 1
                    DT.Rows.Add(MyData.Rows(I).Item("aid").ToString(), MyData.Rows(I).Item("anombre").ToString().ToUpper(), Replace(MyData.Rows(I).Item("arif").ToString().ToUpper(), "-", ""), MyData.Rows(I).Item("adir").ToString(), MyData.Rows(I).Item("atel").ToString(), MyData.Rows(I).Item("aemail").ToString, MyData.Rows(I).Item("aoberva").ToString, MyData.Rows(I).Item("aprnombre1").ToString, MyData.Rows(I).Item("arrif").ToString, MyData.Rows(I).Item("agrado").ToString)
                Next
                CN_Close(CoN)
            End If
            If I = 0 Then
                MsgBox("No hay Ningún Registro de Alumnos", MsgBoxStyle.Exclamation, "Alumnos")
                Exit Sub
            End If

            Dim Sfd As New SaveFileDialog
            Sfd.Title = "Exportar Informe "
            Sfd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

            Try
                Resp = Sfd.ShowDialog
                If Resp = DialogResult.OK Then
                    ' A tab character is passed to the export for either filter choice, whether
                    ' the user picks the .csv or the .txt filter.
                    If ExportarReporteS(DT, Me.Text, Sfd.FileName, "", Chr(9), True) = True Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Exportar")
            End Try
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alumnos")
        End Try
    End Sub
    Private Sub cmbrepresenta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrepresenta.SelectedIndexChanged
        ' Reacts only while the combo has focus, so selections made from code do not trigger
        ' llenarRepresentaX.
        If cmbrepresenta.Focused = False Then Exit Sub
        llenarRepresentaX()
    End Sub
    Private Sub btnMoMRepresenta_Click(sender As Object, e As EventArgs) Handles btnMoMRepresenta.Click
        ' The search dialog opens only while TlSave is enabled. Its caption and checkbox text are
        ' set each time before it is shown modally.
        If TlSave.Enabled = False Then Exit Sub
        listaAlumnos.lp1.Text = "Busqueda de Representantes"
        listaAlumnos.chkopcion.Text = "Agregar Resultados en Alumnos 3"
        listaAlumnos.ShowDialog()
    End Sub
    Private Sub txtDadci_TextChanged(sender As Object, e As EventArgs) Handles txtDadci.TextChanged
    End Sub
    Private Sub txtAludatenac_ValueChanged(sender As Object, e As EventArgs) Handles txtAludatenac.ValueChanged
        ' Recalculates the age only when the change happens while the date picker is focused, so
        ' values assigned from code leave the age label as it was. The age is measured against the
        ' date shown in Main.LblFecaja.
        If txtAludatenac.Focused = False Then Exit Sub
        lblAluEdad.Text = CalcularEdad(txtAludatenac.Value, Main.LblFecaja.Text)
    End Sub
    Private Sub txtMomdatenac_ValueChanged(sender As Object, e As EventArgs) Handles txtMomdatenac.ValueChanged
        If txtMomdatenac.Focused = False Then Exit Sub
        lblmomedad.Text = CalcularEdad(txtMomdatenac.Value, Main.LblFecaja.Text)
    End Sub
    Private Sub txtdadDatenac_ValueChanged(sender As Object, e As EventArgs) Handles txtdadDatenac.ValueChanged
        If txtdadDatenac.Focused = False Then Exit Sub
        lblDadEdad.Text = CalcularEdad(txtdadDatenac.Value, Main.LblFecaja.Text)
    End Sub

    Private Sub tlincluirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda.Click
        GeneraraIngresoSaldo(0)
    End Sub

    Private Sub tlincluirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda1.Click
        GeneraraIngresoSaldo(1)
    End Sub
    ''' <summary>
    ''' Runs only when TlSave is disabled, a nonzero student ID is loaded, and lblafavor holds a
    ''' number. Answering No to the prompt (result 7) cancels the operation.
    ''' </summary>
    Public Sub GeneraraIngresoSaldo(nop As Integer)
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblIdcl.Text) = 0 Then Exit Sub
        If IsNumeric(lblafavor.Text) = False Then Exit Sub
        Dim Resp As String = MsgBox("¿Confirme que desea Aumentar Saldo a Favor del Alumno?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aumentar Saldo a Favor")
        If Resp = 7 Then Exit Sub
        Dim MonedaX As String
        Dim MontoMX As Double
        ' When nop is 1, the second currency's balance (lblafavor1) is converted with that
        ' currency's collection rate. Otherwise the main-currency balance text is used as it is
        ' and converted implicitly to Double.
        If nop = 1 Then
            MonedaX = Monex1.ToString
            MontoMX = PriceInDifMoneyUPS(lblafavor1.Text, DevMonedaValorcambioDeCobroDBL(MonedaX))
        Else
            MonedaX = Mone.ToString
            MontoMX = lblafavor.Text
        End If
        ' Hands off to PrepararDocsIngresosNew with the chosen amount, the student ID and ID
        ' number, the currency's ID, and the rate of DevMonedaSTR(1).
        PrepararDocsIngresosNew(7, 1, 0, "Ingreso de Saldo a Favor - Alumnos" & " en " & MonedaX, "", 0, Main.LblFecaja.Text, 0, MontoMX, 0.0, 0.0, 0, False, Val(LblIdcl.Text), txtAlurif.Text, DevMonedaID(MonedaX), UsuarioEnMemoriaTemporal, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub
    ''' <summary>
    ''' Has the same entry checks as GeneraraIngresoSaldo, plus a Seguro(13, …) step. The operation
    ''' continues only if HRespA is True afterwards.
    ''' </summary>
    Public Sub GeneraraEgresoSaldo(nop As Integer)
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblIdcl.Text) = 0 Then Exit Sub
        If IsNumeric(lblafavor.Text) = False Then Exit Sub

        Dim Resp As String = MsgBox("¿Confirme que desea Disminuir Saldo a Favor del Alumno?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aumentar Saldo a Favor")
        If Resp = 7 Then Exit Sub
        Seguro(13, "Disminuir saldo a favor a: " & txtAluNombre.Text & "," & txtAlurif.Text)
        If HRespA = False Then Exit Sub


        Dim MonedaX As String
        Dim MontoMX As Double
        If nop = 1 Then
            ' Refuses to create a document when the balance in the chosen currency is zero, and
            ' names that currency in the message.
            If CDbl(lblafavor1.Text) = 0 Then
                MsgBox("¡No hay Saldo a Favor en esta Moneda " & Monex1.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor")
                Exit Sub
            End If
            MonedaX = Monex1.ToString
            MontoMX = PriceInDifMoneyUPS(lblafavor1.Text, DevMonedaValorcambioDeCobroDBL(MonedaX))
        Else
            If CDbl(lblafavor.Text) = 0 Then
                MsgBox("¡No hay Saldo a Favor en esta Moneda " & Mone.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor")
                Exit Sub
            End If
            MonedaX = Mone.ToString
            MontoMX = lblafavor.Text
        End If
        ' MontoMX is passed in two argument positions of PrepararDocsEgresosNew, and the operator
        ' is OperadorDiariodeTurno rather than the user used by the income path.
        PrepararDocsEgresosNew(0, 1, 1, MontoMX, "Egreso de Saldo a Favor - Alumnos" & " en " & MonedaX, "", "", Main.LblFecaja.Text, 0, MontoMX, 0.0, 0.0, 0, False, Val(LblIdcl.Text), txtAlurif.Text, DevMonedaID(MonedaX), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub

    Private Sub tldisminuirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda.Click
        GeneraraEgresoSaldo(0)
    End Sub
    Private Sub MnuChanegeStatus_Click(sender As Object, e As EventArgs) Handles MnuChanegeStatus.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(LblIdcl.Text) = 0 Then Exit Sub
        Dim Resp As Short
        ' The direction is chosen from LblRetirado.Visible. AlumnoEstaRetirado sets that label, so
        ' the same menu item either withdraws or reinstates the student.
        If LblRetirado.Visible = True Then
            Resp = MsgBox("¿Seguro que desea quitar la marca de Retirado de este alumno?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Reincorporar Alumno")
            If Resp = 7 Then Exit Sub
            ' HRespA is cleared before each Seguro call, so a True value left over from an earlier
            ' authorization cannot let this action through.
            HRespA = False
            Seguro(14, "Reincorporar al alumno: " & txtAluNombre.Text & " " & txtAlurif.Text)
            If HRespA = False Then
                MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation, "Reincorporar Alumno")
                Exit Sub
            End If
            RetirarAlumnoDelGrado(False)
        Else
            Resp = MsgBox("¿Seguro que desea marcar este alumno como retirado?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Alumno Retirado")
            If Resp = 7 Then Exit Sub
            HRespA = False
            Seguro(14, "Retirar a: " & txtAluNombre.Text & " " & txtAlurif.Text)
            If HRespA = False Then
                MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation, "Retirar Alumno")
                Exit Sub
            End If
            RetirarAlumnoDelGrado(True)
        End If
        ' Reloads the student after the change. On success, RetirarAlumnoDelGrado has already
        ' reloaded once.
        FindAlumnos(Val(LblIdcl.Text), 0)
    End Sub
    ''' <summary>
    ''' When Nlingo is 1, the form shows the withdrawn state: a gray tab, a visible label, a
    ''' disabled TableLayoutPanel1 and the "remove mark" menu text. Any other value restores the
    ''' normal look.
    ''' </summary>
    Public Sub AlumnoEstaRetirado(Nlingo As Short)
        If Nlingo = 1 Then
            TabPage1.BackColor = Color.DimGray
            LblRetirado.Visible = True
            TableLayoutPanel1.Enabled = False
            MnuChanegeStatus.Text = "Quitar marca de alumno retirado"
        Else
            TabPage1.BackColor = Color.Transparent
            LblRetirado.Visible = False
            TableLayoutPanel1.Enabled = True
            MnuChanegeStatus.Text = "Marcar alumno como: Retirado"
        End If
    End Sub
    Private Sub tldisminuirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda1.Click
        GeneraraEgresoSaldo(1)
    End Sub

    Private Sub TlRepresenta_Click(sender As Object, e As EventArgs) Handles TlRepresenta.Click
        ' Acts only when Representantes is not already open. In that case it opens as an MDI child
        ' of Main and, if no edit is in progress and an ID is loaded, the current search is
        ' re-run.
        If FormIsOpenYet("Representantes") = False Then
            Representantes.MdiParent = Main
            Representantes.Show()

            If TlSave.Enabled = True Then Exit Sub
            If Val(LblIdcl.Text) = 0 Then Exit Sub
            ' The search mode depends on the caption of lblabuscar: mode 0 when the search is by
            ' student code, mode 1 otherwise.
            If lblabuscar.Text = "Código de Alumno" Then
                FindAlumnos(txtsearch.Text, 0)
            Else
                FindAlumnos(txtsearch.Text, 1)
            End If
        End If
    End Sub
    Public Sub RetirarAlumnoDelGrado(Oboleano As Boolean)
        Dim Ali As New Colegios
        Dim TextA As String = ""
        ' Oboleano True withdraws the student and False reinstates them. The same success message
        ' is shown in both cases, followed by a reload.
        If Ali.RetirarAlumnoTemporalmente(Val(LblIdcl.Text), Oboleano) = True Then
            MsgBox("¡Alumno marcado como retirado!", MsgBoxStyle.Information, "Alumnos por retirar")
            FindAlumnos(Val(LblIdcl.Text), 0)
        Else
            MsgBox("¡Imposible retirar alumno!", MsgBoxStyle.Exclamation, "Alumnos por retirar")
        End If

    End Sub

    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress
        Dim celda As Integer
        celda = AscW(e.KeyChar)
        ' Lets only Enter through and overwrites the character of every other key. This means the
        ' period combo's text changes only by choosing one of its items.
        Select Case (celda)
            Case Keys.Enter
                Exit Select
            Case Else
                e.KeyChar = ""
                Exit Sub
        End Select
    End Sub

    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Empty text is normalized to "HOY". Every option sets date1 and date2 to the same day:
        ' for example, "AYER" gives the cash date minus one day, and "MES ANTERIOR" gives the same
        ' day one month earlier.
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
    ''' The handler does not test Checked, so it runs whenever the radio button is checked or
    ''' unchecked. It locks the date pickers and lets the combo drive the dates.
    ''' </summary>
    Private Sub Rdde_CheckedChanged(sender As Object, e As EventArgs) Handles Rdde.CheckedChanged
        date1.Enabled = False
        date2.Enabled = False
        cmbmoving.Enabled = True
        CmdConsult.Enabled = True
        cmbmoving.Text = "HOY"
    End Sub

    ''' <summary>
    ''' Enables manual entry in both date pickers and puts "POR RANGO" in the now-disabled combo.
    ''' </summary>
    Private Sub RdRango_CheckedChanged(sender As Object, e As EventArgs) Handles RdRango.CheckedChanged
        date1.Enabled = True
        date2.Enabled = True
        cmbmoving.Enabled = False
        CmdConsult.Enabled = True
        cmbmoving.Text = "POR RANGO"
    End Sub
End Class

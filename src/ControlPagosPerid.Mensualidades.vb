' Records monthly-fee payments and reservation or enrollment payments for the student loaded in
' the form, cancels an earlier enrollment, exempts selected fees, and prints a one-page cover
' sheet. The grid dbpl1 holds the selected fee rows, and each payment routine writes those rows
' through a Colegios object before it passes the document data to
' ModMain.ParametrosGlobalesdePagos. When that call returns True, the routine clears the grid,
' disables the action buttons, zeroes the totals and reloads the student with BuscarAlumno.
' Lblidcl holds the current student id, and most handlers exit when it is zero. Cancel, exempt and
' payment-cancel actions first reset ModMain.HRespA and then call ModMain.Seguro with an operation
' code, and they continue only if HRespA comes back True.
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports Colegios.ModMain
Imports MySql.Data.MySqlClient

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    Friend Function ListoMes(TipoDoc As String, nPedido As Integer, Condicion1 As String, TotalaCredito As Double, FVencimiento1 As String, FctToWho As Byte,
                                       IDAlumno As Integer, NombreAlumno As String, NmontoIGTF As Double, MetValCredit As Boolean, AjusteAbono As Double) As Boolean

        ' Any exception returns False, so a caller cannot tell a failed row write from a failed
        ' document save.
        Try
            Dim AbonoHecho As Boolean = False
            Dim MiObjeTo As New Colegios
            ' Each row is stored before ParametrosGlobalesdePagos runs, so the rows are written
            ' even when that later call returns False. Column 1 of the row is the fee identifier
            ' and column 2 is its amount.
            For i As Integer = 0 To dbpl1.Rows.Count - 1
                Dim Pago As String = dbpl1.Item(1, i).Value
                ' The amount is converted with the exchange value of MonedaProcesos and rounded to
                ' DecTot decimals in mode 0. The receipt text comes from lblpgo on the Pago form.
                MiObjeTo.Set_PagoMes(Lblidcl.Text, Lgperiodo.Text, Val(lblIDgrado.Text), Pago,
                                     My_Formati(PriceInDifMoneyDownS(dbpl1.Item(2, i).Value, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0),
                                     My.Forms.Pago.lblpgo.Text)

            Next

            ' Only a positive AjusteAbono means a fee is being paid partly on credit. Zero or a
            ' negative value skips the adjustment update.
            If AjusteAbono > 0 Then
                '********************************************
                'Se esta abonando una cuota de mensualidad a crédito
                '*******************************************
                BuscarAlumno(Val(Lblidcl.Text), 0)
                ' The student is reloaded just before this line, so lblajuste is read after that
                ' refresh. Both the old and the new adjustment are converted and rounded in mode 1
                ' before they are subtracted.
                Dim UltimoAjuste As Double = My_Formati(PriceInDifMoneyDownS(lblajuste.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                Dim NuevoAjute As Double = My_Formati(PriceInDifMoneyDownS(AjusteAbono, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
                ' The stored adjustment becomes the old value minus the new payment. For example,
                ' an adjustment of 100 with a payment of 30 stores 70.
                If MiObjeTo.Set_UpdateAjuste(Val(Lblidcl.Text), UltimoAjuste - NuevoAjute) Then

                End If
            End If

            ' The form is reset only when this returns True. Otherwise AbonoHecho stays False and
            ' the grid keeps its rows.
            If ModMain.ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho,
                                       IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit) Then
                ' Clearing the grid and disabling the billing, adjust, payment and delete buttons
                ' stops the same selection from being processed twice.
                dbpl1.Rows.Clear()
                cmdfacturar.Enabled = False
                cmdAjust.Enabled = False
                btnabonar.Enabled = False
                cmddel.Enabled = False
                lbldif.Text = 0
                Lbltotf.Text = 0
                Label16.Text = 0
                lblpagosel.Text = "Ningún pago seleccionado"
                ' The student and the period view are reloaded so that the months just paid show
                ' their new state.
                BuscarAlumno(Val(Lblidcl.Text), 0)
                MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
                AbonoHecho = True
                lblPedido.Text = 0
            End If
            '********
            Return AbonoHecho
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Stores reservation rows from the Pago form's grid and then saves the document. The form is
    ''' reset the same way as in ListoMes, but the period view is not reloaded.
    ''' </summary>
    Friend Function ListoAbonoInscribe(TipoDoc As String, nPedido As Integer, Condicion1 As String, TotalaCredito As Double, FVencimiento1 As String, FctToWho As Byte, IDAlumno As Integer,
                          NombreAlumno As String, NmontoIGTF As Double, MetValCredit As Boolean) As Boolean
        Try
            Dim MiObjeTo As New Colegios
            Dim AbonoHecho As Boolean = False
            ' This loop reads Pago.Db1, not dbpl1. Only rows whose column 1 equals "RES" are
            ' written, and each one uses the amount in column 4.
            For i As Integer = 0 To Pago.Db1.Rows.Count - 1
                If Pago.Db1.Item(1, i).Value = "RES" Then
                    ' The grade id is the first "|" field returned by GetGradoDataByName for
                    ' Lblgrado.Tag. For example, "7|..." gives 7. Lblgrado.Tag itself is also
                    ' passed along.
                    MiObjeTo.Set_ReservaInscribe(Lblidcl.Text, Val(Split(GetGradoDataByName(Lblgrado.Tag), "|")(0)), My_Formati(PriceInDifMoneyDownS(Pago.Db1.Item(4, i).Value, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0), Pago.lblpgo.Text, Lblgrado.Tag, lblgalumno.Text)
                End If
            Next

            ' The same gate as in ListoMes applies: the reset runs only when this returns True.
            If ModMain.ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho,
                                       IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit) Then

                AbonoHecho = True
                dbpl1.Rows.Clear()
                cmdfacturar.Enabled = False
                cmdAjust.Enabled = False
                btnabonar.Enabled = False
                cmddel.Enabled = False
                lbldif.Text = 0
                Lbltotf.Text = 0
                Label16.Text = 0
                ' Emptying both tags drops the reservation and grade chosen for this operation, so
                ' the next one starts without them.
                lblreserva.Tag = ""
                Lblgrado.Tag = ""
                lblpagosel.Text = "Ningún pago seleccionado"
                BuscarAlumno(Lblidcl.Text, 0)
                lblPedido.Text = 0
            End If

            Return AbonoHecho
        Catch ex As Exception
            ' Any exception reports failure, even if some reservation rows were already written.
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Calls Des_Inscribir for the current student, period and grade id, then reloads the student
    ''' and period on success. The only caller shown, the menu handler, has already confirmed and
    ''' checked permission code 14.
    ''' </summary>
    Sub UN_Inscribir()
        Dim MiObjeTo As New Colegios
        Dim MyName As String = ""
        If MiObjeTo.Des_Inscribir(Lblidcl.Text, Lgperiodo.Text, Val(lblIDgrado.Text)) Then
            MsgBox("¡Fue anulada Satisfactoriamente la Inscripción Previa ", MsgBoxStyle.Information, "Alumnos")
            BuscarAlumno(Lblidcl.Text, 0)
            MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
        Else
            MsgBox("¡Imposible Anular inscripción!", MsgBoxStyle.Exclamation, "Alumnos")
        End If
    End Sub

    ''' <summary>
    ''' Exempts every row in dbpl1, records one history entry for the exemption, and restores the
    ''' billing button to its normal caption and image.
    ''' </summary>
    Sub ExoneRar()
        Dim Answer3 As Short
        Answer3 = MsgBox("¿Desea continuar con esta Exoneración?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Exonerar Pago")
        ' On No, the caption and printer image are restored, and clicking cmddel clears the
        ' pending selection instead of leaving the form in exemption mode.
        If Answer3 = vbNo Then
            cmdfacturar.Text = "Facturar Selección"
            cmdfacturar.Image = My.Resources.printer
            cmddel.PerformClick()
            Exit Sub
        End If
        Dim objExonerar As New Colegios
        For i As Integer = 0 To dbpl1.Rows.Count - 1
            Dim Pago As String = dbpl1.Item(1, i).Value
            ' Each exemption note carries the cash date from Main.LblFecaja. Here the amount is
            ' converted but not passed through My_Formati, unlike in ListoMes.
            objExonerar.Set_ExonerarPago(Lblidcl.Text, Lgperiodo.Text, Val(lblIDgrado.Text), Pago, "Exonerado el dia " & Main.LblFecaja.Text, PriceInDifMoneyDownS(dbpl1.Item(2, i).Value, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))))
        Next

        ' A failed history write only shows a message, and the exemptions already written above
        ' stay in place.
        If Not objExonerar.ReportarPagos(Lblidcl.Text, 0, Main.LblFecaja.Text, "Exonerado", 0, "Exonerado " & Lbltotf.Text, False) Then
            MsgBox("¡No se pudo almacenar la Información Historica de Pago", MsgBoxStyle.Critical, "Error al almacenar")
        End If

        ' The caption set by tlexonerar is put back so the button bills again.
        cmdfacturar.Text = "Facturar Selección"
        cmdfacturar.Image = My.Resources.printer
        dbpl1.Rows.Clear()
        cmdfacturar.Enabled = False
        btnabonar.Enabled = False
        cmddel.Enabled = False
        lbldif.Text = 0
        Lbltotf.Text = 0
        Label16.Text = 0
        lblpagosel.Text = "Ningún pago seleccionado"
        BuscarAlumno(Lblidcl.Text, 0)
        MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
    End Sub

    ''' <summary>
    ''' Opens the partial-payment dialog for the selected total, but only when a student is loaded.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnabonar.Click
        If Val(Lblidcl.Text) = 0 Then
            MsgBox("¡No ha escogido ningún Alumno!", MsgBoxStyle.Exclamation, "Alumno ? ")
            Exit Sub
        End If

        ' IsNumeric is checked first because the comparison below converts the text, which would
        ' throw on a non-numeric value.
        If IsNumeric(Lbltotf.Text) = False Then Exit Sub
        If Lbltotf.Text <= 0 Then Exit Sub

        ' The total is given to the abono form before it opens modally.
        abono.Get_Abono(Lbltotf.Text)
        abono.ShowDialog()

    End Sub

    ''' <summary>
    ''' Puts the billing button into paid-month cancel mode after Legaliza and permission code 55
    ''' both pass.
    ''' </summary>
    Private Sub MensualidadesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MensualidadesToolStripMenuItem.Click
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        If Not ModMain.Legaliza() Then Exit Sub
        ' HRespA is reset before Seguro so that a True left by an earlier check cannot grant this
        ' operation.
        ModMain.HRespA = False
        ModMain.Seguro(55, "Anular pago de meses " & Lblidcl.Text & " " & lblgalumno.Text)
        If Not ModMain.HRespA Then
            MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation, "Anular el Pago de mensualidades")
            Exit Sub
        End If
        cmdfacturar.Text = "Anular Pago Mes..."
        ' The caption, the cross image and AnularPagoMes together mark cancel mode. The message
        ' then tells the user to pick the paid month and press the button.
        Call BloqPagados(True)
        cmdfacturar.Image = My.Resources.cross
        AnularPagoMes = True
        MsgBox("Pulse sobre la mensualidad pagada que desea Anular y una vez seleccionada pulse sobre el Botón: Anular Pago Mes...", MsgBoxStyle.Information, "Anular mensualidad pagada")

    End Sub

    ''' <summary>
    ''' Only reports the credit balance. Refunds are sent to the student record, not handled here.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If Not IsNumeric(lblabono.Text) Then Exit Sub
        ' lblabono is numeric at this point, so this is a numeric comparison with zero.
        If lblabono.Text = 0 Then
            MsgBox("¡Saldo a Favor =  " & Mone.ToString & " " & lblabono.Text & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor")
        Else
            MsgBox("Para DEVOLVER un saldo a favor,dirijase a la ficha del alumno y devuelva desde ese módulo", MsgBoxStyle.Exclamation, "Saldo a favor desde alumnos")
        End If

    End Sub

    ''' <summary>
    ''' Disabled while cmdfacturar is enabled, which means a selection is still pending. The user
    ''' confirms before the permission check runs.
    ''' </summary>
    Private Sub DesIncribirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesIncribirToolStripMenuItem.Click
        If cmdfacturar.Enabled Then Exit Sub
        If Lblidcl.Text = 0 Then Exit Sub
        Dim Answer3 As Short
        Answer3 = MsgBox("¿Seguro que desea anular la inscripción Previa?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Anular Inscripción")
        If Answer3 = vbNo Then Exit Sub

        ModMain.HRespA = False
        ' Operation code 14 guards enrollment cancellation. Its description is passed empty.
        ModMain.Seguro(14, "")
        If Not ModMain.HRespA Then
            MsgBox("Operación Prohibida", MsgBoxStyle.Exclamation, "Anular Inscripción")
        Else
            UN_Inscribir()
        End If
    End Sub

    ''' <summary>
    ''' Fills the mail form with the company name, tax id and phone, and sends it to the
    ''' representative's address in lowercase.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles tlenviar.Click
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        ' Without an address the mail form is never opened.
        If txtemail.Text = "" Then
            MsgBox("¡Representante sin correo Electronico!", MsgBoxStyle.Information, "Correo Electrónico")
        Else
            enviarcorreo.TextBox1.Text = "Enviado desde " & ModMain.NombreEmpresa.ToString
            enviarcorreo.TextBox2.Text = ""
            enviarcorreo.TextBox3.Text = "Notificación desde: " & vbNewLine & ModMain.NombreEmpresa.ToString & vbNewLine & ModMain.RifEmpresa.ToString & vbNewLine & ModMain.TelEmpresa.ToString & vbNewLine

            enviarcorreo.txtrecip.Text = txtemail.Text.ToLower
            enviarcorreo.txtrecip.Focus()
            enviarcorreo.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Switches the billing button to exemption mode after Legaliza and permission code 56 pass.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tlexonerar.Click
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        ' A second press does nothing while the caption already reads "Exonerar".
        If cmdfacturar.Text = "Exonerar" Then Exit Sub

        If Not ModMain.Legaliza() Then Exit Sub
        ModMain.HRespA = False
        ModMain.Seguro(56, "")
        If Not ModMain.HRespA Then Exit Sub

        cmdfacturar.Text = "Exonerar"
        cmdfacturar.Image = My.Resources.exonerar

    End Sub

    ''' <summary>
    ''' Opens help under the "col_periodo" key.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tlhelp.Click
        Showhelp1("col_periodo", "")
    End Sub

    ''' <summary>
    ''' Starts print layout 2, but only when a student is loaded and the payment tabs are visible.
    ''' </summary>
    Private Sub PortadaExteriorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PortadaExteriorToolStripMenuItem.Click


        If Val(Lblidcl.Text) = 0 Then Exit Sub
        If Not tabctrlpagos.Visible Then
            MsgBox("¡Debe seleccionar un periodo de pago válido para procesar la impresión!", MsgBoxStyle.Exclamation, "Sin selección de cuenta")
            Exit Sub
        End If
        ' The page counter and the printed-item counter are reset so that printing starts from the
        ' first page.
        page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(2)
    End Sub

    ''' <summary>
    ''' The same guards and counter resets apply as for the cover print, with layout 3.
    ''' </summary>
    Private Sub ControlInternoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlInternoToolStripMenuItem.Click


        If Val(Lblidcl.Text) = 0 Then Exit Sub
        If Not tabctrlpagos.Visible Then
            MsgBox("¡Debe seleccionar un periodo de pago válido para procesar la impresión!", MsgBoxStyle.Exclamation, "Sin selección de cuenta")
            Exit Sub
        End If
        page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(3)
    End Sub

    ''' <summary>
    ''' Draws a one-page sheet in two columns, each 350 wide. The left column holds the clause text
    ''' and the company footer, and the right column holds the company header, logo, student data
    ''' and photo.
    ''' </summary>
    Private Sub Imprime_Externo(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim MyFont1 = New Font("Arial", 12, FontStyle.Bold)
        Dim MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ' Both columns start 70 units above and left of the margins. For example, margins of 100
        ' put the first line at y 30 and the left column at x 30.
        Dim distancia As Single = ev.MarginBounds.Top() - 70
        Dim DistanciaLeft As Single = ev.MarginBounds.Left() - 70
        Dim MyFormat As New StringFormat
        Dim MyFormatlTR As New StringFormat(StringFormatFlags.NoClip)
        Dim MyFormatlTRL As New StringFormat(StringFormatFlags.NoClip)

        MyFormatlTR.Alignment = StringAlignment.Center
        MyFormatlTRL.Alignment = StringAlignment.Near

        MyFormat.Alignment = StringAlignment.Far
        Dim PrintWhith As Integer = 350
        Dim Rect1 As Rectangle = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont1.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("IMPORTANTE", MyFont1, Brushes.Blue, Rect1, MyFormatlTR)
        ' The step after the heading uses the 10-point height, not the 12-point height of the
        ' heading itself.
        distancia += MyFont2.GetHeight(ev.Graphics) + 3
        MyFont2 = New Font("Arial", 7, FontStyle.Regular)
        Dim cuerpoCax As String = LeerContrato("clausulas.txt")
        ' The clause file's contents are used when present. An empty result prints a fixed notice
        ' instead.
        If cuerpoCax = "" Then
            cuerpoCax = "Contrato y/o Clausulas No Disponible (colocar contrato en archivo Con Nombre 'clausulas.txt' en la ruta: '...DordaBex Colegios\Base\Servicios' ) "
        End If
        ' The clause box is fixed at 400 high and the position moves a fixed 410, whatever the
        ' length of the text.
        Dim Rect2 As Rectangle = New Rectangle(DistanciaLeft, distancia, PrintWhith, 400)
        ev.Graphics.DrawString(cuerpoCax, MyFont2, Brushes.Black, Rect2, MyFormatlTRL)
        distancia += 410

        MyFont2 = New Font("Arial", 8, FontStyle.Regular)
        ' The gray frame starts 2 units above the company name and is 20 high.
        ev.Graphics.DrawRectangle(Pens.Gray, DistanciaLeft, distancia - 2, PrintWhith, 20)
        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont2.GetHeight(ev.Graphics) + 3)
        ev.Graphics.DrawString(ModMain.NombreEmpresa.ToString, MyFont2, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += MyFont2.GetHeight(ev.Graphics) + 10
        MyFont2 = New Font("Arial", 5, FontStyle.Regular)
        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont2.GetHeight(ev.Graphics) * 3)
        ' The product notice is set in 5-point type within a box three lines high.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", MyFont2, Brushes.Black, Rect1, MyFormatlTR)

        'AUI DIBUJAR SEGUNDA COLUMNA ************************

        DistanciaLeft = PrintWhith + 100
        ' Half the column width is 175. An image 100 wide drawn at +175-50 is therefore centered:
        ' a column at x 450 puts it from 575 to 675.
        Dim desplazamiento As Integer = PrintWhith / 2

        distancia = ev.MarginBounds.Top() - 70
        Dim Distancia1 As Integer = MyFont1.GetHeight(ev.Graphics)
        ' Company names longer than 40 characters get two 12-point lines, so a wrapped name does
        ' not overlap the tax id.
        If ModMain.NombreEmpresa.Length > 40 Then
            Distancia1 = MyFont1.GetHeight(ev.Graphics) * 2
        End If
        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, Distancia1)
        ev.Graphics.DrawString(ModMain.NombreEmpresa.ToString, MyFont1, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += Distancia1

        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, 20)
        ev.Graphics.DrawString(ModMain.idpais.ToString & " " & ModMain.RifEmpresa.ToString, MyFont1, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += MyFont1.GetHeight(ev.Graphics)
        MyFont2 = New Font("Arial", 7, FontStyle.Regular)
        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont2.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(ModMain.DirEmpresa.ToString, MyFont2, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += MyFont2.GetHeight(ev.Graphics)

        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont2.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(ModMain.TelEmpresa.ToString, MyFont2, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += MyFont2.GetHeight(ev.Graphics) + 3
        ' The logo is optional. Using releases the file after drawing, and the position advances
        ' only when the logo was drawn.
        If My.Computer.FileSystem.FileExists(ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\logo.png") Then
            Using LogoImg As System.Drawing.Image = System.Drawing.Image.FromFile(RutaMain.ToString & ModMain.EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(LogoImg, DistanciaLeft + desplazamiento - 50, distancia, 100, 100)
            End Using
            distancia += 100
        End If
        distancia = distancia + MyFont2.GetHeight(ev.Graphics) + 5
        Rect1 = New Rectangle(DistanciaLeft, distancia, PrintWhith, MyFont2.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("DATOS DEL ALUMNO", MyFont1, Brushes.Blue, Rect1, MyFormatlTR)
        distancia += MyFont1.GetHeight(ev.Graphics)

        MyFont2 = New Font("Arial", 10, FontStyle.Regular)
        ' Each label is right-aligned to end at x+100, and its value starts at x+110, leaving a
        ' gap of 10.
        ev.Graphics.DrawString("Código Alumno", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lblidcl.Text, MyFont2, Brushes.Black, DistanciaLeft + 110, distancia)
        distancia += MyFont2.GetHeight(ev.Graphics) + 2

        MyFont2 = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Alumno", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ' Name and tax id go into a box two lines high so that long names wrap, and the position
        ' advances two full lines.
        Rect1 = New Rectangle(DistanciaLeft + 110, distancia, PrintWhith - 110, MyFont2.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(lblgalumno.Text.ToUpper & " " & lblrifalumno.Text, MyFont2, Brushes.Black, Rect1, MyFormatlTRL)
        distancia += MyFont2.GetHeight(ev.Graphics) * 2


        MyFont2 = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Grado", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lblgrado.Text.ToUpper & ",Sección: " & lblsecc.Text, MyFont2, Brushes.Black, DistanciaLeft + 110, distancia)
        distancia += MyFont2.GetHeight(ev.Graphics) + 2

        MyFont2 = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Periodo Escolar", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lgperiodo.Text, MyFont2, Brushes.Black, DistanciaLeft + 110, distancia)
        distancia += MyFont2.GetHeight(ev.Graphics) + 2

        MyFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Inscripción", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString(lbldesdef.Text, MyFont2, Brushes.Black, DistanciaLeft + 110, distancia)
        distancia += MyFont2.GetHeight(ev.Graphics) + 5

        MyFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Representante", MyFont2, Brushes.Black, DistanciaLeft + 100, distancia, MyFormat)
        MyFont2 = New Font("Arial", 8, FontStyle.Bold)
        Rect1 = New Rectangle(DistanciaLeft + 110, distancia, PrintWhith - 110, MyFont2.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(lblrepresentante.Text.ToUpper & " " & lblci.Text.ToUpper, MyFont2, Brushes.Black, Rect1, MyFormatlTRL)
        distancia += MyFont2.GetHeight(ev.Graphics) * 2


        ' The photo is drawn only when one is loaded, but the 100 units below it are always
        ' reserved.
        If pbpicture.Image IsNot Nothing Then
            ev.Graphics.DrawImage(pbpicture.Image, DistanciaLeft + desplazamiento - 50, distancia, 100, 100)

        End If

        distancia += 100
        distancia = distancia + MyFont2.GetHeight(ev.Graphics) + 5
        MyFont2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawRectangle(Pens.Gray, DistanciaLeft, distancia - 2, PrintWhith, 15)

        ' ItemsImpresos is reset and HasMorePages is False, so the sheet always ends after one
        ' page.
        ItemsImpresos = 0

        ev.HasMorePages = False

    End Sub
End Class

' Handles the loading and action side of the student monthly-payment form. It prints a one-page
' sheet of the twelve months, builds one button per month, and turns clicks on those buttons into
' a running selection through Add_sumtf. Menu and toolbar handlers then bill, exonerate or annul
' that selection, or they open the adjustment, plan, reservation and refund dialogs. Each of these
' first checks that a student id is loaded and no billing is active. The forms share state through
' Nupud, Datainterna, the dbpl1 grid, the AnularPagoMes flag and HRespA, which Seguro sets to
' grant or deny permission.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports Colegios.ModMain
Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

#Region "Resources PrintDoc"

#Region "Menu tool control periodos"

    ''' <summary>
    ''' PrintPage handler that draws a single page: a title, a 4-column grid of month cells, then
    ''' two lines of student data taken from the form's labels.
    ''' </summary>
    Private Sub Imprime_Interno(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim fuente1 = New Font("Arial", 12, FontStyle.Bold)
        Dim fuente2 = New Font("Arial", 10, FontStyle.Bold)
        Dim linea = fuente1.GetHeight(ev.Graphics)
        ' Everything is drawn 70 units above and left of the printer margins.
        Dim Mitop As Single = ev.MarginBounds.Top - 70
        Dim miizquierda As Single = ev.MarginBounds.Left - 70
        Dim centrado As New StringFormat()
        Dim centrado2 As New StringFormat(StringFormatFlags.NoClip)
        Dim lefter As New StringFormat(StringFormatFlags.NoClip)
        centrado2.Alignment = StringAlignment.Center
        lefter.Alignment = StringAlignment.Near

        centrado.Alignment = StringAlignment.Far
        Dim ancho = 800
        Dim carta As Rectangle = New Rectangle(miizquierda, Mitop, miizquierda + ancho - 20, linea)
        ev.Graphics.DrawString($"RELACION DE Pago MENSUALES", fuente1, Brushes.Blue, carta, centrado2)
        Mitop = Mitop + fuente1.GetHeight(ev.Graphics)
        fuente2.Dispose()
        fuente2 = New Font("Arial", 7, FontStyle.Regular)
        miizquierda = ev.MarginBounds.Left - 70
        Dim anchocelda = 190
        Dim altocelda = 130
        Dim miItem1 As Short = 0
        ' Cells start at PeriodoIniciaEn and wrap from 12 to 1, so starting at 9 prints 9, 10, 11,
        ' 12, 1 … 8.
        Dim miperido = ModMain.PeriodoIniciaEn 'indicar el primer mes
        For action = 1 To 12
            ev.Graphics.DrawRectangle(Pens.Gray, miizquierda, Mitop, anchocelda, altocelda)
            Dim Mitopy As Integer = Mitop + 5
            carta = New Rectangle(miizquierda + 5, Mitopy, anchocelda - 10, linea)
            ev.Graphics.DrawString(ModMain.Dev_Mes(miperido), fuente1, Brushes.Blue, carta, centrado2)
            Mitopy = Mitopy + (fuente1.GetHeight(ev.Graphics) + 4)

            ' miItem1 counts 0 to 3, so each row holds four cells. Each column is 193 units apart
            ' (190 wide plus a 3 gap), and each row is 132 down. The 12th cell closes the third
            ' row, so the student lines start at the left margin below the grid.
            If miItem1 = 3 Then
                Mitop = Mitop + altocelda + 2
                miizquierda = ev.MarginBounds.Left - 70
                miItem1 = 0
            Else
                miItem1 = miItem1 + 1
                miizquierda = miizquierda + anchocelda + 3
            End If
            If miperido = 12 Then miperido = 1 Else miperido = miperido + 1

        Next
        carta = New Rectangle(miizquierda, Mitop, miizquierda + ancho - 20, linea)
        ev.Graphics.DrawString($"Alumno ({Me.Lblidcl.Text}) - {Me.lblgalumno.Text.ToUpper},{Me.lblrifalumno.Text}", fuente1, Brushes.Blue, carta, centrado2)
        Mitop = Mitop + fuente1.GetHeight(ev.Graphics)

        carta = New Rectangle(miizquierda, Mitop, miizquierda + ancho - 20, linea)
        ev.Graphics.DrawString($"Grado: {Me.Lblgrado.Text.ToUpper},Sección: {Me.lblsecc.Text},Periodo Escolar: {Me.Lgperiodo.Text},Inscrito el: {Me.lbldesdef.Text}", fuente1, Brushes.Blue, carta, centrado2)

        ' Resets the printed-item counter and ends the job after this page.
        ItemsImpresos = 0
        ev.HasMorePages = False
        fuente1.Dispose()
        fuente2.Dispose()
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Returns the whole text of a contract file under the company's Servicios folder. It returns
    ''' an empty string when the file is missing or reading fails.
    ''' </summary>
    Private Function LeerContrato(ByVal Ncontrat As String) As String
        Dim RutaContrato As String = RutaMain.ToString + EmpFolder + "Servicios\" + Ncontrat
        Dim CTextro As String = ""

        If My.Computer.FileSystem.FileExists(RutaContrato) = False Then
            Return CTextro
        End If

        Try
            Dim Lector As New StreamReader(RutaContrato, Encoding.UTF8)
            Dim linea As String = ""
            Do
                linea = Lector.ReadLine
                If Not linea Is Nothing Then
                    ' Each line, the last one included, is appended with a trailing CRLF, so an
                    ' empty file gives an empty string.
                    CTextro = CTextro + linea + vbCrLf
                End If
            Loop While Not linea Is Nothing
            Lector.Close()
            Lector.Dispose()
            Return CTextro
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Nupud is filled from index 1 to 12 in period order. Index 1 holds the PeriodoIniciaEn month,
    ''' so the guard on Nupud(1) detects that the buttons already exist.
    ''' </summary>
    Sub CrearBotonesdeDeuda()
        'Crea 12 botones y lo pone en el Tlpanel con Estilo con el evento click y su nombre
        ' Solo una vez: BuscarAlumno puede llegar antes que Load (AlumnosAll lo llama antes de Show).
        If Nupud(1) IsNot Nothing Then Exit Sub
        Dim Nperiodo = PeriodoIniciaEn
        For actions = 1 To 12
            Nupp = New Button
            Nupp.Parent = Me.tl1
            Nupp.Text = ModMain.Dev_Mes(Nperiodo) 'Nombre del mes
            ' Dock Fill lets the tl1 layout place each button.
            Nupp.Top = (actions - 1) * 30
            Nupp.Dock = DockStyle.Fill
            Nupp.Image = My.Resources.prohido
            Nupp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Nupp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Nupp.Margin = New Padding(0, 0, 0, 0)
            Nupp.Visible = True
            ' Tag 0 is the starting state. Nupp_Click treats "1" as paid, "2" as exonerated, "3"
            ' as in fractioning and "4" as a special annullable state; anything else counts as
            ' payable.
            Nupp.Tag = 0
            AddHandler Nupp.Click, AddressOf Nupp_Click
            Nupud(actions) = Nupp
            If Nperiodo = 12 Then Nperiodo = 1 Else Nperiodo = Nperiodo + 1
        Next
    End Sub
    ''' <summary>
    ''' The button text is mapped twice: val1 is its position in Nupud, and Ival is the month number
    ''' used as the Datainterna row. In that row, column 0 is the month price and column 1 is the
    ''' amount paid.
    ''' </summary>
    Private Sub Nupp_Click(sender As Object, e As EventArgs)
        ' Does nothing until a current period is shown, and refuses while ci1's Tag says no
        ' enrolment.
        If Me.LblPeriodoActual.Text = "" Then Exit Sub
        If CBool(Me.ci1.Tag = "0") Then
            MsgBox("¡Debe Inscribir primero para el pago de mensualidades!", MsgBoxStyle.Exclamation, "Inscripción No Realizadá")
            Exit Sub
        End If
        Dim val1 As Integer = DevuelveNumButton(sender.Text)
        Dim Ival As Integer = Val(Dev_NumeroMes(sender.Text)) 'Secuencia del Mes del array así 02 mes de Febrero
        Dim Datoprecio As Double
        Dim Ncompl As String
        If CBool(Nupud(val1).Tag = "1") Then
            ' In annulment mode a paid month adds its paid amount to the selection, and the button
            ' is disabled so it cannot be added twice. Otherwise the click only shows price, paid
            ' total and the A_pag text.
            If AnularPagoMes Then
                ' Amounts are converted with the rate of MonedaProcesos and rounded to DecTot
                ' decimals. A non-numeric cell leaves the amount at 0.
                If IsNumeric(Datainterna(Ival, 1)) Then Datoprecio = My_Formati(PriceInDifMoneyUPS(Datainterna(Ival, 1), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)
                Add_sumtf(sender.Text, Datoprecio)
                Nupud(val1).Enabled = False
            Else
                ' G_pag writes the log as Ip<id><periodo><grado>.asx for the period shown.
                Ncompl = A_pag(Lblidcl.Text, Lgperiodo.Text & lblIDgrado.Text, Format(Ival, "00"), 0)
                MsgBox("Costo Mensualidad " + ModMain.Mone.ToString + " " + My_Formati(PriceInDifMoneyUPS(Datainterna(Ival, 0), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0) + vbNewLine + "Total Pagado " + ModMain.Mone.ToString + " " +
           My_Formati(PriceInDifMoneyUPS(Datainterna(Ival, 1), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0) + vbNewLine + "Status: MES PAGADO" + vbNewLine + Ncompl, MsgBoxStyle.Information, "Mes " + Dev_Mes(Ival))
            End If
        ElseIf CBool(Nupud(val1).Tag = "2") Then
            MsgBox("Mensualidad Exonerada de Pago", MsgBoxStyle.Information, "Mes " + Dev_Mes(Ival))
        ElseIf CBool(Nupud(val1).Tag = "3") Then
            MsgBox("Mes fraccionado entre el total de meses,aparecerá pagado al pagar todos los meses", MsgBoxStyle.Information, "Mes en fraccionamiento")
        ElseIf CBool(Nupud(val1).Tag = "4" And AnularPagoMes) Then
            If IsNumeric(Datainterna(Ival, 1)) Then Datoprecio = My_Formati(
            PriceInDifMoneyUPS(Datainterna(Ival, 1), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)
            Add_sumtf(sender.Text, Datoprecio)
            Nupud(val1).Enabled = False
        Else
            Dim DatoPagado As Double
            Dim SaldoaPagar As Double
            If IsNumeric(Datainterna(Ival, 0)) Then Datoprecio = My_Formati(PriceInDifMoneyUPS(Datainterna(Ival, 0), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0) 'ValorTotalSinpagos= Monto a pagar total
            If IsNumeric(Datainterna(Ival, 1)) Then DatoPagado = My_Formati(PriceInDifMoneyUPS(Datainterna(Ival, 1), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0) 'valorMontoPagado
            ' Exoneration is only allowed on months with nothing paid.
            If (Me.cmdfacturar.Text = "Exonerar" And DatoPagado > 0) Then
                MsgBox("¡No puede exonerar una mensualidad con Pago o abonos previos!", MsgBoxStyle.Exclamation, "Exoneración Incorrecta")
                Exit Sub
            End If
            ' Adds only the remaining balance. For example, a price of 100 with 40 paid adds 60 to
            ' the selection.
            SaldoaPagar = Datoprecio - DatoPagado
            Add_sumtf(sender.Text, SaldoaPagar)
            Nupud(val1).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A value of 1 marks the student as withdrawn: it greys the panel, shows the label and
    ''' disables the tab control. Any other value restores them.
    ''' </summary>
    Public Sub AlumnoEstaRetirado(Nlingo As Short)
        'NLingo1= True Retirado
        If Nlingo = 1 Then
            Me.Panel3.BackColor = Color.DimGray
            Me.LblRetirado.Visible = True
            Me.tabcon.Enabled = False
        Else
            Me.Panel3.BackColor = Color.Transparent
            Me.LblRetirado.Visible = False
            tabcon.Enabled = True
        End If
    End Sub

    Private Sub ControlPagosPerid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Exchange rates are reloaded before the currency labels and later amounts are built from
        ' them.
        Call ModMain.ReCargarTasasdeCambio()
        Label10.Text = "Deuda por Ajuste " + ModMain.Mone.ToString
        Label13.Text = "Saldo a Favor " + ModMain.Mone.ToString
        Label14.Text = "Total Deuda (Periodo + Ajuste) " + ModMain.Mone.ToString

        Label5.Text = "Reserva de Inscripción " + ModMain.Mone.ToString

        Label3.Text = idpais.ToString
        Label12.Text = idpais.ToString
        Label22.Text = idpais.ToString
        Label28.Text = Mone.ToString

        Me.Label11.Text = "Deuda Actual"
        Me.Label29.Text = Mone.ToString

        Me.Label7.Text = "Pagado "
        Me.Label24.Text = Mone.ToString
        Me.Label23.Text = DevMonedaSTR(MonedaProcesos)
        Me.Label44.Text = "Total selección a pagar"

        Me.LblPeriodoActual.Text = Now_periodo.ToString
        Me.Label4.BackColor = MyColorD3xD
        Me.Label21.BackColor = MyColorD3xD
        Estoy_abierto = True
        ' Does nothing if BuscarAlumno already created the buttons.
        CrearBotonesdeDeuda()
        Me.Location = New Point(3, 5)

        ' With no student id, the form loads the student list and waits for a search. Otherwise it
        ' shows the photo <id>.jpg from Data\Fotos, and hides the picture box if loading fails.
        If Val(Lblidcl.Text) = 0 Then
            Mi_cargaAlumnos(False)
            LockandPrint(True, "Introduzca el Número de ID del alumno a Buscar y Presione Enter.")
            txtsearch.Focus()
        Else
            Try
                pbpicture.Image = ModMain.ReturnImage(Lblidcl.Text, RutaMain.ToString + ModMain.EmpFolder + "Data\Fotos\", ".jpg")
                pbpicture.Visible = True
            Catch ex As Exception
                pbpicture.Image = Nothing
                pbpicture.Visible = False
            End Try
        End If
        Me.lblPedido.Text = CStr(0)
        ' The selection grid always gets three columns. Anularmeses reads column 1 as the month's
        ' database id and column 2 as its amount.
        dbpl1.Columns.Clear()
        dbpl1.Rows.Clear()
        dbpl1.Columns.Add(0, "id")
        dbpl1.Columns.Add(1, "name")
        dbpl1.Columns.Add(2, "monto")
        Me.Location = New Point(2, 3)
    End Sub

    Private Sub AumentarDeudaActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AumentarDeudaActualToolStripMenuItem.Click
        ' Blocked while a billing is active or no student is loaded.
        If Me.cmdfacturar.Enabled Then Exit Sub
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        Dim Prg As String = MsgBox($"¿Desea Agregar o Editar la Deuda por Ajuste?{vbNewLine}#{Lblidcl.Text},{Strings.Left((lblgalumno.Text), 38)}...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Deuda por Ajuste")
        If Prg = vbNo Then Exit Sub
        ajustedeuda.lblidcl.Text = Lblidcl.Text
        ajustedeuda.Label12.Text = lblgalumno.Text.ToUpper
        ajustedeuda.Label15.Text = Lgperiodo.Text.ToUpper
        ' The adjustment goes to the dialog converted down with PriceInDifMoneyDownS, the opposite
        ' direction of the UPS conversion used for display.
        ajustedeuda.lblmonth.Text = ModMain.PriceInDifMoneyDownS(lblajuste.Text, DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(ModMain.MonedaProcesos)))
        ajustedeuda.ShowDialog()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Annuls the payment of every month in dbpl1 after a confirmation and a permission check. It
    ''' then clears the selection, leaves annulment mode and reloads the student and periods.
    ''' </summary>
    Private Function Anularmeses() As Boolean
        If Me.ci1.Text = "Ningún Mes" Then Exit Function 'ningún mes
        Dim Prg As String = MsgBox("¿Desea Borrar los Pago de los Meses Seleccionados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Anular Pago de Mes")
        If Prg = vbNo Then
            Exit Function
        Else
            'Permiso especial para eliminado específico 
            HRespA = False
            Seguro(55, "")
            If Not HRespA Then Exit Function

            Dim Ide_Pago_Mes As String
            Dim MyDif As Double
            Dim ActOk As Integer
            Dim I As Integer = 0
            For I = 0 To dbpl1.Rows.Count - 1
                Ide_Pago_Mes = dbpl1.Item(1, I).Value 'ID del Mes en BD
                ' Each amount is converted back to the base currency before Des_PagoMes records
                ' the reversal.
                MyDif = My_Formati(PriceInDifMoneyDownS(dbpl1.Item(2, I).Value, DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(ModMain.MonedaProcesos))), DecTot, 0) 'precio con cambio 
                Dim Cliente As New Colegios

                ActOk = Cliente.Des_PagoMes(Lblidcl.Text, Lgperiodo.Text, Val(lblIDgrado.Text), Ide_Pago_Mes, MyDif,
            "Anular pago de Mes")

            Next
            If I > 0 Then
                MsgBox("Anulado el Pago de " & I & " meses Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
            End If
            ' Restores the default billing mode and empties every selection total, so the next
            ' click starts from zero.
            Me.AnularPagoMes = False
            BloqPagados(False)
            Me.cmdfacturar.Image = My.Resources.printer
            Me.cmdfacturar.Text = "Facturar Selección"
            Me.dbpl1.Rows.Clear()
            Me.cmdfacturar.Enabled = False
            Me.cmdAjust.Enabled = False
            Me.btnabonar.Enabled = False
            Me.cmddel.Enabled = False
            Me.lbldif.Text = 0
            Me.Lbltotf.Text = 0
            Me.Label16.Text = 0
            Me.lblpagosel.Text = "Ningún pago seleccionado"
            BuscarAlumno(Me.Lblidcl.Text, 0)
            MostrarPeriodos(Val(Me.Lblidcl.Text), Me.Lgperiodo.Text, Val(Me.lblIDgrado.Text))
        End If
    End Function

    ''' <summary>
    ''' The button's caption picks the action: "Exonerar" exonerates, "Anular Pago Mes..." annuls
    ''' when AnularPagoMes is set, and any other caption bills the selection.
    ''' </summary>
    Private Sub cmdfacturar_Click(sender As Object, e As EventArgs) Handles cmdfacturar.Click
        If Me.cmdfacturar.Text = "Exonerar" Then
            ExoneRar()
        ElseIf Me.cmdfacturar.Text = "Anular Pago Mes..." And AnularPagoMes Then
            If Anularmeses() Then MsgBox("¡Se han anulado los Pago en los meses seleccionados Satisfactoriamente", MsgBoxStyle.Information, "Pago Anulados")
        Else
            ' When some selected month has partial payments, the user must confirm paying without
            ' using them.
            If BuscarAbonados() Then
                MsgBox("¡Tiene una o mas mensualidades con abonos pendientes!", MsgBoxStyle.Exclamation, "Abono en Mensualidad")
                Dim Prg As Int16 = MsgBox("¿Desea continuar con el Pago de la mensualidad sin realizar abonos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Control de Abonos")
                If Prg = vbNo Then Exit Sub
            End If
            FacturarAqui(0)
        End If

    End Sub

    ''' <summary>
    ''' Same guards as the debt adjustment. Seguro(67) must then grant permission before the plan
    ''' dialog opens with the student's current grade, period and paid total.
    ''' </summary>
    Private Sub RedefinirPlanDePagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedefinirPlanDePagoToolStripMenuItem.Click
        If Me.cmdfacturar.Enabled Then Exit Sub
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        'redefinir plan De Pago ajustándose Al IDgrado
        Dim Prg As String = MsgBox($"¿Desea Redefinir todo el plan de Pago del Alumno?{vbNewLine}#{Lblidcl.Text},{Strings.Left((lblgalumno.Text), 38)}...{vbNewLine}¡Debe tener Permisos para Ejecutar este Cambio!", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar del Plan de Pago")

        If Prg = vbNo Then Exit Sub
        Dim txgras As String = Lblgrado.Text
        'Pasa permiso
        Seguro(67, "Redefinir Plan " + lblgalumno.Text + " " + lblrifalumno.Text)
        If Not HRespA Then Exit Sub
        planagain.lblidgradoold.Text = Val(lblIDgrado.Text)
        planagain.Text = "Definir Plan de Pago del Periodo"
        planagain.Label2.Text = lblgalumno.Text + " " + lblrifalumno.Text
        planagain.lblID.Text = Lblidcl.Text
        ModMain.listaRLosGrados(planagain.txtgr)
        planagain.txtgr.Text = Lblgrado.Text
        planagain.lbllocalperiodo.Text = Lgperiodo.Text
        planagain.lblpagado.Text = lblpagado.Text
        planagain.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' A zero reservation is rejected. Otherwise an egress document for the reserved amount is
        ' prepared, using the collection rate for currency 1.
        If CDbl(Me.lblreserva.Text) = 0 Then
            MsgBox($"¡Saldo de Reserva a Inscripción =  {ModMain.Mone.ToString} {lblreserva.Text}!", MsgBoxStyle.Exclamation, "No hay Saldo en Reserva")
            Exit Sub
        End If
        'Prepara el Documento al Salir..
        PrepararDocsEgresosNew(0, 7, 1, lblreserva.Text, "Egreso por Devolución de Reserva " + DevMonedaSTR(ModMain.MonedaProcesos),
                               "", "", Main.LblFecaja.Text, 0, lblreserva.Text, 0, 0, 0, False, CInt(Val(Lblidcl.Text)), lblrifalumno.Text, MonedaProcesos, OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub

    Private Sub tlreserva_Click(sender As Object, e As EventArgs) Handles TlReserva.Click
        ' Needs a loaded student with no earlier reservation and no active billing. Grades must
        ' exist in Reserva.txtgr before the reservation dialog opens.
        If Val(Me.Lblidcl.Text) = 0 Then Exit Sub
        'Crea el Cuadro de Reservación del Alumno
        If CDbl(Me.lblreserva.Text) > 0 Then
            MsgBox($"¡Ya hay una Reserva previa de Inscripción por {lblreserva.Text} {ModMain.Mone.ToString}!", MsgBoxStyle.Exclamation, "Reserva de inscripción")
            Exit Sub
        End If
        If cmdfacturar.Enabled Then Exit Sub 'existe una facturación activa 
        Dim retu As Int16 = MsgBox("¿Desea Reservar la Inscripción con un Abono?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Opciones de Inscripción")
        If retu = vbNo Then Exit Sub
        If Not ModMain.listaRLosGrados(Reserva.txtgr) Then
            MsgBox("¡No existe ningun Grados ni Mensualidad!", MsgBoxStyle.Exclamation, "Ingrese en Configuración para crear lista de Grados")
            Exit Sub
        End If
        Reserva.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' Only informs the user; favour balances are loaded from the student record.
        MsgBox("Para agregar saldo a favor,dirijase a la ficha del alumno y carguelo desde ese módulo", MsgBoxStyle.Exclamation, "Saldo a favor desde alumnos")
    End Sub

    ''' <summary>
    ''' Only runs when the debt label is negative. For example, a debt of -25 becomes 25, is
    ''' converted down to the base currency, and is subtracted from the payments made once
    ''' Seguro(82) grants permission.
    ''' </summary>
    Private Sub DeudaEnNegativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeudaEnNegativoToolStripMenuItem.Click
        If Me.cmdfacturar.Enabled Then Exit Sub
        If Val(Me.Lblidcl.Text) = 0 Then Exit Sub
        If CDbl(Me.lbldeuda.Text) >= 0 Then Exit Sub
        Dim res As String = MsgBox("¿Desea corregir el saldo negativo en la deuda ajustando el total pagado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Corregir deuda en negativo")
        If res = vbNo Then Exit Sub
        Dim Montoneg = Math.Abs(CDbl(Me.lbldeuda.Text))
        Montoneg = PriceInDifMoneyDownS(Montoneg, DevMonedaValorcambioInternaDBL(DevMonedaSTR(ModMain.MonedaProcesos)))
        Seguro(82, "Ajustar monto " + ModMain.Mone.ToString + " " + CStr(Montoneg) + " del alumno " + Me.lblgalumno.Text + " " + Me.lblrifalumno.Text)
        If Not HRespA Then Exit Sub
        Dim Coles As New Colegios
        ' On success the student and periods are reloaded so the corrected debt is shown.
        If Coles.Set_RestarPagosRealizados(CStr(Val(Me.Lblidcl.Text)), Montoneg) Then
            BuscarAlumno(Me.Lblidcl.Text, 0)
            MostrarPeriodos(Val(Me.Lblidcl.Text), Me.Lgperiodo.Text, Val(Me.lblIDgrado.Text))
            MsgBox("¡Ajuste realizado satisfactoriamente!", MsgBoxStyle.Information, "Se corrigió el monto pagado")
        End If
        ' The menu item is hidden after any attempt that gets past the permission check, whether
        ' or not the adjustment succeeded.
        Me.DeudaEnNegativoToolStripMenuItem.Visible = False
    End Sub
End Class

' Prints a one-page collection notice for the selected student and gets the selected monthly
' payments ready for billing. The print handler draws a header from Facturacion, then a
' label/value block read from the form's labels, then a grid of twelve month boxes whose amounts
' come from Datainterna. The menu handler resets page1 and ItemsImpresos before it starts
' printing. The clear handlers empty the selection grid dbpl1 and reset totals and buttons.
' FacturarAqui runs its checks, has AddenCuenta rebuild the lines of the Pago form, and then shows
' that form modally.
Imports System.Drawing.Printing

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler. Interlineado is the running y position and margenes the running x
    ''' position. Both start 70 units above and left of the margin bounds, and each drawn row moves
    ''' Interlineado down.
    ''' </summary>
    Private Sub Imprime_Aviso(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim fuente As New Font("Arial", 12, FontStyle.Bold)
        Dim fuente1 As New Font("Arial", 8, FontStyle.Bold)
        Dim fuenteValor As New Font("Arial", 10, FontStyle.Bold)
        Dim Interlineado, margenes As Single
        Interlineado = ev.MarginBounds.Top - 70
        margenes = ev.MarginBounds.Left - 70
        Dim RecEnc As Rectangle
        Dim Izquierda As New StringFormat
        Dim Centrado As New StringFormat(StringFormatFlags.NoClip)
        Dim Centraltop As New StringFormat(StringFormatFlags.NoClip)
        Centrado.Alignment = StringAlignment.Center
        Centraltop.Alignment = StringAlignment.Near
        ' Izquierda uses Far alignment, so a label drawn at margenes + 150 ends at that x. Each
        ' value starts at margenes + 160, which keeps a 10-unit gutter where the separator line
        ' sits.
        Izquierda.Alignment = StringAlignment.Far

        Dim xxfctr As New Facturacion
        ' TituloReportes returns the y position below the header it draws; 10 more units of
        ' spacing are added.
        Interlineado = xxfctr.TituloReportes(ev, Interlineado, margenes, 0, 0, 0, page1, 1) + 10

        RecEnc = New Rectangle(margenes, Interlineado, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("AVISO DE COBRO", fuente, Brushes.Blue, RecEnc, Centrado)
        Interlineado += fuente.GetHeight(ev.Graphics) + 10

        ' Each CambiaFuente call disposes the font fuente1 held before, so the many font switches
        ' below do not pile up undisposed fonts. Row spacing follows fuente1's height, while
        ' values are drawn with fuenteValor.
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 11, FontStyle.Bold))
        ev.Graphics.DrawString("   Estimado representante y/o responsable,solicitamos el pago del monto adeudado correspondiente", fuente1, Brushes.Black, margenes, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawString("según estado de cuenta detallado en este aviso de cobro.", fuente1, Brushes.Black, margenes, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) * 2
        ' Gray vertical separator, 200 units tall, between the label column and the value column
        ' of the data block.
        ev.Graphics.DrawLine(Pens.Gray, margenes + 155, Interlineado, margenes + 155, Interlineado + 200)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Nombre de Representante:", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(lblrepresentante.Text.ToUpper, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ' The text of idpais is used as the caption for the identity-document row.
        ev.Graphics.DrawString(idpais.ToString & " de Representante", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(lblci.Text.ToUpper, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        ev.Graphics.DrawLine(Pens.Gray, margenes + 150, Interlineado, margenes + 150, Interlineado + fuente1.GetHeight(ev.Graphics))
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ' The ID label and value share the row above, at x + 500 and x + 510, so there is no
        ' vertical advance before them.
        ev.Graphics.DrawString("ID", fuente1, Brushes.Black, margenes + 500, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString(Lblidcl.Text.ToUpper, fuenteValor, Brushes.Black, margenes + 510, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Nombre del Alumno", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString(lblgalumno.Text.ToUpper, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString(idpais.ToString & " de Alumno", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString(lblrifalumno.Text, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Grado " + lblsecc.Text, fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(Lblgrado.Text, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Periodo Escolar", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(LblPeriodoActual.Text, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Fecha de Inscripción", fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(lbldesdef.Text, fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Pagado " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ' The paid amount is passed to PriceInDifMoneyDownS together with the rate looked up for
        ' MonedaProcesos, then formatted by My_Formati with DecTot. The debt row below follows the
        ' same path.
        ev.Graphics.DrawString(My_Formati(PriceInDifMoneyDownS(lblpagado.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1), fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Costo de Mensualidad " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ' No monthly amount is printed here; fixed text points the reader to the payment control
        ' instead.
        ev.Graphics.DrawString("Ver control de Pago", fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5

        fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawString("Deuda Actual " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 150, Interlineado, Izquierda)
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(My_Formati(PriceInDifMoneyDownS(lbldeuda.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1), fuenteValor, Brushes.Black, margenes + 160, Interlineado)
        ' Double line height leaves a gap before the month grid.
        Interlineado += fuente1.GetHeight(ev.Graphics) * 2

        '12 meses
        fuente1 = CambiaFuente(fuente1, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString("Estado actual de mensualidades", fuente1, Brushes.Black, margenes, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics) + 10

        margenes = ev.MarginBounds.Left - 70
        Dim dx, dy As Integer
        dx = 120
        dy = 100
        ' aa counts the boxes already placed in the current row. When it reaches 5 the row wraps,
        ' giving six boxes per row and two rows for the twelve months.
        Dim aa As Short
        ' Months start at PeriodoIniciaEn and wrap from 12 to 1. For example, a start of 9 prints
        ' 9, 10, 11, 12, 1, …, 8.
        Dim mes As Integer = PeriodoIniciaEn
        For K = 1 To 12
            ev.Graphics.DrawRectangle(Pens.Gray, margenes, Interlineado, dx, dy)
            Dim MesY As Integer = Interlineado + 5
            fuente1 = CambiaFuente(fuente1, New Font("Arial", 9, FontStyle.Bold))
            ' The month-name rectangle takes its height from the 12-pt fuente, not from the 9-pt
            ' font used to draw the name.
            RecEnc = New Rectangle(margenes + 5, MesY, dx - 10, fuente.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dev_Mes(mes), fuente1, Brushes.Blue, RecEnc, Centraltop)
            MesY += +fuente1.GetHeight(ev.Graphics) + 5

            Dim montopen1 As Double = 0
            Dim montopen2 As Double = 0

            ' Column 0 of Datainterna holds the month's total and column 1 the amount paid. A
            ' value that is not numeric counts as 0.
            If IsNumeric(Datainterna(mes, 0)) Then montopen1 = Datainterna(mes, 0)
            If IsNumeric(Datainterna(mes, 1)) Then montopen2 = Datainterna(mes, 1)

            RecEnc = New Rectangle(margenes + 5, MesY, dx - 10, dy - 20)
            fuente1 = CambiaFuente(fuente1, New Font("Arial", 8, FontStyle.Bold))
            ' Status is worked out from the amounts only when ci1.Tag is "1". Otherwise every
            ' month prints as PENDIENTE, whatever its amounts.
            If ci1.Tag = "1" Then
                ' A month whose total is 0 is shown as exonerated, even if something was paid.
                If montopen1 = 0 Then
                    ev.Graphics.DrawImage(My.Resources.exonerar, margenes + 5, MesY, 20, 20)
                    ev.Graphics.DrawString("EXONERADO", fuente1, Brushes.Black, margenes + 30, MesY)
                Else
                    ' Nothing paid means pending. A partial payment (total 100, paid 40) means
                    ' ABONADO. Paid at or above the total means PAGADO.
                    If montopen2 <= 0 Then
                        ev.Graphics.DrawImage(My.Resources.prohido, margenes + 5, MesY, 20, 20)
                        ev.Graphics.DrawString("PENDIENTE", fuente1, Brushes.Black, margenes + 30, MesY)
                    ElseIf montopen2 < montopen1 Then
                        ev.Graphics.DrawImage(My.Resources.asterist, margenes + 5, MesY, 20, 20)
                        ev.Graphics.DrawString("ABONADO", fuente1, Brushes.Black, margenes + 30, MesY)
                    Else
                        ev.Graphics.DrawImage(My.Resources.accept, margenes + 5, MesY, 20, 20)
                        ev.Graphics.DrawString("PAGADO", fuente1, Brushes.Black, margenes + 30, MesY)
                    End If
                End If
            Else
                ev.Graphics.DrawImage(My.Resources.prohido, margenes + 5, MesY, 20, 20)
                ev.Graphics.DrawString("PENDIENTE", fuente1, Brushes.Black, margenes + 30, MesY)
            End If
            MesY += +fuente1.GetHeight(ev.Graphics) + 15
            fuente1 = CambiaFuente(fuente1, New Font("Arial", 6, FontStyle.Regular))
            ev.Graphics.DrawString("Total " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 50, MesY, Izquierda)
            ev.Graphics.DrawString(My_Formati(montopen1, DecTot, 1), fuente1, Brushes.Black, margenes + 55, MesY)
            MesY += +fuente1.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("Pagado " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 50, MesY, Izquierda)
            ev.Graphics.DrawString(My_Formati(montopen2, DecTot, 1), fuente1, Brushes.Black, margenes + 55, MesY)
            MesY += +fuente1.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("Falta " + DevMonedaSTR(MonedaProcesos), fuente1, Brushes.Black, margenes + 50, MesY, Izquierda)
            Dim ss As Double = 0
            ' The outstanding amount never goes negative. Total 100 with 120 paid prints 0, not
            ' −20.
            If montopen1 > montopen2 Then ss = montopen1 - montopen2
            ev.Graphics.DrawString(My_Formati(ss, DecTot, 1), fuente1, Brushes.Black, margenes + 55, MesY)

            ' On the sixth box of a row, y moves down by dy + 3 = 103 and x returns to the left
            ' margin. Otherwise x steps right by dx + 3 = 123.
            If aa = 5 Then
                Interlineado += dy + 3
                margenes = ev.MarginBounds.Left - 70
                aa = 0
            Else
                aa += 1
                margenes += dx + 3
            End If

            If mes = 12 Then mes = 1 Else mes += 1

        Next


        ' The twelfth box always triggers the row wrap, so margenes is back at the left margin and
        ' Interlineado sits below the second row when the closing line is drawn.
        Interlineado += fuente1.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawLine(Pens.Gray, margenes, Interlineado, ev.MarginBounds.Width + 160, Interlineado)
        Interlineado += fuente1.GetHeight(ev.Graphics)
        ' The footer is placed relative to MarginBounds.Bottom rather than Interlineado, so it
        ' stays at the same spot whatever the content height. It uses the last fuente1, 6-pt
        ' regular.
        ev.Graphics.DrawString("Sistemas DordaBex - Colegios  Versión 1.0.58 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", fuente1, Brushes.Black, margenes, ev.MarginBounds.Bottom + 20)

        ' ItemsImpresos is reset so the next print job starts counting from zero.
        ItemsImpresos = 0

        fuente.Dispose()
        fuente1.Dispose()
        fuenteValor.Dispose()
        Izquierda.Dispose()
        Centrado.Dispose()
        Centraltop.Dispose()

        ' The notice is always a single page.
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Disposes the font it receives and returns the new one, so callers must replace their
    ''' reference with the result and never use the old font again.
    ''' </summary>
    Private Shared Function CambiaFuente(ByVal anterior As Font, ByVal nueva As Font) As Font
        anterior.Dispose()
        Return nueva
    End Function


    ''' <summary>
    ''' Does nothing when no student ID is loaded. Resets the page number and the printed-item
    ''' counter before ImprimirOrdenes(1) starts the print.
    ''' </summary>
    Private Sub AvisoDeCobroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvisoDeCobroToolStripMenuItem.Click
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        page1 = 1

        ItemsImpresos = 0
        ImprimirOrdenes(1)

    End Sub

    ''' <summary>
    ''' Clears the selected payments, zeroes the totals and disables the billing buttons. The
    ''' adjustment button is re-enabled when a positive adjustment exists. lblajuste must hold
    ''' numeric text, because the comparison converts it to a number.
    ''' </summary>
    Private Sub cmddel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddel.Click

        dbpl1.Rows.Clear()
        Add_sumtf("", 0)
        Lbltotf.Text = 0
        Label16.Text = 0
        lbldif.Text = 0
        cmdfacturar.Enabled = False
        cmdAjust.Enabled = False
        cmddel.Enabled = False
        btnabonar.Enabled = False
        Add_sumtf("", 0)
        If lblajuste.Text > 0 Then cmdAjust.Enabled = True
        desbloq()
        lblpagosel.Text = "Ningún Pago Seleccionado"

        ' In month-cancellation mode this also leaves that mode. It restores the billing button's
        ' image and text and reloads the student and the period grid.
        If AnularPagoMes Then
            AnularPagoMes = False
            BloqPagados(False)
            cmdfacturar.Image = My.Resources.printer
            cmdfacturar.Text = "Facturar Selección"
            BuscarAlumno(Lblidcl.Text, 0)
            MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
        End If

    End Sub

    ''' <summary>
    ''' Same reset as cmddel, without the cancellation branch, so other forms can clear the
    ''' selection.
    ''' </summary>
    Friend Sub limpiarAqui()
        dbpl1.Rows.Clear()
        Add_sumtf("", 0)
        Lbltotf.Text = 0
        Label16.Text = 0
        lbldif.Text = 0
        cmdfacturar.Enabled = False
        cmdAjust.Enabled = False
        cmddel.Enabled = False
        btnabonar.Enabled = False
        Add_sumtf("", 0)
        If lblajuste.Text > 0 Then cmdAjust.Enabled = True
        desbloq()
        lblpagosel.Text = "Ningún Pago Seleccionado"

    End Sub

    ''' <summary>
    ''' Nupud is indexed 1 to 12, one control per month.
    ''' </summary>
    Sub desbloq()
        For K = 1 To 12
            Nupud(K).Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Bills the pending adjustment on its own. cmddel is enabled first because PerformClick raises
    ''' Click only on an enabled button. It is enabled again at the end because the clear routine
    ''' disables it.
    ''' </summary>
    Private Sub cmdajust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAjust.Click
        If lblajuste.Text <= 0 Then Exit Sub
        cmddel.Enabled = True
        cmddel.PerformClick()
        Lbltotf.Text = lblajuste.Text
        FacturarAqui(2)
        cmddel.Enabled = True
    End Sub

    ''' <summary>
    ''' tipopago selects the billing label: 3 is "Abono Inscribe", 2 is "Ajuste por deuda", and any
    ''' other value is "Mensualidad". AddenCuenta also uses it to decide which extra line to add.
    ''' </summary>
    Friend Sub FacturarAqui(tipopago As Short)


        If Val(Lblidcl.Text) = 0 Then
            MsgBox("¡No ha escogido ningun Alumno!", MsgBoxStyle.Exclamation, "Alumno?")
            Exit Sub
        End If

        ' Lbltotf's text is compared as a number; a zero total stops billing.
        If Lbltotf.Text = 0 Then
            MsgBox("¡No hay nada que facturar!", MsgBoxStyle.Exclamation, "Sin Valores para Facturar")
            Exit Sub
        End If

        'Caja/legaliza
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        ' Billing stops if either the operator-shift check or Legaliza returns False.
        If Legaliza() = False Then Exit Sub

        'verificar si es la misma fecha del computador
        If Pfiscal = True Then
            ' In fiscal mode the selected printer's name must start with "Impresora Fiscal".
            ' Reading the printer's date and time is retried once after an initialization call,
            ' and PFNerror is checked after that sequence.
            If Microsoft.VisualBasic.Left(ImpFact.ToString, 16) <> "Impresora Fiscal" Then
                MsgBox(("¡No se ha detectado la Impresora Fiscal!"), MsgBoxStyle.Critical,
                "Impresora Fiscal")
                Exit Sub
            End If
            PFNerror = False
            Dim pfisc As New Fiscales
            pfisc.Get_FuncionesPF(ImpFact.ToString, 0)
            If pfisc.Get_fechayhoraPF(ImpFact.ToString) = False Then
                pfisc.Set_IniciaPF(ImpFact.ToString)
                If pfisc.Get_fechayhoraPF(ImpFact.ToString) = False Then Exit Sub
            End If

            If PFNerror = True Then
                MsgBox(("No hay comunicación con la Impresora"), MsgBoxStyle.Critical,
                "Impresora Fiscal")
                Exit Sub
            End If

        Else
            ' Without a fiscal printer, a mismatch between the cash-register date and today's date
            ' (dd/MM/yyyy) only raises a warning; billing goes on.
            If Main.LblFecaja.Text <> Today.Date.ToString("dd/MM/yyyy") Then
                MsgBox(("¡La fecha del programa: " + Main.LblFecaja.Text + " es diferente a la fecha del computador: " & Today.Date & ", Tenga este detalle en consideración antes de facturar!"), MsgBoxStyle.Exclamation,
                       "Fecha del programa distinta a la fecha del computador")
            End If
        End If

        Pago.LblFinal.Text = Lbltotf.Text
        ' The invoice lines are built before the descriptive labels are copied onto Pago.
        AddenCuenta(tipopago)
        If tipopago = 3 Then Pago.lblavisa.Text = "Abono Inscribe" Else If tipopago = 2 Then Pago.lblavisa.Text = "Ajuste por deuda" Else Pago.lblavisa.Text = "Mensualidad"

        Pago.LblIDalumno.Text = Lblidcl.Text
        Pago.lblgrado.Text = Lblgrado.Text
        Pago.lblseccion.Text = lblsecc.Text
        Pago.TlAgruparfct.Enabled = True
        Pago.lblafavoralumno.Text = lblabono.Text
        Pago.LBLNAME.Text = lblgalumno.Text.ToUpper
        Dim ele As Integer = 0
        Pago.lblaquienfacturo.Text = Val(lblafactura.Text)
        Pago.TxtRif.Text = lblrifaquienfacturo.Text
        Pago.TxtSearch.Text = lblrifaquienfacturo.Text
        ' An order number is generated only when none exists yet, so billing again for the same
        ' session keeps the same number.
        If Val(lblPedido.Text) = 0 Then
            lblPedido.Text = AumentarNumbers("i"c)
        End If
        Pago.LblPedidoE.Text = "Pedido # " + lblPedido.Text
        Pago.LblPedidoE.Tag = lblPedido.Text

        DisplayLCD("Total a Pagar ", DevMonedaSTR(MonedaProcesos) + " " + Lbltotf.Text)
        ' Shown modally, so control returns here only after the payment form closes.
        Pago.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds Pago.Db1 from the rows selected in dbpl1, with each price converted to a net price
    ''' for the tax type in use. Depending on tipoab, it then adds an adjustment line or a
    ''' reservation line, or records any pending difference.
    ''' </summary>
    Sub AddenCuenta(ByVal tipoab As Short)
        eLocal_inicia(Pago.Db1)
        Pago.Db1.Rows.Clear()

        'Calculo de Impuestos
        Dim Tipo_pricetax As String = "EXENTO"
        ' Non-contributors are billed as EXENTO; contributors use IVA1.
        If IsContribuyente = True Then Tipo_pricetax = "IVA1"
        Dim Impues_prod As Double = DevTaxNowValorDbl(Tipo_pricetax)

        Dim gg As Integer
        Dim Informacion As String = "MENSUALIDAD"
        ' Type 1 marks each line as a partial payment ("ABONO A MENSUALIDAD").
        If tipoab = 1 Then
            Informacion = "ABONO A " & Informacion
        End If
        For gg = 0 To dbpl1.Rows.Count - 1
            Dim Tipo_producto As String = dbpl1.Item(1, gg).Value
            Dim Items_price_Wtax As Double = My_Formati(dbpl1.Item(2, gg).Value, DecTot, 0)

            Dim Items_price As Double
            ' The net price divides the gross price by "1." followed by the rate in two digits.
            ' For a rate of 16, 116 / 1.16 = 100. A rate of 5 gives 1.05, and a rate of 0 gives
            ' 1.00, which leaves the price unchanged.
            Items_price = My_Formati(Items_price_Wtax / Val("1." + Format(Impues_prod, "00")), DecTot, 0)


            ' The item code is "M" plus column 1 of the grid. The description joins the month name
            ' from column 0 with the period, and the net price is passed as both price arguments.
            Pago.AddItemInRows(1, "M" + Tipo_producto, Informacion + " " + dbpl1.Item(0, gg).Value.ToUpper + " Per. " + Lgperiodo.Text, Items_price, Items_price, Tipo_pricetax, "UNI", "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1, Val(Lblidcl.Text), Lgperiodo.Text, lblgalumno.Text, Lblgrado.Text + " " + lblsecc.Text + " " + lblaula.Text, Val(lblIDgrado.Text), 0, 0, 0)

        Next


        ' Type 2 adds a single DIF line for the positive adjustment and passes the adjustment on
        ' to Pago.
        If tipoab = 2 Then
            If lblajuste.Text > 0 Then
                Dim Items_price As Double = My_Formati(lblajuste.Text / Val("1." + Format(Impues_prod, "00")), DecTot, 0)
                Pago.AddItemInRows(1, "DIF", "DIFERENCIA POR AJUSTE MENSUALIDAD Per. " + Lgperiodo.Text, Items_price, Items_price, Tipo_pricetax, "UNI", "NO APLICA", "MENSUALIDAD", "", "", 0, 0, 1, Val(Lblidcl.Text), Lgperiodo.Text, lblgalumno.Text, Lblgrado.Text + " " + lblsecc.Text + " " + lblaula.Text, Val(lblIDgrado.Text), 0, 0, 0)
                Pago.lblDeudaajuste.Text = lblajuste.Text
            End If
        ElseIf tipoab = 3 Then
            Dim rese As Double = 0
            ' Type 3 reads the reservation amount from lblreserva.Tag, where non-numeric means 0.
            ' It is billed against Now_periodo instead of the displayed period.
            If IsNumeric(lblreserva.Tag) Then rese = lblreserva.Tag
            If rese > 0 Then
                Dim Items_price As Double = My_Formati(rese / Val("1." + Format(Impues_prod, "00")), DecTot, 0)
                Pago.AddItemInRows(1, "RES", "ABONO POR RESERVA DE INSCRIPCION " + Now_periodo.ToString, Items_price, Items_price, Tipo_pricetax, "UNI", "NO APLICA", "RESERVA INS", "", "", 0, 0, 1, Val(Lblidcl.Text), Now_periodo.ToString, lblgalumno.Text, Lblgrado.Text + " " + lblsecc.Text + " " + lblaula.Text, Val(lblIDgrado.Text), 0, 0, 0)
                Pago.lblDeudaajuste.Text = lblajuste.Text
            End If


        Else
            ' For other types, a positive payment difference is added to the existing adjustment
            ' and stored; for example, a difference of 20 with an adjustment of 30 stores 50. The
            ' student and periods are reloaded only if that update succeeds.
            If lbldif.Text > 0 Then
                MsgBox("¡Existe una Diferencia de Pago por Ajuste de " + Mone.ToString + " " + lbldif.Text + vbCrLf +
                "Sera agregada Vinculada como Ajuste de Deuda!", MsgBoxStyle.Exclamation, "Deuda Pendiente de Ajuste")
                Dim zx As New Colegios
                Dim res As Boolean = zx.Set_UpdateAjuste(Lblidcl.Text, CDbl(lbldif.Text) + CDbl(lblajuste.Text))
                If res = True Then
                    BuscarAlumno(Lblidcl.Text, 0)
                    MostrarPeriodos(Val(Lblidcl.Text), Lgperiodo.Text, Val(lblIDgrado.Text))
                End If
            End If
        End If
    End Sub


End Class

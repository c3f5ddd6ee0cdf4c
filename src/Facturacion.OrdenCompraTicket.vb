' Prints a purchase-order ticket one page at a time and starts receipt printing through a print
' dialog. OrdendeCompraTicket_legal is a PrintPage handler. It reads layout switches from
' Plt_Opciones, order values from shared fields and line items from Objtt. It keeps its place in
' the shared fields Cory, CorX and ItemsImpresos, so each call picks up where the previous page
' stopped, and it resets them once the totals are printed. RecibosAll asks for a printer, reserves
' a receipt number when none is given, then picks the page handler and sets tipoTicket from the
' requested layout name; OrdendeCompraTicket_legal reads tipoTicket to fix its paper width and
' character limit.
Imports System
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Facturacion

#Region "Variables para FacturasyectaxPrev en Mini Colegios"

    ''' <summary>
    ''' Draws one page of the ticket. The header (title, number, date, supplier, time, seller,
    ''' payment notes) is redrawn on every call, and the items then continue from row ItemsImpresos.
    ''' HasMorePages stays True until the last row has been placed; on that page the totals are
    ''' printed and the shared counters are cleared.
    ''' </summary>
    Private Sub OrdendeCompraTicket_legal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim miNombreDeLetraParaImprimir As String = "Arial" 'Letra en cuestión
        Dim miTipoDeLetraParaImprimir As System.Drawing.Font = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Bold) 'Numero 8 representa el tamaño de letra
        ' sf is right-aligned, so text drawn with it at x = Cortexa ends at that x, which lines
        ' amounts and the order number up against the right edge.
        Dim sf As New StringFormat()
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        sf1.Alignment = StringAlignment.Center
        sf2.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far
        ' The top offset comes from option 17 in steps of 20 units; for example, 3 gives Cory =
        ' 60. The same formula is applied again when another page is requested.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim CantidadCaracteres As Integer = 40
        ' Cortexa is the right edge and CantidadCaracteres is the cap used with Left. tipoTicket 0
        ' gives 280 and 40, tipoTicket 1 gives 190 and 30, and any other value keeps the 280/40
        ' defaults.
        Dim Cortexa As Integer = 230 + 50
        If tipoTicket = 0 Then
            Cortexa = 230 + 50
            CantidadCaracteres = 40
        ElseIf tipoTicket = 1 Then
            Cortexa = 190
            CantidadCaracteres = 30
        End If
        If Plt_Opciones(3) = 1 Then
            ' The title block is optional and returns the Y where it stopped, so everything below
            ' is laid out after it.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, CantidadCaracteres, Cortexa, Val(Plt_Opciones(44)))
        End If
        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 9, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(Left("Orden de Compra # " & PedNum1, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
        End If
        ' Cory advances even when the order number is hidden, so the date line keeps its position.
        Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Left("Fecha: " & FechaEmite1.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
        Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        ' In VB, comparing a String with Nothing treats Nothing as an empty string, so this test
        ' and the similar ones below skip empty values.
        If clinti1.ToString <> Nothing Then
            miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Left("Proveedor", CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
            ev.Graphics.DrawString(Left(clinti1.ToString.ToUpper, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(Left(idpais.ToString & " " & cii1.ToString.ToUpper, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            If diri1.ToString <> Nothing Then
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Left("DIRECCION: " & diri1.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                ' Left keeps 'DIRECCION: ' (11 characters) plus CantidadCaracteres - 11 address
                ' characters, so the second line resumes at position CantidadCaracteres - 10. With
                ' 40 columns, a 45-character address shows characters 1–29 and then 30–45;
                ' anything past the second line is cut.
                If Len(diri1.ToString) > CantidadCaracteres - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, CantidadCaracteres - 10, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    ' Only the font height is added here, because the 2-unit gap was already added
                    ' after the first address line.
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString <> Nothing Then
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                ev.Graphics.DrawString(Left("TELEFONO: " & tili1.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            End If
        End If

        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Regular)
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
        Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)

        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)

        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
        ' And evaluates both sides, so the seller line needs a non-empty name and option 5 set.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Left("Vendedor: " & vendedor1.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        End If

        ev.Graphics.DrawString(Left("Acuerdos y/o Metodos de Pago", CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
        Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        If Transportes1.ToString <> "" Then
            ev.Graphics.DrawString(Left(Transportes1.ToString & " " & CajasBulticos1.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        End If

        If NdetallesExtras.ToString <> "" Then
            ev.Graphics.DrawString(Left(NdetallesExtras.ToString, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        End If

        Dim rec As New Rectangle(0, Cory, Cortexa, 5)
        If Plt_Opciones(58) = 1 Then
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, Cortexa, Cory)
        End If
        Cory += 2
        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
        Dim v1 As String = "DESCRIPCION"
        ev.Graphics.DrawString(v1, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("COSTOS " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
        End If

        Cory += 2 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
        miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
        rec = New Rectangle(0, Cory, Cortexa, 5)
        ' This rule under the column headings is drawn whatever option 58 says, unlike the other
        ' separators.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, Cortexa, Cory)
        Cory += 2

        ' Rows are read by index from ItemsImpresos up to and including maximoTotal, so
        ' maximoTotal is the last row index, not a count. Each item takes two lines, or three when
        ' its description wraps.
        While ItemsImpresos <= maximoTotal
            Dim Desc_item As String = ""
            ' Column 1 is put in front of the description only when option 27 is set.
            If Plt_Opciones(27) = 1 Then
                Desc_item = Objtt.Item(1, ItemsImpresos).Value & " "
            End If
            Dim texto As String = Desc_item & Objtt.Item(2, ItemsImpresos).Value
            ' The first item line holds columns 0 and 6, then ' X ', the currency and the column 3
            ' value passed through LTmonedaCH and My_Formati with DecTot decimals.
            Dim Det1 As String = " " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)
            ev.Graphics.DrawString(Det1, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            ' The description leaves 14 characters for the right-aligned amount, so li is 26 on
            ' 40-column paper and 16 on 30-column paper. Padding with Space before Left gives a
            ' fixed width even for short text.
            Dim li As Short = CantidadCaracteres - 14
            Dim texto1 As String = Left(texto + Space(li), li)
            ev.Graphics.DrawString(texto1, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            Dim ponpor1 As String = Objtt.Item(10, ItemsImpresos).Value & "%"
            ' The right-aligned value comes from column 6, converted and formatted the same way,
            ' followed by column 10 and a percent sign.
            Dim Represa As String = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(6, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1) & ponpor1
            ev.Graphics.DrawString(Represa, miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
            ' Overflow goes to an extra line that starts at character li + 1. With li = 26, a
            ' 35-character description prints characters 1–26 and then 27–35.
            If texto.Length > li Then
                Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(texto, li + 1, CantidadCaracteres), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            End If
            Cory += 5 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            ItemsImpresos += 1
            ' The bottom check runs after an item has been drawn, so the last item on a page can
            ' run past the margin. The counter has already moved on, so the next page starts with
            ' the following row.
            If Cory >= ev.MarginBounds.Bottom Or ItemsImpresos > maximoTotal Then
                Exit While
            End If
        End While
        ' When the counter has passed maximoTotal, the totals are printed and the job ends.
        ' Otherwise another page is requested.
        If Not (ItemsImpresos <= maximoTotal) Then
            rec = New Rectangle(0, Cory, Cortexa, 5)
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, Cortexa, Cory)
            End If
            Cory += 1
            If Plt_Opciones(4) = 1 Then
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Bold) ' Numero 8 representa el tamaño de letra
                ' After the loop, ItemsImpresos equals maximoTotal + 1, which is the row count
                ' when printing began at row 0.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                Cory += 5 + miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            End If

            If CuponDesco.ToString <> "" Then
                ' The coupon text is capped at 90 characters, not at CantidadCaracteres.
                ev.Graphics.DrawString(Left(CuponDesco.ToString, 90), miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            End If

            ' Every money line below, down to the amount in words, appears only when option 55 is
            ' set. Each one pairs a bold 7-point label on the left with an 8-point value
            ' right-aligned at Cortexa.
            If Plt_Opciones(55) = 1 Then
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)

                ' The discount and surcharge lines print only for positive amounts, and their
                ' labels carry the percentages prdes1 and prRec1.
                If Tot_Desc1 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                End If
                If Tot_Recargo1 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                End If
                If be > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                End If

                ' Each of the three rate slots prints its base (b1, b2 or b3) and its tax amount
                ' only when the tax amount is above zero. The label uses IVApais and that slot's
                ' rate.
                If i1 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)

                End If
                If i2 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)

                End If
                If i3 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)

                End If
                ' The fourth slot prints only a base, is gated on that base, and takes its label
                ' from DevTaxNameSTR(4).
                If b4 > 0 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                End If
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Bold) ' Numero 8 representa el tamaño de letra
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
                miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 8, FontStyle.Regular) ' Numero 8 representa el tamaño de letra
                ' The grand total is read from montoApagar1; it is not summed from the lines
                ' above.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), DecTot, 1), miTipoDeLetraParaImprimir, Brushes.Black, Cortexa, Cory, sf)
                Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
                If Plt_Opciones(58) = 1 Then
                    ev.Graphics.DrawLine(Pens.Black, CorX, Cory, Cortexa, Cory)
                End If
                Cory += 2

                If Plt_Opciones(2) = 1 Then
                    miTipoDeLetraParaImprimir = New Font(miNombreDeLetraParaImprimir, 7, FontStyle.Regular)
                    Dim recCa As New Rectangle(CorX, Cory, Cortexa, miTipoDeLetraParaImprimir.GetHeight(ev.Graphics) * 2)
                    ' The amount in words is built from the same converted total, formatted with
                    ' flag 0 instead of 1, and drawn at the x given by option 24. Two line heights
                    ' are reserved for it.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), DecTot, 0)), miTipoDeLetraParaImprimir, Brushes.Black, Plt_Opciones(24), Cory)
                    Cory += miTipoDeLetraParaImprimir.GetHeight(ev.Graphics) * 2
                End If
            End If

            ' Option 21 moves the closing dash down by that many line heights, so the paper runs
            ' on past the last text line.
            Cory += Val(Plt_Opciones(21)) * miTipoDeLetraParaImprimir.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", miTipoDeLetraParaImprimir, Brushes.Black, CorX, Cory)
            ' Clearing the counter and the coordinates lets the next print job start again at row
            ' 0 at the top of the page.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            CorX = 0
            ' Continuation pages restart at the same top offset. ItemsImpresos is kept, so the
            ' next call resumes with the next row.
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' LA INFORMACION DE UTILIZA DE ACUERDO A MI ORDEN DE PRODUCCIÓN
    ''' </summary>
    Public Function RecibosAll(TipodePrintin As String, NroRecibo As Integer, alldata As Object) As Boolean
        ' The caller's number and data go into shared fields before the dialog is shown. A zero
        ' number is replaced by a newly reserved one only after the user confirms.
        NreciboX = NroRecibo
        TemporalObject = alldata
        Dim numeroReservado As Boolean = False
        ' The function returns True once the document has been printed. On a cancelled dialog no
        ' Return is reached, so it yields the default False, as it does after any exception.
        Try
            Dim doc = New PrintDocument()
            Dim ps = New PageSettings()
            Dim PPview = New PrintPreviewDialog()
            Dim printDialog As New PrintDialog()
            printDialog.UseEXDialog = True
            doc.DefaultPageSettings = ps
            printDialog.Document = doc
            ' ShowDialog blocks until the user confirms or cancels, and nothing is reserved or
            ' printed on cancel.
            Dim Result As DialogResult = printDialog.ShowDialog()
            printDialog.Dispose() : PPview.Dispose()
            If Result = System.Windows.Forms.DialogResult.OK Then
                If NroRecibo = 0 Then
                    ' The number is reserved only after OK, so cancelling never uses one up.
                    ' numeroReservado records that the number must be released if printing fails.
                    NreciboX = AumentarNumbers("g"c)
                    numeroReservado = True
                End If
                ' The layout name chooses both the PrintPage handler and tipoTicket, with each
                ' ticket family offered in a 0 width and a 1 width. Any other name uses
                ' RecibosHojaCarta and leaves tipoTicket at its previous value.
                If TipodePrintin = "Ticket" Then
                    tipoTicket = 0
                    AddHandler doc.PrintPage, AddressOf RecibosTicketBest
                ElseIf TipodePrintin = "Ticket Mini" Then
                    tipoTicket = 1
                    AddHandler doc.PrintPage, AddressOf RecibosTicketBest
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    tipoTicket = 0
                    AddHandler doc.PrintPage, AddressOf RecibosTicketSF
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    tipoTicket = 1
                    AddHandler doc.PrintPage, AddressOf RecibosTicketSF
                Else
                    AddHandler doc.PrintPage, AddressOf RecibosHojaCarta
                End If
                ' StandardPrintController prints without the page-progress window that
                ' PrintDocument shows by default.
                doc.PrintController = New StandardPrintController()
                ' Print raises PrintPage for every page before it returns, so an exception thrown
                ' while drawing reaches the Catch below.
                doc.Print()
                Return True
            End If
        Catch ex As Exception
            ' When the number was reserved here, it is released again so that a
            ' failed print does not consume it. A number passed in by the caller is left
            ' untouched.
            If numeroReservado Then
                Call DisminuirNumbers("g"c)
            End If
            MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try
    End Function

End Class

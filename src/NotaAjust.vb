' Lets the user add custom adjustment lines to a credit note against an invoice. On load it puts
' the currency on the total labels and fills the tax combo with only the rates above zero, or
' locks it to exempt for non-contributors. Each edit of quantity or price recalculates a gross
' line total through cuentalocal, and Enter moves focus from the description to the tax, quantity
' and price boxes and then the add button. Button1 validates the line, removes tax from the price,
' appends a row to Emisiones.Db2, has Emisiones re-sum the note, copies that total into Label8 and
' clears the inputs through nuevo.
Option Strict Off
Public Class NotaAjust


    Private Sub NotaAjust_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label4.Text = "Total " & Mone.ToString
        label6.Text = "Total Factura " & Mone.ToString
        Label10.Text = IVApais.ToString
        Label12.Text = "Precio Unitario " & Mone.ToString
        ' The combo is rebuilt only while enabled, and a rate of zero or less gets no entry.
        If cmbiva.Enabled = True Then
            cmbiva.Items.Clear()
            If Iva1 > 0 Then cmbiva.Items.Add("IVA1")
            If Iva2 > 0 Then cmbiva.Items.Add("IVA2")
            If Iva3 > 0 Then cmbiva.Items.Add("IVA3")
            Dim primero As Boolean = False
            ' Non-contributors get the fixed text "EXENTO" with the combo disabled, which Button1
            ' later treats as a zero rate.
            If IsContribuyente = False Then cmbiva.Text = "EXENTO" : cmbiva.Enabled = False
        End If

        Label9.Text = ""
    End Sub

    Private Sub NotaAjust_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub
    Private Sub tx2_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If Not (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c) Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Button1.Focus()
        End If
    End Sub
    Private Sub tx1_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmbiva.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The form is closed and then disposed, so it cannot be shown again.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then

            MsgBox("¡Debe especificar el detalle del Ajuste!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Nota de credito personalizada")

            Exit Sub
        End If
        ' Rejects a line that would push the note past the invoice. For example, with an invoice
        ' of 100, a note already at 80 and a new gross line of 30, 110 > 100 is refused. The check
        ' uses the gross line total, before tax is removed.
        If CDbl(lbltot1.Text) + CDbl(Label8.Text) > CDbl(Label5.Text) Then
            MsgBox("¡El total de la Nota de credito es superior a la factura!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Nota de credito personalizada")
            Exit Sub
        End If

        cuentalocal()
        Dim ptges As Double
        Dim TotaliGenerico As Double
        ' Any other combo text, including "EXENTO", leaves ptges at its default 0, which gives a
        ' divisor of 1.0000.
        If cmbiva.Text = "IVA1" Then ptges = Iva1
        If cmbiva.Text = "IVA2" Then ptges = Iva2
        If cmbiva.Text = "IVA3" Then ptges = Iva3
        ' esto puede cambiar 0, para un nuevo tipo de IGV
        If cmbiva.Text = "0" Then ptges = 0

        If TextBox1.Text = "" Then Exit Sub
        If Not IsNumeric(TXTCANT.Text) Then Exit Sub
        If Not IsNumeric(TXTPRECIO.Text) Then Exit Sub
        ' Option Strict Off lets these strings compare with numbers. A price with zero quantity is
        ' refused, but zero for both is allowed as a description-only line.
        If TXTPRECIO.Text > 0 And TXTCANT.Text = 0 Then MsgBox("¡No puede establecer un precio sin cantidad!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cantidad Invalida") : Exit Sub
        Dim preciototal As Double
        Dim total As Double
        ' The unit price is rounded to DecTot decimals both before and after the tax is removed.
        preciototal = My_Formati(CDbl(TXTPRECIO.Text), DecTot, 0)
        ' Strips the tax from the price. The rate is formatted as "00.00", any comma or dot is removed
        ' and "1." is put in front, so Val gives the divisor. For example, a rate of 12 gives a
        ' divisor of 1.12, so a price of 112 becomes 100 net. This only works for rates from 0 to
        ' 99.99.
        preciototal = My_Formati(preciototal / Val("1." & Replace(Replace(Format(ptges, "00.00"), ",", ""), ".", "")), DecTot, 0)
        ' The net line total is the net unit price times the quantity, rounded again. For example,
        ' 100 net × 3 gives 300.
        total = My_Formati(preciototal * CDbl(TXTCANT.Text), DecTot, 0)
        ' The values are positional and must match the column order of Db2. The net total appears
        ' in both the fifth and twelfth positions.
        Emisiones.Db2.Rows.Add(TXTCANT.Text, "SERVICIO", TextBox1.Text.ToUpper, preciototal, total, cmbiva.Text, "UNI", "servicio", "Nota de Credito", "NDC", "", total, False, 1, "", 0, 0, 0, "", "", 0, 0)
        Emisiones.AutosumaNotaCredito()
        ' Label8 takes the re-summed note total, so the next limit check includes this line.
        Label8.Text = Emisiones.LblTotalNota.Text
        nuevo()
    End Sub
    ''' <summary>
    ''' Non-numeric quantity or price counts as 0. lbltot1 shows the gross product, for example 3 ×
    ''' 112 = 336.
    ''' </summary>
    Private Sub cuentalocal()
        Dim Serv As Double
        Dim total As Double

        If IsNumeric(TXTCANT.Text) = True Then Serv = CDbl(TXTCANT.Text)
        If IsNumeric(TXTPRECIO.Text) = True Then total = CDbl(TXTPRECIO.Text)
        lbltot1.Text = My_Formati(Serv * total, DecTot, 0)
        If Serv = 0 And total = 0 Then
            lblservicial.Text = "Solo Descripción"
        Else
            lblservicial.Text = "Producto de Servicio"
        End If
    End Sub


    Private Sub TXTCANT_TextChanged(sender As Object, e As EventArgs) Handles TXTCANT.TextChanged
        cuentalocal()
    End Sub

    Private Sub TXTPRECIO_TextChanged(sender As Object, e As EventArgs) Handles TXTPRECIO.TextChanged
        cuentalocal()
    End Sub

    Private Sub ComboBox1_GotFocus(sender As Object, e As EventArgs) Handles cmbiva.GotFocus

    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbiva.KeyPress
        ' Every key except Enter is discarded, so a rate can only be picked from the list.
        Select Case e.KeyChar
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            TXTCANT.Focus()
        End If

    End Sub

    Private Sub ComboBox1_LostFocus(sender As Object, e As EventArgs) Handles cmbiva.LostFocus

    End Sub

    Private Sub TXTCANT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTCANT.KeyPress
        ' Separators go through Cambiadecimales, and any key other than a digit, backspace, Enter,
        ' comma or dot is discarded by setting it to character 0.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If Not (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c) Then
            e.KeyChar = ChrW(0)
        End If

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            TXTPRECIO.Focus()
        End If
    End Sub
    Private Sub TXTprecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTPRECIO.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If Not (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c) Then
            e.KeyChar = ChrW(0)
        End If

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Button1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clearing quantity and price fires their TextChanged handlers, so cuentalocal resets lbltot1
    ''' to 0 and the label to "Solo Descripción". The tax choice is kept.
    ''' </summary>
    Sub nuevo()

        TextBox1.Text = ""
        TextBox1.Text = ""
        TXTCANT.Text = ""
        TXTPRECIO.Text = ""

        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmbiva.Focus()
        End If
    End Sub
End Class

' Computes a 3 percent IGTF surcharge into the totals labels, moves keyboard focus between the
' customer fields, and starts customer lookup and invoicing on a payment form. CheckIGTF parses
' and rewrites label text, so lbltotalsuma, lblespecial, lblinternacional and lbltipodevenTa must
' hold valid values before it runs. Enter in the tax-ID box calls localizaA1, which searches only
' while sieditar is set and then clears that flag.
Imports Colegios.ModMain
Imports TfhkaNet
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Colegios.clsdescarga
Imports Colegios.VB6.Support
Imports FiscalPrinterTest
Imports VmaxComVe

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    Dim nlimit As Integer = 0

    Dim ListadosProd As Prod_listados = New Prod_listados

    Dim sipalivvoscobro As Boolean = False
    Dim sieditar As Boolean = False 'bandera para saber si estoy editando o consultando

    Friend AlertadePagoPrevio As Byte = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub CheckIGTF()
        ' is agente de retension de iva
        'and nacional
        If IsAgenteRetIva = True And MyCodeCountry = 862 Then

            ' Reset first, so every early Exit Sub below leaves a zero surcharge and a final total
            ' equal to the plain sum.
            Me.lblcaligtf.Text = My_Formati(0.0#, DecTot, 1)
            Me.lbltotigtf.Text = My_Formati(0.0#, DecTot, 1)
            Me.lblfinal.Text = Me.lbltotalsuma.Text
            Dim b_calcularigtf As Short = 0

            ' For cash sales the base is the amount in the special and international columns.
            ' Other sale types replace it with the whole final total, and only when the checkbox
            ' is ticked.
            Dim nbase As Double = CDbl(Me.lblespecial.Text) + CDbl(Me.lblinternacional.Text)
            If lbltipodevenTa.Text = "Venta de Contado" Then
                If rbmultiple.Checked = True And lbltipodevenTa.Text = "Venta de Contado" Then
                    b_calcularigtf = 1 'caulcular en medios de pago
                End If
            Else
                If Me.chkcalcularigt.CheckState = CheckState.Unchecked Then Exit Sub
                nbase = CDbl(Me.lblfinal.Text)
            End If

            If nbase = 0 Then Exit Sub
            Me.lblcaligtf.Text = My_Formati(CDbl(Me.lblfinal.Text), DecTot, 1)
            Me.lbltotigtf.Text = My_Formati(0.0#, DecTot, 1)
            Dim nigtf As Double = CDbl(Me.lblcaligtf.Text)
            Dim impuesto_igtf As Double = 3
            ' Multiple-payment cash sales are charged on the smaller of the base and the total,
            ' floored at zero. For example, a total of 1000 with 200 plus 100 gives a base of 300,
            ' a tax of 9 and a final of 1009.
            If b_calcularigtf = 1 Then
                Dim bs_base As Double = nbase
                If nbase > nigtf Then bs_base = nigtf

                If bs_base < 0 Then bs_base = 0.0
                Me.lblcaligtf.Text = My_Formati(bs_base, DecTot, 1)
                Me.lbltotigtf.Text = My_Formati(bs_base * impuesto_igtf / 100, DecTot, 1)

                Me.lblfinal.Text = My_Formati(CDbl(Me.lbltotalsuma.Text) + CDbl(Me.lbltotigtf.Text), DecTot, 1)
            Else 'lo calculo con la base imponible
                ' Otherwise the whole total is taxed, so a total of 1000 gives a tax of 30 and a
                ' final of 1030.
                Me.lblcaligtf.Text = My_Formati(CDbl(Me.lbltotalsuma.Text), DecTot, 1)
                Me.lbltotigtf.Text = My_Formati(nigtf * impuesto_igtf / 100, DecTot, 1)

                Me.lblfinal.Text = My_Formati(CDbl(Me.lbltotalsuma.Text) + CDbl(Me.lbltotigtf.Text), DecTot, 1)

            End If

            '====para mostrar equivalencia

            InformaCambioOtrasMonedas()

        End If

    End Sub

    Private Sub txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = Chr(13) Then
            btncash.Focus()

        End If
    End Sub

    Private Sub txttelefcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttelcaja.KeyPress
        ' Enter moves focus from phone to email, and from email to the cash button.
        If e.KeyChar = Chr(13) Then
            txtemail.Focus()
        End If
    End Sub

    Private Sub cmddel_Click(sender As Object, e As EventArgs) Handles cmddel.Click
        db1.Rows.Clear()
        Me.Close()
    End Sub

    Private Sub txtrifcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrifcaja.KeyPress
        Dim acepta As Boolean = False

        Select Case e.KeyChar
            ' Digits, Backspace, Enter and hyphen pass, and ASCII letters pass through the empty
            ' branches. Any other key is replaced with Chr(0) so the box ignores it.
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), "-"
                acepta = True
        End Select

        If acepta = True Then
            'pasa
        ElseIf e.KeyChar >= "a" And e.KeyChar <= "z" Then
        ElseIf e.KeyChar >= "A" And e.KeyChar <= "Z" Then

        Else
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = Chr(13) Then
            localizaA1()
        End If

    End Sub

    Public Sub localizaA1()
        ' Clearing sieditar after a lookup keeps a repeated Enter from searching again until
        ' editing is re-enabled.
        If Me.sieditar = False Then Exit Sub

        If Me.txtrifcaja.Text = "" Then
            LimpiarCliente()
            Exit Sub
        End If

        BuscarQuienfacturar(Me.txtrifcaja.Text, True, Me.cmbfacturaA.Text)
        Me.sieditar = False
        Me.txtnombrecaja.Focus()

    End Sub

    Private Sub cmdfact_Click(sender As Object, e As EventArgs) Handles cmdfact.Click
        FacturarLegal(0)
    End Sub
End Class

' Prepares a form for moving current-period payment and debt data to a per-month layout. On load
' it fills the window with a notice panel and shows the current period. Diseñarmes lays out twelve
' rows starting from the period's first month, naming each row's label and tagging its three text
' boxes with the calendar month they hold. ReasignarPrecios copies one amount down the later rows
' of a column, and the key handlers limit entry to numbers while Enter walks focus down the tc
' column.
Imports MySql.Data.MySqlClient
Partial Public Class act_deuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panel1 is made visible and docked to fill, so the migration notice covers the form before
    ''' any grid is used.
    ''' </summary>
    Private Sub act_deuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.Visible = True
        Panel1.Dock = DockStyle.Fill
        lblmuestra.Text = "Para un mejor control sobre los Pago y los constantes aumentos dentro de un mismo periodo escolar se actualizó el formato de Pago y deudas,por lo que es necesario migrar toda la informción de pago del periodo actual al nuevo esquema " & vbCrLf & vbCrLf & "Importante: Las deudas anteriores se actualizarán al nuevo formato y las cuentas anteriores una vez migradas se eliminarán,este proceso es irreversible asegurese de definir correctamente los parametros y los costos de cada mes."

        ' Label3 shows Now_periodo as text, so the user can see which period the migration will
        ' act on.
        Label3.Text = Now_periodo.ToString

    End Sub
    ''' <summary>
    ''' Rows are matched by name suffix: row n uses label "l"+n and text boxes "tc"+n, "ta"+n and
    ''' "tb"+n. Their Tags carry the calendar month behind the prefix "a", "b" or "c".
    ''' </summary>
    Private Sub Diseñarmes()
        ' The starting month comes from PeriodoIniciaEn. With 9, rows 1 to 4 get months 9 to 12,
        ' row 5 wraps to month 1 and row 12 ends on month 8. Row 5's boxes therefore get the Tags
        ' "a1", "b1" and "c1".
        Dim numMes As Integer = PeriodoIniciaEn
        Dim inicon As Integer = 1
        Dim labelB As String

        Do
            labelB = "l" & inicon

            ' Each pass rescans every control in grp1, so a control outside that group is never
            ' labelled or tagged.
            For Each ctl As System.Windows.Forms.Control In Me.grp1.Controls


                If TypeOf ctl Is Label Then
                    Dim ls As Label = CType(ctl, Label)

                    If ls.Name = labelB Then
                        ls.Text = Dev_Mes(numMes)
                    End If

                End If
                If TypeOf ctl Is TextBox Then

                    Dim tx As TextBox = CType(ctl, TextBox)

                    If tx.Name = "tc" & inicon Then
                        tx.Tag = "a" & numMes
                    ElseIf tx.Name = "ta" & inicon Then
                        tx.Tag = "b" & numMes
                    ElseIf tx.Name = "tb" & inicon Then
                        tx.Tag = "c" & numMes
                    End If
                End If

            Next
            ' December wraps back to January, so a period that starts mid-year still covers twelve
            ' consecutive months.
            If numMes = 12 Then
                numMes = 1
            Else
                numMes += 1
            End If
            inicon += 1
        Loop While inicon <= 12

    End Sub

    ''' <summary>
    ''' Copies elvalo into the text boxes named tl plus each row index after inicio. For example,
    ''' inicio 3, tl "tc" and value 50 fill tc4 through tc12 with 50. The Double is converted to
    ''' text by the assignment.
    ''' </summary>
    Private Sub ReasignarPrecios(ByVal inicio As Integer, ByVal elvalo As Double, ByVal tl As String)
        ' Runs only while modifi is True, so the caller must set that flag before each copy.
        If modifi = False Then Exit Sub
        ' Row 12 has no later rows, so there is nothing to copy.
        If inicio > 11 Then
            Exit Sub
        End If
        Dim itempre As Integer
        Dim labelB As String


        For itempre = inicio + 1 To 12
            labelB = tl & itempre
            Try
                For Each ctl As System.Windows.Forms.Control In Me.grp1.Controls

                    If TypeOf ctl Is TextBox Then
                        Dim tx As TextBox = CType(ctl, TextBox)
                        If tx.Name = labelB Then
                            tx.Text = elvalo


                        End If
                    End If

                Next
                ' After this, a further call does nothing until the flag is set again. The current
                ' loop still runs to row 12, because the flag is checked only on entry.
                modifi = False
            Catch ex As Exception
                Exit For


            End Try

        Next

    End Sub
    ''' <summary>
    ''' Enter here moves focus to tc1, the first row's tc box.
    ''' </summary>
    Private Sub txtcostoinscribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostoinscribe.KeyPress
        ' Both separators are passed through Cambiadecimales, and the returned code becomes the
        ' new key.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Only backspace, Enter, comma, period and digits pass. Setting KeyChar to Chr(0) discards
        ' any other key.
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Enter is tested after the filter, which lets Chr(13) through, so focus still moves.
        If e.KeyChar = Chr(13) Then
            tc1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter as txtcostoinscribe. Each tc handler sends Enter on to the next row, from tc1 to
    ''' tc2 up to tc9 to tc10.
    ''' </summary>
    Private Sub tc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc1.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc2.Focus()
        End If
    End Sub

    Private Sub tc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc3.Focus()
        End If
    End Sub

    Private Sub tc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The allowed keys match the other handlers; only the order of the cases differs.
    ''' </summary>
    Private Sub tc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), "0" To "9", Chr(46)
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc5.Focus()
        End If
    End Sub

    Private Sub tc5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The handler is wired through Handles tc6.KeyPress, so its lower-case name does not affect
    ''' the wiring.
    ''' </summary>
    Private Sub tc6_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc6.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc7.Focus()
        End If
    End Sub

    Private Sub tc7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc7.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc8.Focus()
        End If
    End Sub

    Private Sub tc8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc8.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc9.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in tc9 passes focus to tc10.
    ''' </summary>
    Private Sub tc9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc9.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(44), Chr(46), "0" To "9"
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            tc10.Focus()
        End If
    End Sub

End Class

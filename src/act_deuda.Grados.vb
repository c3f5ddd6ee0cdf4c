' Restricts a group of text boxes to numeric input and fills a list box with the grades read from
' the database. Each KeyPress handler sends a typed period or comma through Cambiadecimales and
' then overwrites any key that is not a digit, comma, period, Backspace or Enter. On Enter it
' moves focus to the next box, so tc10 to tc12, tb1 to tb12 and ta1 to ta12 form three keyboard
' chains. ListarGrados reads the ggrado column through the shared CoN, MyCommand, MyAdapter and
' MyData fields and shows one item per row. Only when rows come back does it call CalcularPasos,
' which sets pasos from CHKtodos and the list and writes the step caption from pasoshechos.
Imports MySql.Data.MySqlClient
Partial Public Class act_deuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters keys for tc10, and all the handlers below follow the same pattern. The separator
    ''' swap comes before the filter, so the character that is tested is the one Cambiadecimales
    ''' returned. If that code is neither a comma nor a period, the filter overwrites it as well.
    ''' </summary>
    Private Sub tc10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc10.KeyPress
        ' Or evaluates both comparisons, which is harmless here because both only read e.KeyChar.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' The first Case arm is empty on purpose: an allowed key falls through unchanged.
        ' Backspace must be listed, or editing keys typed into the box would be overwritten. Enter
        ' must be listed, or the focus move below would never see it.
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                ' The key is rewritten rather than cancelled through e.Handled, so the box
                ' receives a replacement character in place of the rejected one.
                e.KeyChar = ""
        End Select
        ' Runs after the filter, which leaves a carriage return as it is, so Enter in tc10 moves
        ' the caret on to tc11. e.Handled is left unset here too.
        If e.KeyChar = ControlChars.Cr Then tc11.Focus()
    End Sub
    ''' <summary>
    ''' Same filter as tc10. On Enter, focus moves on to tc12.
    ''' </summary>
    Private Sub tc11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc11.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tc12.Focus()
    End Sub
    ''' <summary>
    ''' tc12 ends the first chain. On Enter it calls Focus on itself, so the caret stays in tc12.
    ''' </summary>
    Private Sub tc12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc12.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tc12.Focus()
    End Sub
    ''' <summary>
    ''' tb1 starts the second chain. On Enter it passes focus to tb2, and each tbN after it passes
    ''' to tbN+1 up to tb12.
    ''' </summary>
    Private Sub tb1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb2.Focus()
    End Sub
    Private Sub tb2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb3.Focus()
    End Sub
    Private Sub tb3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb3.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb4.Focus()
    End Sub
    ''' <summary>
    ''' Middle of the tb chain. A Backspace or digit typed here is kept, and Enter moves on to tb5.
    ''' </summary>
    Private Sub tb4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb4.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb5.Focus()
    End Sub
    Private Sub tb5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb5.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb6.Focus()
    End Sub
    Private Sub tb6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb6.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb7.Focus()
    End Sub
    Private Sub tb7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb7.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb8.Focus()
    End Sub
    Private Sub tb8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb8.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb9.Focus()
    End Sub
    Private Sub tb9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb9.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb10.Focus()
    End Sub
    Private Sub tb10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb10.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb11.Focus()
    End Sub
    Private Sub tb11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb11.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb12.Focus()
    End Sub
    ''' <summary>
    ''' tb12 ends the second chain. On Enter it focuses itself rather than a further box.
    ''' </summary>
    Private Sub tb12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb12.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then tb12.Focus()
    End Sub
    ''' <summary>
    ''' ta1 starts the third chain. Each taN hands focus to taN+1 on Enter, the same way as the tb
    ''' boxes.
    ''' </summary>
    Private Sub ta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta2.Focus()
    End Sub
    Private Sub ta2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta3.Focus()
    End Sub
    Private Sub ta3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta3.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta4.Focus()
    End Sub
    Private Sub ta4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta4.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta5.Focus()
    End Sub
    Private Sub ta5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta5.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta6.Focus()
    End Sub
    Private Sub ta6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta6.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta7.Focus()
    End Sub
    Private Sub ta7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta7.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta8.Focus()
    End Sub
    Private Sub ta8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta8.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta9.Focus()
    End Sub
    Private Sub ta9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta9.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta10.Focus()
    End Sub
    Private Sub ta10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta10.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta11.Focus()
    End Sub
    Private Sub ta11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta11.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta12.Focus()
    End Sub
    ''' <summary>
    ''' ta12 ends the third chain. As with tc12 and tb12, Enter keeps focus in the same box.
    ''' </summary>
    Private Sub ta12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ta12.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ta12.Focus()
    End Sub
    ''' <summary>
    ''' Reloads ListBox1 from the Grados_todos table. It relies on the module-level connection,
    ''' command, adapter and table objects, so it must not run while another routine is using them.
    ''' </summary>
    Private Sub ListarGrados()
        ' If ConectaLe reports failure, the routine returns before touching the list, so the
        ' previous items and caption stay on screen.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        ListBox1.Items.Clear()
        ' The caption is reset without a count first, so an empty or failed load never shows a
        ' stale number.
        grp2.Text = "Grados Listados "
        ' A new DataTable is used so that rows from an earlier Fill are not added again to this
        ' result.
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The ascending sort on ggrado sets the order of ListBox1. That order decides which grade
        ' CalcularPasos shows as the first one.
        MyCommand.CommandText = "select ggrado from Grados_todos order by ggrado asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' With zero rows the list stays empty and CalcularPasos is skipped. That matters
            ' because CalcularPasos reads Items(0) when CHKtodos is unchecked.
            If MyData.Rows.Count = 0 Then
                ListBox1.Items.Clear()
                CN_Close(CoN)
            Else
                Dim i As Integer
                ' Holds the last row index. With 0 rows it would be -1, but that case is handled
                ' above.
                Dim contador As Integer = MyData.Rows.Count - 1
                For i = 0 To contador
                    ListBox1.Items.Add(MyData.Rows(i).Item("ggrado").ToString)
                Next
                ' After a VB For loop ends, i is one past the upper bound, so it equals the row
                ' count. For example, 3 rows give contador = 2, the loop runs for i = 0, 1 and 2
                ' and exits with i = 3, and the caption reads "Grados Listados 3".
                grp2.Text = "Grados Listados " & i
                CN_Close(CoN)
                ' The connection is closed before CalcularPasos runs, and CalcularPasos only reads
                ' the list box, not the database.
                CalcularPasos()
            End If

        Catch ex As Exception
            ' Any error from Fill or from reading a row is swallowed after the connection is
            ' closed. ListBox1 may then hold only the rows added before the failure, and
            ' CalcularPasos is not called.
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared pasos count and the two labels. It has no access modifier, so other code can
    ''' call it directly. Callers must make sure ListBox1 has at least one item when CHKtodos is
    ''' unchecked, or Items(0) throws.
    ''' </summary>
    Sub CalcularPasos()
        If CHKtodos.CheckState = CheckState.Checked Then
            pasos = 1
            Label11.Text = "Todos"
        Else
            ' Otherwise each listed grade is one step. For example, 4 grades with pasoshechos = 0
            ' give pasos = 4 and a caption of "Paso 0 de 4".
            pasos = ListBox1.Items.Count
            ' Shows the first grade in the sorted list, which is the smallest ggrado returned by
            ' ListarGrados.
            Label11.Text = ListBox1.Items(0)
        End If
        ' pasoshechos is not changed here. The caption only shows its current value against the
        ' newly computed total.
        Label10.Text = "Paso " & pasoshechos & " de " & pasos
    End Sub


End Class

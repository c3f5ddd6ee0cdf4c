Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the local option checkboxes from nfopt.dat, the file Conf_Opt_local_Save writes, and
    ''' calls Opt_default instead when the file does not exist. Values are first read into Sarr in
    ''' file order and only then copied to the boxes, so the box order here must match the line
    ''' order in Save exactly, including the skipped slot and the chl50e and Chl51e pair.
    ''' </summary>
    Private Sub Conf_Opt_local_Open()
        Dim ruta As String
        ' Conf_Opt_local_Save builds the same path from RutaLocal and EmpFolder, so a change to
        ' one path must be made to the other or saved options are no longer found.
        ruta = ModMain.RutaLocal.ToString() + ModMain.EmpFolder & "Data\nfopt.dat"
        If My.Computer.FileSystem.FileExists(ruta) = False Then
            Opt_default()
        Else 'leer archivo
            ' Holds 102 values (0 to 101), and Save writes 93 lines. A file with more than 102
            ' lines runs past the array, so the Catch falls back to defaults. A shorter file
            ' leaves the missing slots at 0.
            Dim Sarr(101) As Int16
            ' Counts the lines read. After the loop it is reset to 0 and reused as the slot index
            ' for the assignments.
            Dim conta As Integer
            ' FreeFile returns a file number not currently in use for this read.
            Dim unidad As Int16 = FreeFile()
            Try
                FileOpen(unidad, ruta, OpenMode.Input)
                ' Val returns a Double, and a stored number above 32767 does not fit the Int16
                ' slot, so it throws and ends in the Catch like any other read error.
                While Not EOF(unidad)
                    ' Each saved line starts with a one-character marker. Mid from position 2
                    ' drops it and Val reads the number, giving 0 for an empty or non-numeric
                    ' rest. Values are matched to boxes only by their position.
                    Sarr(conta) = Val(Mid(LineInput(unidad), 2))
                    conta += 1
                End While
                ' The file is closed before any box is touched, so the assignments below work only
                ' on the array.
                FileClose(unidad)

                'opciones generales
                conta = 0
                ' CheckState takes the stored number directly: 0 is Unchecked, 1 Checked and 2
                ' Indeterminate. Any other number makes the CheckState setter throw, which lands
                ' in the Catch and resets to defaults.
                chl1.CheckState = Sarr(conta)
                conta += 1
                chl2.CheckState = Sarr(conta)
                conta += 1
                chl3.CheckState = Sarr(conta)
                conta += 1
                'conf practivacion impresora local
                conta += 1
                chl5.CheckState = Sarr(conta)
                conta += 1
                chl6.CheckState = Sarr(conta)
                conta += 1
                chl7.CheckState = Sarr(conta)
                conta += 1
                chl8.CheckState = Sarr(conta)
                conta += 1
                chl9.CheckState = Sarr(conta)
                'conf caja
                conta += 1
                chl10.CheckState = Sarr(conta)
                conta += 1
                chl11.CheckState = Sarr(conta)
                conta += 1
                chl12.CheckState = Sarr(conta)
                conta += 1
                chl13.CheckState = Sarr(conta)
                conta += 1
                chl14.CheckState = Sarr(conta)
                conta += 1
                chl15.CheckState = Sarr(conta)
                conta += 1
                chl16.CheckState = Sarr(conta)
                conta += 1
                chl17.CheckState = Sarr(conta)
                conta += 1
                chl18.CheckState = Sarr(conta)
                conta += 1
                chl19.CheckState = Sarr(conta)
                conta += 1
                chl20.CheckState = Sarr(conta)
                conta += 1
                chl21.CheckState = Sarr(conta)
                conta += 1
                chl22.CheckState = Sarr(conta)
                conta += 1
                chl23.CheckState = Sarr(conta)
                conta += 1
                chl24.CheckState = Sarr(conta)
                conta += 1
                chl25.CheckState = Sarr(conta)
                conta += 1
                chl26.CheckState = Sarr(conta)
                conta += 1
                chl27.CheckState = Sarr(conta)
                conta += 1
                chl28.CheckState = Sarr(conta)
                conta += 1
                chl29.CheckState = Sarr(conta)
                conta += 1
                chl30.CheckState = Sarr(conta)
                conta += 1
                chl31.CheckState = Sarr(conta)
                conta += 1
                chl32.CheckState = Sarr(conta)
                conta += 1
                chl33.CheckState = Sarr(conta)
                conta += 1
                chl34.CheckState = Sarr(conta)
                conta += 1
                chl35.CheckState = Sarr(conta)
                conta += 1
                chl36.CheckState = Sarr(conta)
                conta += 1
                chl37.CheckState = Sarr(conta)
                conta += 1
                chl38.CheckState = Sarr(conta)
                conta += 1
                chl39.CheckState = Sarr(conta)
                conta += 1
                chl40.CheckState = Sarr(conta)
                conta += 1
                chl41.CheckState = Sarr(conta)
                conta += 1
                chl42.CheckState = Sarr(conta)
                conta += 1
                chl43.CheckState = Sarr(conta)
                conta += 1
                chl44.CheckState = Sarr(conta)
                conta += 1
                ' The box names are not in numeric order here. chl50e and Chl51e take slots 44 and
                ' 45, between chl44 and chl47, because Save writes them in that place.
                chl50e.CheckState = Sarr(conta)
                conta += 1
                Chl51e.CheckState = Sarr(conta)
                conta += 1
                chl47.CheckState = Sarr(conta)
                conta += 1
                chl48.CheckState = Sarr(conta)
                conta += 1
                chl49.CheckState = Sarr(conta)
                conta += 1
                chl50.CheckState = Sarr(conta)
                conta += 1
                chl51.CheckState = Sarr(conta)
                conta += 1
                chl52.CheckState = Sarr(conta)
                conta += 1
                chl53.CheckState = Sarr(conta)
                conta += 1
                chl54.CheckState = Sarr(conta)
                conta += 1
                chl55.CheckState = Sarr(conta)
                conta += 1
                chl56.CheckState = Sarr(conta)
                conta += 1
                ' Chl63e takes slot 56, the last slot assigned. Slots 57 to 92 hold Save's padding
                ' lines and are never used.
                Chl63e.CheckState = Sarr(conta)
                conta += 1

            Catch ex As Exception
                ' Any failure in reading or assigning ends here, such as an over-long file, an
                ' Int16 overflow or an invalid CheckState. The file is closed and Opt_default
                ' runs.
                FileClose(unidad)
                Opt_default()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes every option checkbox to nfopt.dat as one line each, the Ü marker followed by the
    ''' CheckState number, in the order Conf_Opt_local_Open reads them back. For example, a checked
    ''' chl1 is written as Ü1, and the loader's Mid from position 2 plus Val turns it back into 1.
    ''' </summary>
    Private Sub Conf_Opt_local_Save()
        'guardar configuracion local
        Dim ruta As String
        ruta = ModMain.RutaLocal.ToString() + ModMain.EmpFolder & "Data\nfopt.dat"
        Try
            ' Output mode recreates the file, so every line is rewritten on each save.
            FileOpen(1, ruta, OpenMode.Output)
            'opciones generales
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl2.CheckState)
            PrintLine(1, "Ü" & chl3.CheckState)
            'conf practivacion impresora local
            PrintLine(1, "Ü" & 0)
            PrintLine(1, "Ü" & chl5.CheckState)
            PrintLine(1, "Ü" & chl6.CheckState)
            PrintLine(1, "Ü" & chl7.CheckState)
            PrintLine(1, "Ü" & chl8.CheckState)
            PrintLine(1, "Ü" & chl9.CheckState)

            'conf caja
            PrintLine(1, "Ü" & chl10.CheckState)
            PrintLine(1, "Ü" & chl11.CheckState)
            PrintLine(1, "Ü" & chl12.CheckState)
            PrintLine(1, "Ü" & chl13.CheckState)
            PrintLine(1, "Ü" & chl14.CheckState)
            PrintLine(1, "Ü" & chl15.CheckState)
            PrintLine(1, "Ü" & chl16.CheckState)
            PrintLine(1, "Ü" & chl17.CheckState)
            PrintLine(1, "Ü" & chl18.CheckState)
            PrintLine(1, "Ü" & chl19.CheckState)
            PrintLine(1, "Ü" & chl20.CheckState)
            PrintLine(1, "Ü" & chl21.CheckState)
            PrintLine(1, "Ü" & chl22.CheckState)
            PrintLine(1, "Ü" & chl23.CheckState)
            PrintLine(1, "Ü" & chl24.CheckState)
            PrintLine(1, "Ü" & chl25.CheckState)
            PrintLine(1, "Ü" & chl26.CheckState)
            PrintLine(1, "Ü" & chl27.CheckState)
            PrintLine(1, "Ü" & chl28.CheckState)
            PrintLine(1, "Ü" & chl29.CheckState)
            PrintLine(1, "Ü" & chl30.CheckState)
            PrintLine(1, "Ü" & chl31.CheckState)
            PrintLine(1, "Ü" & chl32.CheckState)
            PrintLine(1, "Ü" & chl33.CheckState)
            PrintLine(1, "Ü" & chl34.CheckState)
            PrintLine(1, "Ü" & chl35.CheckState)
            PrintLine(1, "Ü" & chl36.CheckState)
            PrintLine(1, "Ü" & chl37.CheckState)
            PrintLine(1, "Ü" & chl38.CheckState)
            PrintLine(1, "Ü" & chl39.CheckState)
            PrintLine(1, "Ü" & chl40.CheckState)
            PrintLine(1, "Ü" & chl41.CheckState)
            PrintLine(1, "Ü" & chl42.CheckState)
            PrintLine(1, "Ü" & chl43.CheckState)
            PrintLine(1, "Ü" & chl44.CheckState)
            ' chl50e and Chl51e are written here, between chl44 and chl47. Moving them would shift
            ' every later value onto the wrong box when reading.
            PrintLine(1, "Ü" & chl50e.CheckState)
            PrintLine(1, "Ü" & Chl51e.CheckState)
            PrintLine(1, "Ü" & chl47.CheckState)
            PrintLine(1, "Ü" & chl48.CheckState)
            PrintLine(1, "Ü" & chl49.CheckState)
            PrintLine(1, "Ü" & chl50.CheckState)
            PrintLine(1, "Ü" & chl51.CheckState)
            PrintLine(1, "Ü" & chl52.CheckState)
            PrintLine(1, "Ü" & chl53.CheckState)
            PrintLine(1, "Ü" & chl54.CheckState)
            PrintLine(1, "Ü" & chl55.CheckState)
            PrintLine(1, "Ü" & chl56.CheckState)
            PrintLine(1, "Ü" & Chl63e.CheckState)
            ' These are 36 padding copies of chl1 after the 57 real values (3 + 1 + 5 + 35 + 2 +
            ' 10 + 1), for 93 lines in all. The loader reads them but assigns none of them.
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            PrintLine(1, "Ü" & chl1.CheckState)
            ' Closing writes the lines out to disk. The Catch also closes number 1, so a failed
            ' write does not leave the file open.
            FileClose(1)
        Catch ex As Exception
            ' Output mode has already emptied the file when a write fails, so a failure part way
            ' leaves only the lines written so far, and the loader reads the missing slots as 0.
            ' The error number, the message and a description of the step go to Errores_locales.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Takes a currency name, turns it into a number with DevMonedaLocalINT and back into text with
    ''' ModMain.DevMonedaSTR, and puts that text on the five currency labels.
    ''' </summary>
    Private Sub CambiarPaqMoneda(Nmoneda As String)
        'cambiara el resto delos pqtes de moneadas(se utiliza para finalizar)
        Dim sel As Int16 = DevMonedaLocalINT(Nmoneda)
        ' The parameter is passed ByVal by default, so reassigning it here does not change the
        ' caller's string.
        Nmoneda = ModMain.DevMonedaSTR(sel)
        Lblcurs1.Text = Nmoneda
        LblCurs2.Text = Nmoneda
        Lblcol1.Text = Nmoneda
        LblCol2.Text = Nmoneda
        LblCol3.Text = Nmoneda
    End Sub

    Private Sub cmbmonedappal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' Only selection changes made while the combo has focus relabel the currency fields.
        ' Changes made from code while focus is elsewhere are ignored.
        If Not cmbmonedappal.Focused Then Exit Sub
        ' The combo's displayed text is passed, not its selected index, and CambiarPaqMoneda maps
        ' that text through DevMonedaLocalINT.
        CambiarPaqMoneda(cmbmonedappal.Text)
    End Sub

    Private Sub txtseguro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtseguro.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' The decimal key is swapped first, so the check below tests the converted character.
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If

        ' The cases are compared as characters. For example, 5 falls in the "0" To "9" range and
        ' is kept, while a letter falls to Case Else.
        Select Case e.KeyChar
            ' Backspace, Enter, both decimal separators and digits are allowed, and any other key
            ' is discarded. Text pasted into the box does not pass through this handler.
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                ' Assigning an empty string to a Char gives the null character, which drops the
                ' key from the box.
                e.KeyChar = ""
        End Select
        ' Enter moves focus to txtpadres, so the fee boxes can be filled in sequence.
        If e.KeyChar = Chr(13) Then
            txtpadres.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as txtseguro. The decimal key is converted through
    ''' ModMain.Cambiadecimales before the allowed-character check, and a rejected key is set to the
    ''' null character.
    ''' </summary>
    Private Sub txtpadres_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpadres.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves focus on to txtotros.
        If e.KeyChar = Chr(13) Then
            txtotros.Focus()
        End If
    End Sub

End Class

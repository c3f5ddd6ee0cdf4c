' Loads numeric print options for a document type into the shared arrays Plt_Opciones and
' Plt_Datos, reading them from a per-type settings file or falling back to built-in values.
' CargarConfDoc reads the file line by line, range-checks selected entries and maps file positions
' to option indices, which are not one-to-one. Whenever the file is missing, unreadable or raises,
' it calls CargarConfDefault with the first two characters of the type name. CargarConfDefault
' overwrites only the indices it names, so indices it skips keep whatever an earlier load left in
' the shared arrays.
Partial Public Class Facturacion

    ''' <summary>
    ''' Returns True only when the file was read and mapped fully. A missing file or any exception
    ''' leaves defaults in place and the result is False.
    ''' </summary>
    Friend Function CargarConfDoc(ByVal PRintDonde As String) As Boolean
        'Funcion para cargar las configuraciones de impresion
        'VARIABLES
        'File de lectura
        Dim FileToRead As String = RutaMain.ToString & EmpFolder & "Servicios\" & PRintDonde.ToUpper & ".dll"
        'Variables de de Opciones
        Dim RE(92) As String
        Dim Xc As Integer = 0

        Try
            ' A missing file loads defaults and skips all parsing.
            If My.Computer.FileSystem.FileExists(FileToRead) = False Then
                'Llamar a la rutina que carga las configuraciones por defecto
                CargarConfDefault(Microsoft.VisualBasic.Left(PRintDonde, 2))
                ' Jumps past the Try to the label, so no Return runs and the Boolean result keeps
                ' its default of False.
                GoTo SalirConf
            End If

            ' File number 1 is a fixed handle, so the Catch closes that same number if reading or
            ' mapping fails.
            FileOpen(1, FileToRead, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                ' The first character of every line is dropped, so the value starts at the second
                ' character; a line "X25" stores "25".
                RE(Xc) = Mid(LineInput(1), 2)
                Xc = Xc + 1
            Loop
            FileClose(1)


            ' File positions map to option indices with gaps: RE(1) goes to index 19, RE(13) is
            ' text for Plt_Datos, and RE(21) goes to index 69, so most indices from 1 on read the
            ' entry one or two past their own number.
            Plt_Opciones(0) = Val(RE(0))
            Plt_Opciones(1) = Val(RE(2))
            Plt_Opciones(2) = Val(RE(3))
            Plt_Opciones(3) = Val(RE(4))
            Plt_Opciones(4) = Val(RE(5))
            Plt_Opciones(5) = Val(RE(6))
            Plt_Opciones(6) = Val(RE(7))
            Plt_Opciones(7) = Val(RE(8))
            Plt_Opciones(8) = Val(RE(9))
            ' Out-of-range entries are rewritten in RE before mapping, so the clamped value is
            ' what reaches Plt_Opciones; here anything above 4 becomes 0, and the >1 checks that
            ' follow keep 0/1 entries binary.
            If Val(RE(10)) > 4 Then RE(10) = 0
            Plt_Opciones(9) = Val(RE(10))
            If Val(RE(11)) > 1 Then RE(11) = 0
            Plt_Opciones(10) = Val(RE(11))
            If Val(RE(12)) > 1 Then RE(12) = 0
            Plt_Opciones(11) = Val(RE(12))
            Plt_Opciones(12) = Val(RE(14))
            Plt_Opciones(13) = Val(RE(15))
            Plt_Opciones(14) = Val(RE(16))
            Plt_Opciones(15) = Val(RE(17))
            Plt_Opciones(16) = Val(RE(18))
            Plt_Opciones(17) = Val(RE(19))
            Plt_Opciones(18) = Val(RE(20))
            ' Index 19 takes the second line of the file, out of sequence with its neighbours.
            Plt_Opciones(19) = Val(RE(1))
            Plt_Opciones(20) = Val(RE(22))
            Plt_Opciones(21) = Val(RE(23))
            Plt_Opciones(22) = Val(RE(24))
            Plt_Opciones(23) = Val(RE(25))
            Plt_Opciones(24) = Val(RE(26))
            Plt_Opciones(25) = Val(RE(27))
            Plt_Opciones(26) = Val(RE(28))
            Plt_Opciones(27) = Val(RE(29))
            Plt_Opciones(28) = Val(RE(30))
            Plt_Opciones(29) = Val(RE(31))
            Plt_Opciones(30) = Val(RE(32))
            Plt_Opciones(31) = Val(RE(33))
            Plt_Opciones(32) = Val(RE(34))
            Plt_Opciones(33) = Val(RE(35))
            Plt_Opciones(34) = Val(RE(36))
            Plt_Opciones(35) = Val(RE(37))
            Plt_Opciones(36) = Val(RE(38))
            Plt_Opciones(37) = Val(RE(39))
            Plt_Opciones(38) = Val(RE(40))
            Plt_Opciones(39) = Val(RE(41))
            ' Both entries must lie in 10 to 800, otherwise they become 100, the same value the
            ' defaults use for indices 40 and 41.
            If Val(RE(42)) > 800 Or Val(RE(42)) < 10 Then RE(42) = 100
            If Val(RE(43)) > 800 Or Val(RE(43)) < 10 Then RE(43) = 100
            Plt_Opciones(40) = Val(RE(42))
            Plt_Opciones(41) = Val(RE(43))
            Plt_Opciones(42) = Val(RE(44))
            Plt_Opciones(43) = Val(RE(45))
            Plt_Opciones(44) = Val(RE(46))
            Plt_Opciones(45) = Val(RE(47))
            Plt_Opciones(46) = Val(RE(48))
            If Not IsNumeric(RE(49)) Then RE(49) = 8
            If Not IsNumeric(RE(50)) Then RE(50) = 8
            Plt_Opciones(47) = Val(RE(49))
            Plt_Opciones(48) = Val(RE(50))
            If Val(RE(51)) > 1 Then RE(51) = 0
            Plt_Opciones(49) = Val(RE(51))
            If Val(RE(52)) > 1 Then RE(52) = 0
            ' Values below 500 become 600, and values above 5 in the next entry become 4.
            If Val(RE(53)) < 500 Then RE(53) = 600
            If Val(RE(54)) > 5 Then RE(54) = 4
            Plt_Opciones(50) = Val(RE(52))
            Plt_Opciones(51) = Val(RE(53))
            Plt_Opciones(52) = Val(RE(54))
            If Not IsNumeric(RE(55)) Then RE(55) = 8
            If Val(RE(55)) < 4 Or Val(RE(55)) > 20 Then RE(55) = 8
            Plt_Opciones(53) = Val(RE(55))
            ' Falls back to RE(27) minus 250 when the entry is not numeric, below 13 or above
            ' RE(27); with RE(27) = 600 and RE(56) = 700 this gives 350, matching the default pair
            ' for indices 25 and 54.
            If Not IsNumeric(RE(56)) Then RE(56) = Val(RE(27)) - 250
            If Val(RE(56)) < 13 Or Val(RE(56)) > Val(RE(27)) Then RE(56) = Val(RE(27)) - 250
            Plt_Opciones(54) = Val(RE(56))
            If Not IsNumeric(RE(57)) Then RE(57) = 1
            If Val(RE(57)) > 1 Then RE(57) = 1
            Plt_Opciones(55) = Val(RE(57))

            If Val(RE(58)) > 1 Then RE(58) = 1
            Plt_Opciones(56) = Val(RE(58))

            If Val(RE(59)) > 1 Then RE(59) = 0
            Plt_Opciones(57) = Val(RE(59))
            If Val(RE(60)) > 1 Then RE(60) = 0
            Plt_Opciones(58) = Val(RE(60))
            If Val(RE(61)) > 1 Then RE(61) = 0
            Plt_Opciones(59) = Val(RE(61))

            ' Indices 62 to 68 read RE(64) to RE(70) here, before the block below may rewrite
            ' those entries, so they keep the file's original values.
            Plt_Opciones(60) = Val(RE(62))

            Plt_Opciones(61) = Val(RE(63))

            Plt_Opciones(62) = Val(RE(64))

            Plt_Opciones(63) = Val(RE(65))
            Plt_Opciones(64) = Val(RE(66))
            Plt_Opciones(65) = Val(RE(67))
            Plt_Opciones(66) = Val(RE(68))
            Plt_Opciones(67) = Val(RE(69))
            Plt_Opciones(68) = Val(RE(70))
            ' Index 69 takes RE(21), the entry skipped when indices 20 onward started from RE(22).
            Plt_Opciones(69) = Val(RE(21))

            ' If RE(70) is above 1 or RE(64) is below 10 (a blank line gives 0), the entries for
            ' indices 70 to 88 are rebuilt from other settings. This mirrors the defaults: margins
            ' come from RE(24) and RE(25), flags become 1, and widths come from the clamped RE(56)
            ' and from RE(27).
            If Val(RE(70)) > 1 Or Val(RE(64)) < 10 Then
                RE(64) = Val(RE(24))
                RE(65) = Val(RE(24))
                RE(66) = Val(RE(24))
                RE(67) = Val(RE(25))
                RE(68) = Val(RE(25))
                RE(69) = 1
                RE(70) = 1
                RE(71) = 1
                RE(72) = 1
                RE(73) = 1
                RE(74) = 1
                RE(75) = 1
                ' RE(56) was already clamped above, so these two entries get a value between 13
                ' and RE(27), or RE(27) minus 250.
                RE(76) = Val(RE(56))
                RE(77) = Val(RE(56))
                RE(78) = Val(RE(27))
                RE(79) = Val(RE(27))
                RE(80) = 1
                RE(81) = 1
                RE(82) = 1
            End If
            Plt_Opciones(70) = Val(RE(64))
            Plt_Opciones(71) = Val(RE(65))
            Plt_Opciones(72) = Val(RE(66))
            Plt_Opciones(73) = Val(RE(67))
            Plt_Opciones(74) = Val(RE(68))
            Plt_Opciones(75) = Val(RE(69))
            Plt_Opciones(76) = Val(RE(70))
            Plt_Opciones(77) = Val(RE(71))
            Plt_Opciones(78) = Val(RE(72))
            Plt_Opciones(79) = Val(RE(73))
            Plt_Opciones(80) = Val(RE(74))
            Plt_Opciones(81) = Val(RE(75))
            Plt_Opciones(82) = Val(RE(76))
            Plt_Opciones(83) = Val(RE(77))
            Plt_Opciones(84) = Val(RE(78))
            Plt_Opciones(85) = Val(RE(79))
            Plt_Opciones(86) = Val(RE(80))
            Plt_Opciones(87) = Val(RE(81))
            Plt_Opciones(88) = Val(RE(82))

            ' The fourteenth line is kept as text, not passed through Val, and the second data
            ' slot is cleared on each successful load.
            Plt_Datos(1) = RE(13)
            Plt_Datos(2) = ""
            Return True
        Catch ex As Exception
            'colocar los valoeres por default

            FileClose(1)
            ' Closes the shared handle before loading defaults so a later call can reopen file
            ' number 1.
            CargarConfDefault(Microsoft.VisualBasic.Left(PRintDonde, 2))
            Return False
        End Try
' Reached only from the missing-file branch.
SalirConf:
    End Function

    ''' <summary>
    ''' Ch is a two-letter document code. LE, OE, PR, PE and OC each set a few type-specific
    ''' indices, and any other code gets only the common values. Indices such as 16, 19, 44 to 46,
    ''' 52, 57, 58 and 60 to 69 are never set here and keep their previous contents. Any exception
    ''' is swallowed, leaving the arrays partly updated.
    ''' </summary>
    Public Sub CargarConfDefault(ByVal Ch As String)
        Try
            ' Only LE clears the text in Plt_Datos(1). Indices 0, 1, 10 and 11 are set only for LE
            ' and PR (PR sets 10 only), and index 49 only for PR.
            If Ch = "LE" Then
                Plt_Opciones(0) = 0
                Plt_Opciones(1) = 0
                Plt_Opciones(3) = 0
                Plt_Opciones(5) = 1
                Plt_Opciones(6) = 1
                Plt_Opciones(7) = 1
                Plt_Opciones(10) = 0
                Plt_Opciones(11) = 0
                Plt_Datos(1) = ""
            ElseIf Ch = "OE" Then
                Plt_Opciones(3) = 0
                Plt_Opciones(5) = 1
                Plt_Opciones(6) = 1
                Plt_Opciones(7) = 1
            ElseIf Ch = "PR" Then
                Plt_Opciones(3) = 1
                Plt_Opciones(5) = 0
                Plt_Opciones(6) = 0
                Plt_Opciones(7) = 0
                Plt_Opciones(49) = 0
                Plt_Opciones(10) = 0
            ElseIf Ch = "PE" Then
                Plt_Opciones(3) = 1
            ElseIf Ch = "OC" Then
                Plt_Opciones(3) = 1
            End If

            ' These run for every code, after the type-specific branch, so they override nothing
            ' set above.
            Plt_Opciones(2) = 0
            Plt_Opciones(4) = 0
            Plt_Opciones(8) = 1
            Plt_Opciones(55) = 1 'factor multiplicador del tamaño de fuente
            Plt_Opciones(56) = 0
            Plt_Opciones(59) = 0

            Plt_Opciones(47) = 8
            Plt_Opciones(48) = 8
            Plt_Opciones(53) = 8
            Plt_Opciones(17) = 2
            Plt_Opciones(18) = 1  'columnas
            Plt_Opciones(20) = 10
            Plt_Opciones(21) = 0 'comentarios
            Plt_Opciones(22) = 50 'altura encabezado
            Plt_Opciones(23) = 700   'largo formato
            Plt_Opciones(24) = 50    'largo condensado
            Plt_Opciones(54) = 350
            Plt_Opciones(25) = 600   'largo formato para carta
            Plt_Opciones(26) = 1       'imprimir iva por separado
            Plt_Opciones(27) = 0 'No enviar
            Plt_Opciones(28) = 1  'Ver disponibilidad
            Plt_Opciones(29) = 0 'alterar precios
            Plt_Opciones(30) = 1 'forma de pago
            Plt_Opciones(31) = 1 'factura Abierta
            Plt_Opciones(32) = 1
            Plt_Opciones(50) = 0 'Colocar banco
            Plt_Opciones(12) = 0 'resaltado en texto para leyendas
            Plt_Opciones(13) = 0 'resaltado en texto para leyendas

            Plt_Opciones(40) = 100 'aumentar interlineado
            Plt_Opciones(41) = 100 'aumentar interlineado

            Plt_Opciones(9) = 0 '0-X  -1 -tipo de impresora

            ' Increasing column positions from 100 to 750 across the line; index 14 and index 15
            ' fall between 37 and 38 in this order.
            Plt_Opciones(33) = 100  'codigo
            Plt_Opciones(34) = 110   'cantidad
            Plt_Opciones(35) = 180   'DESCRIP
            Plt_Opciones(36) = 400   'PR1
            Plt_Opciones(37) = 500   'PR2
            Plt_Opciones(14) = 550  'iva
            Plt_Opciones(15) = 600  'neto
            Plt_Opciones(38) = 650  'fecha
            Plt_Opciones(39) = 700  'PISADO
            Plt_Opciones(51) = 750  'cajas

            Plt_Opciones(42) = 70  'espacio varios al inicio
            Plt_Opciones(43) = 30  'espacio varios al final
            Plt_Opciones(55) = 1  'factor multiplicador tamaño de fuente
            ' Values for the letter-format block (indices 70 to 88), the same block CargarConfDoc
            ' rebuilds when the file's entries fail its check.
            Plt_Opciones(70) = 20  'margen izq carta
            Plt_Opciones(71) = 20  'margen der carta
            Plt_Opciones(72) = 20  'margen top carta
            Plt_Opciones(73) = 700  'margen bot carta
            Plt_Opciones(74) = 700  'ancho pagina carta
            Plt_Opciones(75) = 1    'formato carta Hijo
            Plt_Opciones(76) = 1    'DET NOMBRE
            Plt_Opciones(77) = 1    'DET DIR
            Plt_Opciones(78) = 1    'DET RIF
            Plt_Opciones(79) = 1    'DET EMAIL
            Plt_Opciones(80) = 1    'CONDI PAGO
            Plt_Opciones(81) = 1   'TIPO DE CARGO 
            ' These copy indices 54 and 25, so they must stay after the lines that set those to 350
            ' and 600.
            Plt_Opciones(82) = Plt_Opciones(54) 'DET NOMBRE
            Plt_Opciones(83) = Plt_Opciones(54) 'DET DIR
            Plt_Opciones(84) = Plt_Opciones(25) 'DET RIF
            Plt_Opciones(85) = Plt_Opciones(25) 'DET EMAIL
            Plt_Opciones(86) = 1    'CONDI PAGO
            Plt_Opciones(87) = 1   'TIPO DE CARGO 
            Plt_Opciones(88) = 1    'Imprimir senimat de libro electronico 
        Catch ex As Exception

        End Try

    End Sub


End Class

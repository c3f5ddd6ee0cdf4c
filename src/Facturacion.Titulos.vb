Imports MySql.Data.MySqlClient
Imports System.Text
Imports DFiscalCOM
Imports System.Drawing.Printing
Imports TfhkaNet.IF.VE
Imports VB = Microsoft.VisualBasic


Partial Public Class Facturacion
    ''' <summary>
    ''' PrintPage handler that reads the file named by VarIstrD and draws each of its lines at x=0,
    ''' cut to 40 characters, starting at the shared field Cory and moving it down 12 units per
    ''' line. A missing file draws nothing, any exception is swallowed, and HasMorePages is always
    ''' set to False, so all output goes on one page however long the file is.
    ''' </summary>
    Private Sub ReciboPosV(sender As Object, ev As Drawing.Printing.PrintPageEventArgs)
        Dim Ltxt As String = "Arial"
        Dim MiFuenteC As New Font(Ltxt, 8, System.Drawing.FontStyle.Regular)
        ' LaLogo is the vertical step added to Cory after each drawn line.
        Dim LaLogo As Integer = 12
        Dim cantidadarimprimir As Int16 = 40
        '**NO IMPRIMIR LOGO
        Try
            Dim LaContent As System.Text.StringBuilder
            If My.Computer.FileSystem.FileExists(VarIstrD.ToString) Then
                LaContent = New System.Text.StringBuilder
                LaContent.Length = 0
                Try
                    ' Uses legacy file number 1, so no other FileOpen on number 1 may be open
                    ' while this runs.
                    FileOpen(1, VarIstrD.ToString, OpenMode.Input)
                    Dim linea As String
                    Dim cad(6) As String
                    Do While Not EOF(1)
                        linea = LineInput(1)
                        ' Every line gets a trailing "|" so the whole file becomes one
                        ' pipe-separated string for the Split below; a "|" inside a line also
                        ' splits it.
                        LaContent.Append(linea & "|")

                    Loop
                    FileClose(1)
                Catch ex As Exception

                Finally
                    FileClose(1)
                End Try
                ' In VB a string equals Nothing when it is empty, so an empty file exits without
                ' drawing.
                If LaContent.ToString = Nothing Then
                    Exit Sub
                End If


                Dim adata() As String
                Dim wvar As Int32
                ' One more "|" is added before splitting. Trace for a file with lines "A" and "B":
                ' content "A|B|" becomes "A|B||", Split gives four entries, UBound is 3, and the
                ' loop draws entries 0 to 2 ("A", "B" and a blank one), moving Cory down by 36.
                adata = Split(LaContent.ToString & "|", "|")
                MiFuenteC = New Font(Ltxt, 8, System.Drawing.FontStyle.Regular)
                For wvar = 0 To UBound(adata) - 1
                    ' VB.Left returns the whole string when it is shorter than 40 characters.
                    ev.Graphics.DrawString(VB.Left(adata(wvar), cantidadarimprimir), MiFuenteC, Brushes.Black, 0, Cory)
                    Cory = Cory + LaLogo
                Next

            End If
        Catch ex As Exception
        End Try
        ev.HasMorePages = False
    End Sub
    Private Function DevolverLeyendaformlIbreVzla() As String
        Return ""
    End Function
    ''' <summary>
    ''' Draws the full-page invoice header from Corey and returns the y below it. The logo is drawn
    ''' only when siIMprimeLogo is 1 and the logo file exists, and IubicaLogoX picks its position.
    ''' The text block is drawn only when SinoEncabezado is 1; otherwise the returned y just
    ''' accounts for the logo.
    ''' </summary>
    Friend Function TituloFactura(ByVal ev As Printing.PrintPageEventArgs, ByVal SinoEncabezado As Int16,
                        ByVal Corey As Integer, ByVal Corex As Integer, ByVal IubicaLogoX As Int16, ByVal NsizeLogoH As Integer, ByVal NsizeLogoW As Integer, ByVal siIMprimeLogo As Byte) As Integer
        'dibujar logo y titulo 

        Dim MiFuenteT As New Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim MiFuenteP As New Font("Arial", 8, System.Drawing.FontStyle.Bold)

        Dim stringformat As New StringFormat
        Dim stringformatCE As New StringFormat(StringFormatFlags.NoClip)
        Dim stringformatNE As New StringFormat(StringFormatFlags.NoClip)

        stringformatCE.Alignment = StringAlignment.Center
        stringformatNE.Alignment = StringAlignment.Near
        stringformat.Alignment = StringAlignment.Far

        Dim xy As Integer = 0
        Dim logoc As Integer = 0
        Dim laposx As Integer = 0
        Dim LaListaligeradeLogo As Integer = 0
        ' Both conditions are evaluated; the logo path is built from RutaMain and EmpFolder under
        ' a Servicios folder.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            ' Ubilogoy is passed as the x coordinate to DrawImage. DrawImage takes width then
            ' height, so NsizeLogoH is the drawn width and NsizeLogoW the drawn height.
            Dim Ubilogoy As Integer = Corex
            If IubicaLogoX = 1 Then
                ' Position 1: logo at the left margin, and the text beside it shifted right by the
                ' logo width plus 1, starting at the same y.
                logoc = NsizeLogoH + 1
                Ubilogoy = Corex
                LaListaligeradeLogo = 0
            ElseIf IubicaLogoX = 2 Then
                logoc = 0
                Ubilogoy = Corex
                ' Position 2: logo at the left margin, and the text starts below it because Corey
                ' is later moved down by the logo height.
                LaListaligeradeLogo = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then
                logoc = 0
                ' Position 3 centres the logo across MarginBounds.Width + 60. Example: width 700
                ' and logo width 100 give 760 / 2 - 50 = 330.
                Ubilogoy = (ev.MarginBounds.Width + 60) / 2 - (NsizeLogoH / 2)
                LaListaligeradeLogo = NsizeLogoW

            ElseIf IubicaLogoX = 4 Then
                logoc = 0
                ' Position 4 puts the logo at the right. Example: width 700 and logo width 150
                ' give 700 + 60 - (150 - 100) = 710.
                Ubilogoy = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
                LaListaligeradeLogo = NsizeLogoW

            Else
                ' Any other value uses the position 4 x but keeps the text at the logo's y, and
                ' laposx shortens the blue rule by the logo width so the rule does not run under
                ' the logo.
                laposx = NsizeLogoH
                LaListaligeradeLogo = 0
                Ubilogoy = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
            End If
            Using LogoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(LogoImg, Ubilogoy, Corey, NsizeLogoH, NsizeLogoW)
            End Using

        End If

        ' Only positions 2, 3 and 4 push the text below the logo; positions 1 and other values add
        ' 0 here.
        Corey = Corey + LaListaligeradeLogo

        '**INI**titulo del Empresa
        If SinoEncabezado = 1 Then
            ev.Graphics.DrawString(NombreEmpresa.ToString, MiFuenteT, Brushes.DarkBlue, Corex + logoc, Corey)
            Corey = Corey + 20
            ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, MiFuenteP, Brushes.Black, Corex + logoc, Corey)
            Corey = Corey + 15
            ' The rule ends at MarginBounds.Width + 160 - laposx. Example: width 700 gives 860, or
            ' 760 when a 100-wide logo uses the default position.
            xy = ev.MarginBounds.Width + 160 - laposx
            ev.Graphics.DrawLine(System.Drawing.Pens.Blue, Corex + logoc, Corey, xy, Corey)
            Corey = Corey + 1
            MiFuenteP = New Font("Arial", 6, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(DirEmpresa.ToString, MiFuenteP, Brushes.Black, Corex + logoc, Corey)
            Corey = Corey + 10
            ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, MiFuenteP, Brushes.Black, Corex + logoc, Corey)
            Corey = Corey + 10
            ' The message is printed only when it has more than one character.
            If MensajeInAlldocsFiscales.ToString.Length > 1 Then
                ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, MiFuenteP, Brushes.Black, Corex + logoc, Corey)
                Corey = Corey + 10
            End If

            ' Adds a 10-unit gap after the header block.
            Corey = Corey + 10
        End If

        Return Corey

    End Function

    ''' <summary>
    ''' Ticket header in which each field is cut to isizes characters and drawn at x=0, whatever
    ''' corex is. The name and the address can each take a second line. Example with isizes 32: a
    ''' 40-character name prints characters 1–32 and then 33–40; with a 70-character name,
    ''' characters 65–70 are never printed.
    ''' </summary>
    Friend Function TituloFacturaTicket(ByVal ev As Printing.PrintPageEventArgs,
                        ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_espaciado As Integer) As Integer
        'dibujar logo y titulo 
        Dim MiLtxt As String = "Arial"
        'titulo del Empresa
        Dim fuente_nor As New Font(MiLtxt, 8, System.Drawing.FontStyle.Regular)

        ev.Graphics.DrawString(VB.Left(NombreEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)

        If NombreEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(VB.Mid(NombreEmpresa.ToString, isizes + 1, isizes), fuente_nor, Brushes.Black, 0, corey)
        End If
        corey = corey + tam_espaciado
        ' The country id and tax id share one line, cut to isizes.
        ev.Graphics.DrawString(VB.Left(idpais.ToString & ": " & RifEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(VB.Left(DirEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(VB.Mid(DirEmpresa.ToString, isizes + 1, isizes), fuente_nor, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(VB.Left(TelEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
        corey = corey + tam_espaciado
        ' mensajeOtro needs more than one character and is cut to isizes.
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(VB.Left(mensajeOtro.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado

        End If
        ' This message is drawn uncut, unlike the other fields.
        If MensajeInAlldocsFiscales.Length > 1 Then
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, fuente_nor, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If
        ' MensajeINAlldocs is printed when it has at least one character, a lower threshold than
        ' the two messages above.
        If MensajeINAlldocs.ToString.Length > 0 Then
            ev.Graphics.DrawString(VB.Left(MensajeINAlldocs.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If
        ' Adds a 10-unit gap before the caller's next content.
        corey = corey + 10
        Return corey
    End Function

    ''' <summary>
    ''' Centred ticket header. Each field is drawn into a rectangle tam_ancho wide with centre
    ''' alignment, so DrawString wraps long text inside the width. Row heights come from the font
    ''' heights on the page Graphics. The logo, when enabled and present, is always drawn at
    ''' 130x130.
    ''' </summary>
    Friend Function TituloFacturaTicket_Best(ByVal ev As Printing.PrintPageEventArgs,
                        ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_ancho As Integer, ByVal siIMprimeLogo As Byte) As Integer
        'dibujar logo y titulo 
        Dim MiFuenteT As New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Dim MiFuenteP As New Font("Arial", 8, System.Drawing.FontStyle.Bold)

        Dim stringformat As New StringFormat
        Dim stringformatCE As New StringFormat(StringFormatFlags.NoClip)
        Dim stringformatNE As New StringFormat(StringFormatFlags.NoClip)

        stringformatCE.Alignment = StringAlignment.Center
        stringformatNE.Alignment = StringAlignment.Near
        stringformat.Alignment = StringAlignment.Far

        Dim area As System.Drawing.Rectangle

        Dim wlogo As Integer = 0

        Dim x, y As Integer

        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            ' Centres the 130-wide logo. Example: tam_ancho 280 gives 140 - 25 - 40 = 75, so the
            ' logo spans 75 to 205 around the centre at 140.
            wlogo = (tam_ancho / 2) - 25 - (40)

            Using LogoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(LogoImg, wlogo, corey, 130, 130)
            End Using
            ' Adds 140 for the 130-high logo, leaving a 10-unit gap below it.
            corey = corey + 140
        End If




        ' x is the height of the name rectangle. It is one bold line, or two when the name is
        ' longer than isizes so that wrapped text has room; the Single font height is rounded into
        ' the Integer.
        x = MiFuenteT.GetHeight(ev.Graphics)
        If NombreEmpresa.Length > isizes Then
            x = MiFuenteT.GetHeight(ev.Graphics) * 2

        End If
        ' stringformatCE has NoClip, so text that wraps past the rectangle height is still drawn,
        ' below the rectangle.
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, x))

        ev.Graphics.DrawString(NombreEmpresa.ToString, MiFuenteT, Brushes.Black, area, stringformatCE)
        corey = corey + x
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteT.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, MiFuenteT, Brushes.Black, area, stringformatCE)
        corey = corey + (MiFuenteT.GetHeight(ev.Graphics) + 2)
        y = tam_ancho
        ' The rule runs from corex to the absolute x tam_ancho, the full ticket width when corex
        ' is 0.
        ev.Graphics.DrawLine(System.Drawing.Pens.Blue, corex, corey, y, corey)
        corey = corey + 1
        MiFuenteP = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteP.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(DirEmpresa.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
        corey = corey + (MiFuenteP.GetHeight(ev.Graphics) + 2)


        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteP.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
        corey = corey + MiFuenteP.GetHeight(ev.Graphics)

        If mensajeOtro.Length > 1 Then
            Dim cont As Integer
            Dim columnx As Integer = 0
            Dim filasy As Integer = 0
            ' Estimates how many rows the centred text needs before sizing the rectangle. Trace
            ' with isizes 10 and a 25-character message: columnx reaches 10 at cont 9 and 20, a
            ' row is counted at cont 10, 21 and 25, and the +1 after the loop gives 4 rows of
            ' height.
            For cont = 0 To Len(mensajeOtro.ToString)
                If columnx = isizes Or cont = mensajeOtro.ToString.Length Then
                    filasy = filasy + 1
                    columnx = 0
                Else
                    columnx = columnx + 1

                End If

            Next
            filasy = filasy + 1
            area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, filasy * MiFuenteP.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeOtro.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
            corey = corey + (filasy * MiFuenteP.GetHeight(ev.Graphics))
        End If
        ' Same row estimate for MensajeINAlldocs, printed only when it has more than one
        ' character.
        If MensajeINAlldocs.Length > 1 Then
            Dim cont As Integer
            Dim columnx As Integer = 0
            Dim filasy As Integer = 0
            For cont = 0 To Len(MensajeINAlldocs.ToString)
                If columnx = isizes Or cont = MensajeINAlldocs.ToString.Length Then
                    filasy = filasy + 1
                    columnx = 0
                Else
                    columnx = columnx + 1

                End If
            Next
            filasy = filasy + 1
            area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, filasy * MiFuenteP.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(MensajeINAlldocs.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
            corey = corey + (filasy * MiFuenteP.GetHeight(ev.Graphics))
        End If
        ' Same row estimate for MensajeInAlldocsFiscales.
        If MensajeInAlldocsFiscales.Length > 1 Then
            Dim cont As Integer
            Dim columnx As Integer = 0
            Dim filasy As Integer = 0
            For cont = 0 To Len(MensajeInAlldocsFiscales.ToString)
                If columnx = isizes Or cont = MensajeInAlldocsFiscales.ToString.Length Then
                    filasy = filasy + 1
                    columnx = 0
                Else
                    columnx = columnx + 1

                End If

            Next
            filasy = filasy + 1
            area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, filasy * MiFuenteP.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
            corey = corey + (filasy * MiFuenteP.GetHeight(ev.Graphics))
        End If
        ' Leaves one small-font line of space below the header.
        corey = corey + MiFuenteP.GetHeight(ev.Graphics)

        Return corey
    End Function


    ''' <summary>
    ''' Full-page report header. It places the logo like TituloFactura, but always draws the text,
    ''' spaces lines by font height, and adds the date and page number right-aligned at the end of
    ''' the blue rule. A zero NsizeLogoH makes the logo 100x100.
    ''' </summary>
    Friend Function TituloReportes(ByVal ev As Printing.PrintPageEventArgs, ByVal Corey As Integer, ByVal Corex As Integer, ByVal IubicaLogoX As Int16, ByVal NsizeLogoH As Integer, ByVal NsizeLogoW As Integer, ByVal LaPagina As Integer, ByVal siIMprimeLogo As Byte) As Integer
        'dibujar logo y titulo 
        'getenos datos del Empresa
        Dim MiFuenteT As New Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim MiFuenteSubtotales As New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        Dim stringformat As New StringFormat
        Dim stringformatCE As New StringFormat(StringFormatFlags.NoClip)
        Dim stringformatNE As New StringFormat(StringFormatFlags.NoClip)
        stringformatCE.Alignment = StringAlignment.Center
        stringformatNE.Alignment = StringAlignment.Near
        stringformat.Alignment = StringAlignment.Far
        'imprimimos el logotop carga al coreyY revisa si haymás de una página
        Dim xy As Integer = 0
        Dim logoc As Integer = 0
        Dim laposx As Integer = 0
        Dim LaListaligeradeLogo As Integer = 0
        'dibujar logo y titulo 
        If NsizeLogoH = 0 Then
            NsizeLogoH = 100
            NsizeLogoW = 100
        End If

        ' Same placement rules as TituloFactura: positions 2–4 push the text below the logo, and
        ' position 1 shifts it right.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            Dim Ubilogoy As Integer = Corex
            If IubicaLogoX = 1 Then
                logoc = NsizeLogoH + 1
                Ubilogoy = Corex
                LaListaligeradeLogo = 0
            ElseIf IubicaLogoX = 2 Then
                logoc = 0
                Ubilogoy = Corex
                LaListaligeradeLogo = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then
                logoc = 0
                Ubilogoy = (ev.MarginBounds.Width + 60) / 2 - (NsizeLogoH / 2)
                LaListaligeradeLogo = NsizeLogoW

            ElseIf IubicaLogoX = 4 Then
                logoc = 0
                Ubilogoy = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
                LaListaligeradeLogo = NsizeLogoW

            Else
                laposx = NsizeLogoH
                LaListaligeradeLogo = 0

                Ubilogoy = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
            End If
            Using LogoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(LogoImg, Ubilogoy, Corey, NsizeLogoH, NsizeLogoW)
            End Using
        End If
        Corey = Corey + LaListaligeradeLogo
        ev.Graphics.DrawString(NombreEmpresa.ToString, MiFuenteT, Brushes.DarkBlue, Corex + logoc, Corey)
        Corey = Corey + MiFuenteT.GetHeight(ev.Graphics)

        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, MiFuenteSubtotales, Brushes.Black, Corex + logoc, Corey)
        Corey = Corey + (MiFuenteSubtotales.GetHeight(ev.Graphics) + 3)

        ' xy is both the rule end and the right edge used for the date and page number.
        xy = ev.MarginBounds.Width + 160 - laposx
        ev.Graphics.DrawLine(System.Drawing.Pens.Blue, Corex + logoc, Corey, xy, Corey)
        Corey = Corey + 1

        MiFuenteSubtotales = New Font("Arial", 6, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString(DirEmpresa.ToString, MiFuenteSubtotales, Brushes.Black, Corex + logoc, Corey)
        Corey = Corey + (MiFuenteSubtotales.GetHeight(ev.Graphics) + 1)


        ' The phone line does not advance Corey, so when mensajeOtro is short the date below
        ' shares the phone's row; otherwise mensajeOtro goes one line down and the date shares its
        ' row.
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, MiFuenteSubtotales, Brushes.Black, Corex + logoc, Corey)
        If mensajeOtro.ToString.Length > 1 Then
            Corey = Corey + MiFuenteSubtotales.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(mensajeOtro.ToString, MiFuenteSubtotales, Brushes.Black, Corex + logoc, Corey)
        End If


        MiFuenteSubtotales = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ' stringformat has Far alignment, so with a point origin the date text ends at xy instead
        ' of starting there.
        ev.Graphics.DrawString("Fecha: " & Main.LblFecaja.Text, MiFuenteSubtotales, Brushes.Black, xy, Corey, stringformat)
        Corey = Corey + MiFuenteSubtotales.GetHeight(ev.Graphics)
        '******* PAGINA
        MiFuenteSubtotales = New Font("Arial", 9, System.Drawing.FontStyle.Bold)
        ' The page number goes on the row below the date, and Corey moves past it so the caller
        ' starts under the header.
        ev.Graphics.DrawString("Pagina: " & LaPagina, MiFuenteSubtotales, Brushes.Black, xy, Corey, stringformat)
        Corey = Corey + MiFuenteSubtotales.GetHeight(ev.Graphics)
        '********
        Return Corey

    End Function

    ''' <summary>
    ''' Ticket report header using the same cut-and-wrap rules as TituloFacturaTicket, without the
    ''' two document-wide messages.
    ''' </summary>
    Friend Function TituloReportesTicket(ByVal ev As Printing.PrintPageEventArgs, ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_espaciado As Integer) As Integer
        'dibujar logo y titulo 
        Dim MiLtxt As String = "Arial"
        'titulo del Empresa
        Dim fuente_nor As New Font(MiLtxt, 8, System.Drawing.FontStyle.Regular)

        ev.Graphics.DrawString(VB.Left(NombreEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)

        If NombreEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(VB.Mid(NombreEmpresa.ToString, isizes + 1, isizes), fuente_nor, Brushes.Black, 0, corey)
        End If
        corey = corey + tam_espaciado
        ev.Graphics.DrawString(VB.Left(idpais.ToString & ": " & RifEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(VB.Left(DirEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(VB.Mid(DirEmpresa.ToString, isizes + 1, isizes), fuente_nor, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(VB.Left(TelEmpresa.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
        corey = corey + tam_espaciado
        ' mensajeOtro is printed only when longer than one character, cut to isizes.
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(VB.Left(mensajeOtro.ToString, isizes), fuente_nor, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado

        End If

        corey = corey + 10
        Return corey
    End Function
    ''' <summary>
    ''' Centred ticket report header built like TituloFacturaTicket_Best, but the name rectangle is
    ''' always one bold line high and only mensajeOtro is added below the phones.
    ''' </summary>
    Friend Function TituloReportesTicket_Best(ByVal ev As Printing.PrintPageEventArgs,
                        ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_ancho As Integer, ByVal siIMprimeLogo As Byte) As Integer
        'dibujar logo y titulo 
        Dim MiFuenteT As New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Dim MiFuenteP As New Font("Arial", 8, System.Drawing.FontStyle.Bold)

        Dim stringformat As New StringFormat
        Dim stringformatCE As New StringFormat(StringFormatFlags.NoClip)
        Dim stringformatNE As New StringFormat(StringFormatFlags.NoClip)

        stringformatCE.Alignment = StringAlignment.Center
        stringformatNE.Alignment = StringAlignment.Near
        stringformat.Alignment = StringAlignment.Far

        Dim area As System.Drawing.Rectangle

        Dim x, wlogo As Integer
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            ' Same centring of the 130x130 logo as in TituloFacturaTicket_Best.
            wlogo = (tam_ancho / 2) - 25 - (40)

            Using LogoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(LogoImg, wlogo, corey, 130, 130)
            End Using
            corey = corey + 140
        End If
        ' The name gets one line of height; a longer name still wraps, and NoClip lets it draw
        ' past that height.
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteT.GetHeight(ev.Graphics)))

        ev.Graphics.DrawString(NombreEmpresa.ToString, MiFuenteT, Brushes.Black, area, stringformatCE)
        corey = corey + MiFuenteT.GetHeight(ev.Graphics)
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteT.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, MiFuenteT, Brushes.Black, area, stringformatCE)
        corey = corey + (MiFuenteT.GetHeight(ev.Graphics) + 2)
        x = tam_ancho
        ev.Graphics.DrawLine(System.Drawing.Pens.Blue, corex, corey, x, corey)
        corey = corey + 1
        MiFuenteP = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteP.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(DirEmpresa.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
        corey = corey + (MiFuenteP.GetHeight(ev.Graphics) + 2)


        area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, MiFuenteP.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
        corey = corey + MiFuenteP.GetHeight(ev.Graphics)

        If mensajeOtro.Length > 1 Then
            Dim cont As Integer
            Dim columnx As Integer = 0
            Dim filasy As Integer = 0
            ' Row estimate for mensajeOtro; a 25-character message with isizes 10 reserves 4 rows.
            For cont = 0 To Len(mensajeOtro.ToString)
                If columnx = isizes Or cont = mensajeOtro.ToString.Length Then
                    filasy = filasy + 1
                    columnx = 0
                Else
                    columnx = columnx + 1

                End If

            Next
            filasy = filasy + 1
            area = (New System.Drawing.Rectangle(corex, corey, tam_ancho, filasy * MiFuenteP.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeOtro.ToString, MiFuenteP, Brushes.Black, area, stringformatCE)
            corey = corey + (filasy * MiFuenteP.GetHeight(ev.Graphics))
        End If

        ' Leaves one small-font line of space below the header.
        corey = corey + MiFuenteP.GetHeight(ev.Graphics)

        Return corey
    End Function


    ''' <summary>
    ''' Builds one text line with the total, and any nonzero base/tax, exempt and IGTF amounts, in
    ''' another currency along with the rate used. When MonedaSe differs from Mone, the amounts are
    ''' printed as given, labelled with Mone, and the rate comes from MonedaSe. Otherwise each
    ''' amount goes through LTmonedaCH with LocalVmoneda1 and is labelled with Monex1. My_Formati
    ''' formats amounts with DecTot decimals, while the rate itself is joined as a plain Double in
    ''' the current culture.
    ''' </summary>
    Private Function ColetillaTasaCambio(ByVal NmontoTotal As Double, ByVal NBasesA As Double, ByVal NtaxA As Double, ByVal Nexento As Double, ByVal Nigtf As Double) As String
        Dim Retorno As String = ""
        Dim LatextoOtrasMonedas As String = ""
        Dim laFuenteTasa As String = ""
        ' When MyCodeCountry is 862, the literal "BCV " is placed before the rate's currency name.
        If MyCodeCountry = 862 Then
            laFuenteTasa = "BCV "
        End If
        If MonedaSe.ToString <> Mone.ToString Then
            ' The rate is kept in a local, so the field used by the other branch is not changed.
            Dim NtasaSe As Double = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
            If NBasesA > 0 Then
                ' The base and tax appear together in one parenthesis, and the tax is labelled
                ' with IVApais.
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (B.I. " & My_Formati(NBasesA, DecTot, 1) & "   " & IVApais.ToString & " " & My_Formati(NtaxA, DecTot, 1) & ") "
            End If
            If Nexento > 0 Then
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (Exento " & My_Formati(Nexento, DecTot, 1) & ") "
            End If
            If Nigtf > 0 Then
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (IGTF " & My_Formati(Nigtf, DecTot, 1) & ") "
            End If
            ' Produces "Total en <Mone> <total> <breakdown>, Calculado a Tasa <source><Mone>
            ' <rate> Por <MonedaSe>".
            Retorno = "Total en " & Mone.ToString & " " & My_Formati(NmontoTotal, DecTot, 1) & LatextoOtrasMonedas & ", Calculado a Tasa " & laFuenteTasa & Mone.ToString & " " & NtasaSe & " Por " & MonedaSe.ToString

        Else
            ' LocalVmoneda1 is a field, so a nonzero rate left by an earlier call is reused here
            ' instead of the rate of Monex1.
            If LocalVmoneda1 = 0 Then
                ' The rate is looked up only when LocalVmoneda1 is still 0.
                LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            End If
            If NBasesA > 0 Then
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (B.I. " & My_Formati(LTmonedaCH(LocalVmoneda1, NBasesA, Monex1.ToString), DecTot, 1) & "   " & IVApais.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, NtaxA, Monex1.ToString), DecTot, 1) & ") "
            End If
            If Nexento > 0 Then
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (Exento " & My_Formati(LTmonedaCH(LocalVmoneda1, Nexento, Monex1.ToString), DecTot, 1) & ") "
            End If
            If Nigtf > 0 Then
                LatextoOtrasMonedas = LatextoOtrasMonedas & " (IGTF " & My_Formati(LTmonedaCH(LocalVmoneda1, Nigtf, Monex1.ToString), DecTot, 1) & ") "
            End If


            ' Here the total is shown in Monex1, while the rate text still names Mone first and
            ' Monex1 after "Por".
            Retorno = "Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, NmontoTotal, Monex1.ToString), DecTot, 1) & LatextoOtrasMonedas & ", Calculado a Tasa " & laFuenteTasa & Mone.ToString & " " & LocalVmoneda1 & " Por " & Monex1.ToString

        End If


        Return Retorno
    End Function

End Class

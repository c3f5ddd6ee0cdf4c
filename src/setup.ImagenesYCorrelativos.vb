' Manages the setup form's images and its document counters. The logo and stamp come from fixed
' PNG files under RutaMain & EmpFolder & "Servicios\". Each is re-encoded into a copy so the file
' stays free to be replaced. A newly chosen logo is written to that folder by CambiarImagePr and
' then reloaded, while a chosen background is copied to pctitemp.png. The counters of the correlos
' table are loaded into the text boxes by TraerCorrelativos and written back by
' butsavec_LinkClicked through AjustarCorrelativos, which reloads them afterwards; DBloquercorre
' switches the boxes and the save and cancel links on or off.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the stamp from Servicios\selloyfirma.png, or leaves Pbsello empty when that file is
    ''' missing or cannot be read.
    ''' </summary>
    Public Sub RellenarSello()
        Dim ArchLogo As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"
        Try
            ' Cleared first so that a missing file or a failed load leaves no stale stamp in view.
            Pbsello.Image = Nothing
            If My.Computer.FileSystem.FileExists(ArchLogo) = False Then
                Exit Sub
            End If
            Dim Ms As New IO.MemoryStream()

            '--Img
            Dim Img As New Bitmap(ArchLogo)
            ' A Bitmap opened from a path keeps that file locked until it is disposed, so the
            ' pixels are re-encoded into Ms and Img can be released below.
            Img.Save(Ms, Drawing.Imaging.ImageFormat.Png)

            ' The box gets a copy, so the shown image does not rest on Ms, disposed below.
            Using ImgMs As Image = Image.FromStream(Ms)
                Pbsello.Image = New Bitmap(ImgMs)
            End Using

            '--Liberar
            Ms.Dispose()
            ' Disposing Img releases the lock on selloyfirma.png, so the file can be overwritten
            ' while the form still shows the stamp.
            Img.Dispose()
        Catch ex As Exception
            ' Any load error, such as a damaged or non-image file, ends with an empty box and no
            ' message.
            Pbsello.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a logo, has CambiarImagePr write it as Servicios\logo.png with the
    ''' arguments 135 and 135, and then reloads the box from that file rather than from the picked
    ''' file.
    ''' </summary>
    Private Sub pboxlogo_Click(sender As System.Object, e As System.EventArgs) Handles pboxlogo.Click
        opl1.Title = "Seleccionar Imagen como Logo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If opl1.ShowDialog = DialogResult.OK Then
                pboxlogo.Image = Nothing
                Dim LogoRuta As String = RutaMain.ToString & EmpFolder & "Servicios\logo.png"
                ' When CambiarImagePr returns False the box is cleared, but RellenarLogo still
                ' runs next and shows whatever logo.png holds at that moment, which can be the
                ' previous logo.
                If CambiarImagePr(opl1.FileName, 135, 135, RutaMain.ToString & EmpFolder & "Servicios\logo.png") = False Then
                    pboxlogo.Image = Nothing
                End If
                RellenarLogo()
            End If
        Catch ex As Exception
            ' Errors from the dialog, the conversion or the reload are shown to the user as their
            ' raw message.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as RellenarSello, applied to Servicios\logo.png and pboxlogo; reading through a
    ''' disposed copy keeps logo.png unlocked, so pboxlogo_Click can overwrite it.
    ''' </summary>
    Public Sub RellenarLogo()
        Dim ArchLogo As String = RutaMain.ToString & EmpFolder & "Servicios\logo.png"
        Try
            pboxlogo.Image = Nothing
            If My.Computer.FileSystem.FileExists(ArchLogo) = False Then
                Exit Sub
            End If
            Dim Ms As New IO.MemoryStream()

            '--Img
            Dim Img As New Bitmap(ArchLogo)
            Img.Save(Ms, Drawing.Imaging.ImageFormat.Png)

            ' The box gets a copy, so the shown image does not rest on Ms, disposed below.
            Using ImgMs As Image = Image.FromStream(Ms)
                pboxlogo.Image = New Bitmap(ImgMs)
            End Using

            '--Liberar
            Ms.Dispose()
            Img.Dispose()
        Catch ex As Exception
            ' A load error leaves the logo box empty without telling the user.
            pboxlogo.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shows the chosen image in pbfondo and stores a PNG copy as Servicios\pctitemp.png; nothing
    ''' here applies it to Main's background.
    ''' </summary>
    Private Sub pbfondo_Click(sender As System.Object, e As System.EventArgs) Handles pbfondo.Click
        opl1.Title = "Seleccionar Imagen de Fondo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If opl1.ShowDialog = DialogResult.OK Then
                pbfondo.Image = Nothing
                ' Image.FromFile keeps the chosen file locked for as long as pbfondo shows this
                ' image.
                pbfondo.Image = Image.FromFile(opl1.FileName)
                Dim bmp As Bitmap = New Bitmap(Image.FromFile(opl1.FileName))
                ' Re-encoding through a new Bitmap writes PNG whatever the source format was, so a
                ' chosen .jpg ends up as PNG data in pctitemp.png.
                bmp.Save(RutaMain.ToString & EmpFolder & "Servicios\pctitemp.png", ImageFormat.Png)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the three picture boxes. pbfondo is given the very Image object Main uses as its
    ''' background, not a copy or a file read.
    ''' </summary>
    Public Sub CargarImagenes()
        RellenarLogo()
        pbfondo.Image = Main.BackgroundImage
        RellenarSello()
    End Sub
    ''' <summary>
    ''' After any answer but No, opens index 1 (the second page, zero-based) of both TabMain and
    ''' TabLocal and enables the seven controls that g11x_Lock handles.
    ''' </summary>
    Private Sub BtnImplementaFct_Click(sender As System.Object, e As System.EventArgs) Handles BtnImplementaFct.Click
        Dim DetWar As Object = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine & _
                                      "Confirme, Si desea continuar", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Modificar los medios de facturación")
        If DetWar = vbNo Then Exit Sub
        TabMain.SelectTab(1) 'configuracion
        TabLocal.SelectTab(1) 'configuracion exacta
        g11x_Lock(True)
    End Sub
    ''' <summary>
    ''' Sets Enabled on seven controls to truep, so True makes them usable and False disables them.
    ''' </summary>
    Public Sub g11x_Lock(ByVal truep As Boolean)
        cmfacturaaqui.Enabled = truep
        btnprinterfactura.Enabled = truep
        cmfacturaaquiAlterna.Enabled = truep
        btnprinterfacturaAlterna.Enabled = truep
        cmbremotafact.Enabled = truep
        btnprintercopiafactura.Enabled = truep
        chkotros.Enabled = truep
    End Sub
    ''' <summary>
    ''' Captions for the seven TxtSecuencia boxes; the sixth and seventh get empty text.
    ''' </summary>
    Private Sub TitularCorrelativos()
            lblTitSec1.Text = "Rango FCT Dig 1"
            lblTitSec2.Text = "Rango FCT Dig 2"
            lblTitSec3.Text = "Retenciones Imp."
            lblTitSec4.Text = "Retenciones ISLR"
            lblTitSec5.Text = "Retenciones Munic."
            lblTitSec6.Text = ""
            lblTitSec7.Text = ""
    End Sub
    ''' <summary>
    ''' Resets all 27 counter boxes to "0", the integer being turned into text, so each field shows
    ''' 0 when correlos has no row.
    ''' </summary>
    Private Sub LimpiarCorrelativos()
        txtfacn.Text = 0
        txtnotafn.Text = 0
        txtdebfn.Text = 0
        TxtNotadeentrega.Text = 0
        txtformafn.Text = 0
        TxtNumcompras.Text = 0
        txtrecibefn.Text = 0
        txtpresfn.Text = 0
        txtpedidos.Text = 0
        txtventafn.Text = 0
        txttiquetepos.Text = 0
        txttrasfn.Text = 0
        txtajustafn.Text = 0
        txtordencfn.Text = 0
        txthojaserfn.Text = 0
        txtlistadespfn.Text = 0
        txtinternofn.Text = 0
        txtguiadespacho.Text = 0
        txtpagoprof.Text = 0
        txtrecepcionmercancia.Text = 0
        TxtSecuencia1.Text = 0
        TxtSecuencia2.Text = 0
        TxtSecuencia3.Text = 0
        TxtSecuencia4.Text = 0
        TxtSecuencia5.Text = 0
        TxtSecuencia6.Text = 0
        TxtSecuencia7.Text = 0
    End Sub
    ''' <summary>
    ''' Loads the counters from the first row of correlos. The column-to-box mapping is not in
    ''' column order (corre4 feeds txtguiadespacho, corre15 txtpagoprof, corre18 TxtNotadeentrega).
    ''' It must match the mapping AjustarCorrelativos writes, or each save would shift values
    ''' between fields.
    ''' </summary>
    Private Sub TraerCorrelativos()
        TitularCorrelativos()
        ' When ConectaLe returns False nothing is read and the boxes keep their current text.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "Select * FROM correlos;"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                ' Cleared only after Fill succeeds, so a failed query leaves the previous values
                ' on screen; a NULL column then reads as an empty string through ToString.
                LimpiarCorrelativos()
                If MyData.Rows.Count > 0 Then
                    txtfacn.Text = MyData.Rows(0).Item("corre1").ToString
                    txtnotafn.Text = MyData.Rows(0).Item("corre2").ToString
                    txtdebfn.Text = MyData.Rows(0).Item("corre3").ToString
                    TxtNotadeentrega.Text = MyData.Rows(0).Item("corre18").ToString
                    txtformafn.Text = MyData.Rows(0).Item("corre5").ToString
                    TxtNumcompras.Text = MyData.Rows(0).Item("corre6").ToString
                    txtrecibefn.Text = MyData.Rows(0).Item("corre7").ToString
                    txtpresfn.Text = MyData.Rows(0).Item("corre8").ToString
                    txtpedidos.Text = MyData.Rows(0).Item("corre9").ToString
                    txtventafn.Text = MyData.Rows(0).Item("corre10").ToString
                    txttiquetepos.Text = MyData.Rows(0).Item("corre11").ToString
                    txttrasfn.Text = MyData.Rows(0).Item("corre12").ToString
                    txtajustafn.Text = MyData.Rows(0).Item("corre13").ToString
                    txtordencfn.Text = MyData.Rows(0).Item("corre14").ToString
                    txtpagoprof.Text = MyData.Rows(0).Item("corre15").ToString
                    txtlistadespfn.Text = MyData.Rows(0).Item("corre16").ToString
                    txtinternofn.Text = MyData.Rows(0).Item("corre17").ToString
                    txtguiadespacho.Text = MyData.Rows(0).Item("corre4").ToString
                    txthojaserfn.Text = MyData.Rows(0).Item("corre19").ToString
                    txtrecepcionmercancia.Text = MyData.Rows(0).Item("corre20").ToString
                    TxtSecuencia1.Text = MyData.Rows(0).Item("corre21").ToString
                    TxtSecuencia2.Text = MyData.Rows(0).Item("corre22").ToString
                    TxtSecuencia3.Text = MyData.Rows(0).Item("corre23").ToString
                    TxtSecuencia4.Text = MyData.Rows(0).Item("corre24").ToString
                    TxtSecuencia5.Text = MyData.Rows(0).Item("corre25").ToString
                    TxtSecuencia6.Text = MyData.Rows(0).Item("corre26").ToString
                    TxtSecuencia7.Text = MyData.Rows(0).Item("corre27").ToString
                End If

                ' The connection is closed on both the success and the error path, and errors are
                ' not reported.
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Writes every box back with one UPDATE and then reloads. Val takes the leading number of each
    ''' text: "15" gives 15, "12ab" gives 12 and "" gives 0. This way the TxtSecuencia boxes, which
    ''' the caller does not check, still yield numbers. The statement has no WHERE, so every row of
    ''' correlos gets the same values, while TraerCorrelativos reads only the first.
    ''' </summary>
    Private Sub AjustarCorrelativos()
        If CrearVarios("UPDATE correlos SET corre1=" & Val(txtfacn.Text) & ",corre2=" & Val(txtnotafn.Text) & ",corre3=" & Val(txtdebfn.Text) & ",corre4=" & Val(txtguiadespacho.Text) & _
                     ",corre5=" & Val(txtformafn.Text) & ",corre6=" & Val(TxtNumcompras.Text) & ",corre7=" & Val(txtrecibefn.Text) & ",corre8=" & Val(txtpresfn.Text) & _
                     ",corre9=" & Val(txtpedidos.Text) & ",corre10=" & Val(txtventafn.Text) & ",corre11=" & Val(txttiquetepos.Text) & ",corre12=" & Val(txttrasfn.Text) & _
                     ",corre13=" & Val(txtajustafn.Text) & ",corre14=" & Val(txtordencfn.Text) & ",corre15=" & Val(txtpagoprof.Text) & ",corre16=" & Val(txtlistadespfn.Text) & _
                     ",corre17=" & Val(txtinternofn.Text) & ",corre18=" & Val(TxtNotadeentrega.Text) & ",corre19=" & Val(txthojaserfn.Text) & ",corre20=" & Val(txtrecepcionmercancia.Text) & _
                     ",corre21=" & Val(TxtSecuencia1.Text) & ",corre22=" & Val(TxtSecuencia2.Text) & ",corre23=" & Val(TxtSecuencia3.Text) & ",corre24=" & Val(TxtSecuencia4.Text) & _
                     ",corre25=" & Val(TxtSecuencia5.Text) & ",corre26=" & Val(TxtSecuencia6.Text) & ",corre27=" & Val(TxtSecuencia7.Text), False) = True Then
            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbNewLine & "Debe cerrar y Abrir nuevamente el programa, para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")
            ' On success a tab-separated line is appended to a log under Cuentas\. The file name
            ' drops the first three characters and the slashes of Main.LblFecaja.Text, so a label
            ' in dd/mm/yyyy form gives Logmmyyyy.log. The line holds the date, time and user
            ' fields and the new FCT, NCD, NDB and Pedidos values, with an empty last field.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Modificar Correlativos(Establecer FCT=" & txtfacn.Text & ",NCD=" & txtnotafn.Text & ",NDB=" & txtdebfn.Text & ",Pedidos=" & txtpedidos.Text & ")" & vbTab & UsuarioWin & vbTab & "")
        End If
        ' Runs whether or not CrearVarios succeeded, so any edit that was not stored disappears
        ' from the boxes.
        TraerCorrelativos()
    End Sub
    ''' <summary>
    ''' Enables (True) or disables (False) every counter box together with the save and cancel
    ''' links, and on True puts the cursor in txtfacn.
    ''' </summary>
    Public Sub DBloquercorre(ByVal truep As Boolean)
        txtfacn.Enabled = truep
        txtnotafn.Enabled = truep
        txtdebfn.Enabled = truep
        TxtNotadeentrega.Enabled = truep
        txtformafn.Enabled = truep
        txtnotafn.Enabled = truep
        txtrecibefn.Enabled = truep
        txtpresfn.Enabled = truep
        txtpedidos.Enabled = truep
        txtventafn.Enabled = truep
        txttiquetepos.Enabled = truep
        TxtNumcompras.Enabled = truep
        txtinternofn.Enabled = truep
        txttrasfn.Enabled = truep
        txtajustafn.Enabled = truep
        txtordencfn.Enabled = truep
        txthojaserfn.Enabled = truep
        txtlistadespfn.Enabled = truep
        txtguiadespacho.Enabled = truep
        txtpagoprof.Enabled = truep
        txtrecepcionmercancia.Enabled = truep
        TxtSecuencia1.Enabled = truep
        TxtSecuencia2.Enabled = truep
        TxtSecuencia3.Enabled = truep
        TxtSecuencia4.Enabled = truep
        TxtSecuencia5.Enabled = truep
        TxtSecuencia6.Enabled = truep
        TxtSecuencia7.Enabled = truep
        butsavec.Enabled = truep
        btncancel.Enabled = truep
        If truep = True Then txtfacn.Focus()
    End Sub
    ''' <summary>
    ''' Saves the counters only if each non-sequence box passes IsNumeric, the user answers Yes, and
    ''' the pedido check passes. The first failing box stops the save, and an empty box fails
    ''' IsNumeric as well.
    ''' </summary>
    Private Sub butsavec_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles butsavec.LinkClicked
        ' The KeyPress filters do not stop pasted text, so each box is checked again here.
        ' The TxtSecuencia boxes are not checked and reach the UPDATE through Val.
        If IsNumeric(txtfacn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtnotafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtdebfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(TxtNotadeentrega.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtformafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(TxtNumcompras.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtrecibefn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtpresfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtpedidos.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtventafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txttiquetepos.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txttrasfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtajustafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtordencfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txthojaserfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtlistadespfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtinternofn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtguiadespacho.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtpagoprof.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtrecepcionmercancia.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        ' This box is only a warning; the Yes/No question that follows decides whether the save
        ' goes on.
        MsgBox("¡Este cambio puede afectar irreversiblemente la estabilidad del programa!", MsgBoxStyle.Critical, "Ajustar correlativos")
        Dim DetWar As Short = MsgBox("¿Desea ejecutar esta operación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cambiar correlativos")
        If DetWar = vbNo Then Exit Sub
        ' Val of what VerificarEstabilidadCorre("pedido") returns is kept as text, and the
        ' comparisons below turn it back into a number. For example, found 120 with txtpedidos 100
        ' aborts the save, while found 0, or txtpedidos of 120 or more, lets it go on.
        Dim FacturasAlterior As String = Val(VerificarEstabilidadCorre("pedido"))
        If FacturasAlterior > 0 And Val(FacturasAlterior) > Val(txtpedidos.Text) Then
            MsgBox("Existe un número de Pedido superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & FacturasAlterior)
            Exit Sub
        End If
        Dim GastosAlterior As Integer
        ' The purchase-control value is read before the update, but it is checked only after the
        ' save. For example, found 50 with TxtNumcompras 40 stores 40 and then shows the warning.
        GastosAlterior = Val(VerificarEstabilidadCorre("gastos"))
        AjustarCorrelativos()
        ' The boxes are disabled again after the attempt, whether or not the UPDATE succeeded.
        DBloquercorre(False)
        If GastosAlterior > Val(TxtNumcompras.Text) Then
            MsgBox("Existe un número de Control de Compras superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & GastosAlterior)
        End If
    End Sub
    ''' <summary>
    ''' Discards edits by disabling the boxes and reloading the stored counters.
    ''' </summary>
    Private Sub btncancel_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btncancel.LinkClicked
        DBloquercorre(False)
        TraerCorrelativos()
    End Sub
    ''' <summary>
    ''' Lets only digits, Backspace and Enter through; any other key has KeyChar set to NullChar, so
    ''' the box ignores it. Enter then moves focus to txtnotafn. The handlers below repeat this
    ''' filter, each passing Enter on to the next box.
    ''' </summary>
    Private Sub Txtfacn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtfacn.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If

        ' Keys.Return is 13, the same character as ControlChars.Cr, which the filter above lets
        ' through.
        If e.KeyChar = ChrW(Keys.Return) Then
            txtnotafn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for txtdebfn; Enter moves focus to TxtNotadeentrega.
    ''' </summary>
    Private Sub Txtdebfn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdebfn.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            TxtNotadeentrega.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Handles TxtNotadeentrega with the same filter; Enter moves focus to txtformafn.
    ''' </summary>
    Private Sub Txtordenfn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNotadeentrega.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            txtformafn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for txtformafn; Enter moves focus to TxtNumcompras.
    ''' </summary>
    Private Sub Txtformafn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtformafn.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            TxtNumcompras.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Handles TxtNumcompras with the same filter; Enter moves focus to txtrecibefn.
    ''' </summary>
    Private Sub Txtnotasfn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNumcompras.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            txtrecibefn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Handles txtrecibefn with the same filter; Enter moves focus to txtpresfn.
    ''' </summary>
    Private Sub Txtrevibefn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrecibefn.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            txtpresfn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for txtpresfn; Enter moves focus to txtpedidos, where this chain of handlers
    ''' ends.
    ''' </summary>
    Private Sub Txtpresfn_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtpresfn.KeyPress
        Dim key As Char = e.KeyChar
        If Not ((key < "0"c OrElse key > "9"c) AndAlso key <> ControlChars.Back) OrElse key = ControlChars.Cr Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            txtpedidos.Focus()
        End If
    End Sub
End Class

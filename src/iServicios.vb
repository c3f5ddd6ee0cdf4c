Imports System.Drawing.Printing

Public Class iServicios
    ''' <summary>
    ''' Set to 1 only after a searched code is missing from the table and the user agrees to create
    ''' it. tlsalvar_Click uses it to choose between CrearOtrosConceptos (new record) and the UPDATE
    ''' statement (existing record). FindServicio, the modify command and cancel set it back to 0.
    ''' </summary>
    Dim esnuevo As Int16
    ''' <summary>
    ''' One PrintDocument is reused for every print run, so its PrintPage subscription has to be
    ''' managed by hand in ListadosS.
    ''' </summary>
    Dim imprimedoc As New Printing.PrintDocument()
    Private cory, corx As Integer
    ''' <summary>
    ''' itemsActuales counts the rows drawn on the current page, and maxItems is the page limit
    ''' (ToolStripMenuItem2_Click sets it to 45).
    ''' </summary>
    Private itemsActuales, maxItems As Int32
    ''' <summary>
    ''' ItemsImpresos is the index of the next MyData row to print, and maximoTotal is the last
    ''' valid row index. These fields keep their values between PrintPage calls, which is how each
    ''' new page resumes where the last one stopped.
    ''' </summary>
    Private ItemsImpresos, maximoTotal As Int32
    Dim dbtemp As New DataGridView()
    ''' <summary>
    ''' Loads the service list, sorted by description, into the shared MyData table, then sends it
    ''' to the printer. Imprimirhacer reads MyData by row index during Print, so MyData must not be
    ''' replaced until Print returns. The caller must reset the page counters first.
    ''' </summary>
    Private Sub ListadosS()
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode,sdescribe,sextras,scosto,sventa1,ssalidasx,stotalsalidas FROM servicios Order By sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' With no rows the routine leaves before touching the printer, and the Finally block
            ' still closes the connection.
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para imprimir este listado", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Example: 100 rows gives maximoTotal = 99, so Imprimirhacer stops once ItemsImpresos
            ' reaches 100.
            maximoTotal = MyData.Rows.Count - 1

            Dim oDefault As Printing.PageSettings
            oDefault = New Printing.PageSettings
            Dim oPreview As New PrintPreviewDialog
            Dim oPrint As New PrintDialog
            Try
                imprimedoc.DefaultPageSettings = oDefault
                oPrint.Document = imprimedoc


                If oPrint.ShowDialog = DialogResult.OK Then
                    ' The handler is removed before it is added, so exactly one subscription
                    ' exists after repeated prints. Otherwise each page would be drawn once per
                    ' subscription.
                    RemoveHandler imprimedoc.PrintPage, AddressOf Me.Imprimirhacer
                    AddHandler imprimedoc.PrintPage, AddressOf Me.Imprimirhacer
                    ' StandardPrintController prints without the default page-progress dialog.
                    imprimedoc.PrintController = New Printing.StandardPrintController
                    ' Print runs synchronously and raises PrintPage again for as long as the
                    ' handler sets HasMorePages to True.
                    imprimedoc.Print()
                End If
                CN_Close(CoN)
            Catch ex As Exception
                MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                CN_Close(CoN)
            End Try

        Catch ex As Exception
            MsgBox("¡Error al cargar el listado!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error de data")
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try


    End Sub
    ''' <summary>
    ''' PrintPage handler. Each page gets the company header, the column titles and up to maxItems
    ''' rows, starting at ItemsImpresos. Example with 100 rows and maxItems 45: page 1 prints rows
    ''' 0–44, page 2 prints rows 45–89, and page 3 prints rows 90–99 followed by the footer.
    ''' </summary>
    Private Sub Imprimirhacer(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim CFont As New Font("Arial", 12, FontStyle.Bold)
        Dim tituloreport As New Font("Arial", 8, FontStyle.Bold)
        Dim cory, corx As Single
        cory = ev.MarginBounds.Top - 70
        corx = ev.MarginBounds.Left - 70
        Dim centrar As New StringFormat
        Dim stLeft As New StringFormat(StringFormatFlags.NoClip)
        Dim stRigth As New StringFormat(StringFormatFlags.NoClip)
        stLeft.Alignment = StringAlignment.Center
        stRigth.Alignment = StringAlignment.Near
        ' Far alignment right-aligns the "Precio 1" heading and the price values at x = 700, so
        ' the decimals line up under the heading.
        centrar.Alignment = StringAlignment.Far
        ' Layout is measured from a fixed y of 20, not from the margins. Name at 20, tax ID at 40,
        ' address at 60, phone at 70, title at 100, column headers at 140, first data row at 153.
        cory = 20
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 12, FontStyle.Bold), Brushes.Blue, 20, cory)
        ' The logo is optional and is drawn at 100×100 in the top-right corner. Using disposes the
        ' image, which also releases the lock Image.FromFile holds on the file.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
            Using logo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logo, 700, cory, 100, 100)
            End Using
        End If
        cory = cory + 20
        ev.Graphics.DrawString(idpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, cory)
        cory = cory + 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory = cory + 10
        ev.Graphics.DrawString(TelEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory = cory + 10
        cory = cory + 20
        ev.Graphics.DrawString("LISTADO GENERAL DE SERVICIOS AL " & Main.LblFecaja.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 20, cory)
        cory = cory + 40
        ev.Graphics.DrawString("Codigo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 10, cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 150, cory)
        ev.Graphics.DrawString("Extras", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 450, cory)
        ev.Graphics.DrawString("Precio 1", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, cory, centrar)
        cory = cory + 13
        ' The loop ends when the page holds maxItems rows or the data runs out. With 45 rows at 15
        ' units each, the last row on a full page sits at y = 153 + 44×15 = 813.
        While itemsActuales <> maxItems
            If ItemsImpresos > maximoTotal Then Exit While
            ' Each text column is cut to a fixed length (code 15, description 60, extras 10
            ' characters) so that neighbouring columns do not overlap.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("scode").ToString, 15), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 10, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("sdescribe").ToString, 60), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 150, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("sextras").ToString, 10), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 450, cory)
            ' The stored dot decimal is shown with a comma, matching how prices are typed into the
            ' form.
            ev.Graphics.DrawString(Replace(MyData.Rows(ItemsImpresos).Item("sventa1").ToString, ".", ","), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 700, cory, centrar)
            ItemsImpresos += 1
            itemsActuales += 1
            cory = cory + 15

        End While
        ' Every row is printed. The counters go back to 0 so the next print job starts from row 0,
        ' and HasMorePages = False ends the job.
        If ItemsImpresos > maximoTotal Then
            cory = cory + 20
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            itemsActuales = 0
            ItemsImpresos = 0
            ev.HasMorePages = False

        Else
            ' ItemsImpresos is left unchanged so the next PrintPage call continues from the
            ' following row. Only the per-page count resets.
            cory = cory + 20
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
            ev.Graphics.DrawString("Sistemas DordaBex - Colegios 1.0.58 , Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            itemsActuales = 0
            cory = 20
            ev.HasMorePages = True

        End If

    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the lookup. While the save button is enabled, the form is in
    ''' edit mode and searching is blocked so unsaved input is not replaced.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If tlsalvar.Enabled = True Then Exit Sub
        If e.KeyChar = ChrW(13) Then FindServicio(Trim(txtsearch.Text))

    End Sub
    ''' <summary>
    ''' Looks up a service by exact code. If it is found, the row is loaded into the read-only
    ''' fields. If not, the user may create it: the fields are cleared, esnuevo is set to 1 and
    ''' editing is unlocked with the searched code prefilled in upper case. Empty input and the
    ''' reserved word "servicio" (any case) are rejected, and single quotes are stripped first.
    ''' </summary>
    Public Sub FindServicio(ByVal bfind As String)
        Dim bcod As String
        If bfind = "" Then Exit Sub
        bfind = Replace(bfind, "'", "")
        If UCase(bfind) = UCase("servicio") Then
            MsgBox("¡No se puede crear un Servicio con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            Exit Sub
        End If
        esnuevo = 0
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True) Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The code is passed as a parameter, so the text reaches the query as data.
            Dim findCommand As New MySql.Data.MySqlClient.MySqlCommand("select * FROM servicios where scode = @scode", CoN)
            findCommand.Parameters.AddWithValue("@scode", bfind)
            MyAdapter.SelectCommand = findCommand
            Try
                MyAdapter.Fill(MyData)
            Catch ex As Exception
                MsgBox("¡Error al buscar servicios!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error de data")
                CN_Close(CoN)
                Exit Sub
            End Try
            If MyData.Rows.Count = 0 Then
                bcod = MsgBox("¡El Código de Servicio (" & bfind.ToUpper & ") No Existe!" & vbNewLine & "¿Desea crear este Servicio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Crear Servicio ")
                CN_Close(CoN)
                ' Answering No leaves the form exactly as it was.
                If bcod = vbNo Then Exit Sub
                esnuevo = 1
                ' toton is set True for the editing session; saving or cancelling sets it back to
                ' False.
                toton = True
                mi_carga(False)
                llama_listas()
                txtcode.Text = bfind.ToUpper
                Inv_bloqCotroles(False, 1)
                txtdescribe.Focus()
            Else
                ' The fields are cleared first so no value from a previous record remains. Only
                ' row 0 is loaded.
                mi_carga(False)
                mi_carga(True)
                CN_Close(CoN)

            End If

        End If
    End Sub
    ''' <summary>
    ''' True copies row 0 of MyData into the fields, turning dot decimals into commas. This needs
    ''' MyData to come from the "select *" query, since it reads sporc1 and siva. False resets the
    ''' fields to blanks and zeros and disables the modify command.
    ''' </summary>
    Private Sub mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            txtcode.Text = MyData.Rows(0).Item("scode").ToString
            txtdescribe.Text = MyData.Rows(0).Item("sdescribe").ToString
            txtextras.Text = MyData.Rows(0).Item("sextras").ToString
            txtcosto.Text = Replace(MyData.Rows(0).Item("scosto").ToString, ".", ",")
            txtprecio1.Text = Replace(MyData.Rows(0).Item("sventa1").ToString, ".", ",")
            txtpr1.Text = Replace(MyData.Rows(0).Item("sporc1").ToString, ".", ",")
            txtsalidas.Text = Replace(MyData.Rows(0).Item("ssalidasx").ToString, ".", ",")
            txtcostosalidas.Text = Replace(MyData.Rows(0).Item("stotalsalidas").ToString, ".", ",")
            ' The tax is stored as a number and turned into its display name here. Val gives 0 for
            ' a non-numeric value.
            cmbiva.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("siva").ToString)))
            ModificarYAgregarToolStripMenuItem.Enabled = True
            ' llenarceldasIva reads cmbiva.Text, so it must run after the combo has been set on
            ' the line above.
            llenarceldasIva()
            CalcularVmonedas()
        Else
            txtcode.Text = ""
            txtdescribe.Text = ""
            txtextras.Text = ""
            txtcosto.Text = 0
            txtprecio1.Text = 0
            txtpr1.Text = 0
            txtsalidas.Text = 0
            txtcostosalidas.Text = 0
            cmbiva.Text = DevTaxNameSTR(0)
            ModificarYAgregarToolStripMenuItem.Enabled = False
            CalcularVmonedas()
        End If

    End Sub
    ''' <summary>
    ''' Passing True locks the editable fields and disables save, cancel and the tax combo. Passing
    ''' False does the opposite. The Enabled state of tlsalvar then acts as the "editing" flag that
    ''' many handlers check before doing anything.
    ''' </summary>
    Private Sub Inv_bloqCotroles(ByVal falsep As Boolean, Optional nuevosC As Integer = 0)
        txtdescribe.ReadOnly = falsep
        txtextras.ReadOnly = falsep
        txtcosto.ReadOnly = falsep
        txtprecio1.ReadOnly = falsep
        txtpr1.ReadOnly = falsep
        ' The flag is inverted because the buttons must be enabled exactly when the fields are not
        ' read-only.
        If falsep = True Then falsep = False Else falsep = True
        tlsalvar.Enabled = falsep
        tlcancel.Enabled = falsep
        cmbiva.Enabled = falsep

    End Sub
    Private Sub iServicios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' The shared Listados form gets its caption and lblllamada text before it is shown as a child
    ''' of Main.
    ''' </summary>
    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        Listados.lblllamada.Text = "Productos de Servicio"
        Listados.Text = "Lista de Servicios"
        Listados.MdiParent = Main
        Listados.Show()
    End Sub

    Private Sub txtcosto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        ' A typed dot becomes a comma, so decimals are always entered with a comma. Only digits,
        ' backspace, Enter and the separator get through; any other key is cancelled by setting it
        ' to the null character. Enter moves on to the price field.
        If e.KeyChar = "."c Then e.KeyChar = Chr(44)
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = vbNullChar
        End Select
        If e.KeyChar = ChrW(13) Then txtprecio1.Focus()

    End Sub

    ''' <summary>
    ''' Adds a percentage to a base and rounds to two decimals. Example: base 100 with 30 gives 100
    ''' + 30 = 130.00. It returns 0 unless both arguments are positive.
    ''' </summary>
    Private Function DevValor(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        Dim precio_costo As Double
        Dim Utilidad As Double
        If aMonto > 0 And basecAL > 0 Then
            Utilidad = Format(basecAL + (basecAL * aMonto) / 100, "0.00")
            Return Utilidad
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Chooses the direction CalculoPreciosVenta works in. It is 1 after the price field gains
    ''' focus (the percentage is derived from the price) and 0 after the percentage field gains
    ''' focus (the price is derived from the percentage).
    ''' </summary>
    Dim editaPrecio As Integer = 0
    Private Sub txtprecio1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio1.GotFocus
        editaPrecio = 1
        ' Selecting the whole value means typing replaces it instead of appending to it.
        If txtprecio1.Text <> "" Then
            txtprecio1.SelectionStart = 0
            txtprecio1.SelectionLength = txtprecio1.Text.Length
        End If
    End Sub

    Private Sub txtprecio1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        If e.KeyChar = "."c Then e.KeyChar = Chr(44)
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = vbNullChar
        End Select
        If e.KeyChar = ChrW(13) Then cmbiva.Focus()


    End Sub

    Private Sub txtpr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "."c Then e.KeyChar = Chr(44)
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = vbNullChar
        End Select
        ' Enter in the percentage field moves focus to the toolbar, where the save button is.
        If e.KeyChar = ChrW(13) Then ToolStrip1.Focus()
    End Sub

    Private Sub txtpr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.GotFocus
        editaPrecio = 0
        If txtpr1.Text <> "" Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = txtpr1.Text.Length
        End If
    End Sub

    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = ChrW(13) Then txtextras.Focus()

    End Sub

    Private Sub txtcosto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcosto.GotFocus
        If txtcosto.Text <> "" Then
            txtcosto.SelectionStart = 0
            txtcosto.SelectionLength = txtcosto.Text.Length
        End If
    End Sub

    Private Sub txtextras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = ChrW(13) Then txtcosto.Focus()

    End Sub

    Private Sub cmbmonedappal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then txtcosto.Focus()
    End Sub

    ''' <summary>
    ''' Deletion is allowed only outside edit mode and with a record loaded. HRespA is cleared
    ''' before Seguro(35, "") so that only a True set during this call lets the DELETE run. After a
    ''' successful delete the fields are blanked.
    ''' </summary>
    Private Sub EliminarProductoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        Dim msgR As String
        If tlsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        msgR = MsgBox("¿Desea Eliminar este Servicio?" & vbNewLine & "#" & txtcode.Text & "," & Strings.Left(txtdescribe.Text, 30) & "...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar producto")
        If msgR = vbNo Then Exit Sub
        HRespA = False
        Seguro(35, "")
        If HRespA = True Then
            If CrearVarios("DELETE FROM servicios where scode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtcode.Text) & "'", 0) = True Then
                mi_carga(False)
                MsgBox("¡Servicio Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Servicio Eliminado")

            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the loaded record into edit mode. esnuevo = 0 makes the later save an UPDATE.
    ''' llama_listas rebuilds the tax list while keeping the current selection.
    ''' </summary>
    Private Sub ModificarYAgregarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        toton = True
        esnuevo = 0
        tlsalvar.Enabled = True
        Inv_bloqCotroles(False, 0)
        llama_listas()
        txtcosto.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds the tax choices. A non-contributor gets only EXENTO. A contributor gets IVA1, IVA2
    ''' and IVA3 only when their rates are above 0, plus EXENTO. Example: Iva2 = 0 and Iva3 = 8
    ''' gives IVA1, IVA3, EXENTO. The previous text is kept; a blank one defaults to EXENTO or IVA1.
    ''' </summary>
    Private Sub llama_listas()
        Dim asave As String
        asave = cmbiva.Text
        cmbiva.Items.Clear()
        If IsContribuyente = False Then
            cmbiva.Items.Add("EXENTO")
            If asave = vbNullString Then
                cmbiva.Text = "EXENTO"
            Else
                cmbiva.Text = asave
            End If
        Else
            cmbiva.Text = "IVA1"
            cmbiva.Items.Add("IVA1")
            If Iva2 > 0 Then cmbiva.Items.Add("IVA2")
            If Iva3 > 0 Then cmbiva.Items.Add("IVA3")
            cmbiva.Items.Add("EXENTO")
            cmbiva.Text = asave
            If asave = vbNullString Then
                cmbiva.Text = "IVA1"
            Else
                cmbiva.Text = asave
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the selected tax name into its rate in txteiva1. EXENTO, a blank or any other text
    ''' gives 0.
    ''' </summary>
    Public Sub llenarceldasIva()
        Dim cIva As Double = 0
        If cmbiva.Text = "IVA1" Then
            cIva = Iva1
        ElseIf cmbiva.Text = "IVA2" Then
            cIva = Iva2
        ElseIf cmbiva.Text = "IVA3" Then
            cIva = Iva3
        Else
            cIva = 0
        End If
        txteiva1.Text = cIva

    End Sub

    ''' <summary>
    ''' Writes the service list to nfile as tab-separated lines through VB file number 1: company
    ''' name, tax ID, a title, a header row, then one numbered line per service with decimal commas.
    ''' The Catch block closes file 1 as well as the connection, so a failed export does not leave
    ''' the file number in use.
    ''' </summary>
    Private Sub ExportarReporteSS(ByVal nfile As String)
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode,sdescribe,sdepartamento,sgarantia,sextras,scosto,sventa1,sventa2,sventa3,sventa4,smedida,ssalidasx,stotalsalidas FROM servicios Order By sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Exportar", MsgBoxStyle.OkOnly)
                CN_Close(CoN)
                Exit Sub
            End If
            Dim jj As Integer

            ' OpenMode.Output creates the file or overwrites an existing one.
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            ' vbNewLine plus PrintLine's own line ending produce empty lines between the header
            ' blocks.
            PrintLine(1, vbNewLine)
            PrintLine(1, "Listado de Servicios,Exportado desde Sistemas DordaBex DordaBex Colegios")
            PrintLine(1, vbNewLine)
            PrintLine(1, "#" & vbTab & "CODIGO" & vbTab & "DESCRIPCION" & vbTab & "EXTRAS" & vbTab & "P. COSTO" & vbTab & "PRECIO 1" & vbTab & "SALIDA" & vbTab & "SALIDA EN " & Mone.ToString & vbTab & "COSTO DE SALIDA " & Mone.ToString)
            For jj = 0 To MyData.Rows.Count - 1
                ' jj + 1 numbers the lines from 1, and the final column is the literal 0 for every
                ' row.
                PrintLine(1, CStr(jj + 1) & vbTab & MyData.Rows(jj).Item("Scode").ToString & vbTab & MyData.Rows(jj).Item("sdescribe").ToString & vbTab & MyData.Rows(jj).Item("sextras").ToString & vbTab & Replace(MyData.Rows(jj).Item("scosto").ToString, ".", ",") & vbTab & Replace(MyData.Rows(jj).Item("sventa1").ToString, ".", ",") & vbTab & Replace(MyData.Rows(jj).Item("ssalidasx").ToString, ".", ",") & vbTab & Replace(MyData.Rows(jj).Item("stotalsalidas").ToString, ".", ",") & vbTab & CStr(0))
            Next jj
            FileClose(1)
            CN_Close(CoN)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Exportar informe de servicios")
        End Try


    End Sub

    ''' <summary>
    ''' Renaming needs the permission check Seguro(43, "") to set HRespA. The new code comes from an
    ''' InputBox; an empty result (including Cancel) stops here. The old code is kept in txtcode.Tag
    ''' for the WHERE clause. Example: "  AB12  " is cut to 15 characters, then trimmed to "AB12",
    ''' and that value is both stored and reloaded.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        Dim msgR As String
        If tlsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        msgR = MsgBox("¿Desea Cambiar el codigo a este Servicio ?" & vbNewLine & "(" & txtcode.Text & ") ," & Strings.Left(txtdescribe.Text, 30) & "...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar Código")
        If msgR = vbNo Then Exit Sub
        HRespA = False
        Seguro(43, "")
        If HRespA = True Then
            Dim NewPassword As String = InputBox("¡Introduzca un nuevo código!", "Cambio de código de Servicio")
            If NewPassword = vbNullString Then
                MsgBox("¡Codigo invalido!", MsgBoxStyle.Information, "Codigo incorrecto")
                Exit Sub
            End If
            NewPassword = Replace(NewPassword, "'", "")
            txtcode.Tag = txtcode.Text
            ' Left is applied before Trim, so leading spaces count toward the 15-character limit.
            If CrearVarios("update servicios set scode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(Strings.Left(NewPassword, 15))) & "' where scode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "'", 0) = True Then
                FindServicio(Trim(Strings.Left(NewPassword, 15)))
                MsgBox("¡Código Cambiado!", MsgBoxStyle.Information, "Servicio Modificado")
                txtsearch.Clear()
                txtcode.Tag = ""

            Else
                MsgBox("¡No se pudo cambiar el código!", MsgBoxStyle.Exclamation, "Imposible realizar")

            End If
        End If
    End Sub

    ''' <summary>
    ''' The currency label and the converted cost and price labels are set up before any record is
    ''' loaded.
    ''' </summary>
    Private Sub iServicios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbllamoneda.Text = DevMonedaSTR(MonedaProcesos)
        Me.Location = New Point(10, 10)
        CalcularVmonedas()
    End Sub

    ''' <summary>
    ''' These toolbar buttons call PerformClick on their menu items, so the edit-mode and empty-code
    ''' checks in the menu handlers also apply here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        If tlsalvar.Enabled = True Then Exit Sub
        MsgBox("¡Escriba el Código del Concepto a Crear en el Campo de Busqueda y Pulse Enter!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crear Nuevo")
        txtsearch.Focus()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnrevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reloads the current code from the database. This is skipped in edit mode so unsaved changes
    ''' are kept.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If tlsalvar.Enabled = True Then Exit Sub
        FindServicio(txtcode.Text)
    End Sub

    ''' <summary>
    ''' Checks run in order: code, description, tax, then price; the first failure stops the save
    ''' and focuses the field. A non-numeric cost or percentage is silently set to 0, but the price
    ''' must be numeric. After a successful save the form is locked and reloaded through
    ''' FindServicio so it shows the stored values.
    ''' </summary>
    Private Sub tlsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsalvar.Click
        If txtcode.Text = "" Then
            MsgBox("¡Falta el codigo del Servicio a crear!", MsgBoxStyle.Exclamation, "Error en campo")
            Exit Sub
        End If
        If txtdescribe.Text = "" Then
            MsgBox("¡Falta la Descripción del Servicio a crear!", MsgBoxStyle.Exclamation, "Error en campo")
            txtdescribe.Focus()
            Exit Sub
        End If
        ' A straight quote in the code is replaced with an acute accent before saving.
        txtcode.Text = Replace(txtcode.Text, "'", "´")
        If cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Impuesto de este producto!", MsgBoxStyle.Exclamation, "Error en campo")
            cmbiva.Focus()
            Exit Sub
        End If
        If IsNumeric(txtprecio1.Text) = False Then
            MsgBox("¡Debe especificar Precio de venta válido!", MsgBoxStyle.Exclamation, "Error en campo")
            txtprecio1.Focus()
            Exit Sub
        End If
        If IsNumeric(txtcosto.Text) = False Then
            txtcosto.Text = 0
        End If
        If IsNumeric(txtpr1.Text) = False Then
            txtpr1.Text = 0
        End If
        ' GUARDAR
        If esnuevo = 1 Then
            ' A new record goes through CrearOtrosConceptos, with the tax name converted back to
            ' its number.
            If CrearOtrosConceptos(0, txtcode.Text, txtdescribe.Text, txtextras.Text, txtcosto.Text, txtprecio1.Text, txtpr1.Text, DevTaxNameINT(cmbiva.Text)) = True Then
                Inv_bloqCotroles(True, 0)
                toton = False
                FindServicio(txtcode.Text)
            Else
                MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", MsgBoxStyle.Exclamation, "Error general - verificar datos")

            End If
        Else
            ' Description and extras lose any quotes and are escaped. Numeric fields change their
            ' comma to a dot, because the SQL literals need a dot decimal. The row is matched by
            ' the escaped code.
            If CrearVarios("UPDATE servicios SET sdescribe ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(txtdescribe.Text, "'", "")) & "',sextras ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(txtextras.Text, "'", "") & "") & "',scosto =" & Replace(txtcosto.Text, ",", ".") & ",sventa1 =" & Replace(txtprecio1.Text, ",", ".") & ",sporc1 =" & Replace(txtpr1.Text, ",", ".") & ",siva =" & DevTaxNameINT(cmbiva.Text) & " WHERE scode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtcode.Text) & "' ;", 0) = True Then
                MsgBox("Producto (" & txtcode.Text & ") Modificado Satisfactoriamente", MsgBoxStyle.Information, "Producto Guardado")
                Inv_bloqCotroles(True, 0)
                toton = False
                FindServicio(txtcode.Text)
            Else
                MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", MsgBoxStyle.Exclamation, "Error general - verificar datos")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode and clears the new-record flag. The field contents stay as they were until
    ''' the next search.
    ''' </summary>
    Private Sub tlcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcancel.Click
        Inv_bloqCotroles(True, 0)
        MsgBox("¡Se ha cancelado el Proceso!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso Abortado")
        toton = False
        esnuevo = 0

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If tlsalvar.Enabled = True Then Exit Sub
        Dim openfile As New SaveFileDialog()
        openfile.Title = "Exportar Listado de Servicios "
        ' Both filter choices receive the same tab-separated output from ExportarReporteSS.
        openfile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If openfile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ExportarReporteSS(openfile.FileName)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The page size and both counters are reset before every print, because Imprimirhacer resumes
    ''' from these fields.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If tlsalvar.Enabled = True Then Exit Sub
        maxItems = 45
        ItemsImpresos = 0
        itemsActuales = 0
        ListadosS()
    End Sub
    ''' <summary>
    ''' Sets the currency captions and shows the cost and price converted with the exchange rate of
    ''' MonedaProcesos. Monex1 or Monex2 is used as the label when MonedaProcesos is 1 or 2;
    ''' otherwise Mone is used. A non-numeric field shows as 0.
    ''' </summary>
    Public Sub CalcularVmonedas()
        Dim coste1 As Double
        Dim Vent1 As Double
        Dim mon1 As Integer = MonedaProcesos
        Dim nombrep1 As String = Mone.ToString
        Dim nombrel1 As String = Mone.ToString
        If mon1 = 1 Then nombrep1 = Monex1.ToString
        If mon1 = 2 Then nombrep1 = Monex2.ToString
        lblfmcosto.Text = nombrep1
        Label17.Text = nombrep1
        Label5.Text = Mone.ToString
        Label21.Text = Mone.ToString
        If IsNumeric(txtcosto.Text) = True Then coste1 = PriceInDifMoneyUPS(txtcosto.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
        If IsNumeric(txtprecio1.Text) = True Then Vent1 = PriceInDifMoneyUPS(txtprecio1.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))

        lblcostop.Text = My_Formati(coste1, DecTot, 1)
        lblpreciop1.Text = My_Formati(Vent1, DecTot, 1)

    End Sub


    ''' <summary>
    ''' Every key except Enter is cancelled, so the tax can only be picked from the list and never
    ''' typed.
    ''' </summary>
    Private Sub cmbiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
            Case Else
                e.KeyChar = vbNullChar
        End Select
        If e.KeyChar = ChrW(13) Then ToolStrip1.Focus()

    End Sub


    ''' <summary>
    ''' Recalculation runs only while the user is typing in the field. This keeps the text that
    ''' CalculoPreciosVenta writes back into the fields from starting another round.
    ''' </summary>
    Private Sub txtprecio1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio1.TextChanged
        If txtprecio1.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtpr1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtcosto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcosto.TextChanged
        If txtcosto.Focused = False Then Exit Sub
        calcularElCosto(True)
    End Sub
    ''' <summary>
    ''' Normalizes the decimal separator, forces a non-numeric cost to 0, refreshes the converted
    ''' cost label, then recomputes the price side.
    ''' </summary>
    Private Sub calcularElCosto(ByVal evalor As Boolean)
        txtcosto.Text = Reemplazardecimales(txtcosto.Text)
        If IsNumeric(txtcosto.Text) = False Then txtcosto.Text = 0
        lblcostop.Text = My_Formati(PriceInDifMoneyUPS(txtcosto.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' Runs only in edit mode, with a code and a positive cost. With editaPrecio = 0 the price is
    ''' derived from the percentage; with 1 the percentage is derived from the price. Both
    ''' directions apply the same tax multiplier.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        If tlsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If IsNumeric(txtcosto.Text) = False Then Exit Sub
        If CDbl(txtcosto.Text) <= 0 Then Exit Sub
        llenarceldasIva()
        Dim eiva As Double = CDbl(txteiva1.Text)
        If editaPrecio = 0 Then

            txtpr1.Text = Reemplazardecimales(txtpr1.Text)
            If IsNumeric(txtpr1.Text) = False Then
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If
            If CDbl(txtpr1.Text) > 0 Then
                ' The multiplier is built from text. A rate of 16 formats as "16,00" (or "16.00"),
                ' giving "1.1600" (or "1.16.00"), which Val reads as 1.16. A rate of 8 gives 1.08,
                ' and 0 gives 1.0. The taxed result of DevPrecioVal goes in the label, and the
                ' field gets it converted down by the exchange rate.
                lblpreciop1.Text = My_Formati(DevPrecioVal(CDbl(txtcosto.Text), CDbl(txtpr1.Text), "+"c) * Val("1." & Replace(Format(eiva, "00.00"), ",", "")), DecTot, 0)
                txtprecio1.Text = My_Formati(PriceInDifMoneyDownS(CDbl(lblpreciop1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)

            Else
                txtprecio1.Text = 0

            End If
        Else
            ' Price direction: the typed price is converted with the exchange rate, the tax is
            ' removed by dividing by the same multiplier, and DevPorcent compares the result with
            ' the converted cost. Example: a converted price of 116 at 16% gives a base of 100.
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)
            If IsNumeric(txtprecio1.Text) = False Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
            If CDbl(txtprecio1.Text) > 0 Then
                Dim basi As Double = CDbl(lblpreciop1.Text) / Val("1." & Replace(Format(eiva, "00.00"), ",", ""))
                txtpr1.Text = DevPorcent(CDbl(lblcostop.Text), basi)
            Else
                txtpr1.Text = 0
            End If
        End If
    End Sub

End Class

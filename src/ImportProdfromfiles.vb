' Imports records of five kinds (Alumnos, Clientes, Proveedores, Representantes, Otros Conceptos)
' from a semicolon-delimited CSV or tab-delimited TXT file into the database through per-kind
' creation routines. A menu handler fills listinicia with the field names and sets Label1.Text,
' which every later step reads to choose its branch. The user reorders or trims that list, and its
' order then maps field names to grid column positions through DevolverVital. Opening a file loads
' raw lines into dbprepara, and PreparationPrevia moves into dbi1 only the rows whose two vital
' fields are non-blank. The review button runs the matching Check routine in count-only mode and
' enables the start button, which runs it again to write records and keeps only the rows marked
' "FALLA-" in dbi1. The steps must run in that order: choose a kind, open a file, review, then
' start.
Imports MySql.Data.MySqlClient

Public Class ImportProdfromfiles
    ''' <summary>
    ''' Resets both grids and the field list on every load, so no field list, columns or rows from a
    ''' previous use carry over.
    ''' </summary>
    Private Sub ImportProdfromfiles_Load(sender As Object, e As EventArgs) Handles Me.Load
        listinicia.Items.Clear()
        dbi1.Rows.Clear()
        dbi1.Columns.Clear()
        dbprepara.Rows.Clear()
        dbprepara.Columns.Clear()
        Me.Location = New System.Drawing.Point(4, 7)
        ' Label1 holds the chosen import kind and stays empty until a menu item sets it;
        ' AbrirArchivo refuses to read a file while it is empty.
        Label1.Text = ""
        Label2.Text = ""
    End Sub
    ''' <summary>
    ''' Disables the tab control and toolstrip while long row loops run and re-enables them
    ''' afterwards, so the user cannot start another import, review or file load midway; callers
    ''' must pair a False call with a True call.
    ''' </summary>
    Public Sub nlock(ntrue As Boolean)
        TabControl2.Enabled = ntrue
        ToolStrip1.Enabled = ntrue
    End Sub
    ''' <summary>
    ''' Replaces the field list with the names in midata, in the given order, which becomes the
    ''' default column order for the file. Empty names are skipped. It also clears dbi1 entirely, so
    ''' switching kinds discards any loaded rows.
    ''' </summary>
    Private Sub LoadSeleccionar(midata() As String)
        listinicia.Items.Clear()
        dbi1.Rows.Clear()
        dbi1.Columns.Clear()
        ' An array with a single element returns here after clearing, leaving the open button and
        ' status labels unchanged; every menu item in this form passes at least five names.
        If UBound(midata) = 0 Then Exit Sub
        For i = 0 To UBound(midata)
            If midata(i) <> "" Then listinicia.Items.Add(midata(i))
        Next
        ' Opening a file is only meaningful once a field list exists, so the open button is
        ' enabled here rather than on load.
        tlabrir.Enabled = True
        Label2.Text = "1. Definiendo columnas"
        lblstatus.Text = "Preparando..."
    End Sub
    ''' <summary>
    ''' The first field uses the idpais label text, and the same text is used later as the vital key
    ''' for Clientes, so both places must produce the same string.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MnuClientes.Click
        MsgBox("Por favor siga los siguientes pasos para la importación" & vbNewLine & "1. Seleccione los campos y quite los no requeridos" & vbNewLine & "2. Abra el archivo correspondiente" & vbNewLine & "3. Asegurese del orden de las columnas" & vbNewLine & "4. Revise el listado (Mantenga los CAMPOS VITALES)" & vbNewLine & "5. Inicie la importación!", vbInformation, "INDICACIONES PARA IMPORTAR")
        ' Label1.Text is set after LoadSeleccionar, so the kind name is only valid once the field
        ' list is ready.
        LoadSeleccionar(New String() {idpais.ToString, "Nombre Cliente", "Dirección", "Teléfono", "Correo", "Membresía", "Observaciones"})
        Label1.Text = "Clientes"
    End Sub

    Private Sub ProveedoresToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MnuProveedores.Click
        MsgBox("Por favor siga los siguientes pasos para la importación" & vbNewLine & "1. Seleccione los campos y quite los no requeridos" & vbNewLine & "2. Abra el archivo correspondiente" & vbNewLine & "3. Asegurese del orden de las columnas" & vbNewLine & "4. Revise el listado (Mantenga los CAMPOS VITALES)" & vbNewLine & "5. Inicie la importación!", vbInformation, "INDICACIONES PARA IMPORTAR")
        ' Proveedores uses the idpais label text as its first vital field, as Clientes does, and
        ' adds "Nombre Proveedor" as the second.
        LoadSeleccionar(New String() {idpais.ToString, "Nombre Proveedor", "Dirección", "Teléfono", "Correo"})
        Label1.Text = "Proveedores"
    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        ' Moves the selected field one position up.
        CmdMover(0)
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Moves the selected field one position down.
        CmdMover(1)
    End Sub
    ''' <summary>
    ''' Swaps the selected field with its neighbour; Index 0 moves it up and 1 moves it down. With
    ''' no selection the first item is used. For example, with A, B, C and C selected, Index 0 gives
    ''' A, C, B and keeps C selected at position 1. Only the header texts follow the swap; cell data
    ''' stays put, so after moving, DevolverVital reads a different column for that field.
    ''' </summary>
    Private Sub CmdMover(Index As Integer)
        Dim indexl As Long
        Dim tempordena As String
        indexl = listinicia.Items.Count - 1
        ' An empty list has nothing to move.
        If indexl < 0 Then Exit Sub
        indexl = listinicia.SelectedIndex
        If indexl < 0 Then indexl = 0
        Select Case Index
            Case 0 'Subir Item
                ' The top item cannot go up, and the bottom item cannot go down, so both cases
                ' leave the list unchanged.
                If indexl = 0 Then Exit Sub
                tempordena = listinicia.SelectedItem
                listinicia.Items(indexl) = listinicia.Items(indexl - 1)
                listinicia.Items(indexl - 1) = tempordena
                ' Reselecting the moved item lets repeated clicks keep moving the same field.
                listinicia.SelectedItem = listinicia.Items(indexl - 1)
            Case 1 'Bajar Item
                If indexl = listinicia.Items.Count - 1 Then Exit Sub
                tempordena = listinicia.Items(indexl)
                listinicia.Items(indexl) = listinicia.Items(indexl + 1)
                listinicia.Items(indexl + 1) = tempordena
                listinicia.SelectedItem = listinicia.Items(indexl + 1)
        End Select
        ' Headers are refreshed after every swap so the grid shows which field each column now
        ' represents.
        RenombrarColumnas()
    End Sub
    ''' <summary>
    ''' Builds the same set of generic columns in both grids so that row copies by index between
    ''' them line up. ncosita arrives as the upper bound of the first split line. The loop runs from
    ''' 0 to ncosita inclusive, so it creates ncosita + 1 columns.
    ''' </summary>
    Public Sub CreatecolumnasAll(ncosita As Integer)
        dbi1.Columns.Clear()
        dbprepara.Columns.Clear()
        Dim longlist As Integer
        longlist = listinicia.Items.Count
        ' Ensures there are at least as many columns as field names, plus one. For example, a
        ' first line with 4 fields gives 3, and a list of 6 names raises it to 6, so 7 columns
        ' named "Columna 1" to "Columna 7" are created; the extra columns keep their generic
        ' names.
        If longlist > ncosita Then ncosita = longlist
        For i = 0 To ncosita
            dbi1.Columns.Add(i, "Columna " & CStr(i + 1))
            dbprepara.Columns.Add(i, "Columna " & CStr(i + 1))
        Next
        RenombrarColumnas()
    End Sub
    ''' <summary>
    ''' Copies each field name in list order onto the header of the column at the same index, so
    ''' header i always names the field that DevolverVital returns i for.
    ''' </summary>
    Public Sub RenombrarColumnas()
        If dbi1.Columns.Count = 0 Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To listinicia.Items.Count - 1
            If dbi1.Columns.Count < i Then Continue For
            dbi1.Columns(i).HeaderText = listinicia.Items(i)
        Next
    End Sub

    Private Sub listinicia_KeyUp(sender As Object, e As KeyEventArgs) Handles listinicia.KeyUp
        ' The Delete key works the same as the remove button, including its vital-field and
        ' loaded-data checks.
        If listinicia.Items.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then tlremove.PerformClick()
    End Sub
    ''' <summary>
    ''' Keeps the remove button disabled for vital fields of every kind. Once dbi1 holds rows the
    ''' button state is left as it is, because removing a field would shift the field-to-column
    ''' mapping under loaded data.
    ''' </summary>
    Private Sub listinicia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listinicia.SelectedIndexChanged
        If dbi1.Rows.Count > 0 Then Exit Sub
        If listinicia.SelectedItem = "Código" Or listinicia.SelectedItem = "Descripción" Or listinicia.SelectedItem = idpais.ToString Or listinicia.SelectedItem = "Nombre Cliente" Or listinicia.SelectedItem = "Nombres y Apellidos" Or listinicia.SelectedItem = "Cédula" Or listinicia.SelectedItem = "Nombre Representante" Or listinicia.SelectedItem = "Nombre Proveedor" Then
            tlremove.Enabled = False
        Else
            tlremove.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected field from the list, but only before any data is loaded and only for
    ''' non-vital fields. The vital names checked here match the pairs that PreparationPrevia and
    ''' the Check routines look up.
    ''' </summary>
    Private Sub Tlremove_Click(sender As Object, e As EventArgs) Handles tlremove.Click
        ' With rows loaded the field list is frozen, so the button is disabled and nothing is
        ' removed.
        If dbi1.Rows.Count > 0 Then
            tlremove.Enabled = False
            Exit Sub
        End If
        If listinicia.SelectedItem = "Código" Or listinicia.SelectedItem = "Descripción" Or listinicia.SelectedItem = idpais.ToString Or listinicia.SelectedItem = "Nombre Cliente" Or listinicia.SelectedItem = "Nombres y Apellidos" Or listinicia.SelectedItem = "Cédula" Or listinicia.SelectedItem = "Nombre Representante" Or listinicia.SelectedItem = "Nombre Proveedor" Then
            MsgBox("¡Campo Necesario, no se puede eliminar!", MsgBoxStyle.Exclamation, "Campo Obligatorio")
            tlremove.Enabled = False
            Exit Sub
        End If
        ' The removal shifts every later field one position left, and so one column earlier for
        ' DevolverVital.
        listinicia.Items.RemoveAt(listinicia.SelectedIndex)
        tlremove.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the chosen file and then runs the vital-field filter. Fields must be chosen first,
    ''' because AbrirArchivo sizes the columns from the field count and names them from the list.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles tlabrir.Click
        If listinicia.Items.Count = 0 Then
            MsgBox("¡Debe escoger los campos antes de seleccionar el archivo!", MsgBoxStyle.Exclamation, "Campos incompletos")
            Exit Sub
        End If
        Dim Openfl As OpenFileDialog = New OpenFileDialog
        Openfl.Title = "Abrir Archivo de datos a Importar"
        ' The filter offers only .csv and .txt, matching the two delimiters that AbrirArchivo
        ' recognises by extension.
        Openfl.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"
        Try
            If Openfl.ShowDialog() = System.Windows.Forms.DialogResult.OK Then 'Al presionar clic en el boton OK
                If AbrirArchivo(Openfl.FileName) Then
                    ' Builds the text that names the vital fields for the warning; the wording for
                    ' each kind is chosen by Label1.Text and defaults to the Código/Descripción
                    ' pair.
                    Dim umessage As String = "Código" & " - " & "Descripción"
                    If Label1.Text = "Alumnos" Then
                        umessage = "Cédula" & " - " & "Nombres y Apellidos"
                    ElseIf Label1.Text = "Clientes" Then
                        umessage = idpais.ToString & " Nombre Cliente"
                    ElseIf Label1.Text = "Proveedores" Then
                        umessage = idpais.ToString & " Nombre Proveedor"
                    ElseIf Label1.Text = "Representantes" Then
                        umessage = "Cédula" & " - " & "Nombres Representante"
                    ElseIf Label1.Text = "Otros Conceptos" Then
                        umessage = "Código" & " - " & "Descripción"
                    End If
                    MsgBox("¡Se realizará una validación Previa y se descartarán todos los registros cuyos CAMPOS VITALES (" & umessage & ") estén vacios!", MsgBoxStyle.Exclamation, "Validación de Campos Vitales")
                    ' PreparationPrevia runs only when AbrirArchivo returns True, so a failed read
                    ' leaves dbi1 empty and the review button off.
                    PreparationPrevia()
                End If
            End If
        Catch ex As Exception
            ' Errors raised by the dialog or the preparation steps are shown as a plain message
            ' box.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the file line by line into dbprepara and returns True when the whole file was read. It
    ''' returns the default False without reading when no kind is chosen. The first line sizes the
    ''' columns and is also added as a data row.
    ''' </summary>
    Private Function AbrirArchivo(nfile As String) As Boolean
        If Label1.Text = "" Then Exit Function
        Dim myline As New Text.StringBuilder
        Dim mstring() As String
        Dim Conterror As Integer
        lblstatus.Text = "Preparando"
        dbprepara.Rows.Clear()
        tliniciar.Enabled = False
        Try
            ' File number 1 is the legacy VB file handle; both exit paths close it so a later call
            ' can reuse the same number.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Pb1.Maximum = 100
            Dim n As Integer
            n = 0
            Dim ndeli As String = ";"
            Dim aX As Boolean
            aX = False

            ' Only the last three characters are checked, in lower case. "datos.TXT" gives "txt"
            ' and tab-splitting; "datos.csv" or any other extension gives ";".
            If LCase(Microsoft.VisualBasic.Right(nfile, 3)) = "txt" Then ndeli = vbTab
            While Not EOF(1)
                myline.Length = 0
                ' Single and double quotes are stripped before splitting. A quoted field holding
                ' the delimiter is therefore still cut at the delimiter, and apostrophes never
                ' reach the grid.
                myline.Append(Replace(Replace(LineInput(1), "'", ""), """", ""))
                Try
                    mstring = Split(myline.ToString, ndeli)
                    ' aX makes sure columns are created once, from the field count of the first
                    ' line only.
                    If aX = False Then
                        CreatecolumnasAll(UBound(mstring))
                        aX = True
                    End If
                    ' Any exception while adding a line is caught just below. That line is skipped
                    ' and is not counted in n.
                    dbprepara.Rows.Add(mstring)
                    lblstatus.Text = "Incluyendo " & CStr(n + 1)
                    n = n + 1
                    ' Conterror cycles from 1 to 98 and then back to 0 against a maximum of 100,
                    ' so the bar shows a repeating activity pattern rather than a percentage. For
                    ' example, the 99th line resets it to 0.
                    If Conterror = 98 Then
                        Conterror = 0
                        Pb1.Value = 0
                    Else
                        Conterror += 1
                        Pb1.Value = Conterror
                    End If
                Catch de As Exception
                End Try
            End While
            FileClose(1)
            ' After the loop the bar is shown full and lbltotalf reports the number of lines
            ' actually added.
            Pb1.Value = Pb1.Maximum
            lbltotalf.Text = CStr(n)
            Return True
        Catch ex As Exception
            ' A failure opening or reading the file closes handle 1 and returns False, so the
            ' caller skips the vital-field step.
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' Dispose is called after Close.
        MyBase.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' The toolbar exit button uses the same close path as the menu item.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the Check routine for the current kind with ntrue False, which only counts rows with
    ''' vital-field problems and writes nothing. It enables the start button only when no problems
    ''' are found.
    ''' </summary>
    Private Sub Tlrevisar_Click(sender As Object, e As EventArgs) Handles tlrevisar.Click
        If dbi1.Rows.Count = 0 Then Exit Sub
        nlock(False)
        Pb1.Value = 0
        ' The progress bar maximum is the row count because each Check routine sets Pb1.Value to
        ' the current row index.
        Pb1.Maximum = dbi1.Rows.Count
        If Label1.Text = "Alumnos" Then
            CheckAlumnos(False)
        ElseIf Label1.Text = "Clientes" Then
            CheckClientes(False)
        ElseIf Label1.Text = "Proveedores" Then
            CheckProveedores(False)
        ElseIf Label1.Text = "Representantes" Then
            CheckRepresentantes(False)
        ElseIf Label1.Text = "Otros Conceptos" Then
            CheckOtros(False)
        End If
        nlock(True)
    End Sub
    ''' <summary>
    ''' Resolves the column positions of the two vital fields for the current kind, then keeps only
    ''' the rows where both are filled. For an unknown kind both positions stay 0, so column 0 is
    ''' checked twice.
    ''' </summary>
    Public Sub PreparationPrevia()
        nlock(False)
        Dim Campovital1 As Short = 0
        Dim camposvital2 As Short = 0
        If Label1.Text = "Alumnos" Then
            Campovital1 = CShort(DevolverVital("Cédula"))
            camposvital2 = CShort(DevolverVital("Nombres y Apellidos"))
        ElseIf Label1.Text = "Clientes" Then
            Campovital1 = CShort(DevolverVital(idpais.ToString))
            camposvital2 = CShort(DevolverVital("Nombre Cliente"))
        ElseIf Label1.Text = "Proveedores" Then
            Campovital1 = CShort(DevolverVital(idpais.ToString))
            camposvital2 = CShort(DevolverVital("Nombre Proveedor"))
        ElseIf Label1.Text = "Representantes" Then
            Campovital1 = CShort(DevolverVital("Cédula"))
            camposvital2 = CShort(DevolverVital("Nombre Representante"))
        ElseIf Label1.Text = "Otros Conceptos" Then
            Campovital1 = CShort(DevolverVital("Código"))
            camposvital2 = CShort(DevolverVital("Descripción"))
        End If
        ' Both positions come from DevolverVital on names that cannot be removed from the list, so
        ' they point to existing columns.
        HAVERxAqui(Campovital1, camposvital2)
        nlock(True)
        ' Review becomes possible only if at least one row survived the filter.
        If dbi1.Rows.Count > 0 Then
            tlrevisar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies from dbprepara to dbi1 each row where the trimmed values in columns n1 and n2 are
    ''' both non-empty. The And operator evaluates both checks for every row. Afterwards dbprepara
    ''' is cleared, so the loaded data exists only in dbi1. For example, a row with a blank name
    ''' column is dropped and never shown.
    ''' </summary>
    Public Sub HAVERxAqui(n1 As Integer, n2 As Integer)
        dbi1.Rows.Clear()
        For i = 0 To dbprepara.Rows.Count - 1
            If Trim(dbprepara.Item(n1, i).Value) <> "" And Trim(dbprepara.Item(n2, i).Value) <> "" Then
                Dim dtrow(dbprepara.Columns.Count) As String
                For ii = 0 To dbprepara.Columns.Count - 1
                    dtrow(ii) = dbprepara.Item(ii, i).Value
                Next
                dbi1.Rows.Add(dtrow)
            End If
        Next
        ' Clearing dbprepara here lets Tliniciar_Click reuse it later as scratch space for failed
        ' rows.
        dbprepara.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Returns the position of the first list item exactly equal to nstri, or -1 when it is absent.
    ''' Because headers follow list order, this is also the dbi1 column index for that field. For
    ''' example, with "Cédula", "Nombres y Apellidos" first, DevolverVital("Nombres y Apellidos")
    ''' returns 1. A field removed from the list gives -1, and the callers then leave its value at
    ''' the default.
    ''' </summary>
    Public Function DevolverVital(nstri As String) As Integer
        Dim vn As Integer = -1
        For i = 0 To listinicia.Items.Count - 1
            If listinicia.Items.Item(i) = nstri Then
                vn = i
                Exit For
            End If
        Next
        Return vn
    End Function
    ''' <summary>
    ''' Walks every dbi1 row and builds a client's values from the columns found by DevolverVital.
    ''' With ntrue False it only counts rows; with ntrue True it calls CrearClienteNuevo for rows
    ''' with no vital problems. fallacount counts vital problems: a missing vital column, or a code
    ''' already prefixed "FALLA-".
    ''' </summary>
    Private Sub CheckClientes(ntrue As Boolean)
        Dim nSucess As Integer = 0
        Dim nFail As Integer = 0
        Dim nFailx As Integer = 0
        For i = 0 To dbi1.Rows.Count - 1
            Try
                Dim fallacount As Integer = 0
                Dim valposi As Integer = DevolverVital(idpais.ToString)
                Dim CodCliente As String = ""
                If valposi >= 0 Then
                    ' Normalises the code: trim, remove apostrophes, keep the first 20 characters,
                    ' then drop dots and hyphens. For example, " V-12.345.678 " becomes
                    ' "V12345678". Dropping the dots and hyphens after the 20-character cut can
                    ' leave the result shorter than 20.
                    CodCliente = Replace(Replace(Microsoft.VisualBasic.Left(Replace(Trim(dbi1.Item(valposi, i).Value), "'", ""), 20), ".", ""), "-", "")
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                ' Rows prefixed "FALLA-" by an earlier import run count as vital failures. They
                ' are skipped until the prefix is removed from the cell. The prefix is written to
                ' column 0, so the check only catches it when this vital field sits in the first
                ' column.
                If valposi >= 0 AndAlso Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 6) = "FALLA-" Then fallacount += 1
                valposi = DevolverVital("Nombre Cliente")
                Dim NombreCliente As String = ""
                If valposi >= 0 Then
                    ' The name is uppercased, stripped of apostrophes and cut to 140 characters.
                    NombreCliente = UCase(Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 140))
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                valposi = DevolverVital("Dirección")
                Dim Direccion As String = ""
                If valposi >= 0 Then
                    ' Address and phone are cut to 150 characters; the phone is trimmed, and the
                    ' address only loses its apostrophes.
                    Direccion = Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 150)
                End If
                valposi = DevolverVital("Teléfono")
                Dim nTelefono As String = ""
                If valposi >= 0 Then
                    nTelefono = Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 150)
                End If


                valposi = DevolverVital("Correo")
                Dim correo As String = ""
                If valposi >= 0 Then
                    correo = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Membresía")
                Dim membresia As String = ""
                If valposi >= 0 Then
                    membresia = dbi1.Item(valposi, i).Value
                End If

                valposi = DevolverVital("Observaciones")
                Dim observación As String = ""
                If valposi >= 0 Then
                    observación = dbi1.Item(valposi, i).Value
                End If
                ' Pb1.Maximum was set by the caller to the row count, so i stays within range.
                Pb1.Value = i
                lblstatus.Text = "Procesando " & CStr(i + 1)
                ' Rows with vital problems are only counted in nFailx; they are neither written
                ' nor prefixed, so Tliniciar_Click drops them from the grid afterwards.
                If fallacount > 0 Then ' Faltan campos vitales para este registro
                    nFailx += 1
                Else
                    If ntrue Then
                        ' Arguments are positional; only the code, name, address, phone, email and
                        ' observation come from the file, and the rest are fixed values plus
                        ' Main.LblFecaja.Text.
                        Dim nuevocliente As Boolean = CrearClienteNuevo(0, CodCliente, NombreCliente, Direccion, "", "", "", nTelefono, correo, observación, 1, 0, "", "", 0, 0, 0, 0, Main.LblFecaja.Text, "", "", "", "", 0, 0, 0, 0, 0, 0, 0, 0, "", "")
                        If nuevocliente Then
                            nSucess += 1
                        Else
                            nFail += 1
                            ' A failed insert prefixes column 0 with "FALLA-" and paints the row
                            ' orange. The prefix is how Tliniciar_Click later picks which rows to
                            ' keep.
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        nSucess += 1
                    End If
                End If
            Catch dered As Exception
            End Try
        Next
        ' In import mode, if at least one row was applied it reports successes and, when there are
        ' any, failures. If none was applied it re-enables start and exits before the bar is
        ' filled.
        If ntrue = True Then
            lblstatus.Text = "Procesados " & nSucess
            If nSucess > 0 Then
                Dim umsgx As String = ", " & nFail & " Registros no aplicados por errores"
                If nFail = 0 Then
                    umsgx = ""
                End If
                MsgBox("Aplicados " & nSucess & " Registros Satisfactoriamente" & umsgx & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡Surgieron " & nFail & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            ' In review mode, any vital problem re-enables review only and leaves start disabled.
            ' For example, 2 bad rows out of 10 gives "Existen 2 ...". A clean review enables
            ' start.
            If nFailx > 0 Then
                MsgBox("¡Existen " & nFailx & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & nSucess & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub
    ''' <summary>
    ''' Works the same way as CheckClientes for providers, reading only code, name, address, phone
    ''' and email and calling CrearProveedorNuevo in import mode.
    ''' </summary>
    Private Sub CheckProveedores(ntrue As Boolean)
        Dim nSucess As Integer = 0
        Dim nFail As Integer = 0
        Dim nFailx As Integer = 0
        For i = 0 To dbi1.Rows.Count - 1
            Try
                Dim fallacount As Integer = 0
                Dim valposi As Integer = DevolverVital(idpais.ToString)
                Dim CodProveedor As String = ""
                If valposi >= 0 Then
                    ' Same code normalisation as for clients: trim, remove apostrophes, keep 20
                    ' characters, then drop dots and hyphens.
                    CodProveedor = Replace(Replace(Microsoft.VisualBasic.Left(Replace(Trim(dbi1.Item(valposi, i).Value), "'", ""), 20), ".", ""), "-", "")
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                ' Rows left with a "FALLA-" prefix by an earlier run count as vital failures, as
                ' in CheckClientes.
                If valposi >= 0 AndAlso Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 6) = "FALLA-" Then fallacount += 1
                valposi = DevolverVital("Nombre Proveedor")
                Dim NombreProveedor As String = ""
                If valposi >= 0 Then
                    NombreProveedor = UCase(Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 140))
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                valposi = DevolverVital("Dirección")
                Dim Direccion As String = ""
                If valposi >= 0 Then
                    Direccion = Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 150)
                End If
                valposi = DevolverVital("Teléfono")
                Dim nTelefono As String = ""
                If valposi >= 0 Then
                    nTelefono = Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 150)
                End If


                valposi = DevolverVital("Correo")
                Dim correo As String = ""
                If valposi >= 0 Then
                    correo = Trim(dbi1.Item(valposi, i).Value)
                End If
                Pb1.Value = i
                lblstatus.Text = "Procesando " & CStr(i + 1)
                If fallacount > 0 Then ' Faltan campos vitales para este registro
                    nFailx += 1
                Else
                    If ntrue Then
                        ' Positional call; only code, name, address, phone and email come from the
                        ' file, and Main.LblFecaja.Text is passed among the fixed values.
                        Dim nuevoproveedor As Boolean = CrearProveedorNuevo(0, CodProveedor, NombreProveedor, "", Direccion, nTelefono, correo, "", "", "", "", "", "", "", "", "", 0, 0, 0, 0, 0, Main.LblFecaja.Text, 0)
                        If nuevoproveedor Then
                            nSucess += 1
                        Else
                            nFail += 1
                            ' Failed inserts are marked in column 0 and painted orange, as in the
                            ' other Check routines.
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        nSucess += 1
                    End If
                End If
            Catch dered As Exception
            End Try
        Next
        ' The summary and button handling are the same as in CheckClientes.
        If ntrue = True Then
            lblstatus.Text = "Procesados " & nSucess
            If nSucess > 0 Then
                Dim umsgx As String = ", " & nFail & " Registros no aplicados por errores"
                If nFail = 0 Then
                    umsgx = ""
                End If
                MsgBox("Aplicados " & nSucess & " Registros Satisfactoriamente" & umsgx & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡Surgieron " & nFail & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            If nFailx > 0 Then
                MsgBox("¡Existen " & nFailx & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & nSucess & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub
    ''' <summary>
    ''' Builds each student from the mapped columns and resolves parent, representative and billing
    ''' links before CrearNuevoAlumno is called. Lookups through FindPadres run in both modes, so a
    ''' review also queries the database. Creating missing parents happens only in import mode.
    ''' </summary>
    Private Sub CheckAlumnos(ntrue As Boolean)
        Dim nSucess As Integer = 0
        Dim nFail As Integer = 0
        Dim nFailx As Integer = 0
        For i = 0 To dbi1.Rows.Count - 1
            Try
                Dim fallacount As Integer = 0
                Dim valposi As Integer = DevolverVital("Cédula")
                Dim Cedula As String = ""
                If valposi >= 0 Then
                    ' The cédula is normalised like the other codes, so later comparisons against
                    ' other cédulas, which are only trimmed, need the same plain form to match.
                    Cedula = Replace(Replace(Microsoft.VisualBasic.Left(Replace(Trim(dbi1.Item(valposi, i).Value), "'", ""), 20), ".", ""), "-", "")
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                If valposi >= 0 AndAlso Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 6) = "FALLA-" Then fallacount += 1
                valposi = DevolverVital("Nombres y Apellidos")
                Dim NombresyApellidos As String = ""
                If valposi >= 0 Then
                    NombresyApellidos = UCase(Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 140))
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                valposi = DevolverVital("Apellidos Opcional")
                Dim apellidos As String = ""
                If valposi >= 0 Then
                    apellidos = UCase(Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 140))
                    ' An optional surname column is appended after a comma. For example, "ANA" and
                    ' "PÉREZ" become "ANA, PÉREZ", which can exceed the 140 characters kept for
                    ' each part.
                    If apellidos <> "" Then NombresyApellidos = NombresyApellidos & ", " & apellidos
                End If
                valposi = DevolverVital("Sexo")
                Dim sexo As String = ""
                If valposi >= 0 Then
                    sexo = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Dirección")
                Dim Direccion As String = ""
                If valposi >= 0 Then
                    Direccion = Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 150)
                End If
                valposi = DevolverVital("Teléfono")
                Dim nTelefono As String = ""
                If valposi >= 0 Then
                    nTelefono = Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 150)
                End If


                valposi = DevolverVital("Correo")
                Dim correo As String = ""
                If valposi >= 0 Then
                    correo = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Observaciones")
                Dim observacion As String = ""
                If valposi >= 0 Then
                    observacion = Trim(dbi1.Item(valposi, i).Value)
                End If


                valposi = DevolverVital("Cédula Madre")
                Dim SearchMadre As Integer = 0
                Dim cedulamadre As String = ""
                If valposi >= 0 Then
                    cedulamadre = Trim(dbi1.Item(valposi, i).Value)
                    ' FindPadres returns 0 when no representative has this cédula; that 0 later
                    ' triggers automatic creation of the mother.
                    If cedulamadre <> "" Then SearchMadre = FindPadres(cedulamadre)
                End If


                valposi = DevolverVital("Nombre Madre")
                Dim Nombremadre As String = ""
                If valposi >= 0 Then
                    Nombremadre = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Cédula Padre")
                Dim Searchpapa As Integer = 0
                Dim cedulapadre As String = ""
                If valposi >= 0 Then
                    cedulapadre = Trim(dbi1.Item(valposi, i).Value)
                    If cedulapadre <> "" Then Searchpapa = FindPadres(cedulapadre)
                End If

                valposi = DevolverVital("Nombre Padre")
                Dim Nombrepadre As String = ""
                If valposi >= 0 Then
                    Nombrepadre = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Cédula Representante")
                Dim SearchRepre As Integer = 0
                Dim cedularepresentante As String = ""
                If valposi >= 0 Then
                    cedularepresentante = Trim(dbi1.Item(valposi, i).Value)
                    If cedularepresentante <> "" Then SearchRepre = FindPadres(cedularepresentante)
                End If
                valposi = DevolverVital("Cédula Facturador")
                Dim SearchFact As Integer = 0
                Dim cedulafact As String = ""
                If valposi >= 0 Then
                    cedulafact = Trim(dbi1.Item(valposi, i).Value)
                    If cedulafact <> "" Then SearchFact = FindPadres(cedulafact)
                End If
                valposi = DevolverVital("Nacionalidad")
                Dim Nacionalidad As String = ""
                If valposi >= 0 Then
                    Nacionalidad = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Alérgico a")
                Dim allergy As String = ""
                If valposi >= 0 Then
                    allergy = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Fecha de Nacimiento")
                ' A missing or unparseable birth date falls back to "1999-01-01", so
                ' CrearNuevoAlumno always receives a date string.
                Dim FechaNac As String = "1999-01-01"
                If valposi >= 0 Then
                    FechaNac = Trim(dbi1.Item(valposi, i).Value)
                    ' IsDate checks against the current culture, so the same text can be accepted
                    ' on one machine and replaced on another.
                    If Not IsDate(FechaNac) Then FechaNac = "1999-01-01"
                End If
                valposi = DevolverVital("Lugar de Nacimiento")
                Dim LugarNac As String = ""
                If valposi >= 0 Then
                    LugarNac = Trim(dbi1.Item(valposi, i).Value)
                End If
                Pb1.Value = i
                lblstatus.Text = "Procesando " & CStr(i + 1)
                If fallacount > 0 Then ' Faltan campos vitales para este registro
                    nFailx += 1
                Else
                    If ntrue Then
                        ' A mother not found as a representative is created only when both her
                        ' cédula and name are present, reusing the student's address, phone, email
                        ' and nationality. The 2 sits in the same argument slot where
                        ' CheckRepresentantes passes DevSexoINT, and "Madre" in the slot it uses
                        ' for profession. After creation she is looked up again to get her id.
                        If SearchMadre = 0 And cedulamadre <> "" And Nombremadre <> "" Then
                            Dim nuevarepre As Boolean = CrearRepresentantesNew(0, Nombremadre, cedulamadre, "Creado Automaticamente", Direccion, nTelefono, correo, 0, 0, 0, 2, Nacionalidad, 0, "Madre", "", "", "", "", 0, "", "1999-01-01", 0)
                            If nuevarepre Then SearchMadre = FindPadres(cedulamadre)
                        End If
                        ' The father follows the same rule, with 0 in that slot and "Padre" in
                        ' place of a profession.
                        If Searchpapa = 0 And cedulapadre <> "" And Nombrepadre <> "" Then
                            Dim nuevarepre As Boolean = CrearRepresentantesNew(0, Nombrepadre, cedulapadre, "Creado Automaticamente", Direccion, nTelefono, correo, 0, 0, 0, 0, Nacionalidad, 0, "Padre", "", "", "", "", 0, "", "1999-01-01", 0)
                            If nuevarepre Then Searchpapa = FindPadres(cedulapadre)
                        End If

                        Dim Searchpersona As Integer = 0
                        Dim nombrepersona As String = ""
                        ' Decides who is billed. If the billing cédula matches a parent,
                        ' Searchpersona is 0 and that parent's name is used. If it matches the
                        ' student, Searchpersona is 2 and the student's name is used. The checks
                        ' run in order, so a later match overrides an earlier one. With no match,
                        ' the name stays empty while the billing cédula is still passed.
                        If Not cedulafact = "" Then
                            If cedulafact = cedulapadre Then
                                Searchpersona = 0
                                nombrepersona = Nombrepadre
                            End If
                            If cedulafact = cedulamadre Then
                                Searchpersona = 0
                                nombrepersona = Nombremadre
                            End If
                            If cedulafact = Cedula Then
                                Searchpersona = 2
                                nombrepersona = NombresyApellidos
                            End If
                        End If
                        Dim Searchrepree As Integer = 0
                        ' Searchrepree is 2 when the representative cédula equals the father's and
                        ' 1 when it equals the student's; otherwise it stays 0. All comparisons
                        ' are plain string equality, so "V-123" and "V123" do not match.
                        If cedularepresentante <> "" And cedularepresentante = cedulapadre Then Searchrepree = 2
                        If cedularepresentante = Cedula Then Searchrepree = 1
                        If CrearNuevoAlumno(0, NombresyApellidos, Cedula, Direccion, nTelefono, correo, observacion, 0, Searchpersona, SearchMadre, Searchpapa, "", 0, nombrepersona, cedulafact, "", "", "", Searchrepree, cedularepresentante, FechaNac, allergy, 0, DevSexoINT(sexo), Nacionalidad, LugarNac) Then
                            nSucess += 1
                        Else
                            nFail += 1
                            ' A failed insert is marked with "FALLA-" in column 0 and painted
                            ' orange for Tliniciar_Click to keep.
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        nSucess += 1
                    End If
                End If
            Catch dered As Exception
            End Try
        Next
        ' The summary and button handling are the same as in CheckClientes.
        If ntrue = True Then
            lblstatus.Text = "Procesados " & nSucess
            If nSucess > 0 Then
                Dim umsgx As String = ", " & nFail & " Registros no aplicados por errores"
                If nFail = 0 Then
                    umsgx = ""
                End If
                MsgBox("Aplicados " & nSucess & " Registros Satisfactoriamente" & umsgx & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡Surgieron " & nFail & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            If nFailx > 0 Then
                MsgBox("¡Existen " & nFailx & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & nSucess & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub
    ''' <summary>
    ''' Returns the id of the representative whose stored cédula, with hyphens and dots removed,
    ''' equals bfind after the same removal. It returns 0 for an empty input, a failed connection
    ''' (default return value), no match or a query error. The value is escaped before being placed
    ''' in the SQL text. The shared MyCommand, MyAdapter and CoN are reused on each call, and the
    ''' connection is closed on both the result and the error path.
    ''' </summary>
    Private Function FindPadres(bfind As String) As Integer
        If bfind = "" Then
            Return 0
        End If
        bfind = Replace(Replace(bfind, "-", ""), ".", "")
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = ("select rid FROM representantes where replace(replace(rrif,'-',''),'.','') ='" & MySqlHelper.EscapeString(bfind) & "';")
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim xsearch As Integer = 0
            If MyData.Rows.Count > 0 Then
                ' Val turns a non-numeric rid into 0, which callers treat the same as "not found".
                xsearch = CInt(Val(MyData.Rows(0).Item("rid").ToString))
            End If
            CN_Close(CoN)
            Return xsearch
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Works the same way as CheckClientes for representatives, with more optional fields, and
    ''' calls CrearRepresentantesNew in import mode. Its argument positions match the automatic
    ''' creation in CheckAlumnos.
    ''' </summary>
    Private Sub CheckRepresentantes(ntrue As Boolean)
        Dim nSucess As Integer = 0
        Dim nFail As Integer = 0
        Dim nFailx As Integer = 0
        For i = 0 To dbi1.Rows.Count - 1
            Try
                Dim fallacount As Integer = 0
                Dim valposi As Integer = DevolverVital("Cédula")
                Dim Cedula As String = ""
                If valposi >= 0 Then
                    ' Same cédula normalisation as in CheckAlumnos, so FindPadres, which strips
                    ' the same characters, can find the new representative later.
                    Cedula = Replace(Replace(Microsoft.VisualBasic.Left(Replace(Trim(dbi1.Item(valposi, i).Value), "'", ""), 20), ".", ""), "-", "")
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                If valposi >= 0 AndAlso Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 6) = "FALLA-" Then fallacount += 1
                valposi = DevolverVital("Nombre Representante")
                Dim NombresyApellidos As String = ""
                If valposi >= 0 Then
                    NombresyApellidos = UCase(Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 140))
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                valposi = DevolverVital("Dirección")
                Dim Direccion As String = ""
                If valposi >= 0 Then
                    Direccion = Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 150)
                End If
                valposi = DevolverVital("Teléfono")
                Dim nTelefono As String = ""
                If valposi >= 0 Then
                    nTelefono = Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 150)
                End If


                valposi = DevolverVital("Correo")
                Dim correo As String = ""
                If valposi >= 0 Then
                    correo = Trim(dbi1.Item(valposi, i).Value)
                End If


                valposi = DevolverVital("Observaciones")
                Dim observacio As String = ""
                If valposi >= 0 Then
                    observacio = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Sexo")
                Dim sexo As String = ""
                If valposi >= 0 Then
                    sexo = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Nacionalidad")
                Dim Nacionalidad As String = ""
                If valposi >= 0 Then
                    Nacionalidad = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Profesión")
                Dim profesion As String = ""
                If valposi >= 0 Then
                    profesion = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Lugar Nacimiento")
                Dim LugarNac As String = ""
                If valposi >= 0 Then
                    LugarNac = Trim(dbi1.Item(valposi, i).Value)
                End If
                valposi = DevolverVital("Religión")
                Dim religion As String = ""
                If valposi >= 0 Then
                    religion = Trim(dbi1.Item(valposi, i).Value)
                End If

                valposi = DevolverVital("Fecha de Nacimiento")
                ' A missing or unparseable birth date falls back to "1999-01-01", as for students.
                Dim FechaNac As String = "1999-01-01"
                If valposi >= 0 Then
                    FechaNac = Trim(dbi1.Item(valposi, i).Value)
                    If Not IsDate(FechaNac) Then FechaNac = "1999-01-01"
                End If
                Pb1.Value = i
                lblstatus.Text = "Procesando " & CStr(i + 1)
                If fallacount > 0 Then ' Faltan campos vitales para este registro
                    nFailx += 1
                Else
                    If ntrue Then
                        ' Sex is mapped with DevSexoINT, so any value other than the listed female
                        ' words is stored as 0.
                        Dim nuevarepre As Boolean = CrearRepresentantesNew(0, NombresyApellidos, Cedula, observacio, Direccion, nTelefono, correo, "", 0, 0, DevSexoINT(sexo), Nacionalidad, 0, profesion, LugarNac, "", "", religion, 0, "", FechaNac, 0)
                        If nuevarepre Then
                            nSucess += 1
                        Else
                            nFail += 1
                            ' Failed inserts get the "FALLA-" prefix and orange colour, like the
                            ' other kinds.
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        nSucess += 1
                    End If
                End If
            Catch dered As Exception
            End Try
        Next
        ' The summary and button handling are the same as in CheckClientes.
        If ntrue = True Then
            lblstatus.Text = "Procesados " & nSucess
            If nSucess > 0 Then
                Dim umsgx As String = ", " & nFail & " Registros no aplicados por errores"
                If nFail = 0 Then
                    umsgx = ""
                End If
                MsgBox("Aplicados " & nSucess & " Registros Satisfactoriamente" & umsgx & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡Surgieron " & nFail & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            If nFailx > 0 Then
                MsgBox("¡Existen " & nFailx & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & nSucess & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub
    ''' <summary>
    ''' Maps a sex description to a code by comparing its upper-case form with six female words,
    ''' returning 2 on a match and 0 for anything else, including empty text. For example, "mujer"
    ''' becomes "MUJER" and returns 2, while "Masculino" returns 0. Both sides use the same
    ''' culture-sensitive ToUpper, so "Niña" matches as "NIÑA".
    ''' </summary>
    Private Function DevSexoINT(dev As String) As Integer
        dev = dev.ToUpper
        If dev = "Femenino".ToUpper Then
            Return 2
        ElseIf dev = "Mujer".ToUpper Then
            Return 2

        ElseIf dev = "Dama".ToUpper Then
            Return 2

        ElseIf dev = "Niña".ToUpper Then
            Return 2

        ElseIf dev = "Chica".ToUpper Then
            Return 2

        ElseIf dev = "Hembra".ToUpper Then
            Return 2

        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Builds each concept from the mapped columns, works out tax code, prices and margin, and
    ''' calls CrearOtrosConceptos in import mode. Only this routine calls Me.Refresh, so the status
    ''' label repaints during its loop.
    ''' </summary>
    Private Sub CheckOtros(ntrue As Boolean)
        Dim nSucess As Integer = 0
        Dim nFail As Integer = 0
        Dim nFailx As Integer = 0
        For i = 0 To dbi1.Rows.Count - 1
            Try
                Dim fallacount As Integer = 0
                Dim valposi As Integer = DevolverVital("Código")
                Dim Codigo As String = ""
                If valposi >= 0 Then
                    ' The code goes through LimpiarCaracterStrangeSTR before being cut to 20
                    ' characters and having its dots and hyphens removed.
                    Codigo = Replace(Replace(Microsoft.VisualBasic.Left(LimpiarCaracterStrangeSTR(Trim(dbi1.Item(valposi, i).Value)), 20), ".", ""), "-", "")
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                ' Rows left with a "FALLA-" prefix by an earlier run count as vital failures, as
                ' in the other Check routines.
                If valposi >= 0 AndAlso Microsoft.VisualBasic.Left(Trim(dbi1.Item(valposi, i).Value), 6) = "FALLA-" Then fallacount += 1
                valposi = DevolverVital("Descripción")
                Dim Descripcion As String = ""
                If valposi >= 0 Then
                    ' The description is cleaned, cut to 200 characters and uppercased.
                    Descripcion = UCase(Microsoft.VisualBasic.Left(LimpiarCaracterStrangeSTR(dbi1.Item(valposi, i).Value), 200))
                Else
                    fallacount += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                valposi = DevolverVital("Extras")
                Dim Extras As String = ""
                If valposi >= 0 Then
                    Extras = Microsoft.VisualBasic.Left(Replace(dbi1.Item(valposi, i).Value, "'", ""), 100)

                End If
                valposi = DevolverVital("Impuesto")
                ' The tax code defaults to 1 when the column is absent. A single numeric character
                ' from 0 to 5 is used directly. Any other numeric text, such as "7", "12" or
                ' "1.5", gives 1. Non-numeric text is matched exactly against the names from
                ' DevTaxNameSTR(0) to DevTaxNameSTR(5) and takes the index of the match, or 1 when
                ' nothing matches.
                Dim impuesto As Integer = 1
                If valposi >= 0 Then
                    Dim NINTAXTEMP As String = Replace(dbi1.Item(valposi, i).Value, "'", "")
                    If IsNumeric(NINTAXTEMP) Then
                        If Len(NINTAXTEMP) = 1 Then
                            impuesto = CInt(Val(NINTAXTEMP))
                            If Val(NINTAXTEMP) > 5 Or Val(NINTAXTEMP) < 0 Then impuesto = 1
                        Else
                            impuesto = 1
                        End If
                    Else
                        Dim corrigeiva As Integer = 0
                        If NINTAXTEMP = DevTaxNameSTR(0) Then
                            corrigeiva += 1
                            impuesto = 0
                        ElseIf NINTAXTEMP = DevTaxNameSTR(1) Then
                            corrigeiva += 1
                            impuesto = 1
                        ElseIf NINTAXTEMP = DevTaxNameSTR(2) Then
                            corrigeiva += 1
                            impuesto = 2
                        ElseIf NINTAXTEMP = DevTaxNameSTR(3) Then
                            corrigeiva += 1
                            impuesto = 3
                        ElseIf NINTAXTEMP = DevTaxNameSTR(4) Then
                            corrigeiva += 1
                            impuesto = 4
                        ElseIf NINTAXTEMP = DevTaxNameSTR(5) Then
                            corrigeiva += 1
                            impuesto = 5
                        End If
                        ' corrigeiva records whether any tax name matched; with no match the code
                        ' falls back to 1.
                        If corrigeiva = 0 Then
                            impuesto = 1
                        End If
                    End If
                End If
                valposi = DevolverVital("Precio Costo")
                Dim PrecioCosto As Double = 0
                If valposi >= 0 Then
                    ' Non-numeric prices stay 0; numeric text is converted to Double by VB's
                    ' implicit conversion, which follows the current culture's decimal separator.
                    If IsNumeric(dbi1.Item(valposi, i).Value) Then
                        PrecioCosto = dbi1.Item(valposi, i).Value
                    End If
                End If
                valposi = DevolverVital("Precio Venta")
                Dim PrecioVenta As Double = 0
                If valposi >= 0 Then
                    If IsNumeric(dbi1.Item(valposi, i).Value) Then
                        PrecioVenta = dbi1.Item(valposi, i).Value
                    End If
                End If
                Dim MargenGanancia As Double = 0
                ' The margin comes from DevPorcent only when there is a positive sale price;
                ' otherwise it stays 0.
                If PrecioVenta > 0 Then
                    MargenGanancia = DevPorcent(PrecioCosto, PrecioVenta)
                End If
                lblstatus.Text = "Procesando " & CStr(i + 1)
                Pb1.Value = i
                Me.Refresh()
                If fallacount > 0 Then ' Faltan campos vitales para este registro
                    nFailx += 1
                Else
                    If ntrue Then
                        ' The computed tax code, prices and margin go to CrearOtrosConceptos
                        ' together with the cleaned code, description and extras.
                        If CrearOtrosConceptos(0, Codigo, Descripcion, Extras, PrecioCosto, PrecioVenta, MargenGanancia, impuesto) = True Then
                            nSucess += 1
                        Else
                            nFail += 1
                            ' Failed inserts get the "FALLA-" prefix and orange colour, like the
                            ' other kinds.
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        nSucess += 1
                    End If
                End If
            Catch dered As Exception
            End Try
        Next
        ' The summary and button handling are the same as in CheckClientes.
        If ntrue = True Then
            lblstatus.Text = "Procesados " & nSucess
            If nSucess > 0 Then
                Dim umsgx As String = ", " & nFail & " Registros no aplicados por errores"
                If nFail = 0 Then
                    umsgx = ""
                End If
                MsgBox("Aplicados " & nSucess & " Registros Satisfactoriamente" & umsgx & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡Surgieron " & nFail & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            If nFailx > 0 Then
                MsgBox("¡Existen " & nFailx & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & nSucess & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub

    ''' <summary>
    ''' Runs the Check routine for the current kind with ntrue True, then rebuilds dbi1 so it holds
    ''' only the rows whose column 0 starts with "FALLA-", painted orange. For example, 10 rows with
    ''' 2 failed inserts leave 2 orange rows. Rows skipped for vital problems carry no prefix and
    ''' disappear from the grid.
    ''' </summary>
    Private Sub Tliniciar_Click(sender As Object, e As EventArgs) Handles tliniciar.Click
        If dbi1.Rows.Count = 0 Then Exit Sub
        nlock(False)
        Pb1.Value = 0
        Pb1.Maximum = dbi1.Rows.Count
        If Label1.Text = "Alumnos" Then
            CheckAlumnos(True)
        ElseIf Label1.Text = "Clientes" Then
            CheckClientes(True)
        ElseIf Label1.Text = "Proveedores" Then
            CheckProveedores(True)
        ElseIf Label1.Text = "Representantes" Then
            CheckRepresentantes(True)
        ElseIf Label1.Text = "Otros Conceptos" Then
            CheckOtros(True)
        End If
        ' Unlocking happens before the rebuild; the rebuild itself touches only the grids.
        nlock(True)
        'Limpiar el grid o reubicar solo los registros que NO FUERON APLICADOS
        For i = 0 To dbi1.Rows.Count - 1
            ' Failed rows are staged in dbprepara, which HAVERxAqui left empty, because dbi1 is
            ' about to be cleared.
            If Microsoft.VisualBasic.Left(dbi1.Item(0, i).Value, 6) = "FALLA-" Then
                Dim dtrow(dbi1.Columns.Count) As String
                For ii = 0 To dbi1.Columns.Count - 1
                    dtrow(ii) = dbi1.Item(ii, i).Value
                Next
                dbprepara.Rows.Add(dtrow)
            End If
        Next
        ' After clearing, the staged rows are copied back by index and coloured, then the staging
        ' grid is emptied again.
        dbi1.Rows.Clear()
        For i = 0 To dbprepara.Rows.Count - 1
            Dim dtrow(dbprepara.Columns.Count) As String
            For ii = 0 To dbprepara.Columns.Count - 1
                dtrow(ii) = dbprepara.Item(ii, i).Value
            Next
            dbi1.Rows.Add(dtrow)
            ColorearUnaLinea(dbi1, i, Color.Orange)
        Next
        dbprepara.Rows.Clear()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the help topic for importing text files.
        Showhelp1("importartxt", "")

    End Sub

    ''' <summary>
    ''' Exports the current dbi1 contents, for example the failed rows left after an import, to a
    ''' file whose delimiter depends on its name.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If dbi1.Rows.Count = 0 Then Exit Sub
        Dim Dlg1 As New SaveFileDialog
        Dlg1.Title = "Exportar Informe "
        Dlg1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt|Archivos CSV (*csv)|*.csv"
        Try

            If Dlg1.ShowDialog = System.Windows.Forms.DialogResult.OK Then


                Dim separa_til As String = vbTab
                ' The name must end in lower-case "csv" to get ";"; any other ending, including
                ' ".CSV", gets tabs. The import side compares the extension in lower case instead.
                If Microsoft.VisualBasic.Right(Dlg1.FileName, 3) = "csv" Then separa_til = ";"

                ' ExportarReporteS receives the grid, a title built from the kind name, the target
                ' file and the chosen separator, and reports success as a Boolean.
                If ExportarReporteS(dbi1, Label1.Text & " a Importar", Dlg1.FileName, "", separa_til, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Students link to representatives through FindPadres, which searches only existing
    ''' representatives, so the warning recommends importing representatives first.
    ''' </summary>
    Private Sub MnuAlumnos_Click(sender As Object, e As EventArgs) Handles MnuAlumnos.Click
        MsgBox("¡Antes de Incluir los Alumnos es recomendable registrar primero sus representantes!", MsgBoxStyle.Information, "Advertencia de Pasos Previos")
        MsgBox("Por favor siga los siguientes pasos para la importación" & vbNewLine & "1. Seleccione los campos y quite los no requeridos" & vbNewLine & "2. Abra el archivo correspondiente" & vbNewLine & "3. Asegurese del orden de las columnas" & vbNewLine & "4. Revise el listado (Mantenga los CAMPOS VITALES)" & vbNewLine & "5. Inicie la importación!", vbInformation, "INDICACIONES PARA IMPORTAR")
        ' Only "Cédula" and "Nombres y Apellidos" are vital for students; every other field can be
        ' removed and then keeps its default in CheckAlumnos.
        LoadSeleccionar(New String() {"Cédula", "Nombres y Apellidos", "Apellidos Opcional", "Sexo", "Dirección", "Teléfono", "Correo", "Observaciones", "Cédula Madre", "Nombre Madre", "Cédula Padre", "Nombre Padre", "Cédula Representante", "Cédula Facturador", "Fecha de Nacimiento", "Lugar de Nacimiento", "Nacionalidad", "Alérgico a"})
        Label1.Text = "Alumnos"
    End Sub

    Private Sub MnuRepresentantes_Click(sender As Object, e As EventArgs) Handles MnuRepresentantes.Click
        MsgBox("Por favor siga los siguientes pasos para la importación" & vbNewLine & "1. Seleccione los campos y quite los no requeridos" & vbNewLine & "2. Abra el archivo correspondiente" & vbNewLine & "3. Asegurese del orden de las columnas" & vbNewLine & "4. Revise el listado (Mantenga los CAMPOS VITALES)" & vbNewLine & "5. Inicie la importación!", vbInformation, "INDICACIONES PARA IMPORTAR")
        ' "Cédula" and "Nombre Representante" are the vital pair that PreparationPrevia and
        ' CheckRepresentantes look up for this kind.
        LoadSeleccionar(New String() {"Cédula", "Nombre Representante", "Dirección", "Teléfono", "Correo", "Observaciones", "Sexo", "Nacionalidad", "Profesión", "Lugar Nacimiento", "Religión", "Fecha de Nacimiento"})
        Label1.Text = "Representantes"
    End Sub

    Private Sub MnuOtrosConceptos_Click(sender As Object, e As EventArgs) Handles MnuOtrosConceptos.Click
        MsgBox("Por favor siga los siguientes pasos para la importación" & vbNewLine & "1. Seleccione los campos y quite los no requeridos" & vbNewLine & "2. Abra el archivo correspondiente" & vbNewLine & "3. Asegurese del orden de las columnas" & vbNewLine & "4. Revise el listado (Mantenga los CAMPOS VITALES)" & vbNewLine & "5. Inicie la importación!", vbInformation, "INDICACIONES PARA IMPORTAR")
        ' "Código" and "Descripción" are the vital pair for this kind; "Impuesto" is parsed as a
        ' code or a tax name in CheckOtros.
        LoadSeleccionar(New String() {"Código", "Descripción", "Extras", "Precio Costo", "Precio Venta", "Impuesto"})
        Label1.Text = "Otros Conceptos"
    End Sub
End Class

Imports System.Drawing.Imaging
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Module ModMain

#Region "ARCHIVOS Y REGISTROS"

    ''' <summary>
    ''' Appends one line to a text file, creating the file and its folder when missing.
    ''' </summary>
    Friend Function GuardarCualquierDato_Append(ByVal nruta As String, ByVal nlinea As String) As Boolean
        Dim fila As Short = FreeFile()
        Try
            Dim carpeta As String = Path.GetDirectoryName(nruta)
            If carpeta <> "" AndAlso Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
            FileOpen(fila, nruta, OpenMode.Append)
            PrintLine(fila, nlinea)
            FileClose(fila)
            Return True
        Catch ex As Exception
            FileClose(fila)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Local error log of this station: one line per error in Data\ErrLoc&lt;MMyyyy&gt;.log beside
    ''' the trace logs (date, time, code, message, where, station, user).
    ''' </summary>
    Friend Sub Errores_locales(ByVal ncodigo As Object, ByVal nmensaje As String, ByVal ndonde As String)
        Dim rta As String = RutaLocal.ToString & EmpFolder & "Data\ErrLoc" & Format(Today, "MMyyyy") & ".log"
        GuardarCualquierDato_Append(rta, Today.ToShortDateString & "|" & Format(TimeOfDay, "HH:mm:ss") & "|" & Convert.ToString(ncodigo) & "|" &
                                    Replace(nmensaje, vbCrLf, " ") & "|" & ndonde & "|" & YoSoy & "|" & UsuarioEnMemoriaTemporal)
    End Sub

    ''' <summary>
    ''' Writes a grid (DataGridView or DataTable) as delimited text: the title line when ntitulo is
    ''' set, the column headers, one line per row and the footer text when given.
    ''' </summary>
    Friend Function ExportarReporteS(ByVal ndatos As Object, ByVal ntitle As String, ByVal nfile As String, ByVal npie As String, ByVal nsepara As String, ByVal ntitulo As Boolean) As Boolean
        Dim fila As Short = FreeFile()
        Try
            FileOpen(fila, nfile, OpenMode.Output)
            If ntitulo Then PrintLine(fila, ntitle)
            If TypeOf ndatos Is DataGridView Then
                Dim dg As DataGridView = ndatos
                Dim cab As New List(Of String)
                For Each col As DataGridViewColumn In dg.Columns
                    cab.Add(col.HeaderText)
                Next
                PrintLine(fila, String.Join(nsepara, cab))
                For Each row As DataGridViewRow In dg.Rows
                    If row.IsNewRow Then Continue For
                    Dim celdas As New List(Of String)
                    For Each cel As DataGridViewCell In row.Cells
                        celdas.Add(Replace(Convert.ToString(cel.Value), nsepara, " "))
                    Next
                    PrintLine(fila, String.Join(nsepara, celdas))
                Next
            Else
                Dim dt As DataTable = ndatos
                Dim cab As New List(Of String)
                For Each col As DataColumn In dt.Columns
                    cab.Add(col.ColumnName)
                Next
                PrintLine(fila, String.Join(nsepara, cab))
                For Each row As DataRow In dt.Rows
                    Dim celdas As New List(Of String)
                    For Each v As Object In row.ItemArray
                        celdas.Add(Replace(Convert.ToString(v), nsepara, " "))
                    Next
                    PrintLine(fila, String.Join(nsepara, celdas))
                Next
            End If
            If npie <> "" Then PrintLine(fila, npie)
            FileClose(fila)
            Return True
        Catch ex As Exception
            FileClose(fila)
            Errores_locales(Err.Number, ex.Message, "Exportar " & ntitle)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Image nfolder &amp; nid &amp; next, read into memory so the file stays free to be replaced.
    ''' Nothing when the file does not exist.
    ''' </summary>
    Friend Function ReturnImage(ByVal nid As String, ByVal nfolder As String, ByVal next_ As String) As Image
        Dim archivo As String = nfolder & nid & next_
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return Nothing
        Using ms As New MemoryStream(File.ReadAllBytes(archivo))
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Resizes an image to nancho x nalto and saves it as ndestino (PNG for ".png", else JPEG).
    ''' </summary>
    Friend Function CambiarImagePr(ByVal norigen As String, ByVal nancho As Integer, ByVal nalto As Integer, ByVal ndestino As String) As Boolean
        Try
            Dim carpeta As String = Path.GetDirectoryName(ndestino)
            If carpeta <> "" AndAlso Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
            Using ms As New MemoryStream(File.ReadAllBytes(norigen))
                Using orig As Image = Image.FromStream(ms)
                    Using nueva As New Bitmap(nancho, nalto)
                        Using g As Graphics = Graphics.FromImage(nueva)
                            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                            g.DrawImage(orig, 0, 0, nancho, nalto)
                        End Using
                        Using fs As FileStream = File.Create(ndestino)
                            If ndestino.ToLower.EndsWith(".png") Then
                                nueva.Save(fs, ImageFormat.Png)
                            Else
                                nueva.Save(fs, ImageFormat.Jpeg)
                            End If
                        End Using
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the combo with the grade names of Grados_todos. False when there is none.
    ''' </summary>
    Friend Function listaRLosGrados(ByVal ncombo As ComboBox) As Boolean
        ncombo.Items.Clear()
        For Each fila As DataRow In DatosVentana.Tabla("select ggrado from Grados_todos order by ggrado asc;").Rows
            ncombo.Items.Add(fila("ggrado").ToString)
        Next
        Return ncombo.Items.Count > 0
    End Function

#End Region

#Region "CORRELATIVOS Y VENTAS"

    ''' <summary>
    ''' Column of correlos for a document series letter, as ObtenerNumbersDoc reads them: a invoice,
    ''' b credit note, c debit note, g receipt, i order, j supplier payment ... p.
    ''' </summary>
    Private Function ColumnaCorrelos(ByVal iSec As Char) As String
        Dim letras As String = "abcdefghijklmnñop"
        Dim k As Integer = letras.IndexOf(Char.ToLower(iSec))
        If k < 0 Then Return ""
        Return "corre" & (k + 1)
    End Function

    ''' <summary>
    ''' Runs one statement with its parameters (name, value, name, value ...) on its own connection
    ''' to the main database. True when it ran.
    ''' </summary>
    Friend Function CrearVariosParam(ByVal nsql As String, ByVal ParamArray pares() As Object) As Boolean
        Try
            Using connection As New MySqlConnection(CadenaPrincipal())
                connection.Open()
                Dim command As New MySqlCommand(nsql, connection)
                For k As Integer = 0 To UBound(pares) - 1 Step 2
                    command.Parameters.AddWithValue(CStr(pares(k)), pares(k + 1))
                Next
                command.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Errores_locales("CrearVariosParam", ex.Message, Strings.Left(nsql, 200))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Connection text of the main database with the loaded settings.
    ''' </summary>
    Friend Function CadenaPrincipal() As String
        Return CadenaConexion(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal)
    End Function

    ''' <summary>
    ''' Takes the next number of a document series in correlos and returns it (0 on failure). The
    ''' increment and the read happen in one statement, so two stations never get the same number.
    ''' </summary>
    Friend Function AumentarNumbers(ByVal iSec As Char) As Integer
        Dim col As String = ColumnaCorrelos(iSec)
        If col = "" Then Return 0
        Try
            Using connection As New MySqlConnection(CadenaPrincipal())
                connection.Open()
                Dim command As New MySqlCommand("UPDATE correlos SET " & col & "=LAST_INSERT_ID(" & col & "+1);", connection)
                If command.ExecuteNonQuery() = 0 Then Return 0
                command.CommandText = "SELECT LAST_INSERT_ID();"
                Return CInt(command.ExecuteScalar())
            End Using
        Catch ex As Exception
            Errores_locales("AumentarNumbers", ex.Message, "Serie " & iSec)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Gives back the last number taken from a series (when printing it failed).
    ''' </summary>
    Friend Sub DisminuirNumbers(ByVal iSec As Char)
        Dim col As String = ColumnaCorrelos(iSec)
        If col = "" Then Exit Sub
        CrearVarios("UPDATE correlos SET " & col & "=" & col & "-1 WHERE " & col & ">0;", 0)
    End Sub

    ''' <summary>
    ''' One sale line in docventas, in the columns AbrirVentaNews reads back. ndoc is the document
    ''' type stored in dv_freenow; the two unused numbers and the global discount and rate are
    ''' taken by the callers' signature only.
    ''' </summary>
    Friend Function Inst_Add_ProdVentas(ByVal npedido As Integer, ByVal ncode As String, ByVal nqty As Double, ByVal ndetails As String,
                                        ByVal npriceunit As Double, ByVal ntaxid As Integer, ByVal nmedida As Integer, ByVal ngarantia As String,
                                        ByVal ndepartamento As String, ByVal notros As String, ByVal nextras As String, ByVal ncosto As Double,
                                        ByVal nobliga As Integer, ByVal ncce As Integer, ByVal nidalumno As Integer, ByVal ncursogrado As String,
                                        ByVal nnamealumno As String, ByVal ndatos As String, ByVal nidgrado As Integer, ByVal ntaxvalue As Double,
                                        ByVal nthirds As Double, ByVal ndevueltos As Double, ByVal nlibre1 As Integer, ByVal nfecha As Date,
                                        ByVal nlibre2 As Integer, ByVal ndoc As Integer, ByVal nGlobalDesc As Double, ByVal ntasa As Double) As Boolean
        Dim datos As Double = 0
        If IsNumeric(ndatos) Then datos = CDbl(ndatos)
        Return CrearVariosParam("INSERT INTO docventas(dv_idpedido,dv_code,dv_qty,dv_details,dv_priceunit,dv_taxid,dv_medida,dv_garantia,dv_departamento," &
                                "dv_otros,dv_extras,dv_costo,dv_obliga,dv_cce,dv_idalumno,dv_cursogrado,dv_namealumno,dv_datos,dv_idgrado,dv_taxvalue," &
                                "dv_thirds,dv_devueltos,dv_dateseals,dv_freenow) VALUES(@p,@code,@qty,@det,@pu,@tax,@med,@gar,@dep,@otr,@ext,@cos," &
                                "@obl,@cce,@ida,@cur,@nal,@dat,@idg,@tv,@thi,@dev,@fec,@doc)",
                                "@p", npedido, "@code", If(ncode, ""), "@qty", nqty, "@det", If(ndetails, ""), "@pu", npriceunit, "@tax", ntaxid,
                                "@med", nmedida, "@gar", If(ngarantia, ""), "@dep", If(ndepartamento, ""), "@otr", If(notros, ""), "@ext", If(nextras, ""),
                                "@cos", ncosto, "@obl", nobliga, "@cce", ncce, "@ida", nidalumno, "@cur", If(ncursogrado, ""), "@nal", If(nnamealumno, ""),
                                "@dat", datos, "@idg", nidgrado, "@tv", ntaxvalue, "@thi", nthirds, "@dev", ndevueltos, "@fec", nfecha.Date, "@doc", ndoc)
    End Function

    ''' <summary>
    ''' Stores the credit balance a sale left (Pago.LblLineaSaldoaFavor: "rif|slot|amount|igtf|rate",
    ''' written by Tpay_asigSaldoFavor) on the student, or on the client when no student is linked.
    ''' Slot 0 is the balance in the local currency; slot 1 the one in Monex1, so the amount (always in
    ''' the local currency) is converted at the given rate.
    ''' </summary>
    Friend Function CrearSaldoFavorAlumnosNew(ByVal nidalumno As Integer, ByVal npedido As Integer, ByVal nidcliente As Integer, ByVal ncliente As String,
                                              ByVal nrif As String, ByVal nalumno As String, ByVal nlinea As String) As Boolean
        If Trim(nlinea) = "" Then Return False
        Dim ax() As String = nlinea.Split("|"c)
        If UBound(ax) < 2 Then Return False
        Dim ranura As Short = CShort(Val(ax(1)))
        Dim monto As Double = 0
        If IsNumeric(ax(2)) Then monto = CDbl(ax(2))
        If monto <= 0 Then Return False
        If ranura = 1 And UBound(ax) >= 4 AndAlso IsNumeric(ax(4)) AndAlso CDbl(ax(4)) > 0 Then monto = My_Formati(monto / CDbl(ax(4)), DecTot, 0)
        Dim hecho As Boolean
        If nidalumno > 0 Then
            hecho = Saldo_AlumnosX(nidalumno, monto, ranura, "+")
        ElseIf nidcliente > 0 Then
            hecho = Saldo_AfavorClientes(CStr(nidcliente), monto, ranura, "+", 1)
        End If
        Return hecho
    End Function

    ''' <summary>
    ''' Bank-account ledger line of a payment (Guardar_Bancos_Moving): nhaber True takes the money
    ''' out of the account, False puts it in. nactualiza also updates the bank balance.
    ''' </summary>
    Friend Function Set_Bancos_FeedLine(ByVal nidbanco As Integer, ByVal nhaber As Boolean, ByVal nmonto As Double, ByVal nfecha As String, ByVal nref As String,
                                        ByVal ndetalle As String, ByVal nactualiza As Boolean, ByVal npedido As Integer, ByVal norigen As String) As Boolean
        If Not IsDate(nfecha) Then nfecha = Main.LblFecaja.Text
        If norigen = "" Then norigen = "Pedido " & npedido
        Return Guardar_Bancos_Moving(nidbanco, If(nhaber, "-", "+"), nmonto, nfecha, nref, ndetalle, Not nactualiza, norigen)
    End Function

    ''' <summary>
    ''' Id of a cash station (stations.idestacion), 0 when the name is not registered.
    ''' </summary>
    Friend Function GetIdNombreCaja(ByVal nestacion As String) As Integer
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return 0
        Try
            MyCommand.CommandText = "select idestacion from stations where nequipo=@n"
            MyCommand.Parameters.AddWithValue("@n", If(nestacion, ""))
            Dim r As Object = MyCommand.ExecuteScalar()
            CN_Close(CoN)
            If r Is Nothing OrElse IsDBNull(r) Then Return 0
            Return CInt(r)
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Petty-cash balances of all funds as "local|currency 1|currency 2" (fondocaja), "" on failure.
    ''' </summary>
    Friend Function TraerSaldoCajaChicaTodos() As String
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return ""
        MyData = New DataTable
        MyCommand.CommandText = "select sum(nfondomov1) as s1,sum(nfondomov2) as s2,sum(nfondomov3) as s3 from fondocaja"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            CN_Close(CoN)
            Dim s(2) As Double
            For k As Integer = 0 To 2
                Dim v As Object = MyData.Rows(0)(k)
                If Not IsDBNull(v) Then s(k) = CDbl(v)
            Next
            Return s(0) & "|" & s(1) & "|" & s(2)
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Loads the grouped invoice of this station (Cuentas\Gshovagsrt&lt;YoSoy&gt;.shh, written by
    ''' Pago.GuardaGrupo) into Pago: who is billed, the RIF and every saved line. True when lines
    ''' were loaded.
    ''' </summary>
    Friend Function AbrirGrupo() As Boolean
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Cuentas\Gshovagsrt" & YoSoy & ".shh"
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return False
        eLocal_inicia(Pago.Db1)
        Pago.Db1.Rows.Clear()
        Dim fila As Short = FreeFile()
        Try
            FileOpen(fila, archivo, OpenMode.Input)
            Do While Not EOF(fila)
                Dim texto As String = UnEncryptStr(LineInput(fila), "1092")
                If texto = "" Then Continue Do
                Dim campos() As String = Split(texto, "|")
                ' Field 0 is the billing target (one digit) followed by the RIF; the first line
                ' names who is billed.
                If Pago.Db1.Rows.Count = 0 Then
                    Pago.lblaquienfacturo.Text = Val(Strings.Left(campos(0), 1))
                    Pago.TxtRif.Text = Mid(campos(0), 2)
                    Pago.TxtSearch.Text = Mid(campos(0), 2)
                End If
                Dim celdas(Pago.Db1.ColumnCount - 1) As Object
                For j As Integer = 0 To Math.Min(celdas.Length, UBound(campos)) - 1
                    celdas(j) = campos(j + 1)
                Next
                Pago.Db1.Rows.Add(celdas)
            Loop
            FileClose(fila)
        Catch ex As Exception
            FileClose(fila)
            Errores_locales(Err.Number, ex.Message, "Abriendo grupo de ventas")
        End Try
        ' Pago invoices a loaded group through its own route (FacturarLegal reads this text).
        If Pago.Db1.Rows.Count > 0 Then Pago.lblgroupDone.Text = "¡Grupo de Facturas Abierto!"
        Return Pago.Db1.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Gives a sale-line grid its 22 columns (quantity, code, description, price, total, tax,
    ''' unit, then the hidden data columns AddItemInRows and AbrirVentaNews fill). Columns and
    ''' rows already there are kept.
    ''' </summary>
    Friend Sub eLocal_inicia(ByVal ngrid As DataGridView)
        Dim titulos As String() = {"Cant.", "Código", "Descripción", "Precio", "Total", "Impuesto", "Unidad", "Garantía", "Departamento", "Otros",
                                   "Detalles", "Costo", "Obliga", "CCE", "IdAlumno", "Periodo", "Alumno", "Datos", "IdGrado", "ValorTax", "Devueltos", "Terceros"}
        Dim anchos As Integer() = {60, 90, 320, 100, 100, 80, 60}
        ngrid.AllowUserToAddRows = False
        For k As Integer = ngrid.ColumnCount To titulos.Length - 1
            ngrid.Columns.Add("dv" & k, titulos(k))
            If k < anchos.Length Then
                ngrid.Columns(k).Width = anchos(k)
            Else
                ngrid.Columns(k).Visible = False
            End If
        Next
    End Sub

#End Region

#Region "DIA, OPERADORES Y VENTANA PRINCIPAL"

    ''' <summary>
    ''' With operator shifts in use (OperaStar) a sale needs an operator in shift on this computer
    ''' (Día - Estaciones y Operadores). The station defaults to this computer's station.
    ''' </summary>
    Friend Function VerificarOperadoresEnTurno() As Boolean
        If OperaStar And OperadorDiariodeTurno = "" Then
            MsgBox("¡No hay un Operador en turno en este equipo!" & vbCrLf & "Abra un turno en Día - Estaciones y Operadores", MsgBoxStyle.Exclamation, "Operador en Turno")
            Return False
        End If
        If EstacionDiarioTurno = "" Then EstacionDiarioTurno = If(NombreEquipoDEfaultLocal <> "", NombreEquipoDEfaultLocal, YoSoy)
        Return True
    End Function

    ''' <summary>
    ''' A new day pauses every shift left open; each operator opens it again.
    ''' </summary>
    Friend Sub PausarTodosLosOperadores()
        If CrearVarios("UPDATE operadores SET oestado=2 WHERE oestado=1;", 0) Then
            OperadorDiariodeTurno = ""
            EstacionDiarioTurno = ""
            Quien_esDiarioOper = ""
        End If
    End Sub

    ''' <summary>
    ''' Title of Main and its status bar: institution, station and user, server, licence notice.
    ''' </summary>
    Friend Sub SetMsgMainTitle()
        Main.Text = SoftName & " Ver. 1.0.58 - " & NombreEmpresa.ToString
        Main.lblempresa.Text = NombreEmpresa.ToString & "  " & idpais.ToString & ": " & RifEmpresa.ToString
        Main.lblusuario.Text = "Equipo: " & YoSoy & If(UsuarioWin <> "", " (" & UsuarioWin & ")", "")
        If WhereIam Then
            Main.lblremoto.Text = "Servidor Remoto: " & Ser_localHost
        Else
            Main.lblremoto.Text = "Servidor: " & Ser_localHost & " - " & DBGlobal
        End If
        If Ltrue Or LdemoX = 2 Then
            Main.lblelmensaje.Text = ""
        Else
            Main.lblelmensaje.Text = "Programa sin Activar"
        End If
    End Sub

    ''' <summary>
    ''' The institution folder (RutaMain &amp; EmpFolder) must exist and be writable; a missing local
    ''' folder is created with its sub-folders (MakeFoldersVersion). A remote station needs the
    ''' server's folder.
    ''' </summary>
    Friend Function VerificarPermisosdeRutasyRed() As Boolean
        Dim ruta As String = RutaMain.ToString & EmpFolder
        If WhereIam And Not CheckRutaMaininRemote() Then
            MsgBox("¡No se encuentra la carpeta de la Institución en el Servidor!" & vbCrLf & ruta, MsgBoxStyle.Critical, "Ruta de Red")
            Return False
        End If
        If Not My.Computer.FileSystem.DirectoryExists(ruta) Then MakeFoldersVersion(Strings.Left(ruta, ruta.Length - 1))
        If Not Working_StNetworks(ruta) Then
            MsgBox("¡No existe permiso de escritura en la carpeta de la Institución!" & vbCrLf & ruta, MsgBoxStyle.Critical, "Permisos de Ruta")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Locks (True) or unlocks the working menus and the tool bar of Main. Avanzados, Ver and
    ''' Ayuda stay open so the server data can be corrected.
    ''' </summary>
    Friend Sub DeteneryBloquear(ByVal nbloquear As Boolean)
        Main.mnucaja.Enabled = Not nbloquear
        Main.mnuventas.Enabled = Not nbloquear
        Main.mnubuscarT.Enabled = Not nbloquear
        Main.mnuctas.Enabled = Not nbloquear
        Main.mnureportes.Enabled = Not nbloquear
        Main.mnumisce.Enabled = Not nbloquear
        Main.ToolStrip1.Enabled = Not nbloquear
    End Sub

    ''' <summary>
    ''' After a licence re-check the Main captions follow the licence state.
    ''' </summary>
    Friend Sub ElprotoMilaloncito()
        Main.Check_()
    End Sub

#End Region

End Module

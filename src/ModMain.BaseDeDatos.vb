Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Module ModMain

#Region "CONFIGURACION LOCAL"

    ''' <summary>
    ''' Loads this station's settings from RutaMain &amp; EmpFolder &amp; "Data\" &amp; YoSoy &amp; "_con.ini",
    ''' the file setup.CONF_LOCAL_Close writes: one value per line after the "Ü" marker, the line
    ''' number being the key. Without the file the station keeps its defaults.
    ''' </summary>
    Friend Sub Conf_Local_OPEN()
        Dim fileroute As String = RutaMain.ToString & EmpFolder & "Data\" & YoSoy & "_con.ini"
        If Not My.Computer.FileSystem.FileExists(fileroute) Then Exit Sub
        ' The array has slots 0 to 65, so only the first 66 lines of the file are read and any
        ' further lines are ignored.
        Dim vline(65) As String
        Dim fila As Short = FreeFile()
        Try
            FileOpen(fila, fileroute, OpenMode.Input)
            Dim x As Integer = 0
            Do While Not EOF(fila) And x <= 65
                ' Mid from position 2 drops the marker character, so a line "Ü1" stores "1" and
                ' the line's position in the file becomes its key.
                vline(x) = Mid(LineInput(fila), 2)
                x += 1
            Loop
            FileClose(fila)
        Catch ex As Exception
            ' If the file cannot be read, the routine returns before any setting is assigned, so
            ' every setting keeps its previous value.
            FileClose(fila)
            Exit Sub
        End Try
        ' Slots the file did not reach stay Nothing. Setting them to "" makes Val give 0 and flag
        ' tests give False. For example, a 20-line file leaves vline(24) empty, so exigecontrolN
        ' becomes False.
        For k As Integer = 0 To 65
            If vline(k) Is Nothing Then vline(k) = ""
        Next
        ' Each flag is True only when its line is numerically 1; "2", "0" or "" all give False.
        claveBeginDay = (Val(vline(0)) = 1)
        prohibirfact = (Val(vline(1)) = 1)
        ' PonerTexto rewrites the shared StringBuilder in place, so any code already holding that
        ' builder sees the new text.
        PonerTexto(GavTipo, vline(7))
        PonerTexto(GavPuerto, vline(8))
        PonerTexto(DisTipo, vline(9))
        PonerTexto(DisPuerto, vline(10))
        PonerTexto(PFpuerto, vline(11))
        ' An empty or non-numeric line gives 0 copies.
        ncopiasRemote = CInt(Val(vline(12)))
        PonerTexto(HuellasTipo, vline(13))
        ' A stored "0" means no series and is kept as "".
        SerieNroUniqueA = If(vline(15) = "0", "", vline(15))
        PonerTexto(ImpFact, vline(16))
        ' This must follow the ImpFact load above. It is True when the first 15 characters read
        ' "Factura Digital".
        UsingDigInvoice = (Strings.Left(ImpFact.ToString, 15) = "Factura Digital")
        PonerTexto(tipoFact, vline(17))
        PonerTexto(NdataPrintIPFollow, vline(18))
        PonerTexto(limpreremota, vline(19))
        exigecontrolN = (Val(vline(24)) = 1)
        ncopias1 = CInt(Val(vline(26)))
        lremotaBool = (Val(vline(28)) = 1)
        PonerTexto(LTipoFactuRemoto, vline(29))
        ' Only 1 to 24 is accepted. "6" sets 6, while "0", "" or "30" keep the current
        ' NBackTimeComp.
        If Val(vline(32)) >= 1 And Val(vline(32)) <= 24 Then NBackTimeComp = CByte(Val(vline(32)))
        NBackYesHere1 = (Val(vline(33)) = 1)
        NBackFullYesHere1 = (Val(vline(34)) = 1)
        PonerTexto(ImpReci, vline(36))
        PonerTexto(NMerchantParam, vline(37))
        WhitOutSafe = (Val(vline(38)) = 1)
        KeepPortFPOpen = (Val(vline(39)) = 1)
        NotAliniciar = (Val(vline(40)) = 1)
        PonerTexto(tipoRecibo, vline(41))
        PonerTexto(ImpFactAlternative, vline(42))
        PonerTexto(tipoFactAlternative, vline(43))
        NcopiasFacturasAlterna = CInt(Val(vline(44)))
        PonerTexto(PFpuertoAlterno, vline(45))
        PonerTexto(NdataPrintIPFollowAlterna, vline(46))
        PonerTexto(TipoOrdenCompra, vline(47))
        ' Stored as read, so a short file gives "".
        NombreEquipoDEfaultLocal = vline(48)
        SerieNroUniqueB = vline(49)
    End Sub

    ''' <summary>
    ''' Clearing Length and appending keeps the same builder object, which the global variable and
    ''' its other users still reference.
    ''' </summary>
    Private Sub PonerTexto(ByVal ndestino As StringBuilder, ByVal nvalor As String)
        ndestino.Length = 0
        ndestino.Append(nvalor)
    End Sub

#End Region

#Region "MANTENIMIENTO DE BASE DE DATOS"

    ''' <summary>
    ''' Before the single retry of VerificarVerDB: tells the user whether the server or only the
    ''' database cannot be reached.
    ''' </summary>
    Friend Sub TestConecctions()
        ' No database is named in the connection, so an unreachable server and a missing database
        ' show different messages.
        Dim cs As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .UserID = UserD3xDRoot,
            .Password = PassD3xDRoot,
            .ConnectionTimeout = 30
        }
        Try
            Using connection As New MySqlConnection(cs.ToString)
                connection.Open()
                ' SHOW DATABASES LIKE returns no row when the database is absent, and
                ' ExecuteScalar then gives Nothing.
                Dim cmd As New MySqlCommand("show databases like @db", connection)
                cmd.Parameters.AddWithValue("@db", DBGlobal)
                Dim existe As Object = cmd.ExecuteScalar()
                If existe Is Nothing Then
                    MsgBox("¡No se encuentra la Base de Datos " & DBGlobal & " en el Servidor " & Ser_localHost & "!", MsgBoxStyle.Critical, "Base de Datos")
                End If
            End Using
        Catch ex As Exception
            ' Any failure here, in opening the connection or in the query, is reported as the
            ' server being unreachable.
            MsgBox("¡No hay conexión con el Servidor de Datos " & Ser_localHost & "!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Servidor de Datos")
        End Try
    End Sub

    ''' <summary>
    ''' Brings a database of version 20 to 92 up to the shipped schema (Database\Colegios.sql):
    ''' missing tables are created with the rows the schema gives them, missing columns added, the
    ''' data migrations queued in fijos.holddbname (run by RePararCositas) and the version set to 93.
    ''' </summary>
    Friend Function ActualizarBasedeDatos(ByVal nversion As Integer) As Boolean
        ' Each entry is one CREATE statement from the schema file; an empty list means the schema
        ' file is missing or unusable.
        Dim tablas As List(Of String) = SchemaCreateTables()
        If tablas.Count = 0 Then
            MsgBox("¡No se encuentra el esquema de la Base de Datos (Database\Colegios.sql)!", MsgBoxStyle.Critical, "Actualización de Base de Datos")
            Return False
        End If
        MsgBox("¡La Base de Datos versión " & nversion & " se actualizará a la versión " & MyDBersion & "!", MsgBoxStyle.Information, "Actualización de Base de Datos")
        Dim creadas As New List(Of String)
        Try
            Using connection As New MySqlConnection(CadenaPrincipal())
                connection.Open()
                For Each crear As String In tablas
                    Dim tabla As String = SchemaTableName(crear)
                    Dim existentes As New List(Of String)
                    ' This collects the lower-cased column names of the table in the current
                    ' database. No rows means the table does not exist yet.
                    Dim cmd As New MySqlCommand("select lower(COLUMN_NAME) from information_schema.COLUMNS where TABLE_SCHEMA=DATABASE() and lower(TABLE_NAME)=lower(@t)", connection)
                    cmd.Parameters.AddWithValue("@t", tabla)
                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        While dr.Read()
                            existentes.Add(dr.GetString(0))
                        End While
                    End Using
                    ' A missing table is created from its full statement and recorded, so that its
                    ' seed rows are inserted in the later pass.
                    If existentes.Count = 0 Then
                        Dim cmdc As New MySqlCommand(crear, connection)
                        cmdc.ExecuteNonQuery()
                        creadas.Add(tabla.ToLower)
                        Continue For
                    End If
                    ' Only lines starting with a backtick are column definitions. CREATE, key and
                    ' closing lines are skipped. The trailing comma is trimmed so the definition
                    ' fits an ALTER.
                    For Each linea As String In crear.Split(ControlChars.Lf)
                        Dim defi As String = linea.Trim.TrimEnd(","c)
                        If Not defi.StartsWith("`") Then Continue For
                        Dim columna As String = SchemaTableName(defi)
                        ' Both sides are lower case, so a column that differs only in case counts
                        ' as present.
                        If existentes.Contains(columna.ToLower) Then Continue For
                        Dim alter As String = "ALTER TABLE `" & tabla & "` ADD COLUMN " & defi
                        ' MySQL needs an auto-increment column to be a key, so adding one to an
                        ' existing table also makes it the primary key.
                        If defi.ToUpper.Contains("AUTO_INCREMENT") Then alter &= ", ADD PRIMARY KEY (`" & columna & "`)"
                        Dim cmda As New MySqlCommand(alter, connection)
                        cmda.ExecuteNonQuery()
                    Next
                Next
                ' This second pass runs only the INSERT lines of tables created in this run, so
                ' existing tables get no duplicate seed rows. Each INSERT must fit on one line of
                ' the file.
                For Each linea As String In File.ReadAllLines(RutaLocal.ToString & "Database\Colegios.sql")
                    If linea.StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) AndAlso creadas.Contains(SchemaTableName(linea).ToLower) Then
                        Dim cmdi As New MySqlCommand(linea, connection)
                        cmdi.ExecuteNonQuery()
                    End If
                Next
                ' This is written last. An earlier failure jumps to Catch with the old version
                ' still stored, and the next run retries; tables that were already created are
                ' then skipped.
                Dim cmdv As New MySqlCommand("UPDATE fijos SET hdbmysqlversion=@v, holddbname=@m WHERE hdecov=10", connection)
                cmdv.Parameters.AddWithValue("@v", CInt(MyDBersion))
                ' These codes, separated by "x", are the migrations RePararCositas runs in this
                ' order.
                cmdv.Parameters.AddWithValue("@m", "01x02x05x06x07x08")
                cmdv.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Actualizando Base de Datos " & nversion)
            MsgBox("¡No se pudo actualizar la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Actualización de Base de Datos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Migration 02: the exchange-rate row exists and every internal rate left at 0 takes the
    ''' collection rate.
    ''' </summary>
    Friend Sub MigrarTasasCambio()
        ' INSERT IGNORE skips the row instead of failing when it would duplicate a key, so a
        ' repeated run does not stop here.
        CrearVarios("INSERT IGNORE INTO otrmoney(vdecov) VALUES(10);", 0)
        For k As Integer = 1 To 5
            ' For rates 1 to 5, vcambiobk takes vcambioak only where it is still 0, so rates
            ' already set are kept.
            CrearVarios("UPDATE otrmoney SET vcambiob" & k & "=vcambioa" & k & " WHERE vdecov=10 and vcambiob" & k & "=0;", 0)
        Next
        ' The rates held in memory are reloaded so they match the updated row.
        ReCargarTasasdeCambio()
    End Sub

    ''' <summary>
    ''' Migration 05: every purchase order kept only as a file (OrBuy\&lt;n&gt;.Ddo, GuardaOrdenCompra)
    ''' gets its ordencyr row.
    ''' </summary>
    Friend Sub MigrarOrdenes()
        Dim carpeta As String = RutaMain.ToString & EmpFolder & "OrBuy\"
        If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then Exit Sub
        Dim registradas As New List(Of Integer)
        ' Order numbers already present in ordencyr are collected first, so their files are
        ' skipped below.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then
            MyData = New DataTable
            MyCommand.CommandText = "select oidlist from ordencyr"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                For Each r As DataRow In MyData.Rows
                    registradas.Add(CInt(Val(r(0).ToString)))
                Next
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                ' If the existing orders cannot be read, nothing is migrated, which avoids
                ' inserting duplicates.
                Exit Sub
            End Try
        Else
            Exit Sub
        End If
        For Each archivo As String In My.Computer.FileSystem.GetFiles(carpeta, FileIO.SearchOption.SearchTopLevelOnly, "*.Ddo")
            ' The file name is the order number, so "123.Ddo" gives 123. A non-numeric name gives
            ' 0 and is skipped.
            Dim nro As Integer = CInt(Val(Path.GetFileNameWithoutExtension(archivo)))
            If nro = 0 Or registradas.Contains(nro) Then Continue For
            Dim cabecera As String = ""
            For Each linea As String In File.ReadAllLines(archivo)
                ' Only the first "*" line, the header GuardaOrdenCompra writes, is used, without
                ' its marker.
                If linea.StartsWith("*") Then cabecera = Mid(linea, 2) : Exit For
            Next
            ' The file's last write date is used as the order date, and the header is cut to 100
            ' characters.
            CrearOrdenesOCandMore(0, nro, File.GetLastWriteTime(archivo).ToShortDateString, 0, "", Strings.Left(cabecera, 100), 0, 0, 0)
        Next
    End Sub

    ''' <summary>
    ''' Migration 06: the sales of the last three months whose lines are still only in the legacy
    ''' Ventas\&lt;type&gt;&lt;order&gt;.low files get their docventas lines. nfiltro adds a condition on
    ''' ventas ("" for none).
    ''' </summary>
    Friend Sub MigrarDocsVentas(ByVal nfiltro As String)
        Dim desde As Date = DateAdd(DateInterval.Month, -3, Today)
        ' The three-month window counts back from the program date when LblFecaja holds a valid
        ' date, and from today otherwise.
        If IsDate(Main.LblFecaja.Text) Then desde = DateAdd(DateInterval.Month, -3, CDate(Main.LblFecaja.Text))
        ' NOT EXISTS keeps only sales that have no docventas lines, so a repeated run adds nothing
        ' twice. desde fills @p0.
        Dim ventas As DataTable = DatosVentana.Tabla("select v.fpedid,v.ftipo,v.fdate from ventas v where v.fdate>=@p0" & If(nfiltro <> "", " and (" & nfiltro & ")", "") &
            " and not exists (select 1 from docventas d where d.dv_idpedido=v.fpedid)", desde)
        For Each v As DataRow In ventas.Rows
            Dim pedido As Integer = CInt(Val(v("fpedid").ToString))
            Dim tipo As String = v("ftipo").ToString
            Dim fecha As Date = CDate(v("fdate"))
            ' For example, type "FA" and order 15 read "Ventas\FA15.low". Sales with no file are
            ' skipped.
            Dim archivo As String = RutaMain.ToString & EmpFolder & "Ventas\" & tipo & pedido & ".low"
            If Not My.Computer.FileSystem.FileExists(archivo) Then Continue For
            For Each linea As String In File.ReadAllLines(archivo)
                ' Adding 21 tabs before splitting gives at least 22 fields, so indexes up to 20
                ' exist even on short lines.
                Dim f() As String = Split(UnEncryptStr(linea, "1082") & StrDup(21, Chr(9)), Chr(9))
                ' Lines whose field 0 or field 3 is not numeric, such as blank lines, are skipped.
                If Not IsNumeric(f(0)) Or Not IsNumeric(f(3)) Then Continue For
                ' Optional numeric fields that are empty or non-numeric are passed as 0.
                Inst_Add_ProdVentas(pedido, f(1), CDbl(f(0)), f(2), CDbl(f(3)), DevTaxNameINT(f(5)), DevUniMedidaInt(f(6)), f(7), f(8), f(9), f(10),
                                    If(IsNumeric(f(11)), CDbl(f(11)), 0), CInt(Val(f(12))), CInt(Val(f(13))), CInt(Val(f(14))), f(15), f(16), f(17),
                                    CInt(Val(f(18))), If(IsNumeric(f(19)), CDbl(f(19)), 0), 0, If(IsNumeric(f(20)), CDbl(f(20)), 0), 0, fecha, 0,
                                    DevTipoDocumentoSoloPagosByte(tipo), 0, 0)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Migration 07: a supplier balance kept only in proveedores.ssaldo becomes an open payable in
    ''' deudasupplierlist, once.
    ''' </summary>
    Friend Sub MigrarCuentasxPagarAnteriores()
        ' Only positive balances of suppliers with no payable rows at all are taken, so a repeated
        ' run creates nothing new.
        Dim saldos As DataTable = DatosVentana.Tabla("select p.sproid,p.ssaldo from proveedores p where p.ssaldo>0 and not exists (select 1 from deudasupplierlist d where d.lidcliente=p.sproid)")
        ' The program date is used when it is valid, and today's date otherwise.
        Dim fecha As String = If(IsDate(Main.LblFecaja.Text), Main.LblFecaja.Text, Today.ToShortDateString)
        For Each r As DataRow In saldos.Rows
            ' The balance becomes the payable's amount, with the same date used for both date
            ' arguments.
            Inst_CrearEditarDeudaSupplierxDocs(0, 0, CInt(r("sproid")), 0, 0, "SALDO ANTERIOR", fecha, fecha, 0, CDbl(r("ssaldo")), 0, 0, 0, 0, "", 0, "", 0, "Saldo anterior")
        Next
    End Sub

    ''' <summary>
    ''' Migration 08: user keys still stored as plain text are stored as their SHA2-256 hex, the
    ''' form the password dialog compares.
    ''' </summary>
    Friend Sub MigrarPassswordSettings()
        ' A SHA2-256 hex string has 64 characters, so values of that length are taken as already
        ' converted and left as they are.
        CrearVarios("UPDATE usuarios SET password=SHA2(password,256) WHERE CHAR_LENGTH(password)<>64;", 0)
    End Sub

    ''' <summary>
    ''' Drops a whole database (Funciones Avanzadas de BD).
    ''' </summary>
    Friend Function Dkill_dBase(ByVal ndb As String) As Boolean
        ' No database is named, so the connection does not depend on the database that is about to
        ' be dropped.
        Dim cs As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .UserID = UserD3xDRoot,
            .Password = PassD3xDRoot
        }
        Try
            Using connection As New MySqlConnection(cs.ToString)
                connection.Open()
                ' Backticks are removed from the name because it is placed inside a
                ' backtick-quoted identifier.
                Dim cmd As New MySqlCommand("DROP DATABASE `" & ndb.Replace("`", "") & "`", connection)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudo eliminar la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "MySql DB")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Dumps a database with the dump tool in RutaMysqlS (mysqldump.exe, mariadb-dump or
    ''' mysqldump) into ncarpeta &amp; nnombre &amp; ".sql", beside the restore instructions. An empty
    ''' ncarpeta is the daily automatic copy: it runs only when this station makes daily copies
    ''' and goes to RutaBackup, in a folder of the program date.
    ''' </summary>
    Friend Function MakeAccionBackup(ByVal ncarpeta As String, ByVal ndb As String, ByVal nnombre As String) As Boolean
        If ncarpeta = "" Then
            If Not NBackYesHere1 Then Return False
            ' For example, a program date "15/03/2024" gives the folder "15-03-2024\" under
            ' RutaBackup.
            ncarpeta = RutaBackup.ToString & Replace(Main.LblFecaja.Text, "/", "-") & "\"
        End If
        ' Backslashes become the platform separator, so the same setting works where the separator
        ' is "/".
        Dim dirTool As String = RutaMysqlS.ToString.Replace("\", Path.DirectorySeparatorChar)
        Dim herramienta As String = ""
        ' The first tool found, in this order, is used.
        For Each nom As String In {"mysqldump.exe", "mariadb-dump", "mysqldump"}
            If File.Exists(Path.Combine(dirTool, nom)) Then herramienta = Path.Combine(dirTool, nom) : Exit For
        Next
        ' Without a tool the function returns False before any folder is created.
        If herramienta = "" Then Return False
        Try
            If Not My.Computer.FileSystem.DirectoryExists(ncarpeta) Then My.Computer.FileSystem.CreateDirectory(ncarpeta)
            Dim destino As String = ncarpeta & nnombre & ".sql"
            Dim p As New ProcessStartInfo(herramienta)
            ' --single-transaction dumps from one consistent snapshot, --routines includes stored
            ' procedures and functions, and --result-file writes the dump straight to destino.
            p.Arguments = "--host=" & Ser_localHost & " --user=" & Chr(34) & UserD3xDRoot & Chr(34) & " --password=" & Chr(34) & PassD3xDRoot & Chr(34) &
                " --routines --single-transaction --result-file=" & Chr(34) & destino.Replace("\", Path.DirectorySeparatorChar) & Chr(34) & " " & Chr(34) & ndb & Chr(34)
            p.UseShellExecute = False
            p.CreateNoWindow = True
            Using proc As Process = Process.Start(p)
                ' 600000 ms is 10 minutes. A dump still running then is killed and counted as
                ' failed.
                If Not proc.WaitForExit(600000) Then proc.Kill() : Return False
                ' A non-zero exit code from the dump tool means the dump failed.
                If proc.ExitCode <> 0 Then Return False
            End Using
            MadeFileInstrucciones(ncarpeta & "Instrucciones.txt")
            ' The result depends on the dump file existing, not only on the exit code.
            Return My.Computer.FileSystem.FileExists(destino)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Copia de seguridad " & ndb)
            Return False
        End Try
    End Function

#End Region

End Module

' Loads and saves the item lines of sales documents and shows their headers on the Emisiones and
' EmiteRecibos screens. MostrarMyDocumento reads one header row from the ventas table into
' Emisiones labels. It then passes that header's order, type and date to AbrirVentaNews, which
' fills the Emisiones.db1 grid from docventas, and runs AutosumaEmisiones when items were found.
' AbrirVentaVOLD fills the same grid from an encoded text file, and GuardaVenta_New writes a
' grid's rows back through Inst_Add_ProdVentas. The database functions share the module-level CoN,
' MyCommand, MyAdapter and MyData objects, so each one opens with ConectaLe and closes with
' CN_Close before the next one runs.
Partial Module ModMain
    'Global Mysql Server y User 

    'Declaracion de Funciones y Procedimientos

    Friend Function AbrirVentaNews(Npedido As Integer, Ante As String, Ndate As String, Ntasa As Double) As Boolean
        ' salida is set only after the grid has been filled without an exception, so any failure
        ' path returns False instead.
        Dim salida As Boolean
        Dim IntNfile As Integer
        ' If the connection fails, the function returns False before touching the grids, so the
        ' previous document stays on screen.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        ' The document type code is turned into the number stored in dv_freenow, because items are
        ' matched on order, type number and date together.
        IntNfile = DevTipoDocumentoSoloPagosByte(Ante)

        ' A fresh DataTable is used on each call so rows from an earlier query on the shared
        ' adapter are not mixed into this result.
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The date is rewritten as year-month-day by FechaFormatedYMD so that it matches the
        ' format stored in dv_dateseals.
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & Npedido & " and dv_freenow=" & IntNfile & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            ' Both grids are emptied before the query runs, so a document with no items leaves an
            ' empty grid rather than the previous document's lines.
            eLocal_inicia(Emisiones.db1)
            Emisiones.db1.Rows.Clear()
            Emisiones.Db2.Rows.Clear()
            MyAdapter.Fill(MyData)
            Dim MNmensaje As String = ""
            Dim Encontrado As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim J As Integer
                For J = 0 To MyData.Rows.Count - 1
                    ' The 22 slots, indexes 0 to 21, follow the db1 column order; GuardaVenta_New
                    ' reads the same indexes back when saving.
                    Dim nitm(21) As String
                    Dim elqty As Double = ReemplazarDecimales(MyData.Rows(J).Item("dv_qty").ToString)
                    nitm(0) = elqty
                    nitm(1) = MyData.Rows(J).Item("dv_code").ToString
                    nitm(2) = MyData.Rows(J).Item("dv_details").ToString
                    Dim eldcto As Double = ReemplazarDecimales(MyData.Rows(J).Item("dv_priceunit").ToString)
                    ' The line total is computed from the unformatted price, so rounding of the
                    ' displayed price does not change it; for example, quantity 3 at 2.5 gives
                    ' 7.5.
                    Dim elTotal As Double = My_Formati(eldcto * elqty, DecTot, 0)
                    nitm(3) = My_Formati(eldcto, DecTot, 1)
                    nitm(4) = My_Formati(elTotal, DecTot, 1)
                    Dim TaxeId As Integer = Val(MyData.Rows(J).Item("dv_taxid").ToString)
                    Dim Medida As Integer = Val(MyData.Rows(J).Item("dv_medida").ToString)
                    ' Tax and unit ids are shown as names; GuardaVenta_New converts them back to
                    ' ids with DevTaxNameINT and DevUniMedidaInt.
                    nitm(5) = DevTaxNameSTR(TaxeId)
                    nitm(6) = DevUniMedidaStr(Medida)
                    'Columnas Campos ocultos
                    nitm(7) = MyData.Rows(J).Item("dv_garantia").ToString
                    nitm(8) = MyData.Rows(J).Item("dv_departamento").ToString
                    nitm(9) = MyData.Rows(J).Item("dv_otros").ToString
                    nitm(10) = MyData.Rows(J).Item("dv_extras").ToString
                    ' The cost goes into column 11; GuardaVenta_New sets it to 0 if it is not
                    ' numeric and then reads it with CDbl.
                    Dim eltotalCosto As Double = ReemplazarDecimales(MyData.Rows(J).Item("dv_costo").ToString)
                    nitm(11) = My_Formati(eltotalCosto, DecTot, 1)
                    nitm(12) = Val(MyData.Rows(J).Item("dv_obliga").ToString)
                    nitm(13) = Val(MyData.Rows(J).Item("dv_cce").ToString)
                    nitm(14) = Val(MyData.Rows(J).Item("dv_idalumno").ToString)
                    nitm(15) = MyData.Rows(J).Item("dv_cursogrado").ToString
                    nitm(16) = MyData.Rows(J).Item("dv_namealumno").ToString
                    nitm(17) = ReemplazarDecimales(MyData.Rows(J).Item("dv_datos").ToString)
                    nitm(18) = Val(MyData.Rows(J).Item("dv_idgrado").ToString)
                    nitm(19) = ReemplazarDecimales(MyData.Rows(J).Item("dv_taxvalue").ToString)
                    nitm(20) = ReemplazarDecimales(MyData.Rows(J).Item("dv_devueltos").ToString)
                    nitm(21) = ReemplazarDecimales(MyData.Rows(J).Item("dv_thirds").ToString)
                    ' Each docventas row becomes one grid row, and a single added row is enough to
                    ' report the document as found.
                    Emisiones.db1.Rows.Add(nitm)
                    Encontrado = True
                Next
            End If
            CN_Close(CoN)
            salida = Encontrado
        Catch ex As Exception
            CN_Close(CoN)
            ' An exception during the loop leaves the rows added so far in db1, yet the function
            ' still reports False.
            Return False
        End Try
        Return salida
    End Function

    Friend Function AbrirVentaVOLD(nfile As String, ante As String, ndate As String) As Boolean
        ' The dated folder under Ventas is created if it is missing, so later saves to that path
        ' have a place to go.
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Ventas\" & ndate) Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Ventas\" & ndate)
        End If
        ' The file is looked for in the dated folder first, then directly under Ventas; if it is
        ' in neither, FileOpen throws and the function returns False.
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Ventas\" & ndate & "\" & ante & nfile & ".low"
        If Not My.Computer.FileSystem.FileExists(archivo) Then
            archivo = RutaMain.ToString & EmpFolder & "Ventas\" & ante & nfile & ".low"
        End If
        Dim ForX As New System.Text.StringBuilder
        Try
            eLocal_inicia(Emisiones.db1)
            Emisiones.db1.Rows.Clear()
            Emisiones.Db2.Rows.Clear()
            ' File number 1 is fixed and is closed on both the success and the error path.
            FileOpen(1, archivo, OpenMode.Input, OpenAccess.Default)
            Do Until EOF(1)
                ForX.Length = 0
                ' Each line is decoded with UnEncryptStr before it is split; ForX is reset for
                ' every line so lines do not run together.
                ForX.Append(UnEncryptStr(LineInput(1), "1082"))
                Dim mystockr() As String
                ' Ten extra tabs pad short lines with empty fields: a line with 11 fields, indexes
                ' 0 to 10, then reaches index 20, the last one read.
                mystockr = Split(ForX.ToString & StrDup(10, Chr(9)), Chr(9))
                ' This array fills columns 0 to 20 only, so the last db1 column gets no value from
                ' file-based documents.
                Dim nitm(20) As String
                nitm(0) = mystockr(0)
                nitm(1) = mystockr(1)
                nitm(2) = mystockr(2)
                ' Price and total pass through CDbl, so a non-numeric value throws and the whole
                ' load returns False.
                nitm(3) = My_Formati(CDbl(mystockr(3)), DecTot, 1)
                nitm(4) = My_Formati(CDbl(mystockr(4)), DecTot, 1)
                nitm(5) = mystockr(5)
                nitm(6) = mystockr(6)
                nitm(7) = mystockr(7)
                nitm(8) = mystockr(8)
                nitm(9) = mystockr(9)
                nitm(10) = mystockr(10)
                ' A missing or non-numeric cost becomes 0 so the cost column always holds a
                ' number.
                If Not IsNumeric(mystockr(11)) Then mystockr(11) = 0
                nitm(11) = mystockr(11)
                nitm(12) = Val(mystockr(12))
                nitm(13) = mystockr(13)
                nitm(14) = mystockr(14)
                nitm(15) = mystockr(15)
                nitm(16) = mystockr(16)
                nitm(17) = mystockr(17)
                nitm(18) = Val(mystockr(18))
                If Not IsNumeric(mystockr(19)) Then mystockr(19) = 0 'iva
                nitm(19) = mystockr(19)
                If Not IsNumeric(mystockr(20)) Then mystockr(20) = 0 'devoluciones
                nitm(20) = mystockr(20)
                Emisiones.db1.Rows.Add(nitm)
            Loop
            FileClose(1)
            AbrirVentaVOLD = True
        Catch ex As Exception
            FileClose(1)
            AbrirVentaVOLD = False
        End Try
    End Function

    Friend Function MostrarMyDocumento(npedido As String, ndoc As String, eltipo As String, FechaSearch As String, PorPedido As Boolean) As Boolean
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim clausula As String = ""
        ' An empty order or "0" means the order is not used as a filter.
        If npedido.Length > 0 Then
            If npedido <> "0" Then clausula = "fpedid=@fpedid"
        End If
        If ndoc.Length > 0 Then
            If ndoc <> "0" Then
                ' A length above 6 is true only once the order condition was added, so "and" goes
                ' between two conditions and not at the start.
                If clausula.Length > 6 Then
                    clausula = clausula & " and fnumero =@fnumero"
                Else
                    clausula = "fnumero =@fnumero"
                End If
            End If
        End If
        ' The document type is always part of the filter.
        clausula = clausula & " and ftipo =@ftipo"
        Dim fechasd As String = ""
        If FechaSearch <> "" Then fechasd = " and fdate=@fdate"
        MyCommand.CommandText = "select * from ventas where " & clausula & fechasd & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fpedid", npedido)
        MyCommand.Parameters.AddWithValue("@fnumero", ndoc)
        MyCommand.Parameters.AddWithValue("@ftipo", eltipo)
        ' The date parameter is added only when a date is given, matching the condition added to
        ' fechasd.
        If FechaSearch <> "" Then MyCommand.Parameters.AddWithValue("@fdate", FechaFormatedYMD(FechaSearch))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim MNmensaje As String = ""
            Dim Encontrado As Boolean = False
            Dim NDocAtrb As String = "FCT"
            Dim elpedidov As String = ""
            If MyData.Rows.Count > 0 Then
                ' Only the first row supplies the header, even if the filter matches more than one
                ' row.
                Emisiones.lfecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                Emisiones.lvence.Text = MyData.Rows(0).Item("fvencimiento").ToString
                Emisiones.lhora.Text = MyData.Rows(0).Item("fhora").ToString
                Emisiones.lequipo.Text = MyData.Rows(0).Item("fequipo").ToString
                Emisiones.ltipo.Text = MyData.Rows(0).Item("ftipo").ToString
                Emisiones.lblpedido.Text = MyData.Rows(0).Item("fpedid").ToString
                elpedidov = MyData.Rows(0).Item("fpedid").ToString
                Emisiones.ldoc.Text = MyData.Rows(0).Item("fnumero").ToString
                Emisiones.lctrl.Text = MyData.Rows(0).Item("fnfact2").ToString
                Emisiones.lserial.Text = Trim(MyData.Rows(0).Item("ffctcontrol").ToString)
                Emisiones.lcondicion.Text = MyData.Rows(0).Item("fcondicion").ToString
                Emisiones.lusuario.Text = MyData.Rows(0).Item("fuser").ToString
                Emisiones.lblidcliente.Text = MyData.Rows(0).Item("fclienteid").ToString
                Emisiones.lblcliente.Text = MyData.Rows(0).Item("fclienten").ToString
                Emisiones.lblrif.Text = MyData.Rows(0).Item("fclienterif").ToString
                Emisiones.lbldir.Text = MyData.Rows(0).Item("fclientedir").ToString
                Emisiones.lbltel.Text = MyData.Rows(0).Item("fclientetele").ToString
                ' Tag keeps a copy of the phone text as loaded from the row.
                Emisiones.lbltel.Tag = Emisiones.lbltel.Text
                Emisiones.lblidalumno.Text = Val(MyData.Rows(0).Item("fidvende").ToString)
                Emisiones.lblalumno.Text = MyData.Rows(0).Item("fvende").ToString
                Emisiones.lblMensaje.Text = MyData.Rows(0).Item("fmensaje").ToString
                Emisiones.lblgradoseccion.Text = MyData.Rows(0).Item("fcajas").ToString
                Emisiones.lblprr.Text = ReemplazarDecimales(MyData.Rows(0).Item("fprec").ToString)
                Emisiones.lblPorcenDescGlogalFCT.Text = ReemplazarDecimales(MyData.Rows(0).Item("fpdesc").ToString)
                Emisiones.lbligtf.Text = ReemplazarDecimales(MyData.Rows(0).Item("fespec").ToString)
                Emisiones.lblmoneda.Text = MyData.Rows(0).Item("fmoneda").ToString
                Emisiones.lbltasacambio1.Text = ReemplazarDecimales(MyData.Rows(0).Item("fameri").ToString)
                If MyData.Rows(0).Item("fmoneda").ToString = "" Then Emisiones.lblmoneda.Text = Mone.ToString 'campo nuevo  moneda V5.04  16.11.16
                ' A non-numeric rate becomes 0 so the later CDbl on lblvtasaCambioX does not
                ' throw.
                If Not IsNumeric(Emisiones.lbltasacambio1.Text) Then Emisiones.lbltasacambio1.Text = 0
                If Emisiones.lblmoneda.Text = Monex1.ToString Then 'Campo moneda usa pero expresado en bolivares
                    Emisiones.lblvtasaCambioX.Text = Emisiones.lbltasacambio1.Text
                Else
                    Emisiones.lblvtasaCambioX.Text = CDbl(Emisiones.lbltasacambio1.Text)
                End If
                Emisiones.lblidterceros.Text = Val(MyData.Rows(0).Item("idnamethirds").ToString)
                If Not IsNumeric(Emisiones.lblvtasaCambioX.Text) Then Emisiones.lblvtasaCambioX.Text = 0
                ' ftipo picks the tab title and whether the affected document is shown; for NCD,
                ' NDB and NTE, fvencimiento is shown as the affected date. Any other type keeps
                ' NDocAtrb at "FCT" and leaves those labels as they were.
                If MyData.Rows(0).Item("ftipo").ToString = "FCT" Then
                    Emisiones.TabPage1.Text = "Detalles de Factura"
                    Emisiones.lafec.Text = ""
                    Emisiones.ldateafec.Text = ""
                    NDocAtrb = "FCT"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NCD" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Credito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    NDocAtrb = "NCD"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NDB" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Debito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    NDocAtrb = "NDB"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NTE" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Entrega"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    NDocAtrb = "NTE"
                End If
                Encontrado = True
            End If
            ' The connection is closed first because AbrirVentaNews opens CoN again with
            ' ConectaLe.
            CN_Close(CoN)
            If Encontrado Then
                ' Items are loaded with the header's own order, type and displayed date, and
                ' totals are recalculated only when items were found.
                If AbrirVentaNews(elpedidov, NDocAtrb, Emisiones.lfecha.Text, CDbl(Emisiones.lblvtasaCambioX.Text)) Then Emisiones.AutosumaEmisiones()
            End If
            Return Encontrado
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Friend Function MostrarReciboHistorico(npedido As String, ndoc As String, eltipo As String, NuevoFormato As Byte) As Boolean
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The query filters on order and type only.
        Dim clausula As String = "fpedid=@fpedid and ftipo=@ftipo"
        MyCommand.CommandText = "select * from ventas where " & clausula + ""
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fpedid", npedido)
        MyCommand.Parameters.AddWithValue("@ftipo", eltipo)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim MNmensaje As String = ""
            Dim Encontrado As Boolean = False
            Dim NDocAtrb As String = ""
            Dim elpedidov As String = ""
            If MyData.Rows.Count > 0 Then
                ' The type comes from the stored row and is shown as the receipt type.
                NDocAtrb = MyData.Rows(0).Item("ftipo").ToString
                EmiteRecibos.Lbltiporecibo.Text = NDocAtrb
                elpedidov = MyData.Rows(0).Item("fpedid").ToString
                EmiteRecibos.lblPedidoInterno.Text = elpedidov
                EmiteRecibos.LblFechaEmite.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                EmiteRecibos.LblHora.Text = MyData.Rows(0).Item("fhora").ToString
                EmiteRecibos.LblEquipo.Text = MyData.Rows(0).Item("fequipo").ToString
                EmiteRecibos.LblUsuario.Text = MyData.Rows(0).Item("fuser").ToString
                EmiteRecibos.lblconcepto.Tag = MyData.Rows(0).Item("fmensaje").ToString
                EmiteRecibos.LblRifCliente.Text = MyData.Rows(0).Item("fclienterif").ToString
                EmiteRecibos.LblNClientes.Text = MyData.Rows(0).Item("fclienten").ToString
                EmiteRecibos.LblNroDoc.Text = MyData.Rows(0).Item("fnumero").ToString
                EmiteRecibos.LblIdCliente.Text = Val(MyData.Rows(0).Item("fclienteid").ToString)
                Dim totalRec As Double = CDbl(MyData.Rows(0).Item("ftotal").ToString)
                ' The total is shown as a positive number: a stored -150 is displayed as 150,
                ' formatted to DecTot decimals.
                EmiteRecibos.LblTotalRecibo.Text = My_Formati(Math.Abs(totalRec), DecTot, 1)
                EmiteRecibos.LblMoneda.Text = MyData.Rows(0).Item("fmoneda").ToString
                EmiteRecibos.LblTasaCambio.Text = CDbl(MyData.Rows(0).Item("fameri").ToString)
                If EmiteRecibos.LblMoneda.Text = "" Then EmiteRecibos.LblMoneda.Text = Mone.ToString 'Campo nuevo en base de datos moneda al 15.11.16
                EmiteRecibos.LblTasaCambio.Text = CDbl(MyData.Rows(0).Item("fameri").ToString)
                ' A non-numeric rate becomes 0 before it is formatted to DecTot decimals.
                If Not IsNumeric(EmiteRecibos.LblTasaCambio.Text) Then EmiteRecibos.LblTasaCambio.Text = 0
                EmiteRecibos.LblTasaCambio.Text = My_Formati(CDbl(EmiteRecibos.LblTasaCambio.Text), DecTot, 1)
                Encontrado = True
            End If
            CN_Close(CoN)
            Return Encontrado
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Friend Function GuardaVenta_New(obji As Object, Npedido As Integer, Ante As String, Ndate As String, LGlobalDesc As Double, LTasa1 As Double) As Boolean

        ' obji must be a DataGridView, or the assignment throws and is handled as a save error.
        Dim GV As System.Windows.Forms.DataGridView = obji
        Dim idtyp As Integer
        idtyp = DevTipoDocumentoSoloPagosByte(Ante)
        Dim Conta As Integer = 0
        Try
            Dim stda As Integer

            For stda = 0 To GV.Rows.Count - 1
                ' Column 19 is refreshed with the current rate for the tax named in column 5
                ' before the row is copied, so the stored rate is the current one and not the one
                ' loaded.
                GV.Item(19, stda).Value = DevTaxNowValorDbl(GV.Item(5, stda).Value)
                ' The 23 slots receive one cell each, so the grid may have at most 23 columns.
                Dim XtmsStock(22) As String
                Dim i As Integer
                For i = 0 To GV.ColumnCount - 1
                    XtmsStock(i) = GV.Item(i, stda).Value
                Next
                Dim namid As Integer
                Dim nmedid As Integer
                namid = 0
                ' Columns 5 and 6 may hold either an id or a display name; names are turned back
                ' into ids.
                If IsNumeric(XtmsStock(5)) Then
                    namid = XtmsStock(5)
                Else
                    namid = DevTaxNameINT(XtmsStock(5))
                End If

                nmedid = 0
                If IsNumeric(XtmsStock(6)) Then
                    nmedid = XtmsStock(6)
                Else
                    nmedid = DevUniMedidaInt(XtmsStock(6))
                End If


                ' Numeric fields that are not numbers are set to 0 so the CDbl and Val calls below
                ' do not throw.
                If Not IsNumeric(XtmsStock(0)) Then XtmsStock(0) = 0
                If Not IsNumeric(XtmsStock(3)) Then XtmsStock(3) = 0
                If Not IsNumeric(XtmsStock(14)) Then XtmsStock(14) = 0
                If Not IsNumeric(XtmsStock(18)) Then XtmsStock(18) = 0
                If Not IsNumeric(XtmsStock(19)) Then XtmsStock(19) = 0
                If Not IsNumeric(XtmsStock(20)) Then XtmsStock(20) = 0
                If Not IsNumeric(XtmsStock(11)) Then XtmsStock(11) = 0 'total costo unitario

                ' Each insert waits 50 milliseconds after the previous one.
                Threading.Thread.Sleep(50)
                ' Ndate goes through CDate and idtyp tags every line with the document type; only
                ' inserts that report success are counted.
                If Inst_Add_ProdVentas(Npedido, XtmsStock(1), CDbl(XtmsStock(0)), XtmsStock(2), CDbl(XtmsStock(3)), namid, nmedid, XtmsStock(7), XtmsStock(8),
                                   XtmsStock(9), XtmsStock(10), CDbl(XtmsStock(11)), Val(XtmsStock(12)), Val(XtmsStock(13)), Val(XtmsStock(14)), XtmsStock(15),
                                   XtmsStock(16), XtmsStock(17), Val(XtmsStock(18)), CDbl(XtmsStock(19)), Val(XtmsStock(21)), CDbl(XtmsStock(20)), 0, CDate(Ndate), 0, idtyp, LGlobalDesc, LTasa1) Then
                    Conta = Conta + 1
                End If
            Next
            ' The save counts as done if at least one row was inserted, even if others failed; an
            ' empty grid returns False.
            If Conta > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Errors are recorded through Errores_locales with the document type code, and no
            ' exception reaches the caller.
            Errores_locales(Err.Number, ex.Message, "Guardando lista de productos en Ventas " & Ante)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a unit abbreviation to its stored code from 1 to 9, for example "KG" gives 3; any other
    ''' text, including an empty string, gives 0.
    ''' </summary>
    Friend Function DevUniMedidaInt(ename As String) As Integer
        If ename = "GR" Then
            Return 1
        ElseIf ename = "GAL" Then
            Return 2
        ElseIf ename = "KG" Then
            Return 3
        ElseIf ename = "LIT" Then
            Return 4
        ElseIf ename = "ML" Then
            Return 5
        ElseIf ename = "MTS" Then
            Return 6
        ElseIf ename = "OZ" Then
            Return 7
        ElseIf ename = "M2" Then
            Return 8
        ElseIf ename = "M3" Then
            Return 9
        Else
            Return 0
        End If
    End Function

End Module

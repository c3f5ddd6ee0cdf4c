Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Media
Imports System.Web
Imports System.Data.OleDb
Partial Module ModMain

    ''' <summary>
    ''' Finishes a sale in a fixed order. Inst_int_Ventas writes the document header from the Pago
    ''' and Main captions. GuardaVenta_New then writes the Pago.Db1 lines. After that come the
    ''' client debt for credit sales, the payment marks and the credit balance. Last, the settings
    ''' and Main are refreshed and the station's grouped-invoice file is deleted. Returns True only
    ''' when the header was stored and every later step ran without an exception.
    ''' </summary>
    Friend Function ParametrosGlobalesdePagos(TipoDoc As String, nPedido As Integer, Condicion1 As String, TotalaCredito As Double, FVencimiento1 As String, FctToWho As Byte, IDAlumno As Integer, NombreAlumno As String, NmontoIGTF As Double, MetValCredit As Boolean) As Boolean
        Try
            Dim status = False
            Dim DOLADDPRE As String = ""
            ' DOLADDPRE stays empty unless DFactureAnswerSTR holds text; it is passed to the
            ' header insert as given.
            If DFactureAnswerSTR.ToString <> "" Then
                DOLADDPRE = DFactureAnswerSTR.ToString
            End If

            Dim Ivadebi As Double = 0
            '' ''Guardar la data de venta
            If Inst_int_Ventas(nPedido, NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, TipoDoc, PrepararFormatoTimeFree(Main.lblhora.Text), CInt(Val(Pago.lblidcl.Text)), Pago.LblNcliente.Text.ToUpper, Pago.TxtRif.Text.ToUpper, Pago.TxtDirv.Text, Pago.TxtTelV.Text, "", 0, CDbl(Pago.LblFinal.Text), CDbl(Pago.lblprd.Text), CDbl(Pago.lblrper.Text), CDbl(Pago.lblb1.Text), CDbl(Pago.lblb2.Text), CDbl(Pago.lblb3.Text), CDbl(Pago.lblb4.Text), CDbl(Pago.lblex.Text), CDbl(Pago.lbli1.Text), CDbl(Pago.lbli2.Text), CDbl(Pago.lbli3.Text), Iva1, Iva2, Iva3, CDbl(Pago.lblB1T.Text), CDbl(Pago.lblb2T.Text), CDbl(Pago.lblb3T.Text), CDbl(Pago.lblb4T.Text), CDbl(Pago.lblexT.Text), CDbl(Pago.lblTotalTerceros.Text), CDbl(Pago.lbldesc1.Text), CDbl(Pago.lblrecar.Text), TotalaCredito, DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Condicion1, FVencimiento1, "", CInt(Val(Pago.LblIDalumno.Text)), Strings.Left(Pago.LBLNAME.Text, 80), Pago.lblgrado.Text + " - " + Pago.lblseccion.Text, "", SerialMaquinaN.ToString, 0, 0, 0, DOLADDPRE, 0, Mone.ToString, Main.LblFecaja.Text, NmontoIGTF, 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, CInt(Val(Pago.lblidterceros.Text))) Then
                Thread.Sleep(100)
                'guardar detalles de venta
                If GuardaVenta_New(Pago.Db1, nPedido, TipoDoc, Main.LblFecaja.Text, CDbl(Pago.lblprd.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)) = False Then
                    ' A failed line save returns here, before CargarSetupValues, Main.UpdateHeres
                    ' and the group-file deletion, so the grouped invoice stays on disk.
                    MsgBox("¡Ha ocurrido un error grave al guardar el documento!", MsgBoxStyle.Critical, "Error de archivo")
                    Return False
                End If

                ' A debt row is created only for a credit sale billed to the client (FctToWho 1);
                ' other billing targets record no client debt here.
                If Condicion1 = "CREDITO" And FctToWho = 1 Then
                    Dim MONTODEBTTOTALDOCREDITO As Double = CDbl(Pago.LblFinal.Text)
                    Dim MONTOCREDITODivisaTrans As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                    Dim IDCLIENTEDEDEUDA As Integer = CInt(Val(Pago.lblidcl.Text))
                    ' When client accounts are kept in currency (CuentasEnDivisasShort > 0), the
                    ' local total is converted by PriceInDifMoneyDownS with the collection rate of
                    ' Monex1 before it is stored.
                    If CuentasEnDivisasShort > 0 Then
                        MONTODEBTTOTALDOCREDITO = PriceInDifMoneyDownS(MONTODEBTTOTALDOCREDITO, MONTOCREDITODivisaTrans)

                    End If
                    If IDCLIENTEDEDEUDA > 0 Then
                        If Inst_CrearEditarDeudaClientexDocs(0, 0, IDCLIENTEDEDEUDA, nPedido, DevTipoDocsOficialByte(TipoDoc), NFacturaGeneral, Main.LblFecaja.Text, FVencimiento1, CuentasEnDivisasShort, MONTODEBTTOTALDOCREDITO, 0, MONTOCREDITODivisaTrans, 0, CInt(Val(Pago.lblidcl.Text)), "", GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, TipoDoc + " " + NFacturaGeneral) Then

                        End If
                        ' The message appears whenever the client id is positive, whatever
                        ' Inst_CrearEditarDeudaClientexDocs returned.
                        MsgBox("Reporte de Credito almacenado Satisfactoriamente", MsgBoxStyle.Information, "Creditos")
                    End If

                End If

                Dim Prefmt1 As String = " Documento " + TipoDoc + " (" + NFacturaGeneral + ") Cliente: " + Pago.TxtRif.Text + "-" + Strings.Left(Pago.LblNcliente.Text, 7) + "..."
                Inst_Marcar_PagosPorPedidos(nPedido, Main.LblFecaja.Text, True, 0)
                ' When MetValCredit is set, the debt is written again using
                ' ObtenerMontoDeudaaClienteApp, which takes abonos into account. This call passes
                ' IDAlumno where the earlier call passes the client id.
                If MetValCredit = True And nPedido > 0 And Val(Pago.lblidcl.Text) > 0 Then
                    If FctToWho = 1 Then
                        Dim MONTODEBTTOTALDOCREDITO As Double = ObtenerMontoDeudaaClienteApp(nPedido, TipoDoc) 'nuevo valor cuando hay abonos 
                        Dim IDCLIENTEDEDEUDA As Integer = CInt(Val(Pago.lblidcl.Text))
                        Dim MONTOCREDITODivisaTrans As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                        If CuentasEnDivisasShort > 0 Then


                            MONTODEBTTOTALDOCREDITO = PriceInDifMoneyDownS(MONTODEBTTOTALDOCREDITO, MONTOCREDITODivisaTrans)

                        End If
                        If IDCLIENTEDEDEUDA > 0 Then
                            If Inst_CrearEditarDeudaClientexDocs(0, 0, IDCLIENTEDEDEUDA, nPedido, DevTipoDocsOficialByte(TipoDoc), NFacturaGeneral, Main.LblFecaja.Text, FVencimiento1, CuentasEnDivisasShort, MONTODEBTTOTALDOCREDITO, 0, MONTOCREDITODivisaTrans, 0, IDAlumno, "", GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, TipoDoc + " " + NFacturaGeneral) Then

                            End If
                        End If

                    End If
                End If

                ' Its result is ignored. CrearSaldoFavorAlumnosNew returns False at once when
                ' Pago.LblLineaSaldoaFavor is blank or its amount is not positive.
                CrearSaldoFavorAlumnosNew(IDAlumno, nPedido, CInt(Val(Pago.lblidcl.Text)), Pago.LblNcliente.Text, Pago.TxtRif.Text, Pago.LBLNAME.Text, Pago.LblLineaSaldoaFavor.Text)

                status = True
            Else
                ' A failed header insert skips every later step, but execution still falls through
                ' to the refresh and the group-file deletion below, and the function returns
                ' False.
                MsgBox("¡Ha ocurrido un Error al registrar la venta, se hará un reporte de la falla!", MsgBoxStyle.Exclamation, "Error al procesar registro de venta")
                Errores_locales("NA", "No se pudo registrar el detalle de la venta", "Doc Pedido #. " & nPedido)
            End If

            'actualizar montos si aplica
            CargarSetupValues()
            Main.UpdateHeres()
            Try
                ' This is the file AbrirGrupo loads. Removing it means the next sale on this
                ' station does not reopen the same group. A failed delete is ignored.
                Dim Diario2 = RutaMain.ToString & EmpFolder & "Cuentas\Gshovagsrt" & YoSoy & ".shh"

                If My.Computer.FileSystem.FileExists(Diario2) Then
                    My.Computer.FileSystem.DeleteFile(Diario2)
                End If
            Catch ex As Exception

            End Try
            Return status
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "En proceso de finalización de venta  en proceso " & Err.Source)
            MsgBox("¡Ha ocurrido un Error al procesar los registros finales de facturación!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error al procesar")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends a trace line (date, time, detail, station, Windows user, shift station, operator) to
    ''' the monthly log under Data. Any failure, including a LblFecaja text that does not parse as a
    ''' date, is swallowed, so nothing is written and the caller is never interrupted.
    ''' </summary>
    Friend Sub TrazasLogs(ndetalle As String)
        Try
            Dim fech1 = CDate(Main.LblFecaja.Text)
            ' The key is the month, the year and then "1", with no zero padding, so a month-3 key
            ' is one digit shorter than a month-11 key of the same year.
            Dim ano = CStr(fech1.Month) & CStr(fech1.Year) & "1"
            GuardarCualquierDato_Append(RutaLocal.ToString & EmpFolder & "Data\Lhohg" & ano & ".log", Main.LblFecaja.Text & "|" & Main.lblhora.Text & "|" & ndetalle & "|" & YoSoy & "|" & UsuarioWin & "|" & EstacionDiarioTurno & "|" & OperadorDiariodeTurno)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the same kind of line as TrazasLogs, but uses UsuarioEnMemoriaTemporal instead of the
    ''' Windows user. The file goes to the user's temp folder, under a name hashed from "lh", the
    ''' month-year key and the institution RIF, so each month and institution gets its own file.
    ''' </summary>
    Friend Sub AuditoriadeCambiosMakes(ndetalle As String)
        Try
            Dim fech1 = CDate(Main.LblFecaja.Text)
            Dim ano = CStr(fech1.Month) & CStr(fech1.Year) & "1"

            Dim RutaTempP = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
            Dim Lcifra As New Correo  'Instacia de la clase libreria ' LAS TRAZAS sombre llave interrcambio de datos
            Dim RutaAuditoria = RutaTempP & Lcifra.ObtenerHashSHA256("lh" & ano & RifEmpresa.ToString) & ".tmp"

            GuardarCualquierDato_Append(RutaAuditoria, Main.LblFecaja.Text & "|" & Main.lblhora.Text & "|" & ndetalle & "|" & YoSoy & "|" & UsuarioEnMemoriaTemporal & "|" & EstacionDiarioTurno & "|" & OperadorDiariodeTurno)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Checks stored hashes against recomputed ones in two passes and records one nauditoria row
    ''' per pass that finds mismatches. fecha1 and fecha2 must parse as dates, because the
    ''' conversions run outside the Try.
    ''' </summary>
    Friend Sub ChcekMark_Abuse(fecha1 As String, fecha2 As String)

        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        Dim dfecha1 As Date = CDate(fecha1), dfecha2 As Date = CDate(fecha2)
        Dim NTotaldeIncoherencia As Integer = 0
        ' Both limits are included by BETWEEN, and the dates are formatted by FechaFormatedYMD.
        Dim WjereFechus As String = "fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select fdetallepago,fpedid,ftotal from ventas where " & WjereFechus & " Order By fdate Desc;"
        Try
            'Siempre se debe usar
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim I As Integer

                For I = 0 To MyData.Rows.Count - 1

                    Dim FHashDif As String = MyData.Rows(I).Item("fdetallepago").ToString
                    ' The hash input is the order id, an underscore, and the total with commas
                    ' turned into dots. For example, order 15 with total "120,50" hashes
                    ' "15_120.50". A row passes only if this hash equals fdetallepago exactly.
                    Dim IdPedido As String = MyData.Rows(I).Item("fpedid").ToString + "_" + Replace(MyData.Rows(I).Item("ftotal").ToString, ",", ".")

                    Dim Ckholder1 As New Correo
                    Dim StrTempHash As String = Ckholder1.ObtenerHashSHA256(IdPedido)

                    If StrTempHash <> FHashDif Then

                        NTotaldeIncoherencia += 1

                    End If

                Next I
            End If
            CN_Close(CoN)
            ' All mismatches in the range produce a single audit row whose record count is the
            ' number of mismatches. Regafectados only counts that insert.
            If NTotaldeIncoherencia > 0 Then
                Dim Regafectados As Integer = 0

                If MarcarAbusoFalla("Tabla Libro de Ventas", FechaFormatedYMD(Main.LblFecaja.Text), PrepararFormatoTimeFree(Main.lblhora.Text), UsuarioEnMemoriaTemporal, NTotaldeIncoherencia, "Fueron modificados totales e impuestos en Ventas") Then Regafectados += 1
            End If
        Catch ex As Exception

            CN_Close(CoN)
        End Try
        ' CN_Close has closed CoN, so the shared connection is opened again for the day-control
        ' check.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from dailydat where ddecovi=10"
        Try
            'Siempre se debe usar
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            NTotaldeIncoherencia = 0
            If MyData.Rows.Count > 0 Then
                Dim TotalValidacion As String = MyData.Rows(0).Item("dstranscc").ToString
                ' The key rebuilds what StarDayInit stores: "0", the day's date, then "1". An
                ' empty dstranscc is not checked, and only the ddecovi=10 row is read.
                Dim PrimeraClave As String = "0" & FechaFormatedYMD(MyData.Rows(0).Item("dfecha1").ToString) & "1"
                Dim Ckholder1b As New Correo
                Dim TotalCalculado = Ckholder1b.ObtenerHashSHA256(PrimeraClave)
                If TotalValidacion <> "" Then
                    If TotalCalculado <> TotalValidacion Then
                        NTotaldeIncoherencia += 1
                    End If
                End If
            End If
            CN_Close(CoN)
            If NTotaldeIncoherencia > 0 Then
                Dim RegistroAfectado As Integer = 0
                If MarcarAbusoFalla("Tabla Diario", FechaFormatedYMD(Main.LblFecaja.Text), PrepararFormatoTimeFree(Main.lblhora.Text), UsuarioEnMemoriaTemporal, NTotaldeIncoherencia, "Alteración de la fecha de facturación") Then RegistroAfectado += 1
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one nauditoria row on its own connection, with a 240-second timeout. Returns False
    ''' on any error, which is swallowed. An unparsable nfechafalla is replaced with today.
    ''' </summary>
    Friend Function MarcarAbusoFalla(ByVal nombreTabla As String, ByVal nfechafalla As String, ByVal Nhorafalla As String, ByVal nusuarioguarda As String, ByVal nregistrosafectados As Integer, ByVal descripcionFalla As String) As Boolean
        If IsDate(nfechafalla) = False Then
            nfechafalla = Date.Today.Date
        End If
        Dim InsertFallas = ""
        ' Shortens the long MySQL syntax-error prefix before cleaning, so more of the description
        ' fits in the 150 characters kept below.
        descripcionFalla = descripcionFalla.Replace("You have an error in your SQL syntax; check the manual that corresponds to your MySQL server version for the right", "Error Sintaxis:")
        descripcionFalla = LimpiarINjection(descripcionFalla)
        InsertFallas = "INSERT INTO nauditoria(ntabla,nfecha,ntime,nusuarioguardia,nregistros,ntabaudithas) VALUES(@ntabla,@nfecha,@ntime,@nusuarioguardia,@nregistros,@ntabaudithas)"
        Dim Cs As New MySqlConnectionStringBuilder
        With Cs
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserD3xDRoot
            .Password = PassD3xDRoot
            .ConnectionTimeout = 240
        End With
        Dim IsExcecute As Boolean = False
        Try
            Using Cn As MySqlConnection = New MySqlConnection(Cs.ToString)
                Cn.Open()
                Dim Command As New MySqlCommand(InsertFallas, Cn)
                ' The Left calls cut each text to 30, 20 and 150 characters respectively, so an
                ' over-long value is stored truncated rather than rejected.
                Command.Parameters.AddWithValue("@ntabla", Strings.Left(nombreTabla, 30))
                Command.Parameters.AddWithValue("@nfecha", FechaFormatedYMD(nfechafalla))
                Command.Parameters.AddWithValue("@ntime", PrepararFormatoTimeFree(ReemP(Nhorafalla)))
                Command.Parameters.AddWithValue("@nusuarioguardia", Strings.Left(nusuarioguarda, 20))
                Command.Parameters.AddWithValue("@nregistros", nregistrosafectados)
                Command.Parameters.AddWithValue("@ntabaudithas", Strings.Left(descripcionFalla, 150))
                Command.ExecuteNonQuery()
                Cn.Close()
                IsExcecute = True
            End Using
        Catch ex As Exception

        End Try
        Return IsExcecute
    End Function
    Friend Function StarDayInit(ByVal ndaylon As String) As Boolean
        ' Starts a new day on the single ddecovi=10 row. MySQL evaluates single-table UPDATE
        ' assignments left to right, so SHA2 hashes the new dfecha1, and that is the value
        ' ChcekMark_Abuse later recomputes.
        Return CrearVarios("UPDATE dailydat SET destadodia=0,dfecha1='" & FechaFormatedYMD(ndaylon) & "',dstranscc=SHA2(CONCAT(0, dfecha1, 1), 256),dotros='' where ddecovi=10", 0)
    End Function
    ''' <summary>
    ''' True when any sale already has fnfact2 equal to iSec. On any connection or query error it
    ''' also answers True, so a caller treats the control number as taken.
    ''' </summary>
    Friend Function CheckNroControlNoRepeat(ByVal iSec As String) As Boolean


        Dim Cs As New MySqlConnectionStringBuilder
        With Cs
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserD3xDRoot
            .Password = PassD3xDRoot
            .ConnectionTimeout = 240
        End With
        Try
            Dim IsExcecute As Boolean = False
            Using Cn As MySqlConnection = New MySqlConnection(Cs.ToString)
                Cn.Open()
                Dim cDs1 As String = "Select fnfact2 FROM ventas where fnfact2=@iSec"
                Dim cmd = New MySqlCommand(cDs1, Cn)
                ' A Nothing number is searched as an empty string.
                cmd.Parameters.AddWithValue("@iSec", If(iSec, ""))


                Using DRV1 As MySqlDataReader = cmd.ExecuteReader

                    While DRV1.Read()
                        IsExcecute = True
                    End While
                    Cn.Close()
                End Using
            End Using

            Return IsExcecute
        Catch Ex As Exception

            Return True
        End Try
    End Function
    ''' <summary>
    ''' MySQL keeps LAST_INSERT_ID per connection, so this reflects inserts made on CoN only. The
    ''' query returns one row per row of the named table; the first row is read, and an empty table
    ''' yields 0. Errors also yield 0.
    ''' </summary>
    Friend Function GetLasInsertID(ByVal NombreTabal As String) As Integer
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "SELECT LAST_INSERT_ID() from " + NombreTabal
        Try
            'Siempre se debe usar
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Ndisp As Integer = 0
            If MyData.Rows.Count > 0 Then
                Ndisp = Val(MyData.Rows(0).Item("LAST_INSERT_ID()").ToString)
            End If
            CN_Close(CoN)
            Return Ndisp
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Fills the combo with every station name, sorted. The combo is cleared first, so an error
    ''' leaves it empty or partly filled, with no message.
    ''' </summary>
    Friend Sub ListarEstacionesAll(ncombo As Object)
        Dim ItemCombotxt As ComboBox = ncombo
        Dim Cs As New MySqlConnectionStringBuilder
        With Cs
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserD3xDRoot
            .Password = PassD3xDRoot
            .ConnectionTimeout = 240
        End With
        ncombo.Items.Clear()
        Try
            Using Cn As MySqlConnection = New MySqlConnection(Cs.ToString)
                Cn.Open()
                Dim Cds As String = "select nequipo from stations order by nequipo asc"
                Dim cmd = New MySqlCommand(Cds, Cn)
                Using Drv As MySqlDataReader = cmd.ExecuteReader
                    While Drv.Read()
                        ncombo.Items.Add(Drv.GetString("nequipo"))

                    End While
                    Cn.Close()
                End Using
            End Using

        Catch Ex As Exception
        End Try
    End Sub
End Module

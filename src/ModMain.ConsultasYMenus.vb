' Query helpers for a MySQL database, plus startup menu visibility and pending end-of-session
' tasks. Each query function opens the shared connection CoN through ConectaLe. It reuses the
' module-level MyData, MyCommand and MyAdapter, reads only the first returned row, closes with
' CN_Close and returns a neutral value ("", "0", 0 or False) on failure. Because those objects are
' shared, these calls must not overlap. The lookups return pipe-delimited strings whose field
' positions are fixed. HideLMenus and AplicTasaCambioRetarda read one value per line from local
' .dat files, ignoring each line's first character.
Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Returns True when any of the three fund balances stored for the user is above its configured
    ''' limit. A failed connection or an exception also returns False, so the result cannot be told
    ''' apart from "within limits".
    ''' </summary>
    Friend Function CheckCajaMaximot(ByVal elusuario As String) As Boolean
        Dim tot1 As Double, tot2 As Double, tot3 As Double
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return False

        Try
            Dim MIncidencia As Boolean = False
            ' An empty name and "Caja Unica" both select the row whose nusuario is empty.
            If elusuario = "" Or elusuario = "Caja Unica" Then elusuario = ""
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select nfondomov1,nfondomov2,nfondomov3 from fondocaja where nusuario='" & MySqlHelper.EscapeString(elusuario) & "'"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' With no matching row the totals stay 0, so no excess is reported unless a limit is
            ' below zero.
            If MyData.Rows.Count > 0 Then
                tot1 = Reemplazardecimales(MyData.Rows(0).Item("nfondomov1").ToString)
                tot2 = Reemplazardecimales(MyData.Rows(0).Item("nfondomov2").ToString)
                tot3 = Reemplazardecimales(MyData.Rows(0).Item("nfondomov3").ToString)
            End If
            ' The connection is closed before the comparisons, which need only the values already
            ' read.
            CN_Close(CoN)

            If tot1 > VMaxsaldo1 Then MIncidencia = True
            If tot2 > VMaxsaldo2 Then MIncidencia = True
            If tot3 > VMaxsaldo2 Then MIncidencia = True

            Return MIncidencia


        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns, as text, the highest id for "pedido" (docventas rows with dv_freenow=0) or "gastos"
    ''' (lista_gastos). The numeric 0 returns become the string "0".
    ''' </summary>
    Friend Function VerificarEstabilidadCorre(ByVal iSec As String) As String
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return 0

        Dim Sq As String = Nothing
        If iSec = "pedido" Then
            Sq = "select max(dv_idpedido) as id from docventas where dv_freenow=0"
        ElseIf iSec = "gastos" Then
            Sq = "select max(gref) as id from lista_gastos"
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = Sq
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim saldo As String

            ' max() yields one row even on an empty table; its NULL value gives "" from ToString,
            ' and Val("") gives 0, so an empty table returns "0".
            If MyData.Rows.Count > 0 Then
                Dim valor As String = MyData.Rows(0).Item(0).ToString
                ' Values over a million characters are treated as 0; otherwise Val keeps the
                ' leading number, e.g. "152" becomes "152".
                If Len(valor) > 1000000 Then
                    saldo = 0
                Else
                    saldo = Val(valor)
                End If
            Else
                saldo = 0
            End If
            CN_Close(CoN)
            Return saldo

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the supplier name, or "" when not found or on error. idorif picks the key: 1 uses
    ''' scodeint, 2 uses srif, and any other value uses sproid.
    ''' </summary>
    Friend Function DevolverNombreProveedor(ByVal bfind As String, ByVal idorif As Short) As String
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return ""

        Try
            MyData = New System.Data.DataTable
            MyCommand.Connection = CoN
            ' Numeric keys go through Val, so "12abc" searches 12 and non-numeric text searches 0.
            Dim Comando As String = " where sproid=" & Val(bfind) & ""
            If idorif = 1 Then Comando = " where scodeint=" & Val(bfind) & ""
            ' Only the stored rif has hyphens removed here, so bfind must already be hyphen-free:
            ' stored "J-123-4" matches "J1234".
            If idorif = 2 Then Comando = " where replace(srif,'-','') ='" & MySqlHelper.EscapeString(If(bfind, "")) & "'"
            Dim xSQL As String = "select snombre from proveedores" & Comando & ";"
            MyCommand.CommandText = xSQL
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nombre As String = ""
            If MyData.Rows.Count > 0 Then
                nombre = MyData.Rows(0).Item("snombre").ToString
            End If
            CN_Close(CoN)
            Return nombre
        Catch ex As Exception

            CN_Close(CoN)
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Looks up a client by cid (op = 0) or by rif (any other op) and returns 26 pipe-separated
    ''' fields. Name and rif are upper-cased, and amounts go through Reemplazardecimales and
    ''' My_Formati with DecTot.
    ''' </summary>
    Friend Function ObtenerDatosdeClientes(ByVal Bfind As String, ByVal op As Integer) As String
        If Bfind = "" Then Return ""
        ' Hyphens and dots are stripped before either branch, so for op = 0 "1.234" becomes 1234
        ' before Val.
        Bfind = Replace(Bfind, "-", "")
        Bfind = Replace(Trim(Bfind), ".", "")
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return ""

        MyData = New System.Data.DataTable
        MyCommand.Connection = CoN
        ' Both sides are normalised the same way, so "V-12.345" stored matches input "V12345".
        Dim Comando As String = " where replace(replace(crif,'-',''),'.','')='" & MySqlHelper.EscapeString(Bfind) & "'"
        If op = 0 Then
            Comando = " where cid=" & Val(Bfind) & ""
        End If
        MyCommand.CommandText = "select cid,crif,cnombre,cdireccion,ccorreo,ctelefono,cdeuda,cpagado,cestado,ccontribuy,cidentifica,cjuridic,cfechaulcompra,caplicaiva,cinterndtas from clientes" & Comando & ";"
        MyAdapter.SelectCommand = MyCommand
        Try


            MyAdapter.Fill(MyData)

            Dim datos As String = ""
            If MyData.Rows.Count > 0 Then
                ' Zero-based positions 7, 13–16, 19–22, 24 and 25 are constant placeholders ("0"
                ' or empty). Telefono comes before correo at positions 4 and 5.
                datos = MyData.Rows(0).Item("Cid").ToString() & "|" & MyData.Rows(0).Item("cnombre").ToString.ToUpper & "|" & Trim(MyData.Rows(0).Item("crif").ToString.ToUpper) & "|" & MyData.Rows(0).Item("cdireccion").ToString & "|" & MyData.Rows(0).Item("ctelefono").ToString & "|" & MyData.Rows(0).Item("ccorreo").ToString & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cdeuda").ToString), DecTot, 0) & "|0|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cpagado").ToString), DecTot, 0) & "|" & Val(MyData.Rows(0).Item("cjuridic").ToString) & "|" & Val(MyData.Rows(0).Item("cidentifica").ToString) & "|" & Val(MyData.Rows(0).Item("ccontribuy").ToString) & "|" & MyData.Rows(0).Item("cestado").ToString & "|0|||0|" & MyData.Rows(0).Item("cfechaulcompra").ToString & "|" & MyData.Rows(0).Item("caplicaiva").ToString & "|0||0|0|" & MyData.Rows(0).Item("cinterndtas").ToString & "|0|0"
            End If
            CN_Close(CoN)
            Return datos

        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks up a representative by rid (op = 0) or by normalised rrif and returns 18
    ''' pipe-separated fields, ending with a birth date.
    ''' </summary>
    Friend Function ObtenerDatosdeRepresentantes(ByVal Bfind As String, ByVal op As Integer) As String
        If Bfind = "" Then Return ""
        Bfind = Replace(Bfind, "-", "")
        Bfind = Replace(Trim(Bfind), ".", "")
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return ""

        MyData = New System.Data.DataTable
        MyCommand.Connection = CoN
        Dim Comando As String = " where replace(replace(rrif,'-',''),'.','')='" & MySqlHelper.EscapeString(Bfind) & "'"
        If op = 0 Then
            Comando = " where rid=" & Val(Bfind) & ""
        End If
        MyCommand.CommandText = "select * from representantes" & Comando & ";"
        MyAdapter.SelectCommand = MyCommand
        Try


            MyAdapter.Fill(MyData)

            Dim datos As String = ""
            If MyData.Rows.Count > 0 Then
                ' The date in Main.LblFecaja is the fallback when rdatenac is not a valid date. If
                ' that label text cannot be converted, the Catch returns "".
                Dim FechaImp As Date = CDate(Main.LblFecaja.Text)
                If IsDate(MyData.Rows(0).Item("rdatenac").ToString()) Then
                    FechaImp = CDate(MyData.Rows(0).Item("rdatenac").ToString())
                End If
                datos = MyData.Rows(0).Item("rid").ToString() & "|" & MyData.Rows(0).Item("rnombre").ToString.ToUpper & "|" & Trim(MyData.Rows(0).Item("rrif").ToString.ToUpper) & "|" & MyData.Rows(0).Item("rdir").ToString & "|" & MyData.Rows(0).Item("rtel").ToString & "|" & MyData.Rows(0).Item("remail").ToString & "|" & MyData.Rows(0).Item("robserva").ToString & "|" & Val(MyData.Rows(0).Item("rnacionalidad").ToString) & "|" & Val(MyData.Rows(0).Item("rcivil").ToString) & "|" & Val(MyData.Rows(0).Item("rprofesion").ToString) & "|" & MyData.Rows(0).Item("rlugar").ToString & "|" & MyData.Rows(0).Item("rworkaddres").ToString & "|" & MyData.Rows(0).Item("rcargo").ToString & "|" & MyData.Rows(0).Item("rprc").ToString & "|" & MyData.Rows(0).Item("rdetailsmore").ToString & "|" & Val(MyData.Rows(0).Item("rsexo").ToString) & "|" & MyData.Rows(0).Item("rreligion").ToString & "|" & FechaImp
            End If

            CN_Close(CoN)

            ' MyData is disposed only on this success path.
            MyData.Dispose()
            Return datos
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks up a supplier by sproid (op = 0), scodeint (op = 2) or rif (any other op) and returns
    ''' 10 pipe-separated fields.
    ''' </summary>
    Friend Function ObtenerDatosdeProveedores(ByVal Bfind As String, ByVal op As Integer) As String
        If Bfind = "" Then Return ""
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Return ""

        MyData = New System.Data.DataTable
        MyCommand.Connection = CoN
        Dim Comando As String
        If op = 0 Then
            Comando = " where sproid=" & Val(Bfind) & ""
        ElseIf op = 2 Then
            Comando = " where scodeint=" & Val(Bfind) & ""
        Else
            ' Only the rif branch strips dots and hyphens from Bfind; the numeric branches rely on
            ' Val alone.
            Bfind = Replace(Trim(Bfind), ".", "")
            Bfind = Replace(Bfind, "-", "")
            Comando = " where replace(replace(srif,'-',''),'.','')='" & MySqlHelper.EscapeString(Bfind) & "'"
        End If

        MyCommand.CommandText = "select sproid,snombre,srif,sdireccion,stelefono,scorreo,ssaldoa,ssaldob,ssaldoc,smontorettax from proveedores" & Comando
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim datos As String = ""
            If MyData.Rows.Count > 0 Then
                Dim dretax As Double = 0
                ' A non-numeric smontorettax, including NULL, leaves the withholding amount at 0.
                If IsNumeric(MyData.Rows(0).Item("smontorettax").ToString) Then dretax = MyData.Rows(0).Item("smontorettax").ToString
                datos = MyData.Rows(0).Item("sproid").ToString() & "|" & MyData.Rows(0).Item("snombre").ToString.ToUpper & "|" & Trim(MyData.Rows(0).Item("srif").ToString.ToUpper) & "|" & MyData.Rows(0).Item("sdireccion").ToString & "|" & MyData.Rows(0).Item("stelefono").ToString & "|" & MyData.Rows(0).Item("scorreo").ToString & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldoa").ToString), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldob").ToString), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldoc").ToString), DecTot, 0) & "|" & My_Formati(dretax, DecTot, 0)
            End If
            CN_Close(CoN)
            Return datos
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Maps a debt-type label to its code: 2 for indexed, 1 for main currency, and 0 for any other
    ''' text.
    ''' </summary>
    Friend Function DevolverDeudadefineINT(ByVal alol As String) As Short
        If alol = "Deuda indexada a Tasa de cambio" Then Return 2
        If alol = "Deuda en Moneda Principal" Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Inverse of DevolverDeudadefineINT, except that every code other than 1 or 2 maps to "No
    ''' Genera Deuda". "No Genera Deuda" therefore round-trips through 0.
    ''' </summary>
    Friend Function DevolverDeudadefineSTR(ByVal alol As Short) As String
        If alol = 1 Then Return "Deuda en Moneda Principal"
        If alol = 2 Then Return "Deuda indexada a Tasa de cambio"
        Return "No Genera Deuda"
    End Function

    ''' <summary>
    ''' Sets menu visibility from nfopt.dat, one flag per line, where index i of the array is line
    ''' i+1. A missing file shows every menu; llocl = True hides every menu and overrides the
    ''' missing-file case.
    ''' </summary>
    Friend Sub HideLMenus(Optional ByVal llocl As Boolean = False)
        Dim afile As String = RutaLocal.ToString & EmpFolder & "Data\nfopt.dat"
        ' The array has slots 0–101. A file with more lines raises an index error that the Catch
        ' absorbs, keeping the flags already read. Lines the file lacks leave 0, which hides that
        ' menu.
        Dim array(101) As Short
        Dim p As Short = FreeFile()
        Dim prime As Boolean = True
        If My.Computer.FileSystem.FileExists(afile) Then
            prime = False
            Try

                FileOpen(p, afile, OpenMode.Input)
                Dim i2 As Integer

                While Not EOF(p)


                    ' The first character of each line is skipped, so a line "x1" gives Val("1") =
                    ' 1, visible.
                    array(i2) = Val(Mid(LineInput(p), 2))
                    i2 += 1


                End While
                FileClose(p)
            Catch ex As Exception
                FileClose(p)
            End Try

        End If
        Dim I As Integer = 0
        If llocl = True Or prime = True Then
            Dim Xvalor As Byte = 0
            If prime = True Then Xvalor = 1
            If llocl = True Then Xvalor = 0
            Dim ix As Integer
            ' A missing file gives Xvalor 1 and llocl gives 0; the value overwrites every slot,
            ' including any that were read.
            For ix = 0 To UBound(array)
                array(ix) = Xvalor
            Next
        End If

        ' Each Short is converted to Boolean, so any nonzero flag shows the item. The order of the
        ' increments below fixes which file line controls which menu.
        With Main
            ' Index 0 controls both open and close.
            .mnuabrir.Visible = array(I) : .mnucerrar.Visible = array(I)
            I += 1
            .mnuinfo.Visible = array(I)
            I += 1
            ' Index 2 is read but applied to no menu.
            I += 1
            .CajaChicaValoresAcumuladosToolStripMenuItem.Visible = array(I)
            I += 1
            .mnuperiodos.Visible = array(I)
            I += 1
            .mnuctrlcurso.Visible = array(I)
            I += 1
            .mnufctotros.Visible = array(I)
            I += 1
            .AbrirUnaFacturaAgrupadaToolStripMenuItem.Visible = array(I)
            I += 1
            .EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem.Visible = array(I)
            I += 1
            .mnudevolverventa.Visible = array(I)
            I += 1
            .mnubuscaalumnos.Visible = array(I)
            I += 1
            .mnubuscaclientes.Visible = array(I)
            I += 1
            .mnubuscarepresentantes.Visible = array(I)
            I += 1
            .mnubuscaotros.Visible = array(I)
            I += 1
            .mnuclientesctas.Visible = array(I)
            I += 1
            .mnuproveectas.Visible = array(I)
            I += 1
            .mnualumnos.Visible = array(I)
            I += 1
            .mnuclientes.Visible = array(I)
            I += 1
            .mnuprofsores.Visible = array(I)
            I += 1
            .mnuprovee.Visible = array(I)
            I += 1
            .mnugrados.Visible = array(I)
            I += 1
            .mnumensycostos.Visible = array(I)
            I += 1
            .mnumatricula.Visible = array(I)
            I += 1
            .mnuseccionesyaulas.Visible = array(I)
            I += 1
            .mnucursos.Visible = array(I)
            I += 1
            .mnufichacursos.Visible = array(I)
            I += 1
            .mnuotrosmain.Visible = array(I)
            I += 1
            .mnucomprasTodas.Visible = array(I)
            I += 1
            .mnugastos.Visible = array(I)
            I += 1
            .mnuordencompra.Visible = array(I)
            I += 1
            .EquiposYMobiliarioToolStripMenuItem.Visible = array(I)
            I += 1
            .mnuequiposymov.Visible = array(I)
            I += 1
            .mnufiscal.Visible = array(I)
            I += 1
            .RetenMnuItem.Visible = array(I)
            I += 1
            .LibroResumenDeIvaToolStripMenuItem.Visible = array(I)
            I += 1
            .EmpleadosToolStripMenuItem1.Visible = array(I)
            I += 1
            .SelecciónDeInstitucionesToolStripMenuItem.Visible = array(I)
            I += 1
            .UsuariosToolStripMenuItem.Visible = array(I)
            I += 1
            .mnusavedcopy.Visible = array(I)
            I += 1
            .DatosDelServidorToolStripMenuItem.Visible = array(I)
            I += 1
            .mnudatabase.Visible = array(I)
            I += 1
            .ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Visible = array(I)
            I += 1
            .DefinirTasaDeCambioDeMonedasToolStripMenuItem.Visible = array(I)
            I += 1
            ' Indices 43 and 44 are skipped; the report item uses index 45.
            I += 1
            I += 1
            .ReporteDeDocumentosToolStripMenuItem.Visible = array(I)
            I += 1
            .mnudetalles.Visible = array(I)
            I += 1
            .BalanceAdministrativoToolStripMenuItem.Visible = array(I)
            I += 1
            .mnucalculadora.Visible = array(I)
            I += 1
            .mnucheqdep.Visible = array(I)
            I += 1
            .mnusendcorreo.Visible = array(I)
            I += 1
            .mnuotrasintegrad.Visible = array(I)
            I += 1
            .mnuvpos.Visible = array(I)
            I += 1
            .BarraDeHerramientasEstandarToolStripMenuItem.Visible = array(I)
            I += 1
            ' Index 54 is the last one applied; slots 55–101 are never used.
            .NotificacionesYAlertasToolStripMenuItem.Visible = array(I)
            I += 1

        End With
    End Sub
    ''' <summary>
    ''' Writes dotros='1c' to every row of dailydat, since the UPDATE has no WHERE, and returns
    ''' whether CrearVarios reported success.
    ''' </summary>
    Friend Function AplicarTareaAlFinalizar() As Boolean
        If CrearVarios("UPDATE dailydat SET dotros='1c';", 0) = True Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The warning box is modal, so the tasks start only after the user dismisses it. The count is
    ''' the sum of each task's 0 or 1 result, and the success message appears only when it is above
    ''' 0.
    ''' </summary>
    Friend Function EjecutarTareasFinales() As Integer
        Dim totalCumplidas As Integer = 0
        MsgBox("¡No cierre el sistema hasta que termine de aplicar las tareas adicionales!", vbExclamation, "Tareas adicionales en curso")
        totalCumplidas += AplicTasaCambioRetarda()
        If totalCumplidas > 0 Then MsgBox("¡Se realizaron " & totalCumplidas & " Tareas adicionales satisfactoriamente!", vbInformation, "Cumplidas las tareas")
        Return totalCumplidas
    End Function
    ''' <summary>
    ''' Applies exchange rates saved in nchtas01.dat under RutaMain, not RutaLocal. Returns 1 when
    ''' they were applied and 0 when there is no file or on failure.
    ''' </summary>
    Friend Function AplicTasaCambioRetarda() As Integer
        Dim afile As String = RutaMain.ToString & EmpFolder & "Data\nchtas01.dat"
        If My.Computer.FileSystem.FileExists(afile) = False Then Return 0

        Dim xArray(11) As Double, i As Integer
        Dim p As Short = FreeFile()
        Try

            FileOpen(p, afile, OpenMode.Input)

            While Not EOF(p)


                Dim sVall As String = Mid(LineInput(p), 2)
                ' Non-numeric text becomes 0, so a line "R4.5" gives 4.5 and "Rabc" gives 0.
                If IsNumeric(sVall) = False Then
                    sVall = 0

                End If
                xArray(i) = sVall
                ' The array has 12 slots. Fewer than 11 lines leave the missing rates at 0; more
                ' than 12 lines raise an index error and the method returns 0.
                i += 1


            End While
            FileClose(p)

            ' Only slots 0–10 are passed on; slot 11 is never used.
            If DefinirTasaCambioAllMonedas(xArray(0), xArray(1), xArray(2), xArray(3), xArray(4), xArray(5), xArray(6), xArray(7), xArray(8), xArray(9), xArray(10)) = True Then
                ' The file is deleted only after a successful update, so a failed run leaves it in
                ' place for the next attempt.
                My.Computer.FileSystem.DeleteFile(afile)
                Return 1
            Else
                Return 0
            End If
        Catch ex As Exception
            ' The file stays on disk here too, so the next run can retry it.
            FileClose(p)
            Return 0
        End Try
    End Function

End Module

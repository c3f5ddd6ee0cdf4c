Imports System.Web.Script.Serialization
Imports System.Text
Imports MySql.Data.MySqlClient
Partial Module ModMain

    ''' <summary>
    ''' Builds one INSERT into lbcompras as a single concatenated string and runs it through
    ''' CrearVarios, returning True on success and False after logging on failure. Text values have
    ''' single quotes removed and are cut to their column limits before MySqlHelper.EscapeString.
    ''' The RIF also loses its hyphens, so "J-12345678-9" is stored as "J123456789". Amounts are
    ''' formatted by PrepararMontosDBLparaDB.
    ''' </summary>
    Public Function Inst_Add_LibroCompras(lbref As String, lbfecha As String, lbfechaa As String, lbrif As String, lbnombre As String, lbnfac As String, lbnnc As String, lbctrl As String, lbtipo As Integer, lbanula As Integer, lbnafec As String, lbtotal As Double, lbtotalImport As Double, lbexento As Double, lbbase1 As Double, lbiva1 As Double, lbbase2 As Double, lbiva2 As Double, lbbase3 As Double, lbiva3 As Double, lbvaliv1 As Double, lbvaliv2 As Double, lbvaliv3 As Double, lbbaseimport As Double, lbivaimport As Double, lbreten As Double, lBasePercibido As Double, lBaseIgtf As Double, lrete1 As String, lrete2 As String, lgasto As Integer, lplanilla As String, lexpediente As String) As Boolean
        ' These four locals are never assigned again, so lbimport3 and the fourth base, IVA and
        ' rate columns are always written as zero.
        Dim lImport3 As Double = 0
        Dim lValiv4 As Double = 0
        Dim lBase4 As Double = 0
        Dim lIva4 As Double = 0
        ' Values match the column list by position. lBasePercibido lands in lbimport1 and
        ' lBaseIgtf in lbimport2, so any added column must be inserted at the same place in both
        ' lists. lplanilla and lexpediente go through LimpiarINjection rather than EscapeString
        ' and are cut to 20 characters afterwards.
        Dim lNewQty As String = "INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbnnc,lbctrl,lbtipo,lbanula,lbnafec,lbtotal,lbtotalImport,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbbaseimport,lbivaimport,lbreten,lbimport1,lbimport2,lbimport3,lrete1,lrete2,lgasto,lplanilla,lexpediente) VALUES('" & MySqlHelper.EscapeString(Replace(lbref, "'", "")) & "','" & FechaFormatedYMD(lbfecha) & "','" & FechaFormatedYMD(lbfechaa) & "','" & MySqlHelper.EscapeString(Left(lbrif.Replace("'", "").Replace("-", ""), 22)) & "','" & MySqlHelper.EscapeString(Left(lbnombre.Replace("'", ""), 150)) & "','" & MySqlHelper.EscapeString(Left(lbnfac.Replace("'", ""), 20)) & "','" & MySqlHelper.EscapeString(Left(lbnnc.Replace("'", ""), 20)) & "','" & MySqlHelper.EscapeString(Left(lbctrl.Replace("'", ""), 20)) & "'," & lbtipo & "," & lbanula & ",'" & MySqlHelper.EscapeString(Left(lbnafec.Replace("'", ""), 20)) & "'," & PrepararMontosDBLparaDB(lbtotal) & "," & PrepararMontosDBLparaDB(lbtotalImport) & "," & PrepararMontosDBLparaDB(lbexento) & "," & PrepararMontosDBLparaDB(lbbase1) & "," & PrepararMontosDBLparaDB(lbiva1) & "," & PrepararMontosDBLparaDB(lbbase2) & "," & PrepararMontosDBLparaDB(lbiva2) & "," & PrepararMontosDBLparaDB(lbbase3) & "," & PrepararMontosDBLparaDB(lbiva3) & "," & PrepararMontosDBLparaDB(lBase4) & "," & PrepararMontosDBLparaDB(lIva4) & "," & PrepararMontosDBLparaDB(lbvaliv1) & "," & PrepararMontosDBLparaDB(lbvaliv2) & "," & PrepararMontosDBLparaDB(lbvaliv3) & "," & PrepararMontosDBLparaDB(lValiv4) & "," & PrepararMontosDBLparaDB(lbbaseimport) & "," & PrepararMontosDBLparaDB(lbivaimport) & "," & PrepararMontosDBLparaDB(lbreten) & "," & PrepararMontosDBLparaDB(lBasePercibido) & "," & PrepararMontosDBLparaDB(lBaseIgtf) & "," & PrepararMontosDBLparaDB(lImport3) & ",'" & MySqlHelper.EscapeString(Left(lrete1.Replace("'", ""), 22)) & "','" & MySqlHelper.EscapeString(Left(lrete2.Replace("'", ""), 22)) & "'," & lgasto & ",'" & Left(LimpiarINjection(lplanilla), 20) & "','" & Left(LimpiarINjection(lexpediente), 20) & "')"
        If CrearVarios(lNewQty, 0) Then
            Return True
        Else
            ' The full SQL text is passed as the error detail, so the log shows exactly which
            ' values were sent.
            Errores_locales("Libro de compras", lNewQty, "Almacenando Items de venta")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Inserts one VENTAS row. Numbers and dates are concatenated into the SQL, while text goes
    ''' through named parameters. The statement gets at most two attempts, each on its own
    ''' connection.
    ''' </summary>
    Public Function Inst_int_Ventas(fpedid As Integer, fdoc As String, fcontrol As String, fnafect As String, fechavende As String, ftipo As String, fhora As String, clId As Integer, clname As String, clrif As String, cldir As String, cltel As String, msgonFct As String, fcostot As Double, ftotal As Double, fpdesc As Double, fprec As Double, fbase1 As Double, fbase2 As Double, fbase3 As Double, fbase4 As Double, fexento As Double, fiva1 As Double, fiva2 As Double, fiva3 As Double, fvaliva1 As Double, fvaliva2 As Double, fvaliva3 As Double, fbase1T As Double, fbase2T As Double, fbase3T As Double, fbase4T As Double, fexentoT As Double, fTotalThirds As Double, fdesc As Double, frec As Double, FTotCredit As Double, FtcambioA As Double, fcondicion As String, fvencimiento As String, ftransporte As String, fidvende As Integer, fvende As String, fcajas As String, fcodetipo As String, fserialprinter As String, fcobros As Double, EntroenCaja As Integer, Fimport As Integer, fuuid As String, fcheckpos As Integer, Fmonel As String, fechaPayCredit As String, TaxIGTF As Double, BsPropina As Double, fpropina2 As Double, Nestation As String, Noperador As String, idnamethirds As Integer) As Boolean
        ' These locals are fixed for every sale: fbulto fills fotrimp, FSaldoAfavorUSED fills
        ' fncd, and the rest fill their matching positions with zero or empty text.
        Dim fbulto As Double = 0
        Dim fempty2Val As Double = 0
        Dim fempty3Val As Double = 0
        Dim exportstatus As Integer = 0
        Dim detalleEntrega As String = ""
        Dim FSaldoAfavorUSED As Double = 0
        ' Values pair with columns by position: FtcambioA goes to fameri, EntroenCaja to fche,
        ' FTotCredit to fpco, TaxIGTF to fespec, BsPropina to facumul, Fimport to fexport and
        ' fechaPayCredit to fdatepago. The SHA2 expression reads fpedid and ftotal. MySQL allows
        ' this because both are set earlier in the same value list, so moving those columns after
        ' it would change what is hashed.
        Dim lQuery As String = "INSERT INTO VENTAS(fpedid,fnumero,fnfact2,fnafec,fdate,ftipo,fhora,fclienteid,fclienten,fclienterif,fclientedir,fclientetele,fmensaje,fcostot,ftotal,fpdesc,fprec,fbase1,fbase2,fbase3,fbase4,fexento,fiva1,fiva2,fiva3,fvaliv1,fvaliv2,fvaliv3,fbase1t,fbase2t,fbase3t,fbase4t,fexentot,ftotalthirds,fotrimp,fdescuento,frecargo,fameri,fche,fncd,fpco,fcondicion,fvencimiento,ftransporte,fidvende,fvende,fcajas,fuser,fequipo,fcodetipo,ffctcontrol,fempty,fcobros,fretiva,fretpago1,fretis,fespec,facumul,fmonid,fretisrl,fnumret,fmoneda,fdatea,fdetallepago,fexport,fuuid,fcheckpos,fdatepago,fpropina2,idnamethirds,fempty2,fempty3) VALUES(" & Val(fpedid) & ",@fdoc,@fcontrol,@fnafect,'" & FechaFormatedYMD(fechavende) & "',@ftipo,@fhora," & Val(clId) & ",@clname,@clrif,@cldir,@cltel,@msgonFct," & PrepararMontosDBLparaDB(fcostot) & "," & PrepararMontosDBLparaDB(ftotal) & "," & PrepararMontosDBLparaDB(fpdesc) & "," & PrepararMontosDBLparaDB(fprec) & "," & PrepararMontosDBLparaDB(fbase1) & "," & PrepararMontosDBLparaDB(fbase2) & "," & PrepararMontosDBLparaDB(fbase3) & "," & PrepararMontosDBLparaDB(fbase4) & "," & PrepararMontosDBLparaDB(fexento) & "," & PrepararMontosDBLparaDB(fiva1) & "," & PrepararMontosDBLparaDB(fiva2) & "," & PrepararMontosDBLparaDB(fiva3) & "," & PrepararMontosDBLparaDB(fvaliva1) & "," & PrepararMontosDBLparaDB(fvaliva2) & "," & PrepararMontosDBLparaDB(fvaliva3) & "," & PrepararMontosDBLparaDB(fbase1T) & "," & PrepararMontosDBLparaDB(fbase2T) & "," & PrepararMontosDBLparaDB(fbase3T) & "," & PrepararMontosDBLparaDB(fbase4T) & "," & PrepararMontosDBLparaDB(fexentoT) & "," & PrepararMontosDBLparaDB(fTotalThirds) & "," & PrepararMontosDBLparaDB(fbulto) & "," & PrepararMontosDBLparaDB(fdesc) & "," & PrepararMontosDBLparaDB(frec) & "," & PrepararMontosDBLparaDB(FtcambioA) & "," & EntroenCaja & "," & PrepararMontosDBLparaDB(FSaldoAfavorUSED) & "," & PrepararMontosDBLparaDB(FTotCredit) & ",@fcondicion,@fvencimiento,@ftransporte,'" & Val(fidvende) & "',@fvende,@fcajas,@Noperador,@Nestation,@fcodetipo,@fserialprinter,@lAZz," & PrepararMontosDBLparaDB(fcobros) & ",0,0,0," & PrepararMontosDBLparaDB(TaxIGTF) & "," & PrepararMontosDBLparaDB(BsPropina) & "," & exportstatus & ",'" & FechaFormatedYMD(DateDefault) & "','" & detalleEntrega & "',@Fmonel,'" & FechaFormatedYMD(fechavende) & "',SHA2(CONCAT(fpedid, '_', ftotal), 256)," & Fimport & ",@fuuid," & fcheckpos & ",'" & FechaFormatedYMD(fechaPayCredit) & "'," & PrepararMontosDBLparaDB(fpropina2) & "," & idnamethirds & "," & PrepararMontosDBLparaDB(fempty2Val) & "," & PrepararMontosDBLparaDB(fempty3Val) & ")"
        ' Counts failed attempts, and the loop below uses it to allow exactly one retry.
        Dim ewhile As Byte = 0
        ' Uses its own connection string with a 240-second timeout instead of the shared module
        ' connection, so this insert does not disturb the shared MyCommand and MyData objects.
        Dim MyConn8 As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost, .Database = DBGlobal, .UserID = UserD3xDRoot, .Password = PassD3xDRoot, .ConnectionTimeout = 240
        }
        Dim kresul As Boolean
        Do
            kresul = False
            Try
                ' Using disposes the connection even when Open or ExecuteNonQuery throws, so the
                ' retry starts on a fresh connection.
                Using mConn As New MySqlConnection(MyConn8.ToString)
                    mConn.Open()
                    Dim command As MySqlCommand = New MySqlCommand(lQuery, mConn)
                    command.Parameters.AddWithValue("@fdoc", If(fdoc, ""))
                    command.Parameters.AddWithValue("@fcontrol", If(fcontrol, ""))
                    command.Parameters.AddWithValue("@fnafect", If(fnafect, ""))
                    command.Parameters.AddWithValue("@ftipo", If(ftipo, ""))
                    ' Left returns the text unchanged when it is shorter than the limit, so only
                    ' overlong values are cut.
                    command.Parameters.AddWithValue("@fhora", Left(fhora, 10))
                    command.Parameters.AddWithValue("@clname", Left(Replace(clname, "'", ""), 140))
                    command.Parameters.AddWithValue("@clrif", Left(Replace(clrif, "'", ""), 22))
                    command.Parameters.AddWithValue("@cldir", Left(Replace(cldir, "'", ""), 200))
                    command.Parameters.AddWithValue("@cltel", Left(Replace(cltel, "'", ""), 70))
                    command.Parameters.AddWithValue("@msgonFct", Left(Replace(msgonFct, "'", ""), 100))
                    command.Parameters.AddWithValue("@fcondicion", If(fcondicion, ""))
                    command.Parameters.AddWithValue("@fvencimiento", If(fvencimiento, ""))
                    command.Parameters.AddWithValue("@ftransporte", Left(Replace(ftransporte, "'", ""), 20))
                    command.Parameters.AddWithValue("@fvende", Left(Replace(fvende, "'", ""), 80))
                    command.Parameters.AddWithValue("@fcajas", Left(fcajas.Replace("'", ""), 80))
                    command.Parameters.AddWithValue("@Noperador", Left(Noperador, 50))
                    command.Parameters.AddWithValue("@Nestation", Left(Nestation, 50))
                    command.Parameters.AddWithValue("@fcodetipo", Left(fcodetipo, 4))
                    command.Parameters.AddWithValue("@fserialprinter", Left(Replace(fserialprinter, "'", ""), 20))
                    ' lAZz is not a parameter of this function, so every sale stores the current
                    ' module-level value in fempty.
                    command.Parameters.AddWithValue("@lAZz", Left(lAZz, 12))
                    command.Parameters.AddWithValue("@Fmonel", Left(Fmonel, 5))
                    command.Parameters.AddWithValue("@fuuid", Left(fuuid, 100))
                    command.ExecuteNonQuery()
                    mConn.Close()
                    ' kresul becomes True only after ExecuteNonQuery returns without throwing.
                    kresul = True
                End Using
            Catch ex As Exception
                ' Each exception is logged with its message only, without the SQL text.
                ewhile += 1
                Errores_locales("", ex.Message, "")
            End Try
            ' Trace: success on the first try exits True. A first failure sets ewhile to 1, shows
            ' the dialog, waits and retries. A second failure sets ewhile to 2 and exits with
            ' False.
            If kresul Then Exit Do
            If ewhile <> 1 Then Exit Do
            ' ShowDialog blocks until the user closes the dialog, so the retry happens only after
            ' that plus the two-second sleep.
            ErrorProcesos.DibujarProceso(0, "Creando registro en Base de datos")
            ErrorProcesos.ShowDialog()
            Threading.Thread.Sleep(2000)
        Loop
        Return kresul
    End Function
    ''' <summary>
    ''' Converts an amount by dividing it by tcambioA, but only when chformat differs from the text
    ''' of Mone and the rate is positive. For example, 3650 at rate 36.5 gives 100. Any other case
    ''' returns the amount unchanged.
    ''' </summary>
    Friend Function LTmonedaCH(tcambioA As Double, dimas As Double, chformat As String) As Double
        Dim resultado As Double = 0
        ' A zero amount returns 0 at once, whatever the rate or currency.
        If dimas = 0 Then Return dimas
        Try
            If chformat <> Mone.ToString And tcambioA > 0 Then
                resultado = dimas / tcambioA
                Return resultado
            Else
                Return dimas
            End If
        Catch
            Return dimas
        End Try
    End Function
    ''' <summary>
    ''' Returns the next due date after lchifl. TipoInterval 0 steps one month, 1 steps 15 days, and
    ''' any other value steps 7 days. When lchifl equals a valid pause date and numpause is
    ''' positive, the step is multiplied by numpause, so a weekly date that hits the pause with
    ''' numpause 3 moves 21 days.
    ''' </summary>
    Friend Function Createdate(TipoInterval As Short, lchifl As Date, fechapause As String, numpause As Integer) As Date
        Dim fechaTrabajo As Date
        Dim hayPausa As Boolean = False
        Dim fechaPausa As Date
        Dim cantidad As Integer = 0
        ' A pause applies only when both a date text and a positive count are given. An
        ' unparseable date silently disables it.
        If fechapause <> "" And numpause > 0 Then
            If IsDate(fechapause) Then
                fechaPausa = fechapause
                hayPausa = True
            Else
                hayPausa = False
            End If
        End If
        Try
            If TipoInterval = 0 Then
                cantidad = 1
                If hayPausa Then
                    ' The comparison includes the time part, so a pause date carrying a different
                    ' time never matches.
                    If lchifl = fechaPausa Then
                        cantidad = 1 * numpause
                    End If
                End If
                ' DateAdd keeps the result valid by clamping to the month end, so January 31 plus
                ' one month gives the last day of February.
                fechaTrabajo = DateAdd(DateInterval.Month, cantidad, lchifl)
            ElseIf TipoInterval = 1 Then
                cantidad = 15
                If hayPausa Then
                    If lchifl = fechaPausa Then
                        cantidad = 15 * numpause
                    End If
                End If
                fechaTrabajo = DateAdd(DateInterval.Day, cantidad, lchifl)
            Else
                cantidad = 7
                If hayPausa Then
                    If lchifl = fechaPausa Then
                        cantidad = 7 * numpause
                    End If
                End If
                fechaTrabajo = DateAdd(DateInterval.Day, cantidad, lchifl)
            End If
            Return fechaTrabajo
        Catch
            ' Exit Function inside Catch returns the default Date value rather than throwing.
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Loads every input into labels and tags on PagoCtrlNew, then opens it modally. The form works
    ''' from these label values, so all of them must be set before ShowDialog. Nothing is returned,
    ''' and the caller resumes only after the form closes.
    ''' </summary>
    Friend Sub PrepararDocsIngresosNew(itransaccion As Integer, iunica As Integer, iTotalPagar As Double, ititulo As String, intercoding As String, indoc As String, ifecha As String, itpagagado As Double, ideudainicial As Double, itafavorA As Double, itafavorB As Double, itafavorC As Double, itactbuttafavor As Boolean, idcustomer As Integer, cedulaTambien As String, idMonedaPay As Byte, nusuario As String, Ncaja As String, NtasaCambio As Double, CondicionarMOneda As Boolean)
        ' iunica is also kept in LblNrodoc.Tag further down, so the form can read it as a number
        ' as well as through this caption.
        If iunica = 1 Then
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim Nmon As String = DevMonedaSTR(idMonedaPay)
        PagoCtrlNew.Lbl1.Text = "Total Deuda"
        PagoCtrlNew.Lbl2.Text = "Total Ingreso"
        PagoCtrlNew.LblTipo.Tag = itransaccion
        ' Numbers are stored as label text here and read back by the form, so 0 arrives as the
        ' string "0".
        PagoCtrlNew.LblEntraoSale.Text = 0 'Entrada o salida de dinero a la caja
        PagoCtrlNew.LblTipoDoc.Text = "COB"
        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        Dim Condiciona As Byte = 0
        ' The Boolean is turned into 0 or 1 because the label carries text, not a Boolean.
        If CondicionarMOneda Then Condiciona = 1
        PagoCtrlNew.LblCondicionarMonedas.Text = Condiciona
        ' A zero rate is replaced by the collection rate of currency 1, looked up through
        ' DevMonedaSTR(1).
        If NtasaCambio = 0 Then
            NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        End If
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio
        ' Only codes 0 to 7 set a caption, and any other code leaves LblTipo.Text as it was. Codes
        ' 2, 5 and 7 also relabel Lbl1 as the current balance. Code 5 is the only one that
        ' switches the document type to ADM.
        If itransaccion = 0 Then
            PagoCtrlNew.LblTipo.Text = "Pago de Clientes"
        ElseIf itransaccion = 1 Then
            PagoCtrlNew.LblTipo.Text = "Abono a Mensualidades"
        ElseIf itransaccion = 2 Then
            PagoCtrlNew.LblTipo.Text = "Saldo a Favor Cliente"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 3 Then
            PagoCtrlNew.LblTipo.Text = "Pago deuda Empleado"
        ElseIf itransaccion = 4 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja"
        ElseIf itransaccion = 5 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja Chica"
            PagoCtrlNew.LblTipoDoc.Text = "ADM"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 6 Then
            PagoCtrlNew.LblTipo.Text = "Reintegro de Saldo a Proveedor"
        ElseIf itransaccion = 7 Then
            PagoCtrlNew.LblTipo.Text = "Saldo a Favor Alumno"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        End If
        PagoCtrlNew.Text = ititulo
        ' Amount labels are formatted with DecTot, while the total credit label below is written
        ' unformatted.
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, DecTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, DecTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, DecTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja
        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, DecTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, DecTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, DecTot, 1)
        ' The three credit balances are added together, so 10, 0 and 5 give 15. When the sum is
        ' zero or negative the label is not written and keeps whatever text it already held.
        Dim SaldoFavorTotal As Double = itafavorA + itafavorB + itafavorC
        If SaldoFavorTotal > 0 Then
            PagoCtrlNew.LblTotSaldoAFavor.Text = SaldoFavorTotal
        End If
        ' The customer id goes last before the form opens, and the form reads it back from
        ' lbllocalid.
        PagoCtrlNew.lbllocalid.Text = idcustomer
        PagoCtrlNew.ShowDialog()
    End Sub
End Module

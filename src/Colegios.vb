''' <summary>
''' Keeps each student's charge row for a period in pdeuda_per and the student's running totals in
''' alumnos in step for enrolment, grade and period changes, monthly payments, annulments,
''' exemptions, reservations and adjustments. Several operations run one SQL statement on alumnos
''' and one on pdeuda_per through CrearVarios, and test each Boolean result before going on.
''' Set_Inscribir, Set_ExonerarPago and Set_PagoMes run a compensating statement when the second
''' statement fails. A pdeuda_per row holds the enrolment pair ins1/ins and twelve month pairs: imN
''' is the amount charged and mN the amount paid, chosen by a two-digit month code from "01" to
''' "12". Payments, exemptions, adjustments and reservations also append a line through G_pag, and
''' reservations also append a tab-separated line through ReporteReserva, both on file number 1.
''' </summary>
Public Class Colegios

    ' Sirve para Matriculacion y a Futuro la Reinscripcion
    Friend Function Set_Inscribir(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal CostoMatricula As Double, ByVal Lamensualidadinicial As Double, ByVal Lamensualidad As Double, ByVal TotalInscribe As Double, ByVal detallepag As String, ByVal aulap As Integer, ByVal aseccion As String, ByVal aprofesor As String, ByVal fracagosto As Boolean, ByVal fgrado As String, ByVal elregimen As Short, ByVal mesfracciona As Short, ByVal FechaInscribe As String) As Boolean

        ' The new row starts with ins1 and ins both at CostoMatricula, each of the twelve imN at
        ' Lamensualidad with its mN at 0, psecc 0, mstatus 0 and an empty mkey. Each Double goes
        ' through Replace, so a culture that prints 1250,5 still gives the SQL number 1250.5. The
        ' insert runs before the alumnos update so that the delete below has a row to remove if
        ' that update fails.
        If CrearVarios("insert into pdeuda_per(pid,pperiodo,pidgrado,psecc,ins1,ins,im1,m1,im2,m2,im3,m3,im4,m4,im5,m5,im6,m6,im7,m7,im8,m8,im9,m9,im10,m10,im11,m11,im12,m12,mf,mfnum,mregimen,mkey,mfechains,mstatus) " &
                       "values('" & EscaparTexto(laIdenti) & "','" & EscaparTexto(laperioda) & "'," & IDGrado & ",0," & Replace(CostoMatricula, ",", ".") & "," & Replace(CostoMatricula, ",", ".") & "," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & Replace(Lamensualidad, ",", ".") & ",0," & fracagosto & "," & CInt(mesfracciona) & "," & elregimen & ",'','" & EscaparTexto(FechaFormatedYMD(FechaInscribe)) & "',0);") Then
            ' Points the student at the new period and resets the running totals: atotald takes
            ' TotalInscribe as given, apagado drops to 0, areserva is cleared and aulpagof takes
            ' the cash date from Main.LblFecaja.Text. adetpago keeps at most the first 80
            ' characters of detallepag.
            If CrearVarios("UPDATE alumnos SET aperiodo ='" & EscaparTexto(laperioda) & "',aulpagof='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',adetpago ='" & EscaparTexto(Microsoft.VisualBasic.Left(detallepag, 80)) & "',amensual =" & Replace(Lamensualidad, ",", ".") & ",aidaula='" & Val(aulap) & "',atotald=" & Replace(TotalInscribe, ",", ".") & ",apagado =" & 0 & ",aseccion='" & EscaparTexto(aseccion) & "',aprofesor ='" & EscaparTexto(aprofesor) & "',agrado='" & EscaparTexto(fgrado) & "',areserva=0 WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
                Return True
            Else
                ' Undoes the insert above when the student update fails, so no debt row stays
                ' behind without the matching alumnos data. Only the row of this period goes; the
                ' student's rows of other periods for the same grade stay.
                CrearVariosParam("delete from pdeuda_per WHERE pid='" & EscaparTexto(laIdenti) & "' and pidgrado='" & IDGrado & "' and pperiodo=@pperiodo;", "@pperiodo", laperioda)
                Return False
            End If
        Else
            ' The insert failed, so nothing was written and there is nothing to undo.
            Return False
        End If

    End Function

    ' Sirve para Matriculacion y a Futuro la Reinscripcion
    Public Function Set_Redefinir_inscrip(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal NuevoIDGrado As Integer, ByVal CostoMatricula As Double, ByVal Lamensualidadactual As Double, ByVal totpagado As Double, ByVal totdeuda As Double, Lmes1 As Double, Lmpag1 As Double, Lmes2 As Double, Lmpag2 As Double, Lmes3 As Double, Lmpag3 As Double, Lmes4 As Double, Lmpag4 As Double, Lmes5 As Double, Lmpag5 As Double, Lmes6 As Double, Lmpag6 As Double, Lmes7 As Double, Lmpag7 As Double, Lmes8 As Double, Lmpag8 As Double, Lmes9 As Double, Lmpag9 As Double, Lmes10 As Double, Lmpag10 As Double, Lmes11 As Double, Lmpag11 As Double, Lmes12 As Double, Lmpag12 As Double, ByVal fracagosto As Boolean, ByVal fgrado As String, ByVal elregimen As Short, ByVal mesfracciona As Short, ByVal FechaInscribe As String) As Boolean

        ' Finds the row by the old grade IDGrado and moves it to NuevoIDGrado. It overwrites both
        ' enrolment fields and every month's charge (Lmes) and paid amount (Lmpag) with the
        ' caller's figures, so paid amounts the caller does not pass back in are replaced. psecc
        ' and mstatus keep their values.
        If CrearVarios("Update pdeuda_per set pidgrado=" & NuevoIDGrado & ",ins1=" & Replace(CostoMatricula, ",", ".") & ",ins=" & Replace(CostoMatricula, ",", ".") & ",im1=" & Replace(Lmes1, ",", ".") & ",m1=" & Replace(Lmpag1, ",", ".") & ",im2=" & Replace(Lmes2, ",", ".") & ",m2=" & Replace(Lmpag2, ",", ".") & ",im3=" & Replace(Lmes3, ",", ".") & ",m3=" & Replace(Lmpag3, ",", ".") & ",im4=" & Replace(Lmes4, ",", ".") & ",m4=" & Replace(Lmpag4, ",", ".") & ",im5=" & Replace(Lmes5, ",", ".") & ",m5=" & Replace(Lmpag5, ",", ".") & ",im6=" & Replace(Lmes6, ",", ".") & ",m6=" & Replace(Lmpag6, ",", ".") & ",im7=" & Replace(Lmes7, ",", ".") & ",m7=" & Replace(Lmpag7, ",", ".") & ",im8=" & Replace(Lmes8, ",", ".") & ",m8=" & Replace(Lmpag8, ",", ".") & ",im9=" & Replace(Lmes9, ",", ".") & ",m9=" & Replace(Lmpag9, ",", ".") & ",im10=" & Replace(Lmes10, ",", ".") & ",m10=" & Replace(Lmpag10, ",", ".") & ",im11=" & Replace(Lmes11, ",", ".") & ",m11=" & Replace(Lmpag11, ",", ".") & ",im12=" & Replace(Lmes12, ",", ".") & ",m12=" & Replace(Lmpag12, ",", ".") & ",mf=" & fracagosto & ",mfnum=" & mesfracciona & ",mregimen=" & elregimen & ",mkey='',mfechains='" & EscaparTexto(FechaFormatedYMD(FechaInscribe)) & "' WHERE pid ='" & EscaparTexto(laIdenti) & "' and pperiodo='" & EscaparTexto(laperioda) & "' and pidgrado=" & IDGrado & ";") Then
            ' The alumnos totals are set from totpagado and totdeuda as given and are not
            ' recomputed from the row just written, so the caller must pass figures that match it.
            If CrearVarios("UPDATE alumnos SET aperiodo ='" & EscaparTexto(laperioda) & "',amensual =" & Replace(Lamensualidadactual, ",", ".") & ",apagado= " & Replace(totpagado, ",", ".") & ",atotald=" & Replace(totdeuda, ",", ".") & ",agrado = '" & EscaparTexto(fgrado) & "' WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    Public Function Set_ReservaInscribe(ByVal laIdenti As String, ByVal IDgrado As Integer, ByVal TotalMonto As Double, ByVal idetpago As String, ByVal datosgrado As String, ByVal nalumno As String) As Boolean
        ' Sets areserva to TotalMonto, replacing any earlier value rather than adding to it.
        If CrearVarios("UPDATE alumnos SET areserva=" & PrepararMontosDBLparaDB(TotalMonto) & " WHERE aid='" & EscaparTexto(laIdenti) & "';") Then
            ' The log line goes under the current Now_periodo with the code "RES" and SumaResta 0.
            ' Des_ReservaInscribe writes the same code with 1.
            G_pag(laIdenti, Now_periodo.ToString, IDgrado, "RES", TotalMonto, idetpago, 0)
            Dim recordatorio As DateTime
            ' The report file key is the cash date's month as two digits followed by its
            ' four-digit year, so month 3 puts "03" in front of the year.
            recordatorio = CDate(Main.LblFecaja.Text)
            'Creando Reporte de Ingresos Diarios
            ReporteReserva(Format(recordatorio.Month, "00") & Format(recordatorio.Year, "0000"), Main.LblFecaja.Text, Val(laIdenti), nalumno, IDgrado, datosgrado, TotalMonto, idetpago)
            Return True
        Else
            Return False
        End If

    End Function

    Public Function Des_ReservaInscribe(ByVal laIdenti As String, ByVal IDgrado As Integer, ByVal TotalMonto As Double, ByVal idetpago As String, ByVal datosgrado As String, ByVal nalumno As String) As Boolean
        ' Clears areserva to 0 whatever TotalMonto is. TotalMonto only feeds the log and the
        ' report.
        If CrearVarios("UPDATE alumnos SET areserva=0 WHERE aid='" & EscaparTexto(laIdenti) & "';") Then
            ' SumaResta 1 marks this line as the reversal of a reservation logged with 0.
            G_pag(laIdenti, Now_periodo.ToString, IDgrado, "RES", TotalMonto, idetpago, 1)
            Dim recordatorio As DateTime
            ' The report line carries -TotalMonto. When the reservation and its cancellation fall
            ' in the same month's file, the two amounts add up to zero.
            recordatorio = CDate(Main.LblFecaja.Text)
            'Creando Reporte de Ingresos Diarios
            ReporteReserva(Format(recordatorio.Month, "00") & Format(recordatorio.Year, "0000"), Main.LblFecaja.Text, Val(laIdenti), nalumno, IDgrado, datosgrado, -TotalMonto, idetpago)
            Return True
        Else
            Return False
        End If

    End Function

    ' Sirve para Exonerar Pago
    Public Function Set_ExonerarPago(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal CodigoMes As String, ByVal idetpago As String, ByVal Totalexonerado As Double) As Boolean
        Dim Tampag As String
        ' Codes must be the two-digit text "01" to "12". A code such as "1" or "13" leaves through
        ' the Else branch with False before any database change.
        If CodigoMes = "01" Then
            ' The charge and the paid amount both go to 0, so afterwards the month is neither owed
            ' nor paid.
            Tampag = "im1 =0,m1 =0"
        ElseIf CodigoMes = "02" Then
            Tampag = "im2 =0,m2 =0"
        ElseIf CodigoMes = "03" Then
            Tampag = "im3 =0,m3 =0"
        ElseIf CodigoMes = "04" Then
            Tampag = "im4 =0,m4 =0"
        ElseIf CodigoMes = "05" Then
            Tampag = "im5 =0,m5 =0"
        ElseIf CodigoMes = "06" Then
            Tampag = "im6 =0,m6 =0"
        ElseIf CodigoMes = "07" Then
            Tampag = "im7 =0,m7 =0"
        ElseIf CodigoMes = "08" Then
            Tampag = "im8 =0,m8 =0"
        ElseIf CodigoMes = "09" Then
            Tampag = "im9 =0,m9 =0"
        ElseIf CodigoMes = "10" Then
            Tampag = "im10 =0,m10 =0"
        ElseIf CodigoMes = "11" Then
            Tampag = "im11 =0,m11 =0"
        ElseIf CodigoMes = "12" Then
            Tampag = "im12 =0,m12 =0"
        Else
            Tampag = Nothing
            Return False
        End If

        ' Only atotald drops by Totalexonerado. apagado is left alone because no money was
        ' received. The caller decides the amount.
        If CrearVarios("UPDATE alumnos SET adetpago ='" & EscaparTexto(Microsoft.VisualBasic.Left(idetpago, 80)) & "',atotald = atotald -" & Replace(Totalexonerado, ",", ".") & "  WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
            If CrearVarios("UPDATE pdeuda_per SET " & Tampag & " WHERE pid ='" & EscaparTexto(laIdenti) & "' and pperiodo ='" & EscaparTexto(laperioda) & "' and pidgrado=" & IDGrado & ";") Then
                ' The log line carries an amount of 0 under the month code, so it records the
                ' exemption without a payment.
                G_pag(laIdenti, laperioda, IDGrado, CodigoMes, 0, idetpago, 0)
                Return True
            Else
                ' Runs only when the month update fails. It gives back to atotald what the first
                ' update took, the only total that update changed.
                If CrearVarios("UPDATE alumnos SET atotald = atotald + " & Replace(Totalexonerado, ",", ".") & "  WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
                    ' The message appears only when the restore of atotald succeeded. The method
                    ' returns False either way.
                    MsgBox("¡No se realizo ninguna acción!", MsgBoxStyle.Critical, "Error de Data")
                End If
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ' Sirve para Retirar Inscripcion
    Friend Function Des_Inscribir(ByVal laIdenti As Integer, ByVal laperioda As String, ByVal IDGrado As Integer) As Boolean
        ' laIdenti is an Integer here, so pid is compared as an unquoted number, unlike the
        ' methods that take the identifier as a String.
        If CrearVarios("delete from pdeuda_per WHERE pid=" & laIdenti & " and pidgrado=" & IDGrado & " and pperiodo='" & EscaparTexto(laperioda) & "'") Then
            ' Runs only after the row is deleted and puts the student back in an unenrolled state:
            ' aperiodo gets the fixed '1999-01-01', the money fields go to 0 and the text fields
            ' become empty. Replace(0, ",", ".") just yields "0". agrado and areserva keep their
            ' values.
            If CrearVarios("UPDATE alumnos SET aperiodo='1999-01-01',aulpagof='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',adetpago ='" & "',amensual = 0,aidaula = '0',adeudainicial = " & Replace(0, ",", ".") & ",atotald = " & Replace(0, ",", ".") & ",aseccion = '" & "',aprofesor = '" & "',apagado = 0 " & " WHERE aid=" & laIdenti) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ' Sirve para Redefinir el Año
    Friend Function Set_Redefinir_AñoCurso(ByVal LaIdenti As Integer, ByVal pidgrado As Integer, ByVal LaperiodaOld As String, ByVal laperiodaNew As String) As Boolean
        Dim ListoMes As Short = 0

        ' Only the row of the old period and this grade moves. Rows of other grades for the same
        ' student keep their period.
        If CrearVarios("update pdeuda_per set pperiodo='" & EscaparTexto(laperiodaNew) & "' WHERE pid=" & LaIdenti & " and pperiodo='" & EscaparTexto(LaperiodaOld) & "' and pidgrado=" & pidgrado) Then
            ' The result of the alumnos update is not checked, so the method returns True as soon
            ' as the pdeuda_per row has moved.
            CrearVarios("UPDATE alumnos SET aperiodo='" & EscaparTexto(laperiodaNew) & "' WHERE aid =" & LaIdenti)
            Return True
        Else
            Return False
        End If
    End Function

    ' Sirve para Retirar Alumno Temporalmente
    Friend Function RetirarAlumnoTemporalmente(ByVal LaIdenti As Integer, ByVal StatusChange As Boolean) As Boolean
        ' StatusChange True gives status 1 and False gives 0, and the same value goes to all three
        ' tables.
        Dim NuevoEstado As Short = 0
        If StatusChange = True Then
            NuevoEstado = 1
        End If

        ' alumnos is updated first. The other two updates run only if it succeeds, and their own
        ' results are ignored.
        If CrearVarios("UPDATE alumnos SET aastatus=" & NuevoEstado & " WHERE aid=" & LaIdenti) Then
            ' There is no period or grade filter, so every pdeuda_per row of the student changes.
            ' Get_DeudayPagos reads only rows with mstatus=0, so these rows drop out of its sums
            ' while the status is 1.
            CrearVarios("update pdeuda_per set mstatus=" & NuevoEstado & " WHERE pid=" & LaIdenti)
            CrearVarios("update curso_deuda set ostatusdel=" & NuevoEstado & " WHERE oid=" & LaIdenti)
            Return True
        Else
            Return False
        End If
    End Function
    ' Sirve para Pagar #MES
    Public Function Set_PagoMes(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal CodigoMes As String, ByVal TotalMes As Double, ByVal idetpago As String) As Boolean
        Dim Tampag As String
        ' Builds an increment of the paid column only and leaves the charge imN as it was, so
        ' paying part of a month leaves the rest owed. Example: with im3 at 50 and m3 at 0, a
        ' TotalMes of 20 gives m3 20.
        If CodigoMes = "01" Then
            Tampag = "m1 = m1 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "02" Then
            Tampag = "m2 = m2 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "03" Then
            Tampag = "m3 = m3 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "04" Then
            Tampag = "m4 = m4 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "05" Then
            Tampag = "m5 = m5 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "06" Then
            Tampag = "m6 = m6 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "07" Then
            Tampag = "m7 = m7 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "08" Then
            Tampag = "m8 = m8 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "09" Then
            Tampag = "m9 = m9 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "10" Then
            Tampag = "m10 = m10 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "11" Then
            Tampag = "m11 = m11 + " & PrepararMontosDBLparaDB(TotalMes)
        ElseIf CodigoMes = "12" Then
            Tampag = "m12 = m12 + " & PrepararMontosDBLparaDB(TotalMes)
        Else
            Tampag = Nothing
            Return False
        End If

        ' alumnos changes first: apagado rises by TotalMes and atotald falls by it, so a payment
        ' of 20 on an atotald of 500 leaves 480.
        If CrearVarios("UPDATE alumnos SET adetpago='" & EscaparTexto(Microsoft.VisualBasic.Left(idetpago, 80)) & "',apagado = apagado + " & PrepararMontosDBLparaDB(TotalMes) & ",atotald = atotald -" & PrepararMontosDBLparaDB(TotalMes) & " WHERE aid='" & EscaparTexto(laIdenti) & "'") Then
            If CrearVarios("UPDATE pdeuda_per SET " & Tampag & " WHERE pid='" & EscaparTexto(laIdenti) & "' and pperiodo='" & EscaparTexto(laperioda) & "' and pidgrado=" & IDGrado) Then
                ' The payment is logged only after both updates have succeeded.
                G_pag(laIdenti, laperioda, IDGrado, CodigoMes, TotalMes, idetpago, 0)
                Return True
            Else
                ' Reverses both totals of the first update. It also overwrites aulpagof and
                ' adetpago with fixed marker values, so the student record shows the payment as
                ' annulled.
                If CrearVarios("UPDATE alumnos SET aulpagof ='1999-01-01',adetpago='Pago Anulado',apagado = apagado - " & Replace(TotalMes, ",", ".") & ",atotald = atotald + " & Replace(TotalMes, ",", ".") & "  WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
                    MsgBox("¡No se realizo ninguna acción!", MsgBoxStyle.Critical, "Error de Data")
                End If
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ' Sirve para Anular Pago #MES
    Public Function Des_PagoMes(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal CodigoMes As String, ByVal TotalMes As Double, ByVal idetpago As String) As Boolean

        Dim Tampag As String
        ' Mirrors Set_PagoMes by subtracting from the paid column. An amount larger than what was
        ' paid leaves mN negative.
        If CodigoMes = "01" Then
            Tampag = "m1 = m1 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "02" Then
            Tampag = "m2 = m2 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "03" Then
            Tampag = "m3 = m3 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "04" Then
            Tampag = "m4 = m4 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "05" Then
            Tampag = "m5 = m5 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "06" Then
            Tampag = "m6 = m6 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "07" Then
            Tampag = "m7 = m7 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "08" Then
            Tampag = "m8 = m8 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "09" Then
            Tampag = "m9 = m9 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "10" Then
            Tampag = "m10 = m10 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "11" Then
            Tampag = "m11 = m11 - " & Replace(TotalMes, ",", ".")
        ElseIf CodigoMes = "12" Then
            Tampag = "m12 = m12 - " & Replace(TotalMes, ",", ".")
        Else
            Tampag = Nothing
            Return False
        End If
        ' Gives TotalMes back to atotald and takes it from apagado. An annulment writes no G_pag
        ' line.
        If CrearVarios("UPDATE alumnos SET adetpago ='" & EscaparTexto(Microsoft.VisualBasic.Left(idetpago, 80)) & "',apagado = apagado - " & Replace(TotalMes, ",", ".") & ",atotald = atotald + " & Replace(TotalMes, ",", ".") & "  WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
            If CrearVarios("UPDATE pdeuda_per SET " & Tampag & " WHERE pid ='" & EscaparTexto(laIdenti) & "' and pperiodo ='" & EscaparTexto(laperioda) & "' and pidgrado=" & IDGrado & ";") Then
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ' Grabar Pago de Mes
    Private Function G_pag(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDGrado As Integer, ByVal CodigoMes As String, ByVal TotalMes As Double, ByVal idetpago As String, ByVal SumaResta As Short) As Boolean
        ' Appends one line to a per-student file named "Ip" followed by laIdenti, laperioda and
        ' IDGrado with no separators. For example, student "25", period "P1" and grade 3 give
        ' "Ip25P13.asx" in the Clientes folder. Callers ignore the Boolean result.
        Dim myiddegrado As String
        Try
            myiddegrado = ""
            If IDGrado > 0 Then
                myiddegrado = CStr(IDGrado)
            End If
            ' File number 1 is fixed and is also used by ReporteReserva. The FileClose calls in
            ' Catch and Finally release it before the next open.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Clientes\" & "Ip" & laIdenti & laperioda & IDGrado & ".asx", OpenMode.Append)
            Dim eCorreo As New Correo
            ' The fields are joined with pipes in this order: month code, amount, detail,
            ' NFacturaGeneral, SumaResta and grade. The amount is the Double's default text, so
            ' its decimal mark follows the current culture. The whole line goes through Correo's
            ' EncriptarCadena before it is written.
            PrintLine(1, eCorreo.EncriptarCadena(CodigoMes & "|" & TotalMes & "|" & idetpago & "|" & NFacturaGeneral & "|" & SumaResta & "|" & IDGrado))
            FileClose(1)
            Return True
        Catch
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ' Modifica la Mensualidad del Grado Seleccionado
    Public Function Set_ModificarMensualidadesTodas(ByVal periodoabuscar As String, ByVal elgrado As Integer, ByVal Lamensualidad1 As Double, ByVal Lamensualidad2 As Double, ByVal Lamensualidad3 As Double, ByVal Mesinicia As String, ByVal imatricula As Double) As Integer
        ' Changes the monthly charge of a whole period with one SQL update per regime: mregimen 0,
        ' 1 and 2 take Lamensualidad1, 2 and 3. It returns how many of the three statements
        ' CrearVarios reported as successful, from 0 to 3, not how many rows changed.
        Dim i = PeriodoIniciaEn
        Dim resuelo As Boolean = False
        ' The number from Dev_NumeroMes is compared with months 1 to 12 in the loops. A value
        ' outside that range matches no month, so no imN is set and only ins1 (when given) and
        ' mkey change.
        Dim miiniciamesrecord = CInt(Val(Dev_NumeroMes(Mesinicia)))
        Dim th1 As Integer = 0
        Dim cadenaexe1, cadenaexe2, cadenaexe3 As String
        Dim tots_ As Integer

        For ix = 1 To 12
            If i = miiniciamesrecord Then
                resuelo = True
            End If
            If Not resuelo Then
                th1 = th1 + 1
            End If

            If i = 12 Then
                i = 1
            Else
                i = i + 1
            End If

        Next ix
        ' Resets the month counter and the flag so that the second pass walks the same cycle from
        ' the same starting month.
        i = PeriodoIniciaEn
        cadenaexe1 = ""
        cadenaexe2 = ""
        cadenaexe3 = ""
        resuelo = False

        ' ins1 is set only when imatricula is positive, and it gets the same value for every
        ' regime. ins is not touched.
        If imatricula > 0 Then
            cadenaexe1 = "ins1=" & Replace(My_Formati(imatricula, DecTot, 0), ",", ".") & ","
            cadenaexe2 = "ins1=" & Replace(My_Formati(imatricula, DecTot, 0), ",", ".") & ","
            cadenaexe3 = "ins1=" & Replace(My_Formati(imatricula, DecTot, 0), ",", ".") & ","
        End If

        ' Walks the twelve months in school-year order from PeriodoIniciaEn, wrapping from 12 to
        ' 1, and sets every month's charge from the starting month on. Example: PeriodoIniciaEn 9
        ' and start month 1 visit 9, 10, 11, 12, 1 … 8, so im1 to im8 change and im9 to im12 keep
        ' their values.
        For ix = 1 To 12
            If i = miiniciamesrecord Then
                resuelo = True
            End If
            If resuelo Then
                ' My_Formati rounds to DecTot decimals before the comma becomes a dot. Each
                ' fragment ends with a comma, which the mkey='' assignment in the statements below
                ' closes.
                cadenaexe1 = cadenaexe1 & "im" & i & "=" & Replace(My_Formati(Lamensualidad1, DecTot, 0), ",", ".") & ","
                cadenaexe2 = cadenaexe2 & "im" & i & "=" & Replace(My_Formati(Lamensualidad2, DecTot, 0), ",", ".") & ","
                cadenaexe3 = cadenaexe3 & "im" & i & "=" & Replace(My_Formati(Lamensualidad3, DecTot, 0), ",", ".") & ","
            End If

            If i = 12 Then
                i = 1
            Else
                i = i + 1
            End If

        Next ix
        tots_ = 0
        Dim elgradobusca = ""
        ' An elgrado of 0 or less leaves out the grade filter, so every grade of the period
        ' changes.
        If elgrado > 0 Then
            elgradobusca = " and pidgrado=" & elgrado & ""
        End If
        ' The paid columns mN are not touched, so months already paid keep their payments against
        ' the new charge.
        If CrearVarios("Update pdeuda_per set " & cadenaexe1 & "mkey='' WHERE pperiodo ='" & EscaparTexto(periodoabuscar) & "' and mregimen=0" & elgradobusca & ";") Then
            tots_ = tots_ + 1
        End If

        If CrearVarios("Update pdeuda_per set " & cadenaexe2 & "mkey='' WHERE pperiodo ='" & EscaparTexto(periodoabuscar) & "' and mregimen=1" & elgradobusca & ";") Then
            tots_ = tots_ + 1
        End If

        If CrearVarios("Update pdeuda_per set " & cadenaexe3 & "mkey='' WHERE pperiodo ='" & EscaparTexto(periodoabuscar) & "' and mregimen=2" & elgradobusca & ";") Then
            tots_ = tots_ + 1
        End If

        Return tots_
    End Function

    ''' <summary>
    ''' Sums one student's active row for a period into "charged|paid|fraction month
    ''' charge|regime|mark|fraction month", or returns "N" alone when the connection fails. It
    ''' shares the module-level MyData, MyCommand, MyAdapter and CoN with SiMigrarLoViejo. After
    ''' connecting, it closes CoN on every exit path.
    ''' </summary>
    Private Function Get_DeudayPagos(ByVal laIdenti As String, ByVal periodoabuscar As String) As String
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Return "N"
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only rows with mstatus=0 count, so a temporarily withdrawn student reads as having no
        ' row. When several grades share the period, only the first row returned is used.
        MyCommand.CommandText = "select mf,ins1,ins,im1,m1,im2,m2,im3,m3,im4,m4,im5,m5,im6,m6,im7,m7,im8,m8,im9,m9,im10,m10,im11,m11,im12,m12,mfnum,mregimen,mstatus from pdeuda_per where pid ='" & EscaparTexto(laIdenti) & "' and pperiodo ='" & EscaparTexto(periodoabuscar) & "' and mstatus=0"

        MyAdapter.SelectCommand = MyCommand


        Dim Mondeuda As Double = 0
        Dim momipags As Double = 0
        Dim anualpago As Double

        Dim mesfracio_ = 0
        Dim mregm As String = ""
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim ePago = ""
                mregm = MyData.Rows(0).Item("mregimen").ToString
                ' Deuda Sin Pagos
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("ins1").ToString)) Then
                    ' Charged total: ins1 plus im1 to im12. A cell whose text is not numeric after
                    ' Reemplazardecimales is skipped rather than added.
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("ins1").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im1").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im1").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im2").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im2").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im3").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im3").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im4").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im4").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im5").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im5").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im6").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im6").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im7").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im7").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im8").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im8").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im9").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im9").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im10").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im10").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im11").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im11").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("im12").ToString)) Then
                    Mondeuda = Mondeuda + Reemplazardecimales(MyData.Rows(0).Item("im12").ToString)
                End If

                ' Cantidad de poratos
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("ins").ToString)) Then
                    ' The paid total mirrors the charged side: ins plus m1 to m12.
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("ins").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m1").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m1").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m2").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m2").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m3").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m3").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m4").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m4").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m5").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m5").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m6").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m6").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m7").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m7").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m8").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m8").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m9").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m9").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m10").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m10").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m11").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m11").ToString)
                End If
                If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("m12").ToString)) Then
                    momipags = momipags + Reemplazardecimales(MyData.Rows(0).Item("m12").ToString)
                End If

                ' Anual Pagado al Dia
                If Val(MyData.Rows(0).Item("mf").ToString) = 1 Then
                    ePago = "F"
                    mesfracio_ = CInt(Val(MyData.Rows(0).Item("mfnum").ToString))
                    Dim coln_ = "im" & mesfracio_
                    If mesfracio_ > 0 Then
                        anualpago = Reemplazardecimales(MyData.Rows(0).Item(coln_).ToString)
                    End If
                End If

                CN_Close(CoN)
                ' Example: ins1 100, each imN 50, ins 100, m1 50, mf 0 and mregimen 0 give
                ' "700|150|0|0||0". Without mf=1 the mark field stays empty, and the numbers use
                ' the current culture's text.
                Return Mondeuda & "|" & momipags & "|" & anualpago & "|" & mregm & "|" & ePago & "|" & mesfracio_
            Else
                CN_Close(CoN)
                ' With no active row, or on any error while reading, the result is "0|0|0|0|N|0",
                ' so the mark "N" tells the caller that nothing was read.
                Return 0 & "|" & 0 & "|" & 0 & "|" & 0 & "|" & "N" & "|" & 0
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 0 & "|" & 0 & "|" & 0 & "|" & 0 & "|" & "N" & "|" & 0
        End Try

    End Function

    Friend Function Set_CambiarPlan(ByVal periodoabuscar As String, ByVal IDgrado As Integer) As Boolean
        ' Puts every row of the period and grade on regime 0. Rows already at 0 are left out by
        ' the filter.
        Return CrearVarios("Update pdeuda_per set mregimen=0 where pperiodo ='" & EscaparTexto(periodoabuscar) & "' and pidgrado=" & IDgrado & " and mregimen > 0;")
    End Function

    Public Function Set_UpdateAjuste(ByVal laIdenti As String, ByVal elajuste As Double) As Boolean

        ' Replaces aajuste with the new value, which Set_AjustarDeuda later draws down.
        If CrearVarios("UPDATE alumnos SET aajuste=" & PrepararMontosDBLparaDB(elajuste) & " WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function Set_AjustarDeuda(ByVal laIdenti As String, ByVal laperioda As String, ByVal IDgrado As Integer, ByVal TotalMonto As Double, ByVal idetpago As String) As Boolean

        ' Treats TotalMonto as a payment against the adjustment: apagado rises and both atotald
        ' and aajuste fall by it. For example, aajuste 30 and TotalMonto 30 leave aajuste at 0.
        ' pdeuda_per is not touched, and the log line uses the code "DIF".
        If CrearVarios("UPDATE alumnos SET adetpago='" & EscaparTexto(Microsoft.VisualBasic.Left(idetpago, 80)) & "',apagado = apagado + " & Replace(TotalMonto, ",", ".") & ",atotald = atotald -" & Replace(TotalMonto, ",", ".") & ",aajuste = aajuste -" & Replace(TotalMonto, ",", ".") & "  WHERE aid ='" & EscaparTexto(laIdenti) & "';") Then
            G_pag(laIdenti, laperioda, IDgrado, "DIF", TotalMonto, idetpago, 0)
            Return True
        Else
            Return False
        End If

    End Function


    Friend Function ReportarPagos(ByVal laIdenti As String, ByVal depo As String, ByVal Fechadep As String, ByVal elbanco As String, ByVal montop As Double, ByVal otros As String, ByVal whoIss As Boolean) As Boolean

        ' Records a reported deposit in pagos1 under the current NFacturaGeneral. pdfact takes the
        ' deposit date, pdate takes the cash date from Main.LblFecaja.Text, and the Boolean whoIss
        ' is written as its text.
        If CrearVarios("insert into pagos1(pid,pfactura,pdepo,pdfact,pdate,banco,ppagado,otros,pdigas) values(" & Val(laIdenti) & ",'" & NFacturaGeneral & "','" & EscaparTexto(depo) & "','" & EscaparTexto(FechaFormatedYMD(Fechadep)) & "','" & FechaFormatedYMD(Main.LblFecaja.Text) & "','" & EscaparTexto(elbanco) & "'," & Replace(montop, ",", ".") & ",'" & EscaparTexto(otros) & "'," & whoIss & ");") Then
            Return True
        Else
            Return False
        End If

    End Function
    ' Guarda el Aula de las Cursos
    Public Function Set_Matricular(ByVal laIdenti As String, ByVal idaulad As Integer, Optional ByVal periodo As String = "", Optional ByVal idgrado As Integer = 0) As Boolean

        ' Matricular gives the period and grade it works on: only that row gets the classroom.
        If periodo <> "" Then
            ' Here the values go in as parameters. idgrado defaults to 0, so a caller that gives a
            ' period but no grade matches only rows with pidgrado 0.
            Return CrearVariosParam("Update pdeuda_per set psecc=@psecc WHERE pid=@pid and pperiodo=@pperiodo and pidgrado=@pidgrado;",
                                    "@psecc", idaulad, "@pid", CInt(Val(laIdenti)), "@pperiodo", periodo, "@pidgrado", idgrado)
        End If
        ' Without them it matches every pdeuda_per row of the student, across all periods and grades.
        If CrearVarios("Update pdeuda_per set psecc=" & idaulad & " WHERE pid ='" & EscaparTexto(laIdenti) & "';") Then
            Return True
        Else
            Return False
        End If
    End Function
    ' Sirve para Otras funciones
    Friend Function ListoMesA(ByVal TipoDoc As String, ByVal nPedido As Integer, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal FVencimiento1 As String, ByVal FctToWho As Byte, ByVal IDAlumno As Integer, ByVal NombreAlumno As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean) As Boolean
        ' Handles each row of the Pago.Db1 grid whose column 1 does not start with "OTR" and whose
        ' column 14 is not zero by posting a month payment through Set_PagoMes. It then records
        ' the document through ParametrosGlobalesdePagos and returns that result.
        Dim v_res As Boolean = False
        Try
            Dim mytell As Integer
            For mytell = 0 To Pago.Db1.Rows.Count - 1

                If Microsoft.VisualBasic.Left(CStr(Pago.Db1(1, mytell).Value), 3) <> "OTR" Then
                    Dim ElMesACod As String
                    ' The last two characters of column 1 are the month code, so a value ending in
                    ' "05" pays month 5. A code outside "01" to "12" makes Set_PagoMes return
                    ' False without changing anything.
                    ElMesACod = Microsoft.VisualBasic.Right(CStr(Pago.Db1(1, mytell).Value), 2)
                    If Val(Pago.Db1(14, mytell).Value) <> 0 Then
                        ' An empty period in column 15 falls back to the current Now_periodo.
                        Dim elperiodo As String = CStr(Pago.Db1(15, mytell).Value)
                        If elperiodo = "" Then
                            elperiodo = Now_periodo.ToString
                        End If

                        ' Column 14 is passed to Set_PagoMes as the student identifier. Column 18
                        ' gives the grade.
                        Dim elProducto As Integer = CInt(Val(Pago.Db1(14, mytell).Value))


                        Dim elgrado_ As Integer = CInt(Val(Pago.Db1(18, mytell).Value))
                        ' The amount in column 4 is converted with the exchange rate of
                        ' MonedaProcesos and rounded to DecTot decimals, and the month is credited
                        ' with this converted amount.
                        Dim Montoapagar As Double = My_Formati(PriceInDifMoneyDownS(CDbl(Pago.Db1(4, mytell).Value), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)

                        ' The result of each Set_PagoMes call is ignored, so a failed month stops
                        ' neither the loop nor the final step.
                        Call Set_PagoMes(CStr(elProducto), elperiodo, elgrado_, ElMesACod, Montoapagar, Pago.lblpgo.Text)
                    End If
                End If

            Next mytell

            v_res = ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho, IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit)

            Return v_res
        Catch ex As Exception

            ' v_res is only assigned from ParametrosGlobalesdePagos, so an exception returns
            ' False. Months already paid in the loop stay paid.
            Return v_res
        End Try
    End Function

    Friend Function Set_CambiarElGrado(ByVal laIdenti As String, ByVal GradoAnterior As Integer, ByVal NuevoGrado As Integer, ByVal Periodol As String) As Boolean
        ' Moves one period's row to another grade without changing its amounts. alumnos.agrado
        ' keeps its value.
        If CrearVarios("UPDATE pdeuda_per SET pidgrado=" & NuevoGrado & " WHERE pid='" & EscaparTexto(laIdenti) & "' and pperiodo ='" & EscaparTexto(Periodol) & "' and pidgrado=" & GradoAnterior & ";") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Set_RestarPagosRealizados(ByVal laIdenti As String, ByVal TotalMonto As Double) As Boolean

        ' Lowers only apagado. atotald and pdeuda_per stay as they are.
        If CrearVarios("UPDATE alumnos SET apagado=apagado-" & Replace(TotalMonto, ",", ".") & " WHERE aid='" & EscaparTexto(laIdenti) & "';") Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function SiMigrarLoViejo(ByVal periodoabuscar As String) As Boolean

        ' Returns True when the pdeuda table, not pdeuda_per, has any row for the period. A failed
        ' connection or query also returns False, the same result as no rows.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pid from pdeuda where pperiodo ='" & EscaparTexto(periodoabuscar) & "';"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim resp_ As Boolean = False
            If MyData.Rows.Count > 0 Then
                resp_ = True
            Else
                resp_ = False
            End If

            CN_Close(CoN)

            Return resp_
        Catch ex As Exception
            CN_Close(CoN)

            Return False
        End Try

    End Function

    Private Function ReporteReserva(ByVal filenaom As String, ByVal reservafecha As String, ByVal idalumno As Integer, ByVal nalumno As String, ByVal idgrado As Integer, ByVal ngrado As String, ByVal nmonto As Double, ByVal idetpago As String) As Boolean

        Try
            ' Appends one tab-separated line per reservation event to "TRes" plus the month-year
            ' key and ".dat" in the Data folder. The fields are: date, grade text, student id,
            ' name, amount, detail and grade id. It uses file number 1, like G_pag.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\" & "TRes" & filenaom & ".dat", OpenMode.Append)
            Dim eCorreo As New Correo
            PrintLine(1, reservafecha & Chr(9) & ngrado & Chr(9) & idalumno & Chr(9) & nalumno & Chr(9) & nmonto & Chr(9) & idetpago & Chr(9) & idgrado)
            FileClose(1)
            Return True
        Catch
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value goes through MySqlHelper.EscapeString,
    ''' which escapes quote and backslash characters, and every call in this class places the result
    ''' between single quotes.
    ''' </summary>
    Private Shared Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(valor)
    End Function

End Class

' Stores course enrolments and their instalment and teacher payments as rows of curso_deuda, keyed
' by the student id in oid and the course code in ocurso, and records reported payments in pagos1.
' Most methods build a single SQL statement by concatenating text and pass it to CrearVarios,
' returning True only when CrearVarios does. The Set_ and Des_ pairs add and then subtract the
' same counters and totals, so a reversal must pass the same values that were applied.
' Set_CambiarCurso instead opens its own connection through ConectaLe and runs a parameterised
' command on the shared MyCommand and CoN.
Imports MySql.Data.MySqlClient

Public Class instituto
    ''' <summary>
    ''' Nothing becomes an empty string so the surrounding quotes still form a valid literal. Any
    ''' other text goes through MySqlHelper.EscapeString before it is placed between single quotes.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function
    Public Function Set_Inscribe(ByVal laIdenti As String, ByVal codcurso As String, ByVal titucurso As String, ByVal ostado As Short, ByVal TotalInscribe As Double, ByVal fechains As String, ByVal totcuotas As Short, ByVal cuotaspagada As Short, ByVal pagadaprof As Short, ByVal Totbscuotapag As Double, ByVal Totbspagprof As Double, ByVal detallepag As String, ByVal Totalpagadobs As Double, ByVal elock As Short, ByVal enuevo As Short, ByVal Totvacio As Double, Optional ByVal elregimen As Short = 0) As Boolean
        ' TotalInscribe and Totbscuotapag are converted with the exchange rate of the
        ' MonedaProcesos currency and formatted to DecTot decimals. Totbspagprof and Totvacio only
        ' have their decimal comma swapped for a dot, so 1234,5 becomes 1234.5. ofechapago starts
        ' at 1999-01-01 until Set_PagoPlan writes a payment date. opausados and ostatusdel start
        ' at 0. Apostrophes are stripped from detallepag and it is cut to 100 characters.
        If CrearVarios("insert into curso_deuda (oid,ocurso,otitulo,ostatus,ocostoinscribe,ofechainscribe,ofechapago,ocuotas,opagadas,opagprof,ototpagado,otopagprof,oulpago,olock,onew,oregimen,ovacio,opausados,ostatusdel) values('" & SqlTexto(laIdenti) & "','" & SqlTexto(codcurso) & "','" & SqlTexto(titucurso) & "','" & ostado & "'," & PrepararMontosDBLparaDB(My_Formati(PriceInDifMoneyDownS(TotalInscribe, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)) & ",'" & FechaFormatedYMD(fechains) & "','1999-01-01'," & totcuotas & "," & cuotaspagada & "," & pagadaprof & "," & PrepararMontosDBLparaDB(My_Formati(PriceInDifMoneyDownS(Totbscuotapag, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)) & "," & Replace(Totbspagprof, ",", ".") & ",'" & SqlTexto(Left(Replace(detallepag, "'", ""), 100)) & "'," & elock & "," & enuevo & "," & elregimen & "," & Replace(Totvacio, ",", ".") & ",0,0);", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Des_Inscribe(ByVal laIdenti As String, ByVal codcurso As String) As Boolean
        ' Removes every row for this student and course pair, which undoes Set_Inscribe.
        If CrearVarios("delete from curso_deuda WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso ='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Set_PagoPlan(ByVal laIdenti As String, ByVal codcurso As String, ByVal tcuotas As Short, ByVal PagadoBs As Double, ByVal fechapag As String, ByVal idetpago As String) As Boolean
        ' With opagadas 2, tcuotas 1 and PagadoBs 50, the row ends with opagadas 3 and ototpagado
        ' raised by 50. ovacio is overwritten with only this payment's 50. The date and detail
        ' also describe just this payment.
        If CrearVarios("UPDATE curso_deuda SET opagadas = opagadas + " & tcuotas & ",ototpagado = ototpagado + " & Replace(PagadoBs, ",", ".") & ",oulpago ='" & SqlTexto(Left(Replace(idetpago, "'", ""), 100)) & "',ovacio =" & Replace(PagadoBs, ",", ".") & ",ofechapago='" & FechaFormatedYMD(fechapag) & "' WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso ='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Des_PagoPlan(ByVal laIdenti As String, ByVal codcurso As String, ByVal tcuotas As Short, ByVal PagadoBs As Double, ByVal idetpago As String) As Boolean
        ' Subtracts the same counts that Set_PagoPlan added and zeroes ovacio. ofechapago is not
        ' touched, so it keeps the date written by the payment being reversed.
        If CrearVarios("UPDATE curso_deuda SET opagadas = opagadas - " & tcuotas & ",ototpagado = ototpagado -" & Replace(PagadoBs, ",", ".") & ",oulpago ='" & SqlTexto(Left(Replace(idetpago, "'", ""), 100)) & "',ovacio =0 WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Set_PagoProf(ByVal laIdenti As String, ByVal codcurso As String, ByVal tcuotas As Short, ByVal PagadoBs As Double) As Boolean
        ' Adds to the teacher-payment counters, and Des_PagoProf subtracts the same amounts from
        ' them.
        If CrearVarios("UPDATE curso_deuda SET opagprof = opagprof +" & tcuotas & ",otopagprof = otopagprof + " & Replace(PagadoBs, ",", ".") & " WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Des_PagoProf(ByVal laIdenti As String, ByVal codcurso As String, ByVal tcuotas As Short, ByVal PagadoBs As Double, ByVal idetpago As String) As Boolean
        If CrearVarios("UPDATE curso_deuda SET opagprof = opagprof - " & tcuotas & ",otopagprof = otopagprof - " & Replace(PagadoBs, ",", ".") & " WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function ReportarPagosCursos(ByVal laIdenti As String, ByVal depo As String, ByVal fechadep As String, ByVal elbanco As String, ByVal montop As Double, ByVal otros As String, ByVal whoIss As Boolean) As Boolean

        ' Val reads only leading digits, so "12ab" gives pid 12 and a non-numeric id gives 0.
        ' pdate comes from the text of Main.LblFecaja rather than fechadep. whoIss is written as
        ' the text True or False, which MySQL reads as its boolean literals.
        If CrearVarios("insert into pagos1(pid,pfactura,pdepo,pdfact,pdate,banco,ppagado,otros,pdigas) values(" & Val(laIdenti) & ",'" & NFacturaGeneral & "','" & SqlTexto(depo) & "','" & FechaFormatedYMD(fechadep) & "','" & FechaFormatedYMD(Main.LblFecaja.Text) & "','" & SqlTexto(elbanco) & "'," & Replace(montop, ",", ".") & ",'" & SqlTexto(otros) & "'," & whoIss & ");", 0) = True Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function Set_Pausar(ByVal laIdenti As String, ByVal codcurso As String, ByVal tclave As Short, ByVal Fechapausa As String, ByVal pausados As Short) As Boolean
        ' Set_Pausar and Des_Pausar send the same statement. Pausing and resuming differ only in
        ' the tclave status and the pausados count that the caller passes.
        If CrearVarios("UPDATE curso_deuda SET ostatus =" & tclave & ",opausafecha='" & FechaFormatedYMD(Fechapausa) & "',opausados =" & pausados & " WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso ='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Des_Pausar(ByVal laIdenti As String, ByVal codcurso As String, ByVal tclave As Short, ByVal Fechapausa As String, ByVal pausados As Short) As Boolean
        If CrearVarios("UPDATE curso_deuda SET ostatus = " & tclave & ",opausafecha='" & FechaFormatedYMD(Fechapausa) & "',opausados =" & pausados & " WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ModificarPeriodoCurso(ByVal laIdenti As String, ByVal codcurso As String, ByVal cuantos As Integer) As Boolean
        ' The step is always 1. A cuotas value of 0 subtracts one instalment, and any other value,
        ' for example 3 or -2, adds one ("ocuotas = ocuotas +1").
        Dim operador As String = "+" : Dim cantidad As Integer = 1
        If cuantos = 0 Then
            operador = "-"
        End If
        If CrearVarios("UPDATE curso_deuda SET ocuotas = ocuotas " & operador & cantidad & " WHERE oid ='" & SqlTexto(laIdenti) & "' and ocurso ='" & SqlTexto(codcurso) & "';", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Moves the student's enrolment row to another course, keeping its instalments and payments.
    ''' False when nothing moved (for example the student already has a row in that course).
    ''' </summary>
    Public Function Set_CambiarCurso(ByVal laIdenti As String, ByVal codcurso As String, ByVal nuevocurso As String, ByVal nuevotitulo As String) As Boolean
        ' If no connection opens, the method returns False before MyCommand is touched.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return False
        Try
            MyCommand.Connection = CoN
            ' MyCommand is shared, so parameters left by an earlier use are cleared before these
            ' four are added.
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "UPDATE curso_deuda SET ocurso=@nuevo,otitulo=@titulo WHERE oid=@oid and ocurso=@curso;"
            MyCommand.Parameters.AddWithValue("@nuevo", nuevocurso)
            MyCommand.Parameters.AddWithValue("@titulo", nuevotitulo)
            MyCommand.Parameters.AddWithValue("@oid", laIdenti)
            MyCommand.Parameters.AddWithValue("@curso", codcurso)
            ' ExecuteNonQuery returns the number of rows changed, which is 0 when no row matches
            ' this oid and ocurso.
            Dim movidas As Integer = MyCommand.ExecuteNonQuery()
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return movidas > 0
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Class

Imports System.Globalization
Imports System.Text

Partial Module ModMain

#Region "NUMEROS, FECHAS Y TEXTOS"

    ''' <summary>
    ''' Number text as the database gives it ("150.5") turned into text CDbl reads in the current
    ''' culture ("150,5" under a decimal-comma culture). Empty text gives "0".
    ''' </summary>
    Friend Function Reemplazardecimales(ByVal ntexto As String) As String
        If ntexto Is Nothing OrElse Trim(ntexto) = "" Then Return "0"
        Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If sep = "," Then Return Trim(ntexto).Replace(".", ",")
        Return Trim(ntexto).Replace(",", ".")
    End Function

    ''' <summary>
    ''' A number (or the text of one in the current culture) as SQL text, always with "." as
    ''' decimal separator and no group separators. Text that is not a number gives "0".
    ''' </summary>
    Friend Function PrepararMontosDBLparaDB(ByVal nvalor As Object) As String
        Dim v As Double = 0
        If IsNumeric(nvalor) Then v = CDbl(nvalor)
        Return v.ToString("0.############", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Character code of the decimal separator of the current culture, for a typed "." or ",".
    ''' </summary>
    Friend Function Cambiadecimales(ByVal ncar As Char) As Integer
        Return AscW(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator.Chars(0))
    End Function

    ''' <summary>
    ''' Clock text as shown on Main ("hh:mm tt", for example "03:25 p. m.") turned into the
    ''' 24-hour "HH:mm:ss" the tables store.
    ''' </summary>
    Friend Function PrepararFormatoTimeFree(ByVal nhora As String) As String
        nhora = Trim(nhora)
        ' Text that lost its colons (ReemP drops ":") keeps the hour and minutes as digits: "0335 p. m.".
        If Not nhora.Contains(":") Then
            Dim nd As Integer = 0
            Do While nd < nhora.Length AndAlso Char.IsDigit(nhora(nd))
                nd += 1
            Loop
            If nd >= 3 Then nhora = nhora.Substring(0, nd - 2) & ":" & nhora.Substring(nd - 2)
        End If
        Dim lahora As Date
        If Date.TryParse(nhora, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, lahora) Then
            Return lahora.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
        End If
        Dim partes As String() = Split(Trim(nhora) & "::", ":")
        Dim hh As Integer = Val(partes(0)) Mod 24
        Dim mm As Integer = Val(Strings.Left(partes(1), 2))
        Dim ss As Integer = Val(Strings.Left(partes(2), 2))
        Dim tarde As Boolean = nhora.ToLower.Contains("p")
        If tarde And hh < 12 Then hh += 12
        If Not tarde And nhora.ToLower.Contains("a") And hh = 12 Then hh = 0
        Return Format(hh, "00") & ":" & Format(mm, "00") & ":" & Format(ss, "00")
    End Function

    ''' <summary>
    ''' Amount in Spanish words with the cents as a fraction, for example 1234.5 gives
    ''' "MIL DOSCIENTOS TREINTA Y CUATRO CON 50/100".
    ''' </summary>
    Friend Function Num2Text(ByVal nmonto As Double) As String
        Dim valor As Double = Math.Round(Math.Abs(nmonto), 2, MidpointRounding.AwayFromZero)
        Dim entero As Double = Math.Floor(valor)
        Dim centimos As Integer = CInt(Math.Round((valor - entero) * 100))
        If centimos >= 100 Then entero += 1 : centimos -= 100
        Dim texto As String = NumEnLetras(entero) & " CON " & Format(centimos, "00") & "/100"
        If nmonto < 0 Then texto = "MENOS " & texto
        Return texto
    End Function

    Private Function NumEnLetras(ByVal n As Double) As String
        n = Math.Truncate(n)
        Dim unidades As String() = {"CERO", "UNO", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE",
                                    "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISÉIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE",
                                    "VEINTE", "VEINTIUNO", "VEINTIDÓS", "VEINTITRÉS", "VEINTICUATRO", "VEINTICINCO", "VEINTISÉIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
        Dim decenas As String() = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim centenas As String() = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
        If n < 30 Then Return unidades(CInt(n))
        If n < 100 Then
            Dim d As Integer = CInt(Math.Floor(n / 10)), u As Integer = CInt(n Mod 10)
            Return decenas(d) & If(u > 0, " Y " & unidades(u), "")
        End If
        If n = 100 Then Return "CIEN"
        If n < 1000 Then
            Dim c As Integer = CInt(Math.Floor(n / 100)), r As Double = n Mod 100
            Return centenas(c) & If(r > 0, " " & NumEnLetras(r), "")
        End If
        If n < 1000000 Then
            Dim miles As Double = Math.Floor(n / 1000), r As Double = n Mod 1000
            Dim txtmiles As String = If(miles = 1, "MIL", Apocope(NumEnLetras(miles)) & " MIL")
            Return txtmiles & If(r > 0, " " & NumEnLetras(r), "")
        End If
        If n < 1000000000000.0 Then
            Dim millones As Double = Math.Floor(n / 1000000), r As Double = n Mod 1000000
            Dim txtmill As String = If(millones = 1, "UN MILLÓN", Apocope(NumEnLetras(millones)) & " MILLONES")
            Return txtmill & If(r > 0, " " & NumEnLetras(r), "")
        End If
        Dim billones As Double = Math.Floor(n / 1000000000000.0), rb As Double = n - billones * 1000000000000.0
        Dim txtbill As String = If(billones = 1, "UN BILLÓN", Apocope(NumEnLetras(billones)) & " BILLONES")
        Return txtbill & If(rb > 0, " " & NumEnLetras(rb), "")
    End Function

    ''' <summary>
    ''' "UNO" becomes "UN" before MIL or MILLONES ("VEINTIUNO" gives "VEINTIÚN").
    ''' </summary>
    Private Function Apocope(ByVal ntexto As String) As String
        If ntexto.EndsWith("VEINTIUNO") Then Return ntexto.Substring(0, ntexto.Length - 9) & "VEINTIÚN"
        If ntexto.EndsWith("UNO") Then Return ntexto.Substring(0, ntexto.Length - 3) & "UN"
        Return ntexto
    End Function

    ''' <summary>
    ''' Month name "Enero" to "Diciembre" for 1 to 12, "" for any other number.
    ''' </summary>
    Friend Function Dev_Mes(ByVal nmes As Integer) As String
        Select Case nmes
            Case 1 : Return "Enero"
            Case 2 : Return "Febrero"
            Case 3 : Return "Marzo"
            Case 4 : Return "Abril"
            Case 5 : Return "Mayo"
            Case 6 : Return "Junio"
            Case 7 : Return "Julio"
            Case 8 : Return "Agosto"
            Case 9 : Return "Septiembre"
            Case 10 : Return "Octubre"
            Case 11 : Return "Noviembre"
            Case 12 : Return "Diciembre"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Two-digit month number "01" to "12" of a month name (any case), "" for an unknown name.
    ''' </summary>
    Friend Function Dev_NumeroMes(ByVal nombremes As String) As String
        For k As Integer = 1 To 12
            If String.Compare(Trim(nombremes), Dev_Mes(k), True) = 0 Then Return Format(k, "00")
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The digit at 1-based position ilo of the mail flags (fijos.hmil). Empty flags, a position
    ''' past the end or a non-digit give 0.
    ''' </summary>
    Friend Function DevuelveParametroEmailstoSend(ByVal ilo As Integer, ByVal donde As String) As Integer
        If donde Is Nothing OrElse ilo < 1 Then Return 0
        Return CInt(Val(Mid(donde, ilo, 1)))
    End Function

    ''' <summary>
    ''' Reversible cipher of the program's own data lines: each UTF-8 byte is combined with the key
    ''' bytes and written as two hex digits. UnEncryptStr with the same key gives the text back.
    ''' </summary>
    Friend Function EncryptStr(ByVal ntexto As String, ByVal nclave As String) As String
        Dim datos As Byte() = Encoding.UTF8.GetBytes(If(ntexto, ""))
        Dim clave As Byte() = Encoding.UTF8.GetBytes(If(nclave, ""))
        Dim salida As New StringBuilder
        For i As Integer = 0 To datos.Length - 1
            Dim b As Byte = datos(i)
            If clave.Length > 0 Then b = b Xor clave(i Mod clave.Length)
            salida.Append(b.ToString("X2"))
        Next
        Return salida.ToString
    End Function

    Friend Function UnEncryptStr(ByVal ntexto As String, ByVal nclave As String) As String
        Dim hexa As String = Trim(If(ntexto, ""))
        Dim clave As Byte() = Encoding.UTF8.GetBytes(If(nclave, ""))
        Try
            Dim datos(hexa.Length \ 2 - 1) As Byte
            For i As Integer = 0 To datos.Length - 1
                Dim b As Byte = Convert.ToByte(hexa.Substring(i * 2, 2), 16)
                If clave.Length > 0 Then b = b Xor clave(i Mod clave.Length)
                datos(i) = b
            Next
            Return Encoding.UTF8.GetString(datos)
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "LISTAS Y VALORES"

    ''' <summary>
    ''' Tax class names: 0 exempt, 1 to 3 the configured rates, 4 exonerated (no tax) and 5 the
    ''' perceived tax base used by the fiscal printers.
    ''' </summary>
    Friend Function DevTaxNameSTR(ByVal ntax As Integer) As String
        Select Case ntax
            Case 1 : Return "IVA1"
            Case 2 : Return "IVA2"
            Case 3 : Return "IVA3"
            Case 4 : Return "EXONERADO"
            Case 5 : Return "PERCIBIDO"
        End Select
        Return "EXENTO"
    End Function

    ''' <summary>
    ''' Inverse of DevTaxNameSTR. A numeric text is taken as the id, and an unknown name gives 0.
    ''' </summary>
    Friend Function DevTaxNameINT(ByVal nname As String) As Integer
        If IsNumeric(nname) Then Return CInt(Val(nname))
        For k As Integer = 0 To 5
            If String.Compare(Trim(nname), DevTaxNameSTR(k), True) = 0 Then Return k
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Unit name of a stored unit id, the reverse of DevUniMedidaInt. 0 and unknown ids are "UNI".
    ''' </summary>
    Friend Function DevUniMedidaStr(ByVal nmedida As Integer) As String
        Select Case nmedida
            Case 1 : Return "GR"
            Case 2 : Return "GAL"
            Case 3 : Return "KG"
            Case 4 : Return "LIT"
            Case 5 : Return "ML"
            Case 6 : Return "MTS"
            Case 7 : Return "OZ"
            Case 8 : Return "M2"
            Case 9 : Return "M3"
        End Select
        Return "UNI"
    End Function

    ''' <summary>
    ''' Name of the currency slot used for the school's processes (MonedaProcesos).
    ''' </summary>
    Friend Function TipoMonedalSTR(ByVal ntipo As Integer) As String
        Return DevMonedaSTR(ntipo)
    End Function

    ''' <summary>
    ''' Contributor type names 0 to 6 of a country, "" where the country has no such type. Types 0
    ''' to 2 charge tax, and 1 and 2 also withhold it (CoContribuy).
    ''' </summary>
    Friend Function ElTipo_Contribuyente(ByVal ntipo As Integer, ByVal npais As Integer) As String
        If npais = 170 Then
            Select Case ntipo
                Case 0 : Return "RESPONSABLE DE IVA"
                Case 1 : Return "GRAN CONTRIBUYENTE"
                Case 2 : Return "GRAN CONTRIBUYENTE Y AUTORRETENEDOR"
                Case 3 : Return "REGIMEN SIMPLE"
                Case 4 : Return "NO RESPONSABLE DE IVA"
            End Select
            Return ""
        End If
        Select Case ntipo
            Case 0 : Return "CONTRIBUYENTE ORDINARIO"
            Case 1 : Return "CONTRIBUYENTE ESPECIAL"
            Case 2 : Return "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
            Case 3 : Return "CONTRIBUYENTE FORMAL"
            Case 4 : Return "NO CONTRIBUYENTE"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Loads the company's contributor type (fijos.htipocontribuye): whether it charges tax and
    ''' whether it withholds it.
    ''' </summary>
    Friend Sub CoContribuy(ByVal ntipo As Integer)
        MyContribuyentE = ntipo
        IsContribuyente = (ntipo >= 0 And ntipo <= 2)
        IsAgenteRetIva = (ntipo = 1 Or ntipo = 2)
    End Sub

    ''' <summary>
    ''' The program colour from fijos.hcolormain (the ARGB value setup stores). 0 means never set
    ''' and keeps the current colour.
    ''' </summary>
    Friend Sub Definecolor(ByVal nargb As Integer)
        If nargb <> 0 Then MyColorDordaBex = Color.FromArgb(nargb)
    End Sub

    ''' <summary>
    ''' MyColorDordaBex under its other name.
    ''' </summary>
    Friend Property MyColorD3xD As Color
        Get
            Return MyColorDordaBex
        End Get
        Set(value As Color)
            MyColorDordaBex = value
        End Set
    End Property

    ''' <summary>
    ''' Price from a cost and a percentage: "+" adds it, "-" takes it off.
    ''' </summary>
    Friend Function DevPrecioVal(ByVal ncosto As Double, ByVal nporcent As Double, ByVal noper As Char) As Double
        If noper = "-"c Then Return ncosto - ncosto * nporcent / 100
        Return ncosto + ncosto * nporcent / 100
    End Function

    ''' <summary>
    ''' Profit percentage of a sale price over its cost (iServicios and the services import).
    ''' </summary>
    Friend Function DevPorcent(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        Dim precio_costo As Double
        Dim Utilidad As Double
        If basecAL > 0 And aMonto > 0 Then
            'devuelve el % de la resta del aMonto - precio devuelto restado entre el costo multiplicado por 100
            Utilidad = (aMonto - basecAL) / basecAL * 100
            Return Format(Utilidad, "00.00")
        End If
        Return 0
    End Function

    ' The payment-method, legal-form, identification and contributor lists live in Prod_listados;
    ' these module names serve the callers that use them without an instance.
    Friend Function DevCategoriaMedioPagoSTR(ByVal ncat As Integer) As String
        Return New Prod_listados().DevCategoriaMedioPagoSTR(ncat)
    End Function

    Friend Function DevCategoriaMedioPagoBYTE(ByVal nname As String) As Byte
        Return New Prod_listados().DevCategoriaMedioPagoBYTE(nname)
    End Function

    Friend Function DevJuridicoSTR(ByVal nid As Integer) As String
        Return New Prod_listados().DevJuridicoSTR(nid)
    End Function

    Friend Function DevIdentificaSTR(ByVal nid As Integer) As String
        Return New Prod_listados().DevIdentificaSTR(nid)
    End Function

    Friend Function DevContribuyeSTR(ByVal nid As Integer) As String
        Return New Prod_listados().DevContribuyeSTR(nid)
    End Function

#End Region

End Module

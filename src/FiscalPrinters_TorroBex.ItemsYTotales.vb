' Builds binary command frames for a fiscal printer, writes them to the serial port
' PuertoFiscalPrinter and turns each reply into a pipe-delimited status string. Every method
' follows the same path: text arguments become byte arrays through DevolverTextoFormateado, and
' the frame is laid out as STX, a sequence byte, a one-letter command code and SEP-separated
' fields. It is closed by ETX and four check bytes from GettheBcc, then sent whole. The reply from
' RecibirComando is split on character 28, and field 3 goes to ValidarRespuestas, whose
' "|"-separated verdict decides between an OK result and "ER|code|message". Any exception inside a
' Try, including one caused by a reply that is too short, yields the fixed "ER|Error del lado de
' desarrollo|" string instead.
Imports System
Imports System.Drawing.Printing

Imports System.IO.Ports
Partial Public Class FiscalPrinters_TorroBex


    'CARACTERES DE CONTROL DOCUMENTOS NO FISCALES
    '=============================
    '======================================
    'FUNCIONES PRIVADAS IMPRESORA FISCAL HKA

    Private Function ItemFiscaL(ByVal NnombreItem As String, ByVal Ncantidad As String, ByVal Nprecio As String, ByVal Ntax As String) As String
        ' Sends command "B" with description, quantity and price fields, a one-character tax code
        ' and a trailing "M" field. The formatting calls sit outside the Try, so an exception they
        ' raise reaches the caller instead of becoming the "ER|..." string.
        Dim NnombreItem1() As Byte = DevolverTextoFormateado(NnombreItem)
        Dim Ncantidad1() As Byte = DevolverTextoFormateado(Ncantidad)
        Dim Nprecio1() As Byte = DevolverTextoFormateado(Nprecio)
        Try
            ' Asc("B") is 66. It is stored as the string "66", and the implicit conversion when it
            ' is assigned to cadena(2) turns it back into byte 66. Every command code in this
            ' class takes the same round trip.
            Dim Comando As String = Convert.ToDecimal(Asc("B"))
            ' UBound is length minus one, and the copy loops below run from 0 to UBound-1. Each
            ' field therefore sends every byte of its formatted array except the last, and the
            ' array size counts exactly those bytes.
            Dim TAM_NnombreItem As Integer = UBound(NnombreItem1)
            Dim TAM_Ncantidad As Integer = UBound(Ncantidad1)
            Dim TAM_Nprecio As Integer = UBound(Nprecio1)
            ' Example: formatted arrays of 5, 3 and 4 bytes give UBounds 4, 2 and 3, an upper
            ' bound of 23 and a 24-byte frame. That frame is 4 header bytes, 9 data bytes, 3
            ' separators, the tax byte, SEP, "M", ETX and 4 check bytes.
            Dim cadena(14 + TAM_NnombreItem + TAM_Ncantidad + TAM_Nprecio) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            Dim I As Integer = 4
            For n As Integer = 0 To TAM_NnombreItem - 1
                cadena(I) = NnombreItem1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            For n As Integer = 0 To TAM_Ncantidad - 1
                cadena(I) = Ncantidad1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            For n As Integer = 0 To TAM_Nprecio - 1
                cadena(I) = Nprecio1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            ' Asc reads only the first character of Ntax, so a longer code is cut to one byte. An
            ' empty string throws, and the Catch turns that into the generic error.
            cadena(I) = Asc(Ntax)
            I = I + 1
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc("M")
            I = I + 1
            cadena(I) = ETX
            ' The check is computed once ETX is in place but before the last four slots are
            ' filled. Those slots still hold the zeros a new Byte array starts with when GettheBcc
            ' reads the array.
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            ' No extra character 28 is appended before splitting here, so a reply with fewer than
            ' three separators makes Res_split1(3) throw and ends in the Catch.
            Dim Res_split1() As String = Split(Resp1, Chr(28))
            ' Only field 3 of the reply is validated. If the result is not "OK" and has fewer than
            ' three "|" parts, the Else branch raises an index error, which the Catch also
            ' absorbs.
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                ' Success carries no data, but the two empty fields keep the three-field layout of
                ' the error form, so callers can split every result on "|" the same way.
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "A" with one text field placed directly before ETX. Example: a 10-byte
    ''' formatted text (UBound 9) gives an upper bound of 17, an 18-byte frame made of 4 header
    ''' bytes, 9 text bytes, ETX and 4 check bytes.
    ''' </summary>
    Private Function ItemExtra(ByVal NnombreItem As String) As String
        Dim NnombreItem1() As Byte = DevolverTextoFormateado(NnombreItem)
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("A"))
            Dim TAM_NnombreItem As Integer = UBound(NnombreItem1)
            Dim cadena(8 + TAM_NnombreItem) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            Dim I As Integer = 4
            For n As Integer = 0 To TAM_NnombreItem - 1
                cadena(I) = NnombreItem1(n)
                I = I + 1
            Next
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            ' Appending character 28 adds one empty element at the end. A reply with only two
            ' separators therefore still has an index 3, holding "", and reaches ValidarRespuestas
            ' instead of throwing here.
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "C" in a fixed 10-byte frame that takes no arguments. On success it returns
    ''' seven "|"-separated fields instead of the usual three.
    ''' </summary>
    Private Function SubTotal() As String
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("C"))
            Dim cadena(9) As Byte
            cadena(0) = STX
            ' Assigning the string "055" to a Byte converts it to the value 55. This frame
            ' therefore carries 55 where most other frames put SEC.
            cadena(1) = "055"
            cadena(2) = Comando
            cadena(3) = SEP
            cadena(4) = SEC
            ' Positions 3 and 4 are written again with the same values. The frame stays STX, 55,
            ' "C", SEP, SEC, ETX and four check bytes.
            cadena(3) = SEP
            cadena(4) = SEC
            cadena(5) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            cadena(6) = bcc1(0)
            cadena(7) = bcc1(1)
            cadena(8) = bcc1(2)
            cadena(9) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 As String = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                ' On success, reply fields 3, 4, 5, 8, 11 and 14 follow "OK", so field 3 is both
                ' the validated status and the first returned value. Reading index 14 needs at
                ' least 13 separators in the reply; with fewer, the lookup throws and the caller
                ' gets the generic error.
                RESPUESTA1 = "OK" & "|" & Res_split1(3) & "|" & Res_split1(4) & "|" & Res_split1(5) & "|" & Res_split1(8) & "|" & Res_split1(11) & "|" & Res_split1(14)
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If
            Return RESPUESTA1
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "E" with a single parameter byte, 69, converted from the string "069". It
    ''' returns only the three-field status.
    ''' </summary>
    Private Function CerrarDocFiscal() As String
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("E"))
            Dim cadena(9) As Byte
            cadena(0) = STX
            cadena(1) = "055"
            cadena(2) = Comando
            cadena(3) = SEP
            cadena(4) = "069"
            cadena(5) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            cadena(6) = bcc1(0)
            cadena(7) = bcc1(1)
            cadena(8) = bcc1(2)
            cadena(9) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 As String = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If
            Return RESPUESTA1
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function


    Private Function CerrarDocFiscalParcialmente() As String
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("E")) 'COMANDO ( E ) PARA CERRAR DOCUMENTO FISCAL 
            Dim cadena(9) As Byte
            cadena(0) = STX
            cadena(1) = "055"
            cadena(2) = Comando
            cadena(3) = SEP
            ' This byte, 65, is the only difference from the frame CerrarDocFiscal sends. Every
            ' other byte and the response handling are the same.
            cadena(4) = "065"
            cadena(5) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            cadena(6) = bcc1(0)
            cadena(7) = bcc1(1)
            cadena(8) = bcc1(2)
            cadena(9) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 As String = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If
            Return RESPUESTA1
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "D", the code DescuentoX and ImpuestoIGTF also use, in a fixed 12-byte frame.
    ''' The first two fields are empty, and "C" sits where those methods put their type letter.
    ''' </summary>
    Private Function CancelarDoc() As String
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("D")) 'Comando Para Cerrar Documento
            Dim cadena(11) As Byte

            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            cadena(4) = SEP
            cadena(5) = SEP
            cadena(6) = Asc("C")
            cadena(7) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            cadena(8) = bcc1(0)
            cadena(9) = bcc1(1)
            cadena(10) = bcc1(2)
            cadena(11) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 As String = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If
            Return RESPUESTA1
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    Private Function DescuentoX(ByVal Describelt As String, ByVal Nporcentaje As Double) As String
        'Descuento 
        Dim MontoAux As String = Replace(My_Formati(Nporcentaje, 2, 0), ",", "")
        ' MontoAux is the text from My_Formati(Nporcentaje, 2, 0) with every comma deleted, so a
        ' result like "1,250" would go out as "1250". Because this runs before the Try, a failure
        ' here reaches the caller.
        Dim NporCentaje1() As Byte = DevolverTextoFormateado(MontoAux)
        Dim Describelt1() As Byte = DevolverTextoFormateado(Describelt)
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("D"))
            Dim TAM_NporCentaje1 As Integer = UBound(NporCentaje1)
            Dim TAM_Describelt As Integer = UBound(Describelt1)
            ' Example: formatted arrays of 5 and 8 bytes (UBounds 4 and 7) give an upper bound of
            ' 23 and a 24-byte frame. That frame is 5 leading bytes, 4 amount bytes, SEP, "P",
            ' SEP, 7 description bytes, ETX and 4 check bytes.
            Dim cadena(11 + TAM_NporCentaje1 + TAM_Describelt + 1) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            ' The second consecutive SEP leaves the first field empty, so the amount travels as
            ' the second field, then "P", then the description.
            cadena(4) = SEP
            Dim I As Integer = 5
            For n As Integer = 0 To TAM_NporCentaje1 - 1
                cadena(I) = NporCentaje1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc("P")
            I = I + 1
            cadena(I) = SEP
            I = I + 1
            For n As Integer = 0 To TAM_Describelt - 1
                cadena(I) = Describelt1(n)
                I = I + 1
            Next
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "D" with the same layout as DescuentoX: an empty field, then the amount.
    ''' Instead of "P" and a description, the letter "I" fills both the type position and the final
    ''' field.
    ''' </summary>
    Private Function ImpuestoIGTF(ByVal Nporcentaje As Double) As String

        ' The amount text is prepared exactly as in DescuentoX, with commas stripped, before the
        ' Try, so formatting failures propagate to the caller.
        Dim MontoAux As String = Replace(My_Formati(Nporcentaje, 2, 0), ",", "")
        Dim NporCentaje1() As Byte = DevolverTextoFormateado(MontoAux)
        Try
            Dim Comando As String = Convert.ToDecimal(Asc("D"))
            Dim TAM_NporCentaje1 As Integer = UBound(NporCentaje1)
            ' The fixed part is 14 bytes: five leading bytes, SEP, "I", SEP, "I", ETX and four
            ' check bytes. For example, a 6-byte formatted amount (UBound 5) gives an upper bound
            ' of 18 and a 19-byte frame.
            Dim cadena(13 + TAM_NporCentaje1) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            cadena(4) = SEP
            Dim I As Integer = 5
            For n As Integer = 0 To TAM_NporCentaje1 - 1
                cadena(I) = NporCentaje1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc("I")
            I = I + 1
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc("I")
            I = I + 1
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command "F" with a text field followed by two one-character fields from NombreTipo and
    ''' UBIcacionEtiqeta. Asc sends only the first character of each, and an empty string throws
    ''' inside the Try, ending in the generic error.
    ''' </summary>
    Private Function BarraCodePrint(ByVal NnombreItem As String, ByVal NombreTipo As String, ByVal UBIcacionEtiqeta As String) As String
        Dim NnombreItem1() As Byte = DevolverTextoFormateado(NnombreItem)

        Try
            Dim Comando As String = Convert.ToDecimal(Asc("F"))
            Dim TAM_NnombreItem As Integer = UBound(NnombreItem1)
            ' The fixed part is 13 bytes. For example, a 12-byte formatted text (UBound 11) gives
            ' an upper bound of 23 and a 24-byte frame: 4 header bytes, 11 text bytes, SEP, type,
            ' SEP, position, ETX and 4 check bytes.
            Dim cadena(12 + TAM_NnombreItem) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            Dim I As Integer = 4
            For n As Integer = 0 To TAM_NnombreItem - 1
                cadena(I) = NnombreItem1(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc(NombreTipo)
            I = I + 1
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc(UBIcacionEtiqeta)
            I = I + 1
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command ";" with two text fields and a one-character third field from Ncle. Replies
    ''' are interpreted the same way as in the other methods.
    ''' </summary>
    Private Function RepMemoriaFiscalxNumero(ByVal Nnum1 As String, ByVal Nnum2 As String, ByVal Ncle As String) As String
        Dim Nnum11() As Byte = DevolverTextoFormateado(Nnum1)
        Dim Nnum21() As Byte = DevolverTextoFormateado(Nnum2)
        Try
            Dim Comando As String = Convert.ToDecimal(Asc(";"))
            Dim TAM_Nnum1 As Integer = UBound(Nnum11)
            Dim TAM_Nnum2 As Integer = UBound(Nnum21)
            Dim cadena(12 + TAM_Nnum1 + TAM_Nnum2) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            Dim I As Integer = 4
            ' As in ItemFiscaL, each field loses the last byte of its formatted array through the
            ' 0 to UBound-1 loops.
            For n As Integer = 0 To TAM_Nnum1 - 1
                cadena(I) = Nnum11(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            For n As Integer = 0 To TAM_Nnum2 - 1
                cadena(I) = Nnum21(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            ' Only the first character of Ncle is sent. An empty Ncle throws, and the Catch
            ' returns the generic error.
            cadena(I) = Asc(Ncle)
            I = I + 1
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Builds the same frame layout as RepMemoriaFiscalxNumero under command ":" instead of ";",
    ''' with the two text fields taken from Nfecha1 and Nfecha2. The length variables keep the
    ''' TAM_Nnum names.
    ''' </summary>
    Private Function RepMemoriaFiscalxFecha(ByVal Nfecha1 As String, ByVal Nfecha2 As String, ByVal Ncle As String) As String
        Dim Nfecha11() As Byte = DevolverTextoFormateado(Nfecha1)
        Dim Nfecha21() As Byte = DevolverTextoFormateado(Nfecha2)
        Try
            Dim Comando As String = Convert.ToDecimal(Asc(":"))
            Dim TAM_Nnum1 As Integer = UBound(Nfecha11)
            Dim TAM_Nnum2 As Integer = UBound(Nfecha21)
            Dim cadena(12 + TAM_Nnum1 + TAM_Nnum2) As Byte
            cadena(0) = STX
            cadena(1) = SEC
            cadena(2) = Comando
            cadena(3) = SEP
            Dim I As Integer = 4
            For n As Integer = 0 To TAM_Nnum1 - 1
                cadena(I) = Nfecha11(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            For n As Integer = 0 To TAM_Nnum2 - 1
                cadena(I) = Nfecha21(n)
                I = I + 1
            Next
            cadena(I) = SEP
            I = I + 1
            cadena(I) = Asc(Ncle)
            I = I + 1
            cadena(I) = ETX
            Dim bcc1 As Byte() = GettheBcc(cadena)
            I = I + 1
            cadena(I) = bcc1(0)
            I = I + 1
            cadena(I) = bcc1(1)
            I = I + 1
            cadena(I) = bcc1(2)
            I = I + 1
            cadena(I) = bcc1(3)
            PuertoFiscalPrinter.Write(cadena, 0, cadena.Length)
            Dim Resp1 = RecibirComando()
            Dim Res_split1() As String = Split(Resp1 & Chr(28), Chr(28))
            Dim Res_split2() As String = Split(ValidarRespuestas(Res_split1(3)), "|")
            Dim RESPUESTA1 As String
            If Res_split2(0) = "OK" Then
                RESPUESTA1 = "OK||"
            Else
                ' As in every method here, the error string passes the second and third parts from
                ' ValidarRespuestas through unchanged. Its code and message therefore come from
                ' that routine rather than from the frame sent.
                RESPUESTA1 = "ER|" & Res_split2(1) & "|" & Res_split2(2)
            End If

            Return RESPUESTA1

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

End Class

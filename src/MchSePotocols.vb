''' <summary>
''' Protocolos de cobro con pasarelas y terminales (medio de pago categoría 9). El cobro con tarjeta
''' se hace a través del servicio Vpos local (Vpos_msEnlace).
''' </summary>
Friend Class MchSePotocols

    ''' <summary>
    ''' Cobra nmonto por la pasarela. Codifor (mppredefine del medio) elige la operación del terminal:
    ''' 1 teclado abierto, 2 conformación de cheque, 3 pago de servicio, cualquier otro compra con tarjeta.
    ''' Devuelve la respuesta del servicio ("200|..." aprobada, "199|..." rechazada, "197|"/"196|" datos errados).
    ''' </summary>
    Friend Function MultifuncionesPasarellas(ByVal Factor As Integer, ByVal Codifor As Integer, ByVal nmoneda As String, ByVal nmonto As Double, ByVal ncedula As String, ByVal nreferencia As String, ByVal npedido As String, ByVal noperador As String, ByVal ntitulo As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String) As String
        Dim Vpos As New Vpos_msEnlace
        Vpos.AbreConfIniciaVpos()
        If Vpos.ChecK_Status_Run() = False Then
            MsgBox("¡No esta disponible el Servicio Vpos en este Equipo!", MsgBoxStyle.Exclamation, "Error del Servicio VPOS")
            Return "199|"
        End If
        Select Case Codifor
            Case 1
                Return Vpos.Compra_TDC_TecladoAbierto(nmonto, ncedula)
            Case 2
                Return Vpos.Conformar_Cheques(nmonto, ncedula)
            Case 3
                Return Vpos.Pago_Servicio(nmonto, ncedula)
            Case Else
                Return Vpos.Compra_Tarjetas(nmonto, ncedula)
        End Select
    End Function

    ''' <summary>
    ''' Convierte la respuesta de MultifuncionesPasarellas en
    ''' "estado|monto|fecha|referencia|cuotas|detalle|controlador|hora" (estado 1 = aprobado, 0 = rechazado).
    ''' Los campos de la respuesta siguen el orden de MyMegaSoftJason: 3 numSeq, 4 numeroTarjeta,
    ''' 6 montoTransaccion, 14 fechaTransaccion, 15 horaTransaccion, 18 numeroAutorizacion,
    ''' 21 numeroReferencia, 25 tipoProducto.
    ''' </summary>
    Friend Function ValidarRespuestasPasarellas(ByVal Factor As Integer, ByVal Codifor As Integer, ByVal nrespuesta As String, ByVal MostrarMensaje As Boolean) As String
        Dim Vpos As New Vpos_msEnlace
        Dim partes() As String = Split(nrespuesta & "||||||||||||||||||||||||||||||", "|")
        If partes(0) <> "200" Then
            Return "0|0||||" & Campo(Vpos, partes(1)) & "||"
        End If
        Dim nmonto As Double = Val(Campo(Vpos, partes(6))) / (10 ^ DecTot)
        Dim nfecha As String = Campo(Vpos, partes(14))
        If IsDate(nfecha) = False Then nfecha = Main.LblFecaja.Text
        Dim nref As String = Campo(Vpos, partes(21))
        If nref = "" Then nref = Campo(Vpos, partes(3))
        Dim ndetalle As String = Strings.Left(Campo(Vpos, partes(25)) & " " & Campo(Vpos, partes(4)), 20)
        Return "1|" & nmonto & "|" & nfecha & "|" & nref & "|0|" & ndetalle & "|" & Campo(Vpos, partes(18)) & "|" & Campo(Vpos, partes(15))
    End Function

    ''' <summary>
    ''' Valor de un par "clave":valor de la respuesta, sin comillas ni llaves.
    ''' </summary>
    Private Function Campo(ByVal Vpos As Vpos_msEnlace, ByVal npar As String) As String
        Return Trim(Replace(Replace(Vpos.DevStrSecond(npar, 1), """", ""), "}", ""))
    End Function
End Class

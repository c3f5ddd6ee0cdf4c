''' <summary>
''' Drives a local card-terminal web service (sales, voids, pre-authorisations, cash withdrawals,
''' service payments, closings, voucher reprints) by posting a JSON command to localhost on the port
''' held in NumpuertoVpos. Transaction methods validate and normalise their input, send it through
''' SendCommVpos, then hand the reply to AdministraResultado, which shows errors and leaves the
''' reply's comma-separated fields, joined by pipes, in LocalAnswer. Callers read LocalAnswer right
''' after that call, because the next request overwrites it. PreparaErrorXY turns transport failures
''' into a reply of the same shape, so one parser covers both. LeerCardsVpos runs a list of card
''' payments kept in a label, and the port is saved to and loaded from a text file.
''' </summary>
Public Class Vpos_msEnlace
    '----- Class de metodos Transaccionales de Vpos para el servicio de Vpos Microsoft

    Friend NumpuertoVpos As String = "8085"
    ''' <summary>
    ''' Reset and refilled by AdministraResultado on every reply with fields 2 to 31 of the reply,
    ''' split on commas and joined with '|'. It stays empty for an empty reply and is shared by all
    ''' methods, so it is valid only until the next request.
    ''' </summary>
    Dim LocalAnswer As String = ""

#Region "Transacciones"
    ''' <summary>
    ''' Card sale. An amount below 1 (0.5, for example) returns '197|…' without contacting the
    ''' service. Otherwise the result is '200|' or '199|' followed by LocalAnswer, depending on
    ''' whether AdministraResultado saw response code 00. The amount-based methods below repeat this
    ''' validate, build, send and classify sequence with a different accion value.
    ''' </summary>
    Friend Function Compra_Tarjetas(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        ' The amount is sent as a digit string with every comma and dot removed, so a formatted
        ' '1.234,50' goes out as '123450'. The number of decimals comes from DecTot.
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ' Dashes and dots are removed from the identity number, so '12.345.678' becomes
        ' '12345678'. If anything non-numeric remains, such as the letter in 'V-12345678', the
        ' field is sent empty instead.
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        ' Only the inside of the JSON object is built here, and SendCommVpos adds the braces. With
        ' 1000 and 12345678 the body becomes
        ' {"accion":"tarjeta","montoTransaccion":"1000","cedula":"12345678"}.
        Dim Lcmd As String = """accion"":""tarjeta"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        ' LocalAnswer is read only after AdministraResultado has refilled it from Lanswer. On
        ' failure it still carries whatever fields the service reply had, or is empty if there was
        ' no reply.
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Same flow as Compra_Tarjetas with accion tecladoAbierto. The amount floor, separator
    ''' stripping and identity check behave identically.
    ''' </summary>
    Friend Function Compra_TDC_TecladoAbierto(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""tecladoAbierto"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Same validation and result prefixes as the card sale, sent with accion cheque, so
    ''' LocalAnswer holds the service's reply to that action.
    ''' </summary>
    Friend Function Conformar_Cheques(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""cheque"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Void by sequence number. An empty reference is refused locally with '196|…' before any
    ''' request. Otherwise dots are stripped, so '1.234' is sent as numSeq '1234', and the reply is
    ''' classified like the other transactions.
    ''' </summary>
    Friend Function Anulacion_Compra(ByVal Nsecuencia As String) As String
        If Nsecuencia = "" Then
            MsgBox("¡Debe especificar el número de Secuencia/Referencia!", MsgBoxStyle.Exclamation, "Falta el Número de referencia")
            Return "196|Referencia Incorrecta"
        End If
        Dim Ssecuencia As String = Replace(Nsecuencia, ".", "")
        Dim Lcmd As String = """accion"":""anulacion"",""numSeq"":""" + Ssecuencia + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Sends accion preautorizacionCompletitud with the amount and identity number. Validation,
    ''' encoding and the 197/199/200 prefixes match Compra_Tarjetas.
    ''' </summary>
    Friend Function Preautorizar_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""preautorizacionCompletitud"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Two amounts are sent: Ncomision as montoTransaccion and NAvance as montoAvanceRetiro. Only
    ''' NAvance is checked against the floor of 1, so Ncomision is formatted and sent whatever its
    ''' value, including zero or a negative number whose minus sign is kept.
    ''' </summary>
    Friend Function Avance_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String) As String
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Ncomision, DecTot, 0), ",", ""), ".", "")
        Dim SAvance As String = Replace(Replace(My_Formati(NAvance, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        ' The order of keys in this string is the order the service receives them, with
        ' montoAvanceRetiro placed between the amount and the identity number.
        Dim Lcmd As String = """accion"":""avanceEfectivo"",""montoTransaccion"":""" + Smonto + """,""montoAvanceRetiro"":""" + SAvance + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Identical to Avance_Efectivo except for accion avanceRetiro. LeerCardsVpos calls it with the
    ''' purchase part of an entry (entry amount minus cash) as Ncomision and the cash part as
    ''' NAvance.
    ''' </summary>
    Friend Function Retiro_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String) As String
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Ncomision, DecTot, 0), ",", ""), ".", "")
        Dim SAvance As String = Replace(Replace(My_Formati(NAvance, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""avanceRetiro"",""montoTransaccion"":""" + Smonto + """,""montoAvanceRetiro"":""" + SAvance + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Single-amount transaction with accion consumoAjuste. It uses the same checks and result
    ''' prefixes as the card sale.
    ''' </summary>
    Friend Function ConsumoAjuste_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""consumoAjuste"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Single-amount transaction with accion compraServicio. Amount floor, identity cleanup and
    ''' result prefixes are the same as Compra_Tarjetas.
    ''' </summary>
    Friend Function Compra_mas_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""compraServicio"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Single-amount transaction with accion servicio, following the same validate, send and
    ''' classify steps.
    ''' </summary>
    Friend Function Pago_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " + Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim Smonto As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Sdocum As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(Sdocum) = False Then
            Sdocum = ""
        End If
        Dim Lcmd As String = """accion"":""servicio"",""montoTransaccion"":""" + Smonto + """,""cedula"":""" + Sdocum + """"
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Commands without parameters send only the accion key. Their result still passes through
    ''' AdministraResultado, so any error is shown to the user before '199|' is returned.
    ''' </summary>
    Friend Function PreCierre_Caja() As String
        Dim Lcmd As String = """accion"":""precierre"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Sends accion cierre. The reply fields, joined by pipes, follow the 200 or 199 prefix.
    ''' </summary>
    Friend Function Cierre_Caja() As String
        Dim Lcmd As String = """accion"":""cierre"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Differs from the next method only in the accion value: imprimeUltimoVoucher here,
    ''' imprimeUltimoVoucherP there.
    ''' </summary>
    Friend Function Imprime_UltimoVoucher_Aprobado() As String
        Dim Lcmd As String = """accion"":""imprimeUltimoVoucher"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    Friend Function Imprime_UltimoVoucher_Procesado() As String
        Dim Lcmd As String = """accion"":""imprimeUltimoVoucherP"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Sends accion ultimoCierre and returns the reply fields behind the usual 200/199 prefix.
    ''' </summary>
    Friend Function Imprime_UltimoCierre() As String
        Dim Lcmd As String = """accion"":""ultimoCierre"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        If AdministraResultado(Lanswer) = True Then
            Return "200|" + LocalAnswer
        Else
            Return "199|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Returns only the success flag. The reply fields are still left in LocalAnswer for any caller
    ''' that reads it right after.
    ''' </summary>
    Friend Function Configurar_Vpos_Miscelaneos() As Boolean
        Dim Lcmd As String = """accion"":""miscelaneos"""
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        Return AdministraResultado(Lanswer)
    End Function

    ''' <summary>
    ''' Makes no request to the service; the result is fixed at False.
    ''' </summary>
    Friend Function Configurar_Vpos_Puerto() As Boolean

        Return False
    End Function
#End Region

    ''' <summary>
    ''' Liveness probe that posts an empty object {}. Any reply whose first field is not one of the
    ''' four local error codes counts as a running service, so even a service-side code such as 99
    ''' means it is up. An empty port triggers a reload from the configuration file before the
    ''' request.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean
        Dim Lcmd As String = ""
        If NumpuertoVpos = "" Then
            AbreConfIniciaVpos()
        End If
        Dim Lanswer As String = SendCommVpos(Lcmd, NumpuertoVpos)
        '----- analizamos la respuesta -----
        Return VerificarStatus(Lanswer)
    End Function

    ''' <summary>
    ''' Performs no check of rifinfo; the answer is fixed at True.
    ''' </summary>
    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Posts '{' + ecmd + '}' as UTF-8 JSON to the vpos/metodo path on localhost and returns the
    ''' body of an HTTP 200 reply. Callers get the service body, the MComFail reply built by
    ''' PreparaErrorXY when an exception occurs, or an empty string.
    ''' </summary>
    Private Function SendCommVpos(ByVal ecmd As String, ByVal EPORT As String) As String
        ' An empty port falls back to 8085. The Integer literal is converted to the String
        ' parameter implicitly.
        If EPORT = "" Then EPORT = 8085
        Dim solicitud As Net.WebRequest = Net.WebRequest.Create("http://localhost:" + EPORT + "/vpos/metodo")
        solicitud.Method = "POST"
        solicitud.ContentType = "application/json;charset=utf-8"
        Dim str As String = "{" + ecmd + "}"
        Dim codificacion As New Text.UTF8Encoding()
        Dim arregloBytes As Byte() = codificacion.GetBytes(str)
        Try
            Using nuevoSt As IO.Stream = solicitud.GetRequestStream()
                nuevoSt.Write(arregloBytes, 0, arregloBytes.Length)
            End Using
            Using respuesta As Net.WebResponse = solicitud.GetResponse()
                Dim answer As String = ""
                Dim sc As Integer = CType(respuesta, Net.HttpWebResponse).StatusCode

                ' Only status 200 yields a body. For 102 and 403 the text from PreparaErrorXY is
                ' not assigned to answer, so an empty string is returned, and AdministraResultado
                ' then reports failure without a message. Any other status also returns an empty
                ' string.
                If sc = 200 Then
                    Using sr As System.IO.StreamReader = New System.IO.StreamReader(respuesta.GetResponseStream())
                        answer = sr.ReadToEnd
                    End Using
                ElseIf sc = 102 Then
                    PreparaErrorXY(3)
                ElseIf sc = 403 Then
                    PreparaErrorXY(2)
                End If

                Return answer
            End Using
        Catch ex As Exception
            ' Exceptions from the request stream or GetResponse, including connection failures,
            ' end here and yield the MComFail reply, which VerificarStatus reads as 'service
            ' down'.
            Return PreparaErrorXY(1)
        End Try
    End Function

    ''' <summary>
    ''' Builds a reply shaped like the service's JSON, with codRespuesta as the first field, so that
    ''' AdministraResultado and VerificarStatus find the code after the first colon of the first
    ''' comma-separated field. The value 1 gives MComFail, 2 gives UvSVErr, 3 gives CRefusErr, and
    ''' any other value keeps MNotCont.
    ''' </summary>
    Friend Function PreparaErrorXY(ByVal ulo As Integer) As String
        ' Defaults used when ulo is not 1, 2 or 3.
        Dim Fal As String = "MNotCont" '"Servicio No Contratado con Agencia"
        Dim NalaCause As String = "Servicio No Contratado con Agencia"
        If ulo = 1 Then
            Fal = "MComFail" ' "Error de Comunicación con el Servicio Vpos"
            NalaCause = "Error de Comunicación con el Servicio Vpos"
        ElseIf ulo = 2 Then 'si el codigo fuera 403 es por el maldito firewall !
            Fal = "UvSVErr" ' "Error de Violacion de segurid"
            NalaCause = "Violación de Seguridad del VPosWebServer"
        ElseIf ulo = 3 Then 'conexion rechazada
            Fal = "CRefusErr"
            NalaCause = "Error Conexión Rechazada del Servicios"
        Else

        End If
        ' The messages contain no commas, so splitting this text on commas keeps every key at a
        ' fixed position: field 0 holds codRespuesta and field 1 holds mensajeRespuesta, which
        ' LeerCardsVpos reads as the error text right after the 199 prefix.
        Return "{" + """codRespuesta"":" + """" + Fal + """," + """mensajeRespuesta"":" + """" + NalaCause + """,""nombreVoucher"":" + """" +
                 """,""numSeq"":0,""numeroTarjeta"":" + """" +
                 """,""cedula"":" + """" +
                 """,""montoTransaccion"":" + """" +
                 """,""montoAvance"":" + """" +
                 """,""montoServicios"":" + """" +
                 """,""montoServiciosAprobado"":" + """" +
                 """,""tipoCuenta"":" + """" +
                 """,""tipoTarjeta"":"" " +
                 """,""fechaExpiracion"":" + """" +
                 """,""existeCopiaVoucher"":false" +
                 ",""fechaTransaccion"":" + """" +
                 """,""horaTransaccion"":" + """" +
                 """,""terminalVirtual"":" + """" +
                 """,""tipoTransaccion"":" + """" +
                 """,""numeroAutorizacion"":" + """" +
                 """,""codigoAfiliacion"":" + """" +
                 """,""tid"":" + """" +
                 """,""numeroReferencia"":" + """" +
                 """,""nombreAutorizador"":" + """" +
                 """,""codigoAdquiriente"":""000" +
                 """,""numeroLote"":" + """" +
                 """,""tipoProducto"":" + """" +
                 """,""bancoEmisorCheque"":" + """" +
                 """,""numeroCuenta"":" + """" +
                 """,""numeroCheque"":" + """" +
                 """,""archivoCierre"":" + """" + """}"
    End Function

    ''' <summary>
    ''' Processes the pending card payments listed in the text of the label passed as letiu, one
    ''' request per entry, and writes the updated list back to that label. Entries are separated by
    ''' '|' and each has five '*'-separated fields: description, amount, payment number, status and
    ''' result text. Returns True when every entry ends Aprobado; otherwise a supervisor override
    ''' may still return True.
    ''' </summary>
    Friend Function LeerCardsVpos(ByVal letiu As Object, ByVal cartipo As Integer, ByVal lacedul As String, ByVal LavanceEfe As Double) As Boolean
        ' letiu must be a Label. The assignment converts it, and both reading and writing of the
        ' entries go through its Text.
        Dim LabelCards As Label = letiu
        '------ Verificamos que el servicio de vpos esta operativo
        If Not ChecK_Status_Run() Then
            MsgBox("¡No esta disponible el Servicio Vpos en este Equipo!", MsgBoxStyle.Exclamation, "Error del Servicio VPOS")
            Return False
        End If
        '---
        Dim Lcard As String = ""
        Dim Ltypetit As String = "Debito"
        ' Both card types read the same label text; cartipo changes only the word shown in the
        ' progress message.
        If cartipo = 0 Then 'debito
            Lcard = LabelCards.Text
            Ltypetit = "Débito"
        Else ' credito
            Lcard = LabelCards.Text
            Ltypetit = "Crédito"
        End If
        ' An empty list returns False without any request.
        If Lcard = "" Then Return False
        Dim Lcarres As String = ""
        Dim Lcaress() As String
        Dim Loptot As Integer
        Lcaress = Split(Lcard, "|")
        ' Loptot is the number of '|' separators. That equals the number of entries when the text
        ' ends with '|', as the rebuilt text always does.
        Loptot = UBound(Lcaress)
        Dim Lotroec As Boolean = False
        Dim LMsgtip As String = "Iniciando proceso con "
        Dim Lokops As Integer

        ' Example: 'A*100*1*Aprobado*x|B*50**Por Aprobar*|' splits into three parts and Loptot is
        ' 2, so the loop handles indices 0 and 1 and skips the empty tail.
        For Grt As Integer = 0 To Loptot - 1
            ' Each entry needs at least five '*'-separated fields, or the read of CarDat(4)
            ' throws.
            Dim CarDat() As String = Split(Lcaress(Grt), "*")
            Dim DscD As String = CarDat(0) 'Descripcion
            Dim NmonC As String = CarDat(2) ' nro de pago
            Dim EstaC As String = CarDat(3) ' estatus
            Dim SolvX As String = CarDat(4) 'contenido de resultado
            '
            If CarDat(3) = "Por Aprobar" And Lotroec = False Then

                ' The progress text accumulates. After an approval it still holds 'Proceso
                ' anterior Aprobado Nro. 123', and this appends 'Continuando proceso con ', so the
                ' box for the second of three credit cards reads that line followed by
                ' 'Continuando proceso con 2/3 Tarjetas Crédito'.
                If Grt > 0 Then LMsgtip += "Continuando proceso con "
                If Loptot > 1 Then
                    MsgBox(LMsgtip & Grt + 1 & "/" & Loptot & " Tarjetas " & Ltypetit, MsgBoxStyle.Information, "Operación en Proceso")
                End If
                Dim Lanswer As String = ""
                ' A positive cash amount switches to a withdrawal that splits the entry amount
                ' into a purchase part and the cash part. An entry of 150 with 50 cash sends 100
                ' as montoTransaccion and 50 as montoAvanceRetiro.
                If LavanceEfe > 0 Then 'es retiro de Efectivo
                    'calculamos el monto de la compra
                    Dim LmontoCompr As Double = CarDat(1) - LavanceEfe
                    Dim Lcomision As Double = 0
                    Lanswer = Retiro_Efectivo(LmontoCompr, LavanceEfe, lacedul)
                Else
                    ' Without cash, the whole entry amount goes to Compra_Tarjetas, converted from
                    ' text to Double.
                    Lanswer = Compra_Tarjetas(CarDat(1), lacedul)
                End If
                ' Three extra pipes guarantee indices 1 to 3 even for short local replies:
                ' '197|Monto Incorrecto' becomes 197, Monto Incorrecto and three empty parts.
                Dim Lanswerr() As String = Split(Lanswer + "|||", "|")
                If Lanswerr(0) = "200" Then
                    Lokops = Lokops + 1
                    ' On approval, fields are taken by position in the service reply. Index k here
                    ' is the (k+1)th comma-separated field, with the value after its first colon
                    ' and quotes removed. Index 25 replaces the description and index 18 becomes
                    ' the payment number.
                    DscD = Replace(DevStrSecond(Lanswerr(25), 1), """", "")
                    NmonC = Replace(DevStrSecond(Lanswerr(18), 1), """", "")
                    EstaC = "Aprobado"
                    LMsgtip = "Proceso anterior " + EstaC & " Nro. " + NmonC & vbCrLf
                    ' The result text is built from three reply fields, separated by tabs. The
                    ' first is the third field's value with its two colon-split parts rejoined
                    ' without the colon, so a value 'ab:cd' becomes 'abcd'. The fourth and second
                    ' fields' values follow.
                    SolvX = Replace(DevStrSecond(Lanswerr(2), 1) + DevStrSecond(Lanswerr(2), 2), """", "") & vbTab & Replace(DevStrSecond(Lanswerr(3), 1), """", "") & vbTab & Replace(DevStrSecond(Lanswerr(1), 1), """", "")
                Else
                    ' The message shown is the value of the reply's second field, which is
                    ' mensajeRespuesta in the error replies. A value of AM is replaced by a
                    ' timeout text.
                    Dim ErrSTR As String = Replace(DevStrSecond(Lanswerr(1), 1), """", "")
                    If ErrSTR = "AM" Then
                        ErrSTR = "Tiempo de espera agotado"
                    End If
                    MsgBox(ErrSTR, MsgBoxStyle.Exclamation, "Error al procesar")
                    NmonC = ""
                    ' The entry stays pending with no payment number, so it can be retried in a
                    ' later call.
                    EstaC = "Por Aprobar"
                    LMsgtip = "Proceso anterior fallido " & vbCrLf
                    SolvX = Replace(DevStrSecond(Lanswerr(2), 1) + DevStrSecond(Lanswerr(2), 2), """", "") & vbTab & Replace(DevStrSecond(Lanswerr(3), 1), """", "") & vbTab & Replace(DevStrSecond(Lanswerr(1), 1), """", "")
                    ' Stops further requests in this run; later pending entries are copied without
                    ' being sent.
                    Lotroec = True
                End If
            Else
                ' Entries already Aprobado are counted and copied unchanged. Any other entry
                ' outside the pending-and-not-stopped case clears the progress text.
                If CarDat(3) = "Aprobado" Then ' ya fue aprobado
                    LMsgtip = "Proceso anterior " + EstaC & " Nro. " + NmonC & vbCrLf
                    Lokops = Lokops + 1
                Else
                    LMsgtip = ""
                End If
            End If
            ' Each entry is rebuilt with its original amount. Any '*' inside the result text
            ' becomes '~', so it cannot add a field.
            Lcarres = Lcarres + DscD + "*" + CarDat(1) + "*" + NmonC + "*" + EstaC + "*" + Replace(SolvX, "*", "~") + "|"
        Next
        ' Double quotes are removed from the whole list before it is written back to the label.
        LabelCards.Text = Replace(Lcarres, """", "")
        'analizamos el resultado antes de responder 
        If Lokops = Loptot Then
            Return True
        Else
            If Lokops > 0 Then
                MsgBox("¡No se aprobó esta operación,sin embargo se aprobaron " & Lokops & " operaciones previamente!", MsgBoxStyle.Exclamation, "Llame al supervisor para finiquitar esta operación")
                Dim Lopc As Short = MsgBox("¿Desea continuar con el proceso y gestionar el pago con el supervisor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar información")
                If Lopc = vbYes Then
                    Seguro(42, "Facturar sin recibir el pago completo")
                    If HRespA = True Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Classifies a raw reply by its response code and fills LocalAnswer. The reply is split on
    ''' commas after 30 extra commas are added, so indices up to 30 exist. For
    ''' {"codRespuesta":"00",...}, field 0 loses its quotes to become '{codRespuesta:00', and the
    ''' part after the colon, 00, means success. Any other code returns False, with a message box
    ''' for the four local error codes and for 99.
    ''' </summary>
    Private Function AdministraResultado(ByVal errltexto As String) As Boolean
        ' Cleared first so that an empty reply leaves no data from the previous request.
        LocalAnswer = ""
        If errltexto <> "" Then
            Dim Lltex() As String = Split(errltexto + ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",") ' ponemos comas extras para asegurar que haya suficientes posiciones
            If Lltex(0) <> "" Then
                Dim LStex() As String = Split(Replace(Lltex(0), """", ""), ":")
                ' Field 0, the code, is left out and fields 1 to 30 are joined with '|', so
                ' callers see the message at index 1 after their 200/199 prefix. Each part remains
                ' quoted 'key:value' text.
                LocalAnswer = Lltex(1) + "|" + Lltex(2) + "|" + Lltex(3) + "|" + Lltex(4) + "|" + Lltex(5) + "|" + Lltex(6) + "|" + Lltex(7) + "|" + Lltex(8) + "|" + Lltex(9) + "|" + Lltex(10) + "|" + Lltex(11) + "|" + Lltex(12) + "|" + Lltex(13) + "|" + Lltex(14) + "|" + Lltex(15) + "|" + Lltex(16) + "|" + Lltex(17) + "|" + Lltex(18) + "|" + Lltex(19) + "|" + Lltex(20) + "|" + Lltex(21) + "|" + Lltex(22) + "|" + Lltex(23) + "|" + Lltex(24) + "|" + Lltex(25) + "|" + Lltex(26) + "|" + Lltex(27) + "|" + Lltex(28) + "|" + Lltex(29) + "|" + Lltex(30)
                If LStex(1) = "00" Then ' si es respuesta sin errores
                    Return True
                ElseIf LStex(1) = "MComFail" Then ' error de comunicacion con el servicio vpos
                    MsgBox("¡No hay comunicación con el Servicio VPos!", MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                    Return False
                ElseIf LStex(1) = "MNotCont" Then ' servicio no contratado
                    MsgBox("¡No esta contratado el servicio!", MsgBoxStyle.Exclamation, "Servicio no contratado")
                    Return False
                ElseIf LStex(1) = "UvSVErr" Then ' error de validacion de seguridad
                    MsgBox("¡Violación de Seguridad del VPosWebServer!", MsgBoxStyle.Exclamation, "Error de Seguridad")
                    Return False
                ElseIf LStex(1) = "CRefusErr" Then ' error conexion rechazada
                    MsgBox("¡Conexión No establecida con el Servidor Vpos Remote!", MsgBoxStyle.Exclamation, "Servicio no encontrado")
                    Return False
                ElseIf LStex(1) = "99" Then ' error de transaccion
                    MsgBox("¡No se pudo completar la transacción solicitada!", MsgBoxStyle.Exclamation, "Resultado fallido")
                    Return False
                Else ' error no identificado 
                    ' Codes not listed above, such as 05, return False without a message.
                    Return False ' el resultado no es satisfactorio

                End If
            Else
                ' A reply starting with a comma has an empty first field. The message is then
                ' taken after the first colon of the second field, and LocalAnswer stays empty.
                Dim Lmgf() As String = Split(Lltex(1), ":")
                MsgBox(Replace(Lmgf(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")
                Return False
            End If
        End If
        ' An empty reply, as from a non-200 status, returns False without a message and leaves
        ' LocalAnswer empty.
        Return False
    End Function

    ''' <summary>
    ''' Parses the first field the same way as AdministraResultado but shows no messages and does
    ''' not touch LocalAnswer. Only the four codes PreparaErrorXY can produce mean the service is
    ''' down; any other code, approval or not, means it answered.
    ''' </summary>
    Private Function VerificarStatus(ByVal errltexto As String) As Boolean
        If errltexto <> "" Then
            Dim Lltex() As String = Split(errltexto + ",,,,,,,,,,,,,,,", ",") ' ponemos comas extras para asegurar que haya 10 posiciones
            If Lltex(0) <> "" Then
                Dim LStex() As String = Split(Replace(Lltex(0), """", ""), ":")
                If LStex(1) = "MComFail" Then ' error de comunicacion con el servicio vpos
                    Return False
                ElseIf LStex(1) = "MNotCont" Then ' servicio no contratado
                    Return False
                ElseIf LStex(1) = "UvSVErr" Then ' error de validacion de seguridad
                    Return False
                ElseIf LStex(1) = "CRefusErr" Then ' error conexion rechazada
                    Return False
                Else ' el servicio responde
                    Return True
                End If
            Else
                ' An empty first field or an empty reply counts as not running.
                Return False
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes the configuration file in the RutaLocal folder as four lines each starting with 'x',
    ''' the first carrying the port, so CierraConfVpos("8090") stores 'x8090'. The file is
    ''' overwritten, and any I/O error returns False.
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Try
            FileOpen(1, RutaLocal.ToString + "clmalm1.dat", OpenMode.Output)
            ' The leading 'x' is stripped on reading, so the port round-trips exactly, even when
            ' it is empty.
            PrintLine(1, "x" + nptovpos)
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Loads the port from the first line of the same file, dropping its first character. A missing
    ''' file returns False and leaves NumpuertoVpos unchanged. A read error resets it to 8085 and
    ''' returns False.
    ''' </summary>
    Friend Function AbreConfIniciaVpos() As Boolean
        Dim alm As String = RutaLocal.ToString + "clmalm1.dat"
        If My.Computer.FileSystem.FileExists(alm) = False Then
            Return False
        Else
            Try
                FileOpen(1, alm, OpenMode.Input)
                ' Holds seven lines. A file with more lines makes the indexing throw and ends in
                ' the Catch branch.
                Dim Lcyic() As String = New String(6) {}
                Dim Incx As Integer
                While Not EOF(1)
                    Dim llra As String = LineInput(1)
                    ' Mid from position 2 removes the 'x' prefix written by CierraConfVpos.
                    Lcyic(Incx) = Mid(llra, 2)
                    Incx += 1
                End While
                FileClose(1)
                NumpuertoVpos = Lcyic(0)
            Catch ex As Exception
                NumpuertoVpos = "8085"
                Return False
            Finally
                FileClose(1)
            End Try
        End If
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
    End Function
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código

    ''' <summary>
    ''' Maps a response code to display text by exact string match, so '5' does not match '05'. The
    ''' local codes MNotCont and MComFail are included. Codes not listed, including an empty string,
    ''' get the generic failure text from Case Else.
    ''' </summary>
    Private Function dIdentificaAnswer(ByVal elll As String) As String
        Dim ResEPV As String = "No registrado"
        Select Case elll
            Case "00" 'Aprobada
                ResEPV = "APROBADA"
            Case "01" 'LLAME AL EMISOR
                ResEPV = "LLAME AL EMISOR"
            Case "02" 'CEDULA INVALIDA
                ResEPV = "CEDULA INVALIDA"
            Case "03" 'COMERCIO INVALIDO
                ResEPV = "COMERCIO INVALIDO"
            Case "04" 'RETENGA Y LLAME
                ResEPV = "RETENGA Y LLAME"
            Case "05" 'TRANS.RECHAZADA
                ResEPV = "TRANS.RECHAZADA"
            Case "06" 'ERROR
                ResEPV = "ERROR"
            Case "07" 'RETENGA Y LLAME
                ResEPV = "RETENGA Y LLAME"
            Case "08" 'HONOUR WITH IDENTIFICATION
                ResEPV = "HONOUR WITH IDENTIFICATION"
            Case "09" 'REQUERIMIENTO EN PROGRESO
                ResEPV = "REQUERIMIENTO EN PROGRESO"
            Case "10" 'APROBADA POR MONTO PARCIAL
                ResEPV = "APROBADA POR MONTO PARCIAL"
            Case "11" 'APROBADA (VIP)
                ResEPV = "APROBADA (VIP)"
            Case "12" 'TRANS.INVALIDA
                ResEPV = "TRANS.INVALIDA"
            Case "13" 'MONTO INVALIDO
                ResEPV = "MONTO INVALIDO"
            Case "14" 'TARJETA INVALIDA
                ResEPV = "TARJETA INVALIDA"
            Case "15" 'EMISOR INVALIDO
                ResEPV = "EMISOR INVALIDO"
            Case " 16" 'APPROVE UPDATE TRACK 3
                ResEPV = "APPROVE UPDATE TRACK 3"
            Case "17" 'CUSTOMER CANCELLATION
                ResEPV = "CUSTOMER CANCELLATION"
            Case "18" 'CUSTOMER DISPUTE
                ResEPV = "CUSTOMER DISPUTE"
            Case "19" 'REINTENTE TRANS
                ResEPV = "REINTENTE TRANS"
            Case "20" 'INVALID RESPONSE
                ResEPV = "INVALID RESPONSE"
            Case "21" 'LLAME AL EMISOR***
                ResEPV = "LLAME AL EMISOR***"
            Case "22" 'SUSPECTED MALFUNCTION
                ResEPV = "SUSPECTED MALFUNCTION"
            Case "232" 'UNACCEPTABLE TRANSACTION FEE
                ResEPV = "UNACCEPTABLE TRANSACTION FEE"
            Case "24" 'FILE UPDATE NOT SUPPORTED BY RECEIVER
                ResEPV = "FILE UPDATE NOT SUPPORTED BY RECEIVER"
            Case "25" 'REG.NO LOCALIZADO
                ResEPV = "REG.NO LOCALIZADO"
            Case "26" 'DUPLICATE FILE UPDATE RECORD. REPLACED E.U.
                ResEPV = "DUPLICATE FILE UPDATE RECORD. REPLACED"
            Case "27" 'FILE UPDATE FIELD EDIT ERROR
                ResEPV = "FILE UPDATE FIELD EDIT ERROR"
            Case "28" 'ARCHIVO. NO DISP
                ResEPV = "ARCHIVO. NO DISP"
            Case "29" 'FILE UPDATE NOT SUCCESSFUL. CONTACT ACQUIRER
                ResEPV = "FILE UPDATE NOT SUCCESSFUL. CONTACT ACQUIRER"
            Case "30" 'ERROR EN FORMATO
                ResEPV = "ERROR EN FORMATO"
            Case "31" 'BANCO NO SOPORTADO POR EL SWITCH
                ResEPV = "BANCO NO SOPORTADO POR EL SWITCH"
            Case "32" 'COMPLETADA PARCIALMENTE
                ResEPV = "COMPLETADA PARCIALMENTE"
            Case "33" 'TARJETA EXPIRADA (4)
                ResEPV = "TARJETA EXPIRADA (4)"
            Case "34" 'SUSPECTED FRAUD
                ResEPV = "SUSPECTED FRAUD"
            Case "35" 'CARD ACCEPTOR CONTACT ACQUIRER
                ResEPV = "CARD ACCEPTOR CONTACT ACQUIRER"
            Case "36" 'TARJETA RESTRINGIDA
                ResEPV = "TARJETA RESTRINGIDA"
            Case "37" 'CARD ACCEPTOR CALL ACQUIRER SECURITY
                ResEPV = "CARD ACCEPTOR CALL ACQUIRER SECURITY"
            Case "38" 'ALLOWABLE PIN TRIES EXCEEDED (5)
                ResEPV = "ALLOWABLE PIN TRIES EXCEEDED (5)"
            Case "39" 'NO ES CTA. CREDITO
                ResEPV = "NO ES CTA. CREDITO"
            Case "40" 'FUNC.NO SOPORTADA
                ResEPV = "FUNC.NO SOPORTADA"
            Case "41" 'TARJETA EXTRAVIADA
                ResEPV = "TARJETA EXTRAVIADA"
            Case "42" 'NO UNIVERSAL ACCOUNT
                ResEPV = "NO UNIVERSAL ACCOUNT"
            Case "43" 'TARJETA ROBADA
                ResEPV = "TARJETA ROBADA"
            Case "44" 'NO INVESTMENT ACCOUNT
                ResEPV = "NO INVESTMENT ACCOUNT"
            Case "45" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "46" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "47" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "48" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "49" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "50" 'RESERVADO PARA ISO USA
                ResEPV = "RESERVADO PARA ISO USA"
            Case "51" 'FONDO INSUFICIENTE
                ResEPV = "FONDO INSUFICIENTE"
            Case "MNotCont" 'Servicio No Contratado con Agencia
                ResEPV = "Servicio No Contratado con Agencia"
            Case "MComFail" ' Error de Comunicación con el Servicio Vpos
                ResEPV = "Error de Comunicación con el Servicio Vpos"
            Case "Y2" 'No Command Response was found
                ResEPV = " Respcode Is null Or blank"
            Case "AAC" 'Something like Transaccion negada por la tarjeta
                ResEPV = "TRANSACCION NEGADA POR LA TARJETA"
            Case "TC" 'Something about APROBADA FUERA DE LINEA
                ResEPV = "ACTUALMENTE NO SE MANEJAN APROBACIONES FUERA DE LINEA"
            Case Else  'TRANSACCION NO REGISTRADA... NO EXITOSA, FALLA NO REGISTRADA
                ResEPV = "TRANSACCION NO EXITOSA,FALLA NO REGISTRADA"

        End Select
        Return ResEPV
    End Function

    ''' <summary>
    ''' Returns the nint-th part of alm split on ':', or an empty string when that part does not
    ''' exist. The extra colon makes index 1 always present: '"numSeq":123' gives '"numSeq"', '123'
    ''' and an empty part, so nint 1 returns '123', while text without a colon returns an empty
    ''' string.
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String 'Devuelve un valor determinado de un string 
        Dim Cult() As String = Split(alm & ":", ":") 'descomponemos
        Try
            ' Only the first colon separates key from value, so a value that itself holds a colon
            ' is cut there. An index past the last part raises, is caught, and returns an empty
            ' string.
            Return Cult(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class

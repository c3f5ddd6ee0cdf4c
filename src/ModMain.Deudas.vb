' Keeps per-document debt rows for customers (deudacustomerlist) and suppliers
' (deudasupplierlist), keyed by lyo: it creates or rewrites whole rows, overwrites balances, adds
' or subtracts payments, looks up ids, rates and currencies, and deletes rows. The supplier
' payment path runs through AbonarDeudaSupplierSinNroLyo. It first finds the row and its currency
' with DevIDCreditoSupplierAndMoneda, then gets a rate from the row or the currency table,
' converts the amount, and finally calls Inst_AbonarDevolverDeudaSupplierDocs. Several yes/no
' checks query paysinvoice, the retention tables and lbcompras, and their error results differ:
' the two Verificar checks answer True on failure, while the purchase-book search answers False.
' Some methods use the shared module objects MyData, MyCommand, MyAdapter and CoN, and the others
' open and dispose their own MySqlConnection.
Imports System.Drawing.Printing
Imports [Global] = Colegios.ModGlobal
Imports Colegios.clsModuloDocumentos
Imports MySql.Data.MySqlClient
Imports System.Web.HttpUtility

Partial Module ModMain
    '##############################################################################################################################################################
    '################################################################ ESTRUCTURAS DE LA BASE DE DATOS #############################################################
    '##############################################################################################################################################################
    'LISTA_DE_PEDIDOS / PAGOS  e inventarios / productos
    'lyo deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,
    'lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,
    'lobservaciones,lvinculo);
    Public Function Inst_CrearEditarDeudaClientexDocs(ByVal idCuenta As Integer, ByVal tipoDeuda As Byte, ByVal idCliente As Integer, ByVal pedidoNro As Integer,
ByVal itipodoc As Byte, ByVal nroDoc As String, ByVal fechaEmite As String, ByVal fechaVence As String, ByVal monedaDeuda As Byte, ByVal TotalDeuda As Double,
ByVal TotalPagado As Double, ByVal TasaCambioV As Double, ByVal lstatus As Byte, ByVal idvendedor As Integer,
ByVal fechaUltimoPago As String, ByVal idCaja As Integer, ByVal NombreOperador As String, ByVal CampoVacioINt As Integer,
ByVal observacionesDetalle As String) As Boolean
        ' Empty dates are filled before the SQL is built, so FechaFormatedYMD always receives a
        ' value. An empty issue date becomes DateDefault.
        If fechaEmite = "" Then
            fechaEmite = DateDefault
        End If
        ' This runs after the issue date default, so an empty due date copies the final issue
        ' date. If both dates are empty, both end up as DateDefault.
        If fechaVence = "" Then
            fechaVence = fechaEmite
        End If
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If
        Dim cSQL As String = ""
        ' In VB a string compared with = Nothing is also True for "", so this only turns Nothing
        ' into "" and keeps the Replace calls below from failing.
        If NombreOperador = Nothing Then NombreOperador = ""
        ' An idCuenta of 0 inserts a new row. Any other value rewrites every column of the row
        ' whose lyo equals it, and if no row matches, nothing changes.
        If idCuenta = 0 Then
            ' Each text field has its single quotes removed, is cut with Left and is then escaped.
            ' The cut is 50 characters for the document number and operator and 30 for
            ' lobservaciones, so a 40-character observation keeps its first 30. Because the cut
            ' comes before escaping, the escaped text can be longer than the limit.
            cSQL = "INSERT INTO deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence," &
          "lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador," &
          "lobservaciones,lvinculo) " &
          "VALUES(" & tipoDeuda & "," & idCliente & "," & pedidoNro & "," &
           itipodoc & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(nroDoc.Replace("'", ""), 50)) & "','" &
           FechaFormatedYMD(fechaEmite) & "','" & FechaFormatedYMD(fechaVence) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," &
          lstatus & "," & idvendedor & ",'" & FechaFormatedYMD(fechaUltimoPago) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            ' This UPDATE also writes ltotalpagado, so the caller must pass the full paid total;
            ' passing 0 wipes the payments already recorded.
            cSQL = "UPDATE deudacustomerlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(nroDoc.Replace("'", ""), 50)) &
            "',lfecha='" & FechaFormatedYMD(fechaEmite) & "',lfechavence='" & FechaFormatedYMD(fechaVence) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) &
            ",lstatus=" & lstatus & ",lidvendedor=" & idvendedor & ",lfechapagoultima='" & FechaFormatedYMD(fechaUltimoPago) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If
        ' The Boolean result comes straight from CrearVarios, which runs the single statement.
        Return CrearVarios(cSQL, 1)
    End Function
    ''' <summary>
    ''' Replaces currency, total, paid amount and rate in one statement and leaves the document
    ''' fields alone, so a balance can be recalculated without rewriting the row.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaClientexDocs(ByVal idCuenta As Integer, ByVal TotalDeuda As Double, ByVal TotalPagado As Double, ByVal TasaCambiov As Double, ByVal LmonedaDeuda As Byte) As Boolean
        Dim cSQL As String = "UPDATE deudacustomerlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(cSQL, 1)
    End Function
    ''' <summary>
    ''' A nhacer value of True adds TotalAbonado to the paid amount, and False subtracts it to
    ''' reverse a payment.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaClientexDocs(ByVal idCuenta As Integer, ByVal TotalAbonado As Double, ByVal fechaUltimoPago As String, ByVal nhacer As Boolean) As Boolean
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If
        Dim signo As Char = "+"
        If Not nhacer Then
            signo = "-"
        End If
        ' The stored paid amount is rounded to two decimals before the change is applied: a stored
        ' 100.456 plus a payment of 20 becomes 100.46 + 20 = 120.46. Every call also sets lstatus
        ' to 0 and stamps the last payment date.
        Dim cSQL As String = "UPDATE deudacustomerlist Set ltotalpagado=round(ltotalpagado,2)" & signo & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & FechaFormatedYMD(fechaUltimoPago) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(cSQL, 1)
    End Function
    ''' <summary>
    ''' Returns the lyo of the first customer debt row that matches the client and document number.
    ''' It returns 0 when the client is 0, the connection fails, nothing matches or the query
    ''' throws.
    ''' </summary>
    Friend Function DevDocumentoIDCreditoClientes(ByVal idcliente As Integer, ByVal ndoc As String, nfecha As String) As Integer
        If idcliente = 0 Then Return 0
        ' ConectaLe has to succeed before the shared CoN, MyCommand and MyAdapter are used, so
        ' these module objects are reused here and not created per call.
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return 0
        Dim ninvid As Integer, lotrorecon As String
        Dim D3xD As Integer
        ' If(ndoc, "") turns a Nothing document number into an empty-string match instead of an
        ' error.
        lotrorecon = " and ldocnumber='" & MySqlHelper.EscapeString(If(ndoc, "")) & "'"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lyo from deudacustomerlist where lidcliente=" & idcliente & lotrorecon
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The text of lyo is converted to Integer by VB's implicit conversion, and only
                ' row 0 is read.
                D3xD = MyData.Rows(0).Item("lyo").ToString
            End If
            ' The shared connection is closed on both the success and the error path, so the next
            ' caller of ConectaLe starts clean.
            CN_Close(CoN)
            Return D3xD
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    '######################################################################### ESTRUCTURAS  DE SUPPLIER ##############################################################################
    '*****************************************************************************************************************************************************************************************
    'LISTA DE PEDIDOS / PAGOS  e inventarios
    'lyo deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,
    'lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,
    'lobservaciones,lvinculo);

    Public Function Inst_CrearEditarDeudaSupplierxDocs(ByVal idCuenta As Integer, ByVal tipoDeuda As Byte, ByVal idCliente As Integer, ByVal pedidoNro As Integer,
ByVal itipodoc As Byte, ByVal nroDoc As String, ByVal fechaEmite As String, ByVal fechaVence As String, ByVal monedaDeuda As Byte, ByVal TotalDeuda As Double,
ByVal TotalPagado As Double, ByVal TasaCambioV As Double, ByVal lstatus As Byte, ByVal idReferenciaCompraVenta As Integer,
ByVal fechaUltimoPago As String, ByVal idCaja As Integer, ByVal NombreOperador As String, ByVal CampoVacioINt As Integer, ByVal observacionesDetalle As String) As Boolean
        ' Same date defaults as the customer version: the issue date falls back to DateDefault,
        ' the due date copies the issue date, and the last payment date falls back to DateDefault.
        If fechaEmite = "" Then
            fechaEmite = DateDefault
        End If
        If fechaVence = "" Then
            fechaVence = fechaEmite
        End If
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If
        Dim cSQL As String = ""
        If NombreOperador = Nothing Then NombreOperador = ""
        ' The insert stores idReferenciaCompraVenta in lidreferencia, where the customer table
        ' keeps the seller in lidvendedor. DevIDCreditoSupplierAndMoneda later finds the row by
        ' this value.
        If idCuenta = 0 Then
            cSQL = "INSERT INTO deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence," &
          "lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidreferencia,lfechapagoultima,lidcaja,loperador," &
          "lobservaciones,lvinculo) " &
          "VALUES(" & tipoDeuda & "," & idCliente & "," & pedidoNro & "," &
           itipodoc & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(nroDoc.Replace("'", ""), 50)) & "','" &
           FechaFormatedYMD(fechaEmite) & "','" & FechaFormatedYMD(fechaVence) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," &
          lstatus & "," & idReferenciaCompraVenta & ",'" & FechaFormatedYMD(fechaUltimoPago) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            ' Unlike the customer update, this UPDATE does not set ltotalpagado, so the paid
            ' amount already stored survives an edit and TotalPagado only counts on insert.
            cSQL = "UPDATE deudasupplierlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(nroDoc.Replace("'", ""), 50)) &
            "',lfecha='" & FechaFormatedYMD(fechaEmite) & "',lfechavence='" & FechaFormatedYMD(fechaVence) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) &
            ",lstatus=" & lstatus & ",lidreferencia=" & idReferenciaCompraVenta & ",lfechapagoultima='" & FechaFormatedYMD(fechaUltimoPago) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If
        Return CrearVarios(cSQL, 1)
    End Function

    ''' <summary>
    ''' Overwrites currency, total, paid amount and rate of one supplier row by lyo, which is the
    ''' only way here to set ltotalpagado directly on an existing supplier row.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaSupplierxDocs(ByVal idCuenta As Integer, ByVal TotalDeuda As Double, ByVal TotalPagado As Double, ByVal TasaCambiov As Double, ByVal LmonedaDeuda As Byte) As Boolean
        Dim cSQL As String = "UPDATE deudasupplierlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(cSQL, 1)
    End Function
    ''' <summary>
    ''' A TruePagaFalseResta value of True adds the amount as a payment, and False subtracts it.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaSupplierDocs(ByVal idCuenta As Integer, ByVal TotalAbonado As Double, ByVal fechaUltimoPago As String, ByVal TruePagaFalseResta As Boolean) As Boolean
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If
        Dim signo As Char = "+"
        If Not TruePagaFalseResta Then
            signo = "-"
        End If
        ' Rounds the stored paid amount to two decimals before the add or subtract, resets lstatus
        ' to 0 and records the payment date, like the customer version.
        Dim cSQL As String = "UPDATE deudasupplierlist Set ltotalpagado=round(ltotalpagado,2)" & signo & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & FechaFormatedYMD(fechaUltimoPago) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(cSQL, 1)
    End Function
    ''' <summary>
    ''' Returns the pair {lyo, lmonedeuda} for the supplier row with this lidreferencia. If several
    ''' rows match, the last one read wins, and no match or any error gives {0, 0}.
    ''' </summary>
    Friend Function DevIDCreditoSupplierAndMoneda(ByVal idSupplier As Integer, ByVal NroReferencia As Integer) As Integer()
        Try
            Dim builder As New MySqlConnectionStringBuilder With {
          .Server = Ser_localHost,
          .Database = DBGlobal,
          .UserID = UserD3xDRoot,
          .Password = PassD3xDRoot,
          .ConnectionTimeout = 240
        }
            ' Armamos el par Id,Moneda
            Dim resultado(1) As Integer
            ' Uses its own connection in a Using block, so it does not touch the shared CoN.
            Using connection = New MySqlConnection(builder.ToString)
                connection.Open()
                Dim lotrorecon As String = " and lidreferencia=" & NroReferencia
                Dim command = New MySqlCommand("select lyo,lmonedeuda from deudasupplierlist where lidcliente=" & idSupplier & lotrorecon, connection)

                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        resultado(0) = reader.GetInt32("lyo")      ' ID
                        resultado(1) = reader.GetInt32("lmonedeuda")      ' Moneda
                    End While
                    connection.Close()
                End Using
            End Using
            Return resultado
        Catch ex As Exception
            Return New Integer(1) {}
        End Try
    End Function
    ''' <summary>
    ''' Returns the ltasacambio stored on the row. A missing row or an error gives 0, which
    ''' AbonarDeudaSupplierSinNroLyo reads as no stored rate.
    ''' </summary>
    Friend Function DevTasaCambioSupplierOriginal(ByVal lyo As Integer) As Double
        Try
            Dim builder As New MySqlConnectionStringBuilder With {
          .Server = Ser_localHost,
          .Database = DBGlobal,
          .UserID = UserD3xDRoot,
          .Password = PassD3xDRoot,
          .ConnectionTimeout = 240
        }
            Dim resultado As Double = 0R
            Using connection = New MySqlConnection(builder.ToString)
                connection.Open()
                Dim command As New MySqlCommand("select ltasacambio from deudasupplierlist where lyo=" & lyo, connection)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        resultado = reader.GetDouble("ltasacambio")
                    End While
                    connection.Close()
                End Using
            End Using
            Return resultado
        Catch ex As Exception
            Return 0R
        End Try
    End Function
    ''' <summary>
    ''' Applies a payment or reversal to a supplier debt found by supplier and reference instead of
    ''' by lyo. It returns True only if the update reports success.
    ''' </summary>
    Friend Function AbonarDeudaSupplierSinNroLyo(ByVal nidproveedor As Integer, ByVal nindiceBusqueda As Integer, ByVal NmontoDeuda As Double, ByVal ntasaCambio As Double, ByVal UpDown As Boolean) As Boolean
        Dim iddocdeudadesupplier() As Integer = DevIDCreditoSupplierAndMoneda(nidproveedor, nindiceBusqueda)
        Dim chNG As Boolean = False
        ' Both return paths of the lookup give a two-element array, so this check passes and the
        ' id test below decides.
        If iddocdeudadesupplier.Length > 1 Then
            Dim LidCreditosupplier As Integer = iddocdeudadesupplier(0)
            Dim LmonedaDeudaSupplier As Byte = iddocdeudadesupplier(1)
            ' An lyo of 0 means no matching debt, so nothing is written and the result stays
            ' False.
            If LidCreditosupplier > 0 Then
                ' A rate is only looked up for a debt whose currency code is above 0 when the
                ' caller passed none. The rate stored on the row is tried first, then the current
                ' rate for that currency from DevMonedaValorcambioDeCobroDBL.
                If ntasaCambio = 0R And LmonedaDeudaSupplier > 0 Then
                    ntasaCambio = DevTasaCambioSupplierOriginal(LidCreditosupplier)
                    If ntasaCambio = 0R Then
                        ntasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(LmonedaDeudaSupplier)) 'Este nunca deberia hacerse
                    End If
                End If
                ' For a foreign-currency debt the amount is divided by the rate: 3600 at a rate of
                ' 36 gives 100, passed through My_Formati with DecTot. With currency 0, or if the
                ' rate is still 0, the amount is used unchanged.
                Dim MontoAbono As Double = NmontoDeuda
                If LmonedaDeudaSupplier > 0 And ntasaCambio > 0R Then
                    MontoAbono = My_Formati(NmontoDeuda / ntasaCambio, DecTot, 0)
                End If
                ' The payment date is taken from the text of Main.LblFecaja, so that label must
                ' hold a date that FechaFormatedYMD accepts.
                If Inst_AbonarDevolverDeudaSupplierDocs(LidCreditosupplier, MontoAbono, Main.LblFecaja.Text, UpDown) Then chNG = True
            End If
        End If
        Return chNG
    End Function
    ''' <summary>
    ''' Deletes the single supplier debt row with this lyo and returns the CrearVarios result.
    ''' </summary>
    Friend Function BorraDeudaSupplier(ByVal iddeudaRegitro As Integer) As Boolean
        Dim ncmdTrans = ("delete from deudasupplierlist where lyo=" & iddeudaRegitro)
        Return CrearVarios(ncmdTrans, 1)
    End Function


    ''' <summary>
    ''' Returns True when any paysinvoice row has pays_idpedidodoc equal to Nrefe. A failed
    ''' connection also gives True, so an unreachable database never reads as having no payments.
    ''' </summary>
    Friend Function VerificarSiHayPagosVinculadosaReferencia(ByVal Nrefe As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return True
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pays_vinculoidpay from paysinvoice where pays_idpedidodoc=" & Nrefe
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resp As Boolean = False
            If MyData.Rows.Count > 0 Then
                resp = True
            End If
            CN_Close(CoN)
            Return resp
        Catch ex As Exception
            CN_Close(CoN)
            ' A query error is reported as having linked payments, so the debt is not treated as
            ' free to change.
            Return True
        End Try
    End Function
    ''' <summary>
    ''' This returns True if the document has any non-'ANULADO' row in peislr, pivva or retmcpal. An
    ''' id of 0 or less or a missing row gives False; an error gives True.
    ''' </summary>
    Friend Function VerificarSiHayRetencionesVinculadosaReferencia(ByVal iddocmento As Integer) As Boolean
        ' CC adds up the matching rows of all three queries, which run in turn on one connection,
        ' so a single match in any table makes the result True.
        Dim CC As Integer = 0
        Try
            Dim resp As Boolean = False
            Dim builder As New MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserD3xDRoot,
                .Password = PassD3xDRoot,
                .ConnectionTimeout = 240
                }
            Using connection = New MySqlConnection(builder.ToString)
                connection.Open()
                ' An id of 0 or less skips all three queries, leaving CC at 0.
                If iddocmento > 0 Then
                    Dim filtv As String = "peempty=" & iddocmento
                    Dim cmdRantgs As New MySqlCommand("select peempty from peislr where " & filtv & " and pename<>'ANULADO'", connection)
                    Using Lec As MySqlDataReader = cmdRantgs.ExecuteReader()
                        While Lec.Read()
                            CC += 1
                        End While
                    End Using
                End If
                If iddocmento > 0 Then
                    Dim filtv As String = "piempty=" & iddocmento
                    ' This query selects every column, but only the number of rows read matters.
                    Dim cmdRantgs As New MySqlCommand("select * from pivva where " & filtv & " and piname<>'ANULADO'", connection)
                    Using Lec As MySqlDataReader = cmdRantgs.ExecuteReader()
                        While Lec.Read()
                            CC += 1
                        End While
                    End Using
                End If
                If iddocmento > 0 Then
                    Dim filtv As String = "pesite=" & iddocmento
                    Dim cmdRantgs As New MySqlCommand("select pesite from retmcpal where " & filtv & " and pename<>'ANULADO'", connection)
                    Using Lec As MySqlDataReader = cmdRantgs.ExecuteReader()
                        While Lec.Read()
                            CC += 1
                        End While
                    End Using
                End If
                connection.Close()
            End Using
            If CC > 0 Then
                resp = True
            End If
            Return resp
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns True if lbcompras holds a matching purchase-book row, and False if none is found or
    ''' anything fails.
    ''' </summary>
    Friend Function BuscarDocumentoEnLibrodeCompras(ByVal nref As Integer, ByVal ndate As String, ByVal nrodoc As String, ByVal nproveerif As String) As Boolean
        Dim builder As New MySqlConnectionStringBuilder With {
              .Server = Ser_localHost,
              .Database = DBGlobal,
              .UserID = UserD3xDRoot,
              .Password = PassD3xDRoot,
              .ConnectionTimeout = 240
            }
        Dim resp As Boolean = False
        Try
            Using connection = New MySqlConnection(builder.ToString)
                connection.Open()
                ' The default filter matches date, invoice number and RIF, with hyphens removed
                ' from the RIF: "J-1234-5" is compared as "J12345". A Nothing RIF throws here and
                ' ends in the False branch.
                Dim filtro As String = "lbfecha='" & FechaFormatedYMD(ndate) & "' and lbnfac='" & MySqlHelper.EscapeString(If(nrodoc, "")) & "' and lbrif='" & MySqlHelper.EscapeString(nproveerif.Replace("-", "")) & "'"
                ' A positive reference replaces the whole filter, so date, number and RIF are then
                ' ignored.
                If nref > 0 Then
                    filtro = "lbref=" & nref
                End If
                Dim comProd = New MySqlCommand("SELECT lbref FROM lbcompras WHERE " & filtro, connection)
                Using reader As MySqlDataReader = comProd.ExecuteReader()
                    While reader.Read()
                        resp = True
                    End While
                    connection.Close()
                End Using
            End Using
            Return resp
        Catch ex As Exception
            ' An error gives False, the opposite of the two Verificar checks, so a failed search
            ' reads as the document not being in the book.
            Return False
        End Try
    End Function

End Module

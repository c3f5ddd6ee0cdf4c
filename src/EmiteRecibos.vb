''' <summary>
''' Muestra un recibo COB/ADM guardado en ventas (MostrarReciboHistorico llena las etiquetas) y lo imprime
''' con Facturacion.RecibosAll.
''' </summary>
Public Class EmiteRecibos
    Private ReadOnly ListadosProd As New Prod_listados

    Private Sub EmiteRecibos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblconcepto.Text = CStr(lblconcepto.Tag)
        cmbformato.Items.Clear()
        cmbformato.Items.Add("Ticket")
        cmbformato.Items.Add("Ticket Mini")
        cmbformato.Items.Add("Ticket SF 40")
        cmbformato.Items.Add("Ticket SF 30")
        cmbformato.Items.Add("Carta I")
        ' Formato de recibos de la configuración de este equipo (tipoRecibo); los demás se imprimen en carta.
        If cmbformato.Items.Contains(tipoRecibo.ToString) Then
            cmbformato.Text = tipoRecibo.ToString
        Else
            cmbformato.Text = "Carta I"
        End If
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add("0", "Medio")
        DbPagos.Columns.Add("1", "Moneda")
        DbPagos.Columns.Add("2", "Monto")
        DbPagos.Columns.Add("3", "Referencia")
        DbPagos.Columns(0).Width = 230
        DbPagos.Columns(2).Width = 130
        DbPagos.Columns(3).Width = 150
        DbPagos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        CargarPagos()
    End Sub

    Private Sub CargarPagos()
        DbPagos.Rows.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select * from ispagos where sidped=@p0 and stipodoc=@p1", CInt(Val(lblPedidoInterno.Text)), DevTipoDocumentoSoloPagosByte(Lbltiporecibo.Text)).Rows
            DbPagos.Rows.Add(r("sdeta").ToString, DevMonedaSTR(CInt(Val(r("smoneda").ToString))), My_Formati(CDbl(r("smontob").ToString), DecTot, 1), r("sref").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Datos del recibo en el formato de ReciboDatosInlude; los medios de pago van como filas
    ''' separadas por " -!>" con columnas separadas por "|" (la primera fila es el título).
    ''' </summary>
    Friend Function DatosRecibo() As ReciboDatosInlude
        Dim listado As String = "Medio|Moneda|Monto|Referencia"
        For i As Integer = 0 To DbPagos.RowCount - 1
            listado &= " -!>" & DbPagos.Item(0, i).Value & "|" & DbPagos.Item(1, i).Value & "|" & DbPagos.Item(2, i).Value & "|" & DbPagos.Item(3, i).Value
        Next
        Return New ReciboDatosInlude(LblNroDoc.Text, lblconcepto.Text, LblNClientes.Text, LblRifCliente.Text, LblIdCliente.Text, LblFechaEmite.Text, "", LblHora.Text, lblPedidoInterno.Text, LblEquipo.Text, LblUsuario.Text, "", "", "", LblTasaCambio.Text, LblMoneda.Text, LblTotalRecibo.Text, Lbltiporecibo.Text, "", listado)
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Dim imp As New Facturacion
        If imp.RecibosAll(cmbformato.Text, CInt(Val(LblNroDoc.Text)), DatosRecibo()) = False Then
            MsgBox("¡No se pudo imprimir el recibo!", MsgBoxStyle.Exclamation, "Recibo")
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub EmiteRecibos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
End Class

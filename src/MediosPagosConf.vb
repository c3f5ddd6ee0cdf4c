Imports MySql.Data.MySqlClient

''' <summary>
''' Editor of the payment-method catalogue fmediospagos that MediosPagosAdd lists during a sale
''' (setup, Medios de Pago, "Crear o Editar Medios de Pago"). Only the editable categories are
''' offered; Crédito and Saldo a Favor belong to the system.
''' </summary>
Public Class MediosPagosConf

    ''' <summary>
    ''' Converts payment-method categories in both directions: DevCategoriaMedioPagoSTR turns the
    ''' number stored in mptipo into the name shown in the grid and the combo, and
    ''' DevCategoriaMedioPagoBYTE turns the combo text back into that number when saving.
    ''' </summary>
    Private ReadOnly ListadosProd As New Prod_listados()
    ''' <summary>Editable categories, in the order the setup tab lists them.</summary>
    Private ReadOnly CategoriasEditables() As Integer = {1, 4, 2, 3, 6, 7, 9, 8}
    ''' <summary>
    ''' Holds the rows read by the last ListarMedios call. CargarMedio searches these rows instead
    ''' of querying again, so the editor shows the table as it was at the last listing.
    ''' </summary>
    Dim DatosMedios As New DataTable
    ''' <summary>Currency id (DevMonedaSTR index) of each item of cmbmoneda.</summary>
    Dim IdMonedas As New List(Of Integer)

    Private Sub MediosPagosConf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Db1.Columns.Clear()
        Db1.Columns.Add("id", "ID")
        Db1.Columns.Add("nombre", "Medio de Pago")
        Db1.Columns.Add("categoria", "Categoría")
        Db1.Columns.Add("moneda", "Moneda")
        Db1.Columns.Add("posicion", "Posición")
        Db1.Columns(0).Width = 40
        Db1.Columns(1).Width = 260
        Db1.Columns(2).Width = 160
        Db1.Columns(3).Width = 100
        Db1.Columns(4).Width = 70
        cmbcategoria.Items.Clear()
        ' The combo lists categories in the order of CategoriasEditables, so its index is not the
        ' category number. Saving converts the selected text back with DevCategoriaMedioPagoBYTE
        ' instead of using the index.
        For Each k As Integer In CategoriasEditables
            cmbcategoria.Items.Add(ListadosProd.DevCategoriaMedioPagoSTR(k))
        Next
        cmbmoneda.Items.Clear()
        IdMonedas.Clear()
        ' Scans currency ids 0 to 5. Id 0 is always listed, labelled "Moneda Principal" when it
        ' has no name; the others are listed only when named. IdMonedas keeps each id at the same
        ' index as its combo item: if only 0, 1 and 3 have names, combo index 2 maps to id 3.
        For k As Integer = 0 To 5
            If k = 0 Or DevMonedaSTR(k) <> "" Then
                cmbmoneda.Items.Add(If(DevMonedaSTR(k) = "", "Moneda Principal", DevMonedaSTR(k)))
                IdMonedas.Add(k)
            End If
        Next
        ' The item order matters because SelectedIndex 0 to 2 is stored as mpemiteorecibe.
        cmbemite.Items.Clear()
        cmbemite.Items.Add("Cobro y Pago")
        cmbemite.Items.Add("Solo Cobro")
        cmbemite.Items.Add("Solo Pago")
        ' Same for retention: SelectedIndex 0 to 3 is stored as mpsobreretntipo.
        cmbretencion.Items.Clear()
        cmbretencion.Items.Add("Ninguna")
        cmbretencion.Items.Add("IVA")
        cmbretencion.Items.Add("ISLR")
        cmbretencion.Items.Add("Otra")
        ' LimpiarMedio runs while Db1 is still empty, so the position proposed on first open is 1.
        ' Later calls follow a relisting and propose the row count plus 1.
        LimpiarMedio()
        ListarMedios()
    End Sub

    Private Sub ListarMedios()
        ' The grid is cleared before connecting, so it stays empty if the connection fails.
        ' DatosMedios then keeps its previous rows.
        Db1.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from fmediospagos order by mpposicion asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' DatosMedios refers to the table just filled. Each listing creates a new DataTable,
            ' so the previous one is replaced, not overwritten.
            DatosMedios = MyData
            For Each fila As DataRow In MyData.Rows
                ' The grid shows the DevMonedaSTR text as it is, so a currency with no name gives
                ' a blank cell where the combo would say "Moneda Principal".
                Db1.Rows.Add(fila("mpidcode").ToString, fila("mpnombre").ToString, ListadosProd.DevCategoriaMedioPagoSTR(Val(fila("mptipo").ToString)),
                             DevMonedaSTR(Val(fila("mpmoneda").ToString)), fila("mpposicion").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            ' If the read fails, the connection is closed with no message, and the grid keeps
            ' whatever rows were added before the error.
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub LimpiarMedio()
        lblid.Text = 0
        txtnombre.Text = ""
        ' Index 0 of each combo gives category 1 (first in CategoriasEditables), currency id 0,
        ' "Cobro y Pago" and "Ninguna".
        cmbcategoria.SelectedIndex = 0
        cmbmoneda.SelectedIndex = 0
        cmbemite.SelectedIndex = 0
        cmbretencion.SelectedIndex = 0
        nuposicion.Value = Db1.Rows.Count + 1
        nudecimales.Value = DecTot
        txtporcentaje.Text = 0
        chkoculto.Checked = False
        chkigtf.Checked = False
        chkdigital.Checked = False
        chkbancario.Checked = False
        chkinternacional.Checked = False
        chkautopago.Checked = False
    End Sub

    Private Sub Db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 holds mpidcode. Clicks on the header row (RowIndex -1) are ignored above.
        CargarMedio(Val(Db1.Rows(e.RowIndex).Cells(0).Value))
    End Sub

    Private Sub CargarMedio(ByVal nid As Integer)
        For Each fila As DataRow In DatosMedios.Rows
            ' Stops at the first row whose id matches. If no row matches, the editor is left
            ' unchanged.
            If Val(fila("mpidcode").ToString) = nid Then
                lblid.Text = nid
                txtnombre.Text = fila("mpnombre").ToString
                cmbcategoria.Text = ListadosProd.DevCategoriaMedioPagoSTR(Val(fila("mptipo").ToString))
                ' IndexOf returns -1 for a currency that has no combo item. Math.Max then falls
                ' back to index 0, which is id 0.
                cmbmoneda.SelectedIndex = Math.Max(0, IdMonedas.IndexOf(CInt(Val(fila("mpmoneda").ToString))))
                ' Stored values outside 0 to 2 are clamped: for example, 5 shows as "Solo Pago"
                ' and -1 as "Cobro y Pago".
                cmbemite.SelectedIndex = Math.Min(2, Math.Max(0, CInt(Val(fila("mpemiteorecibe").ToString))))
                cmbretencion.SelectedIndex = Math.Min(3, Math.Max(0, CInt(Val(fila("mpsobreretntipo").ToString))))
                ' A stored position above the control's Maximum is shown as the Maximum, so saving
                ' without editing it stores that lower value.
                nuposicion.Value = Math.Min(nuposicion.Maximum, CDec(Val(fila("mpposicion").ToString)))
                nudecimales.Value = Math.Min(nudecimales.Maximum, CDec(Val(fila("mpdecimales").ToString)))
                txtporcentaje.Text = Reemplazardecimales(fila("mpretencionporcent").ToString)
                ' Any nonzero stored value checks the box; saving writes it back as 1.
                chkoculto.Checked = Val(fila("mpvisible").ToString) <> 0
                chkigtf.Checked = Val(fila("mpigtf").ToString) <> 0
                chkdigital.Checked = Val(fila("mpdigitalfisico").ToString) <> 0
                chkbancario.Checked = Val(fila("mpbancario").ToString) <> 0
                chkinternacional.Checked = Val(fila("mpnacinternac").ToString) <> 0
                chkautopago.Checked = Val(fila("mautopago").ToString) <> 0
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Inserts the method shown (lblid 0) or updates it. mpvisible set to 1 hides the method in
    ''' MediosPagosAdd.
    ''' </summary>
    Friend Function GuardarMedioPago() As Boolean
        Dim nsql As String
        ' An lblid of 0 (set by LimpiarMedio) means a new record. Any other value updates the row
        ' with that mpidcode.
        If Val(lblid.Text) = 0 Then
            nsql = "INSERT INTO fmediospagos (mpnombre,mptipo,mpmoneda,mpemiteorecibe,mpposicion,mpdecimales,mpvisible,mpigtf,mpdigitalfisico,mpbancario,mpnacinternac,mautopago,mpsobreretntipo,mpretencionporcent) " &
                   "VALUES (@nombre,@tipo,@moneda,@emite,@posicion,@decimales,@visible,@igtf,@digital,@bancario,@nacional,@auto,@retencion,@porcentaje)"
        Else
            nsql = "UPDATE fmediospagos SET mpnombre=@nombre,mptipo=@tipo,mpmoneda=@moneda,mpemiteorecibe=@emite,mpposicion=@posicion,mpdecimales=@decimales,mpvisible=@visible," &
                   "mpigtf=@igtf,mpdigitalfisico=@digital,mpbancario=@bancario,mpnacinternac=@nacional,mautopago=@auto,mpsobreretntipo=@retencion,mpretencionporcent=@porcentaje WHERE mpidcode=@id"
        End If
        ' Passes name/value pairs. @id is passed for the INSERT as well, although the INSERT text
        ' does not use it.
        Return CrearVariosParam(nsql,
            "@nombre", Trim(txtnombre.Text),
            "@tipo", CInt(ListadosProd.DevCategoriaMedioPagoBYTE(cmbcategoria.Text)),
            "@moneda", IdMonedas(Math.Max(0, cmbmoneda.SelectedIndex)),
            "@emite", cmbemite.SelectedIndex,
            "@posicion", CInt(nuposicion.Value),
            "@decimales", CInt(nudecimales.Value),
            "@visible", If(chkoculto.Checked, 1, 0),
            "@igtf", If(chkigtf.Checked, 1, 0),
            "@digital", If(chkdigital.Checked, 1, 0),
            "@bancario", If(chkbancario.Checked, 1, 0),
            "@nacional", If(chkinternacional.Checked, 1, 0),
            "@auto", If(chkautopago.Checked, 1, 0),
            "@retencion", cmbretencion.SelectedIndex,
            "@porcentaje", CDbl(txtporcentaje.Text),
            "@id", CInt(Val(lblid.Text)))
    End Function

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtnombre.Text) = "" Then
            MsgBox("¡Debe escribir el nombre del medio de pago!", MsgBoxStyle.Information, "Medios de Pago")
            txtnombre.Focus()
            Exit Sub
        End If
        ' A non-numeric percentage is replaced with 0 instead of being rejected, so the CDbl in
        ' GuardarMedioPago receives a number.
        If Not IsNumeric(txtporcentaje.Text) Then txtporcentaje.Text = 0
        If GuardarMedioPago() Then
            ' The audit entry says "Modificado" for both inserts and updates.
            AuditoriadeCambiosMakes("Medios de Pago|Modificado|" & Trim(txtnombre.Text))
            ' The list is refreshed before clearing, so LimpiarMedio proposes a position after the
            ' updated row count.
            ListarMedios()
            LimpiarMedio()
        Else
            MsgBox("¡No se han ejecutado los cambios!", MsgBoxStyle.Exclamation, "Medios de Pago")
        End If
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        ' Does nothing until a saved method has been loaded into the editor.
        If Val(lblid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar el medio de pago " & txtnombre.Text & "?", vbYesNo + vbQuestion, "Medios de Pago") = vbNo Then Exit Sub
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            Dim Cmd As New MySqlCommand("DELETE FROM fmediospagos WHERE mpidcode=@id", CoN)
            Cmd.Parameters.AddWithValue("@id", CInt(Val(lblid.Text)))
            Cmd.ExecuteNonQuery()
            CN_Close(CoN)
        Catch ex As Exception
            ' A failed delete closes the connection with no message, and the list and editor are
            ' refreshed as if it had succeeded.
            CN_Close(CoN)
        End Try
        ListarMedios()
        LimpiarMedio()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarMedio()
        txtnombre.Focus()
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

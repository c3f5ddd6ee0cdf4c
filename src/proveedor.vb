''' <summary>
''' Ficha de proveedores (tabla proveedores), abierta desde Avanzados › Proveedores (Seguro 7). Un
''' proveedor nuevo se crea con CrearProveedorNuevo; cambiar uno existente pide Seguro 62 "Modificar
''' datos de proveedor". El % de retención de IVA (smontorettax) es el que proponen las retenciones.
''' </summary>
Public Class proveedor

    ''' <summary>
    ''' The empty filter becomes the pattern "%", so every supplier is listed.
    ''' </summary>
    Private Sub proveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        LimpiarProveedor()
        ListarProveedores("")
    End Sub

    Private Sub proveedor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarProveedores(ByVal nbuscar As String) As Integer
        db1.Rows.Clear()
        Dim Tb As DataTable = DatosVentana.Tabla("select sproid,srif,snombre,sdireccion,stelefono,scorreo,svendedor,smontorettax,sdaycredit,sobserva,ssaldoa " &
                                                 "from proveedores where snombre like @p0 or srif like @p0 order by snombre asc", nbuscar & "%")
        For Each r As DataRow In Tb.Rows
            ' Grid columns 0 to 9 mirror the editor fields. Column 10, the formatted balance, is
            ' display-only, and neither insert nor update writes it.
            db1.Rows.Add(r("sproid").ToString, r("srif").ToString, r("snombre").ToString, r("sdireccion").ToString, r("stelefono").ToString,
                         r("scorreo").ToString, r("svendedor").ToString, Reemplazardecimales(r("smontorettax").ToString), r("sdaycredit").ToString,
                         r("sobserva").ToString, My_Formati(Reemplazardecimales(r("ssaldoa").ToString), DecTot, 1))
        Next
        lblcuenta.Text = db1.Rows.Count & " Proveedores"
        Return db1.Rows.Count
    End Function

    ''' <summary>
    ''' An id of "0" marks a new supplier, and btnguardar then inserts instead of updating.
    ''' </summary>
    Private Sub LimpiarProveedor()
        lblidprov.Text = "0"
        txtrif.Text = "" : txtnombre.Text = "" : txtdireccion.Text = "" : txttelefono.Text = ""
        txtcorreo.Text = "" : txtvendedor.Text = "" : txtretencion.Text = "0" : txtdiascredito.Text = "0" : txtobserva.Text = ""
    End Sub

    ''' <summary>
    ''' Copies columns 0 to 9 of the current row back into the editor by index, so it depends on the
    ''' column order set in ListarProveedores.
    ''' </summary>
    Private Sub MostrarFila()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        lblidprov.Text = db1.Item(0, r).Value
        txtrif.Text = db1.Item(1, r).Value
        txtnombre.Text = db1.Item(2, r).Value
        txtdireccion.Text = db1.Item(3, r).Value
        txttelefono.Text = db1.Item(4, r).Value
        txtcorreo.Text = db1.Item(5, r).Value
        txtvendedor.Text = db1.Item(6, r).Value
        txtretencion.Text = db1.Item(7, r).Value
        txtdiascredito.Text = db1.Item(8, r).Value
        txtobserva.Text = db1.Item(9, r).Value
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.Rows.Count = 0 Then Exit Sub
        MostrarFila()
    End Sub

    ''' <summary>
    ''' Each keystroke re-runs the query with the trimmed text.
    ''' </summary>
    Private Sub txtbuscar_TextChanged(sender As Object, e As EventArgs) Handles txtbuscar.TextChanged
        ListarProveedores(Trim(txtbuscar.Text))
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarProveedor()
        txtrif.Focus()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtrif.Text) = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("¡Debe indicar el RIF y el Nombre del Proveedor!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' Or evaluates both tests, so either bad value shows the same message.
        If Not IsNumeric(txtretencion.Text) Or Not IsNumeric(txtdiascredito.Text) Then
            MsgBox("¡El % de retención y los días de crédito deben ser números!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim Hecho As Boolean
        If Val(lblidprov.Text) = 0 Then
            ' New suppliers are created without a Seguro check. They take the fixed empty and zero
            ' values shown here and the date in Main.LblFecaja.
            Hecho = CrearProveedorNuevo(0, Trim(txtrif.Text).ToUpper, Trim(txtnombre.Text).ToUpper, txtobserva.Text, txtdireccion.Text, txttelefono.Text,
                                        txtcorreo.Text.ToLower, "", txtvendedor.Text, "", "", "", "", "", "", "", 0, CDbl(txtretencion.Text),
                                        CShort(Val(txtdiascredito.Text)), 0, 0, Main.LblFecaja.Text, 0)
        Else
            ' Only changes to an existing supplier need Seguro 62. When HRespA is False, nothing
            ' is written and the editor keeps its data.
            Seguro(62, "Modificar datos de proveedor " & lblidprov.Text)
            If HRespA = False Then Exit Sub
            ' RIF and name are upper-cased and email lower-cased, the same as on insert, so a
            ' value found by the search is stored in the same form.
            Hecho = CrearVariosParam("update proveedores set srif=@p0,snombre=@p1,sdireccion=@p2,stelefono=@p3,scorreo=@p4,svendedor=@p5," &
                                     "smontorettax=@p6,sdaycredit=@p7,sobserva=@p8 where sproid=@p9",
                                     "@p0", Trim(txtrif.Text).ToUpper, "@p1", Trim(txtnombre.Text).ToUpper, "@p2", txtdireccion.Text, "@p3", txttelefono.Text, "@p4", txtcorreo.Text.ToLower,
                                     "@p5", txtvendedor.Text, "@p6", CDbl(txtretencion.Text), "@p7", CInt(Val(txtdiascredito.Text)), "@p8", txtobserva.Text, "@p9", CInt(Val(lblidprov.Text)))
        End If
        ' On success the editor is cleared and the list refreshed with the current search text. On
        ' failure the inputs are kept for another try.
        If Hecho Then
            MsgBox("¡Proveedor guardado satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
            LimpiarProveedor()
            ListarProveedores(Trim(txtbuscar.Text))
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Proveedores")
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

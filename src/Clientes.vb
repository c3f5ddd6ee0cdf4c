''' <summary>
''' Ficha de clientes (tabla clientes), abierta por Seguridad 51. Un cliente nuevo se crea con
''' CrearClienteNuevo; cambiar los datos de uno existente pide Seguro 5 "Modificar datos del Cliente".
''' </summary>
Public Class Clientes

    Private Sub Clientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        ' A lblidcl of "0" marks the form as a new client; btnguardar_Click chooses between insert
        ' and update from it.
        LimpiarCliente()
        ListarClientes("")
    End Sub

    Private Sub Clientes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarClientes(ByVal nbuscar As String) As Integer
        db1.Rows.Clear()
        ' Prefix search on name or RIF, so "JU" matches names or RIFs that start with "JU"; an
        ' empty filter lists every client.
        Dim Tb As DataTable = DatosVentana.Tabla("select cid,crif,cnombre,cdireccion,ctelefono,ccorreo,cobservaciones,ciafavor from clientes " &
                                                 "where cnombre like @p0 or crif like @p0 order by cnombre asc", nbuscar & "%")
        For Each r As DataRow In Tb.Rows
            ' Column 7 shows ciafavor, passed through Reemplazardecimales and formatted with
            ' DecTot decimals; it is for display only, and MostrarFila does not copy it.
            db1.Rows.Add(r("cid").ToString, r("crif").ToString, r("cnombre").ToString, r("cdireccion").ToString, r("ctelefono").ToString,
                         r("ccorreo").ToString, r("cobservaciones").ToString, My_Formati(Reemplazardecimales(r("ciafavor").ToString), DecTot, 1))
        Next
        lblcuenta.Text = db1.Rows.Count & " Clientes"
        Return db1.Rows.Count
    End Function

    Private Sub LimpiarCliente()
        lblidcl.Text = "0"
        txtrif.Text = "" : txtnombre.Text = "" : txtdireccion.Text = ""
        txttelefono.Text = "" : txtcorreo.Text = "" : txtobserva.Text = ""
    End Sub

    Private Sub MostrarFila()
        ' Copies columns 0 to 6 of the current row into the editors, including the id that
        ' switches saving to update mode.
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        lblidcl.Text = db1.Item(0, r).Value
        txtrif.Text = db1.Item(1, r).Value
        txtnombre.Text = db1.Item(2, r).Value
        txtdireccion.Text = db1.Item(3, r).Value
        txttelefono.Text = db1.Item(4, r).Value
        txtcorreo.Text = db1.Item(5, r).Value
        txtobserva.Text = db1.Item(6, r).Value
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.Rows.Count = 0 Then Exit Sub
        MostrarFila()
    End Sub

    Private Sub txtbuscar_TextChanged(sender As Object, e As EventArgs) Handles txtbuscar.TextChanged
        ' Every keystroke runs the query again with the trimmed text.
        ListarClientes(Trim(txtbuscar.Text))
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarCliente()
        txtrif.Focus()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        ' RIF and name are required; both are stored trimmed and in upper case, and the e-mail in
        ' lower case.
        If Trim(txtrif.Text) = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("¡Debe indicar el RIF / Cédula y el Nombre del Cliente!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim Hecho As Boolean
        If Val(lblidcl.Text) = 0 Then
            ' A new client goes through CrearClienteNuevo with the typed fields, Main's cash date,
            ' and zeros or blanks for every other parameter.
            Hecho = CrearClienteNuevo(0, Trim(txtrif.Text).ToUpper, Trim(txtnombre.Text).ToUpper, txtdireccion.Text, "", "", "", txttelefono.Text, txtcorreo.Text.ToLower,
                                      txtobserva.Text, 1, 0, "", "", 0, 0, 0, 0, Main.LblFecaja.Text, "", "", "", "", 0, 0, 0, 0, 0, 0, 0, 0, "", "")
        Else
            ' Changing an existing client needs Seguro 5 authorization; without it nothing is
            ' written.
            Seguro(5, "Modificar datos del Cliente " & lblidcl.Text)
            If HRespA = False Then Exit Sub
            ' Only the six form fields are updated, so other columns such as ciafavor keep their
            ' values.
            Hecho = CrearVariosParam("update clientes set crif=@p0,cnombre=@p1,cdireccion=@p2,ctelefono=@p3,ccorreo=@p4,cobservaciones=@p5 where cid=@p6",
                                     "@p0", Trim(txtrif.Text).ToUpper, "@p1", Trim(txtnombre.Text).ToUpper, "@p2", txtdireccion.Text, "@p3", txttelefono.Text, "@p4", txtcorreo.Text.ToLower,
                                     "@p5", txtobserva.Text, "@p6", CInt(Val(lblidcl.Text)))
        End If
        If Hecho Then
            MsgBox("¡Cliente guardado satisfactoriamente!", MsgBoxStyle.Information, "Clientes")
            ' After a successful save the form returns to new-client mode and the list is reloaded
            ' with the current search text.
            LimpiarCliente()
            ListarClientes(Trim(txtbuscar.Text))
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Clientes")
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

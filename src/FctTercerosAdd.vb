''' <summary>
''' Lets the user pick a third party from the clientes table and hands it to the Pago window.
''' Loading the form fills the name list. Pressing Enter in the RIF box, pressing the search button,
''' or choosing a name while the list has focus runs BuscarTercero, which fills the id, RIF and name
''' fields. Aceptar requires both texts and passes them uppercased, with the id (0 when nothing
''' matched), to Pago.ImplementarMarcasTerceros, then shows Pago's third-party panel.
''' </summary>
Public Class FctTercerosAdd

    Private Sub FctTercerosAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbNombre.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select cnombre from clientes order by cnombre asc").Rows
            CmbNombre.Items.Add(r("cnombre").ToString.ToUpper)
        Next
    End Sub

    ''' <summary>
    ''' Busca el tercero en clientes por RIF (porRif True) o por nombre y llena los campos.
    ''' </summary>
    Private Sub BuscarTercero(ByVal bfind As String, ByVal porRif As Boolean)
        ' Empty input returns at once, leaving all fields as they are.
        If bfind = "" Then Exit Sub
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        If porRif Then
            ' Dashes and dots are stripped on both sides, so a typed "J-12345678-9" matches a
            ' stored "J123456789".
            MyCommand.CommandText = "select cid,crif,cnombre from clientes where replace(replace(crif,'-',''),'.','')=@bfind"
            MyCommand.Parameters.AddWithValue("@bfind", Replace(Replace(Trim(bfind), "-", ""), ".", ""))
        Else
            MyCommand.CommandText = "select cid,crif,cnombre from clientes where cnombre=@bfind"
            MyCommand.Parameters.AddWithValue("@bfind", Trim(bfind))
        End If
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ' Only the first match is used. An id of 0 marks no match, and Aceptar still
                ' passes that 0 along.
                lblidcl.Text = Val(MyData.Rows(0).Item("cid").ToString)
                txtrif.Text = MyData.Rows(0).Item("crif").ToString.ToUpper
                CmbNombre.Text = MyData.Rows(0).Item("cnombre").ToString.ToUpper
            Else
                lblidcl.Text = 0
            End If
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            BuscarTercero(txtrif.Text, True)
            CmbNombre.Focus()
        End If
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        BuscarTercero(txtrif.Text, True)
    End Sub

    Private Sub CmbNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNombre.SelectedIndexChanged
        ' Changes made while the list lacks focus, such as BuscarTercero setting CmbNombre.Text,
        ' do not start another lookup.
        If CmbNombre.Focused = False Then Exit Sub
        BuscarTercero(CmbNombre.Text, False)
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Trim(txtrif.Text) = "" Or Trim(CmbNombre.Text) = "" Then
            MsgBox("¡Debe indicar el RIF y el Nombre del tercero!", MsgBoxStyle.Exclamation, "Facturación a Terceros")
            Exit Sub
        End If
        Pago.ImplementarMarcasTerceros(True, Trim(CmbNombre.Text).ToUpper, Trim(txtrif.Text).ToUpper, CInt(Val(lblidcl.Text)))
        Pago.PnlTerceros.Visible = True
        Pago.PnlTerceros.BringToFront()
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub FctTercerosAdd_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means the next use of FctTercerosAdd gets a new form with a freshly
        ' loaded list.
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Lists the expense accounts in the cucontable table in a grid and lets the user create, rename or
''' delete them. Clicking the grid stores the row index in slrow, and a double-click either sends
''' the description back to Gastos.cmbgastos when Label3 shows the selection prompt, or copies the
''' row into the edit tab. tlnuevo and tleditar set editar to 0 or 1 and unlock the text box, and
''' tlsave then runs an INSERT or an UPDATE to match. While tlsave is enabled, the new, edit and
''' delete buttons do nothing, and ListarGastos reloads the grid after each save or delete.
''' </summary>
Public Class CuentaCont

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Close raises FormClosing, which refreshes Gastos and also queues a Dispose.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CuentaCont_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Gastos refreshes its account list only when this form was opened under the listing
        ' title.
        If Me.Text = "Listado de Cuentas y Gastos Empresariales" Then
            Gastos.ListadodeCuentas()
        End If
        ' Disposed once the click that closed it is done: the grid still handles that click.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
    End Sub

    Private Sub CuentaCont_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty filter takes the branch that lists every account.
        ListarGastos("")
    End Sub

    Private Function SqlTexto(valor As String) As String
        ' Nothing becomes an empty string; otherwise quotes and backslashes are doubled, so d'a\x
        ' becomes d''a\\x inside the SQL literal.
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub ListarGastos(dinu As String)
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Sub
        ' Columns are rebuilt on each call, and laccion1 reads cells by these positions: 0 id, 1
        ' description, 2 sub.
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Descripción")
        db1.Columns.Add(2, "Sub")
        db1.Columns(0).Width = 50
        db1.Columns(1).Width = 200
        db1.Columns(2).Width = 40
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            If dinu = "" Then
                MyCommand.CommandText = "select ccid,ccdescribe,ccsub,ccfecha from cucontable order by ccdescribe asc;"
            Else
                ' This is a prefix match, so a filter of "ca" lists only descriptions that start
                ' with "ca".
                MyCommand.CommandText = "select ccid,ccdescribe,ccsub,ccfecha from cucontable where ccdescribe like '" & SqlTexto(dinu) & "%' order by ccdescribe asc;"
            End If
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                db1.Rows.Clear()
                lblsumalist.Text = "No se han definido Cuentas"
            Else
                db1.Rows.Clear()
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' ccfecha is fetched but not shown, and the description and sub values appear
                    ' upper-cased.
                    db1.Rows.Add(MyData.Rows(i)("ccid").ToString, MyData.Rows(i)("ccdescribe").ToString.ToUpper, MyData.Rows(i)("ccsub").ToString.ToUpper)
                Next
                lblsumalist.Text = db1.RowCount
            End If

            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
        Catch ex As Exception
            lblsumalist.Text = "Error en Listados"
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        ' Both click handlers record the clicked row so that laccion1 reads the row the user last
        ' chose.
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' 0 makes the next save insert, and 1 makes it update the row whose id is in Lblid.
    ''' </summary>
    Dim editar As Short
    Dim slrow As Integer

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub

    Private Sub laccion1()
        If Label3.Text = "Seleccione la Cuenta Aplicable" Then
            Gastos.cmbgastos.Text = db1.Item(1, slrow).Value
            ' Setting DialogResult ends the dialog, which hands control back to the caller that is
            ' waiting for the chosen account.
            Me.DialogResult = DialogResult.OK
        Else
            tleditar.Enabled = True
            tleliminar.Enabled = True
            Lblid.Text = db1.Item(0, slrow).Value
            txtgasto.Text = db1.Item(1, slrow).Value
            lblgrupo.Text = db1.Item(2, slrow).Value
            TabControl1.SelectTab(1)
        End If
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tlnuevo_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        ' An enabled tlsave means an edit is pending, so a new record cannot be started over it.
        If tlsave.Enabled = True Then Exit Sub
        editar = 0
        db1.Enabled = False
        txtgasto.ReadOnly = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        txtgasto.Text = ""
        ' An id of 0 marks "no record", and tleliminar refuses to delete when the id is 0.
        Lblid.Text = 0
        lblgrupo.Text = 0
        txtgasto.Focus()
    End Sub

    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        If editar = 0 Then
            ' New accounts always get ccsub 0 and take their date from the text of Main.LblFecaja.
            If CrearVarios("INSERT INTO cucontable(ccdescribe,ccsub,ccfecha) VALUES('" & SqlTexto(txtgasto.Text) & "',0,'" & Main.LblFecaja.Text & "');", 0) Then
                MsgBox("¡Cuenta Creada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            End If
        Else
            ' Val converts the id text to a number, so "12" becomes 12 in the WHERE clause.
            If CrearVarios("UPDATE cucontable SET ccdescribe ='" & SqlTexto(txtgasto.Text) & "',ccsub=0,ccfecha='" & Main.LblFecaja.Text & "' where ccid =" & Val(Lblid.Text) & ";", 0) Then
                MsgBox("¡Cuenta Modificada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            End If
        End If
        txtgasto.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
        ' Fields are cleared and the grid reloaded whether or not the statement succeeded.
        LClear()
        ListarGastos("")
    End Sub

    Private Sub tleditar_Click(sender As Object, e As EventArgs) Handles tleditar.Click
        If tlsave.Enabled = True Then Exit Sub
        editar = 1
        tlsave.Enabled = True
        tlcancel.Enabled = True
        db1.Enabled = False
        txtgasto.ReadOnly = False
        txtgasto.Focus()
    End Sub

    Private Sub tleliminar_Click(sender As Object, e As EventArgs) Handles tleliminar.Click
        Dim r As Short
        If tlsave.Enabled = True Then Exit Sub
        If Val(Lblid.Text) = 0 Then Exit Sub
        r = MsgBox("¿Desea eliminar este Cuenta? " & vbNewLine & txtgasto.Text & "-" & Lblid.Text, vbQuestion + vbYesNo, "Eliminar Cuenta")
        ' MsgBox returns the button pressed, so a No answer stops the delete before any SQL runs.
        If r = vbNo Then Exit Sub

        ' The controls and the grid are reset only when the delete reports success.
        If CrearVarios("DELETE FROM CUCONTABLE WHERE CCID='" & Val(Lblid.Text) & "';", 0) Then
            MsgBox("¡Cuenta eliminada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            LClear()
            db1.Enabled = True
            tleditar.Enabled = False
            tleliminar.Enabled = False
            ListarGastos("")
        End If
    End Sub

    Private Sub LClear()
        txtgasto.Text = ""
        Lblid.Text = 0
        lblgrupo.Text = 0
    End Sub

    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        ' Cancel locks the text box again but keeps the loaded values, and it leaves editar as it
        ' was until the next new or edit click.
        txtgasto.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
    End Sub
End Class

''' <summary>
''' Search list of students, guardians or clients. lp1 says what is searched ("Busqueda de
''' Alumnos", "... de Representantes", "... de Clientes"); chkopcion says where the pick goes:
''' "... en Alumnos 2" (AlumnosAll: the student, or the guardian as father), "... en Alumnos 3"
''' (AlumnosAll: the guardian as mother), "... a Alumnos F1" (AlumnosAll: who the invoice is made
''' out to), "... en Representantes", "... en Periodos" (ControlPagosPerid), "... a Nuevo Pago"
''' (Pago). The "Listado de ..." captions of Main only list. With chkopcion cleared the pick is
''' not handed over.
''' </summary>
Public Class listaAlumnos

    Private Sub listaAlumnos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        Me.Text = lp1.Text
        If Microsoft.VisualBasic.Left(chkopcion.Text, 7) = "Listado" Then
            chkopcion.Checked = False
            chkopcion.Enabled = False
            btnseleccionar.Visible = False
        End If
        If lp1.Text = "Busqueda de Alumnos" Then
            Column5.HeaderText = "Grado"
        Else
            Column5.HeaderText = "E-mail"
        End If
        Buscar(TextBox1.Text)
    End Sub

    Private Sub listaAlumnos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    Private Sub listaAlumnos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Lists the rows whose name or cédula contains bfind, or whose id is bfind.
    ''' </summary>
    Friend Function Buscar(ByVal bfind As String) As Integer
        db1.Rows.Clear()
        Dim sql As String
        If lp1.Text = "Busqueda de Representantes" Then
            sql = "select rid as id,rnombre as nombre,rrif as rif,rtel as tel,remail as otro from representantes where rnombre like @p0 or rrif like @p0 or rid=@p1 order by rnombre asc;"
        ElseIf lp1.Text = "Busqueda de Clientes" Then
            sql = "select cid as id,cnombre as nombre,crif as rif,ctelefono as tel,ccorreo as otro from clientes where cnombre like @p0 or crif like @p0 or cid=@p1 order by cnombre asc;"
        Else
            sql = "select aid as id,anombre as nombre,arif as rif,atel as tel,agrado as otro from alumnos where anombre like @p0 or arif like @p0 or aid=@p1 order by anombre asc;"
        End If
        For Each r As DataRow In DatosVentana.Tabla(sql, "%" & Trim(bfind) & "%", CInt(Val(bfind))).Rows
            db1.Rows.Add(r("id").ToString, r("nombre").ToString, r("rif").ToString, r("tel").ToString, r("otro").ToString)
        Next
        lblcuenta.Text = db1.Rows.Count & " Registros Encontrados"
        Return db1.Rows.Count
    End Function

    ''' <summary>
    ''' Hands the selected row to the caller named by chkopcion and closes the list.
    ''' </summary>
    Private Sub Seleccionar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        If chkopcion.Checked = False Then Exit Sub
        Dim r As Integer = db1.CurrentRow.Index
        Dim lid As String = db1.Item(0, r).Value
        Dim lnombre As String = db1.Item(1, r).Value
        Dim lrif As String = db1.Item(2, r).Value
        Select Case chkopcion.Text
            Case "Agregar Resultados en Alumnos 2"
                If lp1.Text = "Busqueda de Alumnos" Then
                    AlumnosAll.FindAlumnos(lid, 0)
                Else
                    AlumnosAll.FindPapa(lid, 0)
                End If
            Case "Agregar Resultados en Alumnos 3"
                AlumnosAll.FindMama(lid, 0)
            Case "Agregar Resultados a Alumnos F1"
                AlumnosAll.lf1.Text = lrif
                AlumnosAll.lf11.Text = lnombre
            Case "Agregar Resultados en Representantes"
                Representantes.FindRepresenta(lid, 0)
            Case "Agregar Resultados en Periodos"
                ControlPagosPerid.BuscarAlumno(lid, 0)
            Case "Agregar Resultados a Nuevo Pago"
                Pago.TxtRif.Text = lrif
                Pago.BuscarQuienfacturar(lrif, True, Pago.cmbfacturaA.Text)
            Case Else
                Exit Sub
        End Select
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            Buscar(TextBox1.Text)
            If db1.Rows.Count > 0 Then db1.Focus()
        End If
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        Buscar(TextBox1.Text)
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        Seleccionar()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Seleccionar()
        End If
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

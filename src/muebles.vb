''' <summary>
''' Inventario de equipos y mobiliario (Avanzados › Costos, Seguro 91) en la tabla fmoviliario: costo
''' de adquisición (zcosto) y costo real (zcostoreal). Modificar un equipo pide Seguro 89 y eliminarlo
''' Seguro 90.
''' </summary>
Public Class muebles

    ''' <summary>
    ''' Clearing the editor first sets lblid to "0", so a Save pressed before any row is picked
    ''' inserts a new item instead of updating one.
    ''' </summary>
    Private Sub muebles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        LimpiarEquipo()
        ListarEquipos()
    End Sub

    Private Sub muebles_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from fmoviliario, sorted by description, and adds up both cost columns as
    ''' it goes. For example, rows costing 100 and 50 with real costs 90 and 40 give "Total 150 /
    ''' Real 130". It returns the number of rows shown.
    ''' </summary>
    Friend Function ListarEquipos() As Integer
        db1.Rows.Clear()
        Dim Costo As Double = 0, Real As Double = 0
        For Each r As DataRow In DatosVentana.Tabla("select zid,zdescribe,zcosto,zcostoreal from fmoviliario order by zdescribe").Rows
            ' The totals add the raw column values, not the formatted text placed in the grid.
            Costo += CDbl(r("zcosto")) : Real += CDbl(r("zcostoreal"))
            ' The grid columns are, in order, id, description, cost and real cost. db1_CellClick
            ' reads them back by the indexes 0 to 3.
            db1.Rows.Add(r("zid").ToString, r("zdescribe").ToString, My_Formati(CDbl(r("zcosto")), DecTot, 0), My_Formati(CDbl(r("zcostoreal")), DecTot, 0))
        Next
        lbltotal.Text = "Total " & My_Formati(Costo, DecTot, 1) & " / Real " & My_Formati(Real, DecTot, 1)
        Return db1.Rows.Count
    End Function

    ''' <summary>
    ''' An id of "0" means the editor holds a new item. Both btnguardar and btneliminar branch on
    ''' Val(lblid.Text) = 0.
    ''' </summary>
    Private Sub LimpiarEquipo()
        lblid.Text = "0" : txtdescripcion.Text = "" : txtcosto.Text = "0" : txtcostoreal.Text = "0"
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim f As Integer = db1.CurrentRow.Index
        ' The cost boxes receive the formatted grid text, so Save works only while that text still
        ' passes IsNumeric.
        lblid.Text = db1.Item(0, f).Value : txtdescripcion.Text = db1.Item(1, f).Value
        txtcosto.Text = db1.Item(2, f).Value : txtcostoreal.Text = db1.Item(3, f).Value
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarEquipo()
        txtdescripcion.Focus()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtdescripcion.Text) = "" Or Not IsNumeric(txtcosto.Text) Or Not IsNumeric(txtcostoreal.Text) Then
            MsgBox("¡Indique la descripción y los costos del equipo!", MsgBoxStyle.Exclamation, "Equipos y Mobiliario")
            Exit Sub
        End If
        Dim Hecho As Boolean
        ' A new item is inserted without calling Seguro, with its description trimmed and
        ' upper-cased.
        If Val(lblid.Text) = 0 Then
            Hecho = CrearVariosParam("insert into fmoviliario(zdescribe,zcosto,zcostoreal) values(@p0,@p1,@p2)", "@p0", Trim(txtdescripcion.Text).ToUpper,
                                     "@p1", CDbl(txtcosto.Text), "@p2", CDbl(txtcostoreal.Text))
        Else
            ' Only changes to an existing item go through Seguro 89. When HRespA is False
            ' afterwards, nothing is written and the editor keeps its values.
            Seguro(89, "Modificar datos de Equipo de Mobiliario " & lblid.Text)
            If HRespA = False Then Exit Sub
            Hecho = CrearVariosParam("update fmoviliario set zdescribe=@p0,zcosto=@p1,zcostoreal=@p2 where zid=@p3", "@p0", Trim(txtdescripcion.Text).ToUpper,
                                     "@p1", CDbl(txtcosto.Text), "@p2", CDbl(txtcostoreal.Text), "@p3", CInt(Val(lblid.Text)))
        End If
        ' Whether or not the write succeeded, the editor is cleared and the list reloaded.
        If Not Hecho Then MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Equipos y Mobiliario")
        LimpiarEquipo()
        ListarEquipos()
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        ' With no item selected the button does nothing. Answering No to the question or being
        ' refused by Seguro 90 leaves both the row and the editor untouched.
        If Val(lblid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar el equipo " & txtdescripcion.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Equipos y Mobiliario") = MsgBoxResult.No Then Exit Sub
        Seguro(90, "Eliminar datos de Equipo de Mobiliario " & lblid.Text)
        If HRespA = False Then Exit Sub
        CrearVariosParam("delete from fmoviliario where zid=@p0", "@p0", CInt(Val(lblid.Text)))
        LimpiarEquipo()
        ListarEquipos()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

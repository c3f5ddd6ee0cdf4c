''' <summary>
''' Valores acumulados de caja chica (Día, Seguro 110): los fondos de cada caja o usuario en fondocaja
''' (nfondomov1 local, 2 y 3 en las otras monedas; "Caja Unica" es la fila sin usuario). Marca los que
''' pasan el máximo con CheckCajaMaximot y suma todos con TraerSaldoCajaChicaTodos. Cambiar un fondo
''' pide Seguro 101 "Modificar Saldos de Efectivo" y dejarlos en cero Seguro 109.
''' </summary>
Public Class CajaChica

    Private Sub CajaChica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        ' The three currency names label both the editor fields and grid columns 1 to 3, which
        ' match nfondomov1 to nfondomov3.
        lblmoneda1.Text = DevMonedaSTR(0) : lblmoneda2.Text = DevMonedaSTR(1) : lblmoneda3.Text = DevMonedaSTR(2)
        db1.Columns(1).HeaderText = DevMonedaSTR(0) : db1.Columns(2).HeaderText = DevMonedaSTR(1) : db1.Columns(3).HeaderText = DevMonedaSTR(2)
        cmbusuario.Items.Clear()
        ' 'Caja Unica' is listed first and stands for the fondocaja row with an empty nusuario;
        ' Usuario() maps it back.
        cmbusuario.Items.Add("Caja Unica")
        For Each r As DataRow In DatosVentana.Tabla("select usuario from usuarios order by usuario").Rows
            cmbusuario.Items.Add(r("usuario").ToString)
        Next
        ListarFondos()
    End Sub

    Private Sub CajaChica_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarFondos() As Integer
        db1.Rows.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select nusuario,nfondomov1,nfondomov2,nfondomov3 from fondocaja order by nusuario").Rows
            ' An empty user is shown as 'Caja Unica', and CheckCajaMaximot receives that display
            ' name.
            Dim Caja As String = If(r("nusuario").ToString = "", "Caja Unica", r("nusuario").ToString)
            db1.Rows.Add(Caja, My_Formati(CDbl(r("nfondomov1")), DecTot, 1), My_Formati(CDbl(r("nfondomov2")), DecTot, 1), My_Formati(CDbl(r("nfondomov3")), DecTot, 1),
                         If(CheckCajaMaximot(Caja), "Excede el máximo permitido", ""))
        Next
        ' TraerSaldoCajaChicaTodos returns the three currency totals joined by '|'; with fewer
        ' than three parts the label keeps its previous text.
        Dim Tot() As String = Split(TraerSaldoCajaChicaTodos(), "|")
        If UBound(Tot) >= 2 Then
            lbltotales.Text = "Total: " & DevMonedaSTR(0) & " " & My_Formati(CDbl(Tot(0)), DecTot, 1) & "   " & DevMonedaSTR(1) & " " & My_Formati(CDbl(Tot(1)), DecTot, 1) &
                              "   " & DevMonedaSTR(2) & " " & My_Formati(CDbl(Tot(2)), DecTot, 1)
        End If
        Return db1.Rows.Count
    End Function

    Private Function Usuario() As String
        Dim u As String = Trim(cmbusuario.Text)
        ' Maps the display name back to the empty key, so saving 'Caja Unica' writes the row whose
        ' nusuario is empty.
        If u = "Caja Unica" Then u = ""
        Return u
    End Function

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim f As Integer = db1.CurrentRow.Index
        ' Loads the clicked row into the editors; the formatted amounts go through CDbl before
        ' they are shown.
        cmbusuario.Text = db1.Item(0, f).Value
        txtfondo1.Text = CDbl(db1.Item(1, f).Value) : txtfondo2.Text = CDbl(db1.Item(2, f).Value) : txtfondo3.Text = CDbl(db1.Item(3, f).Value)
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(cmbusuario.Text) = "" Or Not IsNumeric(txtfondo1.Text) Or Not IsNumeric(txtfondo2.Text) Or Not IsNumeric(txtfondo3.Text) Then
            MsgBox("¡Indique la caja y los montos de sus fondos!", MsgBoxStyle.Exclamation, "Caja Chica")
            Exit Sub
        End If
        ' Seguro sets HRespA, and the write happens only when it comes back True.
        Seguro(101, "Modificar Saldos de Efectivo de " & cmbusuario.Text)
        If HRespA = False Then Exit Sub
        ' Insert or overwrite: a cash box without a row gets one, and when the insert hits a
        ' duplicate key the three funds are replaced, not added to.
        If Not CrearVariosParam("insert into fondocaja(nusuario,nfondomov1,nfondomov2,nfondomov3) values(@p0,@p1,@p2,@p3) " &
                                "on duplicate key update nfondomov1=@p1,nfondomov2=@p2,nfondomov3=@p3", "@p0", Usuario(),
                                "@p1", CDbl(txtfondo1.Text), "@p2", CDbl(txtfondo2.Text), "@p3", CDbl(txtfondo3.Text)) Then
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, "Caja Chica")
        End If
        ListarFondos()
    End Sub

    Private Sub btnlimpiar_Click(sender As Object, e As EventArgs) Handles btnlimpiar.Click
        ' The Yes/No question comes before the Seguro check, so answering No never asks for
        ' authorization.
        If MsgBox("¿Desea dejar en cero los fondos acumulados de todas las cajas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Caja Chica") = MsgBoxResult.No Then Exit Sub
        Seguro(109, "Limpiar saldo de cuentas de valores acumulados")
        If HRespA = False Then Exit Sub
        ' The update has no WHERE clause, so every cash box, Caja Unica included, is set to zero;
        ' the result is not checked and the list is reloaded either way.
        CrearVariosParam("update fondocaja set nfondomov1=0,nfondomov2=0,nfondomov3=0")
        ListarFondos()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Cuentas por cobrar y por pagar (menú Cuentas). PreparaEntornodeCuentas elige el libro: 0 las
''' cuentas por cobrar a clientes (deudacustomerlist con lidtipodeuda 0, las ventas a crédito),
''' 1 las cuentas por pagar a clientes (lidtipodeuda 1) y 2 las cuentas por pagar a proveedores
''' (deudasupplierlist); nidcliente limita a un cliente o proveedor y nbuscar al nombre que empieza así.
''' </summary>
Public Class Cuenta
    ''' <summary>
    ''' TipoCuenta and IdCuenta are set only by PreparaEntornodeCuentas and are read by every later
    ''' ListarCuentas call, including the Enter search, so the form must be prepared before it lists
    ''' anything.
    ''' </summary>
    Private TipoCuenta As Integer = 0
    Private IdCuenta As Integer = 0

    Friend Sub PreparaEntornodeCuentas(ByVal ntipo As Integer, ByVal nidcliente As Integer, ByVal nbuscar As String, ByVal nx As Integer, ByVal ny As Integer)
        TipoCuenta = ntipo
        IdCuenta = nidcliente
        Select Case ntipo
            Case 0 : Me.Text = "Cuentas por cobrar a clientes"
            Case 1 : Me.Text = "Cuentas por pagar a clientes"
            Case Else : Me.Text = "Cuentas por pagar a proveedores"
        End Select
        lp1.Text = Me.Text
        txtbuscar.Text = nbuscar
        ListarCuentas()
    End Sub

    Private Sub Cuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
    End Sub

    Private Sub Cuenta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Friend Function ListarCuentas() As Integer
        db1.Rows.Clear()
        Dim Sql As String
        ' Only documents whose balance, rounded to 2 decimals, is above zero are listed. The left
        ' joins keep documents with no matching customer or supplier row, whose name then compares
        ' as empty.
        If TipoCuenta = 2 Then
            Sql = "select d.lyo,d.lidcliente,p.snombre as nombre,d.ldocnumber,d.lfecha,d.lfechavence,d.ltotaldeuda,d.ltotalpagado from deudasupplierlist d " &
                  "left join proveedores p on p.sproid=d.lidcliente where round(d.ltotaldeuda-d.ltotalpagado,2)>0 and ifnull(p.snombre,'') like @p0"
        Else
            Sql = "select d.lyo,d.lidcliente,c.cnombre as nombre,d.ldocnumber,d.lfecha,d.lfechavence,d.ltotaldeuda,d.ltotalpagado from deudacustomerlist d " &
                  "left join clientes c on c.cid=d.lidcliente where round(d.ltotaldeuda-d.ltotalpagado,2)>0 and d.lidtipodeuda=@p1 and ifnull(c.cnombre,'') like @p0"
        End If
        ' An id of 0 or less lists every customer or supplier.
        If IdCuenta > 0 Then Sql &= " and d.lidcliente=@p2"
        Dim Total As Double = 0
        ' The search text gets "%" appended, so "Ana" matches names starting with Ana and an empty
        ' box matches every name.
        For Each r As DataRow In DatosVentana.Tabla(Sql & " order by d.lfechavence asc", Trim(txtbuscar.Text) & "%", TipoCuenta, IdCuenta).Rows
            ' The balance is debt minus paid. For example, 100 owed with 40 paid gives 60, which
            ' is added to the total shown in lbltotal.
            Dim Saldo As Double = CDbl(r("ltotaldeuda")) - CDbl(r("ltotalpagado"))
            Total += Saldo
            db1.Rows.Add(r("lyo").ToString, r("lidcliente").ToString, r("nombre").ToString, r("ldocnumber").ToString, CDate(r("lfecha")).ToShortDateString,
                         CDate(r("lfechavence")).ToShortDateString, My_Formati(CDbl(r("ltotaldeuda")), DecTot, 1), My_Formati(CDbl(r("ltotalpagado")), DecTot, 1),
                         My_Formati(Saldo, DecTot, 1))
        Next
        lblcuenta.Text = db1.Rows.Count & " Documentos"
        lbltotal.Text = My_Formati(Total, DecTot, 1)
        ' The returned count equals the number of rows added to db1, since the grid was cleared
        ' first.
        Return db1.Rows.Count
    End Function

    Private Sub txtbuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbuscar.KeyDown
        If e.KeyCode = Keys.Enter Then ListarCuentas()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

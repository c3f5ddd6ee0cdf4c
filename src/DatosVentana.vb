Imports MySql.Data.MySqlClient

''' <summary>
''' Consultas SELECT con parámetros (@p0, @p1 ...) de las ventanas de Main (Clientes, proveedor, Gastos,
''' Bancos, usuariosf ...) sobre la conexión compartida: ConectaLe, MyCommand, MyAdapter, CN_Close.
''' Sus INSERT/UPDATE/DELETE van por CrearVariosParam.
''' </summary>
Friend NotInheritable Class DatosVentana

    ''' <summary>
    ''' Filas del SELECT; una tabla vacía si no hay conexión o la consulta falla.
    ''' </summary>
    Friend Shared Function Tabla(ByVal sql As String, ParamArray valores() As Object) As DataTable
        Dim resultado As New DataTable
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Return resultado
        Try
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            For i As Integer = 0 To UBound(valores)
                MyCommand.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            MyCommand.CommandText = sql
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(resultado)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Consultando datos")
        Finally
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
        Return resultado
    End Function
End Class

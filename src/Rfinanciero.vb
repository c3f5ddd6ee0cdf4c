Imports MySql.Data.MySqlClient

''' <summary>
''' Money received and paid by payment medium (ispagos with fmediospagos). Dbcaja lists each
''' payment (1 medio, 2 moneda, 3 monto en el medio, 9 monto en Mone, 20 referencia); DbTotalMedios
''' adds them up by medium (1 medio, 2 total en el medio, 3 total en Mone). SetDatosIniciales loads
''' at once, so Espreports reads the grids without showing the window. LblExplicaMedioFiltro.Tag
''' holds the medium code chosen in MediosPagosAdd (action 6); 0 = every medium.
''' </summary>
Public Class Rfinanciero
    Private mUsuario As String = ""

    Public Sub New()
        InitializeComponent()
        ' Tag 0 means every medium. Cargar reads the Tag through Val, so any non-numeric value
        ' also counts as every medium.
        LblExplicaMedioFiltro.Tag = 0
        ' The order of these 21 headers must match the order of the values in Dbcaja.Rows.Add in
        ' Cargar, indexes 0 to 20.
        Dim cols() As String = {"Fecha", "Medio de Pago", "Moneda", "Monto Medio", "Tasa", "Documento", "Pedido", "Categoría", "Ingreso/Egreso", "Monto " & Mone.ToString,
            "Usuario", "Equipo", "Hora", "Banco", "Fecha Ref.", "Detalle A", "Detalle B", "Teléfono", "Cuotas", "IGTF", "Referencia"}
        Dbcaja.Columns.Clear()
        For i As Integer = 0 To cols.Length - 1
            Dbcaja.Columns.Add(CStr(i), cols(i))
        Next
        Dbcaja.Columns(1).Width = 200
        Dbcaja.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbTotalMedios.Columns.Clear()
        DbTotalMedios.Columns.Add("0", "#")
        DbTotalMedios.Columns.Add("1", "Medio de Pago")
        DbTotalMedios.Columns.Add("2", "Total Medio")
        DbTotalMedios.Columns.Add("3", "Total " & Mone.ToString)
        DbTotalMedios.Columns(1).Width = 250
        DbTotalMedios.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbTotalMedios.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Sets the range and loads it. nusuario other than "" keeps that operator's payments. nequipo
    ''' and the numeric and Boolean arguments of the callers do not change what is loaded.
    ''' </summary>
    Public Sub SetDatosIniciales(ByVal nusuario As String, ByVal nequipo As String, ByVal fecha1 As String, ByVal fecha2 As String, ByVal titulo As String, ByVal n1 As Integer, ByVal n2 As Integer, ByVal n3 As Integer, ByVal b1 As Boolean, ByVal desdeCorreo As Boolean)
        ' A date string that is not a valid date leaves the picker at its current value. The load
        ' then uses whatever range is shown.
        Me.Text = titulo
        mUsuario = nusuario
        If IsDate(fecha1) Then date1.Value = CDate(fecha1)
        If IsDate(fecha2) Then date2.Value = CDate(fecha2)
        Cargar()
    End Sub

    Friend Function Cargar() As Boolean
        ' Both grids are cleared before connecting, so a failed connection or query leaves them
        ' empty and returns False.
        Dbcaja.Rows.Clear()
        DbTotalMedios.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim dt As New DataTable
        Try
            ' Only payments tied to an order (sidped greater than 0) are read. The picker values
            ' are passed as dates only, without time.
            Dim sql As String = "select i.*, m.mpnombre from ispagos i left join fmediospagos m on m.mpidcode=i.sidvinccpay where i.sidped>0 and i.sdatepayme between @d1 and @d2"
            Dim cmd As New MySqlCommand()
            cmd.Connection = CoN
            cmd.Parameters.AddWithValue("@d1", date1.Value.Date)
            cmd.Parameters.AddWithValue("@d2", date2.Value.Date)
            If Val(CStr(LblExplicaMedioFiltro.Tag)) > 0 Then
                sql &= " and i.sidvinccpay=@mp"
                cmd.Parameters.AddWithValue("@mp", Val(CStr(LblExplicaMedioFiltro.Tag)))
            End If
            If mUsuario <> "" And mUsuario <> "Todos" Then
                sql &= " and i.suser=@us"
                cmd.Parameters.AddWithValue("@us", mUsuario)
            End If
            cmd.CommandText = sql & " order by i.sdatepayme asc, i.sidpayme asc"
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

        Dim nombres As New List(Of String)
        Dim totMedio As New Dictionary(Of String, Double)
        Dim totMone As New Dictionary(Of String, Double)
        For Each r As DataRow In dt.Rows
            Dim medio As String = r("mpnombre").ToString
            ' A payment whose medium has no fmediospagos row is named after its payment category
            ' instead.
            If medio = "" Then medio = DevCategoriaMedioPagoSTR(CInt(Val(r("stipopago").ToString)))
            ' sdebehaber True = money paid out; it counts against the totals.
            Dim signo As Double = If(CBool(r("sdebehaber")), -1, 1)
            Dim montoMedio As Double = signo * CDbl(r("smontob"))
            Dim montoMone As Double = signo * CDbl(r("smontoa"))
            Dim moneda As String = DevMonedaSTR(CInt(Val(r("smoneda").ToString)))
            Dbcaja.Rows.Add(CDate(r("sdatepayme")).ToShortDateString, medio, moneda, My_Formati(montoMedio, 2), My_Formati(CDbl(r("stcambio")), 2),
                DevTipoDocsOficialSTR(CByte(Val(r("stipodoc").ToString))), r("sidped").ToString, DevCategoriaMedioPagoSTR(CInt(Val(r("stipopago").ToString))),
                If(CBool(r("sdebehaber")), "Egreso", "Ingreso"), My_Formati(montoMone, 2), r("suser").ToString, r("sidequipo").ToString, r("stime_reg").ToString,
                r("sidbank").ToString, CDate(r("sdatepay")).ToShortDateString, r("sdeta").ToString, r("sdetb").ToString, r("sphone").ToString, r("sfree").ToString,
                r("scontar").ToString, r("sref").ToString)
            ' The group key is the medium plus its currency, so one medium used in two currencies
            ' gives two total rows. The nombres list keeps them in order of first appearance.
            Dim clave As String = medio & " (" & moneda & ")"
            If Not totMedio.ContainsKey(clave) Then
                nombres.Add(clave)
                totMedio(clave) = 0
                totMone(clave) = 0
            End If
            totMedio(clave) += montoMedio
            totMone(clave) += montoMone
        Next
        Dim n As Integer = 0
        Dim gran As Double = 0
        For Each clave As String In nombres
            n += 1
            DbTotalMedios.Rows.Add(n, clave, My_Formati(totMedio(clave), 2), My_Formati(totMone(clave), 2))
            gran += totMone(clave)
        Next
        ' The grand total adds only the Mone column, because medium totals may be in different
        ' currencies. It is shown only when at least one group exists.
        If n > 0 Then DbTotalMedios.Rows.Add("", "Total General", "", My_Formati(gran, 2))
        Return True
    End Function

    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles BtnConsultar.Click
        Cargar()
    End Sub

    Private Sub BtnMedio_Click(sender As Object, e As EventArgs) Handles BtnMedio.Click
        ' Action 6 makes MediosPagosAdd write the chosen medium code to LblExplicaMedioFiltro.Tag.
        MediosPagosAdd.PrepararlosPagos(6, "FCT", 0, 0, 0, 0, "", "", 0, True, False, 0, 0, 0, 0, "", 0, False, "", "", False, False, False)
        MediosPagosAdd.ShowDialog()
        If Val(CStr(LblExplicaMedioFiltro.Tag)) > 0 Then
            ' The label shows the second pipe field of the medium data. With fewer fields,
            ' ElementAtOrDefault gives Nothing and only the prefix remains.
            LblExplicaMedioFiltro.Text = "Medio: " & ObtenerDatosdeMediodePago(CStr(LblExplicaMedioFiltro.Tag), 0).Split("|"c).ElementAtOrDefault(1)
        End If
        Cargar()
    End Sub

    Private Sub BtnTodos_Click(sender As Object, e As EventArgs) Handles BtnTodos.Click
        ' Resetting the Tag to 0 removes the medium condition from the next query.
        LblExplicaMedioFiltro.Tag = 0
        LblExplicaMedioFiltro.Text = "Todos los medios"
        Cargar()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class

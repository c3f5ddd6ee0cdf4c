Imports System.IO

''' <summary>
''' Orden de Compra (Seguro 112). La orden toma su número de la serie de órdenes de compra
''' (AumentarNumbers "n"), sus renglones quedan en OrBuy\&lt;n&gt;.Ddo (GuardaOrdenCompra, cabecera = el
''' proveedor, pie = el acuerdo de pago) y su registro en ordencyr (CrearOrdenesOCandMore); cambiar una
''' orden guardada pide Seguro 113. Se imprime con Facturacion.OrdendeCompra en el modelo de la
''' estación (TipoOrdenCompra) y se escribe en PDF con dPdf.PDFOrdenCompra (OrBuy\OC&lt;n&gt;.pdf).
''' Columnas de db1 como las leen esas rutinas: 0 cantidad, 1 código, 2 descripción, 3 costo unitario,
''' 4 unidad, 5 costo, 6 sub total, 7 tipo de impuesto, 8 impuesto, 9 total, 10 alícuota.
''' </summary>
Public Class OrdenC

    ''' <summary>
    ''' The tax combo gets entries 0 to 3, the same indices Totalizar uses. Each provider entry
    ''' starts with its id, which Val later reads back out of the combo text.
    ''' </summary>
    Private Sub OrdenC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        cmbtax.Items.Clear()
        For k As Integer = 0 To 3
            cmbtax.Items.Add(DevTaxNameSTR(k))
        Next
        cmbproveedor.Items.Clear()
        For Each r As DataRow In DatosVentana.Tabla("select sproid,snombre from proveedores order by snombre asc").Rows
            cmbproveedor.Items.Add(r("sproid").ToString & " - " & r("snombre").ToString)
        Next
        LimpiarOrden()
    End Sub

    Private Sub OrdenC_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so each use needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub ListarOrdenes()
        cmbordenes.Items.Clear()
        ' Only otipo=0 rows are listed, newest first. Each entry begins with the number, so
        ' Val(cmbordenes.Text) recovers it.
        For Each r As DataRow In DatosVentana.Tabla("select oidlist,onombreprov from ordencyr where otipo=0 order by oidlist desc").Rows
            cmbordenes.Items.Add(r("oidlist").ToString & " - " & r("onombreprov").ToString)
        Next
    End Sub

    Private Sub LimpiarOrden()
        ' "0" marks an unsaved order. btnguardar_Click and btnabrir_Click read this label to
        ' choose between a new number and an edit.
        lblnumero.Text = "0"
        ' When the date label does not parse, the picker keeps its current value. The due date
        ' then matches the order date.
        If IsDate(Main.LblFecaja.Text) Then dtfecha.Value = CDate(Main.LblFecaja.Text)
        dtvence.Value = dtfecha.Value
        cmbproveedor.SelectedIndex = -1
        txtobserva.Text = ""
        db1.Rows.Clear()
        LimpiarArticulo()
        Totalizar()
        ListarOrdenes()
    End Sub

    Private Sub LimpiarArticulo()
        txtcantidad.Text = "1" : txtcodigo.Text = "" : txtdescripcion.Text = "" : txtcosto.Text = "0" : txtunidad.Text = "UNI"
        ' Index 1 is the first rate after the exempt entry at 0.
        cmbtax.SelectedIndex = 1
    End Sub

    Private Function Numero(ByVal t As String) As Double
        ' Blank or non-numeric text counts as 0, so such cells add nothing to the totals.
        If IsNumeric(t) Then Return CDbl(t)
        Return 0
    End Function

    ''' <summary>
    ''' Bases, impuestos y exento por alícuota (índices 0 exento, 1-3 IVA1-IVA3) y los totales.
    ''' </summary>
    Private Sub Totalizar(Optional ByRef bases() As Double = Nothing, Optional ByRef impuestos() As Double = Nothing)
        Dim b(3) As Double, i(3) As Double
        For f As Integer = 0 To db1.Rows.Count - 1
            ' Column 7 holds the tax name, which is mapped to 0 to 3. An index outside that range
            ' throws on the arrays below.
            Dim k As Integer = DevTaxNameINT(db1.Item(7, f).Value)
            b(k) += Numero(db1.Item(6, f).Value)
            i(k) += Numero(db1.Item(8, f).Value)
        Next
        ' Hands the per-rate arrays back to callers that pass them; calls without arguments only
        ' refresh the labels.
        bases = b : impuestos = i
        lblsubtotal.Text = My_Formati(b.Sum(), DecTot, 1)
        lbliva.Text = My_Formati(i.Sum(), DecTot, 1)
        ' Example: one row with sub total 100 and tax 16, and one exempt row of 50. This gives sub
        ' total 150, IVA 16 and total 166.
        lbltotal.Text = My_Formati(b.Sum() + i.Sum(), DecTot, 1)
    End Sub

    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        Dim Cantidad As Double = Numero(txtcantidad.Text)
        Dim Costo As Double = Numero(txtcosto.Text)
        If Cantidad <= 0 Or Trim(txtdescripcion.Text) = "" Then
            MsgBox("¡Indique la cantidad y la descripción del artículo!", MsgBoxStyle.Exclamation, "Orden de Compra")
            Exit Sub
        End If
        Dim Alicuota As Double = GetTaxNowDbl(cmbtax.Text)
        ' Each line is rounded to DecTot on its own. With DecTot 2, quantity 2, cost 10.25 and
        ' rate 16, the sub total is 20.50, the tax 3.28 and the total 23.78.
        Dim SubTotal As Double = Math.Round(Cantidad * Costo, DecTot, MidpointRounding.AwayFromZero)
        Dim Impuesto As Double = Math.Round(SubTotal * Alicuota / 100, DecTot, MidpointRounding.AwayFromZero)
        ' The cost fills both column 3 (unit cost) and column 5 (cost). Amounts are stored as
        ' formatted text, and Totalizar parses them back with Numero.
        db1.Rows.Add(Cantidad, Trim(txtcodigo.Text).ToUpper, Trim(txtdescripcion.Text).ToUpper, My_Formati(Costo, DecTot, 0), Trim(txtunidad.Text).ToUpper,
                     My_Formati(Costo, DecTot, 0), My_Formati(SubTotal, DecTot, 0), cmbtax.Text, My_Formati(Impuesto, DecTot, 0),
                     My_Formati(SubTotal + Impuesto, DecTot, 0), Alicuota)
        LimpiarArticulo()
        Totalizar()
        txtcantidad.Focus()
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        ' Does nothing when no row is selected.
        If db1.CurrentRow Is Nothing Then Exit Sub
        db1.Rows.RemoveAt(db1.CurrentRow.Index)
        Totalizar()
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        LimpiarOrden()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If cmbproveedor.SelectedIndex < 0 Or db1.Rows.Count = 0 Then
            MsgBox("¡La orden necesita un Proveedor y al menos un artículo!", MsgBoxStyle.Exclamation, "Orden de Compra")
            Exit Sub
        End If
        ' Val reads the leading id from the "id - name" combo text.
        Dim IdProv As Integer = Val(cmbproveedor.Text)
        Dim Prov As DataTable = DatosVentana.Tabla("select srif,snombre from proveedores where sproid=@p0", IdProv)
        If Prov.Rows.Count = 0 Then Exit Sub
        Dim Nombre As String = Prov.Rows(0)("snombre").ToString
        Dim Nro As Integer = Val(lblnumero.Text)
        ' A saved order needs Seguro 113 authorization, whose result arrives in HRespA.
        If Nro > 0 Then
            Seguro(113, "Editar Orden de compra " & Nro)
            If HRespA = False Then Exit Sub
        Else
            Nro = AumentarNumbers("n"c)
            ' A returned 0 means no number could be taken, so nothing is written.
            If Nro = 0 Then
                MsgBox("¡No se pudo obtener el número de la orden!", MsgBoxStyle.Exclamation, "Orden de Compra")
                Exit Sub
            End If
        End If
        ' The line file is written before the database record; if it fails, ordencyr is left
        ' untouched.
        If Not GuardaOrdenCompra(db1, Nro, Nombre, txtobserva.Text) Then Exit Sub
        ' lblnumero still holds the old value here. "0" means a first save, which inserts the
        ' ordencyr row; any other value updates the existing row.
        If Val(lblnumero.Text) = 0 Then
            CrearOrdenesOCandMore(0, Nro, dtfecha.Value.ToShortDateString, IdProv, Prov.Rows(0)("srif").ToString, Nombre, 0, 0, 0)
        Else
            CrearVariosParam("update ordencyr set odate=@p0,oidprov=@p1,orifprov=@p2,onombreprov=@p3 where otipo=0 and oidlist=@p4",
                             "@p0", dtfecha.Value.Date, "@p1", IdProv, "@p2", Prov.Rows(0)("srif").ToString, "@p3", Nombre, "@p4", Nro)
        End If
        ' From now on, saving this order counts as an edit.
        lblnumero.Text = Nro
        ListarOrdenes()
        MsgBox("¡Orden de Compra " & Nro & " guardada!", MsgBoxStyle.Information, "Orden de Compra")
    End Sub

    ''' <summary>
    ''' Carga una orden guardada: proveedor y fecha de ordencyr, renglones ("{") y acuerdo ("~") de su archivo.
    ''' </summary>
    Private Sub btnabrir_Click(sender As Object, e As EventArgs) Handles btnabrir.Click
        Dim Nro As Integer = Val(cmbordenes.Text)
        ' A value of 0 means no order is selected.
        If Nro = 0 Then Exit Sub
        Dim Archivo As String = RutaMain.ToString & EmpFolder & "OrBuy\" & Nro & ".Ddo"
        If Not File.Exists(Archivo) Then
            MsgBox("¡No se encuentra el archivo de la orden " & Nro & "!", MsgBoxStyle.Exclamation, "Orden de Compra")
            Exit Sub
        End If
        ' Nro is read before this reset, because LimpiarOrden clears the number label and refills
        ' cmbordenes.
        LimpiarOrden()
        Dim Orden As DataTable = DatosVentana.Tabla("select odate,oidprov from ordencyr where otipo=0 and oidlist=@p0", Nro)
        If Orden.Rows.Count > 0 Then
            dtfecha.Value = CDate(Orden.Rows(0)("odate"))
            For k As Integer = 0 To cmbproveedor.Items.Count - 1
                ' Matches providers by their leading id. If none matches, no provider stays
                ' selected.
                If Val(cmbproveedor.Items(k)) = Val(Orden.Rows(0)("oidprov")) Then cmbproveedor.SelectedIndex = k
            Next
        End If
        For Each linea As String In File.ReadAllLines(Archivo)
            ' A later "~" line overwrites an earlier one. Lines that start with neither marker are
            ' ignored.
            If linea.StartsWith("~") Then txtobserva.Text = Mid(linea, 2)
            If linea.StartsWith("{") Then
                Dim c() As String = Split(Mid(linea, 2), vbTab)
                ' Lines with fewer than 11 tab-separated fields are skipped.
                If UBound(c) >= 10 Then db1.Rows.Add(c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), c(9), c(10))
            End If
        Next
        lblnumero.Text = Nro
        Totalizar()
    End Sub

    Private Function DatosProveedor() As DataRow
        ' Reads the provider currently selected in the combo, not the one stored in ordencyr.
        Dim Prov As DataTable = DatosVentana.Tabla("select srif,snombre,sdireccion,stelefono,scorreo,svendedor from proveedores where sproid=@p0", Val(cmbproveedor.Text))
        If Prov.Rows.Count = 0 Then Return Nothing
        Return Prov.Rows(0)
    End Function

    ''' <summary>
    ''' El proveedor de la orden guardada con renglones; Nothing (con el aviso) si falta algo.
    ''' </summary>
    Private Function ProveedorOrdenGuardada() As DataRow
        Dim p As DataRow = DatosProveedor()
        ' Requires a saved number, at least one row and a provider that still exists.
        If Val(lblnumero.Text) = 0 Or db1.Rows.Count = 0 Or p Is Nothing Then
            MsgBox("¡Guarde la orden antes de imprimirla!", MsgBoxStyle.Exclamation, "Orden de Compra")
            Return Nothing
        End If
        Return p
    End Function

    ''' <summary>
    ''' Adds up column 0, the quantities, to give the article count passed to the PDF and print
    ''' routines.
    ''' </summary>
    Private Function CantidadArticulos() As Double
        Dim n As Double = 0
        For f As Integer = 0 To db1.Rows.Count - 1
            n += Numero(db1.Item(0, f).Value)
        Next
        Return n
    End Function

    ''' <summary>
    ''' Escribe OrBuy\OC&lt;n&gt;.pdf; True si quedó escrito.
    ''' </summary>
    Friend Function EscribirPDF() As Boolean
        Dim p As DataRow = ProveedorOrdenGuardada()
        If p Is Nothing Then Return False
        Dim b() As Double = Nothing, i() As Double = Nothing
        ' Gives exempt b(0), per-rate bases b(1) to b(3) and taxes i(1) to i(3), which are passed
        ' by position below.
        Totalizar(b, i)
        Dim Archivo As String = RutaMain.ToString & EmpFolder & "OrBuy\OC" & lblnumero.Text & ".pdf"
        Dim Pdf As New dPdf
        If Pdf.PDFOrdenCompra(Archivo, lblnumero.Text, db1, b.Sum(), b.Sum() + i.Sum(), 0, 0, 0, 0, False, p("snombre").ToString, p("srif").ToString,
                              p("sdireccion").ToString, p("stelefono").ToString, p("scorreo").ToString, dtfecha.Value.ToShortDateString,
                              dtvence.Value.ToShortDateString, p("svendedor").ToString, txtobserva.Text, "", "", 0, CantidadArticulos(), Val(lblnumero.Text),
                              b(1), b(2), b(3), 0, b(0), i(1), i(2), i(3), Mone.ToString, 0, 0) Then
            MsgBox("¡Orden de Compra guardada en " & Archivo & "!", MsgBoxStyle.Information, "Orden de Compra")
            Return True
        End If
        MsgBox("¡No se pudo escribir el PDF de la orden!", MsgBoxStyle.Exclamation, "Orden de Compra")
        Return False
    End Function

    Private Sub btnpdf_Click(sender As Object, e As EventArgs) Handles btnpdf.Click
        EscribirPDF()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        Dim p As DataRow = ProveedorOrdenGuardada()
        If p Is Nothing Then Exit Sub
        Dim b() As Double = Nothing, i() As Double = Nothing
        Totalizar(b, i)
        ' A blank TipoOrdenCompra falls back to the "Estandar" model.
        Dim Modelo As String = If(TipoOrdenCompra.ToString = "", "Estandar", TipoOrdenCompra.ToString)
        Dim Fct As New Facturacion
        Fct.OrdendeCompra(lblnumero.Text, Modelo, "", db1, b.Sum(), b.Sum() + i.Sum(), 0, 0, 0, 0, False, p("snombre").ToString, p("srif").ToString,
                          p("sdireccion").ToString, p("stelefono").ToString, dtfecha.Value.ToShortDateString, dtvence.Value.ToShortDateString,
                          p("scorreo").ToString, txtobserva.Text, "", "", 0, CantidadArticulos(), Val(lblnumero.Text), b(1), b(2), b(3), 0, b(0),
                          i(1), i(2), i(3), Mone.ToString, 0, 0, 0, "", True)
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Editor de la plantilla de impresión Servicios\(PREFIJO)(MODELO).dll que lee Facturacion.CargarConfDoc:
''' 93 líneas, cada una con un carácter inicial y el valor. La línea 13 es el prefijo del número, las
''' líneas 83 a 85 guardan las marcas chk2, chkx5 y chkx6. Facturacion lee esas marcas y el prefijo de la
''' instancia por defecto al imprimir, por eso la instancia arranca con la plantilla de la factura.
''' </summary>
Public Class Plantillado
    ''' <summary>
    ''' Full path of the template file, set by PreparaEntornoPlantilla; CargarArchivo reads it and
    ''' GuardarPlantilla overwrites it, so both work on whichever template was prepared last.
    ''' </summary>
    Dim Archivo As String = ""
    Dim Prefijo As String = "LE"
    ''' <summary>
    ''' Holds 93 entries (indexes 0 to 92), where the index is the file's line number and each value
    ''' is that line without its first character.
    ''' </summary>
    Dim Valores(92) As String

    Public Sub New()
        InitializeComponent()
        ' Running this from the constructor means the file is read, or the defaults are built, as
        ' soon as the form is created.
        PreparaEntornoPlantilla("Factura", ImpFact.ToString)
    End Sub

    ''' <summary>
    ''' Línea del archivo -> índice de Plt_Opciones (como lo asigna Facturacion.CargarConfDoc); -1 sin opción.
    ''' </summary>
    Private Function OpcionDeLinea(ByVal nlinea As Integer) As Integer
        Select Case nlinea
            Case 0 : Return 0
            Case 1 : Return 19
            Case 2 To 9 : Return nlinea - 1
            Case 10 To 12 : Return nlinea - 1
            Case 14 To 20 : Return nlinea - 2
            Case 21 : Return 69
            Case 22 To 61 : Return nlinea - 2
            Case 62, 63 : Return nlinea - 2
            Case 64 To 82 : Return nlinea + 6
        End Select
        Return -1
    End Function

    Private Function DescribeOpcion(ByVal nopcion As Integer) As String
        ' A number with no description, including -1, falls through to "Opción n".
        Select Case nopcion
            Case 0 : Return "Imprimir serie"
            Case 3 : Return "Imprimir encabezado de la empresa"
            Case 8 : Return "Imprimir tipo y número de documento"
            Case 9 : Return "Tipo de impresora"
            Case 11 : Return "Usar prefijo en el número"
            Case 12, 13 : Return "Resaltado en texto para leyendas"
            Case 14 : Return "Columna IVA"
            Case 15 : Return "Columna Neto"
            Case 17 : Return "Margen superior (x20)"
            Case 18 : Return "Columnas"
            Case 19 : Return "Dígitos del número"
            Case 20 : Return "Items por página"
            Case 21 : Return "Comentarios"
            Case 22 : Return "Altura encabezado"
            Case 23 : Return "Largo formato"
            Case 24 : Return "Largo condensado"
            Case 25 : Return "Largo formato para carta"
            Case 26 : Return "Imprimir IVA por separado"
            Case 27 : Return "No enviar"
            Case 28 : Return "Ver disponibilidad"
            Case 29 : Return "Alterar precios"
            Case 30 : Return "Forma de pago"
            Case 31 : Return "Factura abierta"
            Case 33 : Return "Columna Código"
            Case 34 : Return "Columna Cantidad"
            Case 35 : Return "Columna Descripción"
            Case 36 : Return "Columna Precio 1"
            Case 37 : Return "Columna Precio 2"
            Case 38 : Return "Columna Fecha"
            Case 39 : Return "Pisado"
            Case 40, 41 : Return "Aumentar interlineado"
            Case 42 : Return "Espacio al inicio"
            Case 43 : Return "Espacio al final"
            Case 47, 48, 53 : Return "Tamaño de letra"
            Case 50 : Return "Colocar banco"
            Case 51 : Return "Columna Cajas"
            Case 55 : Return "Factor del tamaño de letra"
            Case 56 : Return "Totales en otras monedas"
            Case 70 : Return "Margen izquierdo carta"
            Case 71 : Return "Margen derecho carta"
            Case 72 : Return "Margen superior carta"
            Case 73 : Return "Margen inferior carta"
            Case 74 : Return "Ancho de página carta"
            Case 75 : Return "Formato carta"
            Case 76 : Return "Detalle nombre"
            Case 77 : Return "Detalle dirección"
            Case 78 : Return "Detalle RIF"
            Case 79 : Return "Detalle correo"
            Case 80, 86 : Return "Condición de pago"
            Case 81, 87 : Return "Tipo de cargo"
            Case 88 : Return "Imprimir leyenda de libro electrónico"
        End Select
        Return "Opción " & nopcion
    End Function

    Friend Sub PreparaEntornoPlantilla(ByVal ntipodoc As String, ByVal nmodelo As String)
        ' Only the exact text "Orden de Compra" selects "OC". Any other document type uses "LE".
        ' For example, "Factura" with model "a1" gives file LEA1.dll, since only prefix plus model
        ' is upper-cased.
        If ntipodoc = "Orden de Compra" Then
            Prefijo = "OC"
        Else
            Prefijo = "LE"
        End If
        Archivo = RutaMain.ToString & EmpFolder & "Servicios\" & (Prefijo & nmodelo).ToUpper & ".dll"
        lbltitulo.Text = "Plantilla de " & ntipodoc & " - " & nmodelo
        lblarchivo.Text = Archivo
        chkx5.Text = "Imprimir total en " & Monex1.ToString
        chkx6.Text = "Imprimir total en " & Monex2.ToString
        ' A missing or unreadable file falls back to defaults, so the grid always has values to
        ' show.
        If CargarArchivo() = False Then CargarPredeterminado()
        MostrarValores()
    End Sub

    Private Function CargarArchivo() As Boolean
        ' Clearing first means that a file shorter than 93 lines leaves the missing lines as empty
        ' strings, not as values from a previous template.
        For i As Integer = 0 To 92
            Valores(i) = ""
        Next
        If My.Computer.FileSystem.FileExists(Archivo) = False Then Return False
        Try
            Dim lineas() As String = IO.File.ReadAllLines(Archivo)
            ' Lines past 93 are ignored. An empty line yields an empty value.
            For i As Integer = 0 To Math.Min(lineas.Length, 93) - 1
                Valores(i) = Mid(lineas(i), 2)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub CargarPredeterminado()
        ' A separate Facturacion instance is used only to fill its Plt_Opciones with the defaults
        ' for this prefix.
        Dim fc As New Facturacion
        fc.CargarConfDefault(Prefijo)
        For i As Integer = 0 To 92
            Dim nop As Integer = OpcionDeLinea(i)
            If nop >= 0 Then
                Valores(i) = fc.Plt_Opciones(nop)
            Else
                Valores(i) = ""
            End If
        Next
        ' These four lines are not options, so they get fixed defaults: no prefix, chk2 on, and
        ' both currency totals off.
        Valores(13) = ""
        Valores(83) = 1
        Valores(84) = 0
        Valores(85) = 0
    End Sub

    Private Sub MostrarValores()
        txtprefijo.Text = Valores(13)
        chk2.Checked = (Val(Valores(83)) = 1)
        chkx5.Checked = (Val(Valores(84)) = 1)
        chkx6.Checked = (Val(Valores(85)) = 1)
        db1.Columns.Clear()
        db1.Columns.Add("0", "Línea")
        db1.Columns.Add("1", "Opción")
        db1.Columns.Add("2", "Valor")
        db1.Columns(0).ReadOnly = True
        db1.Columns(1).ReadOnly = True
        db1.Columns(0).Width = 60
        db1.Columns(1).Width = 380
        db1.Columns(2).Width = 140
        For i As Integer = 0 To 82
            If i <> 13 Then db1.Rows.Add(i, DescribeOpcion(OpcionDeLinea(i)), Valores(i))
        Next
    End Sub

    Friend Function GuardarPlantilla() As Boolean
        ' Each row is written back by the line number in column 0, so row order does not matter.
        ' Appending "" turns an empty cell's Nothing into an empty string.
        For r As Integer = 0 To db1.RowCount - 1
            Valores(CInt(db1.Item(0, r).Value)) = CStr(db1.Item(2, r).Value & "")
        Next
        Valores(13) = txtprefijo.Text
        Valores(83) = IIf(chk2.Checked, 1, 0)
        Valores(84) = IIf(chkx5.Checked, 1, 0)
        Valores(85) = IIf(chkx6.Checked, 1, 0)
        Try
            Dim lineas(92) As String
            For i As Integer = 0 To 92
                ' Every line gets "x" as its first character, which CargarArchivo's Mid drops
                ' again. Whatever leading character the file had before is replaced.
                lineas(i) = "x" & Valores(i)
            Next
            IO.File.WriteAllLines(Archivo, lineas)
            Return True
        Catch ex As Exception
            ' On a write failure the error is reported through Errores_locales, the method returns
            ' False, and the values stay in memory.
            Errores_locales(Err.Number, ex.Message, "Guardando plantilla " & Archivo)
            Return False
        End Try
    End Function

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If GuardarPlantilla() Then
            MsgBox("¡Plantilla guardada satisfactoriamente!", MsgBoxStyle.Information, lbltitulo.Text)
        Else
            MsgBox("¡No se pudo guardar la plantilla!", MsgBoxStyle.Exclamation, lbltitulo.Text)
        End If
    End Sub

    Private Sub btnpredeterminado_Click(sender As Object, e As EventArgs) Handles btnpredeterminado.Click
        ' Defaults are only shown. The file is unchanged until btnguardar is clicked.
        CargarPredeterminado()
        MostrarValores()
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub

    Private Sub Plantillado_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed on every close, so each use needs a new instance.
        Me.Dispose()
    End Sub
End Class

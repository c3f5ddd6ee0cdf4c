Public Class SorteoLocal
    Private currentIndex As Integer = 0
    Private totalRows As Integer
    Private generador As New Random()

    ''' <summary>
    ''' totalRows is read once from lbltotalfilas at load, so the label must be set before the form
    ''' is shown.
    ''' </summary>
    Private Sub SorteoLocal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Inicializar el total de filas y el índice actual
        totalRows = CInt(Val(lbltotalfilas.Text))
        currentIndex = 0
    End Sub

    Private Sub btnIniciarSorteo_Click(sender As Object, e As EventArgs) Handles btnIniciarSorteo.Click
        ' Iniciar el sorteo
        TimerSorteo.Interval = 1
        TimerSorteo.Enabled = True
        btnIniciarSorteo.Enabled = False
        btnIDetenerSorteo.Enabled = True
        PictureBox1.Image = My.Resources.eloadgif
        Label2.Text = "Evaluando Registros...."
    End Sub

    Private Sub TimerSorteo_Tick(sender As Object, e As EventArgs) Handles TimerSorteo.Tick
        ' Cambiar el color de la fila anterior a blanco
        If currentIndex > 0 Then
            RventasNew.Db1.Rows(currentIndex - 1).DefaultCellStyle.BackColor = Color.White
        End If
        ' When currentIndex is 0, the previous highlight is the last row. With 4 rows the ticks
        ' highlight 1, 2, 3, 0, 1…
        If currentIndex = 0 And totalRows > 0 Then
            RventasNew.Db1.Rows(totalRows - 1).DefaultCellStyle.BackColor = Color.White
        End If
        ' Avanzar a la siguiente fila
        currentIndex = (currentIndex + 1) Mod totalRows
        ' Cambiar el color de fondo de la fila actual
        RventasNew.Db1.Rows(currentIndex).DefaultCellStyle.BackColor = Color.Yellow

        ' Actualizar el listado
        RventasNew.Refresh()
    End Sub

    ''' <summary>
    ''' The winner comes from generador, not from the row highlighted when the timer stops.
    ''' </summary>
    Private Sub btnIDetenerSorteo_Click(sender As Object, e As EventArgs) Handles btnIDetenerSorteo.Click
        ' Detener el sorteo
        TimerSorteo.Enabled = False
        btnIniciarSorteo.Enabled = True
        btnIDetenerSorteo.Enabled = False

        ' Escoger una fila aleatoria
        Dim randomIndex As Integer = generador.Next(0, totalRows)

        ' Retirar el color amarillo del último elemento
        RventasNew.Db1.Rows(currentIndex).DefaultCellStyle.BackColor = Color.White

        ' Establecer el color verde en la fila escogida
        RventasNew.Db1.Rows(randomIndex).DefaultCellStyle.BackColor = Color.Green

        Dim cellValue1 As String = RventasNew.Db1.Rows(randomIndex).Cells(1).Value.ToString()
        Dim cellValue2 As String = RventasNew.Db1.Rows(randomIndex).Cells(3).Value.ToString
        ' Cells 1, 3 and 5 are joined with "-", and cell 5 is left-padded to 10 characters, e.g.
        ' "Ana-3B-      1500".
        Dim cellValu3 As String = RventasNew.Db1.Rows(randomIndex).Cells(5).Value.ToString.PadLeft(10)

        Dim toshow As String
        toshow = cellValue1 & "-" & cellValue2 & "-" & cellValu3

        Label2.Text = "¡" & toshow & "!"
        PictureBox1.Image = My.Resources.gandor

    End Sub

    Private Sub SorteoLocal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MyBase.Dispose()
    End Sub
End Class

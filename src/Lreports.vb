Imports System.IO

''' <summary>
''' Result window of the reports. ReportsAll, Reportes, Espreports and Facturacion fill Dbh and the
''' total labels (lbl1..22 captions, lblp1..22 values) before Show, or read them back without
''' showing the window, so nothing here clears what the callers wrote. Label1 holds the report code.
''' </summary>
Public Class Lreports

    ''' <summary>
    ''' Blanks the total captions and values. The grid stays as the caller left it.
    ''' </summary>
    Public Sub BorrarAqui()
        For Each c As Control In FlowTotales.Controls
            c.Text = ""
        Next
    End Sub

    Private Sub Lreports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tlticket.Visible = (Label1.Text = "28")
    End Sub

    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Label1.TextChanged
        ' Code 28 is the quick Z-style report, which can go out as an X/Z ticket.
        tlticket.Visible = (Label1.Text = "28")
    End Sub

    Private Function PieTotales(ByVal separa As String) As String
        Dim pie As New System.Text.StringBuilder
        For i As Integer = 0 To FlowTotales.Controls.Count - 2 Step 2
            If FlowTotales.Controls(i).Text <> "" Or FlowTotales.Controls(i + 1).Text <> "" Then
                pie.Append(vbNewLine & FlowTotales.Controls(i).Text & separa & FlowTotales.Controls(i + 1).Text)
            End If
        Next
        Return pie.ToString
    End Function

    Private Sub tlexportar_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        If Dbh.Rows.Count = 0 Then Exit Sub
        Dim Dlg1 As New SaveFileDialog
        Dlg1.Title = "Exportar Informe "
        Dlg1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Dlg1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim separa_til As String = vbTab
                If Microsoft.VisualBasic.Right(Dlg1.FileName, 3) = "csv" Then separa_til = ";"
                If ExportarReporteS(Dbh, lbltitulor.Text, Dlg1.FileName, PieTotales(separa_til), separa_til, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the visible columns of Dbh to a PDF listing through dPdf.ListadosFiles. Column widths
    ''' follow the grid's, scaled to the page; right-aligned grid columns stay right-aligned.
    ''' </summary>
    Friend Function ExportarPdf(ByVal NombreArchivo As String) As Boolean
        Dim cols As New List(Of Integer)
        Dim anchoTotal As Integer = 0
        For Each col As DataGridViewColumn In Dbh.Columns
            If col.Visible Then
                cols.Add(col.Index)
                anchoTotal += col.Width
            End If
        Next
        If cols.Count = 0 Then Return False
        Dim n As Integer = cols.Count - 1
        Dim matrices(n) As Integer
        Dim msizes(n) As Integer
        Dim maligment(n) As Integer
        Dim mcurrent(n) As Integer
        ' ListadosFiles writes left-aligned text from the running x and right-aligned text up to
        ' it, so each step is the distance from the previous anchor to this column's anchor.
        Dim escala As Double = 560 / anchoTotal
        Dim x As Double = 15
        Dim anterior As Integer = 0
        For i As Integer = 0 To n
            Dim col As DataGridViewColumn = Dbh.Columns(cols(i))
            Dim ancho As Double = col.Width * escala
            matrices(i) = cols(i)
            msizes(i) = Math.Max(1, CInt(ancho / 3.6))
            Dim ancla As Integer
            If col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                maligment(i) = 1
                ancla = CInt(x + ancho - 3)
            Else
                maligment(i) = 0
                ancla = CInt(x)
            End If
            mcurrent(i) = ancla - anterior - 3
            anterior = ancla
            x += ancho
        Next
        Dim pdfs As New dPdf
        Return pdfs.ListadosFiles(NombreArchivo, Dbh, lbltitulor.Text, PieTotales(" "), matrices, msizes, maligment, mcurrent)
    End Function

    Private Sub tlpdf_Click(sender As Object, e As EventArgs) Handles tlpdf.Click
        If Dbh.Rows.Count = 0 Then Exit Sub
        Dim Dlg1 As New SaveFileDialog
        Dlg1.Title = "Exportar Informe "
        Dlg1.Filter = "Documento PDF (*.pdf)|*.pdf"
        Try
            If Dlg1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If ExportarPdf(Dlg1.FileName) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MnuTicket_Click(sender As Object, e As EventArgs) Handles MnuTicket.Click, MnuTicketMini.Click, MnuTicketSF40.Click, MnuTicketSF30.Click
        ' ReporteXoZ reads Dbh (column 0 text, "***" rows as titles, column 1 amounts) and closes
        ' this window once printed.
        Dim impre As New Facturacion
        impre.ReporteXoZ(CType(sender, ToolStripMenuItem).Text, True)
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class

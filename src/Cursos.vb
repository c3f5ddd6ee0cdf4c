' Shows the list of courses in a grid and keeps the grid's column widths between sessions. On load
' it fills the period and status combos and builds db1's columns. It then queries the cursos
' table, converting each fee with the exchange value for MonedaProcesos before formatting it.
' Column widths are read from a local file after the columns exist and are written back to the
' same file when the form closes, one width per line in column order. The query uses the shared
' MyData, MyCommand, MyAdapter and CoN objects.
Partial Public Class Cursos
    Inherits System.Windows.Forms.Form

    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lp1 As System.Windows.Forms.Label
    Friend WithEvents cmbperiodo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtcuotaregi As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnborrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnpagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblcuotasven As System.Windows.Forms.Label
    Friend WithEvents lblalumnoto As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblselprpagar As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblmonchins As System.Windows.Forms.Label
    Friend WithEvents lblprecioins As System.Windows.Forms.Label
    Friend WithEvents lblcanins As System.Windows.Forms.Label
    Friend WithEvents lblmonch1 As System.Windows.Forms.Label
    Friend WithEvents lblpreciop1 As System.Windows.Forms.Label
    Friend WithEvents lblcan1 As System.Windows.Forms.Label
    Friend WithEvents lblmonch2 As System.Windows.Forms.Label
    Friend WithEvents lblpreciop2 As System.Windows.Forms.Label
    Friend WithEvents lblcan2 As System.Windows.Forms.Label
    Friend WithEvents lblmonemain As System.Windows.Forms.Label

    ''' <summary>
    ''' Close raises FormClosing first, which saves the column widths and disposes the form, so
    ''' widths are stored on this path too.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal s As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters: ListarCursos creates db1's columns before Local_inicia sets their widths.
    ''' Columns are added even when the database connection fails, so the width indexing in
    ''' Local_inicia still finds them.
    ''' </summary>
    Private Sub Cursos_Load(ByVal s As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lp1.BackColor = MyColorDordaBex : Me.Label1.BackColor = MyColorDordaBex : Me.Label10.BackColor = MyColorDordaBex : Me.Label18.BackColor = MyColorDordaBex

        ' Each item text begins with its numeric code followed by a dash, for example
        ' "1-Quincenal".
        Me.cmbperiodo.Items.Clear() : Me.cmbperiodo.Items.Add("0-Mensual") : Me.cmbperiodo.Items.Add("1-Quincenal") : Me.cmbperiodo.Items.Add("2-Semanal")

        Me.cmbstatus.Items.Clear() : Me.cmbstatus.Items.Add("0-Activo") : Me.cmbstatus.Items.Add("1-Finalizado") : Me.cmbstatus.Items.Add("2-Pausado")
        Call ListarCursos()
        Call Local_inicia()
        ' Both the columns and the rows of db2 are removed, leaving it empty until something
        ' rebuilds it.
        Me.db2.Columns.Clear() : Me.db2.Rows.Clear() : Me.lblmonemain.Text = DevMonedaSTR(MonedaProcesos)
        Call CalcularVmonedas()
    End Sub

    Private Sub ListarCursos()
        Me.db1.Columns.Clear()
        Me.db1.Columns.Add("0", "Codigo") : Me.db1.Columns.Add("1", "Titulo") : Me.db1.Columns.Add("2", "Duración") : Me.db1.Columns.Add("3", "Periodos")
        Me.db1.Columns.Add("4", "Costo " + Mone.ToString) : Me.db1.Columns.Add("5", "Estado") : Me.db1.Columns.Add("6", "Profesor")

        ' The columns are already in place, so if the connection fails the grid keeps its headers
        ' and shows no rows.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then Exit Sub
        MyData = New DataTable : MyCommand.Connection = CoN

        MyCommand.CommandText = "select codcurso,ctitulo,cdetalle,cfecha,cprofid,cprofesor,cplanes,cperiodos,cstatus,cvence,ccupos,ccuota,cporcent,cotro from cursos order by ctitulo asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN) : Me.db1.Rows.Clear() : Me.Label2.Text = ""
            Else
                Me.db1.Rows.Clear()
                Dim i As Integer = 0
                Dim suma As Double
                For i = 0 To MyData.Rows.Count - 1
                    ' The ccuota text is turned into a Double. A fee of zero or less skips
                    ' conversion and is formatted as is.
                    suma = Reemplazardecimales(MyData.Rows(i).Item("ccuota").ToString)
                    If suma > 0 Then suma = PriceInDifMoneyUPS(suma, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
                    ' Grid columns are filled in this order: codcurso, ctitulo, cperiodos (under
                    ' "Duración"), cplanes (under "Periodos"), the converted fee, cstatus and
                    ' cprofesor. The title and the cperiodos value are upper-cased.
                    Me.db1.Rows.Add(MyData.Rows(i).Item("codcurso").ToString, MyData.Rows(i).Item("ctitulo").ToString.ToUpper, MyData.Rows(i).Item("cperiodos").ToString.ToUpper, MyData.Rows(i).Item("cplanes").ToString, My_Formati(suma, DecTot, 1), MyData.Rows(i).Item("cstatus").ToString, MyData.Rows(i).Item("cprofesor").ToString)
                Next
                ' After the For loop, i is one past the last index and therefore equals the row
                ' count. For example, 3 rows end the loop with i = 3, so the label reads "3 Cursos
                ' Encontrados".
                Me.Label2.Text = i & " Cursos Encontrados "
                CN_Close(CoN)
            End If
        Catch ex As Exception
            ' Query errors are reported, the connection is closed and the grid and count label
            ' are cleared.
            CN_Close(CoN) : Me.db1.Rows.Clear() : Me.Label2.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Cursos_FormClosing(ByVal s As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
        Me.Dispose()
    End Sub

    Private Sub Local_inicia()
        ' Without the file, the columns keep the widths the grid gave them.
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString + "BmS1LI.DAT") = False Then Exit Sub
        ' INPUT has room for 21 lines. A longer file overflows the array and ends up in the catch,
        ' which applies the default widths.
        Dim INPUT(20) As String : Dim i As Integer
        Try
            FileOpen(1, RutaLocal.ToString + "BmS1LI.DAT", OpenMode.Input)
            While Not EOF(1)
                INPUT(i) = LineInput(1) : i += 1
            End While
            ' Only columns 0 to 5 are restored, so Profesor keeps its default width even though
            ' Local_Cierra writes seven lines. A blank or non-numeric line gives Val a result of
            ' 0. A width of 0 is below the column minimum and throws, which also falls back to the
            ' defaults.
            Me.db1.Columns(0).Width = Val(INPUT(0)) : Me.db1.Columns(1).Width = Val(INPUT(1))
            Me.db1.Columns(2).Width = Val(INPUT(2)) : Me.db1.Columns(3).Width = Val(INPUT(3)) : Me.db1.Columns(4).Width = Val(INPUT(4)) : Me.db1.Columns(5).Width = Val(INPUT(5))
            FileClose(1)
        Catch ex As Exception
            ' These are the fallback widths for columns 0 to 5. They are used whenever reading or
            ' applying the saved widths fails.
            Me.db1.Columns(0).Width = 100 : Me.db1.Columns(1).Width = 50 : Me.db1.Columns(2).Width = 220 : Me.db1.Columns(3).Width = 100 : Me.db1.Columns(4).Width = 50 : Me.db1.Columns(5).Width = 70
        Finally : FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line per db1 column with its current width, in column order, which is exactly the
    ''' layout Local_inicia reads back. Any error is swallowed, so closing the form is never blocked
    ''' by a failed write.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            ' OpenMode.Output replaces any previous contents of the file rather than appending to
            ' it.
            FileOpen(1, RutaLocal.ToString + "BmS1LI.DAT", OpenMode.Output)
            Dim i As Integer
            For i = 0 To Me.db1.Columns.Count - 1
                PrintLine(1, Me.db1.Columns.Item(i).Width)
            Next i
            FileClose(1)
        Catch ex As Exception
        Finally : FileClose(1)
        End Try
    End Sub

End Class

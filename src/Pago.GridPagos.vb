' Sets up the payments grid on the Pago form. A menu item closes the form, and ConfiguraGridPagos
' clears and rebuilds every column of the DbPagos grid: an image column followed by 26 text
' columns, of which only the first six and "Categoría" stay visible. The headers of two columns
' include the current value of Mone.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Pago
    Inherits System.Windows.Forms.Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click

        Me.Close()


    End Sub

    Function ConfiguraGridPagos() As Boolean
        Dim imageColumn = New DataGridViewImageColumn()
        imageColumn.Name = "0"
        imageColumn.HeaderText = ""
        ' Removing the existing columns first lets this run again without duplicating columns, and
        ' it rebuilds headers from the current Mone.
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(imageColumn)
        ' The integer passed as the column name becomes the string "1", so each column's Name
        ' matches its index, as the image column's Name "0" does.
        DbPagos.Columns.Add(1, "Medio")
        DbPagos.Columns.Add(2, "Moneda")
        DbPagos.Columns.Add(3, "Monto ")

        ' This header reads Mone only when the grid is built, so a later change to Mone shows up
        ' only after this method runs again.
        DbPagos.Columns.Add(4, "Monto " + Mone.ToString)
        DbPagos.Columns.Add(5, "Referencia")
        DbPagos.Columns.Add(6, "ID Medio")
        DbPagos.Columns.Add(7, "Id Interno")
        DbPagos.Columns.Add(8, "ID Pedido")
        DbPagos.Columns.Add(9, "Categoría")
        DbPagos.Columns.Add(10, "Tasa de Cambio " + Mone.ToString)
        DbPagos.Columns.Add(11, "Fecha")
        DbPagos.Columns.Add(12, "Hora")
        DbPagos.Columns.Add(13, "ID Banco")
        DbPagos.Columns.Add(14, "DebeHaber")
        DbPagos.Columns.Add(15, "Status")
        DbPagos.Columns.Add(16, "Ambito")
        DbPagos.Columns.Add(17, "Fecha Operación")
        DbPagos.Columns.Add(18, "ID Bank Recip")
        DbPagos.Columns.Add(19, "Telef. from")
        DbPagos.Columns.Add(20, "Detalle")
        DbPagos.Columns.Add(21, "IGTF")
        DbPagos.Columns.Add(22, "Libre")
        DbPagos.Columns.Add(23, "Inborrable")
        DbPagos.Columns.Add(24, "TipoDoc")
        DbPagos.Columns.Add(25, "ID Complemnt")
        DbPagos.Columns.Add(26, "ID MetaValor")
        ' Widths are set only for columns 0–5, so "Categoría" keeps the default width.
        DbPagos.Columns(0).Width = 65
        DbPagos.Columns(1).Width = 200
        DbPagos.Columns(2).Width = 70
        DbPagos.Columns(3).Width = 130
        DbPagos.Columns(4).Width = 130
        DbPagos.Columns(5).Width = 100
        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Hidden columns still hold each row's values, so code can keep reading their cells by
        ' index while the user sees only the payment summary.
        DbPagos.Columns(6).Visible = False
        DbPagos.Columns(7).Visible = False
        DbPagos.Columns(8).Visible = False
        DbPagos.Columns(10).Visible = False
        DbPagos.Columns(11).Visible = False
        DbPagos.Columns(12).Visible = False
        DbPagos.Columns(13).Visible = False
        DbPagos.Columns(14).Visible = False
        DbPagos.Columns(15).Visible = False
        DbPagos.Columns(16).Visible = False
        DbPagos.Columns(17).Visible = False
        DbPagos.Columns(18).Visible = False
        DbPagos.Columns(19).Visible = False
        DbPagos.Columns(20).Visible = False
        DbPagos.Columns(21).Visible = False
        DbPagos.Columns(22).Visible = False
        DbPagos.Columns(23).Visible = False
        DbPagos.Columns(24).Visible = False
        DbPagos.Columns(25).Visible = False
        DbPagos.Columns(26).Visible = False
        ' The grid ends up with no payment rows, ready to be filled again.
        DbPagos.Rows.Clear()
    End Function


End Class

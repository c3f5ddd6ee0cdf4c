Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LibrosDeVentaCompraYResumenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LibroDeEntradasSalidasYAjustesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckListDeDeberesFormalesToolStripMenuItem As ToolStripMenuItem
End Class

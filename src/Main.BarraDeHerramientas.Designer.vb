Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents BarraDeHerramientasEstandarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpagosperi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlabrirfact As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlmatricula As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlaulas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlcursos As System.Windows.Forms.ToolStripButton
    Friend WithEvents EmpleadosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuctas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuproveectas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorPagarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuclientesctas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblconfiguration As System.Windows.Forms.Label
    Friend WithEvents TMRENVOCA As System.Windows.Forms.Timer
    Friend WithEvents stup1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblempresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblusuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblremoto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblelmensaje As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelecciónDeInstitucionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuctrlcurso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucursos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpagoscur As System.Windows.Forms.ToolStripButton
    Friend WithEvents Puerto As System.IO.Ports.SerialPort
    Friend WithEvents PrGaveta As System.IO.Ports.SerialPort
    Friend WithEvents LoNuevoDelProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuline31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class

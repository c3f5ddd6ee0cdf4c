''' <summary>
''' Lets the user pick a historical report in two steps, then prepares and opens it. The list view
''' first shows eight categories; opening one rebuilds it with that category's reports for the
''' current Día, Mes or Rango mode. Each row carries a numeric key, a description and a flag in its
''' subitems. PrimeraMuestra copies the focused row's subitems into hidden labels, and
''' SegundaMuestra reads them back to either open the category or call AMake_ProcessStar, which
''' prepares the data and shows a viewer form inside Main. lbldondel holds the navigation state:
''' empty Text means the category level, and its Tag keeps the open category id.
''' </summary>
Public Class Reportes
    Private Slrow As Integer
    ''' <summary>
    ''' Reset to False at the start of most Rep_ methods, then set when the selected month, or in
    ''' day mode the selected day, matches the date read from Main.LblFecaja.
    ''' </summary>
    Private Istodaymismo As Boolean = False ' SI ES HOY IGUAL A HOY
    ''' <summary>
    ''' Shared ReportsAll instance; most branches of AMake_ProcessStar call one of its methods first
    ''' and only show a viewer when that call returns True.
    ''' </summary>
    Private Informes As New ReportsAll
    ''' <summary>
    ''' Friend so the PeriodoChangeSet and listasimple dialogs opened from AMake_ProcessStar can
    ''' hand back a choice; each branch clears it before the dialog, so a value left from an earlier
    ''' report is never read as a new pick.
    ''' </summary>
    Friend ValorElegido As String = "" ' guarda string temporal
    ''' <summary>
    ''' 0 means the form was opened from the main window and Load fills in its own defaults;
    ''' PrepararEntorno stores a caller's code here, and any non-zero value makes Load keep the
    ''' values it was given.
    ''' </summary>
    Private DondeRespondo As Byte = 0
    ''' <summary>
    ''' Shared exit path; ToolStripButton9 reaches it through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
#Region "Los 2 Tratos"
    ''' <summary>
    ''' Presets the form for a caller other than the main window. Only Load calls SiSeleccionar
    ''' here, so these values build the list only if this runs before the form loads. With nanswer
    ''' 0, Load overwrites everything set here. fecha1 and fecha2 are strings converted implicitly
    ''' into the pickers' dates, so they must parse in the current culture.
    ''' </summary>
    Friend Sub PrepararEntorno(ByVal nanswer As Byte, fecha1 As String, fecha2 As String, nrango As String)
        DondeRespondo = nanswer
        CargarParametros()
        date1.Value = fecha1
        date2.Value = fecha2
        cmbramgo.Text = nrango
        ' Tag 1 makes SiSeleccionar open category 1 (Grados) straight away; the Text only needs to
        ' be non-empty, since AReportes_List replaces "Productos" with "Grados".
        lbldondel.Tag = 1
        lbldondel.Text = "Productos"
    End Sub
    ''' <summary>
    ''' Clears before adding, so calls from both Load and PrepararEntorno never duplicate the modes.
    ''' The strings must stay exactly "Día", "Mes" and "Rango": SiSeleccionar and every Rep_ method
    ''' compare cmbramgo.Text with "Mes" and "Rango" and treat anything else as day mode.
    ''' </summary>
    Public Sub CargarParametros()
        cmbramgo.Items.Clear()
        cmbramgo.Items.Add("Día")
        cmbramgo.Items.Add("Mes")
        cmbramgo.Items.Add("Rango")
    End Sub
    ''' <summary>
    ''' Runs after any PrepararEntorno call. Only when DondeRespondo is still 0 does it take both
    ''' dates from Main.LblFecaja, pick day mode and clear lbldondel so the category level shows; in
    ''' both cases SiSeleccionar then adjusts the dates and builds the list.
    ''' </summary>
    Private Sub Reportes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbltitulo.Text = "Selección de Reportes Historicos"
        LvReportes.Items.Clear()
        LvReportes.GridLines = True
        ' Starts in tile view; the view menu handlers at the end of the class switch it.
        LvReportes.View = View.Tile
        If DondeRespondo = 0 Then
            ' DESDE MAIN
            CargarParametros()
            ' Main.LblFecaja's text is converted implicitly to the picker's Date, so it must be a
            ' date string the current culture can parse.
            date1.Value = Main.LblFecaja.Text
            date2.Value = Main.LblFecaja.Text
            cmbramgo.Text = "Día"
            lbldondel.Text = ""
            lbldondel.Tag = 0
        End If
        SiSeleccionar()
        Me.Location = New Point(4, 6)
    End Sub
    ''' <summary>
    ''' Builds the category level. Each row carries its category id 1 to 8 in subitem 1, which
    ''' PrimeraMuestra copies to lblprivilegio and SegundaMuestra passes to AReportes_List, a
    ''' description in subitem 2 and 0 in subitem 3. The ids must match the branches of
    ''' AReportes_List; the second Items.Add argument is only the image index, so Grados uses image
    ''' 2 but id 1.
    ''' </summary>
    Friend Sub AMainReportes_List()
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        ' Resetting the hidden labels means Enter pressed before any row is focused sends id 0 to
        ' AReportes_List, which matches no branch and leaves the list empty while lbldondel.Text
        ' stays "", so the view remains at the category level.
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        lbldondel.Tag = 0
        ' tlrestar returns to this level, so it is disabled while already here.
        tlrestar.Enabled = False
        ' Clear removes the columns as well as the items, which is why a single full-width column
        ' is added again on every rebuild.
        LvReportes.Clear()
        LvReportes.Items.Clear()
        LvReportes.Columns.Add("Reportes Principales", LvReportes.Width, HorizontalAlignment.Left)
        ' fila is the index of the row just added so its subitems can be appended; it must rise by
        ' one after every Items.Add or the subitems land on the wrong row.
        Dim fila As Integer = 0
        LvReportes.Items.Add("Grados", 2) ' IMG 2
        LvReportes.Items.Item(fila).SubItems.Add(1)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a productos")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Cursos", 3) ' IMG 3
        LvReportes.Items.Item(fila).SubItems.Add(2)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a productos")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Alumnos", 5) ' IMG 5
        LvReportes.Items.Item(fila).SubItems.Add(3)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a productos")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Servicios", 6) ' IMG 6
        LvReportes.Items.Item(fila).SubItems.Add(4)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a servicios")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Libros", 0) ' IMG 0
        LvReportes.Items.Item(fila).SubItems.Add(5)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a libros legales")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Seguridad", 4) ' IMG 4
        LvReportes.Items.Item(fila).SubItems.Add(6)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a Seguridad")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Gerencial", 7) ' IMG 7
        LvReportes.Items.Item(fila).SubItems.Add(7)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes gerenciales")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
        LvReportes.Items.Add("Pago y Cobros", 1) ' IMG 1
        LvReportes.Items.Item(fila).SubItems.Add(8)
        LvReportes.Items.Item(fila).SubItems.Add("Muestra todos los reportes referente a movimientos de dinero")
        LvReportes.Items.Item(fila).SubItems.Add(0)
        fila += 1
    End Sub
    ''' <summary>
    ''' Builds the report list of one category for the mode in sel_cmd. Storing the id in
    ''' lbldondel.Tag and a name in lbldondel.Text switches SegundaMuestra from opening categories
    ''' to running reports, and lets SiSeleccionar rebuild this same list after a date or mode
    ''' change. For an id outside 1 to 8 no Rep_ method runs, the list stays empty and
    ''' lbldondel.Text keeps its previous value.
    ''' </summary>
    Public Sub AReportes_List(ByVal sel_cmd As String, ByVal worepor As Integer)
        ' Enables the back button, whose handler returns to the category level.
        tlrestar.Enabled = True
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        ' Same clear-and-recreate-column step as AMainReportes_List; the Rep_ methods then append
        ' rows starting at index 0.
        LvReportes.Clear()
        LvReportes.Items.Clear()
        LvReportes.Columns.Add("Reportes Disponibles", LvReportes.Width, HorizontalAlignment.Left)
        lbldondel.Tag = worepor
        If worepor = 1 Then
            lbldondel.Text = "Grados"
            Rep_Grados(sel_cmd)
        ElseIf worepor = 2 Then
            lbldondel.Text = "Cursos"
            Rep_Cursos(sel_cmd)
        ElseIf worepor = 3 Then
            lbldondel.Text = "Alumnos"
            Rep_Alumnos(sel_cmd)
        ElseIf worepor = 4 Then
            lbldondel.Text = "Servicios"
            Rep_Servicios(sel_cmd)
        ElseIf worepor = 5 Then
            lbldondel.Text = "Libros"
            Rep_Libros(sel_cmd)
        ElseIf worepor = 6 Then
            lbldondel.Text = "Seguridad"
            Rep_Seguridad(sel_cmd)
        ElseIf worepor = 7 Then
            lbldondel.Text = "Gerencial"
            Rep_Gerencial(sel_cmd)
        ElseIf worepor = 8 Then
            lbldondel.Text = "Pago y Cobros"
            Rep_PagosyCobros(sel_cmd)
        End If
    End Sub
    ''' <summary>
    ''' Runs the report whose key1 is the chosen row's subitem 1. Each branch formats the dates the
    ''' way its data method expects, calls it and, on success, opens a viewer inside Main with a
    ''' title and a code in Label1. priv is the row's subitem-3 flag. Declared without As, it
    ''' returns Object, but every path returns True or False, and SegundaMuestra shows its not-found
    ''' message on False.
    ''' </summary>
    Private Function AMake_ProcessStar(ByVal key1 As Integer, ByVal priv As Short, ByVal fecha1 As Date, ByVal fecha2 As Date)
        ' SI NO ES UN REPORTE SIMPLE
        If priv = 1 And WhereIam Then
            If CheckRutaMaininRemote() = False Then
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                Return False
            End If
        End If
        ' Cleared for every key, including those that open RventasNew, Libros or Espreports
        ' instead of Lreports.
        Lreports.lblmor.Text = ""
        ' parametros
        Dim searchquery As String = ""
        ' Both dates are written as two-digit day, two-digit month and year joined by dashes, so
        ' day 5 of month 3 gives "05-03-" followed by the year. Rep_Grados offers this key only in
        ' day mode, where SiSeleccionar has made date2 equal to date1, so the range covers one
        ' day.
        If key1 = 1 Then ' Listado de InculpeStatus - Inscripciones Realizadas en Grados por RANGO
            Dim perio As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim perioFin As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            If Not Informes.Inf_InscribeGrado(perio, perioFin) Then
                Return False
            End If
            ' The viewer title reuses lbltitulo, which PrimeraMuestra set to the row text in upper
            ' case followed by the mode text from lblinformate.
            Lreports.lbltitulor.Text = lbltitulo.Text
            ' MdiParent is set before Show so the viewer opens as a child of Main.
            Lreports.MdiParent = Main
            ' Label1 on Lreports gets a code that differs by report family; related keys share
            ' one, for example "3" for every debt list and "11" for every security report.
            Lreports.Label1.Text = "0"
            Lreports.Show()
            Return True
        ElseIf key1 = 2 Then ' Listado de Inscripciones Realizadas en Cursos
            searchquery = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.InformeInscribeCursos(searchquery, 0) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "6"
            Lreports.Show()
            Return True
        ElseIf key1 = 3 Then ' Listado General de Alumnos
            If Not Informes.Inf_AlumnosTodos() Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "7"
            Lreports.Show()
            Return True
        ElseIf key1 = 4 Then ' Listado de Deudas Pendientes por AULAS
            ' lblanswer is reset to 0 before the classroom dialog; if it is still 0 afterwards, or
            ' holds text Val reads as 0, no classroom was chosen.
            lblanswer.Text = 0
            aulas.lblaccion.Text = "2"
            aulas.ShowDialog()
            If Val(lblanswer.Text) = 0 Then
                ' no selecciono el aula
                Return False
            End If
            ' Current period from Now_periodo, classroom id from lblanswer and mode 1; key 5
            ' passes id 0 with mode 0, and key 12 passes a grade id with mode 2.
            If Not Informes.Report_DeudasPeriodosAulasGrado(Val(lblanswer.Text), Now_periodo.ToString, 1) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text & " Aula # " & lblanswer.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 5 Then ' Listado de Deudas Pendientes por GRADOS
            If Not Informes.Report_DeudasPeriodosAulasGrado(0, Now_periodo.ToString, 0) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 6 Then ' Listado de InculpeStatus - Inscripciones Realizadas en Grados por MES
            ' The end of the range comes from Fin_del_Mes applied to the formatted start, not from
            ' date2, so this month report ignores the second picker.
            Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fechafin As String = Fin_del_Mes(fechaorui)
            If Not Informes.Inf_InscribeGrado(fechaorui, fechafin) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.Label1.Text = "0"
            Lreports.MdiParent = Main
            Lreports.Show()
            Return True
        ElseIf key1 = 7 Then ' Listado de Inscripciones Realizadas en Cursos mes
            ' Month string is two-digit month, a slash and the year; month 3 gives "03/" plus the
            ' year, passed with mode 1 instead of key 2's mode 0.
            If Not Informes.InformeInscribeCursos(Format(fecha1.Month, "00") & "/" & fecha1.Year, 1) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "6"
            Lreports.Show()
            Return True
        ElseIf key1 = 8 Then ' Caja por POR VENTAS
            ' Sales for the day: RventasNew is set up as a range query, and in day mode date2
            ' equals date1, so both ends name the same day. The mode text and criterion are
            ' assigned after InicioReporte and then passed unchanged into CargarRepDocs, so the
            ' window's controls match the data loaded. The window is only shown when CargarRepDocs
            ' returns True.
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del día " & fecha1or
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.CmbMoving.Enabled = False
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = fecha1or
            RventasNew.Date2.Value = fecha2or
            If RventasNew.CargarRepDocs("Todos", "", fecha1or, fecha2or, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            End If
            Return False
        ElseIf key1 = 9 Then ' Pedido por Aula
            ' The classroom dialog is opened with action "3" here, not the "2" of the debt lists;
            ' as there, lblanswer still 0 means no pick.
            lblanswer.Text = 0
            aulas.lblaccion.Text = "3"
            aulas.ShowDialog()
            If Val(lblanswer.Text) = 0 Then
                ' no selecciono el aula
                Return False
            End If
            ' PeriodoChangeSet returns its choice in ValorElegido. Clearing it first means an empty
            ' value after the dialog is read as no pick, and the current Now_periodo is used
            ' instead.
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString
            ' Mode 1 with the chosen classroom; key 11 passes 0 and mode 0 for the whole period.
            If Not Informes.Report_PagosPerio(Val(lblanswer.Text), ValorElegido, 1) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text & " Aula # " & lblanswer.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "1"
            Lreports.Show()
            Return True
        ElseIf key1 = 10 Then ' Ganancias y costos por Ventas
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del día " & fecha1or
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = fecha1or
            RventasNew.Date2.Value = fecha2or
            If RventasNew.CargarRepDocs("Todos", "", fecha1or, fecha2or, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                    ' cerrar esta ventana
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 11 Then ' Listado Todos de Pago del Periodo
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString
            If Not Informes.Report_PagosPerio(0, ValorElegido, 0) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "1"
            Lreports.Show()
            Return True
        ElseIf key1 = 12 Then ' Listado de Deudas Pendientes por GRADOS
            ' The grade choice comes back through lblanswer; its Tag is cleared as well because it
            ' is appended to the title after the grade id.
            lblanswer.Text = 0
            lblanswer.Tag = ""
            Mensualidades.Text = "Seleccionar Grado en Reporte de Deudas"
            Mensualidades.ShowDialog()
            If Val(lblanswer.Text) = 0 Then
                Return False
            End If
            ' pregunta de cuatas debe seleccionar al periodo
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString()
            ' Mode 2 with the chosen grade id and the chosen or current period.
            If Not Informes.Report_DeudasPeriodosAulasGrado(Val(lblanswer.Text), ValorElegido, 2) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text & " Grado ID # " & lblanswer.Text & " " & lblanswer.Tag
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 13 Then ' Listado de Deudas Pendientes por MES
            ' Passes the period and the month number of fecha1, so month 3 arrives as 3.
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString
            If Not Informes.Report_AlumnosConDeudas(ValorElegido, Val(fecha1.Month)) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text & " Aula # " & lblanswer.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 14 Then ' Reservas del Mes
            ' Month code is the two-digit month followed directly by the year with no separator;
            ' month 3 gives "03" plus the year.
            If Not Informes.Inf_ReservasInscribe(Format(fecha1.Month, "00") & fecha1.Year) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "6"
            Lreports.Show()
            Return True
        ElseIf key1 = 21 Then ' Caja por POR VENTAS
            ' Month sales: the start is fecha1 and the end is computed below instead of being read
            ' from the pickers' fecha2.
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            RventasNew.Text = "Reporte de Ventas del mes " & fecha1or
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = fecha1or
            ' One month forward, then one day back: from day 1 of month 3 this reaches day 1 of
            ' month 4 and then day 31 of month 3. Each result passes through ToString and back
            ' into the Date, so it round-trips through the current culture's date format.
            fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
            fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' revisar un pto original con la fecha de hoy para verificar que no riespasa
            Dim limite As Date = CDate(Main.LblFecaja.Text)
            ' Clamp to the date in Main.LblFecaja: for the current month with that date on day 12,
            ' fecha2or becomes day 12 instead of the month's last day. Only the string is clamped;
            ' fecha2 keeps the month end.
            If fecha2 > limite Then
                fecha2or = Format(limite.Day, "00") & "-" & Format(limite.Month, "00") & "-" & limite.Year
            End If
            RventasNew.Date2.Value = fecha2or
            If RventasNew.CargarRepDocs("Todos", "", fecha1or, fecha2or, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            End If
            Return False
        ElseIf key1 = 22 Then ' Ganancias y costos por Ventas
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            RventasNew.Text = "Reporte de Ventas del día " & fecha1or
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = fecha1or
            fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
            fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' revisar un pto original con la fecha de hoy para verificar que no riespasa
            Dim limite As Date = CDate(Main.LblFecaja.Text)
            If fecha2 > limite Then
                fecha2or = Format(limite.Day, "00") & "-" & Format(limite.Month, "00") & "-" & limite.Year
            End If
            RventasNew.Date2.Value = fecha2or
            If RventasNew.CargarRepDocs("Todos", "", fecha1or, fecha2or, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                    ' cerrar esta ventana
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 24 Then ' Libros por Mes
            ' Opens the Libros module in month mode without going through Informes;
            ' PreparoCriterio and Mostrardato get the mode text just placed in cmbmoving, and the
            ' branch returns True without checking any result.
            Libros.Tag = "Reporte remoto"
            Libros.date1.Value = fecha1
            Libros.cmbmoving.Text = "Mes"
            Libros.cmbmodo.Text = "Completo"
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)
            Libros.MdiParent = Main
            Libros.Show()
            Return True
        ElseIf key1 = 25 Then ' Seguridad de un mes
            ' Month code as in key 14 with empty day and user arguments; key 68 adds the day in
            ' dd/MM/yyyy and keys 72 and 73 add a user.
            If Not Informes.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, "", "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "11"
            Lreports.Show()
            Return True
        ElseIf key1 = 30 Then ' Libros por Rango
            ' Offered in both range and day mode; in day mode date2 equals date1, so the books
            ' cover a single day.
            Libros.Tag = "Reporte remoto"
            Libros.date1.Value = fecha1
            Libros.date2.Value = fecha2
            Libros.cmbmoving.Text = "Rango"
            Libros.cmbmodo.Text = "Completo"
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)
            Libros.MdiParent = Main
            Libros.Show()
            Return True
        ElseIf key1 = 31 Then ' Caja por POR VENTAS
            ' Same as key 8 but offered in range mode, with both ends taken from the pickers.
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del Rango " & fecha1or
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = fecha1or
            RventasNew.Date2.Value = fecha2or
            If RventasNew.CargarRepDocs("Todos", "", fecha1or, fecha2or, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            End If
            Return False
        ElseIf key1 = 44 Then ' Servicios de Transporte Todos del día
            ' Two formats at once: the month as MM-yyyy for the search and the day as dd/MM/yyyy
            ' with slashes. Mode 0 here; key 51 passes mode 2 and key 53 an empty day for the
            ' whole month.
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Not Informes.Inf_de_ServiciosCTRLS(searchquery, fecha1or, 0) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "14"
            Lreports.Show()
            Return True
        ElseIf key1 = 51 Then ' Servicios de Transporte Cerrados solo del día
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Not Informes.Inf_de_ServiciosCTRLS(searchquery, fecha1or, 2) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "14"
            Lreports.Show()
            Return True
        ElseIf key1 = 53 Then ' Servicios de Transporte Asignados SOLO DEL MES
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_de_ServiciosCTRLS(searchquery, "", 0) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "14"
            Lreports.Show()
            Return True
        ElseIf key1 = 56 Then ' Reporte Administrativo Gerencial Resumido
            ' In month mode date1 holds the value SiSeleccionar took from Inicio_del_Mes, so the
            ' date sent is that start.
            Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_PreparaGerenAdmin(fechaorui) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "5"
            Lreports.Show()
            Return True
        ElseIf key1 = 57 Then ' Listado de Cheques Recibidos del mes
            ' Month code MM-yyyy; type 0 here and 1 in key 58.
            If Not Informes.Inf_ChequesInt(Format(fecha1.Month, "00") & "-" & fecha1.Year, 0) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "6"
            Lreports.Show()
            Return True
        ElseIf key1 = 58 Then ' Listado de los Cheques emitidos
            If Not Informes.Inf_ChequesInt(Format(fecha1.Month, "00") & "-" & fecha1.Year, 1) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "6"
            Lreports.Show()
            Return True
        ElseIf key1 = 62 Then ' Reporte Administrativo Gerencial de Saldos del mes
            ' Same dd-MM-yyyy date with type 0 for the month report; key 63 passes 1 for a single
            ' day, and both share viewer code "44".
            Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_PreparaGerenAdmiSaldos(0, fechaorui) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "44"
            Lreports.Show()
            Return True
        ElseIf key1 = 63 Then ' Reporte Administrativo Gerencial de Saldos del día
            Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_PreparaGerenAdmiSaldos(1, fechaorui) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "44"
            Lreports.Show()
            Return True
        ElseIf key1 = 64 Then ' Entradas y Salidas de Otras Monedas del mes
            ' Empty second argument for the whole month; key 66 passes the day as dd/MM/yyyy.
            If Not Informes.Inf_EspecialesAll(Format(fecha1.Month, "00") & "-" & fecha1.Year, "") Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "12"
            Lreports.Show()
            Return True
        ElseIf key1 = 66 Then ' Entradas y Salidas de Otras Monedas del día
            If Not Informes.Inf_EspecialesAll(Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) Then
                Return False
            End If
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "12"
            Lreports.Show()
            Return True
        ElseIf key1 = 68 Then ' Seguridad de un día
            ' Month code without separator, then the day with slashes and an empty user.
            If Not Informes.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "11"
            Lreports.Show()
            Return True
        ElseIf key1 = 72 Then ' Seguridad de un USUARIO
            ' listasimple returns the chosen user in ValorElegido. If PrepararListados returns
            ' False no dialog opens, ValorElegido stays empty, and the error branch runs.
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then
                listasimple.ShowDialog()
            End If
            If ValorElegido <> "" Then
                If Not Informes.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, ValorElegido) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 73 Then ' Seguridad de un USUARIO o Dispositivo
            ' Like key 72 but the day argument is empty, so only the month code and the user
            ' restrict the report.
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then
                listasimple.ShowDialog()
            End If
            If ValorElegido <> "" Then
                If Not Informes.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, "", ValorElegido) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 74 Then ' Caja por POR VENTAS estilo Z
            ' The start is built directly as day "01" of fecha1's month in dd/MM/yyyy and the end
            ' is Fin_del_Mes of fecha2, so the span starts at day 1 whatever day date1 holds.
            Dim fecha1or = "01" & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim fecha2or As String = Fin_del_Mes(fecha2)
            If Not Informes.Rep_XZ(fecha1or, fecha2or, "", "", Mone.ToString) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "28"
            Lreports.Show()
            Return True
        ElseIf key1 = 75 Then ' Caja por POR VENTAS estilo Z
            ' Range and day version: both ends come straight from the pickers with slashes.
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Not Informes.Rep_XZ(fecha1or, fecha2or, "", "", Mone.ToString) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "28"
            Lreports.Show()
            Return True
        ElseIf key1 = 78 Then ' Informe de entradas y salidas en efectivo de las Cajas
            ' Month code MM-yyyy with an empty day; key 79 adds the day. Label1 gets the Integer
            ' 30, which the Text assignment turns into "30".
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_RepTranscajasMoney(searchquery, "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 30
            Lreports.Show()
            Return True
        ElseIf key1 = 79 Then ' Informe de entradas y salidas en efectivo de las Cajas
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_RepTranscajasMoney(searchquery, fecha1or) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 30
            Lreports.Show()
            Return True
        ElseIf key1 = 80 Then ' Listado de Deudas Pendientes por MES
            ' Debts up to the month through the ToMonth method with id 0 and mode 0; key 81
            ' repeats it for one grade with mode 2 and key 82 for one classroom with mode 1.
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString
            If Not Informes.Report_DeudasPeriodosAulasGradoToMonth(0, ValorElegido, Val(fecha1.Month), 0) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 81 Then ' Listado de Deudas Pendientes por GRADOS
            lblanswer.Text = 0
            lblanswer.Tag = ""
            Mensualidades.Text = "Seleccionar Grado en Reporte de Deudas"
            Mensualidades.ShowDialog()
            If Val(lblanswer.Text) = 0 Then
                Return False
            End If
            ' pregunta de cuatas debe seleccionar al periodo
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString()
            If Not Informes.Report_DeudasPeriodosAulasGradoToMonth(Val(lblanswer.Text), ValorElegido, Val(fecha1.Month), 2) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text & " Grado ID # " & lblanswer.Text & " " & lblanswer.Tag
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 82 Then ' Listado de Deudas Pendientes por AULAS
            lblanswer.Text = 0
            aulas.lblaccion.Text = "2"
            aulas.ShowDialog()
            If Val(lblanswer.Text) = 0 Then
                ' no selecciono el aula
                Return False
            End If
            ValorElegido = ""
            PeriodoChangeSet.ShowDialog()
            If ValorElegido = "" Then ValorElegido = Now_periodo.ToString()
            If Not Informes.Report_DeudasPeriodosAulasGradoToMonth(Val(lblanswer.Text), ValorElegido, Val(fecha1.Month), 1) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text & " Aula # " & lblanswer.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "3"
            Lreports.Show()
            Return True
        ElseIf key1 = 83 Then ' Informe Vitacora
            ' dual starts True, so the report also runs when OperaStar is False and no dialog
            ' opens, or when PrepararListados returns False; then ValorElegido stays "" and the
            ' report gets an empty user. dual turns False only when the list was shown and closed
            ' without a choice.
            Dim dual As Boolean = True
            ValorElegido = ""
            If OperaStar Then
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                    If ValorElegido = "" Then dual = False
                End If
            End If
            If dual Then
                Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Not Informes.Inf_RepVitacoPorCajasUserMoneyI(fechaorui, ValorElegido, 0) Then
                    Return False
                End If
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 30
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If

        ElseIf key1 = 84 Then ' Informe Vitacora
            ' Same flow with list 9 and type 1; its error message refers to equipment.
            Dim dual As Boolean = True
            ValorElegido = ""
            If OperaStar Then
                If listasimple.PrepararListados(9) Then
                    listasimple.ShowDialog()
                    If ValorElegido = "" Then dual = False
                End If
            End If
            If dual Then
                Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Not Informes.Inf_RepVitacoPorCajasUserMoneyI(fechaorui, ValorElegido, 1) Then
                    Return False
                End If
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 30
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 85 Then ' Informe Vitacora de Operador
            ' Same selection rules as key 83. On success Lreports is not shown; its lblp labels
            ' are read after Inf_RepVitacoPorCajasUserMoneyI returns and handed to a new
            ' Espreports instead.
            Dim dual As Boolean = True
            ValorElegido = ""
            If OperaStar Then
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                    If ValorElegido = "" Then dual = False
                End If
            End If
            If dual Then
                Dim vita As New Espreports
                Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Informes.Inf_RepVitacoPorCajasUserMoneyI(fechaorui, ValorElegido, 0) Then
                    ' Pipe-separated summary in a fixed positional order: "Histórico", the date,
                    ' lblp4 to lblp19, a literal 0, lblp20 to lblp22, then lblp1 to lblp3. Key 97
                    ' builds an identical string, so a change here must be mirrored there.
                    Dim resumen As String = "Histórico" & "|" & fechaorui & _
                "|" & Lreports.lblp4.Text & _
                 "|" & Lreports.lblp5.Text & _
                "|" & Lreports.lblp6.Text & _
                "|" & Lreports.lblp7.Text & _
                "|" & Lreports.lblp8.Text & _
                 "|" & Lreports.lblp9.Text & _
                 "|" & Lreports.lblp10.Text & _
                 "|" & Lreports.lblp11.Text & _
                 "|" & Lreports.lblp12.Text & _
                 "|" & Lreports.lblp13.Text & _
                 "|" & Lreports.lblp14.Text & _
                 "|" & Lreports.lblp15.Text & _
                 "|" & Lreports.lblp16.Text & _
                 "|" & Lreports.lblp17.Text & _
                 "|" & Lreports.lblp18.Text & _
                 "|" & Lreports.lblp19.Text & _
                 "|" & 0 & _
                 "|" & Lreports.lblp20.Text & _
                "|" & Lreports.lblp21.Text & _
                 "|" & Lreports.lblp22.Text & _
                 "|" & Lreports.lblp1.Text & _
                "|" & Lreports.lblp2.Text & _
               "|" & Lreports.lblp3.Text
                    ' The chosen operator is passed for both name arguments and the date with its
                    ' dashes turned into slashes.
                    vita.VitacoradeUsuario(ValorElegido, ValorElegido, Replace(fechaorui, "-", "/"), resumen)  ' fecha unica
                    Return True
                End If
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Operador o Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
            End If
            ' Reached when the report method returns False or after the selection error message.
            Return False
        ElseIf key1 = 86 Then ' Informe de Tasas Utilizadas en Documentos por Monedas
            ' Month code MM-yyyy with an empty day; key 87 adds the day in dd/MM/yyyy.
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Not Informes.Inf_RepTasasChange(searchquery, "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 32
            Lreports.Show()
            Return True
        ElseIf key1 = 87 Then ' Informe de Cambios en la Tasa de Cambio Oficial
            searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Not Informes.Inf_RepTasasChange(searchquery, fecha1or) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 32
            Lreports.Show()
            Return True
        ElseIf key1 = 103 Then ' Informe de Descuentos Generales
            ' Both ends in dd/MM/yyyy. This key is listed in every mode, so in month mode it uses
            ' the dates SiSeleccionar took from Inicio_del_Mes and Fin_del_Mes, and in day mode
            ' one day.
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Not Informes.Inf_ReporteDescuentosGral(fecha1or, fecha2or, 0) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 33
            Lreports.Show()
            Return True
        ElseIf key1 = 88 Then ' Otros Pagos por Usuario
            ' Keys 88 to 93 share one pattern: pick a user from list 12, then call
            ' Inf_RepPayOtherListUser with the month code, the user, an empty day for 88 to 90 or
            ' the dd/MM/yyyy day for 91 to 93, and a type 0, 1 or 2. Unlike keys 83 to 85, no
            ' choice here always ends in the error message.
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, "", 0) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 89 Then ' de Otros Pagos realizados por el usuario
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, "", 1) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 90 Then ' de Pagos en Cheque recibidos 
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, "", 2) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 91 Then ' Otros Pagos por Usuario Y Dia
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year ' transformar la fecha
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, fecha1or, 0) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 92 Then ' de Otros Pagos realizados por el usuario Y Dia
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year ' transformar la fecha
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, fecha1or, 1) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 93 Then ' de Pagos en Cheque recibidos Y Dia
            ValorElegido = ""
            If listasimple.PrepararListados(12) Then listasimple.ShowDialog()
            If ValorElegido <> "" Then
                searchquery = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year ' transformar la fecha
                If Not Informes.Inf_RepPayOtherListUser(searchquery, ValorElegido, fecha1or, 2) Then Return False
                Lreports.lbltitulor.Text = lbltitulo.Text & " " & ValorElegido
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 20
                Lreports.Show()
                Return True
            Else
                listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 94 Then ' Clientes con deudas y Saldos a favor
            ' Takes no dates; Rep_Gerencial offers it only in day mode.
            If Not Informes.Rep_ClientesAll_List(3) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "36"
            Lreports.Show()
            Return True
        ElseIf key1 = 95 Then ' Documentos con IGTF
            ' Both ends in dd/MM/yyyy plus the currency text from Mone.
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Not Informes.Inf_ReporteDocsIGTF(fecha1or, fecha2or, Mone.ToString) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "38"
            Lreports.Show()
            Return True
        ElseIf key1 = 96 Then ' Despiece consolidado y detallado de documentos
            ' Dash format here, unlike the slash format of keys 95 and 103; the third argument is
            ' empty.
            Dim fecha1or = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim fecha2or = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            If Not Informes.Rep_ReportedeProductosAndServicesVendidosInDoc(fecha1or, fecha2or, "", Mone.ToString) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "39"
            Lreports.Show()
            Return True
        ElseIf key1 = 97 Then ' Exploración de todos los Operadores
            ' Same summary flow as key 85 but with an empty user and no dialog, so no selection
            ' can fail.
            Dim vita As New Espreports
            Dim fechaorui = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Informes.Inf_RepVitacoPorCajasUserMoneyI(fechaorui, "", 0) Then
                Dim resumen As String = "Histórico" & "|" & fechaorui & _
                "|" & Lreports.lblp4.Text & _
                "|" & Lreports.lblp5.Text & _
                "|" & Lreports.lblp6.Text & _
                "|" & Lreports.lblp7.Text & _
                "|" & Lreports.lblp8.Text & _
                "|" & Lreports.lblp9.Text & _
                "|" & Lreports.lblp10.Text & _
                "|" & Lreports.lblp11.Text & _
                "|" & Lreports.lblp12.Text & _
                "|" & Lreports.lblp13.Text & _
                "|" & Lreports.lblp14.Text & _
                "|" & Lreports.lblp15.Text & _
                "|" & Lreports.lblp16.Text & _
                "|" & Lreports.lblp17.Text & _
                "|" & Lreports.lblp18.Text & _
                "|" & Lreports.lblp19.Text & _
                "|" & 0 & _
                "|" & Lreports.lblp20.Text & _
                "|" & Lreports.lblp21.Text & _
                "|" & Lreports.lblp22.Text & _
                "|" & Lreports.lblp1.Text & _
                "|" & Lreports.lblp2.Text & _
                "|" & Lreports.lblp3.Text
                vita.VitacoradeUsuario("", "", Replace(fechaorui, "-", "/"), resumen)
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 98 Then ' Trazas de Procesos del mes
            ' Month and year are joined without padding and followed by "1": month 3 gives "3",
            ' the year and "1", while month 11 gives "11", the year and "1". Keys 99 and 100 build
            ' the same code.
            If Not Informes.Inf_TrazasLog(fecha1.Month & fecha1.Year & "1", "", "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "48"
            Lreports.Show()
            Return True
        ElseIf key1 = 99 Then ' Trazas de Procesos del día
            Dim fecha1or = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Not Informes.Inf_TrazasLog(fecha1.Month & fecha1.Year & "1", fecha1or, "") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "48"
            Lreports.Show()
            Return True
        ElseIf key1 = 100 Then ' Auditoría de Cambios importantes
            If Not Informes.Inf_auditoriadeCambios(fecha1.Month & fecha1.Year & "1") Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "48"
            Lreports.Show()
            Return True
        ElseIf key1 = 101 Then ' Auditoría de Validación de Base de Datos
            ' CStr turns both Dates into the current culture's default date text rather than a
            ' fixed pattern.
            If Not Informes.Inf_auditoriaBaseDatosOutside(CStr(fecha1), CStr(fecha2)) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "49"
            Lreports.Show()
            Return True
        ElseIf key1 = 102 Then ' Errores Criticos con Impresoras y Dispositivos
            If Not Informes.Inf_auditoriaBaseDatosOutsideCriticos(CStr(fecha1), CStr(fecha2)) Then Return False
            Lreports.lbltitulor.Text = lbltitulo.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "49"
            Lreports.Show()
            Return True
        Else
            Return False
        End If
    End Function
#Region "Configuraciones de Filtrar"
    ''' <summary>
    ''' Applies the mode in cmbramgo to the pickers, updates lblinformate and rebuilds whichever
    ''' list level lbldondel says is showing. date2 is disabled first and re-enabled only in range
    ''' mode. Mes moves both pickers to the values from Inicio_del_Mes and Fin_del_Mes; Día copies
    ''' date1 into date2 so single-day reports get equal ends.
    ''' </summary>
    Private Sub SiSeleccionar()
        Dim fecha1 As Date
        fecha1 = date1.Value
        date2.Enabled = False
        If cmbramgo.Text = "Mes" Then
            ' Dev_Mes's result for the month number goes into lblinformate, which PrimeraMuestra
            ' later appends to the report title.
            lblinformate.Text = "Del Mes " & Dev_Mes(Val(fecha1.Month)) & " - " & fecha1.Year
            date1.Value = Inicio_del_Mes(fecha1)
            date2.Value = Fin_del_Mes(fecha1)
        ElseIf cmbramgo.Text = "Rango" Then
            ' The dates are concatenated in their default string form for the current culture.
            lblinformate.Text = "Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
            date2.Enabled = True
        Else
            lblinformate.Text = "Del " & cmbramgo.Text & " (" & date1.Value & ")"
            date2.Value = fecha1
        End If
        date1.Focus()
        ' An empty lbldondel.Text means the category level; otherwise the category id kept in its
        ' Tag is rebuilt for the new mode.
        If lbldondel.Text = "" Then AMainReportes_List() Else AReportes_List(cmbramgo.Text, Val(lbldondel.Tag))
    End Sub
#End Region
#Region "Reportes"
    ''' <summary>
    ''' Appends the grade reports for the mode. Each row gets its text and image index, then subitem
    ''' 1 the AMake_ProcessStar key, subitem 2 the description and subitem 3 the flag used as priv,
    ''' here "1" for every row. Range mode adds no rows. Istodaymismo is set only in month mode,
    ''' when the selected month matches Main.LblFecaja's.
    ''' </summary>
    Public Sub Rep_Grados(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        ' The label text is converted implicitly to a Date, so it must parse in the current
        ' culture.
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 3
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            ' iongMayor indexes the row just added; AReportes_List has cleared the list, so
            ' indices start at 0 and must rise by one after each row.
            LvReportes.Items.Add("Listado general de Alumnos y Deudas Todos", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(5)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de todos los alumnos y sus deudas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos y Deudas por Grado", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(12)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos vinculados en grado específico")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos y Deudas por Aula", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(4)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos vinculados en aula específica")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos con Deudas solo del Mes", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(13)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos con deudas solo del Mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos con Deudas hasta el Mes", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(80)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos con deudas hasta el Mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos y Deudas por Grado hasta el Mes", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(81)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos vinculados en grado específico con deudas hasta el Mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado general de Alumnos y Deudas por Aula hasta el Mes", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(82)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de alumnos vinculados en aula específica con deudas hasta el Mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado de Inscripciones Realizadas en Grados", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(6)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte de Inscripciones realizadas en el mes de distintos Grados")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado de Pago del Periodo por Aula", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(9)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte de Pago del periodo por Aulas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado de Pago del Periodo Todos", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(11)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte de Pago del periodo - Todos los alumnos")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reservas de Inscripción en el Periodo seleccionado", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(14) 'Inf_ReservasInscribe()
            LvReportes.Items.Item(iongMayor).SubItems.Add("Listado de las reservas o abonos a inscripción en el periodo seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            iongMayor = 0
        Else
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Lista de Inscripciones Realizadas en Grados", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(1)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un listado de Inscripciones realizadas en el día seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        End If
    End Sub
    ''' <summary>
    ''' Month mode offers key 7 and day mode key 2, both flagged 1; range mode adds nothing.
    ''' Istodaymismo is set when the month, or in day mode the exact day, equals Main.LblFecaja's
    ''' date.
    ''' </summary>
    Public Sub Rep_Cursos(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 3
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Lista de Inscripciones Realizadas en Cursos", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(7)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un listado de Inscripciones realizadas en distintos cursos en el mes seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            iongMayor = 0
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Lista de Inscripciones Realizadas en Cursos", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(2)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un listado de Inscripciones realizadas en distintos cursos en el día seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        End If
    End Sub
    ''' <summary>
    ''' Only month mode lists a report, key 3, which takes no dates; day and range modes leave the
    ''' list empty, though day mode still updates Istodaymismo.
    ''' </summary>
    Public Sub Rep_Alumnos(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 7
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Listado general de Alumnos", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(3)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Reporte general de todos los alumnos registrados")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            iongMayor = 0
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            iongMayor = 0
        End If
    End Sub
    ''' <summary>
    ''' Leaves Istodaymismo untouched. Month mode offers key 53 for the whole month, day mode keys
    ''' 44 and 51, range mode none.
    ''' </summary>
    Public Sub Rep_Servicios(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        If sel_cmd = "Mes" Then
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Servicios de Transporte del Mes", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(53)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los servicios de transporte del mes seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
        Else
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Servicios de Transporte", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(44)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los servicios de transporte del día seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Servicios de Transporte Cerrados", 1)
            LvReportes.Items.Item(iongMayor).SubItems.Add(51)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra los servicios de transporte cerrados del día seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        End If
    End Sub
    ''' <summary>
    ''' privi 0 is the image index of every row. Month mode offers key 24; range and day modes both
    ''' offer key 30, which in day mode covers a single day because SiSeleccionar set date2 to
    ''' date1.
    ''' </summary>
    Public Sub Rep_Libros(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 0
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Libros (Ventas,Compras,Resumen)", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(24)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el Modulo con los Libros de ventas,compras y resumen del periodo")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            LvReportes.Items.Add("Libros (Ventas,Compras,Resumen)", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(30)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el Modulo con los Libros de ventas,compras y resumen en un Rango")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Libros (Ventas,Compras,Resumen)", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(30)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el Modulo con los Libros de ventas,compras y resumen en un Rango")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
        End If
    End Sub
    ''' <summary>
    ''' privi 4 is the image index of every row. Key 25 is added as a string and the rest as
    ''' numbers; both end up as subitem text. Month mode lists 25, 73, 98, 100, 101 and 102, range
    ''' mode only 101 and 102, day mode 68, 72, 99, 101 and 102. The last row of each branch skips
    ''' the index increment since nothing follows it.
    ''' </summary>
    Public Sub Rep_Seguridad(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 4
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Informe de Seguridad", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add("25")
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Informe de Seguridad por usuario", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(73)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los accesos de un usuario específico y los parametros que afectaron en el mes.")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Trazas de Procesos y Acciones", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(98)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Auditoría de Cambios importantes", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(100)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de los cambios de configuración o criticos en el Sistema")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(101)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(102)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(101)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(102)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Informe de Seguridad", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(68)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron en un día específico")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Informe de Seguridad por usuario", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(72)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra todos los accesos de un usuario específico y los parametros que afectaron en día determinado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Trazas de Procesos y Acciones", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(99)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(101)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(102)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
        End If
    End Sub
    ''' <summary>
    ''' Month mode flags keys 96, 56 and 62 with "1" and the rest "0"; day mode flags only 63. Month
    ''' mode uses keys 21 and 22, which compute their own month end, day mode keys 8 and 10 over a
    ''' one-day range, and range mode keys 31 and 75.
    ''' </summary>
    Public Sub Rep_Gerencial(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 7
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Contenido de Items en Documentos - Todos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(96)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Prepara un listado de contenido de Items vendidos en un documento en un Mes determinado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Administrativo Gerencial Resumido", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(56)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Resumen con todos los detalles de ventas,compras e inventarios asi como cuentas pendientes o pagadas en el periodo seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(62)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Ventas por Documentos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(21)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(22)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Rápido estilo Z", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(74)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte Global resumido con las movimientos financieros al estilo Z o X")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Tasas de Cambio", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(86)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")

            iongMayor += 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(103)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(95)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
            ' inf caja rango
            LvReportes.Items.Add("Reporte de Ventas por Documentos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(31)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Rápido estilo Z", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(75)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte resumido con las movimientos financieros al estilo Z o X,dentro de un rango")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(103)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(95)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            LvReportes.Items.Add("Reporte de Ventas por Documentos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(8)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(10)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Rápido estilo Z", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(75)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte resumido con las movimientos financieros al estilo Z o X")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1

            LvReportes.Items.Add("Reporte de Tasas de Cambio", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(87)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(103)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Clientes con Deudas y Saldo a Favor", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(94)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el listado de clientes con Deudas y saldo a favor,aplica solo para el dia de hoy")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(95)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(63)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
        End If
    End Sub
    ''' <summary>
    ''' Month mode flags 57, 58 and 64 with "1" and day mode flags 66; every other row is "0", so it
    ''' skips the remote check. Range mode adds nothing. Month keys 88 to 90 and day keys 91 to 93
    ''' open the same user picker.
    ''' </summary>
    Public Sub Rep_PagosyCobros(ByVal sel_cmd As String)
        Dim iongMayor As Integer = 0 ' conteo
        Istodaymismo = False ' SI ES HOY IGUAL A HOY
        Dim fecha1 As Date
        fecha1 = date1.Value ' el SUPER DATE1
        Dim fechaLim As Date
        fechaLim = Main.LblFecaja.Text ' el SUPER DATE2
        Dim privi As Short = 1
        If sel_cmd = "Mes" Then
            If fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales" ' Cambia el titulo a un General
            LvReportes.Items.Add("Listado de Cheques Recibidos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(57)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Listado de cheques recibidos en el periodo seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            LvReportes.Items.Add("Listado de Cheques Emitidos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(58)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Listado de cheques emitidos en el periodo seleccionado")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            ' Otras monedas
            LvReportes.Items.Add("Reporte de Entradas y Salidas de Otras Mondedas", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(64)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el reporte con las entradas y salidas en Pago de Otras monedas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            ' Movimientos de dinero en cajas
            LvReportes.Items.Add("Informe de Movimientos de dinero en Cajas/Operadores", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(78)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de los distintos medios de Pago registrados en caja")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Otros Pago Por OPeradores
            LvReportes.Items.Add("Informe Detallado de Otros Pago Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(88)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Otros Pago vinculado a un usuario en el mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Cheques Por OPeradores
            LvReportes.Items.Add("Informe Detallado de los Cheques Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(89)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Cheques vinculado a un usuario en el mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Otras Monedas Por Operador
            LvReportes.Items.Add("Informe Detallado de Otras Monedas Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(90)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Otras Monedas vinculado a un usuario en el mes")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango" ' Cambia el titulo a un General
        Else
            If fecha1.Day = fechaLim.Day And fecha1.Month = fechaLim.Month And fecha1.Year = fechaLim.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios" ' Cambia el titulo a un General
            ' otras monedas
            LvReportes.Items.Add("Reporte de Entradas y Salidas de Otras Mondedas", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(66)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra el reporte con las entradas y salidas en Pago de Otras monedas")
            LvReportes.Items.Item(iongMayor).SubItems.Add("1")
            iongMayor += 1
            ' dinero en equipo
            LvReportes.Items.Add("Informe Detallado de dinero en Equipo específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(83)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de los distintos medios de Pago vinculado a un equipo")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' dinero en operador
            LvReportes.Items.Add("Informe Detallado de dinero por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(84)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte de los distintos medios de Pago vinculado a un usuario")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Exploración de Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(85)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra una Vitacora de un operador de todas sus transacciones")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            LvReportes.Items.Add("Exploración de Operadores todos", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(97)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra una Vitacora de un operador de todas sus transacciones")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Otros Pago Por OPeradores
            LvReportes.Items.Add("Informe Detallado de Otros Pago Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(91)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Otros Pago vinculado a un usuario en el día")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Cheques Por OPeradores
            LvReportes.Items.Add("Informe Detallado de los Cheques Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(92)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Cheques vinculado a un usuario en el día")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
            ' Otras Monedas Por Operador
            LvReportes.Items.Add("Informe Detallado de Otras Monedas Recibidos por Operador específico", privi)
            LvReportes.Items.Item(iongMayor).SubItems.Add(93)
            LvReportes.Items.Item(iongMayor).SubItems.Add("Muestra un Reporte listado de todos los registros en Otras Monedas vinculado a un usuario en el día")
            LvReportes.Items.Item(iongMayor).SubItems.Add("0")
            iongMayor += 1
        End If
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Click and selection change both refresh the labels, so mouse and arrow keys keep them in
    ''' step with the focused row.
    ''' </summary>
    Private Sub LvReportes_Click(sender As Object, e As EventArgs) Handles LvReportes.Click
        PrimeraMuestra()
    End Sub
    Private Sub LVreportes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LvReportes.SelectedIndexChanged
        PrimeraMuestra()
    End Sub
    ''' <summary>
    ''' Runs only when the list has rows; the Enter handler below has no such check.
    ''' </summary>
    Private Sub LvReportes_DoubleClick(sender As Object, e As EventArgs) Handles LvReportes.DoubleClick
        If LvReportes.Items.Count > 0 Then
            SegundaMuestra()
        End If
    End Sub
    Private Sub LVreportes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LvReportes.KeyPress
        ' Enter on an empty list uses lblprivilegio "0": at the category level AReportes_List gets
        ' id 0 and fills nothing, while at a report level AMake_ProcessStar gets key 0, reaches
        ' its final Else and the not-found message appears.
        If e.KeyChar = Chr(13) Then
            SegundaMuestra()
        End If
    End Sub
    ''' <summary>
    ''' Copies the focused row's subitems into hidden labels: subitem 1 to lblprivilegio (category
    ''' id or report key), 2 to lbldetalla and 3 to lblloubica (the flag). It reads FocusedItem
    ''' rather than the selection, so the labels follow keyboard focus.
    ''' </summary>
    Public Sub PrimeraMuestra()
        If LvReportes.Items.Count > 0 Then
            lbltitulo.Text = LvReportes.FocusedItem.Text.ToUpper & " " & lblinformate.Text
            lbldetalla.Text = LvReportes.FocusedItem.SubItems.Item(2).Text
            lblprivilegio.Text = LvReportes.FocusedItem.SubItems.Item(1).Text
            lblloubica.Text = LvReportes.FocusedItem.SubItems.Item(3).Text
        End If
    End Sub
    ''' <summary>
    ''' At the category level lblprivilegio holds the category id, opened with the current mode. At
    ''' a report level it is the report key and lblloubica becomes priv; Val turns "0" or empty text
    ''' into 0. The dates go as SiSeleccionar last set them.
    ''' </summary>
    Public Sub SegundaMuestra()
        If lbldondel.Text = "" Then
            AReportes_List((cmbramgo.Text), Val(lblprivilegio.Text))
        Else
            If AMake_ProcessStar(Val(lblprivilegio.Text), Val(lblloubica.Text), date1.Value, date2.Value) = False Then
                MsgBox("¡No se encuentra el Reporte Solicitado " & lblinformate.Text & "!", MsgBoxStyle.Exclamation, "Sin Respuesta del Reporte")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only edits on a focused picker rebuild; values assigned by Load and PrepararEntorno while
    ''' focus is elsewhere don't come through here.
    ''' </summary>
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        If date1.Focused Then
            SiSeleccionar()
        End If
    End Sub
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        If date2.Focused Then
            SiSeleccionar()
        End If
    End Sub
    ''' <summary>
    ''' Setting cmbramgo.Text in code, as Load and PrepararEntorno do, doesn't rebuild; only a
    ''' change while the combo has focus does.
    ''' </summary>
    Private Sub cmbramgo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbramgo.SelectedIndexChanged
        If cmbramgo.Focused Then
            SiSeleccionar()
        End If
    End Sub
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Only one column is ever defined, so Details view shows the item text but not the description
    ''' subitems.
    ''' </summary>
    Private Sub VToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VToolStripMenuItem.Click
        LvReportes.View = View.Details
    End Sub

    Private Sub VistaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaToolStripMenuItem.Click
        LvReportes.View = View.LargeIcon
    End Sub

    Private Sub IconosPequeñosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IconosPequeñosToolStripMenuItem.Click
        LvReportes.View = View.SmallIcon
    End Sub

    Private Sub ListaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaToolStripMenuItem.Click
        LvReportes.View = View.List
    End Sub

    Private Sub TileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TileToolStripMenuItem.Click
        LvReportes.View = View.Tile
    End Sub

    ''' <summary>
    ''' Clearing lbldondel makes SiSeleccionar rebuild the category level, and resetting the Tag
    ''' drops the id of the category that was open.
    ''' </summary>
    Private Sub tlrestar_Click(sender As Object, e As EventArgs) Handles tlrestar.Click
        lbldondel.Tag = 0
        lbldondel.Text = ""
        SiSeleccionar()
    End Sub
End Class

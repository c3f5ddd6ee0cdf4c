Imports Colegios.ModMain
Imports System
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.StringWriter
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports Microsoft.Win32

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Invoices other concepts without a student: after the operator, Legaliza and fiscal-printer
    ''' checks, Pago is reset to no student and no customer and shown modally.
    ''' </summary>
    Private Sub FacturarOtrosConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufctotros.Click
        ' Each check that returns False ends the handler here with no message of its own.
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        If Legaliza() = False Then Exit Sub

        If Pfiscal = True Then
            ' PFNerror is cleared here and tested after the printer calls, so a value left from an
            ' earlier call does not block this sale.
            PFNerror = False
            Dim FnCom As New Fiscales
            FnCom.Get_FuncionesPF(ImpFact.ToString, 0)

            ' A date mismatch stops the sale before PFNerror is tested.
            If FnCom.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If

            If PFNerror Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        End If
        ' Every field a previous call may have left in Pago is reset before it is shown.
        Pago.LblFinal.Text = 0
        Pago.lblavisa.Text = "Otros Conceptos"

        Pago.lblaquienfacturo.Text = 0
        Pago.TxtRif.Text = ""
        Pago.TxtSearch.Text = ""

        Pago.LblIDalumno.Text = 0
        Pago.lblgrado.Text = ""
        Pago.lblseccion.Text = ""
        Pago.LBLNAME.Text = ""
        Pago.ShowDialog()
    End Sub

    Private Sub AbrirUnaFacturaAgrupadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirUnaFacturaAgrupadaToolStripMenuItem.Click
        ' Unlike other-concepts invoicing, opening a group skips Legaliza and adds a Seguro check.
        If VerificarOperadoresEnTurno() = False Then Exit Sub

        If Pfiscal = True Then
            PFNerror = False
            Dim FnCom As New Fiscales
            FnCom.Get_FuncionesPF(ImpFact.ToString, 0)

            If FnCom.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If

            If PFNerror Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        End If

        ' HRespA is cleared before Seguro, so only an approval given during this call lets the
        ' group open.
        HRespA = False
        Seguro(59, "")
        If HRespA = False Then Exit Sub
        Pago.LblFinal.Text = 0
        ' Only when AbrirGrupo returns True is the stored group loaded into Pago by MOntarPedidoX;
        ' otherwise the user is told no group exists.
        If AbrirGrupo() = True Then
            Pago.lblavisa.Text = "Otros Conceptos"
            Pago.LblIDalumno.Text = 0
            Pago.lblgrado.Text = ""
            Pago.lblseccion.Text = ""
            Pago.LBLNAME.Text = ""
            Pago.MOntarPedidoX()
            Pago.ShowDialog()
        Else
            MsgBox("¡No existe ningun grupo de facturas!", MsgBoxStyle.Exclamation, "Grupo de Facturas")
        End If
    End Sub

    Private Sub RealizarUnaNotaDeCreditoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudevolverventa.Click
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        ' The credit note is left entirely to Seguro with code 24; nothing here runs after it.
        Seguro(24, "")
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscarepresentantes.Click
        ' listaAlumnos is switched to representative search through its title and option text
        ' before it opens as an MDI child.
        listaAlumnos.lp1.Text = "Busqueda de Representantes"
        listaAlumnos.chkopcion.Text = "Listado de Representantes"

        listaAlumnos.TextBox1.Focus()

        listaAlumnos.MdiParent = Me
        listaAlumnos.Show()
    End Sub

    Private Sub BarraDeHerramientasEstandarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarraDeHerramientasEstandarToolStripMenuItem.Click
        ' The check mark and the toolbar's visibility are flipped together, so they always agree.
        If BarraDeHerramientasEstandarToolStripMenuItem.Checked = True Then
            BarraDeHerramientasEstandarToolStripMenuItem.Checked = False
            ToolStrip1.Visible = False
        Else
            BarraDeHerramientasEstandarToolStripMenuItem.Checked = True
            ToolStrip1.Visible = True
        End If
    End Sub

    Private Sub Tlcursos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcursos.Click
        ' Toolbar buttons call PerformClick on the matching menu item, so permission checks and
        ' setup live only in the menu handlers.
        mnufichacursos.PerformClick()
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        mnucalculadora.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        mnucheqdep.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        mnusendcorreo.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        mnudetalles.PerformClick()
    End Sub


    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        InventarioDeOtrosConceptosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        mnuprofsores.PerformClick()
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlaulas.Click
        mnuseccionesyaulas.PerformClick()
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmatricula.Click
        mnumatricula.PerformClick()
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclientes.Click
        Seguro(51, "")
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        mnuclientes.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        mnualumnos.PerformClick()
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        mnudevolverventa.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        mnufctotros.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlabrirfact.Click
        AbrirUnaFacturaAgrupadaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpagosperi.Click
        mnuperiodos.PerformClick()
    End Sub

    Private Sub EmpleadosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosToolStripMenuItem1.Click
        ' Opening employees is left to Seguro with code 70.
        Seguro(70, "")
    End Sub

    Private Sub PorPagarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorPagarToolStripMenuItem1.Click
        ' Cuenta serves three ledgers chosen by the first argument: 2 supplier payables here, 0
        ' receivables and 1 customer payables below.
        Seguro(7, "Cuentas por Pagar a Proveedores")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(2, 0, "", 0, 0)
        ' Only this mode sets the window title; the other two keep whatever Text Cuenta already
        ' has.
        Cuenta.Text = "Cuentas por pagar a proveedores"
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    Private Sub CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CToolStripMenuItem.Click
        ' Receivables and customer payables share permission 75.
        Seguro(75, "Cuentas por cobrar a clientes")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(0, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    Private Sub PorPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorPagarToolStripMenuItem.Click
        Seguro(75, "Cuentas por Pagar a clientes")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(1, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    Private Sub TMRENVOCA_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMRENVOCA.Tick
        ' Animates lblconfiguration: the size in Tag drops by 8 each tick, so 40 shows 32, 24 and
        ' 16, then reaching 8 stops the timer.
        If Not IsNumeric(TMRENVOCA.Tag) Then
            ' A missing or non-numeric Tag becomes 0, which falls to -8 and stops the timer on the
            ' first tick.
            TMRENVOCA.Tag = 0
        End If

        TMRENVOCA.Tag -= 8
        If TMRENVOCA.Tag <= 8 Then
            TMRENVOCA.Enabled = False
        Else
            Try
                ' CInt of Tag gives the size in points; a font that cannot be built lands in the
                ' Catch.
                Dim miFont As New Font(lblconfiguration.Font.Name, CInt(TMRENVOCA.Tag), FontStyle.Bold)


                lblconfiguration.Font = miFont

                If lblconfiguration.Visible = False Then
                    lblconfiguration.Visible = True
                End If
            Catch ex As Exception
                ' On failure the label is hidden and the animation ends instead of failing again
                ' on every tick.
                lblconfiguration.Visible = False
                TMRENVOCA.Enabled = False
            End Try

        End If

    End Sub

    Private Sub SelecciónDeInstitucionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecciónDeInstitucionesToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub

        ' The main form itself counts as one open form, so any other open window blocks the change
        ' of company.
        Dim FormCounters As Short = Val(My.Application.OpenForms.Count)
        If FormCounters > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas abiertas antes de cambiar de empresa!", MsgBoxStyle.Exclamation, "Cambio de Empresa")
            Exit Sub
        End If
        ' EmpresaS is modal, so the rest of the program waits until it closes.
        EmpresaS.ShowDialog()
    End Sub

    Private Sub mnuctrlcurso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuctrlcurso.Click
        Seguro(21, "")
    End Sub

    Private Sub tlpagoscur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpagoscur.Click
        mnuctrlcurso.PerformClick()
    End Sub

    Private Sub ToolStripButton13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        mnusalir.PerformClick()
    End Sub

    Private Sub LoNuevoDelProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoNuevoDelProductoToolStripMenuItem.Click
        web1.Tlt1.Text = "http:\\www.vendor.example"
        web1.wbro1.Navigate("http://www.vendor.example/ve/productos/colegios_/last_modified.php")
        web1.MdiParent = Me
        web1.Show()
    End Sub

    Private Sub EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarFacturaAgrupadaAlmacenadaToolStripMenuItem.Click
        ' The group file lives in the company folder and is named per user with YoSoy, so only the
        ' current user's group is deleted.
        Dim Rutageneral = RutaMain.ToString + EmpFolder + "Cuentas\Gshovagsrt" + YoSoy + ".shh"
        If My.Computer.FileSystem.FileExists(Rutageneral) = False Then
            MsgBox("¡No hay Grupo de Facturas Agrupadas y Guardadas!", MsgBoxStyle.Exclamation, "NO existe Grupo")
            Exit Sub
        End If
        Dim x As Int16
        x = MsgBox("¿Desea Eliminar el Grupo de Facturas Guardados previamente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Grupo de Facturas Guardadas")
        ' 7 is the No result of MsgBox.
        If x = 7 Then Exit Sub
        HRespA = False
        Seguro(44, "")
        If HRespA = False Then Exit Sub
        Try
            ' The file is checked again because it may have gone between the first check and the
            ' approval.
            If My.Computer.FileSystem.FileExists(Rutageneral) = True Then
                My.Computer.FileSystem.DeleteFile(Rutageneral)
                MsgBox("¡Grupo de Facturas Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminado Satisfactorio")
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo eliminar el Grupo de Facturas! " + ex.Message, MsgBoxStyle.Exclamation, "Grupo de Facturas Guardadas")
        End Try

    End Sub

    Private Sub ImportarDesdeArchivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Click
        ' While toton is set an advanced function is running, and the import and the balance are
        ' refused.
        If toton = True Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        Dim x As Int16
        x = MsgBox("¿Esta seguro de realizar esta operación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Importar Base de Datos")
        If x = 7 Then Exit Sub
        ' The permission check comes after the confirmation, so declining asks for no credentials.
        Seguro(74, "Importar Datos desde archivos")
        If HRespA = False Then Exit Sub
        ImportProdfromfiles.MdiParent = Me
        ImportProdfromfiles.Show()
    End Sub

    Private Sub mnuretenercompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Folderretencionesd3xd = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        ' Adds the trailing backslash so the relative path joins correctly whatever form the
        ' folder path takes.
        If Microsoft.VisualBasic.Right(Folderretencionesd3xd, 1) <> "\" Then
            Folderretencionesd3xd = Folderretencionesd3xd & "\" 'Agrega un Slash
        End If
        Folderretencionesd3xd = Folderretencionesd3xd & "Sistemas DordaBex\DordaBex Retenciones\Retenciones.exe"
        ' When the module is not installed nothing is shown; the message appears only if starting
        ' it fails.
        If My.Computer.FileSystem.FileExists(Folderretencionesd3xd) = True Then
            Try
                System.Diagnostics.Process.Start(Folderretencionesd3xd)
            Catch ex As Exception
                MsgBox("¡Modulo de Retención no disponible", MsgBoxStyle.Exclamation, "Retenciones")
            End Try

        End If
    End Sub

    Private Sub BalanceAdministrativoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceAdministrativoToolStripMenuItem.Click
        If toton = True Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        If Legaliza() = False Then Exit Sub
        Seguro(102, "")
        If HRespA = False Then Exit Sub
        BalanceEmpresa.MdiParent = Me
        BalanceEmpresa.Show()
    End Sub

    Private Sub mnuvpos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvpos.Click
        ' WhereIam True marks a remote company; this function is refused there.
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If
        ' With ModVpos 0 the menu does nothing and shows no message.
        If ModVpos = 0 Then Exit Sub
        Seguro(106, "Configuración y funciones Merchant")
        If HRespA = False Then Exit Sub
        MerchantOtp.ShowDialog()
    End Sub

    Private Sub NotificacionesYAlertasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotificacionesYAlertasToolStripMenuItem.Click
        ' A new Espreports instance builds the notices report on each click.
        Dim Noticias As New Espreports
        Noticias.RepNoticiasfind()
    End Sub

    Private Sub mnuinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuinfo.Click
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If
        UpdateHeres()
        Seguro(22, "")
        If HRespA = False Then Exit Sub
        CajaInfp.MdiParent = Me
        CajaInfp.Show()
    End Sub

    Private Sub CajaChicaValoresAcumuladosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CajaChicaValoresAcumuladosToolStripMenuItem.Click
        UpdateHeres()
        If WhereIam = True Then
            ' Petty cash is allowed for a remote company only when CheckRutaMaininRemote succeeds.
            If CheckRutaMaininRemote() = False Then
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " + Ser_localHost)
                Exit Sub
            End If
        End If
        Seguro(110, "Ingresar a Valores acumulados - Caja Chica")
        If HRespA = False Then Exit Sub
        CajaChica.MdiParent = Me
        CajaChica.Show()
    End Sub

    Private Sub MensualidadesYCostosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumensycostos.Click
        ' Only the permission check runs here; nothing opens after an approval.
        Seguro(66, "Ingresar a lista de grados y costos")
        If HRespA = False Then Exit Sub
    End Sub

    Private Sub InventarioDeEquiposYMoviliarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuequiposymov.Click
        Seguro(91, "Ingresar a Equipos y Mobiliario")
        If HRespA = False Then Exit Sub
        muebles.MdiParent = Me
        muebles.Show()
    End Sub

    Private Sub MnuInsumos_Click(sender As Object, e As EventArgs) Handles MnuInsumos.Click
        ' Supplies share permission 91 with equipment and fixed costs.
        Seguro(91, "Ingresar a Insumos y articulos internos")
        If HRespA = False Then Exit Sub
        InsumosInv.MdiParent = Me
        InsumosInv.Show()
    End Sub

    Private Sub InventarioDeOtrosConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventarioDeOtrosConceptosToolStripMenuItem.Click
        Seguro(18, "")
    End Sub

    Private Sub mnumatricula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumatricula.Click
        Seguro(54, "")
    End Sub

    Private Sub mnuseccionesyaulas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuseccionesyaulas.Click
        Seguro(52, "")
    End Sub

    Private Sub FichaDeCursosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufichacursos.Click
        Seguro(28, "")
    End Sub

    Private Sub DefinirTasaDeCambioDeMonedasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTasaDeCambioDeMonedasToolStripMenuItem.Click
        ' An empty Monex1 means no currencies are defined, so there is nothing to set a rate for.
        If Monex1.ToString <> "" Then
            Seguro(103, "Redefinir valor de cambio de monedas")
            If HRespA = False Then Exit Sub
            ' SeriedeAcciLocales(0) prepares the dialog before it is shown modally.
            MoneyAllsType.SeriedeAcciLocales(0)
            MoneyAllsType.ShowDialog()
        Else
            MsgBox("¡No estan definidas las monedas para establecer el cambio!", MsgBoxStyle.Exclamation, "Faltan los datos de las monedas")
        End If

    End Sub

    Private Sub mnuauxilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuauxilio.Click
        Showhelp1("ineedhelp", "")
    End Sub

    Private Sub RepresentantesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepresentantesToolStripMenuItem.Click
        Seguro(19, "Representantes")
        If HRespA = False Then Exit Sub
        Representantes.MdiParent = Me
        Representantes.Show()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        RepresentantesToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ReporteDeDocumentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporteDeDocumentosToolStripMenuItem.Click
        Seguro(17, "Reporte de Documentos")
        If HRespA = False Then Exit Sub
        ' Both reports start on the single day shown in LblFecaja.
        RventasNew.SetDatosIniciales("", "", LblFecaja.Text, LblFecaja.Text, "Reporte de Documentos", "", "", Mone.ToString, 1)
        RventasNew.MdiParent = Me
        RventasNew.Show()
    End Sub

    Private Sub ReporteFinancieroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporteFinancieroToolStripMenuItem.Click
        Seguro(17, "Reporte Financiero")
        If HRespA = False Then Exit Sub
        Rfinanciero.SetDatosIniciales("", "", LblFecaja.Text, LblFecaja.Text, "Reporte Financiero", 0, 0, 0, False, False)
        Rfinanciero.MdiParent = Me
        Rfinanciero.Show()
    End Sub

    Private Sub AuditoriaSeniatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditoriaSeniatToolStripMenuItem.Click
        Seguro(37, "Auditoría por Deberes Formales")
        If HRespA = False Then Exit Sub
        Dim bos As String = "seniat"
        ' A cancelled or wrong entry ends the handler with no message; only an exact match opens
        ' AuditoriaFiscal.
        Dim SENIATcod As String = InputBox("¡Introduzca su clave de Auditoria!", "Función de Soporte", "", -1, -1)
        Dim FechaServer As Date = CDate(Me.LblFecaja.Text)

        ' 170 and 862 are the ISO 3166 numeric codes of Colombia and Venezuela; any other country
        ' gets the generic prefix.
        If MyCodeCountry = 170 Then
            bos = "dian"
        ElseIf MyCodeCountry = 862 Then
            bos = "seniat"
        Else
            bos = "fiscal"
        End If

        ' The expected key is the prefix followed by the four-digit year of LblFecaja, so it
        ' changes with the cashier date, not the clock.
        Dim passget As String = bos & FechaServer.Year
        If SENIATcod <> passget Then Exit Sub


        AuditoriaFiscal.MdiParent = Me
        AuditoriaFiscal.Show()
    End Sub

    Private Sub mnuRetIvaRecibe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetIvaRecibe.Click
        Seguro(63, "Retenciones de Impuestos Recibidas")
        If HRespA = False Then Exit Sub
        RetenidoIVA.MdiParent = Me
        RetenidoIVA.Show()

    End Sub

    Private Sub mnuRetIvaEmite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetIvaEmite.Click
        ' Emitted and received retentions share one permission: 63 for tax retentions, 92 for ISLR
        ' and municipal ones.
        Seguro(63, "Retenciones de Impuestos Emitidas")
        If HRespA = False Then Exit Sub
        RetencionesIVA.MdiParent = Me
        RetencionesIVA.Show()
    End Sub

    Private Sub mnuRetISLRRecibe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetISLRRecibe.Click
        Seguro(92, "Retenciones de ISLR recibidas")
        If HRespA = False Then Exit Sub
        RetenidoISLR.MdiParent = Me
        RetenidoISLR.Show()
    End Sub

    Private Sub mnuRetISLREmite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetISLREmite.Click
        Seguro(92, "Retenciones de ISLR Emitidas")
        If HRespA = False Then Exit Sub
        RetencionesISLR.MdiParent = Me
        RetencionesISLR.Show()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ReporteDeDocumentosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub mnuCososFijos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCososFijos.Click
        Seguro(91, "Ingresar a Costos Fijos")
        If HRespA = False Then Exit Sub
        CostosFijos.MdiParent = Me
        CostosFijos.Show()
    End Sub

    Private Sub EmisiónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmisiónToolStripMenuItem.Click
        Seguro(92, "Retenciones Municipales Emitidas")
        If HRespA = False Then Exit Sub
        RetMcpalEmite.MdiParent = Me
        RetMcpalEmite.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        ' Municipal retentions received use the same permission 92 as those emitted.
        Seguro(92, "Retenciones Municipales Recibidas")
        If HRespA = False Then Exit Sub
        RetMcpal.MdiParent = Me
        RetMcpal.Show()
    End Sub

    Private Sub RetencionesPorRecibirDelClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetencionesPorRecibirDelClienteToolStripMenuItem.Click
        ' This window opens without a Seguro check.
        RetencionesByGet.MdiParent = Me
        RetencionesByGet.Show()
    End Sub

    Private Sub EnviarSMSMasivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarSMSMasivoToolStripMenuItem.Click
        Seguro(120, "Acceso a Envío Masivo de SMS")
        If HRespA = False Then Exit Sub
        ' The warning is shown on every opening, after approval and before the profile window.
        MsgBox("¡El envío de mensajería masiva por SMS de forma inapropiada puede generar Sanciones Penales!", MsgBoxStyle.Exclamation, "Regulación sobre el uso de SMS de forma masiva")
        SmsProfile.MdiParent = Me
        SmsProfile.Show()
    End Sub

    Private Sub ProveedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProveedoresToolStripMenuItem.Click
        Seguro(7, "Ingreso a ficha de proveedores")
        If HRespA = False Then Exit Sub
        proveedor.MdiParent = Me
        proveedor.Show()
    End Sub

    Private Sub PagoAProveedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagoAProveedoresToolStripMenuItem.Click
        ' PagoProveedores may already be open from another module; a second opening is refused
        ' before any permission is asked.
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
            Exit Sub
        End If

        Seguro(7, "Ingreso a Pago de proveedores")
        If HRespA = False Then Exit Sub

        PagoProveedores.MdiParent = Me
        PagoProveedores.Show()
    End Sub

    Private Sub LibrosDeVentaCompraYResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibrosDeVentaCompraYResumenToolStripMenuItem.Click
        Seguro(38, "Libro de Ventas Compras y Resumen")
        If HRespA = False Then Exit Sub
        ' Libros starts in Mes mode on the month of LblFecaja; its Load computes the books from
        ' these values unless its Tag is "Reporte remoto".
        Libros.date1.Value = LblFecaja.Text
        Libros.cmbmoving.Text = "Mes"
        Libros.MdiParent = Me
        Libros.Show()
    End Sub

    Private Sub LibroDeEntradasSalidasYAjustesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroDeEntradasSalidasYAjustesToolStripMenuItem.Click
        Seguro(37, "Históricos Reportes")
        If HRespA = False Then Exit Sub
        ' Reportes starts in mode 1 on the month of LblFecaja.
        Reportes.PrepararEntorno(1, LblFecaja.Text, LblFecaja.Text, "Mes")
        Reportes.MdiParent = Me
        Reportes.Show()
    End Sub

    Private Sub CheckListDeDeberesFormalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckListDeDeberesFormalesToolStripMenuItem.Click
        ' The checklist, historical reports and fiscal audit all use permission 37.
        Seguro(37, "Check List de Deberes Formales")
        If HRespA = False Then Exit Sub
        CheckListDF.MdiParent = Me
        CheckListDF.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not when called from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

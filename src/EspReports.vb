''' <summary>
''' Builds HTML reports for the current company and either shows them inside the application or
''' mails them. RepNoticiasfind and RepNoticiasfindDemoFree write a daily notice page to a local
''' .htm file through HTM_print and open it in the web1 child window. VitacoradeUsuario does the
''' same for one operator's shift log. PrepararCorreoaEnviar instead concatenates the RepWeb_
''' builders selected in the mail settings into one body and hands it to Correo. Data is read from
''' grids on other forms (Lreports.Dbh, Rfinanciero, RventasNew, BalanceEmpresa), which must be
''' loaded before they are read; some builders close those forms afterwards. VirtualGrid is shared
''' scratch state that PreparaVirtualGrid resets and VerificaSiestaOnoEstaenLista fills to group
''' payment rows by bank.
''' </summary>
Public Class Espreports
    ''' <summary>
    ''' Supplies the payment-category captions (DevCategoriaMedioPagoSTR) printed next to each
    ''' balance and cash-count row in VitacoradeUsuario.
    ''' </summary>
    Dim ListadosProd As New Prod_listados
    ''' <summary>
    ''' Query helper for the receivables, security and operator-session data. After its list calls
    ''' return True, the code reads Lreports.Dbh. Its Get... calls return line-based text that is
    ''' parsed here with Split.
    ''' </summary>
    Dim Informes As New ReportsAll
    'Object para siempre
    Dim VirtualGrid As New DataGridView
    ''' <summary>
    ''' Resets VirtualGrid to ilo + 1 empty columns, numbered 0 through ilo. With ilo = 5 this gives
    ''' the six columns that VerificaSiestaOnoEstaenLista writes. Columns are cleared before new
    ''' ones are added, so repeated calls do not widen the grid.
    ''' </summary>
    Public Sub PreparaVirtualGrid(ByVal ilo As Integer)
        VirtualGrid.Columns.Clear()
        Dim k As Integer
        For k = 0 To ilo
            ' Columns.Add receives k, converted to text, as the column name and "list" & k as the
            ' header text. Cells are later reached by index, not by these names.
            VirtualGrid.Columns.Add(k, "list" & k)
        Next
        ' Rows are cleared after the columns are rebuilt. AllowUserToAddRows = False keeps the
        ' placeholder new row out, so Rows.Count counts only the groups actually added, and the
        ' summary loops never see an extra blank row.
        VirtualGrid.Rows.Clear()
        VirtualGrid.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Turns any cell value into text by concatenating it onto an empty string, then HTML-encodes
    ''' it. Characters such as &lt; or &amp; in names, references or descriptions then show as text
    ''' and do not break the surrounding table markup.
    ''' </summary>
    Private Function HtmTexto(ByVal valor As Object) As String
        Return System.Net.WebUtility.HtmlEncode("" & valor)
    End Function
    ''' <summary>
    ''' Writes the day's notice page for licensed and demo installs and opens it in web1. Sections
    ''' are appended in order: heading and version, licence text, date warning, then the overdue
    ''' receivables table. The page is shown only when HTM_print reports that the file closed
    ''' successfully.
    ''' </summary>
    Friend Sub RepNoticiasfind()
        ' The combination of no licence flag and LdemoX exactly 2 is handed to the reduced page,
        ' and nothing else in this method runs.
        If Ltrue = False And LdemoX = 2 Then
            'Lanza Version Free para Emprendedores
            RepNoticiasfindDemoFree()
            Exit Sub
        End If

        Dim l As Integer = 0
        Dim n As New HTM_print
        ' The file name joins RifEmpresa, a space and the first two characters of the cash date
        ' label, then removes every "/" and "-". For example, a tax id of "A-1" and a label
        ' starting "05" give "tdnwA1 05.htm" inside the Update folder under RutaLocal, so each
        ' company and day prefix has its own file.
        Dim h As String = RutaLocal.ToString & "Update\tdnw" & Replace(Replace(RifEmpresa.ToString & " " & Left(Main.LblFecaja.Text, 2), "/", ""), "-", "") & ".htm"
        ' StarHTM opens the output file. When it returns False, nothing is written and no window
        ' is shown.
        Dim U As Boolean = n.StarHTM(h)
        If U = False Then
            Exit Sub
        End If
        ' The heading uses the cash date label, not the computer's clock.
        n.PrintHTM("Notificaciones y Alertas del día " & Main.LblFecaja.Text, "span", 1, True, "<br />")
        n.PrintHTM("Versión del Programa Sistemas DordaBex - Colegios ", "span", 3, True, "")
        ' The version text "1.0.58" is written here and again twice in the mail footer, and the
        ' number b below is built from the same three parts, so all of these must change together.
        n.PrintHTM("1.0.58", "span", 1, True, "<br />")
        If Ltrue Then
            ' Val returns numbers, but & concatenates their text. So b receives "1" & "0" & "58" =
            ' "1058", converted to the Integer 1058. Because that is above zero, the
            ' updated-version branch is the one taken.
            Dim b As Integer = Val("1") & Val("0") & Val("58")
            If b > 0 Then
                n.PrintHTM("Versión Actualizada del Programa", "span", 5, False, "<br />")
                n.PrintHTM("Para conocer los ultimos cambios de esta versión visite <a href=""" & "http://www.dordabex.example" & """>" & "www.dordabex.example" & "</a>", "span", 5, False, "<br />")
            Else
                n.PrintHTM("REQUIERE ACTUALIZACION!!!!!", "span", 2, False, "<br />")
                n.PrintHTM("Es necesaria la Actualización el programa a la versión " & b, "span", 2, False, "<br />")
                n.PrintHTM("Puede descargar la ultima versión desde <a href=""" & "http://www.dordabex.example" & """>" & "www.dordabex.example" & "</a>", "span", 5, True, "<br />")
            End If
        Else
            ' The case of LdemoX = 2 without a licence already left at the top. So this branch
            ' prints the 30-day demo text only for values above 2; 0, 1 and negative values get
            ' the shorter purchase notice.
            If LdemoX > 1 Then
                n.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi1.png" & """ align=""" & "top" & """>", "span", 3, True, "<br />")
                n.PrintHTM("Usted está disfrutando de Sistemas DordaBex - Colegios  en versión DEMOSTRATIVA de 30 días.", "span", 3, False, "<br />")
                n.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Colegios  al mejor precio.", "span", 3, False, "<br />")
                n.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""" & "http://www.dordabex.example" & """>" & "www.dordabex.example" & "</a>", "span", 5, True, "<br />")
            Else
                n.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi1.png" & """ align=""" & "top" & """>", "span", 3, True, "<br />")
                n.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Colegios  al mejor precio.", "span", 3, False, "<br />")
                n.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""" & "http://www.dordabex.example" & """>" & "www.dordabex.example" & "</a>", "span", 5, True, "<br />")
            End If
        End If
        ' The two labels are compared as plain text, so a difference in date format counts as a
        ' mismatch just as a different day does.
        If Main.LblFecaja.Text <> Main.Lblfecat.Text Then
            n.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True, "<br />")
            ' If the day is already marked "Iniciado", the message asks the user to finish and
            ' restart it. Otherwise it only asks the user to start the day.
            If Main.lblestado.Text = "Iniciado" Then
                'Bloquea como puede que sea un dia anterior
                n.PrintHTM("La fecha de la computadora no coincide con la fecha del programa,debe finalizar e iniciar el día", "span", 2, True, "<br />")
            Else
                n.PrintHTM("Debe iniciar el día", "span", 2, True, "<br />")
            End If
        End If
        ' Rep_ClientesCtasPorCobrar_List(1) fills Lreports.Dbh, and on True the overdue table is
        ' built directly from that grid. A True result with no rows still prints the heading, a
        ' count of 0 and a table with only its header.
        If Informes.Rep_ClientesCtasPorCobrar_List(1) Then
            n.PrintHTM("<br />Existen Documentos Vencidos por Cobrar a Clientes", "span", 3, True, "<br />")
            ' The count is the RowCount of the grid just filled, so it matches the number of table
            ' rows printed below.
            n.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy!", "span", 2, True, "<br />")

            ' k walks the grid rows from 0; the number shown in the first cell is k + 1.
            Dim k As Integer = 0
            'Creacion de la tabla detalle del documento
            n.PrintHTM("<table width=" & "auto" & " border=" & "'1'" & ">", "", 0, False, "")
            ' The header order differs from the grid's column order. The document number is in
            ' grid column 4 but is shown after the two currency columns taken from columns 5 and
            ' 6. The header and the cell list below must therefore be changed together.
            Dim strData As String = "<tr>" & "<th class='ftit4' scope='col'>" & "#" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Vencimiento" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Emisión" & "</th>" & "<th scope='col' class='ftit4'>" & "Cliente" & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Total " & Mone.ToString() & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Total en " & Monex1.ToString() & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Tasa de Cambio " & Mone.ToString() & "</th>" & "<th scope='col' class='ftit4'>" & "Nro. Documento" & "</th>" & "<th scope='col' class='ftit4'>" & "Status" & "</th>" & "</tr>"
            n.PrintHTM(strData, "tr", 0, False, "")

            For k = 0 To Lreports.Dbh.Rows.Count - 1
                Dim valorexa As String

                ' Cells follow the header: the row number k + 1, then grid columns 0, 1, 2, 3, 5,
                ' 6, 4 and 7, each HTML-encoded. The grid must therefore have at least eight
                ' columns.
                valorexa = "<td class='ftit5'>" & k + 1 & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(0, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(1, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(2, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(3, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(5, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(6, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(4, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(7, k).Value) & "</td>"

                ' Each row of cells is passed with the "tr" tag argument, the same way the header
                ' row above is.
                n.PrintHTM(valorexa, "tr", 0, False, "")
            Next
            ' Closes the table after the last row.
            n.PrintHTM("</tr></table>", "", 0, False, "")
            ' Lreports is closed and disposed only after its last cell has been read. Dbh belongs
            ' to that form, so these two lines must stay after the loop.
            Lreports.Close()
            Lreports.Dispose()
        End If

        ' EndtHTM finishes the file. Only when it succeeds is web1 given its title and bar, made
        ' an MDI child of Main and pointed at the file path h.
        If n.EndtHTM() Then
            'Permite construir el Objeto
            web1.Text = "Notificaciones y Alertas"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(h.ToString())
            web1.MdiParent = Main
            web1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Reduced notice page for the unlicensed LdemoX = 2 mode, reached from RepNoticiasfind. It
    ''' uses its own file prefix and is produced at most once per file name. It contains a greeting,
    ''' the limited-version text, a date warning when needed and a fixed list of tutorial video
    ''' links.
    ''' </summary>
    Friend Sub RepNoticiasfindDemoFree()
        'Es en modo Demo o Free 
        Dim l As Integer = 0
        Dim n As New HTM_print
        ' Uses the same naming rule as RepNoticiasfind but with the prefix "tdnwfree", so the two
        ' pages never share a file.
        Dim h As String = RutaLocal.ToString & "Update\tdnwfree" & Replace(Replace(RifEmpresa.ToString & " " & Left(Main.LblFecaja.Text, 2), "/", ""), "-", "") & ".htm"
        ' An existing file means this company and day prefix already got its page. The method then
        ' stops before writing or showing anything, so the page appears once per file name until
        ' that file is removed.
        If My.Computer.FileSystem.FileExists(h) Then
            Exit Sub
        End If
        ' A failed StarHTM also ends the method with nothing shown.
        Dim U As Boolean = n.StarHTM(h)
        If U = False Then
            Exit Sub
        End If
        'Es la primera vez que hoy trata de entrar
        n.PrintHTM("Saludos cordiales estimado emprendedor, hoy es " & Main.LblFecaja.Text, "span", 1, True, "<br />")
        'Muestras las caracteristicas U Errores propios de la version demo 'Versiones Demo
        n.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi1.png" & """ align=""" & "top" & """>", "span", 3, True, "<br />")
        ' These licence lines are fixed text; unlike RepNoticiasfind, this page does not branch on
        ' Ltrue or LdemoX.
        n.PrintHTM("Usted está disfrutando de Sistemas DordaBex - Colegios  en versión LIMITADA para Emprendedores.", "span", 3, False, "<br />")
        n.PrintHTM("Adquiera su Licencia Original Completa de Sistemas DordaBex - Colegios  al mejor precio.", "span", 3, False, "<br />")
        n.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""" & "http://www.dordabex.example" & """>" & "www.dordabex.example" & "</a>", "span", 5, True, "<br />")
        ' Same text comparison of the two date labels as in RepNoticiasfind. Here an extra line
        ' first tells the user to get the date right before anything else.
        If Main.LblFecaja.Text <> Main.Lblfecat.Text Then
            n.PrintHTM("<br />Lo primero al usar este sistema en Modo Gratuito es tener la fecha del PC iniciada correctamente", "span", 2, True, "<br />")
            n.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True, "<br />")
            ' The wording depends on whether the day is already marked "Iniciado", as in the full
            ' page.
            If Main.lblestado.Text = "Iniciado" Then
                'Bloquea como puede que sea un dia anterior
                n.PrintHTM("La fecha de la computadora no coincide con la fecha del programa, debe finalizar e iniciar el día", "span", 3, True, "<br />")
            Else
                n.PrintHTM("Debe iniciar el día, para poder comenzar con los demas procesos", "span", 3, True, "<br />")
            End If
        End If
        'Liga recomendada par yutube
        n.PrintHTM("Copie los enlaces de YouTube en su Navegador y aprenda como usar este producto de manera productiva y eficiente....", "span", 3, True, "<br />")
        ' Each tutorial is written as a caption line followed by a link whose visible text is the
        ' address itself.
        n.PrintHTM("<br />Aprenda a crear productos en el inventario", "span", 1, True, "<br />")
        n.PrintHTM("<a href=""" & "https://www.youtube.com/watch?v=3AfWBBQnrWk" & """>" & "https://www.youtube.com/watch?v=3AfWBBQnrWk" & "</a>", "span", 2, False, "<br />")
        n.PrintHTM("<br />Aprenda a hacer ventas de los productos previamente creados", "span", 1, True, "<br />")
        n.PrintHTM("<a href=""" & "https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s" & """>" & "https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s" & "</a>", "span", 2, False, "<br />")
        n.PrintHTM("<br />Aprenda a Vender un Servicios previamente creados", "span", 1, True, "<br />")
        n.PrintHTM("<a href=""" & "https://www.youtube.com/watch?v=BjzKRPfqwGE" & """>" & "https://www.youtube.com/watch?v=BjzKRPfqwGE" & "</a>", "span", 2, False, "<br />")
        n.PrintHTM("<br />Aprenda a disminuir las existencias del Inventario por ajustes", "span", 1, True, "<br />")
        n.PrintHTM("<a href=""" & "https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s" & """>" & "https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s" & "</a>", "span", 2, False, "<br />")
        ' The page is shown only when the file closes successfully, with the same window setup as
        ' RepNoticiasfind.
        If n.EndtHTM Then
            'Permite construir el Objeto
            web1.Text = "Notificaciones y Alertas"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(h.ToString())
            web1.MdiParent = Main
            web1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Builds one HTML mail body and sends it through Correo. The header with company data and
    ''' exchange rates is always written. Then come the sections whose flag in ParamEmailSends is 1,
    ''' then the licence footer, any pending notice and the preparation date.
    ''' </summary>
    Friend Sub PrepararCorreoaEnviar()
        Dim hoastring As System.Text.StringBuilder = New System.Text.StringBuilder
        ' Setting Length to 0 empties the builder. It is still empty at this point, so the body
        ' starts with the heading below.
        hoastring.Length = 0
        ' Both the heading and the date line use the cash date label.
        hoastring.Append("<h1>" & "Reportes Requeridos del " & Main.LblFecaja.Text & "</h1>")
        hoastring.Append("<h2>" & NombreEmpresa.ToString & "</h2>")
        ' idpais supplies the caption printed in front of the company tax id, and this paragraph
        ' stays open until the rate lines are added.
        hoastring.Append("<p>" & idpais.ToString & ": <strong>" & RifEmpresa.ToString & "</strong> <br>")
        hoastring.Append("Dirección: <strong>" & DirEmpresa.ToString & "</strong> <br>")
        hoastring.Append("Fecha:<strong>" & Main.LblFecaja.Text & "</strong> <br>")
        hoastring.Append("EQUIPOS: <strong>Todos</strong> <br>")
        hoastring.Append("USUARIOS: <strong>Todos</strong> <br>")
        hoastring.Append("Hora: <strong>" & Main.lblhora.Text & "</strong> <br></strong>")

        ' A rate line appears only for a foreign currency whose name is configured. Vmonexa1 goes
        ' to My_Formati directly, while Vmonexa2 is first turned into text and back with CDbl.
        If Monex1.ToString() <> "" Then
            ' My_Formati receives DecTot and 1, as every amount in this class does, so all figures
            ' share one decimal setting.
            hoastring.Append("Valor de Cambio de " & Monex1.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(Vmonexa1, DecTot, 1) & "</strong> <br></strong>")
        End If
        If Monex2.ToString() <> "" Then
            hoastring.Append("Valor de Cambio de " & Monex2.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(CDbl(Vmonexa2.ToString), DecTot, 1) & "</strong> <br></strong>")
        End If

        ' Closes the paragraph opened by the tax id line, after the optional rate lines.
        hoastring.Append("</p>")

        ' DevuelveParametroEmailstoSend is asked for sections 1 to 7 of ParamEmailSends, and a
        ' result of 1 appends that builder. All the calls share one Try. An exception in any
        ' builder therefore skips that section and every later one, yet the mail is still sent
        ' with whatever was already appended. The Catch records nothing.
        Try
            'Luego construimos segun los pedido por el usuario
            If DevuelveParametroEmailstoSend(1, ParamEmailSends.ToString()) = 1 Then
                'Financiero Modo General
                hoastring.Append(RepWeb_MovimientosDiarios())
            End If
            'Tambien enviamos el aDMINISTRATIVO
            If DevuelveParametroEmailstoSend(2, ParamEmailSends.ToString()) = 1 Then
                ' Section 2 is the BalanceEmpresa table, which is empty when that grid has no
                ' rows.
                hoastring.Append(RepWeb_Administrativo())
            End If

            ' Sections 3, 4 and 5 call builders that return an empty string, so enabling those
            ' flags adds nothing to the mail.
            If DevuelveParametroEmailstoSend(3, ParamEmailSends.ToString()) = 1 Then
                hoastring.Append(RepWeb_MovimientosDepart())
            End If

            If DevuelveParametroEmailstoSend(4, ParamEmailSends.ToString()) = 1 Then
                hoastring.Append(RepWeb_ProdAgotados())
            End If

            If DevuelveParametroEmailstoSend(5, ParamEmailSends.ToString()) = 1 Then
                ' Flag 5 appends two builders, one for products and one for their lots.
                hoastring.Append(RepWeb_ProdVencidos())
                hoastring.Append(RepWeb_LotesProdVencidos())
            End If

            If DevuelveParametroEmailstoSend(6, ParamEmailSends.ToString()) = 1 Then
                ' Section 6 queries receivables again and closes Lreports after reading it.
                hoastring.Append(RepWeb_ctasPorCobrar())
            End If

            If DevuelveParametroEmailstoSend(7, ParamEmailSends.ToString()) = 1 Then
                ' Section 7 closes Lreports as well, after reading it.
                hoastring.Append(RepWeb_security())
            End If
        Catch ex As Exception

        End Try

        'SELLOS DE PUBLICIDAD
        '-----------------------------------------------------------------------------
        hoastring.Append("<span><br />Versión del Programa Sistemas DordaBex - Colegios </span><span><strong>" & "1.0.58" & "</strong><br /></span>")
        ' The footer mirrors the notice page. Licensed installs get the change-log link. Demo
        ' values above 1 add DemMensajeTipo's text for LdemoX, and other values get only the
        ' purchase notice. The images here use a web address instead of a file path under
        ' RutaLocal.
        If Ltrue Then
            hoastring.Append("<span>Para conocer los ultimos cambios de esta versión visite <a href=" & """" & "http://www.dordabex.example" & """" & ">" & "www.dordabex.example" & "</a></span><br />")
        Else
            If LdemoX > 1 Then
                hoastring.Append("<span><img src=" & """" & "http://dordabex.example/ve/productos/pi1.png" & """" & " align=" & """" & "top" & """" & "></span><br />")
                ' DemMensajeTipo receives the current LdemoX value.
                hoastring.Append("<span>" & DemMensajeTipo(LdemoX) & "</span><br />")
                hoastring.Append("<span>Adquiera su Licencia Original de Sistemas DordaBex - Colegios  al mejor precio.</span><br />")
                hoastring.Append("<span>Contacte a su distribuidor de confianza o consulte a traves de <a href=" & """" & "http://www.dordabex.example" & """" & ">" & "www.dordabex.example" & "</a></span><br />")
            Else
                hoastring.Append("<span><img src=" & """" & "http://dordabex.example/ve/productos/pi1.png" & """" & " align=" & """" & "top" & """" & "></span><br />")
                hoastring.Append("<span>Adquiera su Licencia Original de Sistemas DordaBex - Colegios  al mejor precio.</span><br />")
                hoastring.Append("<span>Contacte a su distribuidor de confianza o consulte a traves de <a href=" & """" & "http://www.dordabex.example" & """" & ">" & "www.dordabex.example" & "</a></span><br />")
            End If
        End If
        ' The Tag of lblcaptions carries a pending notice. When it is not empty, its text is
        ' copied into the mail as is.
        If Main.lblcaptions.Tag <> "" Then
            hoastring.Append("<span><br />Notificación Importante</span><br />")
            hoastring.Append("<span>" & Main.lblcaptions.Tag & "</span><br />")
        End If
        'Final adicto y Fecha
        hoastring.Append("<p><strong>Informe Preparado el d&iacute;a " & Today.Date & "</strong> </p><br>")
        hoastring.Append("</br><span style=" & """" & "font-size:10px" & """" & ">" & "Sistemas DordaBex - Colegios  Versión 1.0.58" & " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en " & "www.dordabex.example" & "</span></br>")

        ' A new Correo is created for each send.
        Dim em1 As New Correo
        ' The first, fourth and fifth arguments are passed empty. The subject is "Informe", the
        ' cash date, and the company name with YoSoy in parentheses.
        em1.Enviar_correo("", "Informe " & Main.LblFecaja.Text & " (" & NombreEmpresa.ToString & " - " & YoSoy & ")", hoastring.ToString, "", "")

    End Sub
    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_MovimientosDiarios() As String
        ' Returns the financial part of the mail for the cash date: every money movement, totals
        ' by payment method, then the sales summary copied from RventasNew. An empty string means
        ' there were no totals by method.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        'Busco todos los datos de hoy 
        Rfinanciero.SetDatosIniciales("", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "Reporte Financiero", 0, 0, 0, False, True)
        ' SetDatosIniciales loads the Rfinanciero grids for a one-day range. The emptiness test
        ' looks only at DbTotalMedios, so a day with detail rows in Dbcaja but no totals still
        ' returns "".
        If Rfinanciero.DbTotalMedios.RowCount = 0 Then Return ""
        ' Clears the builder. The early return above leaves before anything has been appended.
        texto.Length = 0
        ' Headings and tables are appended in display order, and each table is closed before the
        ' next heading.
        texto.Append("<h2 style=""color:#039"">" & "Reporte financiero Todos los movimientos" & "</h2>")
        texto.Append("<h5 style=""color:#900"">" & "Todos los movimientos de dinero" & "</h5>")
        texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">")
        ' The header of the detail table uses Mone for the base-currency total column.
        texto.Append("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>#</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>Descripción de Medio</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>Moneda</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Total Medio</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Total " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>Referencia</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>Extras</th></tr>")

        Dim th As Integer = 0
        ' Reads Dbcaja columns 1, 2, 3, 9 and 20 for description, currency, amount, base-currency
        ' total and reference, each encoded. The first cell is th + 1.
        For th = 0 To Rfinanciero.Dbcaja.Rows.Count - 1

            texto.Append("<tr><td>" & th + 1 & "</td>
            <td align=" & "'left'" & ">" & HtmTexto(Rfinanciero.Dbcaja.Item(1, th).Value) & "</td>
              <td align=" & "'left'" & ">" & HtmTexto(Rfinanciero.Dbcaja.Item(2, th).Value) & "</td>
          <td align=" & "'right'" & ">" & HtmTexto(Rfinanciero.Dbcaja.Item(3, th).Value) & "</td>
            <td align=" & "'right'" & ">" & HtmTexto(Rfinanciero.Dbcaja.Item(9, th).Value) & "</td>
            <td align=" & "'left'" & ">" & HtmTexto(Rfinanciero.Dbcaja.Item(20, th).Value) & "</td>
            </tr>")
        Next
        ' Closes the detail table before the totals section starts.
        texto.Append("</table>")

        'Aqui mostramos realmente todos los medios de forma totalizada, osea, sumando
        'Y que quede claro que los totales generales del reporte solo pueden ser comparados
        'Si todos los medios de Pago y Cobro se traen los totales, y no es
        texto.Append("<h2 style=""color:#039"">" & "Reporte financiero - Total de Medios" & "</h2>")
        ' A CRLF separates the totals table from the detail table in the mail source.
        texto.Append("<h5 style=""color:#900"">" & "Suma de todos los medios de Pago y Cobro" & "</h5>")
        texto.Append(vbCrLf)
        texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">")
        texto.Append("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>#</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>Descripción de Medio</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Total Medio</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Total " & Mone.ToString() & "</th></tr>")

        ' th is reused. The totals table takes description, amount and base total from
        ' DbTotalMedios columns 1, 2 and 3.
        For th = 0 To Rfinanciero.DbTotalMedios.Rows.Count - 1
            texto.Append("<tr><td>" & th + 1 & "</td>
            <td align=" & "'left'" & ">" & HtmTexto(Rfinanciero.DbTotalMedios.Item(1, th).Value) & "</td>
          <td align=" & "'right'" & ">" & HtmTexto(Rfinanciero.DbTotalMedios.Item(2, th).Value) & "</td>
            <td align=" & "'right'" & ">" & HtmTexto(Rfinanciero.DbTotalMedios.Item(3, th).Value) & "</td>
            </tr>")
        Next
        ' Closes the totals table before the sales summary section.
        texto.Append("</table>")
        texto.Append(vbCrLf)

        'Cargara el resumen de Ventas del dia
        RventasNew.Date1.Enabled = True
        ' Both date pickers are enabled and InicioReporte runs before the mode, criterion and
        ' dates are set. Those values are therefore the ones on the form when CargarRepDocs runs,
        ' and the same values are also passed to it as arguments.
        RventasNew.Date2.Enabled = True
        RventasNew.InicioReporte()

        ' The mode combo is disabled and set to "POR RANGO", matching the range mode passed to the
        ' load.
        RventasNew.CmbMoving.Enabled = False
        RventasNew.CmbMoving.Text = "POR RANGO"
        RventasNew.lblCriterio.Text = "Todos"
        ' The label text is assigned to each picker's Value by implicit conversion, so the cash
        ' date label must parse as a date.
        RventasNew.Date1.Value = Main.LblFecaja.Text
        RventasNew.Date2.Value = Main.LblFecaja.Text

        ' After CargarRepDocs, Db1 and the caption and value labels on RventasNew are read. When
        ' the call returns False or Db1 has no rows, both summary tables are left out and
        ' RventasNew stays open.
        If RventasNew.CargarRepDocs("Todos", "", Main.LblFecaja.Text, Main.LblFecaja.Text, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
            If RventasNew.Db1.Rows.Count() > 0 Then
                'Si hay resultados se totaliza
                'Totales Generales
                texto.Append("<h2 style=""color:#039"">" & "Totales Generales" & "</h2>")
                ' The general totals table has two columns: concept and amount.
                texto.Append("<h5 style=""color:#900"">" & "Discriminación de sumas de forma general" & "</h5>")
                texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">")
                texto.Append("<tr>
<th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Conceptos</th>
<th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Monto Valor</th></tr>")
                ' Each row pairs a caption label with its value label, 24 pairs in all, and
                ' appends Lblmoneda to the caption. Label text is inserted without HTML encoding.
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo1.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo2.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo3.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo4.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo5.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo6.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo7.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo8.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo9.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo10.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo11.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo12.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo13.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo14.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo15.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo16.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit17.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo17.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit18.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo18.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit19.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo19.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit20.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo20.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit21.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo21.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit22.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo22.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit23.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo23.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.LblTit24.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.LblCampo24.Text & "</td></tr>")
                ' Closes the general totals table before the fiscal one.
                texto.Append("</table>")
                texto.Append(vbCrLf)

                ' The fiscal table follows the same two-column layout.
                texto.Append("<h2 style=""color:#039"">" & "Totales fiscales" & "</h2>")
                texto.Append("<h5 style=""color:#900"">" & "Discriminación de totales fiscales afectados" & "</h5>")
                texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">")
                texto.Append("<tr>
<th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Conceptos</th>
<th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>Monto Valor</th></tr>")
                ' Copies 16 caption/value pairs, lt1 to lt16 with lte1 to lte16, in the same way
                ' as the general totals.
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte1.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte2.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte3.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte4.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte5.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte6.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte7.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte8.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte9.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte10.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte11.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte12.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte13.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte14.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte15.Text & "</td></tr>")
                texto.Append("<tr><td align=" & "'right'" & ">" & RventasNew.lt16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align=" & "'right'" & ">" & RventasNew.lte16.Text & "</td></tr>")
                texto.Append("</table>")

                ' RventasNew is closed and disposed only in this branch, after its last label has
                ' been read.
                RventasNew.Close()
                RventasNew.Dispose()
            End If
        End If
        ' Returns all three tables, or only the first two when the sales load produced nothing.
        Return texto.ToString()
    End Function
    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_Administrativo() As String
        ' Returns the administrative balance as an HTML table. There is one row per
        ' BalanceEmpresa.db1 line with columns 0, 1 and 2, then a total row from the lbla and lblb
        ' labels. The result is empty when the grid has no rows.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        'Busco todos los datos de hoy
        '-----------------------------
        BalanceEmpresa.preparartodo()
        ' preparartodo must run first, since both the grid and the total labels are read right
        ' after it.
        If BalanceEmpresa.db1.RowCount() = 0 Then Return ""
        ' Clears the builder before the first append; the empty case has already returned.
        texto.Length = 0
        texto.Append("<h2 style=""color:#039"">" & "Reporte Administrativo" & "</h2>")
        texto.Append("<h5 style=""color:#900"">" & "Detalle de las transacciones relevantes." & "</h5>")
        texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">")
        ' The four header columns are number, description and the two amounts A and B.
        texto.Append("<tr><th bgcolor='" & "#D0D5FD" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0D5FD" & "'" & " align='right' scope='col'>" & "Descripci&oacute;n" & "</th><th bgcolor='D0D5FD'" & " align='right' scope='col'>" & "Monto Valor A" & "</th><th bgcolor='D0D5FD'" & " align='right' scope='col'>" & "Monto Valor B" & "</th></tr>")
        Dim lpa As Integer = 0
        ' lpa + 1 numbers the rows from 1.
        For lpa = 0 To BalanceEmpresa.db1.RowCount - 1
            ' Each row takes the three grid columns in order, each HTML-encoded.
            texto.Append("<td>" & lpa + 1 & "</td> <td align=" & "'right'" & ">" & HtmTexto(BalanceEmpresa.db1.Item(0, lpa).Value) & "</td><td align=" & "'right'" & ">" & HtmTexto(BalanceEmpresa.db1.Item(1, lpa).Value) & "</td><td align=" & "'right'" & ">" & HtmTexto(BalanceEmpresa.db1.Item(2, lpa).Value) & "</td></tr>")
        Next
        ' The totals come from the form's labels and are not summed here, so they show exactly
        ' what BalanceEmpresa computed.
        texto.Append("<tr><td>" & "&nbsp;" & "</td> <td align=" & "'right'" & "><strong>" & "Total General " & Mone.ToString() & "</strong></td><td align=" & "'right'" & "><strong>" & BalanceEmpresa.lbla.Text & "</strong></td><td align=" & "'right'" & "><strong>" & BalanceEmpresa.lblb.Text & "</strong></td></tr>")
        texto.Append("</table>")
        ' The footnote names Mone twice, stating that amounts in other currencies are included in
        ' the base-currency sums.
        texto.Append("<h6>" & "(**) En la suma aparecen las monedas distintas a (" & Mone.ToString() & ") sumadas como parte del monto en " & Mone.ToString() & "</h6>")

        Return texto.ToString()
    End Function

    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_MovimientosDepart() As String
        ' Returns an empty string, so flag 3 in PrepararCorreoaEnviar adds nothing.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        Return texto.ToString()
    End Function

    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_ProdAgotados() As String
        ' Returns an empty string, so flag 4 adds nothing.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        Return texto.ToString()
    End Function
    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_ProdVencidos() As String
        ' Returns an empty string. Together with RepWeb_LotesProdVencidos it makes up flag 5,
        ' which therefore adds nothing.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        Return texto.ToString()
    End Function

    'Maneja los Formatos de los reportes por Correo
    Public Function RepWeb_LotesProdVencidos() As String
        ' Returns an empty string as well.
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        Return texto.ToString()
    End Function

    ''' <summary>
    ''' Overdue receivables for the mail, laid out like the table in RepNoticiasfind. It returns ""
    ''' when the list call fails or finds no rows, so the mail gets this section only when at least
    ''' one overdue document exists.
    ''' </summary>
    Public Function RepWeb_ctasPorCobrar() As String
        If Informes.Rep_ClientesCtasPorCobrar_List(1) = False Then Return ""
        If Lreports.Dbh.RowCount = 0 Then Return ""
        Dim texto As System.Text.StringBuilder = New System.Text.StringBuilder
        'Este reporte va solo si el total por cobrar es mayor que cero
        texto.Length = 0
        texto.Append("<h2 style=""color:#039"">" & "Documentos Vencidos por Cobrar a Clientes" & "</h2>")
        ' The count is the RowCount of the grid just filled.
        texto.Append("<h5 style=""color:#900"">" & "Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy")

        Dim k As Integer = 0
        'Creacion de la tabla detalle del documento
        texto.Append("<table width=" & "auto" & " border=" & "'1'" & ">" & "<tr>" & "<th class='ftit4' scope='col'>" & "#" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Vencimiento" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Emisión" & "</th>" & "<th scope='col' class='ftit4'>" & "Cliente" & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Total " & Mone.ToString() & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Total en " & Monex1.ToString() & "</th>" & "<th scope='col' align='right' class='ftit4'>" & "Tasa de Cambio " & Mone.ToString() & "</th>" & "<th scope='col' class='ftit4'>" & "Nro. Documento" & "</th>" & "<th scope='col' class='ftit4'>" & "Status" & "</th>" & "</tr>")
        Dim colorear As String = ""
        ' Uses the same column mapping as RepNoticiasfind: row number k + 1, then grid columns 0,
        ' 1, 2, 3, 5, 6, 4 and 7.
        For k = 0 To Lreports.Dbh.Rows.Count - 1


            texto.Append(
                    "<tr><td class='ftit5'>" & k + 1 & "</td>" &
                                "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(0, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(1, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(2, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(3, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(5, k).Value) & "</td>" &
                                   "<td align='right' class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(6, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(4, k).Value) & "</td>" &
                                   "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(7, k).Value) & "</td>")
            ' Each row is closed separately after its cells.
            texto.Append("</tr>")
        Next
        texto.Append("</table>")

        ' Lreports is closed only after the loop, since the rows are read from its grid.
        Lreports.Close()
        Lreports.Dispose()
        Return texto.ToString()
    End Function

    ''' <summary>
    ''' Today's security log as an HTML table, or "" when Inf_Seguridad fails or returns no rows.
    ''' </summary>
    Public Function RepWeb_security() As String
        ' The query is built from the computer's date, while the heading below shows the cash date
        ' label.
        Dim DHoy As DateTime = Today.Date
        ' The first argument is the two-digit month followed by the year. The second is the date
        ' as day/month/year with two-digit day and month. Day 7 of month 3 gives "03" and
        ' "07/03/", each followed by the four-digit year.
        If Informes.Inf_Seguridad(Format(DHoy.Month, "00") & DHoy.Year, Format(DHoy.Day, "00") & "/" & Format(DHoy.Month, "00") & "/" & DHoy.Year, "") = False Then Return ""
        ' A successful query with no rows also leaves this section out of the mail.
        If Lreports.Dbh.RowCount = 0 Then Return ""
        Dim texs As System.Text.StringBuilder = New System.Text.StringBuilder
        texs.Length = 0
        texs.Append("<h2 style=""color:#039"">" & "Informe de Seguridad del día " & Main.LblFecaja.Text & "</h2>")
        texs.Append("<h5 style=""color:#900"">" & "Notificaciones de seguridad del sistema" & "</h5>")

        Dim x As Integer = 0
        'Creacion de la tabla detalle del documento
        texs.Append("<table width=" & "auto" & " border=" & "'1'" & ">" & "<tr>" & "<th class='ftit4' scope='col'>" & "#" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Fecha" & "</th>" & "<th bgcolor= '" & "#CCCCCC" & "' class='ftit4' scope='col'>" & "Hora" & "</th>" & "<th scope='col' class='ftit4'>" & "Usuario" & "</th>" & "<th scope='col' class='ftit4'>" & "Equipo" & "</th>" & "<th scope='col' class='ftit4'>" & "Descripci&oacute;n" & "</th>" & "</tr>")
        Dim colorear As String = ""
        ' Cells take grid columns 0, 1, 2, 4 and 5 for date, time, user, machine and description;
        ' grid column 3 is not shown.
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            texs.Append(
                    "<tr><td class='ftit5'>" & x + 1 & "</td> " &
                      "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(0, x).Value) & "</td>" &
                               "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(1, x).Value) & "</td>" &
                               "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(2, x).Value) & "</td>" & "</td>" &
                               "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(4, x).Value) & "</td>" & "</td>" &
                               "<td class='ftit5'>" & HtmTexto(Lreports.Dbh.Item(5, x).Value) & "</td>")
            texs.Append("</tr>")
        Next
        texs.Append("</table>")
        ' The grid has been fully read before Lreports is closed.
        Lreports.Close()
        Lreports.Dispose()
        Return texs.ToString()
    End Function
    'Este modulo extra convierte el registro de Sesion de Usuarios en una vitacora aplicada
    'A el Movimiento de un Solo Usuario, por ahora solo lo envia a los Correos, 
    'Mas adelante Imprimira Lo Mismo que Envia el Correo
    Friend Sub VitacoradeUsuario(ByVal nuserlo As String, ByVal nequipol As String, ByVal ndate As String, parametrer As String)
        ' i is later used as the loop variable of the note-and-coin loops in the cash-count
        ' section.
        Dim i As Integer = 0
        Dim nuseriden As String = nuserlo
        ' nuseriden is the display name and nuserlo the query key. An empty user and "Caja Unica"
        ' are both shown as "Caja Unica" and queried with an empty key.
        If nuseriden = "" Then nuseriden = "Caja Unica"
        If nuserlo = "Caja Unica" Then nuserlo = ""

        ' Each Informes call returns text with one record per line, and splitting on CRLF gives
        ' one element per line. A result without any line break yields a single element, which the
        ' UBound > 0 checks below treat as no data.
        Dim x0 As String() = Split(Informes.GetUserTransSess(nuserlo & nequipol, ndate), vbCrLf)
        ' x1 holds the cash count for the same key and day.
        Dim x1 As String() = Split(Informes.GetUserCuadreCaja(nuserlo, ndate), vbCrLf)
        ' The cash date label must parse as a date. fechacuadre1 is its month and year as
        ' two-digit month, "-" and year; month 3 gives "03-" followed by the year.
        Dim fechas As Date = Main.LblFecaja.Text
        Dim fechacuadre1 As String = Format(fechas.Month, "00") & "-" & fechas.Year

        ' The last argument selects the payment kind. The four results are printed as transfers
        ' (0), cheques (1), other currencies (2) and mobile payments (3).
        Dim x2 As String() = Split(Informes.GetUserOtherPay(nuserlo, fechacuadre1, ndate, 0), vbCrLf)
        Dim x3 As String() = Split(Informes.GetUserOtherPay(nuserlo, fechacuadre1, ndate, 1), vbCrLf)
        Dim x4 As String() = Split(Informes.GetUserOtherPay(nuserlo, fechacuadre1, ndate, 2), vbCrLf)
        Dim x5 As String() = Split(Informes.GetUserOtherPay(nuserlo, fechacuadre1, ndate, 3), vbCrLf)
        'Se preparara un HTML de todo
        Dim n As New HTM_print

        ' The file is named "vit" plus the query key with "/" and "-" removed, so each operator
        ' key has one file that later calls reuse.
        Dim h1 As String = RutaLocal.ToString & "Update\vit" & Replace(Replace(nuserlo, "/", ""), "-", "") & ".htm"
        ' If the file cannot be opened, the method ends before any section is written or shown.
        Dim U As Boolean = n.StarHTM(h1)
        If U = False Then
            Exit Sub
        End If
        n.PrintHTM("Exploración de Usuario", "span", 1, True, "<br /><br />")
        ' The display name is encoded because it comes from the caller.
        n.PrintHTM("Usuario: <strong>" & HtmTexto(nuseriden) & "</strong>", "span", 3, False, "<br />")
        ' The status string is split once and read in two places: the funds here and the balances
        ' further down. Both run only when it has more than one field, and then it must have at
        ' least 25 fields because indexes up to 24 are read.
        Dim back1() As String = Split(parametrer, "|")

        If UBound(back1) > 0 Then

            ' The shift start (field 1) is printed before the status (field 0).
            n.PrintHTM("Inicio del turno: <strong>" & HtmTexto(back1(1)) & "</strong>", "span", 3, False, "<br />")
            n.PrintHTM("Status actual del Operador: <strong>" & HtmTexto(back1(0)) & "</strong>", "span", 3, False, "<br />")
            n.PrintHTM("", "span", 1, False, "<br />")
            n.PrintHTM("Fondos de Caja", "span", 1, False, "<br />")
            'DESCRIMINACION DE SALDOS EN CAJA
            '----------------------------------
            Dim totalFondos As Double = 0
            ' Fund fields that are not numeric count as zero. The table is printed only when the
            ' three funds together are above zero.
            If IsNumeric(back1(22)) = True Then totalFondos += CDbl(back1(22))
            If IsNumeric(back1(23)) = True Then totalFondos += CDbl(back1(23))
            If IsNumeric(back1(24)) = True Then totalFondos += CDbl(back1(24))

            If totalFondos > 0 Then
                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                Dim texto As String = "<th bgcolor='#CCCCCC' scope='col'>#</th>" &
                                        "<th bgcolor='#CCCCCC' scope='col'>Concepto</th>" &
                                    "<th align='right' scope='col' bgcolor='#CCCCCC'>Total</th>"

                n.PrintHTM(texto, "tr", 0, False, "")
                Dim texto1 As String
                ' Each fund row is printed only when its own field is above zero. It keeps its
                ' fixed number 1, 2 or 3 even when an earlier one is skipped, and shows the raw
                ' field text, not a formatted amount.
                If back1(22) > 0 Then
                    texto1 = "<td class='ftit5'>" & "1" & "</td>" &
                            " <td class='ftit5'>Efectivo en " & Mone.ToString() & "</td>" &
                            "<td class='ftit5'>" & back1(22) & "</td>"
                    n.PrintHTM(texto1, "tr", 0, False, "")
                End If
                If back1(23) > 0 Then
                    texto1 = "<td class='ftit5'>" & "2" & "</td>" &
                            " <td class='ftit5'>Efectivo en " & Monex1.ToString() & "</td>" &
                            "<td class='ftit5'>" & back1(23) & "</td>"
                    n.PrintHTM(texto1, "tr", 0, False, "")
                End If
                If back1(24) > 0 Then
                    texto1 = "<td class='ftit5'>" & "3" & "</td>" &
                            " <td class='ftit5'>Efectivo en " & Monex2.ToString() & "</td>" &
                            "<td class='ftit5'>" & back1(24) & "</td>"
                    n.PrintHTM(texto1, "tr", 0, False, "")
                End If
                ' Closes the funds table after the last fund row.
                n.PrintHTM("</tr></table>", "", 0, False, "")
            Else
                n.PrintHTM("Sin saldo en los fondos de Caja", "span", 2, False, "<br />")
            End If
        End If
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Movimientos por Ventas y otros Ingresos", "span", 1, False, "<br />")
        '------------------------------------------------------
        'DESCRIMINACION DE MOVIMIENTOS EN CAJA
        '----------------------------------
        RventasNew.CargarRepDocs(nuserlo, "", ndate, ndate, "EL DIA", "Todos", False, False, Mone.ToString, 0)
        ' Db1 is read right after the CargarRepDocs load for this user and day. That call's return
        ' value is not checked, so the grid's current rows are used either way.
        If RventasNew.Db1.RowCount > 0 Then
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Hora" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Tipo Doc." & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Documento" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Cliente" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Condición" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto " & Mone.ToString() & "</th></tr>", "", 0, False, "")
            ' Holds counters and totals per document type FCT, NTE, NCD, NDB and COB; total0 sums
            ' every row whatever its type.
            Dim ii As Integer = 0
            Dim nFacti As Integer = 0
            Dim nNotasE As Integer = 0
            Dim nNotasC As Integer = 0
            Dim nNotasD As Integer = 0
            Dim nCobrosc As Integer = 0
            Dim nAbonoc As Integer = 0
            Dim total0 As Double = 0
            Dim total1 As Double = 0
            Dim total2 As Double = 0
            Dim total3 As Double = 0
            Dim total4 As Double = 0
            Dim total5 As Double = 0
            Dim total6 As Double = 0

            ' Each row shows Db1 columns 4, 1, 3, 5, 7 and 8 for time, type, document, client,
            ' condition and amount. Column 8 must convert with CDbl for the totals.
            For ii = 0 To RventasNew.Db1.RowCount - 1
                n.PrintHTM("<tr><td>" & ii + 1 & "</td> <td align=" & "'left'" & ">" & HtmTexto(RventasNew.Db1.Item(4, ii).Value) & "</td><td align=" & "'left'" & ">" & HtmTexto(RventasNew.Db1.Item(1, ii).Value) & "</td><td align=" & "'left'" & ">" & HtmTexto(RventasNew.Db1.Item(3, ii).Value) & "</td><td align=" & "'left' class='ftit5'>" & HtmTexto(RventasNew.Db1.Item(5, ii).Value) & "</td><td align=" & "'left'" & ">" & HtmTexto(RventasNew.Db1.Item(7, ii).Value) & "</td><td align=" & "'right'" & ">" & HtmTexto(RventasNew.Db1.Item(8, ii).Value) & "</td></tr>", "", 0, False, "")
                ' Type codes are compared as exact text, so a row whose column 1 matches none of
                ' them adds only to total0.
                If RventasNew.Db1.Item(1, ii).Value = "FCT" Then
                    nFacti += 1
                    total1 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                If RventasNew.Db1.Item(1, ii).Value = "NTE" Then
                    nNotasE += 1
                    total2 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                If RventasNew.Db1.Item(1, ii).Value = "NCD" Then
                    nNotasC += 1
                    total3 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                If RventasNew.Db1.Item(1, ii).Value = "NDB" Then
                    nNotasD += 1
                    total4 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                ' Both this test and the next one match "COB". Every COB row therefore adds to
                ' nAbonoc and total5 and also to nCobrosc and total6, and the two summary lines
                ' below report the same figures.
                If RventasNew.Db1.Item(1, ii).Value = "COB" Then
                    nAbonoc += 1
                    total5 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                If RventasNew.Db1.Item(1, ii).Value = "COB" Then
                    nCobrosc += 1
                    total6 += CDbl(RventasNew.Db1.Item(8, ii).Value)
                End If
                ' total0 adds the amount of every row, so it can exceed the sum of the typed
                ' totals when other codes appear.
                total0 += CDbl(RventasNew.Db1.Item(8, ii).Value)
            Next
            ' After a completed For loop, ii holds one past the last index, which equals the row
            ' count. With three rows, ii is 3 here.
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='6' bgcolor='#AED6F1'>Total Operaciones <strong>" & ii & "</strong> por " & Mone.ToString() & "" & "</td><td align=" & "'right'" & " bgcolor='#AED6F1'>" & My_Formati(total0, DecTot, 1) & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            ' Each type's summary line appears only when its count is above zero.
            If nFacti > 0 Then
                n.PrintHTM("Facturas Realizadas <strong>" & nFacti & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
            If nNotasE > 0 Then
                n.PrintHTM("Notas de Entrega Realizadas <strong>" & nNotasE & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
            If nNotasC > 0 Then
                n.PrintHTM("Notas de Crédito Realizadas <strong>" & nNotasC & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
            If nNotasD > 0 Then
                n.PrintHTM("Notas de Debito Realizas <strong>" & nNotasD & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total4, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
            If nAbonoc > 0 Then
                n.PrintHTM("Ingresos por Aumento de Saldo a favor o Abonos de Apartados <strong>" & nAbonoc & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total5, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
            If nCobrosc > 0 Then
                n.PrintHTM("Ingresos por Cobros de Facturas a Crédito <strong>" & nCobrosc & "</strong> por " & Mone.ToString() & " <strong>" & My_Formati(total6, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            End If
        Else
            ' Printed instead of the table when Db1 has no rows.
            n.PrintHTM("Sin Ingreso por movimientos", "span", 2, False, "<br />")
        End If
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Transacciones de Operador", "span", 1, False, "<br />")
        'DESCRIMINACION DE TRANSACCIONES NORMALES
        '----------------------------------------------------
        If UBound(x0) > 0 Then
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Concepto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Ingresos" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Egresos" & "</th></tr>", "", 0, False, "")
            Dim j As Integer
            Dim sT0 As Double = 0
            Dim sT1 As Double = 0
            Dim sT2 As Double = 0
            Dim sT3 As Double = 0
            Dim sT4 As Double = 0
            Dim sT5 As Double = 0
            Dim noperaciones As Integer = 0
            ' Row numbers use the line index j + 1. A line without a "|", such as an empty last
            ' line, prints no row, and noperaciones counts only the rows actually printed.
            For j = 0 To UBound(x0)
                Dim back As String() = Split(x0(j), "|")
                If UBound(back) > 0 Then
                    Dim importaciones As Double = 0
                    Dim importacione2 As Double = 0
                    ' Income and expense that are not numeric count as zero, both in the row and
                    ' in the totals.
                    If IsNumeric(back(2)) = True Then importaciones = CDbl(back(2))
                    If IsNumeric(back(3)) = True Then importacione2 = CDbl(back(3))
                    n.PrintHTM("<tr><td>" & j + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(back(0)) & "</td><td align=" & "'left'" & ">" & HtmTexto(back(1)) & "</td><td align=" & "'right'" & ">" & My_Formati(importaciones, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(importacione2, DecTot, 1) & "</td></tr>", "", 0, False, "")
                    noperaciones += 1
                    ' Totals are split by comparing the currency field with Monex1 and Monex2. Any
                    ' other value, including the base currency, goes to sT0 and sT1.
                    If back(1) = Monex1.ToString() Then
                        sT2 += importaciones
                        sT3 += importacione2

                    ElseIf back(1) = Monex2.ToString() Then
                        sT4 += importaciones
                        sT5 += importacione2
                    Else
                        sT0 += importaciones
                        sT1 += importacione2
                    End If

                End If
            Next
            ' The footer row spans the five columns and shows only the count of printed rows.
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & noperaciones & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            ' One line is printed per nonzero total, incomes first and then expenses, each
            ' labelled with its own currency.
            If sT0 > 0 Then n.PrintHTM("Ingresos en " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(sT0, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If sT2 > 0 Then n.PrintHTM("Ingresos en " & Monex1.ToString() & " por " & Monex1.ToString() & " <strong>" & My_Formati(sT2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If sT4 > 0 Then n.PrintHTM("Ingresos en " & Monex2.ToString() & " por " & Monex2.ToString() & " <strong>" & My_Formati(sT4, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If sT1 > 0 Then n.PrintHTM("Egresos en " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(sT1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If sT3 > 0 Then n.PrintHTM("Egresos en " & Monex1.ToString() & " por " & Monex1.ToString() & " <strong>" & My_Formati(sT3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If sT5 > 0 Then n.PrintHTM("Egresos en " & Monex2.ToString() & " por " & Monex2.ToString() & " <strong>" & My_Formati(sT5, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
        Else
            ' Printed when x0 holds no line break.
            n.PrintHTM("Sin transacciones de Operador", "span", 2, False, "<br />")
        End If
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Saldos en Caja", "span", 1, False, "<br />")
        'DESCRIMINACION DE SALDOS EN CAJA
        '----------------------------------
        If UBound(back1) > 0 Then
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Detalle" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Saldo" & "</th></tr>", "", 0, False, "")
            Dim ih As Integer = 0
            ' importacion1 to 3 keep the category-1 amounts of fields 2, 3 and 4 per currency.
            ' importacion4, 5 and 6 add up every printed row in the base currency, Monex1 and
            ' Monex2 respectively.
            Dim importacion0 As Double = 0
            Dim importacion1 As Double = 0
            Dim importacion2 As Double = 0
            Dim importacion3 As Double = 0
            Dim importacion4 As Double = 0
            Dim importacion5 As Double = 0
            Dim importacion6 As Double = 0
            'Vuldria sa llenar todos los datos
            If IsNumeric(back1(2)) = True Then importacion0 = CDbl(back1(2))
            ' Only amounts above zero get a row. ih counts the rows printed and numbers them
            ' consecutively.
            If importacion0 > 0 Then
                importacion1 = importacion0
                importacion4 += importacion0
                ' The category caption comes from ListadosProd.DevCategoriaMedioPagoSTR with the
                ' category number, here 1.
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(3)) = True Then importacion0 = CDbl(back1(3))
            If importacion0 > 0 Then
                importacion2 = importacion0
                importacion5 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(4)) = True Then importacion0 = CDbl(back1(4))
            If importacion0 > 0 Then
                importacion3 = importacion0
                importacion6 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(5)) = True Then importacion0 = CDbl(back1(5))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(6)) = True Then importacion0 = CDbl(back1(6))
            If importacion0 > 0 Then
                importacion5 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(7)) = True Then importacion0 = CDbl(back1(7))
            If importacion0 > 0 Then
                importacion6 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(8)) = True Then importacion0 = CDbl(back1(8))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(9)) = True Then importacion0 = CDbl(back1(9))
            If importacion0 > 0 Then
                importacion5 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(10)) = True Then importacion0 = CDbl(back1(10))
            If importacion0 > 0 Then
                importacion6 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(11)) = True Then importacion0 = CDbl(back1(11))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(12)) = True Then importacion0 = CDbl(back1(12))
            If importacion0 > 0 Then
                importacion5 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(13)) = True Then importacion0 = CDbl(back1(13))
            If importacion0 > 0 Then
                importacion6 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            ' Fields 19 to 21 are printed with category 4 like fields 11 to 13 and add to the same
            ' per-currency sums.
            If IsNumeric(back1(19)) = True Then importacion0 = CDbl(back1(19))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(20)) = True Then importacion0 = CDbl(back1(20))
            If importacion0 > 0 Then
                importacion5 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(21)) = True Then importacion0 = CDbl(back1(21))
            If importacion0 > 0 Then
                importacion6 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If

            ' Fields 14 to 18 are always labelled with the base currency and add only to
            ' importacion4.
            If IsNumeric(back1(14)) = True Then importacion0 = CDbl(back1(14))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(0) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(15)) = True Then importacion0 = CDbl(back1(15))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(5) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(16)) = True Then importacion0 = CDbl(back1(16))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(6) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            If IsNumeric(back1(17)) = True Then importacion0 = CDbl(back1(17))
            If importacion0 > 0 Then
                importacion4 += importacion0
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(7) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If

            If IsNumeric(back1(18)) = True Then importacion0 = CDbl(back1(18))
            If importacion0 > 0 Then
                importacion4 += importacion0
                ' Field 18 has no category and is captioned "Extra".
                n.PrintHTM("<tr><td>" & ih + 1 & "</td><td align=" & "'left'" & ">" & "Extra" & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(importacion0, DecTot, 1) & "</td></tr>", "", 0, False, "")
                ih += 1
            End If
            Dim importacione1 As Double = 0
            Dim importacione2 As Double = 0
            Dim importacione3 As Double = 0
            ' Fund fields 22 to 24 are read again here to separate the cash fund from the takings.
            If IsNumeric(back1(22)) = True Then importacione1 = CDbl(back1(22))
            If IsNumeric(back1(23)) = True Then importacione2 = CDbl(back1(23))
            If IsNumeric(back1(24)) = True Then importacione3 = CDbl(back1(24))
            ' ih now equals the number of balance rows printed.
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='4' bgcolor='#AED6F1'>Total Transacciones <strong>" & ih & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            ' Each line subtracts the fund from the category-1 amount of its currency. For
            ' example, 150 in field 2 and 50 in field 22 give 100 here, 50 in the fund line and
            ' 150 in the takings-plus-fund line.
            If importacion1 > 0 Then n.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion1 - importacione1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion2 > 0 Then n.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex1.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion2 - importacione2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion3 > 0 Then n.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex2.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion3 - importacione3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")

            n.PrintHTM("", "span", 1, False, "<br />")
            ' Each fund line is printed only when its fund is above zero.
            If importacione1 > 0 Then n.PrintHTM("Total Fondos en EFECTIVO " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacione1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacione2 > 0 Then n.PrintHTM("Total Fondos en EFECTIVO " & Monex1.ToString() & " por " & Monex1.ToString() & " <strong>" & My_Formati(importacione2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacione3 > 0 Then n.PrintHTM("Total Fondos en EFECTIVO " & Monex2.ToString() & " por " & Monex2.ToString() & " <strong>" & My_Formati(importacione3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            n.PrintHTM("", "span", 1, False, "<br />")
            If importacion1 > 0 Then n.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion2 > 0 Then n.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex1.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion3 > 0 Then n.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex2.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            ' The summed lines give importacion4 to 6, covering all categories per currency.
            If importacion4 > 0 Then n.PrintHTM("Total Ingresos Sumados en " & Mone.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion4, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion5 > 0 Then n.PrintHTM("Total Ingresos Sumados en " & Monex1.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion5, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If importacion6 > 0 Then n.PrintHTM("Total Ingresos Sumados en " & Monex2.ToString() & " por " & Mone.ToString() & " <strong>" & My_Formati(importacion6, DecTot, 1) & "</strong>", "span", 3, False, "<br />")

        Else
            ' Printed when parametrer has no "|" separator.
            n.PrintHTM("Sin Saldos definidos en Caja", "span", 2, False, "<br />")
        End If
        n.PrintHTM("", "span", 1, False, "<br />")

        ' Transfers come from x2, the kind 0 query.
        n.PrintHTM("Detalle de Movimientos por Transferencias", "span", 1, False, "<br />")
        'INFORMACIONN REFERENCIAS BANCARIAL Y POINT OF SALES
        If UBound(x2) > 0 Then
            Dim xh1 As Integer = 0
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Hora" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Operaci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha Trans." & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Transacci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Referencia" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Pedido" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Descripci&oacute;n" & "</th></tr>", "", 0, False, "")
            Dim operaci As Integer = 0
            ' VirtualGrid is reset before each payment section, so the bank summary under each
            ' table groups only that section's rows.
            PreparaVirtualGrid(5)

            For xh1 = 0 To UBound(x2)
                ' Each line has 13 "|"-separated fields: date, time, operation, transaction date,
                ' transaction, bank, reference, currency, amount, rate, converted total, order and
                ' description. A line with more than one field must have all 13, since index 12 is
                ' read.
                Dim backX As String() = Split(x2(xh1), "|")
                If UBound(backX) > 0 Then
                    Dim importacion As Double = 0
                    Dim importationc As Double = 0
                    Dim impexton As Double = 0
                    ' A non-numeric amount, rate or converted total counts as zero, both in the
                    ' row and in the grouping.
                    If IsNumeric(backX(8)) = True Then importacion = CDbl(backX(8))
                    If IsNumeric(backX(9)) = True Then importationc = CDbl(backX(9))
                    If IsNumeric(backX(10)) = True Then impexton = CDbl(backX(10))
                    n.PrintHTM("<tr><td>" & xh1 + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(0)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(1)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(2)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(3)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(4)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(5)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(6)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(7)) & "</td><td align=" & "'right'" & ">" & My_Formati(importacion, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(importationc, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(impexton, DecTot, 1) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(11)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(12)) & "</td></tr>", "", 0, False, "")
                    ' After printing, the row is added to its bank group by
                    ' VerificaSiestaOnoEstaenLista, keyed on field 5 with field 7 as the currency.
                    operaci += 1
                    'Agrupamos por Banco y monedas Positivos
                    VerificaSiestaOnoEstaenLista(backX(5), backX(7), importacion, importationc, impexton)

                End If
            Next
            ' The footer spans all 14 columns and shows the number of rows printed.
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & operaci & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            ' Summary of the groups collected above: bank, currency, summed amount, average rate,
            ' summed converted total and number of rows.
            If VirtualGrid.Rows.Count > 0 Then
                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                n.PrintHTM("<tr><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Promedio Tasa Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Total al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Operaciones" & "</th></tr>", "", 0, False, "")
                Dim h As Integer = 0
                For h = 0 To VirtualGrid.Rows.Count - 1
                    Dim xmonto As Double = 0.0
                    Dim xtotal As Double = 0.0
                    Dim xpromedio As Double = 0.0
                    Dim xcont As Integer = 0
                    Dim xmone As String = VirtualGrid.Item(1, h).Value
                    If IsNumeric(VirtualGrid.Item(2, h).Value) = True Then
                        xmonto = VirtualGrid.Item(2, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(3, h).Value) = True Then
                        xpromedio = VirtualGrid.Item(3, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(4, h).Value) = True Then
                        xtotal = VirtualGrid.Item(4, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(5, h).Value) = True Then
                        xcont = Val(VirtualGrid.Item(5, h).Value)
                    End If

                    ' Groups whose bank text is empty are not printed. The average rate is the
                    ' rate sum divided by the count: two rows at rates 10 and 12 give 22 / 2 = 11.
                    If VirtualGrid.Item(0, h).Value <> "" Then n.PrintHTM("<tr><td align=" & "'left'" & ">" & HtmTexto(VirtualGrid.Item(0, h).Value) & "</td>" &
                      "<td align=" & "'left'" & ">" & HtmTexto(xmone) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xpromedio / xcont, DecTot, 1) & "</td>" &
                            "<td align=" & "'right'" & ">" & My_Formati(xtotal, DecTot, 1) & "</td>" &
                          "<td align=" & "'left'" & ">" & xcont & "</td></tr>", "", 0, False, "")
                Next
                n.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            ' Printed when x2 has no line break.
            n.PrintHTM("Sin detalles específicos de Transferencias", "span", 2, False, "<br />")
        End If
        'PAGO MOVIL
        '------------------------------------------
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Detalle de Movimientos por Pago Movil", "span", 1, False, "<br />")
        'INFORMACIONN REFERENCIAS BANCARIAL Y POINT OF SALES
        If UBound(x5) > 0 Then
            ' Mobile payments come from x5, the kind 3 query, and are handled exactly like
            ' transfers.
            Dim xh1 As Integer = 0
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Hora" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Operaci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha Trans." & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Transacci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Referencia" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Pedido" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Descripci&oacute;n" & "</th></tr>", "", 0, False, "")
            Dim operaci As Integer = 0
            ' Reset so this summary groups only mobile payments.
            PreparaVirtualGrid(5)
            For xh1 = 0 To UBound(x5)
                Dim backX As String() = Split(x5(xh1), "|")
                If UBound(backX) > 0 Then
                    Dim importacion As Double = 0
                    Dim importationc As Double = 0
                    Dim impexton As Double = 0
                    If IsNumeric(backX(8)) = True Then importacion = CDbl(backX(8))
                    If IsNumeric(backX(9)) = True Then importationc = CDbl(backX(9))
                    If IsNumeric(backX(10)) = True Then impexton = CDbl(backX(10))
                    n.PrintHTM("<tr><td>" & xh1 + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(0)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(1)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(2)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(3)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(4)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(5)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(6)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(7)) & "</td><td align=" & "'right'" & ">" & My_Formati(importacion, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(importationc, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(impexton, DecTot, 1) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(11)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(12)) & "</td></tr>", "", 0, False, "")
                    operaci += 1

                    'Agrupamos por Banco y monedas Positivos
                    VerificaSiestaOnoEstaenLista(backX(5), backX(7), importacion, importationc, impexton)
                End If
            Next
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='14' bgcolor='#AED6F1'>Total de Pago Movil <strong>" & operaci & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            If VirtualGrid.Rows.Count > 0 Then
                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                n.PrintHTM("<tr><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Promedio Tasa Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Total al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Operaciones" & "</th></tr>", "", 0, False, "")
                Dim h As Integer = 0
                For h = 0 To VirtualGrid.Rows.Count - 1
                    Dim xmonto As Double = 0.0
                    Dim xtotal As Double = 0.0
                    Dim xpromedio As Double = 0.0
                    Dim xcont As Integer = 0
                    Dim xmone As String = VirtualGrid.Item(1, h).Value
                    If IsNumeric(VirtualGrid.Item(2, h).Value) = True Then
                        xmonto = VirtualGrid.Item(2, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(3, h).Value) = True Then
                        xpromedio = VirtualGrid.Item(3, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(4, h).Value) = True Then
                        xtotal = VirtualGrid.Item(4, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(5, h).Value) = True Then
                        xcont = Val(VirtualGrid.Item(5, h).Value)
                    End If

                    ' Same filter and average-rate rule as the transfer summary.
                    If VirtualGrid.Item(0, h).Value <> "" Then n.PrintHTM("<tr><td align=" & "'left'" & ">" & HtmTexto(VirtualGrid.Item(0, h).Value) & "</td>" &
                      "<td align=" & "'left'" & ">" & HtmTexto(xmone) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xpromedio / xcont, DecTot, 1) & "</td>" &
                            "<td align=" & "'right'" & ">" & My_Formati(xtotal, DecTot, 1) & "</td>" &
                          "<td align=" & "'left'" & ">" & xcont & "</td></tr>", "", 0, False, "")
                Next
                n.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            ' Printed when x5 has no line break.
            n.PrintHTM("Sin detalles específicos de Pago Movil", "span", 2, False, "<br />")
        End If
        'Movimientos por otros tipos de monedas
        '-------------------------------------
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Detalle de Movimientos por Otras Monedas", "span", 1, False, "<br />")
        'INFORMACIONN REFERENCIAS BANCARIAL Y POINT OF SALES
        If UBound(x4) > 0 Then
            ' Other-currency payments come from x4, the kind 2 query, with the same layout and
            ' grouping.
            Dim xh1 As Integer = 0
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Hora" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Operaci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha Trans." & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Transacci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Referencia" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Pedido" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Descripci&oacute;n" & "</th></tr>", "", 0, False, "")
            Dim operaci As Integer = 0
            ' Reset so this summary groups only other-currency rows.
            PreparaVirtualGrid(5)
            For xh1 = 0 To UBound(x4)
                Dim backX As String() = Split(x4(xh1), "|")
                If UBound(backX) > 0 Then
                    Dim importacion As Double = 0
                    Dim importationc As Double = 0
                    Dim impexton As Double = 0
                    If IsNumeric(backX(8)) = True Then importacion = CDbl(backX(8))
                    If IsNumeric(backX(9)) = True Then importationc = CDbl(backX(9))
                    If IsNumeric(backX(10)) = True Then impexton = CDbl(backX(10))
                    n.PrintHTM("<tr><td>" & xh1 + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(0)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(1)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(2)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(3)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(4)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(5)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(6)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(7)) & "</td><td align=" & "'right'" & ">" & My_Formati(importacion, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(importationc, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(impexton, DecTot, 1) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(11)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(12)) & "</td></tr>", "", 0, False, "")
                    operaci += 1
                    'Agrupamos por Banco y monedas Positivos
                    VerificaSiestaOnoEstaenLista(backX(5), backX(7), importacion, importationc, impexton)
                End If
            Next
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & operaci & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            If VirtualGrid.Rows.Count > 0 Then
                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                n.PrintHTM("<tr><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Promedio Tasa Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Total al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Operaciones" & "</th></tr>", "", 0, False, "")
                Dim h As Integer = 0
                For h = 0 To VirtualGrid.Rows.Count - 1
                    Dim xmonto As Double = 0.0
                    Dim xtotal As Double = 0.0
                    Dim xpromedio As Double = 0.0
                    Dim xcont As Integer = 0
                    Dim xmone As String = VirtualGrid.Item(1, h).Value
                    If IsNumeric(VirtualGrid.Item(2, h).Value) = True Then
                        xmonto = VirtualGrid.Item(2, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(3, h).Value) = True Then
                        xpromedio = VirtualGrid.Item(3, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(4, h).Value) = True Then
                        xtotal = VirtualGrid.Item(4, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(5, h).Value) = True Then
                        xcont = Val(VirtualGrid.Item(5, h).Value)
                    End If

                    ' Same filter and average-rate rule as the transfer summary.
                    If VirtualGrid.Item(0, h).Value <> "" Then n.PrintHTM("<tr><td align=" & "'left'" & ">" & HtmTexto(VirtualGrid.Item(0, h).Value) & "</td>" &
                      "<td align=" & "'left'" & ">" & HtmTexto(xmone) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xpromedio / xcont, DecTot, 1) & "</td>" &
                            "<td align=" & "'right'" & ">" & My_Formati(xtotal, DecTot, 1) & "</td>" &
                          "<td align=" & "'left'" & ">" & xcont & "</td></tr>", "", 0, False, "")
                Next
                n.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            ' Printed when x4 has no line break.
            n.PrintHTM("Sin detalles específicos de Otras Monedas", "span", 2, False, "<br />")
        End If
        '-----------------------------
        'Pago con Cheques
        '-----------------------------
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Detalle de Movimientos por Cheques", "span", 1, False, "<br />")
        'INFORMACIONN REFERENCIAS BANCARIAL Y POINT OF SALES
        If UBound(x3) > 0 Then
            ' Cheques come from x3, the kind 1 query, with the same layout and grouping.
            Dim xh1 As Integer = 0
            n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Hora" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Operaci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Fecha Trans." & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Transacci&oacute;n" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Referencia" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "T. al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Pedido" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Descripci&oacute;n" & "</th></tr>", "", 0, False, "")
            Dim operaci As Integer = 0
            ' Reset so this summary groups only cheque rows.
            PreparaVirtualGrid(5)
            For xh1 = 0 To UBound(x3)
                Dim backX As String() = Split(x3(xh1), "|")
                If UBound(backX) > 0 Then
                    Dim importacion As Double = 0
                    Dim importationc As Double = 0
                    Dim impexton As Double = 0
                    If IsNumeric(backX(8)) = True Then importacion = CDbl(backX(8))
                    If IsNumeric(backX(9)) = True Then importationc = CDbl(backX(9))
                    If IsNumeric(backX(10)) = True Then impexton = CDbl(backX(10))
                    n.PrintHTM("<tr><td>" & xh1 + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(0)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(1)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(2)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(3)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(4)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(5)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(6)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(7)) & "</td><td align=" & "'right'" & ">" & My_Formati(importacion, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(importationc, DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(impexton, DecTot, 1) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(11)) & "</td><td align=" & "'left'" & ">" & HtmTexto(backX(12)) & "</td></tr>", "", 0, False, "")
                    operaci += 1
                    'Agrupamos por Banco y monedas Positivos
                    VerificaSiestaOnoEstaenLista(backX(5), backX(7), importacion, importationc, impexton)
                End If
            Next
            n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & operaci & "</strong> " & "" & "</td></tr>", "", 0, True, "")
            n.PrintHTM("</tr></table>", "", 0, False, "")
            If VirtualGrid.Rows.Count > 0 Then
                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                n.PrintHTM("<tr><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Banco" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Promedio Tasa Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='right' scope='col'>" & "Total al Cambio " & Mone.ToString() & "</th><th bgcolor='" & "#AED6F1" & "'" & " align='left' scope='col'>" & "Operaciones" & "</th></tr>", "", 0, False, "")
                Dim h As Integer = 0
                For h = 0 To VirtualGrid.Rows.Count - 1
                    Dim xmonto As Double = 0.0
                    Dim xtotal As Double = 0.0
                    Dim xpromedio As Double = 0.0
                    Dim xcont As Integer = 0
                    Dim xmone As String = VirtualGrid.Item(1, h).Value
                    If IsNumeric(VirtualGrid.Item(2, h).Value) = True Then
                        xmonto = VirtualGrid.Item(2, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(3, h).Value) = True Then
                        xpromedio = VirtualGrid.Item(3, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(4, h).Value) = True Then
                        xtotal = VirtualGrid.Item(4, h).Value
                    End If
                    If IsNumeric(VirtualGrid.Item(5, h).Value) = True Then
                        xcont = Val(VirtualGrid.Item(5, h).Value)
                    End If

                    ' Same filter and average-rate rule as the transfer summary.
                    If VirtualGrid.Item(0, h).Value <> "" Then n.PrintHTM("<tr><td align=" & "'left'" & ">" & HtmTexto(VirtualGrid.Item(0, h).Value) & "</td>" &
                      "<td align=" & "'left'" & ">" & HtmTexto(xmone) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td>" &
                      "<td align=" & "'right'" & ">" & My_Formati(xpromedio / xcont, DecTot, 1) & "</td>" &
                            "<td align=" & "'right'" & ">" & My_Formati(xtotal, DecTot, 1) & "</td>" &
                          "<td align=" & "'left'" & ">" & xcont & "</td></tr>", "", 0, False, "")
                Next
                n.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            ' Printed when x3 has no line break.
            n.PrintHTM("Sin detalles específicos de Cheques", "span", 2, False, "<br />")
        End If
        '----------------------------
        'Cuadre de Caja Operador
        '----------------------------
        n.PrintHTM("", "span", 1, False, "<br />")
        n.PrintHTM("Cuadre de Caja Operador", "span", 1, False, "<br />")
        'INFORMACIONN REFERENCIAS BANCARIAL Y POINT OF SALES
        If UBound(x1) > 0 Then
            ' Cash-count lines from GetUserCuadreCaja start with a tag. "x21" carries amounts by
            ' category and currency, and "x22" carries the count of notes and coins. Lines with
            ' any other tag print nothing.
            Dim xh1 As Integer
            For xh1 = 0 To UBound(x1)
                Dim backX As String() = Split(x1(xh1), "|")
                If backX(0) = "x21" Then
                    'aproximme al desglose de cobros
                    If UBound(backX) > 10 Then
                        ' An x21 line is used only when it has more than 11 fields, and the code
                        ' reads fields 1 to 16.
                        n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                        n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Concepto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Moneda" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Total" & "</th></tr>", "", 0, False, "")
                        ' xdi counts and numbers the rows printed.
                        Dim xdi As Integer = 0
                        Dim xmonto As Double = 0.0
                        If IsNumeric(backX(1)) = True Then
                            xmonto = backX(1)
                        End If
                        ' Layout: fields 1 to 3 are category 1 in base, Monex1 and Monex2; 4 to 6
                        ' category 2; 7 to 9 category 3; 10 to 12 category 4; 13 category 0 in
                        ' base; 14 category 5 in Monex1; 15 category 6 and 16 category 7 in
                        ' Monex2. Only amounts above zero get a row.
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(2)) = True Then
                            xmonto = backX(2)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(3)) = True Then
                            xmonto = backX(3)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(1) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(4)) = True Then
                            xmonto = backX(4)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(5)) = True Then
                            xmonto = backX(5)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(6)) = True Then
                            xmonto = backX(6)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(2) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If

                        If IsNumeric(backX(7)) = True Then
                            xmonto = backX(7)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(8)) = True Then
                            xmonto = backX(8)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(9)) = True Then
                            xmonto = backX(9)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(3) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If

                        If IsNumeric(backX(10)) = True Then
                            xmonto = backX(10)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(11)) = True Then
                            xmonto = backX(11)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(12)) = True Then
                            xmonto = backX(12)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(4) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If

                        If IsNumeric(backX(13)) = True Then
                            xmonto = backX(13)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(0) & "</td><td align=" & "'left'" & ">" & Mone.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(14)) = True Then
                            xmonto = backX(14)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(5) & "</td><td align=" & "'left'" & ">" & Monex1.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(15)) = True Then
                            xmonto = backX(15)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(6) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        If IsNumeric(backX(16)) = True Then
                            xmonto = backX(16)
                        End If
                        If xmonto > 0 Then
                            n.PrintHTM("<tr><td>" & xdi + 1 & "</td><td align=" & "'left'" & ">" & ListadosProd.DevCategoriaMedioPagoSTR(7) & "</td><td align=" & "'left'" & ">" & Monex2.ToString() & "</td><td align=" & "'right'" & ">" & My_Formati(xmonto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            xdi += 1
                        End If
                        ' The footer shows xdi, the number of rows printed.
                        n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & xdi & "</strong> " & "" & "</td></tr>", "", 0, True, "")
                        n.PrintHTM("</tr></table>", "", 0, False, "")
                        n.PrintHTM("", "span", 1, False, "<br />")
                    End If
                ElseIf backX(0) = "x22" Then
                    ' An x22 line needs a second field, which holds groups separated by "*~" for
                    ' the base currency, Monex1 and Monex2. At least three groups must be present.
                    If UBound(backX) > 0 Then
                        Dim grupoarray As String() = Split(backX(1), "*~")
                        If UBound(grupoarray) > 1 Then
                            Dim resultado As Boolean = False
                            ' A group is printed only when it is longer than one character.
                            If grupoarray(0) <> "" Then
                                If grupoarray(0).Length > 1 Then
                                    resultado = True
                                End If
                            End If
                            If resultado = True Then
                                n.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Mone.ToString(), "span", 3, False, "<br />")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Cantidad" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Total" & "</th></tr>", "", 0, False, "")
                                ' Entries are separated by "@". Each entry splits on "Çç" into
                                ' quantity, face value and line total, and entries with fewer than
                                ' three parts are skipped.
                                Dim grupoarray1 As String() = Split(grupoarray(0), "@")
                                Dim xtotalc As Integer = 0
                                Dim xtotalm As Double = 0
                                ' This For uses the method-level i. Row numbers are i + 1, so a
                                ' skipped empty entry, such as one after a trailing "@", leaves a
                                ' gap.
                                For i = 0 To UBound(grupoarray1)
                                    If grupoarray1(i) <> "" Then
                                        Dim grupoarray2 As String() = Split(grupoarray1(i), "Çç")
                                        If UBound(grupoarray2) > 1 Then
                                            ' A non-numeric face value or total becomes 0 before
                                            ' CDbl. xtotalc adds Val of each quantity and xtotalm
                                            ' the line totals, so "3Çç10Çç30@2Çç5Çç10" gives two
                                            ' rows, a count of 5 and a total of 40.
                                            If IsNumeric(grupoarray2(1)) = False Then grupoarray2(1) = 0
                                            If IsNumeric(grupoarray2(2)) = False Then grupoarray2(2) = 0
                                            n.PrintHTM("<tr><td>" & i + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(grupoarray2(0)) & "</td><td align=" & "'left'" & ">" & My_Formati(CDbl(grupoarray2(1)), DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(CDbl(grupoarray2(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            xtotalc += Val(grupoarray2(0))
                                            xtotalm += CDbl(grupoarray2(2))
                                        End If
                                    End If
                                Next
                                ' The footer spans three columns with the piece count and puts the
                                ' money total in the fourth.
                                n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & xtotalc & "</strong> Por " & Mone.ToString() & "" & "</td><td align=" & "'right'" & ">" & My_Formati(xtotalm, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("", "span", 1, False, "<br />")
                            End If
                            resultado = False
                            ' The Monex1 group is checked on its own, since resultado was reset.
                            If grupoarray(1) <> "" Then
                                If grupoarray(1).Length > 1 Then
                                    resultado = True
                                End If
                            End If
                            If resultado = True Then
                                n.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex1.ToString(), "span", 3, False, "<br />")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Cantidad" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Total" & "</th></tr>", "", 0, False, "")
                                Dim grupoarray1 As String() = Split(grupoarray(1), "@")
                                Dim xtotalc As Integer = 0
                                Dim xtotalm As Double = 0
                                For i = 0 To UBound(grupoarray1)
                                    If grupoarray1(i) <> "" Then
                                        Dim grupoarray2 As String() = Split(grupoarray1(i), "Çç")
                                        If UBound(grupoarray2) > 1 Then
                                            If IsNumeric(grupoarray2(1)) = False Then grupoarray2(1) = 0
                                            If IsNumeric(grupoarray2(2)) = False Then grupoarray2(2) = 0
                                            n.PrintHTM("<tr><td>" & i + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(grupoarray2(0)) & "</td><td align=" & "'left'" & ">" & My_Formati(CDbl(grupoarray2(1)), DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(CDbl(grupoarray2(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            xtotalc += Val(grupoarray2(0))
                                            xtotalm += CDbl(grupoarray2(2))
                                        End If
                                    End If
                                Next
                                ' Totals here are labelled with Monex1.
                                n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & xtotalc & "</strong> Por " & Monex1.ToString() & "" & "</td><td align=" & "'right'" & ">" & My_Formati(xtotalm, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("", "span", 1, False, "<br />")
                            End If
                            resultado = False
                            ' The Monex2 group follows the same rule.
                            If grupoarray(2) <> "" Then
                                If grupoarray(2).Length > 1 Then
                                    resultado = True
                                End If
                            End If
                            If resultado = True Then
                                n.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex2.ToString(), "span", 3, False, "<br />")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                n.PrintHTM("<tr><th bgcolor='" & "#D0DFDF" & "'" & "  scope='col'>" & "#" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='left' scope='col'>" & "Cantidad" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Monto" & "</th><th bgcolor='" & "#D0DFDF" & "'" & " align='right' scope='col'>" & "Total" & "</th></tr>", "", 0, False, "")
                                Dim grupoarray1 As String() = Split(grupoarray(2), "@")
                                Dim xtotalc As Integer = 0
                                Dim xtotalm As Double = 0
                                For i = 0 To UBound(grupoarray1)
                                    If grupoarray1(i) <> "" Then
                                        Dim grupoarray2 As String() = Split(grupoarray1(i), "Çç")
                                        If UBound(grupoarray2) > 1 Then
                                            If IsNumeric(grupoarray2(1)) = False Then grupoarray2(1) = 0
                                            If IsNumeric(grupoarray2(2)) = False Then grupoarray2(2) = 0
                                            n.PrintHTM("<tr><td>" & i + 1 & "</td><td align=" & "'left'" & ">" & HtmTexto(grupoarray2(0)) & "</td><td align=" & "'left'" & ">" & My_Formati(CDbl(grupoarray2(1)), DecTot, 1) & "</td><td align=" & "'right'" & ">" & My_Formati(CDbl(grupoarray2(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            xtotalc += Val(grupoarray2(0))
                                            xtotalm += CDbl(grupoarray2(2))
                                        End If
                                    End If
                                Next
                                ' Totals here are labelled with Monex2.
                                n.PrintHTM("<tr><td align=" & "'right'" & " th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & xtotalc & "</strong> Por " & Monex2.ToString() & "" & "</td><td align=" & "'right'" & ">" & My_Formati(xtotalm, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                n.PrintHTM("</tr></table>", "", 0, False, "")
                                n.PrintHTM("", "span", 1, False, "<br />")
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' Printed when x1 has no line break.
            n.PrintHTM("Sin cuadre de caja de Operador", "span", 2, False, "<br />")
        End If
        n.PrintHTM("", "span", 1, False, "<br />")

        ' When the file closes successfully, the log opens in web1 with a title built from the
        ' query key.
        If n.EndtHTM Then
            'Permite construir el Objeto
            web1.Text = "Vitacora de Usuario " & nuserlo
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(h1.ToString())
            web1.MdiParent = Main
            web1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Adds one payment row to its group in VirtualGrid, keyed by column 0 (ndatoA). The amount,
    ''' rate and converted total are added to columns 2, 3 and 4, and the count in column 5 grows by
    ''' one. A key not yet present gets a new row with count 1. Returns True when an existing group
    ''' was updated; callers in this class ignore the result.
    ''' </summary>
    Public Function VerificaSiestaOnoEstaenLista(ByVal ndatoA As String, ByVal nmonedal As String, ByVal ndatoB As Double, ByVal ndatoC As Double, ByVal ndatoD As Double) As Boolean
        Dim j As Integer
        Dim resultado As Boolean = False
        For j = 0 To VirtualGrid.Rows.Count - 1
            ' Only the key column is compared, so rows of one bank in different currencies share a
            ' group that keeps the currency of its first row. New rows are added only for unseen
            ' keys, so at most one row matches.
            If VirtualGrid.Item(0, j).Value = ndatoA Then
                Dim ddoble As Double = 0
                Dim tdoble As Double = 0
                Dim totdoble As Double = 0
                ' Cells that are not numeric count as zero before the new values are added.
                If IsNumeric(VirtualGrid.Item(2, j).Value) = True Then ddoble = VirtualGrid.Item(2, j).Value
                If IsNumeric(VirtualGrid.Item(3, j).Value) = True Then tdoble = VirtualGrid.Item(3, j).Value
                If IsNumeric(VirtualGrid.Item(4, j).Value) = True Then totdoble = VirtualGrid.Item(4, j).Value
                VirtualGrid.Item(2, j).Value = ddoble + ndatoB
                VirtualGrid.Item(3, j).Value = tdoble + ndatoC
                VirtualGrid.Item(4, j).Value = totdoble + ndatoD
                ' Val of the count cell is 0 when it is empty, so a group's count is its number of
                ' rows.
                VirtualGrid.Item(5, j).Value = Val(VirtualGrid.Item(5, j).Value) + 1
                resultado = True

            End If
        Next
        If resultado = False Then
            ' Rows.Add with six values fills the six columns created by PreparaVirtualGrid(5), so
            ' the grid must be prepared before the first call.
            VirtualGrid.Rows.Add(ndatoA, nmonedal, ndatoB, ndatoC, ndatoD, 1)
        End If

        Return resultado
    End Function

End Class

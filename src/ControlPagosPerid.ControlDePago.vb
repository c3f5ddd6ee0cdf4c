' Loads one student's per-period payment record and turns it into the payment-control screen: a
' status icon and Tag code for each month, totals of charged and paid amounts, and grade and
' classroom details. Buscar_ControldePago reads the matching row of pdeuda_per and fills the
' shared MyData table, the Nupud month buttons and the Datainterna matrix, which other form code
' then reads. BuscarAbonados reads the Tag codes that the search writes, so its answer is only
' meaningful after a search. ReportedePagos writes one record pair per row still held in MyData,
' so it reflects the most recent fill. The remaining handlers clear the open flag, set initial
' focus and start printing for the current client.
Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row was found and the screen was filled. It returns False when no
    ''' row matches or any step throws. varFD is the record id, IDgrado the grade, and otraFD an
    ''' optional period. Only row 0 is used even if several rows match.
    ''' </summary>
    Private Function Buscar_ControldePago(ByVal varFD As String, ByVal IDgrado As Integer, ByVal otraFD As String) As Boolean
        ' If the connection cannot be opened, Exit Function returns the Boolean default, False,
        ' and no label or button is touched.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then Exit Function
        Dim filtroPeriodo As String = ""
        ' The period filter is added only for a non-empty otraFD, so an empty period matches every
        ' period for that id and grade. The @pperiodo parameter below is added under the same
        ' test, so the placeholder and its value always appear together.
        If otraFD <> "" Then
            filtroPeriodo = " and pperiodo =@pperiodo"
        End If

        ' MyData, MyCommand and MyAdapter are shared form members. Parameters are cleared because
        ' the command object is reused and would otherwise keep values from earlier queries.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        ' The id and period go in as parameters, while IDgrado is an Integer concatenated into the
        ' text, so it can only contribute digits and a sign.
        MyCommand.CommandText = "select * from pdeuda_per where pid=@pid and pidgrado=" & IDgrado & filtroPeriodo & ";"
        MyCommand.Parameters.AddWithValue("@pid", varFD)
        If otraFD <> "" Then MyCommand.Parameters.AddWithValue("@pperiodo", otraFD)
        MyAdapter.SelectCommand = MyCommand
        ' The totals start at zero on each call because they are locals. They accumulate all
        ' twelve months, whatever each month's status.
        Dim totdeuda As Double
        Dim totpagado As Double
        Dim deudames As Double
        Dim pagadomes As Double
        Dim posis As Integer
        Try
            ' If Fill or any later step throws, control goes to the Catch block, which leaves
            ' whatever labels and buttons were already set.
            MyAdapter.Fill(MyData)


            ' Header labels are reset before the row count is checked, so a search with no match
            ' leaves them blank or zero rather than showing the previous student. The month
            ' buttons are not reset on that path.
            lblIDgrado.Text = 0
            lblaula.Text = 0
            Lgperiodo.Text = ""
            Lblgrado.Text = ""
            lblsecc.Text = ""
            lblprofesor.Text = ""
            lbldesdef.Text = ""

            If MyData.Rows.Count > 0 Then
                Dim ramcolc As String = ""
                ' CleartaGs runs only when a row exists, before the twelve month buttons are
                ' rewritten.
                CleartaGs()

                ' Val turns a missing or non-numeric value into 0. Later code treats 0 as "no
                ' grade" or "no classroom" and skips the lookups.
                lblIDgrado.Text = Val(MyData.Rows(0).Item("pidgrado").ToString)
                lblaula.Text = Val(MyData.Rows(0).Item("psecc").ToString)
                Lgperiodo.Text = MyData.Rows(0).Item("pperiodo").ToString
                lbldesdef.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("mfechains").ToString)


                ' Enrollment is decided from the "ins" column: any value above zero counts as
                ' enrolled. The result gates every month's status below; when not enrolled, all
                ' months are marked with Tag 0.
                Dim estoyinscrito As Boolean = False
                If Reemplazardecimales(MyData.Rows(0).Item("ins").ToString) > 0 Then
                    ci1.Image = My.Resources.accept
                    ci1.Tag = 1
                    lbldigo.Text = "Alumno Inscrito"
                    estoyinscrito = True
                Else
                    ci1.Image = My.Resources.inscribe
                    ci1.Tag = 0
                    lbldigo.Text = "Alumno No Inscrito"
                    estoyinscrito = False
                End If

                ' tomadodb holds the amount paid for the month (column mN), and capitalitem holds
                ' the amount charged (column imN).
                Dim tomadodb As Double
                Dim capitalitem As Double
                ' DevuelveNumButton maps the month name to the index of its button in Nupud. The
                ' same index is used for Image and Tag.
                posis = DevuelveNumButton("Enero")

                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m1").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im1").ToString)
                If estoyinscrito = True Then
                    ' Month status codes: a charge of 0 gives Tag 2, whatever was paid. A paid
                    ' amount of zero or less gives Tag 0. Paying less than the charge gives Tag 4,
                    ' and paying the charge or more gives Tag 1. For example, charge 100 and paid
                    ' 40 gives Tag 4, paid 100 or 120 gives Tag 1, and paid 0 gives Tag 0.
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    ' Not enrolled: the month is blocked (Tag 0), even when the row records a
                    ' payment for it.
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If

                ' actualitem is the Datainterna row, 1 for Enero through 12 for Diciembre. Row 0
                ' is never written here.
                Dim actualitem As Int16 = 1

                ' Column 0 holds the month's charge and column 1 its payment. Both are stored raw,
                ' before the currency conversion applied to the totals.
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb


                ' Every month adds to both totals, including blocked and exempt ones. An exempt
                ' month with a payment therefore raises totpagado without raising totdeuda.
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                ' Febrero through Diciembre repeat the Enero block exactly, reading columns m2/im2
                ' to m12/im12. Any change to the status rules must be made in all twelve blocks to
                ' keep them consistent.
                posis = DevuelveNumButton("Febrero")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m2").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im2").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If

                ' The row index is advanced before storing, so Febrero lands in row 2.
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Marzo")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m3").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im3").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Abril")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m4").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im4").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Mayo")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m5").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im5").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Junio")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m6").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im6").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Julio")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m7").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im7").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem

                posis = DevuelveNumButton("Agosto")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m8").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im8").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Septiembre")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m9").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im9").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Octubre")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m10").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im10").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                posis = DevuelveNumButton("Noviembre")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m11").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im11").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem

                ' This is the last month block; after it actualitem is 12 and the totals cover all
                ' twelve columns.
                posis = DevuelveNumButton("Diciembre")
                tomadodb = Reemplazardecimales(MyData.Rows(0).Item("m12").ToString)
                capitalitem = Reemplazardecimales(MyData.Rows(0).Item("im12").ToString)
                If estoyinscrito = True Then
                    If capitalitem = 0 Then
                        Nupud(posis).Image = My.Resources.exonerar
                        Nupud(posis).Tag = 2
                    Else
                        If tomadodb <= 0 Then
                            Nupud(posis).Image = My.Resources.prohido
                            Nupud(posis).Tag = 0
                        Else
                            If tomadodb < capitalitem Then
                                Nupud(posis).Image = My.Resources.asterist
                                Nupud(posis).Tag = 4
                            Else
                                Nupud(posis).Image = My.Resources.accept
                                Nupud(posis).Tag = 1
                            End If
                        End If
                    End If
                Else
                    Nupud(posis).Image = My.Resources.prohido
                    Nupud(posis).Tag = 0
                End If
                actualitem += 1
                Datainterna(actualitem, 0) = capitalitem
                Datainterna(actualitem, 1) = tomadodb
                totpagado = totpagado + tomadodb
                totdeuda = totdeuda + capitalitem


                ' Both totals pass through the same conversion with the rate of the working
                ' currency MonedaProcesos, so they are expressed in that currency before being
                ' shown.
                totpagado = PriceInDifMoneyUPS(totpagado, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
                totdeuda = PriceInDifMoneyUPS(totdeuda, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
                lblpagado.Text = My_Formati(totpagado, DecTot, 1)
                ' The debt label shows the charge minus the payment, not the raw charge. For
                ' example, charges of 1200 against payments of 300 show 900.
                lbldeuda.Text = My_Formati(totdeuda - totpagado, DecTot, 1)


                ' desbloq is called on both the success and the exception path, and runs before
                ' the button states below are set.
                desbloq()
                cmddel.Enabled = False
                cmdAjust.Enabled = False
                ' Adjustment is enabled only while lblajuste holds a positive number. This method
                ' does not set lblajuste, so it reflects whatever value the label already held.
                If CDbl(lblajuste.Text) > 0 Then cmdAjust.Enabled = True

                ' The formatted debt text is parsed back with CDbl. A negative value, such as
                ' payments of 1300 against charges of 1200, reveals the negative-debt menu item.
                If CDbl(lbldeuda.Text) < 0 Then
                    DeudaEnNegativoToolStripMenuItem.Visible = True
                Else
                    DeudaEnNegativoToolStripMenuItem.Visible = False
                End If



                ' The connection is closed before the grade and classroom lookups run.
                CN_Close(CoN)


                ' The grade lookup is skipped for grade 0. Split always yields at least one
                ' element, so index 0 is present even for an empty result.
                If Val(lblIDgrado.Text) > 0 Then
                    Dim datagradox() As String = Split(GetGradoDatosbyID(CInt(Val(lblIDgrado.Text))), "|")
                    Lblgrado.Text = datagradox(0)
                    If Val(lblaula.Text) > 0 Then
                        ' Four separators are appended so the split has at least five elements and
                        ' index 4 exists even for a short or empty result. For example, "7|A"
                        ' becomes "7|A||||", which gives section "A" and an empty teacher.
                        Dim dataccx() As String = Split(GetAulaDatosbyID(CInt(Val(lblaula.Text))) & "||||", "|")
                        lblsecc.Text = dataccx(1)
                        lblprofesor.Text = dataccx(4)
                    End If
                End If

                Return True
            Else
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            ' Any failure closes the connection and unblocks the form, and reports only False,
            ' with no message.
            CN_Close(CoN)
            desbloq()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one enabled month button carries Tag 4 (paid less than charged).
    ''' Disabled buttons are ignored, whatever their Tag.
    ''' </summary>
    Private Function BuscarAbonados() As Boolean
        Dim x1 As Integer = 1
        Dim nabonados As Integer

        ' Indices 1 to 12 match the month buttons written by Buscar_ControldePago, so Nupud must
        ' have entries for all of them.
        Do Until x1 > 12
            If Nupud(x1).Tag = 4 And Nupud(x1).Enabled Then
                nabonados = nabonados + 1
            End If
            x1 = x1 + 1
        Loop
        ' Only whether the count is above zero matters, not the count itself.
        If nabonados > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes a client file with the client id and the encrypted trama. Returns True on success and
    ''' False after reporting any error.
    ''' </summary>
    Friend Function ReportedePagos(ByVal idcl1 As String, ByVal trama As String) As Boolean
        ' The file is named after the client id under the company's Clientes folder. Opening in
        ' Output mode replaces any existing file with the same name.
        Dim rutai As String = RutaMain.ToString & EmpFolder & "Clientes\" & idcl1 & ".dav"
        Try
            ' File number 1 is fixed, so this cannot run while another FileOpen holds number 1.
            FileOpen(1, rutai, OpenMode.Output)

            ' The pair is written once per row currently in MyData, so the record count follows
            ' the last query. If MyData has no rows, the result is an empty file.
            For i As Integer = 0 To MyData.Rows.Count - 1
                PrintLine(1, idcl1)
                PrintLine(1, EncryptStr(trama, "ENCRYPTION_KEY_PLACEHOLDER"))
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            ' Err.Number and the exception message go to the shared error handler with a
            ' description of the action. The False return lets callers stop.
            Errores_locales(Err.Number, ex.Message, "al guardar informacion de pago del cliente")
            Return False
        Finally
            ' The Finally block closes the file even after an error. On success it runs after the
            ' close in the Try block.
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' The form's open flag is cleared whenever the form closes, on every closing path.
    ''' </summary>
    Private Sub ControlPagosPerid_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Estoy_abierto = False
    End Sub

    ''' <summary>
    ''' Focus is set in Shown rather than Load, after the form is visible, so the search box
    ''' receives the caret.
    ''' </summary>
    Private Sub ControlPagosPerid_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Prints the orders of the client currently displayed.
    ''' </summary>
    Private Sub ClienteActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteActualToolStripMenuItem.Click
        ' Val returns 0 for an empty or non-numeric id, so printing is skipped when no client is
        ' loaded.
        If Val(Lblidcl.Text) = 0 Then Exit Sub
        ' The page counter and printed-item count are reset so the print run starts at page 1 with
        ' no items counted.
        page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(0)

    End Sub

End Class

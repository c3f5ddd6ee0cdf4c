' Lets an operator enrol a chosen student in a course and pass the charges to the payment dialog.
' FindCurso loads a course by code into labels, with prices converted into the processing
' currency. cheKValores copies those prices into the charge boxes according to the ticked
' checkboxes and the chosen regime, and AutosumaTodo totals them. Button1_Click validates, fills
' Pago, builds its invoice lines through Añadir and opens it modally; ListoInscrito then records
' the enrolment, the first instalment and the payment. Queries share the module-level MyData,
' MyCommand, MyAdapter and CoN objects, and checkbox preferences persist in a local text file
' written on close and read on load.
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Public Class InscribirCurso
    ''' <summary>
    ''' Saving on FormClosing means the preferences are written however the form closes, including
    ''' through Button2 or after a successful enrolment.
    ''' </summary>
    Private Sub InscribirCurso_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
    End Sub

    ''' <summary>
    ''' Order matters here: Local_inicia restores the saved checkbox states and amounts first, the
    ''' course fields are then reset to an empty selection, and cheKValores runs last so the charge
    ''' boxes and total reflect both.
    ''' </summary>
    Private Sub InscribirCurso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Local_inicia()
        ' The enrolment date starts as the cash-register date shown on Main, not the computer
        ' clock; the menu toggle at the end of the class lets it be edited.
        Me.date1.Text = Main.LblFecaja.Text
        Me.lp1.BackColor = MyColorDordaBex
        Me.Label1.BackColor = MyColorDordaBex
        ' These captions carry Mone, the currency the amounts are shown in.
        Me.Label5.Text = "Costo de Cuota " & Mone.ToString
        Me.Label11.Text = "Total Inscripción " & Mone.ToString
        Me.Label16.Text = Mone.ToString
        Me.Label4.Text = Mone.ToString
        Me.Label7.Text = Mone.ToString
        Me.Label9.Text = Mone.ToString
        Me.Label10.Text = Mone.ToString
        ' Only two regimes exist; cheKValores takes the regular instalment price for "Estandar"
        ' and the special one for "Regimen".
        Me.cmbregimen.Items.Clear()
        Me.cmbregimen.Items.Add("Estandar")
        Me.cmbregimen.Items.Add("Regimen")
        Me.cmbregimen.Text = "Estandar"
        ' These labels describe the selected course; an empty title in lblcurito keeps Button1
        ' disabled until FindCurso finds a course.
        Me.lblcursoid.Text = 0
        Me.lblcurito.Text = ""
        Me.cmbregimen.Text = "Estandar"
        Me.lblcuotacosto.Text = 0
        Me.lblcuotastotal.Text = 0
        Me.lblplan.Text = 0
        Me.lblinscribe.Text = 0
        Me.lblcuota1.Text = 0
        Me.lblcuota2.Text = 0
        Me.cheKValores()
        Me.Location = New System.Drawing.Point(3, 5)
        ' A zero order number tells Button1_Click to allocate a fresh one the first time it opens
        ' the payment dialog.
        Me.lblPedido.Text = 0
    End Sub
    Private Sub btnrepresenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepresenta.Click
        ' The list dialog opens only when eListarCursos reports courses to show; it is tagged "1"
        ' before being shown modally.
        If ListadeCursos.eListarCursos() Then
            ListadeCursos.Tag = "1"
            ListadeCursos.ShowDialog()
        Else
            MsgBox("¡No hay Cursos Disponibles Creados!", MsgBoxStyle.Exclamation, "Sin Cursos")
        End If

    End Sub
    ''' <summary>
    ''' Looks a course up by code and loads it into the labels; returns True only when a row is
    ''' found. An empty code, or a connection that fails to open, leaves the function without a
    ''' Return, so it yields False, the Boolean default.
    ''' </summary>
    Friend Function FindCurso(ByVal bfind As String) As Boolean
        If bfind = "" Then Exit Function

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código.
            ' The command and adapter are shared objects, so parameters are cleared before each
            ' query and none are carried over from an earlier use.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select codcurso,ctitulo,cdetalle,cfecha,cprofid,cprofesor,cplanes,cperiodos,cstatus,cvence,ccupos,ccuotains,ccuota,ccuotareg,cporcent,cotro from cursos where codcurso =@codcurso order by ctitulo asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@codcurso", bfind)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                Dim conten As Boolean = False
                ' With no matching course, every label goes back to the empty state set in Load,
                ' so a stale course cannot stay selected.
                If MyData.Rows.Count = 0 Then
                    lblcursoid.Text = 0
                    lblcurito.Text = ""
                    cmbregimen.Text = "Estandar"
                    lblcuotacosto.Text = 0

                    lblcuotastotal.Text = 0

                    lblplan.Text = 0


                    lblinscribe.Text = 0
                    lblcuota1.Text = 0
                    lblcuota2.Text = 0

                Else

                    lblcursoid.Text = MyData.Rows(0)("codcurso").ToString
                    lblcurito.Text = MyData.Rows(0)("ctitulo").ToString
                    lblcuotacosto.Text = 0

                    ' cperiodos is the number of instalments, later shown as "cuota # 1 de N".
                    lblcuotastotal.Text = MyData.Rows(0)("cperiodos").ToString


                    ' The plan code is kept in Tag and turned into readable text below.
                    lblplan.Tag = MyData.Rows(0)("cplanes").ToString


                    ' Each stored price is normalised by Reemplazardecimales, then converted with
                    ' the exchange rate of MonedaProcesos and formatted with DecTot decimals.
                    Dim aMontoIns As Double = Reemplazardecimales(MyData.Rows(0)("ccuotains").ToString)

                    Dim aMontoCuo As Double = Reemplazardecimales(MyData.Rows(0)("ccuota").ToString)


                    Dim aMontoCuoReg As Double = Reemplazardecimales(MyData.Rows(0)("ccuotareg").ToString)

                    aMontoIns = PriceInDifMoneyUPS(aMontoIns, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
#Disable Warning BC42016 ' Conversión entre "Single" y "Double".
                    aMontoCuo = PriceInDifMoneyUPS(aMontoCuo, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
#Enable Warning BC42016 ' Conversión entre "Single" y "Double".
                    aMontoCuoReg = PriceInDifMoneyUPS(aMontoCuoReg, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))

#Disable Warning BC42016 ' Conversión entre "Single" y "Double".
                    lblinscribe.Text = My_Formati(aMontoIns, DecTot, 1)
                    lblcuota1.Text = My_Formati(aMontoCuo, DecTot, 1)
                    lblcuota2.Text = My_Formati(aMontoCuoReg, DecTot, 1)
#Enable Warning BC42016 ' Conversión entre "Single" y "Double".

                    ' Plan code 2 shows as weekly, 1 as fortnightly, and anything else, including
                    ' an empty or unknown code, as monthly.
                    If lblplan.Tag = 2 Then
                        lblplan.Text = "2-Semanal"
                    ElseIf lblplan.Tag = 1 Then
                        lblplan.Text = "1-Quincenal"
                    Else
                        lblplan.Text = "0-Mensual"
                    End If
                    conten = True


                End If
                ' The connection is closed before cheKValores runs, so the recalculation never
                ' holds it open.
                CN_Close(CoN)
                cheKValores()
                Return conten
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código.
    End Function
    ''' <summary>
    ''' Recomputes every charge box from the course and the checkbox states, then the total. With
    ''' "Regimen" and chkcuota ticked, TxtCuota receives lblcuota2, the special price; each unticked
    ''' box becomes 0.
    ''' </summary>
    Sub cheKValores()

        If cmbregimen.Text = "Regimen" Then
            lblcuotacosto.Text = lblcuota2.Text
            Else
            lblcuotacosto.Text = lblcuota1.Text
        End If

        ' The enrolment fee is taken from the loaded course's price label.
        If Me.chkcosto.CheckState = CheckState.Checked Then
            Me.TxtCostoIns.Text = lblinscribe.Text
        Else
            TxtCostoIns.Text = 0
        End If


        ' School insurance and kit come from the global values VcolSeguro and VcurKit, converted
        ' into the processing currency in the same way as the course prices.
        If chksegescolar.CheckState = CheckState.Checked Then

            Me.TxtSeguro.Text = My_Formati(PriceInDifMoneyUPS(VcolSeguro, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)

        Else
            TxtSeguro.Text = 0
        End If

        If chkkit.CheckState = CheckState.Checked Then


            Me.TxtKit.Text = My_Formati(PriceInDifMoneyUPS(VcurKit, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        Else
            TxtKit.Text = 0
        End If


        If chkcuota.CheckState = CheckState.Checked Then


            Me.TxtCuota.Text = lblcuotacosto.Text
        Else
            TxtCuota.Text = 0
        End If

        ' Unticking "Otros" clears its amount and description and locks both boxes, so nothing
        ' left there is charged.
        If chkotrose.CheckState = CheckState.Checked Then


            Me.txtotro.ReadOnly = False
            Me.txtdescribe.ReadOnly = False
        Else
            txtotro.ReadOnly = True
            Me.txtdescribe.ReadOnly = True
            txtotro.Text = "0"
            Me.txtdescribe.Text = ""
        End If


        AutosumaTodo()
        ' Button1 becomes usable only once a course title is loaded, whatever the amounts.
        If Me.lblcurito.Text = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

    End Sub
#Disable Warning IDE1006 ' Estilos de nombres
    ''' <summary>
    ''' Adds the five charge boxes into lbltotal. A box holding non-numeric text is first rewritten
    ''' to 0 so CDbl cannot fail; for example 50 + 10 + 15 + 25 + 0 gives 100, formatted with DecTot
    ''' decimals.
    ''' </summary>
    Sub AutosumaTodo()
#Enable Warning IDE1006 ' Estilos de nombres
        Dim Tx(5) As Double
        If Not IsNumeric(TxtCostoIns.Text) Then TxtCostoIns.Text = 0
        If Not IsNumeric(TxtSeguro.Text) Then TxtSeguro.Text = 0
        If Not IsNumeric(TxtKit.Text) Then TxtKit.Text = 0
        If Not IsNumeric(Me.TxtCuota.Text) Then TxtCuota.Text = 0
        If Not IsNumeric(Me.txtotro.Text) Then txtotro.Text = 0

        Tx(0) = CDbl(TxtCostoIns.Text)
        Tx(1) = CDbl(TxtSeguro.Text)
        Tx(2) = CDbl(Me.TxtKit.Text)
        Tx(3) = CDbl(TxtCuota.Text)
        Tx(4) = CDbl(txtotro.Text)


        '===============Actualizando los txt tax 1
        lbltotal.Text = My_Formati(Tx(0) + Tx(1) + Tx(2) + Tx(3) + Tx(4), DecTot, 1)


    End Sub

    ''' <summary>
    ''' Every key other than Enter is discarded, so the regime can only be changed by picking from
    ''' the list.
    ''' </summary>
    Private Sub cmbregimen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbregimen.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        ' Close raises FormClosing, so the preferences are saved before the form is disposed.
        Me.Dispose()
    End Sub

    Private Sub chkcosto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcosto.CheckedChanged
        cheKValores()
    End Sub

    Private Sub chksegescolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksegescolar.CheckedChanged
        cheKValores()
    End Sub

    Private Sub chkkit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkkit.CheckedChanged
        cheKValores()
    End Sub

    Private Sub chkcuota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcuota.CheckedChanged
        cheKValores()
    End Sub

    Private Sub chkotrose_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkotrose.CheckedChanged
        cheKValores()
    End Sub

    Private Sub txtcostoins_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' A typed separator is passed through Cambiadecimales before filtering; only digits,
        ' Backspace, Enter and the separators get through, and Enter moves focus on to the
        ' insurance box.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then Me.TxtSeguro.Focus()
    End Sub

    Private Sub txtseguro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Same filter as the fee box; Enter moves on to the kit box.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then Me.TxtKit.Focus()
    End Sub

    Private Sub txtkit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Same filter; Enter moves on to the instalment box.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then Me.TxtCuota.Focus()
    End Sub

    Private Sub txtotro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotro.KeyPress
        ' Same filter for the "Otros" amount; Enter moves to its description.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtdescribe.Focus()
    End Sub

    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        ' Enter on the description jumps to Button1, so the enrolment can be confirmed from the
        ' keyboard.
        If e.KeyChar = ChrW(Keys.Enter) Then button1.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure: student chosen, positive total, course
    ''' loaded, "Otros" description, each ticked charge above zero, no existing enrolment, operators
    ''' on shift, then the fiscal printer or date check. Only after all of them is Pago filled and
    ''' shown modally.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Val(lblidcl.Text) = 0 Then
            MsgBox("¡No ha escogido ningun Alumno!", MsgBoxStyle.Exclamation, "Alumno ? ")
            Exit Sub
        End If

        ' A total of zero or less leaves silently, with no message.
        If lbltotal.Text <= 0 Then Exit Sub

        If Me.lblcurito.Text = "" Then
            MsgBox("¡No ha sido seleccionado Nigún Curso!", MsgBoxStyle.Exclamation, "Sin Curso Seleccionado")
            Exit Sub
        End If

        If Me.chkotrose.CheckState = CheckState.Checked And Me.txtdescribe.Text = "" Then
            MsgBox("Debe Especificar el Detalle de Otros Especifico", MsgBoxStyle.Exclamation, "Datos Incompletos")
            txtdescribe.Focus()
            Exit Sub
        End If

        If Me.chkcosto.CheckState = CheckState.Checked And CDbl(TxtCostoIns.Text) <= 0 Then
            MsgBox("Debe Seleccionar un Costo de Inscripción o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
            TxtCostoIns.Focus()
            Exit Sub
        End If
        If Me.chkSegEscolar.CheckState = CheckState.Checked And CDbl(TxtSeguro.Text) <= 0 Then
            MsgBox("Debe Seleccionar un Costo de Seguro Escolar o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
            TxtSeguro.Focus()
            Exit Sub
        End If
        If Me.chkkit.CheckState = CheckState.Checked And CDbl(TxtKit.Text) <= 0 Then
            MsgBox("Debe Seleccionar un Costo de Kit o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
            TxtKit.Focus()
            Exit Sub
        End If
        If Me.chkcuota.CheckState = CheckState.Checked And CDbl(TxtCuota.Text) <= 0 Then
            MsgBox("Debe Seleccionar un Costo de Cuota o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
            TxtCuota.Focus()
            Exit Sub
        End If
        If chkotrose.CheckState = CheckState.Checked Then
            If Me.txtotro.Text <= 0 Then
                MsgBox("Debe Seleccionar un Costo de Otros o Destildar la Casilla", MsgBoxStyle.Exclamation, "Debe existir un Valor establecido")
                txtotro.Focus()
                Exit Sub
            End If
            If Me.txtdescribe.Text = "" Then
                MsgBox("¡Debe Definir un concepto valido o destildar la casilla de Otro Específico!", MsgBoxStyle.Exclamation, "Datos incompletos")
                txtdescribe.Focus()
                Exit Sub
            End If
        End If

        ' True from ValidarCurso means curso_deuda already links this student to this course, so a
        ' second enrolment is refused.
        If ValidarCurso(lblcursoid.Text) Then
            MsgBox("¡Este Alumno ya está inscrito en este curso!", MsgBoxStyle.Exclamation, "Duplicación de Curso")
            Exit Sub
        End If

        If VerificarOperadoresEnTurno() = False Then Exit Sub

        '======validaciones del facturador  

        If Pfiscal = True Then

            ' With a fiscal printer, its clock must match the current day and PFNerror must still
            ' be False after the calls, or the enrolment is abandoned. Without one, a differing
            ' program date only warns and the enrolment goes on.
            PFNerror = False
            Dim nfct As New Fiscales

            nfct.Get_FuncionesPF(ImpFact.ToString, 0)
            If nfct.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If
            If PFNerror = True Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        Else
            ' The program date is compared as text in dd/MM/yyyy form.
            If Main.LblFecaja.Text <> Today.Date.ToString("dd/MM/yyyy") Then
                MsgBox("¡La fecha del programa: " & Main.LblFecaja.Text & " es diferente a la fecha del computador: " & Today.Date & ", Tenga este detalle en consideración antes de facturar!", MsgBoxStyle.Exclamation, "Fecha del programa distinta a la fecha del computador")
            End If
        End If

        '===========fin validacion {FACTURADOR}

        '===========PEDIDO ingreso
        '=====automatizando pago total
        Pago.LblFinal.Text = lbltotal.Text
        ' Añadir fills Pago's item grid with the net lines that make up the total.
        Añadir()
        Pago.lblavisa.Text = "Inscripción en Curso"

        ' The invoice recipient and tax id are read from ControlPagoCursos, so that form must
        ' already hold them.
        Pago.lblaquienfacturo.Text = Val(ControlPagoCursos.lblafactura.Text)
        Pago.TxtRif.Text = ControlPagoCursos.lblf1.Text
        Pago.TxtSearch.Text = ControlPagoCursos.lblf1.Text
        Pago.LblIDalumno.Text = lblidcl.Text
        Pago.lblgrado.Text = lblcurito.Text
        Pago.TlAgruparfct.Enabled = False
        Pago.lblseccion.Text = ""

        Pago.LBLNAME.Text = lblgalumno.Text
        '===========criterio para buscar un nro. de pedido valido
        If Val(lblPedido.Text) = 0 Then lblPedido.Text = AumentarNumbers("i"c)

        ' lblPedido was given a new number just above only if it was 0, so reopening the payment
        ' dialog for the same enrolment keeps one order number; ListoInscrito resets it to 0 after
        ' success.
        Pago.LblPedidoE.Text = "Pedido # " & lblPedido.Text
        Pago.LblPedidoE.Tag = lblPedido.Text


        ' The total appears on the customer display before the payment dialog opens.
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & lbltotal.Text)
        Pago.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True only when curso_deuda holds a row for the selected student in lblidcl and the
    ''' given course; an empty id, a failed connection or a query error all give False.
    ''' </summary>
    Private Function ValidarCurso(ByVal chimo As String) As Boolean
        If chimo = "" Then Return False

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then

            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ocurso from curso_deuda WHERE oid =@oid and ocurso =@ocurso order by otitulo asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@oid", lblidcl.Text)
            MyCommand.Parameters.AddWithValue("@ocurso", chimo)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)

                If MyData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    Return False
                Else
                    CN_Close(CoN)
                    Return True
                End If


            Catch ex As Exception

                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Rebuilds Pago's item grid with one line per ticked charge, in the order fee, insurance, kit,
    ''' other, first instalment. Each amount is entered without tax: the gross value is divided by
    ''' one plus the rate.
    ''' </summary>
    Public Sub Añadir()
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código.
        eLocal_inicia(Pago.Db1)

        Pago.Db1.Rows.Clear()


        ' Taxpayers are charged at Iva1 under the code "IVA1"; everyone else gets "EXENTO" with
        ' rate 0.
        Dim CADE As String = "EXENTO"

        If IsContribuyente Then CADE = "IVA1"

        Dim tasai As Double
        '===========aqui se cargan las tasas

        If CADE = "IVA1" Then
            tasai = Iva1


        ElseIf CADE = "IVA2" Then
            tasai = Iva2


        ElseIf CADE = "IVA3" Then
            tasai = Iva3


        ElseIf CADE = "0" Then
#Enable Warning BC42016 ' Conversión entre "String" y "Double".
            tasai = 0

#Enable Warning BC42016 ' Conversión entre "String" y "Double".

        Else
            CADE = "EXENTO"
            tasai = 0

        End If
        Dim TAmountAcostCero As Double

        If chkcosto.Checked Then
#Disable Warning BC42016 ' Conversión entre "String" y "Double".
            ' The divisor is built as text and read with Val, which always takes a period as the
            ' decimal point. With tasai 16, "1." & "16" gives 1.16, so a gross 116 becomes a net
            ' 100; with rate 0 it is "1.00" and the amount is unchanged.
            TAmountAcostCero = My_Formati((CDbl(Me.TxtCostoIns.Text) / (Val("1." & Format(tasai, "00")))), DecTot, 0)

#Enable Warning BC42016 ' Conversión entre "String" y "Double".
            ' Only the first 10 characters of the course title go into the description; the
            ' student and course ids and names travel on every line.
            Pago.AddItemInRows(1, "MAT", "INSCRIPCION CURSO " & Microsoft.VisualBasic.Left(lblcurito.Text, 10), TAmountAcostCero, TAmountAcostCero, CADE, "UNI", "NO APLICA", "INSCRIPCION", "", "", 0, 0, 1, CInt(Me.lblidcl.Text), lblcursoid.Text, lblgalumno.Text, lblcurito.Text, 0, 0, 0, 0)

        End If

        If chksegescolar.Checked Then
            TAmountAcostCero = My_Formati((CDbl(Me.TxtSeguro.Text) / (Val("1." & Format(tasai, "00")))), DecTot, 0)

            Pago.AddItemInRows(1, "SEG", "SEGURO ESCOLAR CURSO", TAmountAcostCero, TAmountAcostCero, CADE, "UNI", "NO APLICA", "SEGURO", "", "", 0, 0, 1, CInt(Me.lblidcl.Text), lblcursoid.Text, lblgalumno.Text, lblcurito.Text, 0, 0, 0, 0)

        End If

        If chkkit.Checked Then
            TAmountAcostCero = My_Formati((CDbl(Me.TxtKit.Text) / (Val("1." & Format(tasai, "00")))), DecTot, 0)

            Pago.AddItemInRows(1, "KIT", "KIT ESTUDIANTE", TAmountAcostCero, TAmountAcostCero, CADE, "UNI", "NO APLICA", "KIT ESTUDIANTE", "", "", 0, 0, 1, CInt(Me.lblidcl.Text), lblcursoid.Text, lblgalumno.Text, lblcurito.Text, 0, 0, 0, 0)

        End If


        If chkotrose.Checked Then
            TAmountAcostCero = My_Formati((CDbl(Me.txtotro.Text) / (Val("1." & Format(tasai, "00")))), DecTot, 0)

            Pago.AddItemInRows(1, "OTR", Me.txtdescribe.Text, TAmountAcostCero, TAmountAcostCero, CADE, "UNI", "NO APLICA", "OTROS", "", "", 0, 0, 1, CInt(Me.lblidcl.Text), lblcursoid.Text, lblgalumno.Text, lblcurito.Text, 0, 0, 0, 0)

        End If
        If chkcuota.Checked Then
            TAmountAcostCero = My_Formati((CDbl(Me.TxtCuota.Text) / (Val("1." & Format(tasai, "00")))), DecTot, 0)

            ' This "PL1" line is what ListoInscrito later records as instalment 1 of
            ' lblcuotastotal.
            Pago.AddItemInRows(1, "PL1", "PAGO CUOTA # 1 DE " & Me.lblcuotastotal.Text, TAmountAcostCero, TAmountAcostCero, CADE, "UNI", "NO APLICA", "CUOTA", "", "", 0, 0, 1, CInt(Me.lblidcl.Text), lblcursoid.Text, lblgalumno.Text, lblcurito.Text, 0, 0, 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Enter in the code box looks the course up; an empty code is ignored.
    ''' </summary>
    Private Sub txtcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcod.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtcod.Text = "" Then
                Exit Sub
            End If
            FindCurso(txtcod.Text)
        End If
    End Sub

    Private Sub cmbregimen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbregimen.SelectedIndexChanged
        ' Only a user's choice triggers recalculation; setting the text from code while the combo
        ' is unfocused does not.
        If Not cmbregimen.Focused Then Exit Sub
        cheKValores()

    End Sub

    Private Sub txtseguro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reacts only while the user types in the box, and only when a course id is present and
        ' the fee box is numeric.
        If Not TxtSeguro.Focused Then Exit Sub
        If lblcursoid.Text <> "" And IsNumeric(TxtCostoIns.Text) Then cheKValores()
    End Sub

    Private Sub txtkit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TxtKit.Focused Then Exit Sub
        If lblcursoid.Text <> "" And IsNumeric(TxtCostoIns.Text) Then cheKValores()
    End Sub

    Private Sub txtotro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtotro.TextChanged
        If Not txtotro.Focused Then Exit Sub
        If lblcursoid.Text <> "" And IsNumeric(TxtCostoIns.Text) Then cheKValores()
    End Sub

    ''' <summary>
    ''' Restores preferences from INScur1LI.DAT under RutaLocal; without the file the designer
    ''' defaults stay. Each line starts with "$", which Mid(..., 2) strips. Slots 0 to 4 hold the
    ''' checkbox states and slot 11 the "Otros" description, while insurance, kit and other amounts
    ''' are recomputed from VcolSeguro, VcurKit and VcurOtros in the current currency.
    ''' </summary>
    Private Sub Local_inicia()
        Dim HH1 As String = RutaLocal.ToString & "INScur1LI.DAT"

        If My.Computer.FileSystem.FileExists(HH1) = False Then Exit Sub

        Dim ReadingS1(15) As String
        Dim cont As Integer

        Try

            FileOpen(1, HH1, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

            Do While EOF(1) = False
                ReadingS1(cont) = (Mid(LineInput(1), 2))
                cont += 1
            Loop

            Me.chkcosto.CheckState = CInt(ReadingS1(0))
            Me.chksegescolar.CheckState = CInt(ReadingS1(1))
            Me.chkkit.CheckState = CInt(ReadingS1(2))
            Me.chkcuota.CheckState = CInt(ReadingS1(3))
            Me.chkotrose.CheckState = CInt(ReadingS1(4))
            Me.TxtSeguro.Text = My_Formati(PriceInDifMoneyUPS(VcolSeguro, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
            Me.TxtKit.Text = My_Formati(PriceInDifMoneyUPS(VcurKit, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
            Me.txtotro.Text = My_Formati(PriceInDifMoneyUPS(VcurOtros, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)

            Me.txtdescribe.Text = ReadingS1(11)
            FileClose(1)

        Catch ex As Exception
            ' A read or conversion error, such as a state line that is not a number, leaves the
            ' three amounts at 0 and the description empty.
            Me.TxtSeguro.Text = 0
            Me.TxtKit.Text = 0
            Me.txtotro.Text = 0
            Me.txtdescribe.Text = ""
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the same file with the current states, using file number 1 like Local_inicia;
    ''' errors are swallowed, so closing the form goes ahead even when the file cannot be written.
    ''' </summary>
    Private Sub Local_Cierra()

        Dim HH2 As String = RutaLocal.ToString & "INScur1LI.DAT"
        Try
            FileOpen(1, HH2, OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            ' The line order here must match the indexes read in Local_inicia. It writes five
            ' check states, then three more lines, then the three amounts, the "Otro" description
            ' (slot 11) and three blank lines, fifteen in all.
            PrintLine(1, "$" & chkcosto.CheckState)
            PrintLine(1, "$" & Me.chksegescolar.CheckState)
            PrintLine(1, "$" & Me.chkkit.CheckState)
            PrintLine(1, "$" & Me.chkcuota.CheckState)
            PrintLine(1, "$" & Me.chkotrose.CheckState)

            PrintLine(1, "$" & Me.chkotrose.CheckState)
            PrintLine(1, "$" & Me.chkotrose.CheckState)
            PrintLine(1, "$" & Me.chkotrose.CheckState)
            PrintLine(1, "$" & Me.TxtSeguro.Text)
            PrintLine(1, "$" & Me.TxtKit.Text)
            PrintLine(1, "$" & Me.txtotro.Text)
            PrintLine(1, "$" & Me.txtdescribe.Text)
            PrintLine(1, "$")
            PrintLine(1, "$")
            PrintLine(1, "$")
            FileClose(1)

        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Called after payment to record the enrolment. Set_Inscribe must succeed first, otherwise
    ''' nothing more is saved and False is returned; the fee and total are passed as displayed, in
    ''' the processing currency.
    ''' </summary>
    Friend Function ListoInscrito(ByVal TipoDoc As String, ByVal nPedido As Integer, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal FVencimiento1 As String, ByVal FctToWho As Byte, ByVal IDAlumno As Integer, ByVal NombreAlumno As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean) As Boolean
            Try
                Dim PagoCuota As New instituto()
                Dim acuo As String = ""
                Dim conten As Boolean = False
                ' The regime chosen here ("Regimen" = the special instalment price) is stored in oregimen.
                If PagoCuota.Set_Inscribe(lblidcl.Text, lblcursoid.Text, lblcurito.Text, 0, CDbl(TxtCostoIns.Text), date1.Text, Val(lblcuotastotal.Text), 0, 0, 0, 0, Pago.lblpgo.Text, CDbl(lbltotal.Text), 0, 0, 0, If(cmbregimen.Text = "Regimen", 1, 0)) = False Then
                    Return False
                End If

                ' Instalment 1 was invoiced with the enrolment (line "PL1"), so it is recorded once the
                ' enrolment exists.
                If chkcuota.Checked Then
                    ' The instalment is converted back with PriceInDifMoneyDownS, the reverse of
                    ' the display conversion, before it is stored; success only adds a line to the
                    ' final message.
                    If PagoCuota.Set_PagoPlan(lblidcl.Text, lblcursoid.Text, 1, CDbl(My_Formati(PriceInDifMoneyDownS(CDbl(TxtCuota.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 0)), Main.LblFecaja.Text, Pago.lblpgo.Text) = True Then acuo = vbCrLf & "¡Cuota # 1 de " & Me.lblcuotastotal.Text & " Pagada!"

                End If


                ' True is returned only when ParametrosGlobalesdePagos succeeds; the student's
                ' plan is then refreshed in ControlPagoCursos and the order number reset so the
                ' next enrolment gets a new one.
                If ParametrosGlobalesdePagos(TipoDoc, nPedido, Condicion1, TotalaCredito, FVencimiento1, FctToWho, IDAlumno, NombreAlumno, NmontoIGTF, MetValCredit) Then
                    MsgBox("¡Inscripción Realizada Satisfactoriamente en Curso!" & acuo, MsgBoxStyle.Information, "Alumnos")
                    ControlPagoCursos.FindPlanCurso(lblidcl.Text, lblcursoid.Text, 0, False)
                    conten = True
                    Me.lblPedido.Text = 0
                    ' Pago, the dialog opened from this one, is still on screen: the close waits
                    ' until it returns (under Mono an outer dialog closed or disposed from inside the
                    ' inner one never gives its ShowDialog back).
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If


                Return conten
            Catch ex As Exception

                ' Any exception reports failure, even when the enrolment was already written.
                Return False
            End Try
    End Function

    Private Sub InscribirEnUnaFechaAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InscribirEnUnaFechaAnteriorToolStripMenuItem.Click
        ' Toggles whether the enrolment date may be edited, switching the menu caption between the
        ' two choices; date1.Text is the date Set_Inscribe stores.
        If Not date1.Enabled Then
            date1.Enabled = True
            Me.InscribirEnUnaFechaAnteriorToolStripMenuItem.Text = "Inscribir en Fecha Actual"
            Me.date1.Focus()
            Exit Sub
        Else
            date1.Enabled = False
            Me.InscribirEnUnaFechaAnteriorToolStripMenuItem.Text = "Inscribir en una Fecha Anterior"

        End If
    End Sub
End Class

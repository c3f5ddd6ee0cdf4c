' Loads a student's record into the payment form and keeps a running total of the monthly fees
' picked for payment. FindAlumnos runs a lookup on the alumnos table through the shared MyCommand,
' MyAdapter and MyData objects. Mi_cargaAlumnos then copies the first row into the labels, and
' representatives are searched by the student's cleaned rif. Add_sumtf appends each fee code to
' lb1, adds one fee cost to lbltotf and shows that total in two other currencies. The load handler
' calls ReCargarTasasdeCambio before the currency labels are set.
Imports MySql.Data.MySqlClient
Partial Public Class ControlPagoCursos
    Inherits System.Windows.Forms.Form

    Public WithEvents Lvw2 As System.Windows.Forms.ListView

    ''' <summary>
    ''' An empty code adds nothing and disables the invoice and delete buttons, but the summary line
    ''' is still rewritten with the current count and total. For example, with lbltotf at 10 and
    ''' lblcostocuota at 5, the total becomes 15, formatted by My_Formati with DecTot.
    ''' </summary>
    Public Sub Add_sumtf(ByVal codei As String)
        If codei <> "" Then
            lb1.Items.Add(codei)
            ' A non-numeric total, such as a blank label before the first selection, restarts the
            ' sum from the cost of a single fee.
            If IsNumeric(lbltotf.Text) Then
                lbltotf.Text = My_Formati(CDbl(lbltotf.Text) + CDbl(lblcostocuota.Text), DecTot, 1)
            Else
                lbltotf.Text = My_Formati(lblcostocuota.Text, DecTot, 1)
            End If

            ' Both converted totals are recomputed from the new total on every call, so they never
            ' drift from lbltotf.
            Label22.Text = My_Formati(PriceInDifMoneyDownS(lbltotf.Text, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1)
            Label26.Text = My_Formati(PriceInDifMoneyDownS(lbltotf.Text, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1)
            cmdfact.Enabled = True
            cmddel.Enabled = True
        Else
            cmdfact.Enabled = False
            cmddel.Enabled = False
        End If
        Dim ncont As Integer = lb1.Items.Count

        lblpagosel.Text = ncont & " Mensualidades Seleccionadas por un Total " & Mone.ToString & " " & lbltotf.Text
    End Sub

    Private Sub ControlPagoCursos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReCargarTasasdeCambio()

        lp1.BackColor = MyColorDordaBex
        lblidcl.BackColor = MyColorDordaBex
        Label12.BackColor = MyColorDordaBex
        Label19.BackColor = MyColorDordaBex
        Label7.BackColor = MyColorDordaBex


        Label3.Text = "Cuota " & Mone.ToString
        Label44.Text = "Total Cuotas seleccionadas"
        Label23.Text = Monex1.ToString
        Label28.Text = Monex2.ToString
        Label14.Text = Mone.ToString

        Me.Location = New Point(3, 5)
        lblPedido.Text = 0

    End Sub

    ''' <summary>
    ''' Returns False on an empty search, a failed connection or any exception. A buscaBy of 0
    ''' matches on aid, and any other value matches on arif.
    ''' </summary>
    Public Function FindAlumnos(ByVal bfind As String, ByVal buscaBy As Short) As Boolean
        If bfind = "" Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        If buscaBy = 0 Then
            MyCommand.CommandText = "select aid,anombre,arif,adir,atel,aemail,agrado,aidaula,aseccion,aprofesor," _
                & "aperiodo,aoberva,aulpagof,adetpago,adeudainicial,apagado,atotald,amensual," _
                & "aabono,avacio,afac1,apr1,apr2,aotro,aeni,aprnombre1,aprc1,aprnombre2,aprc2,acurso,atime,arrif,afechanac,aastatus " _
                & "FROM alumnos where aid = @bfind;"
        Else
            MyCommand.CommandText = "select aid,anombre,arif,adir,atel,aemail,agrado,aidaula,aseccion,aprofesor," _
                & "aperiodo,aoberva,aulpagof,adetpago,adeudainicial,apagado,atotald,amensual," _
                & "aabono,avacio,afac1,apr1,apr2,aotro,aeni,aprnombre1,aprc1,aprnombre2,aprc2,acurso,atime,arrif,afechanac,aastatus " _
                & "FROM alumnos where arif = @bfind;"
        End If
        ' The command object is shared, so earlier parameters are cleared before @bfind is bound.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim bok As Boolean = False
            ' The labels are cleared first so that a search with no match leaves no earlier
            ' student on screen. Only row 0 is shown when several rows match.
            Mi_cargaAlumnos(False)
            If MyData.Rows.Count > 0 Then
                Mi_cargaAlumnos(True)
                bok = True
            End If
            CN_Close(CoN)

            ' lblci is filled only when a row was found, so representatives are looked up only for
            ' a found student with a non-empty rif.
            If lblci.Text <> "" Then
                buscar_Representantes(lblci.Text)
            End If
            Return bok
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub Mi_cargaAlumnos(ByVal okfind As Boolean)
        If okfind = True Then
            lblidcl.Text = MyData.Rows(0).Item("aid").ToString
            lblgalumno.Text = MyData.Rows(0).Item("anombre").ToString
            lblrifalumno.Text = MyData.Rows(0).Item("arif").ToString
            lbldir.Text = MyData.Rows(0).Item("adir").ToString
            lbltel.Text = MyData.Rows(0).Item("atel").ToString
            lblmail.Text = MyData.Rows(0).Item("aemail").ToString
            ' Dashes are stripped from arrif before it is used for the representative search.
            lblci.Text = Replace(MyData.Rows(0).Item("arrif").ToString, "-", "")
            lblrepresentante.Text = ""
            lblafactura.Text = MyData.Rows(0).Item("afac1").ToString
            ' The invoice-holder fields are shown only when afac1 holds a value.
            If lblafactura.Text = "" Then
                lblf1.Text = ""
                lblf11.Text = ""
            Else
                lblf1.Text = MyData.Rows(0).Item("aprc1").ToString
                lblf11.Text = MyData.Rows(0).Item("aprnombre1").ToString
            End If
            ' Val turns a blank or non-numeric aastatus into 0.
            AlumnoEstaRetirado(CShort(Val(MyData.Rows(0).Item("aastatus").ToString)))
        Else
            ' Mirrors a failed search: the id shows 0 and the status is reset to 0.
            lblidcl.Text = 0
            lblgalumno.Text = ""
            lblrifalumno.Text = ""
            lbldir.Text = ""
            lbltel.Text = ""
            lblmail.Text = ""
            lblci.Text = ""
            lblrepresentante.Text = ""
            lblf1.Text = ""
            lblf11.Text = ""
            AlumnoEstaRetirado(0)
        End If

    End Sub

End Class

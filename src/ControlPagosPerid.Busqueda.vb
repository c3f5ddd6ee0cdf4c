' Looks up one student in the alumnos table, either by numeric id or by the arif value, and loads
' the first matching row into the form's labels and text boxes. After a match it fetches the
' representative's name, the student's periods and the photo. Every query reuses the shared
' MyCommand, MyAdapter, MyData and CoN, and each one replaces MyData, so Mi_cargaAlumnos has to
' read the student row before Buscar_Representantes runs. The file also has helpers for the twelve
' Nupud buttons: reset them, lock them by tag, and find one by its text.
Imports MySql.Data.MySqlClient

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when at least one row matches. An empty search text or a failed connection
    ''' exits early with the default False. A buscaBy of 0 searches by id; any other value searches
    ''' by arif.
    ''' </summary>
    Friend Function BuscarAlumno(ByVal bfind As String, ByVal buscaBy As Short) As Boolean
        If bfind = "" Then Exit Function
        ' Runs before connecting, so the buttons are rebuilt even when the connection then fails.
        CrearBotonesdeDeuda()
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim aid As String = ""
        ' MyCommand is shared, so parameters left over from earlier queries must be removed before
        ' this one is built.
        MyCommand.Parameters.Clear()
        If buscaBy = 0 Then
            ' Val keeps only the leading number, so "15abc" gives "aid=15" and non-numeric text
            ' gives "aid=0".
            aid = "aid=" & Val(bfind)
        Else
            aid = "arif=@arif"
            MyCommand.Parameters.AddWithValue("@arif", bfind)
        End If
        MyCommand.CommandText = "select * FROM alumnos where " & aid & ";"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim OkF As Boolean
            OkF = False
            ' The form is first put into the not-found state and cleared; only a matching row
            ' below reverses this, so a failed lookup leaves a blank form.
            LockandPrint(True, "¡No Existe " & Microsoft.VisualBasic.Left(bfind, 10) & " ...!")
            Mi_cargaAlumnos(False) 'limpio todo
            pbpicture.Image = Nothing
            pbpicture.Visible = False
            tabctrlpagos.Visible = False
            LockMenus(False)
            TlReserva.Enabled = False

            If MyData.Rows.Count > 0 Then
                LockandPrint(False, "")
                Mi_cargaAlumnos(True)
                OkF = True
            End If
            'cerramos conexion
            CN_Close(CoN)
            If OkF Then
                ' lblci holds arrif with its dashes removed, which fits the dash-stripping
                ' comparison in the representantes query.
                Buscar_Representantes(lblci.Text)
                BuscarTodosPeriodos(Val(Lblidcl.Text))
                ' The photo is loaded only while Panhide is hidden; if loading fails, the picture
                ' box is simply hidden.
                If Not Panhide.Visible Then 'llego acá carga la pantalla
                    Try
                        pbpicture.Image = ReturnImage(Lblidcl.Text, RutaMain.ToString & EmpFolder & "Data\Fotos\", ".jpg")
                        pbpicture.Visible = True
                    Catch ex As Exception
                        pbpicture.Image = Nothing
                        pbpicture.Visible = False
                    End Try

                End If
                ' The reserve button is re-enabled only when the loaded reserve amount is zero.
                If lblreserva.Text = 0 Then TlReserva.Enabled = True
            End If
            BuscarAlumno = OkF
        Catch ex As Exception
            CN_Close(CoN)
            BuscarAlumno = False
        End Try
        Exit Function
    End Function

    ''' <summary>
    ''' With okfind True, fields are copied from the first row of MyData; with False, every field is
    ''' reset to empty or 0 and the account panel is hidden.
    ''' </summary>
    Private Sub Mi_cargaAlumnos(ByVal okfind As Boolean)
        If okfind Then
            'llena
            Lblidcl.Text = MyData.Rows(0)("aid").ToString
            lblgalumno.Text = MyData.Rows(0)("anombre").ToString
            lblrifalumno.Text = MyData.Rows(0)("arif").ToString
            txtdir.Text = MyData.Rows(0)("adir").ToString
            txttel.Text = MyData.Rows(0)("atel").ToString
            txtemail.Text = MyData.Rows(0)("aemail").ToString
            lblci.Text = Replace(MyData.Rows(0)("arrif").ToString, "-", "")
            lblrepresentante.Text = ""
            lbldetpago.Text = MyData.Rows(0)("adetpago").ToString()
            ' The adjustment is converted with the exchange value of MonedaProcesos and formatted
            ' to DecTot decimals; a non-numeric result falls back to 0.
            lblajuste.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Reemplazardecimales(MyData.Rows(0)("aajuste").ToString)), DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
            If Not IsNumeric(lblajuste.Text) Then lblajuste.Text = 0
            ' Dots become commas before the implicit conversion to Double, so "12.5" becomes
            ' "12,5", which reads as 12.5 where the comma is the decimal separator.
            Dim ActualAfavor As Double = Replace(MyData.Rows(0)("aafavor").ToString, ".", ",")
            Dim ActualAfavor1 As Double = Replace(MyData.Rows(0)("aafavor1").ToString, ".", ",")
            ' Only aafavor1 is converted before the two balances are added; aafavor is used as
            ' stored.
            ActualAfavor1 = PriceInDifMoneyDownS(ActualAfavor1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            Dim masabono = ActualAfavor + ActualAfavor1
            Dim d1 As Double = CDbl(Replace(MyData.Rows(0)("areserva").ToString, ".", ","))
            ' The reserve is converted only when it is positive; zero or negative values stay as
            ' read.
            If d1 > 0 Then d1 = PriceInDifMoneyUPS(d1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos)))
            lblabono.Text = My_Formati(masabono, DecTot, 1)
            lblreserva.Text = My_Formati(d1, DecTot, 1)
            lblafactura.Text = MyData.Rows(0)("afac1").ToString
            ' The invoice recipient's id and name are shown only when afac1 is not empty.
            If lblafactura.Text = "" Then
                lblrifaquienfacturo.Text = ""
                lblnombreaquienfacturo.Text = ""
            Else
                lblrifaquienfacturo.Text = MyData.Rows(0)("aprc1").ToString
                lblnombreaquienfacturo.Text = MyData.Rows(0)("aprnombre1").ToString
            End If

            panelcuenta.Visible = True
            tl1.Visible = True

            AlumnoEstaRetirado(Val(MyData.Rows(0)("aastatus").ToString))
        Else
            Lblidcl.Text = 0
            lblgalumno.Text = ""
            lblrifalumno.Text = ""
            txtdir.Text = ""
            txttel.Text = ""
            txtemail.Text = ""
            lblci.Text = ""
            lblrepresentante.Text = ""
            lblIDgrado.Text = 0
            Lgperiodo.Text = ""
            lblaula.Text = 0
            Lblgrado.Text = ""
            lblsecc.Text = ""
            lblprofesor.Text = ""
            lbldetpago.Text = ""
            lblajuste.Text = 0
            lbldeuda.Text = 0
            lblabono.Text = 0
            lblreserva.Text = 0
            lblrifaquienfacturo.Text = ""
            lblnombreaquienfacturo.Text = ""

            panelcuenta.Visible = False
            tl1.Visible = False

            AlumnoEstaRetirado(0)

        End If
    End Sub

    ''' <summary>
    ''' varFD has no dashes, and the query strips dashes from rrif, so a stored "V-123" matches
    ''' "V123". When no row matches, the label keeps the blank value set by Mi_cargaAlumnos.
    ''' </summary>
    Private Sub Buscar_Representantes(ByVal varFD As String)
        If varFD = "" Then Exit Sub
        If Not ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select rnombre from representantes where replace(rrif,'-','') = @rrif;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@rrif", varFD)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                Me.lblrepresentante.Text = MyData.Rows(0)("rnombre").ToString
                CN_Close(CoN)
            Else
                CN_Close(CoN) 'close connection.
            End If

        Catch ex As Exception
            CN_Close(CoN) 'close connection.
        End Try
    End Sub

    ''' <summary>
    ''' Resets the enrollment icon and all twelve Nupud buttons to tag 0. Any error raised by the
    ''' loop is ignored.
    ''' </summary>
    Public Sub CleartaGs()
        ci1.Tag = 0
        ci1.Image = My.Resources.inscribe
        lbldigo.Text = "Alumno No Inscrito"
        Try
            For i As Integer = 1 To 12
                Nupud(i).Image = My.Resources.prohido
                Nupud(i).Tag = 0
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When dilo is True, buttons tagged 4 or 1 get the cross image and stay enabled, and all
    ''' others are disabled; when it is False, all twelve are re-enabled.
    ''' </summary>
    Public Sub BloqPagados(ByVal dilo As Boolean)
        Try
            For i As Integer = 1 To 12

                If dilo Then
                    If Nupud(i).Tag = 4 Or Nupud(i).Tag = 1 Then
                        Nupud(i).Image = My.Resources.cross
                    Else
                        Nupud(i).Enabled = False
                    End If
                Else
                    Nupud(i).Enabled = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The loop does not stop at a match, so the last matching button's index wins; the result is 0
    ''' when none matches.
    ''' </summary>
    Private Function DevuelveNumButton(ByVal ntitle As String) As Integer
        For i As Integer = 1 To 12
            If Nupud(i).Text = ntitle Then DevuelveNumButton = i
        Next
    End Function


End Class

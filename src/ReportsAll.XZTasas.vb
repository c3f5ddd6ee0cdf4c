' Builds two reports in the shared Lreports.Dbh grid, and each function returns True when the grid
' ends up with at least one row. Rep_XZ fills the filters on the RventasNew form, has
' RventasNew.CargarRepDocs compute the sales, and then copies that form's nonzero label values
' into a two-column summary. Inf_RepTasasChange reads a pipe-separated exchange-rate log from disk
' into eighteen columns, optionally keeping only one date. Both functions wipe and rebuild the
' grid's columns first, so whichever runs last decides the layout and content that Lreports shows.
Partial Public Class ReportsAll
    ''' <summary>
    ''' Copies totals from RventasNew into a "*** FISCAL" section and an "*** OPERACIONES" section,
    ''' each closed by a blank spacer row. It reads nothing from the database itself; every value
    ''' comes from RventasNew labels after CargarRepDocs has run.
    ''' </summary>
    Friend Function Rep_XZ(fechaa As String, fechab As String, elcriterio As String, ladatacriterio As String, Nmoneda As String) As Boolean
        '======================================================================
        'FUNCION QUE IMPRIME LOS DATOS DE LA BARRA X o Z
        '======================================================================
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        ' The columns are recreated on every call because Inf_RepTasasChange leaves eighteen
        ' columns in the same grid; adding rows with two values would not fit that layout.
        Lreports.Dbh.Columns.Add(0, "Descripción / Parametro")
        Lreports.Dbh.Columns.Add(1, "Monto Valor")
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(0).Width = 400
        'NOS ASEGURAMOS DE BORRAR EN CASO DE TENGA ALgo impreso antes
        Lreports.BorrarAqui()
        ' Only the start date appears in the title, although the range runs from fechaa to fechab.
        RventasNew.Text = "Reporte de Ventas del Rango " & fechaa

        If elcriterio = "" And ladatacriterio = "" Then
            elcriterio = "Todos"
            ladatacriterio = ""
        End If
        If elcriterio = "No Aplica" Or elcriterio = "" Then
            elcriterio = "Todos"
        End If
        ' The mode is locked to "POR RANGO" so that the form matches the mode string passed to
        ' CargarRepDocs below.
        RventasNew.CmbMoving.Enabled = False
        RventasNew.CmbMoving.Text = "POR RANGO"
        RventasNew.lblCriterio.Text = elcriterio
        RventasNew.TxtCriterio.Text = ladatacriterio
        ' CDate parses with the current culture, and text it cannot read throws an exception that
        ' this function does not catch.
        RventasNew.Date1.Value = CDate(fechaa)
        RventasNew.Date2.Value = CDate(fechab)

        If RventasNew.CargarRepDocs("Todos", "", fechaa, fechab, "POR RANGO", elcriterio, False, False, Nmoneda, 0) = True Then
            Dim nrodoc As Double = 0
            Dim totgral As Double = 0
            '================================================================================================
            '1.- MONTOS FISCALES
            '         VALORES
            Lreports.Dbh.Rows.Add("*** FISCAL", "")
            '   DOLARES
            If Val(RventasNew.lte1.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt1.Text, RventasNew.lte1.Text)
            '   EUROS
            If Val(RventasNew.lte2.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt2.Text, RventasNew.lte2.Text)
            '   PESOS
            If Val(RventasNew.lte3.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt3.Text, RventasNew.lte3.Text)
            '   REALES
            If Val(RventasNew.lte4.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt4.Text, RventasNew.lte4.Text)
            '   ZELLES
            If Val(RventasNew.lte5.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt5.Text, RventasNew.lte5.Text)
            '   COLOMBIANOS
            If Val(RventasNew.lte6.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt6.Text, RventasNew.lte6.Text)
            '   TETHER
            If Val(RventasNew.lte7.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt7.Text, RventasNew.lte7.Text)
            '   LIBRAS
            If Val(RventasNew.lte8.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt8.Text, RventasNew.lte8.Text)
            '   BOLIVARES
            If Val(RventasNew.lte9.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt9.Text, RventasNew.lte9.Text)
            '   METALICO REALES
            If Val(RventasNew.lte10.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt10.Text, RventasNew.lte10.Text)
            'TARJETAS
            '   BOLIVARES
            If Val(RventasNew.lte11.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt11.Text, RventasNew.lte11.Text)
            '   DOLARES
            If Val(RventasNew.lte12.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt12.Text, RventasNew.lte12.Text)
            '   EUROS
            If Val(RventasNew.lte13.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt13.Text, RventasNew.lte13.Text)
            '   PESOS
            If Val(RventasNew.lte14.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt14.Text, RventasNew.lte14.Text)
            '   REALES
            If Val(RventasNew.lte15.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt15.Text, RventasNew.lte15.Text)
            '   COLOMBIANOS
            If Val(RventasNew.lte16.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt16.Text, RventasNew.lte16.Text)
            'BRINCO
            Lreports.Dbh.Rows.Add("", "")
            '================================================================================================
            '2.- NRO DE OPERACIONES
            Lreports.Dbh.Rows.Add("*** OPERACIONES", "")
            ' This row is always added, even when the count is 0. The count is the number of rows
            ' CargarRepDocs left in Db1, while the per-type rows below follow the same
            ' greater-than-zero rule as the fiscal section.
            Lreports.Dbh.Rows.Add("Total de Operaciones", RventasNew.Db1.RowCount())
            '   OPERACIONES TIPO FACTURAS
            If Val(RventasNew.LblCampo1.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit1.Text, RventasNew.LblCampo1.Text)
            '   OPERACIONES TIPO DEVOLUCIONES
            If Val(RventasNew.LblCampo2.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit2.Text, RventasNew.LblCampo2.Text)
            '   OPERACIONES TIPO NOTAS DE CRÉDITO
            If Val(RventasNew.LblCampo3.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit3.Text, RventasNew.LblCampo3.Text)

            '   # COMENTARIO_DOCUMENTO
            If Val(RventasNew.LblCampo4.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit4.Text, RventasNew.LblCampo4.Text)

            '   ANULADOS
            If Val(RventasNew.LblCampo5.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit5.Text, RventasNew.LblCampo5.Text)
            '   OPERACIONES CON ERROR
            If Val(RventasNew.LblCampo6.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit6.Text, RventasNew.LblCampo6.Text)
            '   PROFORMAS
            If Val(RventasNew.LblCampo7.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit7.Text, RventasNew.LblCampo7.Text)
            '   PROFORMAS FACTURADAS
            If Val(RventasNew.LblCampo8.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit8.Text, RventasNew.LblCampo8.Text)

            '   # DE CREDITOS
            If Val(RventasNew.LblCampo9.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit9.Text, RventasNew.LblCampo9.Text)


            '===NUEVO PARA FISCAL===========================================================================================
            '   VENTAS NO FISCALES
            If Val(RventasNew.LblCampo10.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit10.Text, RventasNew.LblCampo10.Text)
            '   DEVOLUCIONES NO FISCALES
            If Val(RventasNew.LblCampo11.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit11.Text, RventasNew.LblCampo11.Text)
            '   NOTAS DE CREDITOS NO FISCALES
            If Val(RventasNew.LblCampo12.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit12.Text, RventasNew.LblCampo12.Text)
            '   NOTAS DE ENTREGAS
            If Val(RventasNew.LblCampo13.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit13.Text, RventasNew.LblCampo13.Text)
            '   NOTAS DE ENTREGAS ANULADAS
            If Val(RventasNew.LblCampo14.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit14.Text, RventasNew.LblCampo14.Text)
            '   ORDENES DE COMPRAS
            If Val(RventasNew.LblCampo15.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit15.Text, RventasNew.LblCampo15.Text)
            '   PREDESPACHO
            If Val(RventasNew.LblCampo16.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit16.Text, RventasNew.LblCampo16.Text)
            '=============================================================================================================================
            '   APARTADOS
            If Val(RventasNew.LblCampo17.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit17.Text, RventasNew.LblCampo17.Text)
            '   APARTADOS - PAGADOS
            If Val(RventasNew.LblCampo18.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit18.Text, RventasNew.LblCampo18.Text)
            '   RESERVACIONES
            If Val(RventasNew.LblCampo19.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit19.Text, RventasNew.LblCampo19.Text)
            '   RESERVACIONES - PARCIAL
            If Val(RventasNew.LblCampo20.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit20.Text, RventasNew.LblCampo20.Text)
            '   RESERVACIONES - PAGADO
            If Val(RventasNew.LblCampo21.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit21.Text, RventasNew.LblCampo21.Text)
            '   RESERVACIONES - FACTURADAS
            If Val(RventasNew.LblCampo22.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit22.Text, RventasNew.LblCampo22.Text)
            '   NOTAS DE SERVICIOS
            If Val(RventasNew.LblCampo23.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit23.Text, RventasNew.LblCampo23.Text)

            '   PARTICIPACIONES TICKTES - RIVAL
            If Val(RventasNew.LblCampo24.Text) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit24.Text, RventasNew.LblCampo24.Text)

            'BRINCO
            Lreports.Dbh.Rows.Add("", "")

        End If
        ' After a successful load, the header rows alone make the count nonzero, so the result is
        ' True. When CargarRepDocs returns False, nothing is added after the clear, so the result
        ' depends on what remains in the grid.
        If Lreports.Dbh.Rows.Count > 0 Then
            Rep_XZ = True
        Else
            Rep_XZ = False
        End If
    End Function
    ''' <summary>
    ''' Loads the rate log for nfile into Dbh. An empty fechaexacta keeps every line; any other
    ''' value keeps only lines whose first field equals it exactly as text.
    ''' </summary>
    Friend Function Inf_RepTasasChange(nfile As String, fechaexacta As String) As Boolean
        ' For example, nfile "A" gives the path RutaMain & EmpFolder & "Servicios\ftch_6A.dat";
        ' the digit 6 is always placed before nfile.
        Dim folder As String = RutaMain.ToString & EmpFolder & "Servicios\" & "ftch_" & "6" & nfile & ".dat"
        ' When the file is missing, the function returns before touching the grid or lblmor, so
        ' the previous report stays on screen.
        If My.Computer.FileSystem.FileExists(folder) = False Then
            Return False
        End If
        Dim wdata As New Text.StringBuilder
        Lreports.lblmor.Text = ""
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            ' Layout: Fecha and Hora, then five groups of Tasa, Cambio A and Cambio B, then
            ' Usuario. This mirrors the field positions 0 to 17 read below.
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Tasa")
            Lreports.Dbh.Columns.Add(3, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Cambio B " & Mone.ToString)

            Lreports.Dbh.Columns.Add(5, "Tasa")
            Lreports.Dbh.Columns.Add(6, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Cambio B " & Mone.ToString)

            Lreports.Dbh.Columns.Add(8, "Tasa")
            Lreports.Dbh.Columns.Add(9, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "Cambio B " & Mone.ToString)

            Lreports.Dbh.Columns.Add(11, "Tasa")
            Lreports.Dbh.Columns.Add(12, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(13, "Cambio B " & Mone.ToString)

            Lreports.Dbh.Columns.Add(14, "Tasa")
            Lreports.Dbh.Columns.Add(15, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(16, "Cambio B " & Mone.ToString)


            Lreports.Dbh.Columns.Add(17, "Usuario")
            ' Only the Cambio columns are right-aligned; the Tasa columns keep the default
            ' alignment.
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim listad() As String

            ' File number 1 is fixed, so it must not be open elsewhere when this runs. If it is,
            ' FileOpen throws and the Catch returns False.
            FileOpen(1, folder, OpenMode.Input)
            While Not EOF(1)
                wdata.Length = 0
                wdata.Append(LineInput(1))
                ' The first character of each line is dropped before splitting on "|".
                listad = Split(Mid(wdata.ToString, 2), "|")
                ' The function needs at least 18 fields because index 17 is read. A line with 17
                ' separators after its first character gives UBound 17 and is kept; one with 16
                ' separators gives UBound 16 and is silently skipped.
                If UBound(listad) > 16 Then
                    Dim boolok = True
                    ' The comparison is an exact string match, so the date text must be written
                    ' exactly as it is stored in field 0.
                    If fechaexacta <> "" Then
                        If fechaexacta <> listad(0) Then boolok = False
                    End If

                    If boolok = True Then
                        'INSERTAR DATO
                        Lreports.Dbh.Rows.Add(listad(0), listad(1), listad(2), My_Formati(CDbl(listad(3)), DecTot, 1), My_Formati(CDbl(listad(4)), DecTot, 1),
                                            listad(5), My_Formati(CDbl(listad(6)), DecTot, 1), My_Formati(CDbl(listad(7)), DecTot, 1),
                                            listad(8), My_Formati(CDbl(listad(9)), DecTot, 1), My_Formati(CDbl(listad(10)), DecTot, 1),
                                             listad(11), My_Formati(CDbl(listad(12)), DecTot, 1), My_Formati(CDbl(listad(13)), DecTot, 1),
                                               listad(14), My_Formati(CDbl(listad(15)), DecTot, 1), My_Formati(CDbl(listad(16)), DecTot, 1), listad(17))

                    End If


                End If
            End While
            ' The file is closed before the totals step. SumaRepTasasChangue is reached only when
            ' every line was read and converted without an exception.
            FileClose(1)
            SumaRepTasasChangue()

            ' The row count is taken after SumaRepTasasChangue, so the result reflects the grid as
            ' that call leaves it.
            If Lreports.Dbh.RowCount > 0 Then
                Inf_RepTasasChange = True
            Else
                Inf_RepTasasChange = False
            End If
        Catch ex As Exception
            ' A failed CDbl on any Cambio field, such as empty or non-numeric text, lands here.
            ' Rows added before the bad line stay in the grid, but the function returns False and
            ' the totals step is skipped.
            FileClose(1)
            Inf_RepTasasChange = False
        End Try
    End Function

End Class

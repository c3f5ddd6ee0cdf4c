' Fills the shared Lreports.Dbh grid with audit and trace records, read either from delimited log
' files or from the nauditoria table of the global database. Each method clears the grid's columns
' and rows, defines its own column set, appends one row per matching record and calls
' Lreports.BorrarAqui. The file readers all use file number 1 through FileOpen and LineInput, and
' return False when the file can't be opened or a line can't be read. The database readers connect
' through ConectaLe into the shared CoN, then run the query with the shared MyCommand, MyAdapter
' and MyData, and close the connection before returning.
Imports Colegios.ModMain
Imports Colegios.ModuloFacturacion
Imports Colegios.ModuloTallasColores
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll

#Region "LREPORTES PRINCIPAL"


    ''' <summary>
    ''' Reads the tab-separated security log for nfile and shows lines whose first field equals
    ''' fechaexacta and whose third field equals usuarioexacto. An empty filter string turns that
    ''' filter off, so with fechaexacta "" and usuarioexacto "ana", only lines whose third field is
    ''' exactly "ana" are kept. A line with fewer than six fields throws, and the method returns
    ''' False with the rows added so far left in the grid.
    ''' </summary>
    Friend Function Inf_Seguridad(ByVal nfile As String, ByVal fechaexacta As String, ByVal usuarioexacto As String) As Boolean

        ' The path is RutaMain followed by EmpFolder, then "Cuentas\log", nfile and ".log", joined
        ' with no separator added between the parts.
        Dim ninique As String = RutaMain.ToString + EmpFolder + "Cuentas" & "\log" & nfile & ".log"
        Dim loghub As New Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Usuario")
            Lreports.Dbh.Columns.Add(3, "Usuario Diario")
            Lreports.Dbh.Columns.Add(4, "Equipo")
            Lreports.Dbh.Columns.Add(5, "Descripción")
            Lreports.Dbh.Columns.Item(5).Width = 300
            FileOpen(1, ninique, OpenMode.Input)
            Do While Not EOF(1)
                ' The preset size is discarded once Split assigns its result, so the field count
                ' comes from each line itself.
                Dim datosprod(6) As String
                ' The builder is reused across lines and must be emptied first, or each line would
                ' be appended onto the previous one.
                loghub.Length = 0
                loghub.Append(LineInput(1))
                datosprod = Split(loghub.ToString, vbTab)

                Dim safe As Boolean = True
                ' Dates are compared as plain strings, so the filter must use exactly the same
                ' format as the log's first field.
                If fechaexacta <> "" Then
                    If fechaexacta = datosprod(0) Then
                        safe = True
                    Else
                        safe = False
                    End If
                End If
                If usuarioexacto <> "" Then
                    If usuarioexacto <> datosprod(2) Then
                        safe = False
                    End If
                End If
                If safe = True Then
                    Lreports.Dbh.Rows.Add(datosprod(0), datosprod(1), datosprod(2), datosprod(3), datosprod(4), datosprod(5))
                End If
            Loop
            Lreports.BorrarAqui()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Reads the pipe-separated trace log for nfile from the RutaLocal folder and shows nine fields
    ''' per line. The user filter is checked against the ninth field, OperadorTurno, not against
    ''' usuarioW, and the date filter against the first field. Any line with fewer than nine fields
    ''' makes the method return False.
    ''' </summary>
    Friend Function Inf_TrazasLog(ByVal nfile As String, ByVal fechaexacta As String, ByVal usuarioexacto As String) As Boolean

        Dim ninique As String = RutaLocal.ToString + EmpFolder + "Data" & "\Lhohg" & nfile & ".log"
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Acción")
            Lreports.Dbh.Columns.Add(3, "Interno")
            Lreports.Dbh.Columns.Add(4, "Detalles")
            Lreports.Dbh.Columns.Add(5, "Equipo")
            Lreports.Dbh.Columns.Add(6, "usuarioW")
            Lreports.Dbh.Columns.Add(7, "Estación")
            Lreports.Dbh.Columns.Add(8, "OperadorTurno")
            FileOpen(1, ninique, OpenMode.Input)
            Do While Not EOF(1)
                Dim loghub = LineInput(1)
                Dim datosprod() As String = Split(loghub, "|")
                Dim safe As Boolean = True
                If fechaexacta <> "" Then
                    If fechaexacta = datosprod(0) Then
                        safe = True
                    Else
                        safe = False
                    End If
                End If
                If usuarioexacto <> "" Then
                    If usuarioexacto <> datosprod(8) Then
                        safe = False
                    End If
                End If
                If safe = True Then
                    Lreports.Dbh.Rows.Add(datosprod(0), datosprod(1), datosprod(2), datosprod(3), datosprod(4), datosprod(5), datosprod(6), datosprod(7), datosprod(8))
                End If
            Loop
            Lreports.BorrarAqui()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Shows every line of a pipe-separated change log kept in the user's temp folder, with no
    ''' filtering. The file name is the SHA-256 hash from Correo.ObtenerHashSHA256 of "lh", nfile
    ''' and RifEmpresa, followed by ".tmp", so the same nfile gives a different file for each
    ''' company.
    ''' </summary>
    Friend Function Inf_auditoriadeCambios(ByVal nfile As String) As Boolean

        Dim DirLog As String = FileIO.SpecialDirectories.Temp & "\"
        Dim appWebData As New Correo()
        Dim nombredelarchivo As String = appWebData.ObtenerHashSHA256("lh" & nfile & RifEmpresa.ToString) & ".tmp"
        Dim ninique As String = DirLog + nombredelarchivo

        ' Verificar que el archivo existe antes de proceder
        If Not My.Computer.FileSystem.FileExists(ninique) Then
            ' Returning here leaves the grid holding the previous report, because it is only
            ' cleared inside the Try.
            Return False
        End If

        Try

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Modulo")
            Lreports.Dbh.Columns.Add(3, "Proceso")
            Lreports.Dbh.Columns.Add(4, "Detalles")
            Lreports.Dbh.Columns.Add(5, "Equipo")
            Lreports.Dbh.Columns.Add(6, "Usuario")
            Lreports.Dbh.Columns.Add(7, "Estación")
            Lreports.Dbh.Columns.Add(8, "OperadorTurno")
            FileOpen(1, ninique, OpenMode.Input)
            Do While Not EOF(1)
                Dim loghub = LineInput(1)
                Dim datosprod() As String = Split(loghub, "|")
                Dim safe As Boolean = True
                If safe = True Then
                    Lreports.Dbh.Rows.Add(datosprod(0), datosprod(1), datosprod(2), datosprod(3), datosprod(4), datosprod(5), datosprod(6), datosprod(7), datosprod(8))
                End If
            Loop
            Lreports.BorrarAqui()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Lists nauditoria entries dated between ndatex1 and ndatex2 whose nregistros is above zero,
    ''' newest date first. Both dates pass through FechaFormatedYMD before being bound as
    ''' parameters. Returns True only when at least one row was added.
    ''' </summary>
    Friend Function Inf_auditoriaBaseDatosOutside(ndatex1 As String, ndatex2 As String) As Boolean
        ' On a failed connection, Exit Function returns False and leaves the grid unchanged.
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Exit Function
        End If
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Hora")
        Lreports.Dbh.Columns.Add(2, "Tabla - Error")
        Lreports.Dbh.Columns.Add(3, "Registros Afectados")
        Lreports.Dbh.Columns.Add(4, "Usuario de Turno")
        Lreports.Dbh.Columns.Add(5, "Descripción del problema")
        ' Unlike the file readers, BorrarAqui runs here before any rows exist, right after the
        ' columns are defined.
        Lreports.BorrarAqui()
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from nauditoria where nfecha BETWEEN @fechaDesde and @fechaHasta and nregistros>0 order by nfecha desc"
        ' MyCommand is shared, so parameters left over from an earlier query must be removed
        ' before these two are added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fechaDesde", FechaFormatedYMD(ndatex1))
        MyCommand.Parameters.AddWithValue("@fechaHasta", FechaFormatedYMD(ndatex2))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)("nfecha").ToString), MyData.Rows(i)("ntime").ToString, MyData.Rows(i)("ntabla").ToString, MyData.Rows(i)("nregistros").ToString, MyData.Rows(i)("nusuarioguardia").ToString, MyData.Rows(i)("ntabaudithas").ToString)
                Next i
                Lreports.lbl1.Text = "Registros encontrados "
                ' After the loop, i equals the row count. With 3 rows, the loop runs for i = 0, 1
                ' and 2, then exits with i = 3, and the label shows 3.
                Lreports.lblp1.Text = i
            End If
            ' The connection is closed on both the success path and the exception path.
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as the previous method, but it keeps only entries whose nregistros is -1, and it labels
    ''' the third column as the running process.
    ''' </summary>
    Friend Function Inf_auditoriaBaseDatosOutsideCriticos(ndatex1 As String, ndatex2 As String) As Boolean
        If ConectaLe(Ser_localHost, UserD3xDRoot, PassD3xDRoot, DBGlobal) = False Then
            Exit Function
        End If
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Hora")
        Lreports.Dbh.Columns.Add(2, "Proceso en Curso")
        Lreports.Dbh.Columns.Add(3, "Procesos Afectados")
        Lreports.Dbh.Columns.Add(4, "Usuario de Turno")
        Lreports.Dbh.Columns.Add(5, "Descripción del problema")
        Lreports.BorrarAqui()
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from nauditoria where nfecha BETWEEN @fechaDesde and @fechaHasta and nregistros=-1 order by nfecha desc"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fechaDesde", FechaFormatedYMD(ndatex1))
        MyCommand.Parameters.AddWithValue("@fechaHasta", FechaFormatedYMD(ndatex2))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' These rows hold -1 in place of a count, so the affected-processes column
                    ' shows "NA" for each of them.
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)("nfecha").ToString), MyData.Rows(i)("ntime").ToString, MyData.Rows(i)("ntabla").ToString, "NA", MyData.Rows(i)("nusuarioguardia").ToString, MyData.Rows(i)("ntabaudithas").ToString)
                Next i
                Lreports.lbl1.Text = "Registros encontrados "
                Lreports.lblp1.Text = i
            End If
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

#End Region


End Class

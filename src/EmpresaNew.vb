Imports MySql.Data.MySqlClient

''' <summary>
''' Crear Nueva Sede (setup, partner tools): a new institution is a folder Base(n) under the main
''' route (MakeFoldersVersion), a database DBASE(n) loaded with the shipped schema, and a block in
''' Center\eLoad.ini copied from the active one (PREF=0), chosen later in Selección de Instituciones.
''' </summary>
Public Class EmpresaNew

    ''' <summary>
    ''' Offers a sede number and, on confirmation, creates the new institution. The load handler
    ''' reads every ini block and proposes the lowest number from 2 up that no block uses in field
    ''' 11. CrearSede checks that number against the same field and copies the active block with a
    ''' new name and number. It then creates the folder and the database, runs the schema script and
    ''' stores the name. The block is appended and the ini saved only after those steps succeed.
    ''' </summary>
    Private Sub EmpresaNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bloques As List(Of String()) = ConfRut.LeerBloquesIni()
        Dim usados As New List(Of String)
        For Each datos As String() In bloques
            usados.Add(datos(11))
        Next
        ' The first free sede number is offered.
        Dim n As Integer = 2
        ' The search stops at 99 even if 99 is taken; with 2 and 3 in use, n ends at 4.
        While usados.Contains(n.ToString) And n < 99
            n += 1
        End While
        nusede.Value = n
        lblinfo.Text = "Se crearán la carpeta " & TnFold & "(N) y la base de datos (N) de la nueva sede en el servidor " & Ser_localHost
    End Sub

    Friend Function CrearSede(ByVal nnombre As String, ByVal nsede As Integer) As Boolean
        Dim bloques As List(Of String()) = ConfRut.LeerBloquesIni()
        If bloques.Count = 0 Then Return False
        For Each datos As String() In bloques
            ' The duplicate check reads field 11, the same field the load handler reads.
            If datos(11) = nsede.ToString Then Return False
        Next
        Dim nuevo(16) As String
        ' Starting from a copy of the active block keeps all its other settings; only the fields
        ' set below differ.
        bloques(ConfRut.BloqueActivoIni(bloques)).CopyTo(nuevo, 0)
        nuevo(1) = nnombre
        nuevo(9) = "0"
        nuevo(10) = nsede.ToString
        nuevo(11) = nsede.ToString
        ' The database name is the prefix in field 4 plus the sede number, so a prefix DBASE with
        ' sede 4 gives DBASE4.
        Dim nbase As String = nuevo(4) & nuevo(10)
        ' A database name cannot be a parameter; only letters, digits and "_" are taken.
        If nbase = "" Or Not System.Text.RegularExpressions.Regex.IsMatch(nbase, "^[A-Za-z0-9_]+$") Then Return False

        If Not MakeFoldersVersion(RutaMain.ToString & TnFold & nuevo(11)) Then Return False

        Dim Cs As New MySqlConnectionStringBuilder
        With Cs
            .Server = Ser_localHost
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With
        Try
            Using Cn As New MySqlConnection(Cs.ToString)
                Cn.Open()
                ' With IF NOT EXISTS, a database that already has this name is reused, and the
                ' schema script then runs over it.
                Dim Cmd As New MySqlCommand("CREATE DATABASE IF NOT EXISTS `" & nbase & "`", Cn)
                Cmd.ExecuteNonQuery()
                ' Switching databases makes the schema script and the name update run inside the
                ' new database.
                Cn.ChangeDatabase(nbase)
                Dim Esquema As New MySqlScript(Cn, IO.File.ReadAllText(IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Colegios.sql")))
                Esquema.Execute()
                Dim CmdNombre As New MySqlCommand("UPDATE fijos SET hempresaf=@n WHERE hdecov=10", Cn)
                ' The institution name is stored in upper case.
                CmdNombre.Parameters.AddWithValue("@n", UCase(nnombre))
                CmdNombre.ExecuteNonQuery()
                Cn.Close()
            End Using
        Catch ex As Exception
            ' Returning here leaves the ini file unchanged, so no block names a database that
            ' failed to load.
            Errores_locales(Err.Number, ex.Message, "Creando nueva sede")
            Return False
        End Try
        bloques.Add(nuevo)
        ' The method's result is whether the ini file with the appended block was saved.
        Return ConfRut.GuardarBloquesIni(bloques)
    End Function

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If Trim(txtnombre.Text) = "" Then
            MsgBox("¡Debe escribir el nombre de la Institución!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim hecho As Boolean = CrearSede(Trim(txtnombre.Text), CInt(nusede.Value))
        Me.Cursor = Cursors.Default
        If hecho Then
            ' The audit entry is written only when the whole creation succeeded.
            AuditoriadeCambiosMakes("Institución|Creada|" & Trim(txtnombre.Text) & " Sede " & nusede.Value)
            MsgBox("¡Institución creada Satisfactoriamente!" & vbNewLine & "Puede seleccionarla en: Selección de Instituciones", MsgBoxStyle.Information, "Agregar Nueva Institución")
            Me.Close()
        Else
            MsgBox("¡No se pudo crear la Institución (Sede " & nusede.Value & ")!", MsgBoxStyle.Exclamation, "Agregar Nueva Institución")
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Copia de seguridad: dumps the institution's database into a .sql file in the folder Tx2
''' (MakeAccionBackup), or restores a chosen .sql file with the client in RutaMysqlS (Datos del
''' Servidor, PATH3).
''' </summary>
Public Class backup

    Private Sub backup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A path already in Tx2 is kept; otherwise the default folder RutaBackup is used.
        If Tx2.Text = "" Then Tx2.Text = RutaBackup.ToString
        lblestado.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the .sql file narchivo into database ndb with the client in RutaMysqlS (the dump is
    ''' MakeAccionBackup's, which looks for its tool the same way).
    ''' </summary>
    Friend Shared Function RestaurarBD(ByVal narchivo As String, ByVal ndb As String) As Boolean
        ' Backslashes become the platform's separator, so on Windows the path is unchanged. A
        ' missing file returns False before any tool is looked for.
        Dim archivo As String = narchivo.Replace("\", IO.Path.DirectorySeparatorChar)
        If My.Computer.FileSystem.FileExists(archivo) = False Then Return False
        Dim dirTool As String = RutaMysqlS.ToString.Replace("\", IO.Path.DirectorySeparatorChar)
        Dim herramienta As String = ""
        ' Names are tried in order and the first existing file wins: "mysql.exe" on Windows, then
        ' "mariadb" or "mysql" where executables carry no extension.
        For Each nom As String In {"mysql.exe", "mariadb", "mysql"}
            If IO.File.Exists(IO.Path.Combine(dirTool, nom)) Then herramienta = IO.Path.Combine(dirTool, nom) : Exit For
        Next
        ' With no client found the restore fails with no message of its own; the caller shows one.
        If herramienta = "" Then Return False
        Dim psi As New ProcessStartInfo(herramienta)
        ' The user and database are quoted, and --execute runs the client's source command on the
        ' file.
        psi.Arguments = "--host=" & Ser_localHost & " --user=" & Chr(34) & UserDordaBexRoot & Chr(34) & " " & Chr(34) & ndb & Chr(34) &
            " --execute=" & Chr(34) & "source " & archivo & Chr(34)
        ' The password goes through the MYSQL_PWD environment variable instead of the argument
        ' list. EnvironmentVariables only applies when UseShellExecute is False, which the next
        ' line sets.
        psi.EnvironmentVariables("MYSQL_PWD") = PassDordaBexRoot
        psi.UseShellExecute = False
        psi.CreateNoWindow = True
        Try
            Using p As Process = Process.Start(psi)
                ' The wait is 600000 ms, ten minutes; on timeout the process is killed and False
                ' returned. Only exit code 0 counts as success.
                If Not p.WaitForExit(600000) Then p.Kill() : Return False
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            ' A failure to start the process is logged through Errores_locales and reported as
            ' False.
            Errores_locales(Err.Number, ex.Message, "Restaurar copia de seguridad " & ndb)
            Return False
        End Try
    End Function

    Private Sub rbrestaura_CheckedChanged(sender As Object, e As EventArgs) Handles rbrestaura.CheckedChanged
        If rbrestaura.Checked Then
            Label1.Text = "Archivo de copia de seguridad (.sql)"
            ' Restore mode clears Tx2, so a folder left from backup mode is not taken as the file.
            Tx2.Text = ""
        Else
            Label1.Text = "Carpeta de destino"
            Tx2.Text = RutaBackup.ToString
        End If
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        If rbrestaura.Checked Then
            If opf1.ShowDialog() = DialogResult.OK Then Tx2.Text = opf1.FileName
        Else
            If fbd1.ShowDialog() = DialogResult.OK Then Tx2.Text = fbd1.SelectedPath
        End If
    End Sub

    Private Sub BtnIniciar_Click(sender As Object, e As EventArgs) Handles BtnIniciar.Click
        If Trim(Tx2.Text) = "" Then
            MsgBox("¡Debe indicar la carpeta o el archivo de la copia de seguridad!", MsgBoxStyle.Exclamation, "Copia de seguridad")
            Exit Sub
        End If
        ' The button stays disabled and the wait cursor shown until the last two lines. No branch
        ' exits early, so both are always restored.
        BtnIniciar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        If rbrestaura.Checked Then
            If MsgBox("¡Todos los datos actuales de " & DBGlobal & " serán reemplazados por la copia de seguridad!" & vbNewLine & "¿Desea continuar?", vbYesNo + vbQuestion, "Restaurar copia de seguridad") = vbYes Then
                lblestado.Text = "Restaurando..."
                ' Refresh paints the status text before the blocking restore starts.
                Me.Refresh()
                If RestaurarBD(Trim(Tx2.Text), DBGlobal) Then
                    lblestado.Text = "Copia restaurada: " & Tx2.Text
                    ' Only a successful restore is written to the audit.
                    AuditoriadeCambiosMakes("Copia de seguridad|Restaurada|" & Tx2.Text)
                    MsgBox("¡Copia de seguridad restaurada Satisfactoriamente!" & vbNewLine & "Debe cerrar y Abrir nuevamente el programa", MsgBoxStyle.Information, "Copia de seguridad")
                Else
                    lblestado.Text = "No se pudo restaurar la copia de seguridad"
                    MsgBox("¡No se pudo restaurar la copia de seguridad!", MsgBoxStyle.Critical, "Copia de seguridad")
                End If
            End If
        Else
            lblestado.Text = "Respaldando..."
            Me.Refresh()
            ' The file name is the database name plus the time to the second, so each run gets a
            ' distinct name.
            Dim nnombre As String = DBGlobal & "_" & Format(Now, "yyyyMMdd_HHmmss")
            Dim carpeta As String = Trim(Tx2.Text)
            ' A separator is appended when the folder lacks one; for example "C:\Copias" becomes
            ' "C:\Copias\".
            If Strings.Right(carpeta, 1) <> "\" And Strings.Right(carpeta, 1) <> "/" Then carpeta &= "\"
            If MakeAccionBackup(carpeta, DBGlobal, nnombre) Then
                lblestado.Text = "Copia creada: " & nnombre & ".sql"
                MsgBox("¡Copia de seguridad realizada Satisfactoriamente!", MsgBoxStyle.Information, "Copia de seguridad")
            Else
                lblestado.Text = "No se pudo crear la copia de seguridad"
                MsgBox("¡No se pudo crear la copia de seguridad!" & vbNewLine & "Verifique la ruta de MySQL Server en: Datos del Servidor", MsgBoxStyle.Critical, "Copia de seguridad")
            End If
        End If
        Me.Cursor = Cursors.Default
        BtnIniciar.Enabled = True
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class

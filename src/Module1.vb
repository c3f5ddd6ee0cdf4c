Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Threading

Imports MySql.Data.MySqlClient
Imports DPFPEngNET
Imports DPFPShrNET
Imports System.Net.Mail
Imports ESPOS
Imports TfhkaNet
Imports DPFPDevNET

Imports ESPOS.Print
Imports ESPOS.Barcode
Imports ESPOS.Image


Partial Module Module1

    Friend CoN As MySqlConnection
    Friend MyCommand As MySqlCommand
    Friend MyData As DataTable
    Friend MyAdapter As MySqlDataAdapter
    Friend CoNsus As MySqlConnection

    Public Function MadeFileInstrucciones(ByVal enom As String) As Boolean
        ' An existing file is left untouched and the result stays False.
        If My.Computer.FileSystem.FileExists(enom) Then
        Else
            Try
                FileOpen(1, enom, OpenMode.Output)
                PrintLine(1, "////// IMPORTANTE INSTRUCCIONES PARA USAR ESTE BACKUP //////")
                PrintLine(1, "****    Sistemas DordaBex - Colegios       ****")
                PrintLine(1, "--------------------------------------------")
                PrintLine(1, "El backup generado por el sistema Sistemas DordaBex - Colegios , mantiene un nombre NO VALIDO para ser restaurado directamente")
                PrintLine(1, "Para usar este archivo de Backup y ser restaurado debe copiarlo y pegarlo en una carpeta x (cualquier nombre) y" & vbCrLf & "luego cambiarle el nombre al archivo de respaldo al siguiente nombre:" & vbCrLf & "-----------------------------------------------" & vbCrLf & "|                    2.sql                    |" & vbCrLf & "-----------------------------------------------" & vbCrLf & "Cualquier duda contacte a Sistemas DordaBex - http://www.dordabex.com")
                PrintLine(1, vbCrLf & " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com")
                FileClose(1)
                MadeFileInstrucciones = True
            Catch ex As Exception
                ' Releases file number 1 even if writing failed partway.
                FileClose(1)
                MadeFileInstrucciones = False
            End Try
        End If
    End Function

    Private Function CheckTabla(ByVal nombretabla As String) As Boolean
        Dim Contador As Int16
LoopCAtch:
        ' When the local connection fails, nothing is returned explicitly, so the result is the
        ' default False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then

        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' A Nothing table name is sent as an empty pattern.
            MyCommand.CommandText = "show tables like '" & MySqlHelper.EscapeString(If(nombretabla, "")) & "'"

            Dim correcto As Boolean = False

            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                If MyData.Rows.Count > 0 Then
                    correcto = True
                End If
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
            End Try

            ' Contador allows a single create-and-recheck pass, so a table that still cannot be
            ' found returns False instead of looping.
            If correcto = False And Contador = 0 Then
                ' The recheck happens only when MakeTableDataBaseAll reports more than zero; zero
                ' or less returns False at once.
                If MakeTableDataBaseAll(nombretabla) > 0 Then
                    Contador = Contador + 1
                    GoTo LoopCAtch
                End If
            End If
            Return correcto
        End If
    End Function

    Friend Const TimeOutMainSqlRemote As Integer = 100
    Friend Function ConectaLeVirtualStore(ByVal cServer As String, ByVal cuser As String, ByVal cport As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean
        ' An already open shared CoNsus is reused as is. Otherwise (none yet, or closed) a new
        ' connection replaces it.
        If CoNsus IsNot Nothing AndAlso CoNsus.State = ConnectionState.Open Then
            ConectaLeVirtualStore = True
        Else
            Dim cadena As MySqlConnectionStringBuilder
            cadena = New MySqlConnectionStringBuilder
            'pasos para conectar remoto
            With cadena
                .Server = cServer
                .Database = cDataBase
                .UserID = cuser
                .Port = cport
                .Password = cpassword
                ' ConnectionTimeout is in seconds, so this waits up to 100 s.
                .ConnectionTimeout = TimeOutMainSqlRemote
            End With
            'pasar a la cadena de conecion final por el objeto con
            CoNsus = New MySqlConnection(cadena.ToString)
            'fin conexion
            Try
                CoNsus.Open()
                ConectaLeVirtualStore = True
            Catch mysqlEx As MySqlException
                CN_Close(CoNsus)
                ConectaLeVirtualStore = False
            End Try

        End If

    End Function

    Friend Function CrearVariosVirtualStore(ByVal cServer As String, ByVal cuser As String, ByVal cport As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal sqlsen As String) As Boolean
        Dim Contador As Byte = 0
lopkSS:
        Dim cadena As MySqlConnectionStringBuilder
        cadena = New MySqlConnectionStringBuilder
        'pasos para conectar remoto
        With cadena
            .Server = cServer
            .Database = cDataBase
            .UserID = cuser
            .Password = cpassword
            .Port = cport
            .ConnectionTimeout = TimeOutMainSqlRemote
        End With
        'pasar a la cadena de conecion final por el objeto con
        'fin conexion
        CrearVariosVirtualStore = False
        ' The statement is sent as given, as CrearVarios does, so its text values keep the
        ' backslashes and the escapes the caller wrote.
        Try

            Using connection As New MySqlConnection(cadena.ToString)
                connection.Open()
                Dim command As New MySqlCommand(sqlsen, connection)
                command.ExecuteNonQuery()
                connection.Close()
                CrearVariosVirtualStore = True
            End Using
        Catch ex As Exception
            ' One retry only: the first failure waits TimeOutMainSqlRemote milliseconds (100 ms)
            ' and rebuilds the connection; a second failure is logged and the function returns
            ' False.
            If Contador = 0 Then
                Contador = Contador + 1
                Threading.Thread.Sleep(TimeOutMainSqlRemote)
                GoTo lopkSS
            Else
                Errores_locales("VirtualStore_Cath", ex.Message, "Error en Proceso de escritura en servidor")
            End If
        End Try

    End Function

    Friend Function VerificarALGO_en_VirtualStore(ByVal cServer As String, ByVal cuser As String, ByVal cport As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal EN_TABLA As String, ByVal EN_CAMPO As String, ByVal EL_pROD As String) As Int16
        If ConectaLeVirtualStore(cServer, cuser, cport, cpassword, cDataBase) = False Then

        Else
            Dim MyCommand As New MySqlCommand
            Dim MyData As New DataTable
            Dim MyAdapter As New MySqlDataAdapter
            MyCommand = CoNsus.CreateCommand
            ' Only the searched value is bound as a parameter. The table and field names are
            ' placed into the text as given.
            MyCommand.CommandText = "select " & Trim(EN_CAMPO) & " FROM " & EN_TABLA & " WHERE " & Trim(EN_CAMPO) & "=@valor;"
            MyCommand.Parameters.AddWithValue("@valor", Trim(EL_pROD))
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                ' Result codes are 1 for found and 2 for not found. A MySqlException gives 0, and
                ' a failed connection falls through to the Int16 default, also 0.
                Dim existe As Integer = 2
                If MyData.Rows.Count > 0 Then
                    existe = 1
                End If
                ' CoNsus is closed after every check, so the next call opens it again.
                CN_Close(CoNsus)
                VerificarALGO_en_VirtualStore = existe
            Catch mysqlEx As MySqlException
                CN_Close(CoNsus)
                VerificarALGO_en_VirtualStore = 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' Opens the shared CoN and creates MyCommand and MyAdapter bound to it. A CoN already open on
    ''' the same database is reused, as ConectaLeVirtualStore does with CoNsus. No port: the
    ''' server's default 3306.
    ''' </summary>
    Friend Function ConectaLe(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean
        If CoN Is Nothing OrElse CoN.State <> ConnectionState.Open OrElse String.Compare(CoN.Database, cDataBase, True) <> 0 Then
            CN_Close(CoN)
            CoN = New MySqlConnection(CadenaConexion(cServer, cuser, cpassword, cDataBase))
            Try
                CoN.Open()
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
        MyCommand = New MySqlCommand
        MyCommand.Connection = CoN
        MyAdapter = New MySqlDataAdapter
        Return True
    End Function

    ''' <summary>
    ''' Connection text of a database with the given account; a remote station (WhereIam) waits
    ''' TimeOutMainSqlRemote seconds to connect.
    ''' </summary>
    Friend Function CadenaConexion(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As String
        Dim cadena As New MySqlConnectionStringBuilder With {
            .Server = cServer,
            .Database = cDataBase,
            .UserID = cuser,
            .Password = cpassword
        }
        If WhereIam Then cadena.ConnectionTimeout = TimeOutMainSqlRemote
        Return cadena.ToString
    End Function

    Friend Sub CN_Close(ByVal cn As MySqlConnection)
        Try
            If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then cn.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs one statement on its own connection to the main database and returns True when it
    ''' ran. modo is passed by the callers (0 or 1) and does not change the work done.
    ''' </summary>
    Friend Function CrearVarios(ByVal sqlsen As String, Optional ByVal modo As Integer = 0) As Boolean
        Try
            Using connection As New MySqlConnection(CadenaPrincipal())
                connection.Open()
                Dim command As New MySqlCommand(sqlsen, connection)
                command.ExecuteNonQuery()
                connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Errores_locales("CrearVarios", ex.Message, Strings.Left(sqlsen, 200))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates one table of the shipped schema (Database\Colegios.sql beside the program) in the
    ''' main database. Returns 1 when the statement ran, 0 when the table is not in the schema or
    ''' the statement failed.
    ''' </summary>
    Friend Function MakeTableDataBaseAll(ByVal nombretabla As String) As Integer
        Dim crear As String = SchemaCreateTable(nombretabla)
        If crear = "" Then Return 0
        If CrearVarios(crear, 0) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' The CREATE TABLE statement of one table of the shipped schema, "" when the file or the
    ''' table is missing. Table names compare without case.
    ''' </summary>
    Friend Function SchemaCreateTable(ByVal nombretabla As String) As String
        For Each bloque As String In SchemaCreateTables()
            If String.Compare(SchemaTableName(bloque), Trim(nombretabla), True) = 0 Then Return bloque
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Every CREATE TABLE statement of the shipped schema, in file order.
    ''' </summary>
    Friend Function SchemaCreateTables() As List(Of String)
        Dim lista As New List(Of String)
        Dim archivo As String = RutaLocal.ToString & "Database\Colegios.sql"
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return lista
        Dim bloque As New System.Text.StringBuilder
        For Each linea As String In IO.File.ReadAllLines(archivo)
            If bloque.Length > 0 OrElse linea.TrimStart.StartsWith("CREATE TABLE", StringComparison.OrdinalIgnoreCase) Then
                bloque.AppendLine(linea)
                If linea.TrimEnd.EndsWith(";") Then
                    lista.Add(bloque.ToString.Trim)
                    bloque.Length = 0
                End If
            End If
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Table name of a CREATE TABLE statement: the first name between backquotes.
    ''' </summary>
    Friend Function SchemaTableName(ByVal crear As String) As String
        Dim a As Integer = crear.IndexOf("`")
        If a < 0 Then Return ""
        Dim b As Integer = crear.IndexOf("`", a + 1)
        If b < 0 Then Return ""
        Return crear.Substring(a + 1, b - a - 1)
    End Function

End Module

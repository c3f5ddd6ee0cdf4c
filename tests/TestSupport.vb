Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on the one thread that owns the program's default form instances (they are kept
''' per thread), answers the message boxes and dialogs the code opens, and records their texts.
''' </summary>
Friend NotInheritable Class Ui
    Private Shared Host As Control
    Private Shared ReadOnly Ready As New ManualResetEvent(False)
    Private Shared ReadOnly Handlers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Shared ReadOnly Answers As New Queue(Of DialogResult)
    Friend Shared ReadOnly Messages As New List(Of String)

    ''' <summary>The program's default form instances (Main, Pago, setup ...), as its own code sees them.</summary>
    Friend Shared ReadOnly Property F As Global.Colegios.My.MyProject.MyForms
        Get
            Return Global.Colegios.My.MyProject.Forms
        End Get
    End Property

    Private Shared Sub EnsureThread()
        SyncLock Ready
            If Host IsNot Nothing Then Return
            Dim t As New Thread(AddressOf Loop_) With {.IsBackground = True, .Name = "UI"}
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            Ready.WaitOne()
        End SyncLock
    End Sub

    Private Shared Sub Loop_()
        Host = New Control()
        Host.CreateControl()
        Dim h = Host.Handle
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick, AddressOf Watch_Tick
        watch.Start()
        Ready.Set()
        Application.Run()
    End Sub

    ''' <summary>Runs the code on the UI thread and waits for it; exceptions reach the test.</summary>
    Friend Shared Sub Run(code As Action, Optional seconds As Integer = 120)
        EnsureThread()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        Host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   code()
                                               Catch ex As Exception
                                                   failure = ex
                                               Finally
                                                   done.Set()
                                               End Try
                                           End Sub))
        If Not done.WaitOne(seconds * 1000) Then
            Dim abiertos = String.Join(" / ", OpenDialogs())
            CerrarDialogos()
            Throw New TimeoutException("La interfaz quedó esperando: " & abiertos)
        End If
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Friend Shared Function Run(Of T)(code As Func(Of T)) As T
        Dim r As T
        Run(Sub() r = code())
        Return r
    End Function

    ''' <summary>Lets the UI thread process its pending events until the condition holds.</summary>
    Friend Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            If Run(Of Boolean)(condition) Then Return True
            Thread.Sleep(100)
        Loop While DateTime.Now < limit
        Return False
    End Function

    ''' <summary>The answers the next message boxes get, in order (otherwise Yes, or OK).</summary>
    Friend Shared Sub Answer(ParamArray results As DialogResult())
        SyncLock Answers
            For Each r In results
                Answers.Enqueue(r)
            Next
        End SyncLock
    End Sub

    ''' <summary>Runs the handler, inside the modal loop, the next time a form of type T is shown.</summary>
    Friend Shared Sub OnShown(Of T As Form)(handler As Action(Of T))
        OnShown(Function(frm) TypeOf frm Is T, Sub(frm) handler(CType(frm, T)))
    End Sub

    Friend Shared Sub OnShown(match As Func(Of Form, Boolean), handler As Action(Of Form))
        SyncLock Handlers
            Handlers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, handler))
        End SyncLock
    End Sub

    ''' <summary>Forgets the recorded messages and any answers or handlers a test left unused.</summary>
    Friend Shared Sub Reset()
        SyncLock Handlers
            Handlers.Clear()
        End SyncLock
        SyncLock Answers
            Answers.Clear()
        End SyncLock
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    Friend Shared Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End SyncLock
    End Function

    Private Shared Function OpenDialogs() As List(Of String)
        Dim l As New List(Of String)
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Modal Then l.Add(frm.GetType().Name & " '" & frm.Text & "'")
            Next
        Catch
        End Try
        Return l
    End Function

    Private Shared Busy As Boolean
    Private Shared Cerrando As Boolean

    ''' <summary>
    ''' Closes the dialogs a previous test left open (Cancel) and every window but Main, so the next
    ''' test starts at Main.
    ''' </summary>
    Friend Shared Sub CerrarDialogos()
        EnsureThread()
        Cerrando = True
        Dim limit = DateTime.Now.AddSeconds(30)
        Do While OpenDialogs().Count > 0 AndAlso DateTime.Now < limit
            Thread.Sleep(100)
        Loop
        Cerrando = False
        Run(Sub()
                For Each frm In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not TypeOf frm Is Global.Colegios.Main AndAlso Not frm.IsDisposed Then frm.Close()
                Next
            End Sub)
    End Sub

    Private Shared Sub Watch_Tick(sender As Object, e As EventArgs)
        If Busy Then Return
        Busy = True
        Try
            Dim forms As New List(Of Form)
            For Each frm As Form In Application.OpenForms
                forms.Add(frm)
            Next
            For Each frm In forms
                If frm.IsDisposed OrElse Not frm.Visible Then Continue For
                If frm.GetType().Name = "MessageBoxForm" Then
                    CloseMessage(frm)
                    Continue For
                End If
                If Cerrando AndAlso frm.Modal Then
                    frm.DialogResult = DialogResult.Cancel
                    frm.Close()
                    Continue For
                End If
                Dim found As Action(Of Form) = Nothing
                SyncLock Handlers
                    For i = 0 To Handlers.Count - 1
                        If Handlers(i).Key(frm) Then
                            found = Handlers(i).Value
                            Handlers.RemoveAt(i)
                            Exit For
                        End If
                    Next
                End SyncLock
                If found IsNot Nothing Then found(frm)
            Next
        Catch ex As Exception
            SyncLock Messages
                Messages.Add("ERROR EN MANEJADOR: " & ex.ToString())
            End SyncLock
        Finally
            Busy = False
        End Try
    End Sub

    Private Shared Sub CloseMessage(box As Form)
        Dim text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box))
        SyncLock Messages
            Messages.Add(box.Text & "|" & text)
        End SyncLock
        Dim captions As New List(Of String)
        For Each c As Control In box.Controls
            If TypeOf c Is Button Then captions.Add(c.Text)
        Next
        Dim result As DialogResult
        SyncLock Answers
            If Answers.Count > 0 Then
                result = Answers.Dequeue()
            ElseIf captions.Contains("Yes") Then
                result = DialogResult.Yes
            Else
                result = DialogResult.OK
            End If
        End SyncLock
        box.DialogResult = result
        box.Close()
    End Sub
End Class

''' <summary>
''' The test database: created from the shipped schema, with the name in COLEGIOS_TEST_DB
''' (default colegios_test) on the local MariaDB, and the program's Center\eLoad.ini pointing at it.
''' </summary>
Friend NotInheritable Class TestDb
    Friend Shared ReadOnly Name As String = If(Environment.GetEnvironmentVariable("COLEGIOS_TEST_DB"), "colegios_test")
    Friend Shared ReadOnly User As String = If(Environment.GetEnvironmentVariable("COLEGIOS_DB_USER"), "colegios")
    Friend Shared ReadOnly Password As String = If(Environment.GetEnvironmentVariable("COLEGIOS_DB_PASSWORD"), "colegios")
    Friend Shared ReadOnly Server As String = "localhost"

    ''' <summary>The folder the program takes as RutaLocal (beside Colegios.exe).</summary>
    Friend Shared ReadOnly Property ProgramFolder As String
        Get
            Return Global.Colegios.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    ''' <summary>The institution's data folder (RutaMain, PATH1 of eLoad.ini).</summary>
    Friend Shared ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(Path.GetTempPath(), "colegios-" & Name)
        End Get
    End Property

    Private Shared Function Connect(Optional database As String = "") As MySqlConnection
        Dim b As New MySqlConnectionStringBuilder With {.Server = Server, .UserID = User, .Password = Password,
                                                       .Database = database, .AllowUserVariables = True,
                                                       .ConvertZeroDateTime = True, .CharacterSet = "utf8mb4"}
        Dim c As New MySqlConnection(b.ConnectionString)
        c.Open()
        Return c
    End Function

    ''' <summary>Drops and creates the database from Database\Colegios.sql and writes eLoad.ini.</summary>
    Friend Shared Sub Recreate()
        Using c = Connect()
            Using cmd As New MySqlCommand("DROP DATABASE IF EXISTS `" & Name & "`; CREATE DATABASE `" & Name & "` CHARACTER SET utf8mb4", c)
                cmd.ExecuteNonQuery()
            End Using
            c.ChangeDatabase(Name)
            Dim script As New MySqlScript(c, File.ReadAllText(Path.Combine(ProgramFolder, "Database", "Colegios.sql")))
            script.Execute()
        End Using
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
        For Each d In {"Data", "Data/Fotos", "Servicios", "Clientes", "Cuentas", "Ventas", "OrBuy", "Update"}
            Directory.CreateDirectory(Path.Combine(DataFolder, "Base1", d))
        Next
        WriteIni()
    End Sub

    ''' <summary>Center\eLoad.ini in the layout LeerInicio reads: one block, each line with a marker.</summary>
    Friend Shared Sub WriteIni()
        Dim cipher As New Global.Colegios.Correo
        Dim fields = {"[EMP]", "NAME=Colegio de Prueba", "TYPE=1", "SERVER=" & Server, "DBASE=" & Name, "PASSDB=",
                      "PATH1=" & DataFolder & "/", "PATH2=" & DataFolder & "/Respaldos/", "PATH3=/usr/bin/", "PREF=1",
                      "PATH4=", "PATH5=1", "PATH6=", "TASK=0",
                      "UDBMN=" & cipher.EncriptarCadena(User), "PSDBM=" & cipher.EncriptarCadena(Password), "PDFRE="}
        Directory.CreateDirectory(Path.Combine(ProgramFolder, "Center"))
        Dim lines = fields.Select(Function(x) "Ü" & x).ToList()
        lines.Add("[/EMP]")
        File.WriteAllLines(Path.Combine(ProgramFolder, "Center", "eLoad.ini"), lines)
    End Sub

    Friend Shared Function Table(sql As String, ParamArray values As Object()) As DataTable
        Using c = Connect(Name), cmd As New MySqlCommand(sql, c)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim t As New DataTable
            Using a As New MySqlDataAdapter(cmd)
                a.Fill(t)
            End Using
            Return t
        End Using
    End Function

    Friend Shared Function Scalar(sql As String, ParamArray values As Object()) As Object
        Dim t = Table(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    Friend Shared Function Exec(sql As String, ParamArray values As Object()) As Integer
        Using c = Connect(Name), cmd As New MySqlCommand(sql, c)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function
End Class

''' <summary>Starts the program once per test run, from its own start: the splash's Shown opens Main.</summary>
Friend NotInheritable Class Programa
    Private Shared Started As Boolean

    Friend Shared Sub Iniciar()
        If Started Then
            Ui.CerrarDialogos()
            Ui.Reset()
            Return
        End If
        TestDb.Recreate()
        Ui.Reset()
        Ui.Run(Sub() Ui.F.splash.Show())
        If Not Ui.WaitFor(Function() Application.OpenForms.OfType(Of Global.Colegios.Main).Any(Function(m) m.Visible)) Then
            Throw New Exception("Main no se abrió: " & String.Join(" / ", Ui.Messages))
        End If
        Started = True
        Ui.Reset()
    End Sub
End Class

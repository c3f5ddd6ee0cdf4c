Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on the one thread that owns the program's default form instances (they are kept
''' per thread), answers the message boxes and dialogs the code opens, and records their texts.
''' </summary>
''' <summary>The messages the program showed: the UI thread adds them while a test reads them, so a read walks a copy.</summary>
Friend NotInheritable Class ListaDeMensajes
    Implements IEnumerable(Of String)
    Private ReadOnly Lista As New List(Of String)

    Friend Sub Add(texto As String)
        SyncLock Lista
            Lista.Add(texto)
        End SyncLock
    End Sub

    Friend Sub Clear()
        SyncLock Lista
            Lista.Clear()
        End SyncLock
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of String) Implements IEnumerable(Of String).GetEnumerator
        SyncLock Lista
            Return Lista.ToList().GetEnumerator()
        End SyncLock
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Friend NotInheritable Class Ui
    Private Shared Host As Control
    Private Shared ReadOnly Ready As New ManualResetEvent(False)
    Private Shared ReadOnly Handlers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Shared ReadOnly Answers As New Queue(Of DialogResult)
    Friend Shared ReadOnly Messages As New ListaDeMensajes()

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
        Run(code, seconds, True)
    End Sub

    Private Shared Sub Run(code As Action, seconds As Integer, limpiar As Boolean)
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
            If limpiar Then CerrarDialogos()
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

    ''' <summary>Every message so far, for an assertion's text.</summary>
    Friend Shared Function Mensajes() As String
        Return String.Join(" / ", Messages)
    End Function

    ''' <summary>The next Password dialog (behind Seguro) gets this password; a refused one is cancelled.</summary>
    Friend Shared Sub ResponderClave(clave As String)
        OnShown(Of Global.Colegios.Password)(Sub(p)
                                                 p.BeginInvoke(New MethodInvoker(Sub()
                                                                                     p.txtpasword.Text = clave
                                                                                     p.Button1.PerformClick()
                                                                                     If p.Visible Then p.Button2.PerformClick()
                                                                                 End Sub))
                                             End Sub)
    End Sub

    Friend Shared Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.LastOrDefault(), "")
        End SyncLock
    End Function

    Private Shared Function OpenDialogs() As List(Of String)
        Dim l As New List(Of String)
        Try
            For Each frm In Formas()
                If frm.Modal AndAlso Not frm.IsDisposed Then l.Add(frm.GetType().Name & " '" & frm.Text & "'")
            Next
        Catch
        End Try
        Return l
    End Function

    ''' <summary>
    ''' The open forms, and the dialogs the clean-up asked to close whose ShowDialog has not returned
    ''' yet (Mono takes a closed dialog out of OpenForms before its modal loop ends).
    ''' </summary>
    Private Shared Function Formas() As List(Of Form)
        Dim l As New List(Of Form)
        For Each frm As Form In Application.OpenForms
            l.Add(frm)
        Next
        SyncLock Pedidos
            l.AddRange(Pedidos.Keys.Where(Function(f) Not l.Contains(f)))
        End SyncLock
        Return l
    End Function

    Private Shared Busy As Boolean
    Private Shared Cerrando As Boolean
    ''' <summary>The dialogs the clean-up asked to close, with the time of the last request.</summary>
    Private Shared ReadOnly Pedidos As New Dictionary(Of Form, DateTime)
    ''' <summary>The dialogs closed without their FormClosing: disposed once their modal loop ended.</summary>
    Private Shared ReadOnly Forzados As New List(Of Form)

    ''' <summary>
    ''' Closes the dialogs a previous test left open (Cancel) and every window but Main, so the next
    ''' test starts at Main. A window whose FormClosing refuses (an edit still open, a paid sale) is
    ''' closed the second time without its FormClosing handlers.
    ''' </summary>
    Friend Shared Sub CerrarDialogos()
        EnsureThread()
        Cerrando = True
        Try
            Dim limit = DateTime.Now.AddSeconds(20)
            Do While OpenDialogs().Count > 0 AndAlso DateTime.Now < limit
                Thread.Sleep(100)
            Loop
            Run(Sub()
                    For Each frm In Application.OpenForms.Cast(Of Form)().ToList()
                        If TypeOf frm Is Global.Colegios.Main OrElse frm.IsDisposed OrElse frm.Modal Then Continue For
                        frm.Close()
                        If frm.IsDisposed OrElse Not frm.Visible Then Continue For
                        CerrarSinPreguntar(frm)
                        If Not frm.IsDisposed AndAlso frm.Visible Then frm.Dispose()
                    Next
                    ' A dialog left in the middle of its work would show that state to the next test
                    ' that opens it (its default instance): the program makes a new one.
                    SyncLock Forzados
                        For Each frm In Forzados.Where(Function(f) f.IsDisposed OrElse Not f.Modal).ToList()
                            If Not frm.IsDisposed Then frm.Dispose()
                            Forzados.Remove(frm)
                        Next
                    End SyncLock
                End Sub, 60, False)
        Finally
            Cerrando = False
            SyncLock Pedidos
                Pedidos.Clear()
            End SyncLock
        End Try
    End Sub

    ''' <summary>
    ''' Closes a window whose FormClosing refused, without its FormClosing (and Closing) handlers.
    ''' </summary>
    Private Shared Sub CerrarSinPreguntar(frm As Form)
        Console.WriteLine("[limpieza] " & frm.GetType().Name & " '" & frm.Text & "' no se cerraba: se cierra sin su FormClosing")
        Dim lista = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), System.ComponentModel.EventHandlerList)
        Dim guardados As New Dictionary(Of Object, [Delegate])
        ' Mono's and .NET Framework's names of the event keys.
        For Each nombre In {"FormClosingEvent", "ClosingEvent", "EVENT_FORMCLOSING", "EVENT_CLOSING"}
            Dim clave = GetType(Form).GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Static)
            If clave Is Nothing Then Continue For
            guardados(clave.GetValue(Nothing)) = lista(clave.GetValue(Nothing))
            lista(clave.GetValue(Nothing)) = Nothing
        Next
        If frm.Modal Then
            ' The modal loop raises FormClosing again when it ends: the handlers stay out, and the
            ' dialog is disposed once its ShowDialog returned (CerrarDialogos).
            SyncLock Forzados
                Forzados.Add(frm)
            End SyncLock
            frm.DialogResult = DialogResult.Cancel
            frm.Close()
            Return
        End If
        frm.Close()
        For Each kv In guardados
            lista(kv.Key) = kv.Value
        Next
    End Sub

    ''' <summary>Runs the action after the current tick, so a modal loop it opens does not stop the watch.</summary>
    Private Shared Sub Despues(accion As Action)
        Host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   accion()
                                               Catch ex As Exception
                                                   SyncLock Messages
                                                       Messages.Add("ERROR EN MANEJADOR: " & ex.ToString())
                                                   End SyncLock
                                               End Try
                                           End Sub))
    End Sub

    Private Shared Sub Watch_Tick(sender As Object, e As EventArgs)
        Dim forms As List(Of Form)
        Try
            forms = Formas()
        Catch
            Return
        End Try
        ' Message boxes are answered even while an earlier tick waits.
        For Each frm In forms
            If Not frm.IsDisposed AndAlso frm.Visible AndAlso frm.GetType().Name = "MessageBoxForm" Then CloseMessage(frm)
        Next
        If Busy Then Return
        Busy = True
        Try
            For Each frm In forms
                If frm.IsDisposed OrElse Not frm.Visible OrElse frm.GetType().Name = "MessageBoxForm" Then Continue For
                If Cerrando AndAlso frm.Modal Then
                    ' Cancel first; a dialog still open a second later is closed without its FormClosing.
                    Dim antes As DateTime
                    Dim insiste As Boolean
                    SyncLock Pedidos
                        If Pedidos.TryGetValue(frm, antes) AndAlso DateTime.Now < antes.AddSeconds(1) Then Continue For
                        insiste = Pedidos.ContainsKey(frm)
                        Pedidos(frm) = DateTime.Now
                    End SyncLock
                    Dim d = frm
                    Despues(Sub()
                                If d.IsDisposed OrElse Not d.Visible Then Return
                                If insiste Then
                                    CerrarSinPreguntar(d)
                                Else
                                    d.DialogResult = DialogResult.Cancel
                                    d.Close()
                                End If
                            End Sub)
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
                If found IsNot Nothing Then
                    Dim f = frm
                    Despues(Sub() found(f))
                End If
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
    Private Shared Ultima As String

    Friend Shared Sub Iniciar()
        ' A test that calls it twice (two areas' preparations) keeps what the first one set.
        Dim prueba = PruebaActual()
        If Started AndAlso prueba = Ultima AndAlso prueba <> "?" Then Return
        Ultima = prueba
        If Started Then
            ' Answers or handlers a previous test left unused must not act on the clean-up.
            Ui.Reset()
            Dim abiertas = Ui.Run(Function() String.Join(" / ", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not TypeOf f Is Global.Colegios.Main).Select(Function(f) f.GetType().Name)))
            If abiertas <> "" Then Console.WriteLine("[limpieza] antes de " & prueba & " seguían abiertas: " & abiertas)
            Ui.CerrarDialogos()
            Ui.Reset()
            ' A test that failed half-way may have closed Main: the program starts again.
            If Not Ui.Run(Function() Application.OpenForms.OfType(Of Global.Colegios.Main).Any(Function(m) m.Visible)) Then
                Console.WriteLine("[limpieza] antes de " & prueba & " Main estaba cerrada: el programa arranca de nuevo")
                Arrancar()
            End If
            Ui.Run(Sub() Reponer())
            Return
        End If
        TestDb.Recreate()
        ' Dialogs the last test left open would keep the runner from ending.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Try
                                                                Ui.Reset()
                                                                Ui.CerrarDialogos()
                                                            Catch
                                                            End Try
                                                        End Sub
        Arrancar()
        Ui.Run(Sub() Application.DoEvents())
        Ui.Run(Sub() Guardar())
        Started = True
        Ui.Reset()
    End Sub

    ' The module settings (ModMain, Module1 ...) and this station's file as the start left them: every
    ' test starts from them, whatever the tests before it set (Seguro's WhitOutSafe, the period, the
    ' invoicing model ...).
    Private Shared ReadOnly Inicio As New Dictionary(Of FieldInfo, Object)
    Private Shared Estacion As String
    Private Shared EstacionInicio As Byte()

    Private Shared Sub Guardar()
        For Each t In GetType(Global.Colegios.Main).Assembly.GetTypes().Where(Function(x) x.IsDefined(GetType(CompilerServices.StandardModuleAttribute), False))
            For Each f In t.GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
                If f.IsLiteral OrElse f.IsInitOnly Then Continue For
                Dim v = f.GetValue(Nothing)
                If TypeOf v Is Text.StringBuilder Then
                    Inicio(f) = v.ToString
                ElseIf f.FieldType Is GetType(String) OrElse f.FieldType.IsValueType Then
                    Inicio(f) = v
                End If
            Next
        Next
        Estacion = Global.Colegios.ModMain.RutaMain.ToString & Global.Colegios.ModMain.EmpFolder & "Data\" & Global.Colegios.ModMain.YoSoy & "_con.ini"
        EstacionInicio = If(File.Exists(Estacion), File.ReadAllBytes(Estacion), Nothing)
    End Sub

    Private Shared Sub Reponer()
        For Each kv In Inicio
            If TypeOf kv.Value Is String AndAlso kv.Key.FieldType Is GetType(Text.StringBuilder) Then
                Dim b = CType(kv.Key.GetValue(Nothing), Text.StringBuilder)
                If b Is Nothing Then
                    kv.Key.SetValue(Nothing, New Text.StringBuilder(CStr(kv.Value)))
                Else
                    b.Length = 0
                    b.Append(kv.Value)
                End If
            Else
                kv.Key.SetValue(Nothing, kv.Value)
            End If
        Next
        If EstacionInicio IsNot Nothing Then
            File.WriteAllBytes(Estacion, EstacionInicio)
        ElseIf File.Exists(Estacion) Then
            File.Delete(Estacion)
        End If
        Ui.F.Main.UpdateHeres()
        Global.Colegios.ModMain.VerificarModulos()
        Global.Colegios.ModMain.SetMsgMainTitle()
    End Sub

    ''' <summary>The program's own start: the splash's Shown opens Main.</summary>
    Private Shared Sub Arrancar()
        Ui.Reset()
        Ui.Run(Sub() Ui.F.splash.Show())
        If Not Ui.WaitFor(Function() Application.OpenForms.OfType(Of Global.Colegios.Main).Any(Function(m) m.Visible)) Then
            Throw New Exception("Main no se abrió: " & Ui.Mensajes())
        End If
    End Sub

    ''' <summary>The test method that called (for the clean-up's notes in the log).</summary>
    Private Shared Function PruebaActual() As String
        For Each marco In New Diagnostics.StackTrace().GetFrames()
            Dim m = marco.GetMethod()
            If m IsNot Nothing AndAlso m.GetCustomAttributes(GetType(FactAttribute), True).Length > 0 Then Return m.DeclaringType.Name & "." & m.Name
            If m IsNot Nothing AndAlso m.IsConstructor AndAlso m.DeclaringType.Name.EndsWith("Tests") Then Return m.DeclaringType.Name & " (constructor)"
        Next
        Return "?"
    End Function
End Class

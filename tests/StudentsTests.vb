Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Colegios
Imports M = Colegios.ModMain

''' <summary>
''' Students, guardians, grades, classrooms, teachers and the course file: each job is
''' run through the windows as Main opens them, with the rows it leaves in the database checked,
''' plus the rules they rest on. Every test uses its own names and cédulas.
''' </summary>
Public Class StudentsTests

#Region "Ayudas"

    ''' <summary>Runs a private event handler of a form, as a click or key on its control would.</summary>
    Private Shared Sub Invocar(objeto As Object, metodo As String, Optional e As Object = Nothing)
        ' Looks the handler up among private instance methods and calls it with a null sender and
        ' the given arguments. A handler that reads its sender would get Nothing. A misspelt name
        ' makes GetMethod return Nothing, so the test fails at Invoke and not silently.
        objeto.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, New Object() {Nothing, e})
    End Sub

    ''' <summary>Next time a form of type T is shown, runs the action inside its modal loop.</summary>
    Private Shared Sub AlMostrar(Of T As Form)(accion As Action(Of T))
        ' BeginInvoke posts the action to the form's message queue, so it runs after the Shown
        ' event returns, inside the ShowDialog loop that is already pumping messages. The
        ' registration must be made before the click or call that opens the window, as every
        ' caller below does.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() accion(f))))
    End Sub

    ''' <summary>Starts the action on the UI thread without waiting for it (it opens a modal window).</summary>
    Private Shared Sub Lanzar(accion As Action)
        ' Main is fetched on the UI thread only to have a control whose BeginInvoke targets that
        ' thread.
        Dim principal = Ui.Run(Function() CType(Ui.F.Main, Form))
        ' BeginInvoke returns at once, so the test thread is free to poll with Visible while the
        ' UI thread sits inside the modal window that accion opens. A plain Ui.Run would block
        ' until that window closed.
        principal.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        accion()
                                                    Catch ex As Exception
                                                        ' An exception here cannot reach the test, because
                                                        ' nobody waits on this call. It is written into
                                                        ' Ui.Messages instead, under the lock because the
                                                        ' list is shared between threads.
                                                        ' GradoConSusMensualidades passes Ui.Mensajes() as
                                                        ' its failure message, so such an error shows up
                                                        ' there.
                                                        SyncLock Ui.Messages
                                                            Ui.Messages.Add("ERROR: " & ex.ToString())
                                                        End SyncLock
                                                    End Try
                                                End Sub))
    End Sub

    Private Shared Function Visible(Of T As Form)() As Boolean
        ' Returns the result of Ui.WaitFor, which keeps checking until some open form of type T is
        ' visible or its limit of 30 runs out.
        Return Ui.WaitFor(Function() Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible), 30)
    End Function

    Private Shared Sub Cerrar(Of T As Form)()
        Ui.Run(Sub()
                   ' ToList takes a snapshot first, because closing a form removes it from
                   ' Application.OpenForms and would break a live enumeration. The tests call this
                   ' in Finally so that later tests start without leftover windows.
                   For Each f In Application.OpenForms.OfType(Of T)().ToList()
                       f.Close()
                   Next
               End Sub)
    End Sub

    ''' <summary>Sets the current school period and returns the one it replaces.</summary>
    Private Shared Function Periodo(p As String) As String
        Return Ui.Run(Function()
                          ' Now_periodo is changed in place (cleared with Length = 0, then
                          ' appended), so code holding the same object sees the new period. The
                          ' old text is returned so that Finally can put it back.
                          Dim antes = M.Now_periodo.ToString()
                          M.Now_periodo.Length = 0
                          M.Now_periodo.Append(p)
                          Return antes
                      End Function)
    End Function

    Private Shared Function Inscribir(aid As Object, periodo As String, gid As Integer, grado As String) As Boolean
        ' Enrols the student by calling Set_Inscribir directly rather than through a window, with
        ' fixed amounts for every test. The Boolean it returns is what the callers assert.
        Return Ui.Run(Function() New Global.Colegios.Colegios().Set_Inscribir(aid.ToString, periodo, gid, 100, 50, 50, 700, "", 0, "", "", False, grado, 0, 0, "01/09/2019"))
    End Function

    Private Shared Function AlumnoNuevo(nombre As String, cedula As String) As Integer
        ' Only the name and cédula are set, so every other column of the student takes the table's
        ' default.
        TestDb.Exec("INSERT INTO alumnos (anombre,arif) VALUES (@p0,@p1)", nombre, cedula)
        ' The highest aid among rows with this cédula is taken, so a cédula left over from an
        ' earlier run would not make this ambiguous.
        Return CInt(TestDb.Scalar("SELECT MAX(aid) FROM alumnos WHERE arif=@p0", cedula))
    End Function

#End Region

    ''' <summary>
    ''' A student is created with the mother as representative, changed to the father, found again
    ''' through the search list and deleted; the guardian link (alumnos.arrif, apr1/apr2, atime)
    ''' follows the representative chosen, and the guardian window lists the linked student.
    ''' </summary>
    <Fact>
    Public Sub AlumnoYRepresentanteDeLaCreacionAlBorrado()
        ' Each test brings the program up to Main itself, so no test depends on another having run
        ' first.
        Programa.Iniciar()
        ' Called before each menu click that opens a window, and again before edits and deletes
        ' below, so the answer is ready when the program asks for it.
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
        Try
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       ' The representative combo is checked to hold three choices before the new
                       ' student is typed. Mother and father are the two used in this test.
                       Assert.Equal(3, a.cmbrepresenta.Items.Count)
                       a.NuevoClienteToolStripMenuItem.PerformClick()
                       a.txtAluNombre.Text = "Andrea Villalba"
                       a.txtAlurif.Text = "V40100200"
                       a.txtalulugarnac.Text = "Valencia"
                       a.cmbrepresenta.Text = "Madre"
                       a.txtMomNombre.Text = "Rosa Villalba"
                       a.txtMomCi.Text = "V11100200"
                       a.txtMomdir.Text = "Av. Bolivar 10"
                       a.txtMomtel.Text = "0241-5550000"
                       ' Leaving before saving is refused and keeps the window with what was typed.
                       a.SalirToolStripMenuItem.PerformClick()
                       Assert.False(a.IsDisposed)
                       ' The save comes after the refused exit, using the same typed values, which
                       ' proves nothing was lost.
                       a.TlSave.PerformClick()
                   End Sub)
            Assert.Contains("Alumno Almacenado satisfactoriamente", Ui.Mensajes())
            Dim alu = TestDb.Table("SELECT aid,anombre,arrif,atime,apr1,apr2,aprc1 FROM alumnos WHERE arif='V40100200'")
            Assert.Equal(1, alu.Rows.Count)
            Dim mama = TestDb.Table("SELECT rid,rnombre,rsexo FROM representantes WHERE rrif='V11100200'")
            Assert.Equal(1, mama.Rows.Count)
            ' The guardian created from the mother's fields is stored with rsexo 2. The father,
            ' saved below, gets 1.
            Assert.Equal(2, CInt(mama.Rows(0)("rsexo")))
            ' arrif copies the cédula of the chosen representative, atime records which parent was
            ' chosen (0 for the mother here) and apr1 points to her representantes row.
            Assert.Equal("V11100200", alu.Rows(0)("arrif"))
            Assert.Equal(0, CInt(alu.Rows(0)("atime")))
            Assert.Equal(CInt(mama.Rows(0)("rid")), CInt(alu.Rows(0)("apr1")))
            Dim aid = CInt(alu.Rows(0)("aid"))

            ' Edit: the father becomes the representative.
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       a.EditarClienteToolStripMenuItem.PerformClick()
                       a.cmbrepresenta.Text = "Padre"
                       a.txtDadNombre.Text = "Jorge Villalba"
                       a.txtDadci.Text = "V9900110"
                       a.txtDaddir.Text = "Av. Bolivar 10"
                       a.txtDadtel.Text = "0241-5550001"
                       a.txtAludir.Text = "Av. Bolivar 10"
                       a.TlSave.PerformClick()
                   End Sub)
            Assert.Contains("Alumnos Modificado satisfactoriamente", Ui.Mensajes())
            ' The row is read again by aid, because the cédula-based query above no longer says
            ' anything about the edit.
            alu = TestDb.Table("SELECT arrif,atime,apr1,apr2,adir FROM alumnos WHERE aid=@p0", aid)
            Dim papa = TestDb.Table("SELECT rid,rsexo FROM representantes WHERE rrif='V9900110'")
            Assert.Equal(1, papa.Rows.Count)
            Assert.Equal(1, CInt(papa.Rows(0)("rsexo")))
            Assert.Equal("V9900110", alu.Rows(0)("arrif"))
            ' With the father chosen, atime becomes 2, arrif takes his cédula and apr2 his rid.
            ' apr1 still points to the mother, so changing the representative does not drop the
            ' other parent's link.
            Assert.Equal(2, CInt(alu.Rows(0)("atime")))
            Assert.Equal(CInt(papa.Rows(0)("rid")), CInt(alu.Rows(0)("apr2")))
            Assert.Equal(CInt(mama.Rows(0)("rid")), CInt(alu.Rows(0)("apr1")))
            Assert.Equal("Av. Bolivar 10", alu.Rows(0)("adir"))

            ' Find: a blank form, then the search list hands the pick back to the student file.
            Ui.Run(Sub() Ui.F.AlumnosAll.FindAlumnos("0", 0))
            ' Registered before the F4 click that opens the list modally. The action types the
            ' surname, searches, and selects the single row, which closes the list.
            AlMostrar(Of listaAlumnos)(Sub(l)
                                           l.TextBox1.Text = "Villalba"
                                           l.btnbuscar.PerformClick()
                                           ' Exactly one row is found, because only this test uses
                                           ' the surname Villalba.
                                           Assert.Equal(1, l.db1.Rows.Count)
                                           l.btnseleccionar.PerformClick()
                                       End Sub)
            ' The click blocks inside the list's modal loop until btnseleccionar closes it. When
            ' Ui.Run returns, the pick has been loaded into the student file.
            Ui.Run(Sub() Ui.F.AlumnosAll.BuscarAlumnoF4ToolStripMenuItem.PerformClick())
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       Assert.Equal(aid.ToString, a.LblIdcl.Text)
                       ' The student's name comes back upper-cased from the database, while the
                       ' parents' names keep the case they were typed in.
                       Assert.Equal("ANDREA VILLALBA", a.txtAluNombre.Text)
                       Assert.Equal("Jorge Villalba", a.txtDadNombre.Text)
                       Assert.Equal("Rosa Villalba", a.txtMomNombre.Text)
                   End Sub)

            ' The guardian window lists the student linked to the father and will not delete him.
            Ui.ResponderClave("admin")
            Ui.Run(Sub() Ui.F.Main.RepresentantesToolStripMenuItem.PerformClick())
            Ui.Run(Sub()
                       Dim r = Ui.F.Representantes
                       ' The search is typed with dashes and dots but finds the cédula stored as
                       ' V9900110. Enter (character 13) in the search box is what triggers the
                       ' lookup.
                       r.txtsearch.Text = "V-9.900.110"
                       Invocar(r, "txtsearch_KeyPress", New KeyPressEventArgs(Chr(13)))
                       Assert.Equal("Jorge Villalba", r.txtMomNombre.Text)
                       ' LblVinculoalumnos shows how many students are linked to the guardian, and
                       ' column 2 of Db1 holds each linked student's aid.
                       Assert.Equal("1", r.LblVinculoalumnos.Text)
                       Assert.Equal(aid.ToString, r.Db1.Item(2, 0).Value)
                       r.EliminarClienteToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Contains("tiene vinculados alumnos", Ui.LastMessage())
            ' The refusal leaves the guardian row in place: the count is still one.
            Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM representantes WHERE rrif='V9900110'"))

            ' A student with a credit balance is not deleted.
            TestDb.Exec("UPDATE alumnos SET aafavor=25 WHERE aid=@p0", aid)
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       ' FindAlumnos reloads the student with the new balance before the delete is
                       ' attempted.
                       a.FindAlumnos(aid.ToString, 0)
                       a.EliminarClienteToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Contains("posee un saldo a Favor", Ui.LastMessage())
            Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM alumnos WHERE aid=@p0", aid))

            ' Without it the student goes, with the enrolment rows of the school periods.
            TestDb.Exec("UPDATE alumnos SET aafavor=0 WHERE aid=@p0", aid)
            ' The enrolment gives the student a pdeuda_per row, so the delete below can be seen to
            ' remove it too.
            Assert.True(Inscribir(aid, "2019-2020", 1, "PRUEBA"))
            Ui.ResponderClave("admin")
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       a.FindAlumnos(aid.ToString, 0)
                       a.EliminarClienteToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Contains("Alumno Eliminado Satisfactoriamente", Ui.Mensajes())
            Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM alumnos WHERE aid=@p0", aid))
            ' After the delete, neither the student row nor any of his pdeuda_per enrolment rows
            ' remain.
            Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM pdeuda_per WHERE pid=@p0", aid))

            ' Now the father has no students and is deleted.
            Ui.ResponderClave("admin")
            Ui.Run(Sub()
                       Dim r = Ui.F.Representantes
                       ' Searched this time with the plain cédula, without dashes or dots.
                       r.txtsearch.Text = "V9900110"
                       Invocar(r, "txtsearch_KeyPress", New KeyPressEventArgs(Chr(13)))
                       ' With the student gone, the link count drops to 0, which is what lets the
                       ' delete below go through.
                       Assert.Equal("0", r.LblVinculoalumnos.Text)
                       r.EliminarClienteToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Contains("Representante Eliminado Satisfactoriamente", Ui.Mensajes())
            Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM representantes WHERE rrif='V9900110'"))
        Finally
            ' Closing both windows in Finally keeps a failed assertion from leaving them open for
            ' the next test.
            Cerrar(Of Representantes)()
            Cerrar(Of AlumnosAll)()
        End Try
    End Sub

    ''' <summary>
    ''' A guardian is created, edited and found in the guardian window; typing a cédula that is
    ''' already on file warns of the duplicate.
    ''' </summary>
    <Fact>
    Public Sub RepresentanteCrearEditarBuscarYCedulaDuplicada()
        Programa.Iniciar()
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.RepresentantesToolStripMenuItem.PerformClick())
        Try
            Ui.Run(Sub()
                       Dim r = Ui.F.Representantes
                       r.NuevoClienteToolStripMenuItem.PerformClick()
                       ' The cédula is typed with separators. The assertion after the edit shows
                       ' it is stored without them.
                       r.txtMomCi.Text = "V-15.222.333"
                       r.txtMomNombre.Text = "Elena Castro"
                       r.txtMomdir.Text = "Calle 3"
                       r.txtMomtel.Text = "0212-3330000"
                       r.txtMomemail.Text = "elena@colegio.test"
                       r.TlSave.PerformClick()
                   End Sub)
            Assert.Contains("Representante Almacenado satisfactoriamente", Ui.Mensajes())
            ' The guardian is looked up by name, because its id is assigned by the database.
            Dim rid = CInt(TestDb.Scalar("SELECT rid FROM representantes WHERE rnombre='Elena Castro'"))
            ' A click on her empty student grid does nothing.
            Ui.Run(Sub() Invocar(Ui.F.Representantes, "Db1_Click", EventArgs.Empty))

            Ui.Run(Sub()
                       Dim r = Ui.F.Representantes
                       r.EditarClienteToolStripMenuItem.PerformClick()
                       r.txtMomtel.Text = "0212-3339999"
                       r.TlSave.PerformClick()
                   End Sub)
            ' Only the phone was changed, and the rest of the guardian's row, including the
            ' stripped cédula, is as saved before.
            Assert.Equal("0212-3339999", TestDb.Scalar("SELECT rtel FROM representantes WHERE rid=@p0", rid))
            Assert.Equal("V15222333", TestDb.Scalar("SELECT rrif FROM representantes WHERE rid=@p0", rid))

            ' Found through the search list, by part of the name.
            Ui.Run(Sub() Ui.F.Representantes.LimpiarMama())
            AlMostrar(Of listaAlumnos)(Sub(l)
                                           ' The same listaAlumnos form serves as the guardian
                                           ' search. Its title shows which kind of search the
                                           ' window opened it for.
                                           Assert.Equal("Busqueda de Representantes", l.lp1.Text)
                                           l.TextBox1.Text = "Castro"
                                           l.btnbuscar.PerformClick()
                                           l.btnseleccionar.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Ui.F.Representantes.BuscarAlumnoF4ToolStripMenuItem.PerformClick())
            ' LblMomID holds the rid of the guardian loaded from the pick.
            Assert.Equal(rid.ToString, Ui.Run(Function() Ui.F.Representantes.LblMomID.Text))

            ' The same cédula typed for a new guardian is flagged.
            Ui.Run(Sub()
                       Dim r = Ui.F.Representantes
                       r.NuevoClienteToolStripMenuItem.PerformClick()
                       r.txtMomCi.Text = "V15222333"
                       ' The LostFocus handler is called directly, since no real focus change
                       ' happens in the test. The cancel that follows discards the new record, so
                       ' only the warning and the original row remain.
                       Invocar(r, "txtMomCi_LostFocus", EventArgs.Empty)
                       r.tlcancel.PerformClick()
                   End Sub)
            Assert.Contains("Ya existe un Representante con este numero de Cédula de Nombre: ELENA CASTRO", Ui.Mensajes())
            ' Counting with dashes and dots stripped shows there is still a single guardian with
            ' this cédula in any written form.
            Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM representantes WHERE replace(replace(rrif,'-',''),'.','')='V15222333'"))
        Finally
            Cerrar(Of Representantes)()
        End Try
    End Sub

    ''' <summary>
    ''' The search list hands its pick to the window that opened it: a client chosen to bill the
    ''' student (stored in alumnos.aprc1/aprnombre1 with afac1 = 1), a student for the period
    ''' payments, and the grade and classroom pickers of the debt reports.
    ''' </summary>
    <Fact>
    Public Sub ListasDeSeleccionDevuelvenLaEleccion()
        Programa.Iniciar()
        Dim aid = AlumnoNuevo("Tomas Leal", "V40700700")
        ' atime 1 and the address fields are set directly, so the student can be edited and saved
        ' without typing them.
        TestDb.Exec("UPDATE alumnos SET atime=1, adir='Calle 9', atel='0212-1', alugarnac='Maracay' WHERE aid=@p0", aid)
        ' This client is what the list search below finds by its rif.
        TestDb.Exec("INSERT INTO clientes (cnombre,crif) VALUES ('LIBRERIA LEAL','J30700700')")
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
        Try
            Ui.Run(Sub()
                       Dim a = Ui.F.AlumnosAll
                       a.FindAlumnos(aid.ToString, 0)
                       a.EditarClienteToolStripMenuItem.PerformClick()
                       a.RadioButton2.Checked = True
                       ' Ui.Run returns before the list is used, so bt1_Click leaves the list open
                       ' without blocking. The test then waits for it to become visible.
                       Invocar(a, "bt1_Click")
                   End Sub)
            Assert.True(Visible(Of listaAlumnos)())
            Ui.Run(Sub()
                       Dim l = Ui.F.listaAlumnos
                       ' The check-box text shows the mode the list was opened in for this caller.
                       Assert.Equal("Agregar Resultados a Alumnos F1", l.chkopcion.Text)
                       l.TextBox1.Text = "J30700700"
                       l.btnbuscar.PerformClick()
                       l.btnseleccionar.PerformClick()
                       Dim a = Ui.F.AlumnosAll
                       ' Selecting the client closes the list and copies its rif into lf1 of the
                       ' student file. The save writes it to aprc1, with the client's name and
                       ' afac1.
                       Assert.Equal("J30700700", a.lf1.Text)
                       a.TlSave.PerformClick()
                   End Sub)
            Dim alu = TestDb.Table("SELECT aprc1,aprnombre1,afac1 FROM alumnos WHERE aid=@p0", aid)
            Assert.Equal({"J30700700", "LIBRERIA LEAL", "1"}, {alu.Rows(0)(0).ToString, alu.Rows(0)(1).ToString, alu.Rows(0)(2).ToString})
        Finally
            Cerrar(Of AlumnosAll)()
        End Try

        ' The period payments window receives the student picked in the list.
        AlMostrar(Of listaAlumnos)(Sub(l)
                                       l.TextBox1.Text = "Tomas Leal"
                                       l.btnbuscar.PerformClick()
                                       l.btnseleccionar.PerformClick()
                                   End Sub)
        Ui.Run(Sub() Ui.F.ControlPagosPerid.tllistado.PerformClick())
        ' Lblidcl receives the aid of the student picked, showing that the list returns its pick
        ' to whichever window opened it.
        Assert.Equal(aid.ToString, Ui.Run(Function() Ui.F.ControlPagosPerid.Lblidcl.Text))
        Cerrar(Of ControlPagosPerid)()

        ' The debt reports get the grade and the classroom chosen.
        TestDb.Exec("INSERT INTO grados_todos (ggrado) VALUES ('QUINTO GRADO')")
        TestDb.Exec("INSERT INTO aulas (seccion,detalle) VALUES ('Q','Aula Quinto')")
        ' Both ids are read back as strings, because the grid cells below are compared with them
        ' as text.
        Dim gid = TestDb.Scalar("SELECT gid FROM grados_todos WHERE ggrado='QUINTO GRADO'").ToString
        Dim cod = TestDb.Scalar("SELECT codaula FROM aulas WHERE detalle='Aula Quinto'").ToString
        AlMostrar(Of Mensualidades)(Sub(g)
                                        For i = 0 To g.db1.Rows.Count - 1
                                            ' The row whose first column holds the new grade id
                                            ' becomes current. If no row matched, CurrentCell
                                            ' would stay where it was and the wrong grade would be
                                            ' picked.
                                            If g.db1.Item(0, i).Value = gid Then g.db1.CurrentCell = g.db1.Item(1, i)
                                        Next
                                        ' The double-click picks the current grade, closes the
                                        ' dialog and writes the choice into Reportes, as the
                                        ' assertions after ShowDialog show.
                                        Invocar(g, "db1_DoubleClick")
                                    End Sub)
        AlMostrar(Of aulas)(Sub(a)
                                For i = 0 To a.db1.Rows.Count - 1
                                    If a.db1.Item(0, i).Value = cod Then a.db1.CurrentCell = a.db1.Item(1, i)
                                Next
                                Invocar(a, "db1_DoubleClick")
                            End Sub)
        Ui.Run(Sub()
                   ' The caption given to the dialog decides where its pick goes. With this
                   ' caption the grade id lands in Reportes.lblanswer and its name in the label's
                   ' Tag.
                   Ui.F.Mensualidades.Text = "Seleccionar Grado en Reporte de Deudas"
                   ' Both dialogs are opened inside the same Ui.Run. The actions registered above
                   ' still run, because each ShowDialog pumps the posted messages.
                   Ui.F.Mensualidades.ShowDialog()
                   Assert.Equal(gid, Ui.F.Reportes.lblanswer.Text)
                   Assert.Equal("QUINTO GRADO", Ui.F.Reportes.lblanswer.Tag)
                   ' lblaccion 2 sends the classroom pick to Reportes. Matricular, below, gets 1
                   ' instead.
                   Ui.F.aulas.lblaccion.Text = "2"
                   Ui.F.aulas.ShowDialog()
                   Assert.Equal(cod, Ui.F.Reportes.lblanswer.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' A grade with its fees is created and edited in the grade list; the fees are carried to the
    ''' enrolled students of the period from the month chosen; an empty grade is deleted.
    ''' </summary>
    <Fact>
    Public Sub GradoConSusMensualidades()
        Programa.Iniciar()
        ' The grades and enrolments below belong to this period. The previous value is put back in
        ' Finally.
        Dim antes = Periodo("2019-2020")
        Ui.ResponderClave("admin")
        ' Lanzar is used because this menu opens Mensualidades modally, so Ui.Run would not return
        ' until it closed.
        Lanzar(Sub() Ui.F.Main.mnumensycostos.PerformClick())
        ' Ui.Mensajes() is the failure message, so an error caught by Lanzar becomes visible if
        ' the window never appears.
        Assert.True(Visible(Of Mensualidades)(), Ui.Mensajes())
        Try
            Ui.Run(Sub()
                       Dim g = Ui.F.Mensualidades
                       g.btnnuevo.PerformClick()
                       g.txtgrado.Text = "Tercer Grado"
                       g.txtins.Text = "120" : g.txtmes1.Text = "60" : g.txtmes2.Text = "55" : g.txtmes3.Text = "50"
                       ' The first grade is saved with an enrolment fee and three monthly plans.
                       ' The second grade, saved next, gets no fees and no students, so it can be
                       ' deleted at the end.
                       g.btnsave.PerformClick()
                       g.btnnuevo.PerformClick()
                       g.txtgrado.Text = "Grado Sin Alumnos"
                       g.btnsave.PerformClick()
                   End Sub)
            Dim gr = TestDb.Table("SELECT gid,gins,gmes1,gmes2,gmes3 FROM grados_todos WHERE ggrado='TERCER GRADO'")
            Assert.Equal(1, gr.Rows.Count)
            ' The grade name typed in mixed case is stored upper-cased, and the four fees are read
            ' back as 120, 60, 55 and 50.
            Assert.Equal({120.0, 60.0, 55.0, 50.0}, {CDbl(gr.Rows(0)(1)), CDbl(gr.Rows(0)(2)), CDbl(gr.Rows(0)(3)), CDbl(gr.Rows(0)(4))})
            Dim gid = CInt(gr.Rows(0)("gid"))
            Dim aid = AlumnoNuevo("Mateo Lugo", "V40300300")
            ' Set_Inscribir is given 50 for the month fields, so the debt rows start at 50 before
            ' the new fee is applied.
            Assert.True(Inscribir(aid, "2019-2020", gid, "TERCER GRADO"))

            ' Edit the Plan 1 fee and carry it to the enrolled student from January on.
            Ui.ResponderClave("admin")
            Ui.Run(Sub()
                       Dim g = Ui.F.Mensualidades
                       For i = 0 To g.db1.Rows.Count - 1
                           If g.db1.Item(0, i).Value = gid.ToString Then g.db1.CurrentCell = g.db1.Item(1, i)
                       Next
                       ' CellClick on the current row loads the grade into the editing fields, as
                       ' the name check below shows.
                       Invocar(g, "db1_CellClick")
                       Assert.Equal("TERCER GRADO", g.txtgrado.Text)
                       g.txtmes1.Text = "65"
                       g.btnsave.PerformClick()
                       g.cmbmes.Text = "Enero"
                       ' The new fee is carried to the grade's enrolled students of the current
                       ' period, starting from the month chosen in cmbmes.
                       g.btnaplicar.PerformClick()
                   End Sub)
            Assert.Contains("Mensualidades aplicadas satisfactoriamente", Ui.Mensajes())
            Assert.Equal(65.0, CDbl(TestDb.Scalar("SELECT gmes1 FROM grados_todos WHERE gid=@p0", gid)))
            Dim deuda = TestDb.Table("SELECT im9,im12,im1,im8 FROM pdeuda_per WHERE pid=@p0 AND pidgrado=@p1", aid, gid)
            ' Of the four columns checked, im1 and im8 take the new 65, while im9 and im12 keep
            ' 50. Applying from January therefore leaves the im9 and im12 months as they were.
            Assert.Equal({50.0, 50.0, 65.0, 65.0}, {CDbl(deuda.Rows(0)(0)), CDbl(deuda.Rows(0)(1)), CDbl(deuda.Rows(0)(2)), CDbl(deuda.Rows(0)(3))})

            ' The empty grade is deleted.
            Ui.ResponderClave("admin")
            Ui.Run(Sub()
                       Dim g = Ui.F.Mensualidades
                       For i = 0 To g.db1.Rows.Count - 1
                           ' This grade is found by its name in column 1, since its gid was never
                           ' read.
                           If g.db1.Item(1, i).Value = "GRADO SIN ALUMNOS" Then g.db1.CurrentCell = g.db1.Item(1, i)
                       Next
                       Invocar(g, "db1_CellClick")
                       g.btneliminar.PerformClick()
                   End Sub)
            Assert.Contains("Grado Eliminado Satisfactoriamente", Ui.Mensajes())
            ' Deleting the empty grade leaves the grade with fees and an enrolled student
            ' untouched.
            Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM grados_todos WHERE gid=@p0", gid))
            Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM grados_todos WHERE ggrado='GRADO SIN ALUMNOS'"))
        Finally
            Cerrar(Of Mensualidades)()
            Periodo(antes)
        End Try
    End Sub

    ''' <summary>
    ''' A classroom with its teacher is created, then assigned in Matricular to the unassigned
    ''' students of a grade (picked in the grade list) for the period.
    ''' </summary>
    <Fact>
    Public Sub AulaAsignadaAAlumnosInscritos()
        Programa.Iniciar()
        Dim antes = Periodo("2019-2020")
        ' The teacher, the grade and the two students are inserted straight into the database.
        ' Only the classroom and the assignment go through the windows.
        TestDb.Exec("INSERT INTO profesores (pnombre,prif) VALUES ('CARLA SUAREZ','V7654321')")
        TestDb.Exec("INSERT INTO grados_todos (ggrado,gins,gmes1) VALUES ('CUARTO GRADO',100,50)")
        Dim gid = CInt(TestDb.Scalar("SELECT gid FROM grados_todos WHERE ggrado='CUARTO GRADO'"))
        Dim a1 = AlumnoNuevo("Lucia Mora", "V40400401")
        Dim a2 = AlumnoNuevo("Pablo Mora", "V40400402")
        Assert.True(Inscribir(a1, "2019-2020", gid, "CUARTO GRADO"))
        Assert.True(Inscribir(a2, "2019-2020", gid, "CUARTO GRADO"))
        ' Lucia is also enrolled in the earlier period, so the test can show that only the current
        ' period's rows receive the classroom.
        Assert.True(Inscribir(a1, "2018-2019", gid, "CUARTO GRADO"))
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.mnuseccionesyaulas.PerformClick())
        Try
            Ui.Run(Sub()
                       Dim a = Ui.F.aulas
                       a.btnnuevo.PerformClick()
                       ' Typed in lower case and stored upper-case.
                       a.txtseccion.Text = "b"
                       a.txtdetalle.Text = "Aula 4B"
                       ' FindString matches the first combo entry that starts with the teacher's
                       ' profid followed by a dash. If there is no match it returns -1, which
                       ' leaves no teacher selected.
                       a.cmbprofesor.SelectedIndex = a.cmbprofesor.FindString(TestDb.Scalar("SELECT profid FROM profesores WHERE prif='V7654321'").ToString & "-")
                       a.nucupos.Value = 25
                       a.btnsave.PerformClick()
                   End Sub)
            ' aulas is closed, because Matricular opens it again below as its classroom picker.
            Cerrar(Of aulas)()
            Dim aula = TestDb.Table("SELECT codaula,seccion,profesor,mcupos FROM aulas WHERE detalle='Aula 4B'")
            Assert.Equal(1, aula.Rows.Count)
            Assert.Equal("B", aula.Rows(0)("seccion"))
            Assert.Equal("CARLA SUAREZ", aula.Rows(0)("profesor"))
            Dim cod = CInt(aula.Rows(0)("codaula"))

            Ui.ResponderClave("admin")
            Ui.Run(Sub() Ui.F.Main.mnumatricula.PerformClick())
            ' Registered before Button1, which opens the grade list modally from Matricular. The
            ' caption asserted inside shows it was opened to pick for Matricular.
            AlMostrar(Of Mensualidades)(Sub(g)
                                            Assert.Equal("Seleccionar Grado en Matricula", g.Text)
                                            For i = 0 To g.db1.Rows.Count - 1
                                                If g.db1.Item(0, i).Value = gid.ToString Then g.db1.CurrentCell = g.db1.Item(1, i)
                                            Next
                                            g.btnseleccionar.PerformClick()
                                        End Sub)
            Ui.Run(Sub()
                       Dim mt = Ui.F.Matricular
                       mt.Button1.PerformClick()
                       Assert.Equal(gid.ToString, mt.txtidgradito.Text)
                       Assert.Equal("CUARTO GRADO", mt.txtgradito.Text)
                       mt.CheckBox1.Checked = True
                       ' The search returns the two students of the grade in the current period.
                       ' Lucia's earlier enrolment is not among them, since the count is two.
                       mt.cmdfind.PerformClick()
                       Assert.Equal(2, mt.db1.Rows.Count)
                       For i = 1 To 2
                           ' Row 0 is taken each time, because each double-click moves the student
                           ' from db1 to db2, as the two rows in db2 then show.
                           mt.db1.CurrentCell = mt.db1.Item(0, 0)
                           Invocar(mt, "db1_Click")
                           Invocar(mt, "db1_DoubleClick")
                       Next
                       Assert.Equal(2, mt.db2.Rows.Count)
                       ' btnaula opens the classroom list without blocking, which is why the next
                       ' Ui.Run can use it.
                       mt.btnaula.PerformClick()
                   End Sub)
            Ui.Run(Sub()
                       Dim a = Ui.F.aulas
                       ' lblaccion 1 routes the classroom pick back to Matricular.
                       Assert.Equal("1", a.lblaccion.Text)
                       For i = 0 To a.db1.Rows.Count - 1
                           If a.db1.Item(0, i).Value = cod.ToString Then a.db1.CurrentCell = a.db1.Item(1, i)
                       Next
                       a.btnseleccionar.PerformClick()
                       Dim mt = Ui.F.Matricular
                       Assert.Equal(cod.ToString, mt.txtidaula.Text)
                       Assert.Equal("B", mt.txtseccion.Text)
                       Assert.Equal("CARLA SUAREZ", mt.txtprofesor.Text)
                       ' The 25 places given when the classroom was created are shown here.
                       Assert.Equal("25", mt.TextBox3.Text)
                       mt.btnsave.PerformClick()
                   End Sub)
            Assert.Contains("Alumnos Matriculados Satisfactoriamente", Ui.Mensajes())
            ' Both current-period rows of the grade now carry the new classroom code in psecc.
            Assert.Equal(2L, TestDb.Scalar("SELECT COUNT(*) FROM pdeuda_per WHERE pperiodo='2019-2020' AND pidgrado=@p0 AND psecc=@p1", gid, cod))
            ' The earlier period of the same student keeps its own classroom (B 6.19).
            Assert.Equal(0L, CLng(TestDb.Scalar("SELECT psecc FROM pdeuda_per WHERE pperiodo='2018-2019' AND pid=@p0", a1)))

        Finally
            Cerrar(Of aulas)()
            Cerrar(Of Matricular)()
            ' Put back even if an assertion fails, since the other tests read the current period.
            Periodo(antes)
        End Try
    End Sub

    ''' <summary>
    ''' A teacher is created in the teachers window, a course is created in the course file with
    ''' that teacher picked, a student pays two instalments, and the teacher is paid his share of
    ''' them from the course (curso_deuda.opagprof/otopagprof and the payment history); the payment
    ''' is then annulled from the history.
    ''' </summary>
    <Fact>
    Public Sub CursoCreadoYProfesorPagado()
        Programa.Iniciar()
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.mnuprofsores.PerformClick())
        Ui.Run(Sub()
                   Dim p = Ui.F.Profesores
                   p.btnnuevo.PerformClick()
                   p.txtnombre.Text = "Ramon Ortiz"
                   p.txtrif.Text = "V8800111"
                   p.txttel.Text = "0212-7771111"
                   p.btnsave.PerformClick()
                   ' The teacher is saved and the window closed, before the course file opens its
                   ' own teacher picker.
                   p.btnsalir.PerformClick()
               End Sub)
        Dim profid = CInt(TestDb.Scalar("SELECT profid FROM profesores WHERE prif='V8800111'"))
        ' The name typed in mixed case is stored upper-cased.
        Assert.Equal("RAMON ORTIZ", TestDb.Scalar("SELECT pnombre FROM profesores WHERE profid=@p0", profid))
        Ui.ResponderClave("admin")
        Ui.Run(Sub() Ui.F.Main.mnufichacursos.PerformClick())
        Try
            ' Registered before Button1, which opens the teacher list modally from the course
            ' file. The double-click on the teacher's row returns his id to txtidprof.
            AlMostrar(Of Profesores)(Sub(p)
                                         For i = 0 To p.db1.Rows.Count - 1
                                             If p.db1.Item(0, i).Value = profid.ToString Then p.db1.CurrentCell = p.db1.Item(1, i)
                                         Next
                                         Invocar(p, "db1_DoubleClick")
                                     End Sub)
            Ui.Run(Sub()
                       Dim c = Ui.F.Cursos
                       c.btnnuevo.PerformClick()
                       c.TabControl1.SelectTab(1)
                       ' The code is typed in lower case and stored as MAT1, which is how it is
                       ' queried below.
                       c.txtcod.Text = "mat1"
                       c.txttitulo.Text = "Matematica Basica"
                       c.txtdescri.Text = "Refuerzo de matematica"
                       c.cmbperiodo.SelectedIndex = 0
                       c.nudur.Value = 4
                       c.nuvence.Value = 5
                       c.cmbstatus.SelectedIndex = 0
                       c.nucupos.Value = 20
                       c.Button1.PerformClick()
                       Assert.Equal(profid.ToString, c.txtidprof.Text)
                       c.txtinscribe.Text = "10"
                       c.txtcuota.Text = "50"
                       c.txtcuotaregi.Text = "40"
                       c.txtprforf.Text = "40"
                       ' The course row stores the picked teacher's id and name, which are what
                       ' the payment screens show later.
                       c.btnsave.PerformClick()
                   End Sub)
            Assert.Contains("Curso creado satisfactoriamente", Ui.Mensajes())
            Dim curso = TestDb.Table("SELECT codcurso,ctitulo,cprofid,cprofesor,cperiodos,ccuota,cporcent FROM cursos WHERE codcurso='MAT1'")
            Assert.Equal(1, curso.Rows.Count)
            Assert.Equal(profid.ToString, curso.Rows(0)("cprofid"))
            Assert.Equal("RAMON ORTIZ", curso.Rows(0)("cprofesor"))
            Assert.Equal(50.0, CDbl(curso.Rows(0)("ccuota")))

            ' A student enrolled on 01/10/2019 who paid two of the four monthly instalments.
            Dim aid = AlumnoNuevo("Sofia Paez", "V40500500")
            ' The enrolment is made by calling Set_Inscribe directly; its arguments set up the
            ' student with two of the four instalments paid.
            Assert.True(Ui.Run(Function() New instituto().Set_Inscribe(aid.ToString, "MAT1", "MATEMATICA BASICA", 0, 10, "01/10/2019", 4, 2, 0, 100, 0, "", 0, 0, 0, 0)))

            ' The course is opened from the list; its two paid instalments are marked and paid.
            Ui.Run(Sub()
                       Dim c = Ui.F.Cursos
                       For i = 0 To c.db1.Rows.Count - 1
                           If c.db1.Item(0, i).Value = "MAT1" Then c.db1.CurrentCell = c.db1.Item(0, i)
                       Next
                       Invocar(c, "db1_Click")
                       ' Click selects the course row, and DoubleClick loads its enrolled students
                       ' into db2.
                       Invocar(c, "db1_DoubleClick")
                       Assert.Equal(1, c.db2.Rows.Count)
                       ' The two paid instalments are the Lime cells in columns 7 and 8 of the
                       ' student's row.
                       Assert.Equal(Color.Lime, c.db2.Item(7, 0).Style.BackColor)
                       Assert.Equal(Color.Lime, c.db2.Item(8, 0).Style.BackColor)
                       For col = 7 To 8
                           c.db2.CurrentCell = c.db2.Item(col, 0)
                           ' CellClick and DoubleClick on each paid cell mark it for the teacher's
                           ' payment. lblselprpagar then counts the two marked cells.
                           Invocar(c, "db2_CellClick")
                           Invocar(c, "db2_DoubleClick")
                       Next
                       Assert.Equal("2", c.lblselprpagar.Text)
                   End Sub)
            ' Registered before btnpagar, which opens PagoProfesores modally in its unprocessed
            ' state. btnsave inside processes the payment and closes the dialog.
            AlMostrar(Of PagoProfesores)(Sub(p)
                                             Assert.Equal("Sin Procesar", p.lblestadopag.Text)
                                             Assert.Equal("RAMON ORTIZ", p.lblprofesor.Text)
                                             Assert.Equal(1, p.db1.Rows.Count)
                                             Assert.Equal("2", p.lblcuotas.Text)
                                             p.btnsave.PerformClick()
                                         End Sub)
            Ui.Run(Sub() Ui.F.Cursos.btnpagar.PerformClick())
            Assert.Contains("Pago al Profesor procesado satisfactoriamente", Ui.Mensajes())
            Dim deuda = TestDb.Table("SELECT opagprof,otopagprof FROM curso_deuda WHERE oid=@p0 AND ocurso='MAT1'", aid)
            Assert.Equal(2, CInt(deuda.Rows(0)("opagprof")))
            ' The teacher was paid for 2 instalments, and the amount paid for them is 40.
            Assert.Equal(40.0, CDbl(deuda.Rows(0)("otopagprof")))
            Dim pago = TestDb.Table("SELECT ppid,ppprofid,ppcuotas,ppmontocuota,ppmonto,ppstatus FROM pagoprofesores WHERE ppidalumno=@p0", aid)
            Assert.Equal(1, pago.Rows.Count)
            ' The history row holds the teacher, the 2 instalments and ppstatus 0 for a live
            ' payment.
            Assert.Equal({profid, 2, 0}, {CInt(pago.Rows(0)("ppprofid")), CInt(pago.Rows(0)("ppcuotas")), CInt(pago.Rows(0)("ppstatus"))})
            Assert.Equal(40.0, CDbl(pago.Rows(0)("ppmonto")))
            ' After the payment, the paid instalment's cell turns ForestGreen in place of Lime.
            Assert.Equal(Color.ForestGreen, Ui.Run(Function() Ui.F.Cursos.db2.Item(7, 0).Style.BackColor))

            ' The history shows the payment; annulling it gives the instalments back.
            AlMostrar(Of PagoProfesores)(Sub(p)
                                             Assert.Equal("Historico", p.lblestadopag.Text)
                                             Assert.Equal(1, p.db2.Rows.Count)
                                             p.db2.CurrentCell = p.db2.Item(0, 0)
                                             p.btnanular.PerformClick()
                                             ' Annulling sets the history row's status column to
                                             ' Anulado.
                                             Assert.Equal("Anulado", p.db2.Item(7, 0).Value)
                                             p.btnsalir.PerformClick()
                                         End Sub)
            Ui.Run(Sub() Ui.F.Cursos.ToolStripButton2.PerformClick())
            ' The annulment gives the instalments back (opagprof returns to 0) and sets ppstatus
            ' to 1.
            Assert.Equal(0L, CLng(TestDb.Scalar("SELECT opagprof FROM curso_deuda WHERE oid=@p0 AND ocurso='MAT1'", aid)))
            Assert.Equal(1L, CLng(TestDb.Scalar("SELECT ppstatus FROM pagoprofesores WHERE ppidalumno=@p0", aid)))

            ' A course without students, opened next, shows none enrolled.
            TestDb.Exec("INSERT INTO cursos (codcurso,ctitulo,cplanes,cperiodos,cstatus,cvence,ccupos,ccuota) VALUES ('FIS1','FISICA BASICA',0,4,0,5,20,50)")
            ' FindCurso returns whether the course was found. The label is read only when it was;
            ' otherwise the empty string fails the assertion.
            Assert.Equal("0", Ui.Run(Function() If(Ui.F.Cursos.FindCurso("FIS1"), Ui.F.Cursos.lblalumnos.Text, "")))
            ' Editing it, a save refused for a missing title leaves the code (the key) locked.
            Ui.Run(Sub()
                       Dim c = Ui.F.Cursos
                       c.btneditar.PerformClick()
                       c.txttitulo.Text = ""
                       c.btnsave.PerformClick()
                       Assert.True(c.txtcod.ReadOnly)
                       c.btncancel.PerformClick()
                   End Sub)
            ' Edited where the decimal separator is a dot, a fee with decimals is saved as it was.
            TestDb.Exec("UPDATE cursos SET ccuota=12.5 WHERE codcurso='MAT1'")
            Ui.Run(Sub()
                       ' The UI thread's culture is saved and restored in Finally, because later
                       ' tests use the same thread.
                       Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
                       Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                       Try
                           Dim c = Ui.F.Cursos
                           c.FindCurso("MAT1")
                           c.btneditar.PerformClick()
                           c.btnsave.PerformClick()
                       Finally
                           Threading.Thread.CurrentThread.CurrentCulture = cultura
                       End Try
                   End Sub)
            Assert.Contains("Curso Modificado satisfactoriamente", Ui.Mensajes())
            ' The fee comes back as 12.5, neither scaled nor truncated, after an edit and save
            ' under the dot-decimal culture.
            Assert.Equal(12.5, CDbl(TestDb.Scalar("SELECT ccuota FROM cursos WHERE codcurso='MAT1'")))
        Finally
            Cerrar(Of Cursos)()
        End Try
    End Sub

    ''' <summary>
    ''' A stored invoice is shown in the document viewer with its lines, and its bases and tax are
    ''' added up by rate.
    ''' </summary>
    <Fact>
    Public Sub DocumentoEmitidoConSusTotales()
        Programa.Iniciar()
        ' Iva1 is a program setting shared by other tests, so the value is saved here and restored
        ' in Finally.
        Dim iva As Double = Ui.Run(Function() M.Iva1)
        Try
            ' A rate of 16 makes the tax sums below easy to check by hand.
            Ui.Run(Sub() M.Iva1 = 16)
            TestDb.Exec("INSERT INTO ventas (fpedid,fnumero,fdate,ftipo,fclienten,fclienterif,fcondicion,fmoneda,fameri) VALUES (9001,'00009001','2019-12-30','FCT','ROSA VILLALBA','V11100200','CONTADO','Bs',1)")
            ' Two lines: 2 × 50 under tax id 1, and 1 × 10 under tax id 0.
            For Each l In {New Object() {2, "M01", "Mensualidad Enero", 50, "1"}, New Object() {1, "S01", "Seguro escolar", 10, "0"}}
                ' The whole array is passed as the parameter list, binding to @p0 to @p4 in order.
                TestDb.Exec("INSERT INTO docventas (dv_idpedido,dv_freenow,dv_dateseals,dv_qty,dv_code,dv_details,dv_priceunit,dv_taxid) VALUES (9001,0,'2019-12-30',@p0,@p1,@p2,@p3,@p4)", l)
            Next
            Ui.Run(Sub()
                       Assert.True(M.MostrarMyDocumento("9001", "", "FCT", "30/12/2019", False))
                       Dim d = Ui.F.Emisiones
                       Assert.Equal("ROSA VILLALBA", d.lblcliente.Text)
                       Assert.Equal("Detalles de Factura", d.TabPage1.Text)
                       Assert.Equal(2, d.db1.Rows.Count)
                       ' Worked through: base at rate 1 is 2 × 50 = 100; the 10 line is summed
                       ' apart into lbla4; tax is 16% of 100 = 16; total is 100 + 10 + 16 = 126.
                       Assert.Equal(100.0, CDbl(d.lbla1.Text))
                       Assert.Equal(10.0, CDbl(d.lbla4.Text))
                       Assert.Equal(16.0, CDbl(d.lble1.Text))
                       Assert.Equal(126.0, CDbl(d.lbltotal.Text))
                       d.Db2.Rows.Add(1, "SERVICIO", "AJUSTE", 50, 50, "IVA1", "UNI", "", "", "", "", 50, False, 1, "", 0, 0, 0, "", "", 0, 0)
                       d.AutosumaNotaCredito()
                       ' The credit note adds the 50 line under IVA1 and its tax: 50 + 16% of 50 =
                       ' 58.
                       Assert.Equal(58.0, CDbl(d.LblTotalNota.Text))
                   End Sub)
            ' Registered so the dialog opened just below closes itself through btnsalir and
            ' ShowDialog returns.
            AlMostrar(Of Emisiones)(Sub(d) d.btnsalir.PerformClick())
            Ui.Run(Sub() Ui.F.Emisiones.ShowDialog())
        Finally
            Ui.Run(Sub() M.Iva1 = iva)
            ' The rows use fixed ids, so they are removed here and a rerun can insert them again.
            TestDb.Exec("DELETE FROM docventas WHERE dv_idpedido=9001")
            TestDb.Exec("DELETE FROM ventas WHERE fpedid=9001")
        End Try
    End Sub

    ''' <summary>A minimal SMTP server on this machine that keeps the messages it is sent.</summary>
    Private NotInheritable Class BuzonSmtp
        Implements IDisposable
        ''' <summary>
        ''' Port 0 lets the system choose a free port. Puerto reads the port actually bound, once
        ''' Start has run.
        ''' </summary>
        Private ReadOnly Oyente As New TcpListener(IPAddress.Loopback, 0)
        ''' <summary>
        ''' The listener thread adds to this list under a lock, and the test reads it after the mail
        ''' is sent.
        ''' </summary>
        Friend ReadOnly Recibido As New List(Of String)
        Friend ReadOnly Property Puerto As Integer
            Get
                Return CType(Oyente.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property
        Sub New()
            ' Start runs before the thread begins, so the port is bound and Puerto is valid once
            ' the constructor returns. The background flag keeps the thread from holding the
            ' process open.
            Oyente.Start()
            Dim t As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
            t.Start()
        End Sub
        Private Sub Atender()
            Try
                ' Only one connection is accepted. After that session ends, the thread finishes,
                ' and a second client would not be answered.
                Using cliente = Oyente.AcceptTcpClient(), s = cliente.GetStream(), r As New StreamReader(s), w As New StreamWriter(s)
                    ' Each reply is flushed as it is written. Otherwise the client would wait for
                    ' a reply still sitting in the buffer.
                    w.AutoFlush = True
                    w.Write("220 colegio.test" & vbCrLf)
                    Dim datos = False
                    Do
                        Dim linea = r.ReadLine()
                        ' ReadLine gives Nothing when the client closes the connection, which ends
                        ' the session.
                        If linea Is Nothing Then Exit Do
                        SyncLock Recibido
                            Recibido.Add(linea)
                        End SyncLock
                        If datos Then
                            ' While in data mode, every line is recorded without a reply,
                            ' including the headers and body the test searches. Only a lone dot
                            ' ends the message and is acknowledged.
                            If linea = "." Then datos = False : w.Write("250 OK" & vbCrLf)
                        ElseIf linea.StartsWith("EHLO") Then
                            w.Write("250 colegio.test" & vbCrLf)
                        ElseIf linea.StartsWith("DATA") Then
                            datos = True : w.Write("354 Fin con ." & vbCrLf)
                        ElseIf linea.StartsWith("QUIT") Then
                            w.Write("221 Adios" & vbCrLf) : Exit Do
                        Else
                            ' Any other command, such as MAIL FROM or RCPT TO, is accepted with
                            ' 250, so the recipient lines end up in Recibido.
                            w.Write("250 OK" & vbCrLf)
                        End If
                    Loop
                End Using
            Catch
            End Try
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes a pending AcceptTcpClient throw. The empty Catch lets
            ' the thread end quietly.
            Oyente.Stop()
        End Sub
    End Class

    ''' <summary>
    ''' From the student file the mail dialog opens filled with the family's addresses and sends the
    ''' mail through the configured server, leaving out the empty addresses.
    ''' </summary>
    <Fact>
    Public Sub CorreoDesdeLaFichaDelAlumno()
        Programa.Iniciar()
        Dim correo As New Correo
        ' The current mail settings are kept, so that Finally can restore them.
        Dim anterior = correo.Open_Correo()
        Using buzon As New BuzonSmtp
            Try
                Dim sep = ChrW(166)
                ' The settings are joined with the separator Save_Correo's data uses, pointing the
                ' sender at the local mailbox on its chosen port.
                Assert.True(correo.Save_Correo(String.Join(sep, {"colegio@colegio.test", "127.0.0.1", buzon.Puerto.ToString, "", "", "", "0", "0", "0"})))
                Dim aid = AlumnoNuevo("Diego Ramos", "V40600600")
                TestDb.Exec("UPDATE alumnos SET aemail='diego@colegio.test' WHERE aid=@p0", aid)
                Ui.ResponderClave("admin")
                Ui.Run(Sub() Ui.F.Main.mnualumnos.PerformClick())
                ' Registered before ToolStripButton2, which opens the mail dialog from the student
                ' file.
                AlMostrar(Of enviarcorreo)(Sub(c)
                                               ' The recipient box holds the student's address and
                                               ' two empty slots separated by semicolons, since the
                                               ' parents have no addresses on file.
                                               Assert.Equal("diego@colegio.test;;", c.txtrecip.Text)
                                               c.TextBox1.Text = "Reunion de representantes"
                                               c.TextBox3.Text = "Reunion el lunes" & vbCrLf & "a las 8"
                                               c.btnenviar.PerformClick()
                                           End Sub)
                Ui.Run(Sub()
                           Dim a = Ui.F.AlumnosAll
                           a.FindAlumnos(aid.ToString, 0)
                           a.ToolStripButton2.PerformClick()
                       End Sub)
                Assert.Contains("Correo enviado Satisfactoriamente", Ui.Mensajes())
                Dim todo = String.Join(vbLf, buzon.Recibido)
                ' Only the student's address reaches RCPT TO, which shows the empty addresses are
                ' left out.
                Assert.Contains("RCPT TO:<diego@colegio.test>", todo)
                Assert.Contains("Subject: Reunion de representantes", todo)
                ' The line break typed in the body is sent as an HTML break.
                Assert.Contains("Reunion el lunes<br />a las 8", todo)
            Finally
                Cerrar(Of AlumnosAll)()
                ' An empty result from Open_Correo is taken here to mean there was no earlier
                ' setting. The data file is then deleted instead of rewritten.
                If anterior = "" Then
                    File.Delete(Ui.Run(Function() M.RutaMain.ToString & M.EmpFolder & "Data\mcorreo.dat"))
                Else
                    correo.Save_Correo(anterior)
                End If
            End Try
        End Using
    End Sub
End Class

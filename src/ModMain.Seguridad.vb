Imports MySql.Data.MySqlClient
Partial Module ModMain
    ''' <summary>
    ''' Gatekeeper for privileged operations. CodEA picks one branch of a long ElseIf chain. Each
    ''' branch asks ValidarPrivilegios about that same code, then grants, opens a form or runs an
    ''' action, or shows the denial box and leaves. A grant returns the shared HRespA flag. A denial
    ''' leaves through Exit Function, so the result is the unassigned implicit value False and no
    ''' log line is written. edescribe is free text from the caller that appears in parentheses
    ''' after the operation name in the monthly log.
    ''' </summary>
    Friend Function Seguridad(ByVal CodEA As Short, ByVal edescribe As String) As Boolean
        ' Operation label for the log line. It stays empty for the empty branches (9, 50, 105) and
        ' for any code with no branch at all, such as 11, 12, 23, 30, 86, 87, 94 to 100, 104, 108,
        ' 114 to 117, zero, negatives or anything above 120. Those calls skip the privilege check
        ' and show nothing. They still write a log line whose description is only the
        ' parenthesised edescribe, and they return HRespA as it stood.
        Dim desc As String = ""
        ' Each branch assigns desc before the privilege check, so the label is set even when
        ' access is then refused. The refusal path leaves before the log write, however, so the
        ' label is never used on that path.
        If CodEA = 1 Then
            desc = "Configuración"
            ' The code is passed through unchanged, so the branch number and the privilege number
            ' are always the same value. Renumbering a branch also changes the privilege that
            ' guards it.
            If ValidarPrivilegios(CodEA) = True Then
                ' HRespA is a module-level flag, not a local. This function only ever sets it to
                ' True and never resets it to False, so callers see True on a grant and the flag
                ' keeps that value after the call returns.
                HRespA = True
            Else
                ' Every guarded branch uses this same denial box. It is shown before the exit so
                ' the user sees why nothing happened.
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                ' Exit Function returns the function's implicit result, which was never assigned
                ' and is therefore False. It also skips the log write at the end, so refused
                ' attempts leave no entry in the log file.
                Exit Function
            End If
        ElseIf CodEA = 2 Then
            desc = "Saldo a Favor"
            ' This is the grant-only pattern used by most branches: a successful check does
            ' nothing but raise HRespA. The operation named in desc is left to the code that
            ' receives the returned value.
            If ValidarPrivilegios(CodEA) = True Then

                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 3 Then
            desc = "Lista de Usuarios"
            If ValidarPrivilegios(CodEA) = True Then
                ' MdiParent is assigned before Show so the form opens inside the Main window as an
                ' MDI child rather than as a separate top-level window.
                usuariosf.MdiParent = Main
                ' Show is modeless and returns at once, so the log line is written as soon as the
                ' form appears. This branch does not touch HRespA, so the return value is whatever
                ' the flag already held.
                usuariosf.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 4 Then
            desc = "Reiniciar fecha de programa"
            If ValidarPrivilegios(CodEA) = True Then
                ' The caption is set to today before the database update runs, so it shows the new
                ' date even if CrearVarios then fails. The label holds the date as text in the
                ' current culture's format, and the log file name below is cut from that text.
                Main.LblFecaja.Text = Today.Date
                ' Resets the day record: destadodia goes back to 0 and dfecha1 to today, formatted
                ' year-month-day by FechaFormatedYMD and concatenated into the SQL text. The
                ' statement has no WHERE clause, so every row of dailydat receives these values.
                If CrearVarios("UPDATE dailydat SET destadodia=0,dfecha1='" & FechaFormatedYMD(Today.Date) & "';", 0) Then
                    ' Reached only when CrearVarios reports success. On failure the branch falls
                    ' through to the log write and returns HRespA unchanged, with the caption
                    ' already showing today.
                    Main.UpdateHeres()
                    ' After this message the End statement stops the whole application
                    ' immediately. Neither the log write nor the Return below runs after a
                    ' successful reset.
                    MsgBox("¡Día Iniciado Satisfactoriamente!" + vbNewLine + ("¡El programa se cerrará!"), MsgBoxStyle.Information, "Problema corregido")
                    End
                End If
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 5 Then
            desc = "Modificar datos del Cliente"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 6 Then
            desc = "Servidor de Datos Global"
            If ValidarPrivilegios(CodEA) = True Then
                ' ShowDialog is modal. Seguridad waits here until ConfRut is closed, and only then
                ' writes the log line and returns.
                ConfRut.ShowDialog()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 7 Then
            ' The trailing space in this label is kept, so it appears in the log just before the
            ' opening parenthesis that holds edescribe.
            desc = "Ingresar a Proveedores "
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 8 Then
            desc = "Eliminar Proveedor "
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 9 Then
        ElseIf CodEA = 10 Then
            ' The CodEA = 9 branch just above has no body, so that code behaves like an unknown
            ' code: no check, no message, and an empty label in the log.
            desc = "Descontar Saldo a Favor"
            If ValidarPrivilegios(CodEA) = True Then
                ' Second gate on top of the privilege check: a session whose Quien_es value equals
                ' "usuario" is refused even when ValidarPrivilegios allowed it.
                If Quien_es = "usuario" Then
                    MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                    ' This refusal also leaves without logging and returns False, just like a
                    ' failed privilege check.
                    Exit Function
                End If
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 13 Then
            desc = "Incluir / Excluir Saldo a favor Alumnos"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 14 Then
            desc = "Anular Inscripción"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 15 Then
            desc = "Editar Precio Manualmente"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 16 Then
            desc = "Fijar o desactivar Precio alternativo"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 17 Then
            desc = "Reporte de Ventas diarias y Documentos por Facturar"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 18 Then
            desc = "Inventario de Otros Conceptos"
            If ValidarPrivilegios(CodEA) = True Then
                iServicios.MdiParent = Main
                ' Modeless like the other MDI branches. The log entry records only that the form
                ' was opened, not anything done inside it.
                iServicios.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 19 Then
            desc = "Ficha de Alumnos o Representantes"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 20 Then
            desc = "Control de Pago Periodo Escolar"
            If ValidarPrivilegios(CodEA) = True Then
                ControlPagosPerid.MdiParent = Main
                ControlPagosPerid.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 21 Then
            desc = "Control de Pago Cursos"
            If ValidarPrivilegios(CodEA) = True Then
                ' The Tag is assigned before the modal dialog opens, so any code in BuscaAlum that
                ' reads its own Tag while it is loading or shown sees "Cursos".
                BuscaAlum.Tag = "Cursos"
                BuscaAlum.ShowDialog()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 22 Then
            desc = "Valida Operador - Ingreso de Caja y Operador"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 24 Then
            desc = "Devoluciones Notas de credito - Usuario"
            If ValidarPrivilegios(CodEA) = True Then
                ' Modal again: both the return to the caller and the log line wait until the
                ' Devolucion dialog closes.
                Devolucion.ShowDialog()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 25 Then
            desc = "Abrir cajon de dinero"
            If ValidarPrivilegios(CodEA) = True Then
                ' Passes the fixed argument 1 to GavetaOpenIt. The branch leaves HRespA untouched,
                ' so the return value says nothing about whether the drawer call worked.
                GavetaOpenIt(1)
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 26 Then
            desc = "Eliminar Base de Datos"
            If ValidarPrivilegios(CodEA) = True Then
                Dim ww As Short
                ' A second confirmation after the privilege check. The MsgBoxResult is stored in a
                ' Short and compared with MsgBoxResult.No on the next line.
                ww = MsgBox("¡Quedará un registro almacenado de esta operación!" + vbNewLine + "¿Desea continuar con la eliminación?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Eliminar Base de Datos")
                ' Answering No leaves through Exit Function. Nothing is deleted, the result is
                ' False and no log entry is written, exactly as for a denial.
                If ww = MsgBoxResult.No Then Exit Function
                ' The timer on Avanced is switched on before the deletion is attempted, and it
                ' stays on whether or not Dkill_dBase succeeds.
                Avanced.Timer1.Enabled = True
                ' DBGlobal is handed to Dkill_dBase. Only a True result produces the confirmation
                ' box; a False result falls through silently to the log write and returns HRespA.
                If Dkill_dBase(DBGlobal) = True Then
                    ' SystemModal keeps this message above other windows until the user
                    ' acknowledges it.
                    MsgBox("Base de Datos Eliminada Satisfactoriamente", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, "MySql DB")
                End If
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 27 Then
            desc = "Funciones avanzadas de Base de Datos"
            If ValidarPrivilegios(CodEA) = True Then
                Dim wy As Short
                wy = MsgBox("¿Esta seguro que desea ingresar a esta función?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Avanzado de Base de Datos")
                ' Unlike the deletion branch, answering No here does not exit. The call still
                ' writes the log line with this label and returns HRespA, so the log records the
                ' attempt even though Avanced never opened.
                If wy = MsgBoxResult.Yes Then
                    ' Modal, so the log line waits until the advanced screen is closed.
                    Avanced.ShowDialog()
                End If
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 28 Then
            desc = "Cursos"
            If ValidarPrivilegios(CodEA) = True Then
                Cursos.MdiParent = Main
                Cursos.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 29 Then
            desc = "Eliminar Deuda de cliente sin reflejar"
            If ValidarPrivilegios(CodEA) = True Then
                ' Grant-only: the deletion named in the label is not performed here. A True return
                ' is the only output of this branch.
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 31 Then
            desc = "Abrir gastos y servicios"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 32 Then
            desc = "Modificar Gastos y Servicios"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 33 Then
            desc = "Eliminar Gasto del listado"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 34 Then
            desc = "Eliminar Grado"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 35 Then
            desc = "Eliminar Servicio"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 36 Then
            desc = "Eliminar Aula"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 37 Then
            desc = "Reportes generales"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 38 Then
            desc = "Libros de Venta,Compras y Resumen"
            If ValidarPrivilegios(CodEA) = True Then
                ' The report form starts from the program's working date held in Main's caption
                ' rather than the system clock. The period selector is preset to the text "Mes"
                ' before the form is shown.
                Libros.date1.Text = Main.LblFecaja.Text
                Libros.cmbmoving.Text = "Mes"
                Libros.MdiParent = Main
                Libros.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 39 Then
            desc = "Modificar grupo de clientes"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 40 Then
            desc = "Grupo de clientes"
            If ValidarPrivilegios(CodEA) = True Then
                ' The window caption is assigned on every opening, before Show, so the form always
                ' appears with this title.
                grupos.Text = "Grupo de clientes"
                grupos.MdiParent = Main
                grupos.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 41 Then
            desc = "Autorizar descuentos"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 42 Then
            desc = "Modificar o devolver productos en venta"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 43 Then
            desc = "Modificar codigo de producto"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 44 Then
            desc = "Eliminar Grupo de Facturas Guardadas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 45 Then
            desc = "Eliminar Profesor"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 46 Then
            desc = "Imprimir Lista de Cliente"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 47 Then
            desc = "Eliminar Alumno"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 48 Then
            desc = "Eliminar Cliente"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 49 Then
            desc = "Aumentar Periodo de curso"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 50 Then
        ElseIf CodEA = 51 Then
            desc = "Ficha de Clientes"
            If ValidarPrivilegios(CodEA) = True Then
                Clientes.MdiParent = Main
                Clientes.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 52 Then
            desc = "Aulas"
            If ValidarPrivilegios(CodEA) = True Then
                aulas.MdiParent = Main
                aulas.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 53 Then
            desc = "Bancos,cuentas y conciliaciones"
            If ValidarPrivilegios(CodEA) = True Then
                Bancos.MdiParent = Main
                Bancos.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 54 Then
            desc = "Matricular"
            If ValidarPrivilegios(CodEA) = True Then
                Matricular.MdiParent = Main
                Matricular.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 55 Then
            desc = "Autorizar borrar mes"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 56 Then
            desc = "Exoneraciones de Pago"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 57 Then
            desc = "Copia de seguridad"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 58 Then
            desc = "Guardar y Agrupar facturas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 59 Then
            desc = "Abrir Grupo de Facturas Guardadas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 60 Then
            desc = "Autorizar Anular Cuota"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 61 Then
            desc = "Pagar factura de proveedor"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 62 Then
            desc = "Modificar datos de proveedor"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 63 Then
            ' This label is built at run time from IVApais, so the logged name follows whatever
            ' value that setting holds when the call is made.
            desc = "Retenciones de " & IVApais.ToString
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 64 Then
            desc = "Disminuir Periodo de curso"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 65 Then
            desc = "Pausar o Despausar un Curso"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 66 Then
            desc = "Lista de grados y costos de mensualidades"
            If ValidarPrivilegios(CodEA) = True Then
                ' Unlike most list screens here this form is modal, so the log line is written
                ' only after Mensualidades is closed.
                Mensualidades.ShowDialog()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 67 Then
            desc = "Redefinir plan de Pago de Alumno"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 68 Then
            desc = "Agregar Nota de Debito"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 69 Then
            desc = "Eliminar activación Actual"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 70 Then
            desc = "Empleados"
            If ValidarPrivilegios(CodEA) = True Then
                Empleados.MdiParent = Main
                Empleados.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 71 Then
            desc = "Corregir Libros"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 72 Then
            desc = "Eliminar Cuenta"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 73 Then
            desc = "Eliminar Empleado"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 74 Then
            desc = "Importar Datos desde archivos"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 75 Then
            desc = "Ingreso a por Cuentas Clientes y Proveedores"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 76 Then
            desc = "Finalizar el día u operaciones con impresoras fiscales"
            ' As with the other grant-only codes, no fiscal printer work happens here. This call
            ' only checks, raises the flag, logs and returns.
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 77 Then
            desc = "Soporte de Producto"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 78 Then
            desc = "Selección de Institución"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 79 Then
            desc = "Agregar Nueva Institución"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 80 Then
            desc = "Cambiar Grado de Alumno"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 81 Then
            ' The only listed code that grants without calling ValidarPrivilegios. HRespA becomes
            ' True for every user, and the call is logged like any other grant.
            desc = "Retenciones a Ventas"
            HRespA = True

        ElseIf CodEA = 82 Then
            desc = "Ajustar el total pagado para corregir el total deuda en negativo"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 83 Then
            desc = "Movimiento de Cuenta Mes/Año anterior"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 84 Then
            desc = "Profesores"
            If ValidarPrivilegios(CodEA) = True Then
                Profesores.MdiParent = Main
                Profesores.Show()
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 85 Then
            desc = "Modificar Costo de Mensualidad"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 88 Then
            desc = "Forzar cierre de Retenciones de Periodos de Impuestos e ISLR"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 89 Then
            desc = "Modificar datos de Equipo de Mobiliario"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 90 Then
            desc = "Eliminar datos de Equipo de Mobiliario"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 91 Then
            desc = "Ingresar en Equipos,inmuebles y Mobiliario"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


        ElseIf CodEA = 92 Then
            desc = "Ingresar a Retenciones de ISLR emitidas o recibidas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 93 Then
            desc = "Eliminar retenciones de ISLR recibidas por ventas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 101 Then
            desc = "Modificar Saldos de Efectivo"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 102 Then
            desc = "Balance Admnistrativo de empresa"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 103 Then
            desc = "Cambiar valor de tasa de cambio otras monedas"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 105 Then
        ElseIf CodEA = 106 Then
            desc = "Ingreso al módulo de funciones Merchant"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 107 Then
            desc = "Modificar secuencia de Referencias de Gastos"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 109 Then
            desc = "Limpiar saldo de cuentas de valores acumulados"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 110 Then
            desc = "Relacionado con fondos y Valores acumulados - Caja Chica"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 111 Then
            desc = "Relacionado con fondos de caja y Operadores"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 112 Then
            desc = "Ingresar a Ordenes de Compra"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 113 Then
            desc = "Ediatar,eliminar Ordenes de compras"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

        ElseIf CodEA = 118 Then
            desc = "Autorizar Cambio / Vuelto en Pago Movil"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 119 Then
            desc = "Autorizar Cambio / Vuelto"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        ElseIf CodEA = 120 Then
            ' Last code in the chain. Any higher CodEA passes End If with no branch taken and is
            ' handled like an unknown code.
            desc = "Autorizar envios Masivos de SMS"
            If ValidarPrivilegios(CodEA) = True Then
                HRespA = True
            Else
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If
        End If

        ' Appends one tab-separated line for each granted or unmatched call to a monthly file
        ' under RutaMain, EmpFolder and Cuentas. The file name takes the caption text from its
        ' fourth character onward and strips the slashes. For example, a caption in dd/MM/yyyy
        ' form gives MM/yyyy, then MMyyyy, so every call in one month shares the file Log plus
        ' MMyyyy plus .log. The fields are caption date, time of day, UsuarioEnMemoriaTemporal,
        ' OperadorDiariodeTurno, YoSoy, the label with edescribe in parentheses, UsuarioWin, and a
        ' trailing tab.
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & desc & "(" & edescribe & ")" & vbTab & UsuarioWin & vbTab)
        ' Returns the shared flag rather than a local result. Branches that never touched HRespA
        ' therefore hand back whatever an earlier call left in it.
        Return HRespA
    End Function
End Module

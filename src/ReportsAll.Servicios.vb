' Builds four service reports by reading a tab-separated .Res file from the company's Data folder
' and filling the shared Lreports.Dbh grid row by row. Each method clears the grid, defines its
' own headers, splits every line into fields, and filters or relabels them. Once all rows are
' loaded, it calls one totals routine: sumaInformeServicios, SumaServiciosCTRLS or
' SumaProductosvendidos. The file name is a fixed prefix plus nfile plus .Res, and any exception,
' such as a missing file or a non-numeric amount given to CDbl, makes the method return False.
Imports System.Text
Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns True only when the grid has at least one row after the totals call. Lines whose
    ''' field 4 is non-numeric or not above zero are skipped.
    ''' </summary>
    Friend Function Inf_de_Servicios(ByVal nfile As String) As Boolean
        'Informe de Activos
        Dim sfiles As String = ModMain.RutaMain.ToString + ModMain.EmpFolder + "Data\" + "fS-IN" + nfile + ".Res"
        Dim strR As New StringBuilder
        Try
            ' Both columns and rows are cleared because every report in this class reuses the same
            ' grid with its own column layout.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            'Carga encabezados de columnas
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Descripción de Servicio")
            Lreports.Dbh.Columns.Add(2, "Extras")
            Lreports.Dbh.Columns.Add(3, "Costo Uni.")
            Lreports.Dbh.Columns.Add(4, "Total Uni.")
            Lreports.Dbh.Columns.Add(5, "Costo Salidas")
            Lreports.Dbh.Columns.Add(6, "Total Salidas")
            Lreports.Dbh.Columns.Add(7, ModMain.IVApais.ToString())
            'Centrado de datos
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The declared bounds do not limit the data, because Split replaces arrayM with a new
            ' array sized by the number of fields found.
            Dim arrayM(8) As String
            ' File number 1 is hardcoded here and in the other reports, so this cannot run while
            ' that number is open elsewhere. The Finally block releases it on every exit path.
            FileOpen(1, sfiles, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do While Not EOF(1)
                ' strR is reused for every line, and resetting Length to 0 keeps the previous line
                ' out of this split.
                strR.Length = 0
                strR.Append(LineInput(1))
                ' Six tab-and-zero pairs are appended so short lines still reach index 7 with "0"
                ' as the value. For example, the five-field line S1, Wash, No, 10, 25 becomes
                ' eleven fields, fields 5 to 7 read as "0", and the row shows zero outgoing
                ' amounts. Any line with fewer than five fields gets "0" in field 4 and is
                ' therefore skipped.
                arrayM = Split(strR.ToString & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0, vbTab)
                Dim cost As Double = 0.0
                ' cost stays 0 when field 4 is not numeric, which excludes the line instead of
                ' throwing.
                If IsNumeric(arrayM(4)) Then
                    cost = CDbl(arrayM(4))
                End If
                If cost > 0 Then
                    ' Fields 3, 5 and 6 go through CDbl, so a non-numeric value there throws and
                    ' ends the whole report with False. Field 4 is placed as the Double cost
                    ' without My_Formati.
                    Lreports.Dbh.Rows.Add(arrayM(0), arrayM(1), arrayM(2), ModMain.My_Formati(CDbl(arrayM(3)), ModMain.DecTot, 1), cost, ModMain.My_Formati(CDbl(arrayM(5)), ModMain.DecTot, 1), ModMain.My_Formati(CDbl(arrayM(6)), ModMain.DecTot, 1), arrayM(7))
                End If
            Loop

            ' Totals run only after every line is loaded, and the row count checked next is taken
            ' after this call.
            Call sumaInformeServicios()

            If Lreports.Dbh.RowCount > 0 Then
                Inf_de_Servicios = True
            Else
                Inf_de_Servicios = False
            End If
        Catch ex As Exception
            FileClose(1)
            Inf_de_Servicios = False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' An empty fechaexacta keeps all dates. nentraosale 1 keeps lines whose field 8 is 0, 2 keeps
    ''' those whose field 8 is 1, and 0, negative or any other value applies no direction filter.
    ''' </summary>
    Friend Function Inf_de_ServiciosCTRLS(ByVal nfile As String, ByVal fechaexacta As String, ByVal nentraosale As Short) As Boolean
        'Informe de Activos
        Dim sfiles As String = ModMain.RutaMain.ToString + ModMain.EmpFolder + "Data\" + "fSCTRLS-IN" + nfile + ".Res"
        Dim strR As New StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            'Carga encabezados de columnas
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Descripción de Servicio")
            Lreports.Dbh.Columns.Add(2, "Origen")
            Lreports.Dbh.Columns.Add(3, "Documento")
            Lreports.Dbh.Columns.Add(4, "Cantidad")
            Lreports.Dbh.Columns.Add(5, "Total Bruto" + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(6, "Total " + ModMain.IVApais.ToString() + " " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(7, "In/Out")
            'Centrado de datos
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim arrayM(8) As String
            FileOpen(1, sfiles, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do While Not EOF(1)
                strR.Length = 0
                strR.Append(LineInput(1))
                ' The appended tab adds one empty trailing field, so an eight-field line still has
                ' index 8, which reads as empty. Shorter lines that pass the date check throw when
                ' field 8 is read, and the report returns False.
                arrayM = Split(strR.ToString + vbTab, vbTab)
                Dim chequeoquery As Boolean = True
                ' Date matching is plain string equality with no parsing, so fechaexacta must be
                ' written exactly as field 0 is.
                If Not fechaexacta = "" Then
                    If Not fechaexacta = arrayM(0) Then
                        chequeoquery = False
                    End If
                End If

                ' Val turns a non-numeric or empty field 8 into 0. With nentraosale = 1 such a
                ' line counts as direction 0 and is kept, while with 2 it is dropped.
                If chequeoquery And nentraosale > 0 Then
                    If nentraosale = 1 Then
                        If Not Val(arrayM(8)) = 0 Then
                            chequeoquery = False
                        End If
                    ElseIf nentraosale = 2 Then
                        If Not Val(arrayM(8)) = 1 Then
                            chequeoquery = False
                        End If
                    End If
                End If

                If chequeoquery Then
                    ' Field 1 is not shown: grid columns 0 to 7 take fields 0 and 2 to 8, and
                    ' fields 5, 6 and 7 pass through CDbl and My_Formati.
                    Lreports.Dbh.Rows.Add(arrayM(0), arrayM(2), arrayM(3), arrayM(4), ModMain.My_Formati(CDbl(arrayM(5)), ModMain.DecTot, 1), ModMain.My_Formati(CDbl(arrayM(6)), ModMain.DecTot, 1), ModMain.My_Formati(CDbl(arrayM(7)), ModMain.DecTot, 1), arrayM(8))
                End If
            Loop

            ' SumaServiciosCTRLS runs on the filtered rows, and the True or False result depends
            ' on the row count after it.
            Call SumaServiciosCTRLS()

            If Lreports.Dbh.RowCount > 0 Then
                Inf_de_ServiciosCTRLS = True
            Else
                Inf_de_ServiciosCTRLS = False
            End If
        Catch ex As Exception
            FileClose(1)
            Inf_de_ServiciosCTRLS = False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Unlike the first two reports, this returns True whenever the file is read without error,
    ''' even if the file has no lines and the grid stays empty.
    ''' </summary>
    Friend Function Inf_ServiciosVendidosporDia(ByVal nfile As String) As Boolean
        'Informe de Activos
        Dim sfiles As String = ModMain.RutaMain.ToString + ModMain.EmpFolder + "Data\" + "fSP-IN" + nfile + ".Res"
        Dim strR As New StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            'Carga encabezados de columnas
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "ID Depart")
            Lreports.Dbh.Columns.Add(3, "Departamento")
            Lreports.Dbh.Columns.Add(4, "ID Provee")
            Lreports.Dbh.Columns.Add(5, "Proveedor")
            Lreports.Dbh.Columns.Add(6, ModMain.IVApais.ToString())
            Lreports.Dbh.Columns.Add(7, "Salidas")
            Lreports.Dbh.Columns.Add(8, "Total Salidas S/" + ModMain.IVApais.ToString() + " " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(9, "Total Costo " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(10, "Tipo Producto")
            Lreports.Dbh.Columns.Add(11, "Existencia Actual")
            Lreports.Dbh.Columns.Add(12, "Id Line")
            Lreports.Dbh.Columns.Add(13, "Linea")
            Lreports.Dbh.Columns.Add(14, "Id Marca")
            Lreports.Dbh.Columns.Add(15, "Marca")
            Lreports.Dbh.Columns.Add(16, "Referencia")
            Lreports.Dbh.Columns.Add(17, "Comisión %")
            Lreports.Dbh.Columns.Add(18, "Total Comision " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(19, "Total " + ModMain.IVApais.ToString() + " " + ModMain.Mone.ToString())

            ' Column 2 (ID Depart) is right-aligned along with the money columns 8, 9, 18 and 19.
            Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim arrayM(22) As String
            FileOpen(1, sfiles, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do While Not EOF(1)
                strR.Length = 0
                strR.Append(LineInput(1))
                ' Ten empty fields are appended, so a line needs at least nine fields to reach
                ' index 18. The padding is empty rather than "0", so CDbl throws when field 8 or
                ' 18 is padding. Field 9 is safe only when the type code overwrites it, so in
                ' practice a line needs all nineteen fields.
                arrayM = Split(strR.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, vbTab)
                ' Field 10 holds the product type code. Code 1 and any unknown value also set
                ' stock (field 11) and cost (field 9) to "0"; for example "7" becomes "No
                ' definido" with cost "0", while codes 0 and 2 keep both values.
                Select Case arrayM(10)
                    Case "1"
                        arrayM(10) = "1 - Compuesto"
                        arrayM(11) = "0"
                        arrayM(9) = "0"
                    Case "0"
                        arrayM(10) = "0 - Producto"
                    Case "2"
                        arrayM(10) = "2 - Materia Prima"
                    Case Else
                        arrayM(10) = "No definido"
                        arrayM(11) = "0"
                        arrayM(9) = "0"
                End Select
                Dim itc As Double = 0.0
                ' Commission is computed only when both values are numeric and positive, otherwise
                ' it stays 0. For example, field 17 = 5 and field 8 = 200 gives 10.
                If IsNumeric(arrayM(17)) And IsNumeric(arrayM(8)) Then
                    If CDbl(arrayM(17)) > 0 And CDbl(arrayM(8)) > 0 Then
                        ' The product is rounded with My_Formati mode 0 here and formatted again
                        ' with mode 1 when placed in grid column 18.
                        itc = My_Formati(CDbl(arrayM(17)) * CDbl(arrayM(8)) / 100, ModMain.DecTot, 0)
                    End If
                End If
                ' Grid column 18 receives the computed commission while file field 18 fills grid
                ' column 19, so grid and file indexes diverge after column 17.
                Lreports.Dbh.Rows.Add(arrayM(0), arrayM(1), arrayM(2), arrayM(3), arrayM(4), arrayM(5), arrayM(6), arrayM(7), My_Formati(CDbl(arrayM(8)), ModMain.DecTot, 1), My_Formati(CDbl(arrayM(9)), ModMain.DecTot, 1), arrayM(10), arrayM(11), arrayM(12), arrayM(13), arrayM(14), arrayM(15), arrayM(16), arrayM(17), My_Formati(itc, ModMain.DecTot, 1), My_Formati(CDbl(arrayM(18)), ModMain.DecTot, 1))
            Loop
            ' SumaProductosvendidos totals the grid after the loop, and its outcome does not
            ' change the True returned next.
            Call SumaProductosvendidos()
            Inf_ServiciosVendidosporDia = True
        Catch ex As Exception
            FileClose(1)
            Inf_ServiciosVendidosporDia = False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Reads the fSP-EN file with the same nineteen-field layout and type-code handling as the sold
    ''' report, labels the quantity and total as Anulados, and also returns True even with no rows.
    ''' </summary>
    Friend Function Inf_ServiciosDevueltosporDia(ByVal nfile As String) As Boolean
        'Informe de Activos
        Dim sfiles As String = ModMain.RutaMain.ToString + ModMain.EmpFolder + "Data\" + "fSP-EN" + nfile + ".Res"
        Dim strR As New StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            'Carga encabezados de columnas
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "ID Depart")
            Lreports.Dbh.Columns.Add(3, "Departamento")
            Lreports.Dbh.Columns.Add(4, "ID Provee")
            Lreports.Dbh.Columns.Add(5, "Proveedor")
            Lreports.Dbh.Columns.Add(6, ModMain.IVApais.ToString())
            Lreports.Dbh.Columns.Add(7, "Anulados")
            Lreports.Dbh.Columns.Add(8, "Total Anulado S/" + ModMain.IVApais.ToString() + " " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(9, "Total Costo " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(10, "Tipo Producto")
            Lreports.Dbh.Columns.Add(11, "Existencia Actual")
            Lreports.Dbh.Columns.Add(12, "Id Line")
            Lreports.Dbh.Columns.Add(13, "Linea")
            Lreports.Dbh.Columns.Add(14, "Id Marca")
            Lreports.Dbh.Columns.Add(15, "Marca")
            Lreports.Dbh.Columns.Add(16, "Referencia")
            Lreports.Dbh.Columns.Add(17, "Comisión %")
            Lreports.Dbh.Columns.Add(18, "Total Comision " + ModMain.Mone.ToString())
            Lreports.Dbh.Columns.Add(19, "Total " + ModMain.IVApais.ToString() + " " + ModMain.Mone.ToString())

            Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim arrayM(22) As String
            FileOpen(1, sfiles, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do While Not EOF(1)
                strR.Length = 0
                strR.Append(LineInput(1))
                arrayM = Split(strR.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, vbTab)
                ' Same type-code mapping as the sold report: code 1 and unknown values set fields
                ' 9 and 11 to "0".
                Select Case arrayM(10)
                    Case "1"
                        arrayM(10) = "1 - Compuesto"
                        arrayM(11) = "0"
                        arrayM(9) = "0"
                    Case "0"
                        arrayM(10) = "0 - Producto"
                    Case "2"
                        arrayM(10) = "2 - Materia Prima"
                    Case Else
                        arrayM(10) = "No definido"
                        arrayM(11) = "0"
                        arrayM(9) = "0"
                End Select
                Dim itc As Double = 0.0
                If IsNumeric(arrayM(17)) And IsNumeric(arrayM(8)) Then
                    If CDbl(arrayM(17)) > 0 And CDbl(arrayM(8)) > 0 Then
                        itc = My_Formati(CDbl(arrayM(17)) * CDbl(arrayM(8)) / 100, ModMain.DecTot, 0)
                    End If
                End If
                ' Here itc is added as the Double itself, whereas the sold report passes it
                ' through My_Formati with mode 1 before adding it.
                Lreports.Dbh.Rows.Add(arrayM(0), arrayM(1), arrayM(2), arrayM(3), arrayM(4), arrayM(5), arrayM(6), arrayM(7), My_Formati(CDbl(arrayM(8)), ModMain.DecTot, 1), My_Formati(CDbl(arrayM(9)), ModMain.DecTot, 1), arrayM(10), arrayM(11), arrayM(12), arrayM(13), arrayM(14), arrayM(15), arrayM(16), arrayM(17), itc, My_Formati(CDbl(arrayM(18)), ModMain.DecTot, 1))
            Loop
            ' Totals use the same SumaProductosvendidos routine as the sold report, whose grid has
            ' the identical twenty-column layout.
            Call SumaProductosvendidos()
            Inf_ServiciosDevueltosporDia = True
        Catch ex As Exception
            FileClose(1)
            Inf_ServiciosDevueltosporDia = False
        Finally
            FileClose(1)
        End Try
    End Function

End Class

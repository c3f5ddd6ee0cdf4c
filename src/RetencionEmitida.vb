Imports System.IO

''' <summary>
''' Comprobantes de retención emitidos a proveedores sobre las compras y gastos del libro de compras
''' (lbcompras con su gasto en lista_gastos). Es la ventana de RetencionesIVA (tipo 1, tabla pivva,
''' dPdf.RetencionIVA_PDF), RetencionesISLR (tipo 2, peislr, RetencionISLR_PDF) y RetMcpalEmite
''' (tipo 3, retmcpal, RetencionMCPal_PDF). Emitir guarda el comprobante (la columna de nombre lleva el
''' número, o 'ANULADO'), lo anota en el libro de compras (IVA: lbreten y lrete1, ISLR: lrete2), abona lo
''' retenido a la cuenta por pagar del proveedor (AbonarDeudaSupplierSinNroLyo), añade la línea a la
''' relación del mes (Save_RETENCIÓN_line) y escribe el PDF en Retenciones\.
''' </summary>
Public Class RetencionEmitida
    ''' <summary>
    ''' Tipo is fixed at construction: 1 is IVA, 2 is ISLR, and any other value is municipal. The
    ''' four fields below are the table and column names that every query of this class splices into
    ''' its SQL.
    ''' </summary>
    Protected ReadOnly Tipo As Integer
    Private ReadOnly Tabla As String
    Private ReadOnly ColId As String
    Private ReadOnly ColNombre As String
    Private ReadOnly Prefijo As String

    ''' <summary>
    ''' Each table keys its vouchers by the purchase reference in ColId and stores the voucher
    ''' number in ColNombre. Fecha, porcen and monto columns are named Prefijo plus a suffix, so pe
    ''' serves both peislr and retmcpal.
    ''' </summary>
    Public Sub New(ByVal ntipo As Integer)
        InitializeComponent()
        Tipo = ntipo
        Select Case ntipo
            Case 1 : Tabla = "pivva" : ColId = "piempty" : ColNombre = "piname" : Prefijo = "pi"
            Case 2 : Tabla = "peislr" : ColId = "peempty" : ColNombre = "pename" : Prefijo = "pe"
            Case Else : Tabla = "retmcpal" : ColId = "pesite" : ColNombre = "pename" : Prefijo = "pe"
        End Select
    End Sub

    ''' <summary>
    ''' The class text names the monthly relation key and the PDF file prefix. Any Tipo other than 1
    ''' or 2 gives MCPAL.
    ''' </summary>
    Private Function Clase() As String
        Select Case Tipo
            Case 1 : Return "IVA"
            Case 2 : Return "ISLR"
        End Select
        Return "MCPAL"
    End Function

    ''' <summary>
    ''' The concept field exists only for ISLR. The period starts on the cash date shown in Main
    ''' when it is a valid date, and otherwise stays at the picker's default before the first
    ''' listing.
    ''' </summary>
    Private Sub RetencionEmitida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lp1.BackColor = MyColorDordaBex
        lp1.Text = "Comprobantes de Retención de " & If(Tipo = 1, IVApais.ToString, If(Tipo = 2, "ISLR", "Impuestos Municipales")) & " Emitidos"
        lblconcepto.Visible = (Tipo = 2)
        txtconcepto.Visible = (Tipo = 2)
        If IsDate(Main.LblFecaja.Text) Then dtperiodo.Value = CDate(Main.LblFecaja.Text)
        Listar()
    End Sub

    Private Sub RetencionEmitida_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Every change of period reloads both grids.
    ''' </summary>
    Private Sub dtperiodo_ValueChanged(sender As Object, e As EventArgs) Handles dtperiodo.ValueChanged
        Listar()
    End Sub

    ''' <summary>
    ''' Compras del mes sin comprobante vigente de esta clase (db1) y comprobantes del mes (db2).
    ''' </summary>
    Friend Sub Listar()
        ' The range covers the whole month of the picker. AddMonths(1).AddDays(-1) gives the last
        ' day whatever the month length, for example 29 in a leap-year February.
        Dim desde As New Date(dtperiodo.Value.Year, dtperiodo.Value.Month, 1)
        Dim hasta As Date = desde.AddMonths(1).AddDays(-1)
        db1.Rows.Clear()
        ' Annulled purchases are left out. A purchase also drops out once it has a voucher of this
        ' class that is not 'ANULADO', so annulling a voucher brings its purchase back. Column 6
        ' is exempt plus the three bases, 7 is the three taxes, and 9 is the supplier's retention
        ' percentage.
        For Each r As DataRow In DatosVentana.Tabla("select g.gref,l.lbfecha,l.lbnombre,l.lbnfac,l.lbctrl,l.lbtotal,l.lbexento+l.lbbase1+l.lbbase2+l.lbbase3 as base," &
                                                    "l.lbiva1+l.lbiva2+l.lbiva3 as iva,g.gidprov,p.smontorettax from lbcompras l " &
                                                    "join lista_gastos g on g.gref=l.lbref left join proveedores p on p.sproid=g.gidprov " &
                                                    "where l.lbanula=0 and l.lbfecha between @p0 and @p1 and not exists (select 1 from " & Tabla & " r " &
                                                    "where r." & ColId & "=g.gref and r." & ColNombre & "<>'ANULADO') order by l.lbfecha asc", desde, hasta).Rows
            db1.Rows.Add(r("gref").ToString, CDate(r("lbfecha")).ToShortDateString, r("lbnombre").ToString, r("lbnfac").ToString, r("lbctrl").ToString,
                         My_Formati(CDbl(r("lbtotal")), DecTot, 0), My_Formati(CDbl(r("base")), DecTot, 0), My_Formati(CDbl(r("iva")), DecTot, 0),
                         r("gidprov").ToString, Reemplazardecimales(r("smontorettax").ToString))
        Next
        db2.Rows.Clear()
        ' Only the ISLR table has a concept column. The others select an empty text so that db2
        ' column 6 exists for every Tipo.
        Dim Extra As String = If(Tipo = 2, ",r.peconcepto as concepto", ",'' as concepto")
        ' The left join keeps vouchers whose purchase is gone; they show an empty name. Annulled
        ' vouchers are listed too, with 'ANULADO' as their number.
        For Each r As DataRow In DatosVentana.Tabla("select r." & ColNombre & " as comprobante,r." & Prefijo & "fecha as fecha,r." & ColId & " as ref,r." & Prefijo & "porcen as porcen," &
                                                    "r." & Prefijo & "monto as monto" & Extra & ",l.lbnombre from " & Tabla & " r left join lbcompras l on l.lbref=r." & ColId &
                                                    " where r." & Prefijo & "fecha between @p0 and @p1 order by r." & Prefijo & "fecha asc", desde, hasta).Rows
            db2.Rows.Add(r("comprobante").ToString, CDate(r("fecha")).ToShortDateString, r("ref").ToString, r("lbnombre").ToString,
                         Reemplazardecimales(r("porcen").ToString), My_Formati(CDbl(r("monto")), DecTot, 0), r("concepto").ToString)
        Next
        ' The count includes annulled vouchers.
        lblcuenta.Text = db2.Rows.Count & " Comprobantes en " & Dev_Mes(desde.Month)
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.CurrentRow Is Nothing Then Exit Sub
        ' Only IVA copies the supplier's percentage from db1 column 9. ISLR and municipal keep
        ' whatever was typed.
        If Tipo = 1 Then txtporcentaje.Text = db1.Item(9, db1.CurrentRow.Index).Value
    End Sub

    Private Sub btnemitir_Click(sender As Object, e As EventArgs) Handles btnemitir.Click
        If db1.CurrentRow Is Nothing Then
            MsgBox("¡Seleccione la compra a retener!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim Fila As Integer = db1.CurrentRow.Index
        ' Non-numeric text becomes 0, so it fails the range check below. A valid percentage is
        ' greater than 0 and at most 100.
        Dim Porcentaje As Double = If(IsNumeric(txtporcentaje.Text), CDbl(txtporcentaje.Text), 0)
        If Porcentaje <= 0 Or Porcentaje > 100 Or (Tipo = 2 And Trim(txtconcepto.Text) = "") Then
            MsgBox("¡Indique el porcentaje de retención" & If(Tipo = 2, " y el concepto", "") & "!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim Gref As Integer = Val(db1.Item(0, Fila).Value)
        Dim IdProv As Integer = Val(db1.Item(8, Fila).Value)
        ' IVA retiene sobre el impuesto; ISLR y municipales sobre el monto sin impuesto.
        Dim Sujeto As Double = CDbl(db1.Item(If(Tipo = 1, 7, 6), Fila).Value)
        ' For example, an IVA of 1600 at 75% gives 1200. Halves round away from zero at DecTot
        ' decimals.
        Dim Monto As Double = Math.Round(Sujeto * Porcentaje / 100, DecTot, MidpointRounding.AwayFromZero)
        Dim Fecha As Date = If(IsDate(Main.LblFecaja.Text), CDate(Main.LblFecaja.Text), Today)
        ' The number is the yyyyMM of the emission date followed by the table's row count plus
        ' one, padded to eight digits. Annulled rows are counted, so 41 existing rows give a
        ' number ending in 00000042.
        Dim Secuencia As Integer = Val(DatosVentana.Tabla("select count(*) from " & Tabla).Rows(0)(0).ToString) + 1
        Dim Comprobante As String = Format(Fecha, "yyyyMM") & Format(Secuencia, "00000000")
        ' @p5 is always passed but only appears in the SQL for ISLR. If this insert fails, nothing
        ' else is written.
        If Not CrearVariosParam("insert into " & Tabla & "(" & ColId & "," & ColNombre & "," & Prefijo & "fecha," & Prefijo & "porcen," & Prefijo & "monto" &
                                If(Tipo = 2, ",peconcepto", "") & ") values(@p0,@p1,@p2,@p3,@p4" & If(Tipo = 2, ",@p5", "") & ")",
                                "@p0", Gref, "@p1", Comprobante, "@p2", Fecha, "@p3", Porcentaje, "@p4", Monto, "@p5", Trim(txtconcepto.Text)) Then
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' IVA adds the amount to lbreten and stores the number in lrete1. ISLR only stores the
        ' number in lrete2. Municipal touches no purchase-book column. The results of these
        ' updates are not checked.
        If Tipo = 1 Then CrearVariosParam("update lbcompras set lbreten=lbreten+@p0,lrete1=@p1 where lbref=@p2", "@p0", Monto, "@p1", Comprobante, "@p2", CStr(Gref))
        If Tipo = 2 Then CrearVariosParam("update lbcompras set lrete2=@p0 where lbref=@p1", "@p0", Comprobante, "@p1", CStr(Gref))
        ' gpagado grows only when the supplier account accepted the payment. The True argument
        ' here is paired with False in the annulment.
        If AbonarDeudaSupplierSinNroLyo(IdProv, Gref, Monto, 0, True) Then
            CrearVariosParam("update lista_gastos set gpagado=gpagado+@p0 where gref=@p1", "@p0", Monto, "@p1", Gref)
        End If
        ' The relation key is RET, the class and yyyyMM, for example RETIVA followed by the
        ' period. Fields are tab-separated: number, date, name, invoice, control, subject amount,
        ' percentage and retained amount.
        Save_RETENCIÓN_line("RET" & Clase() & Format(Fecha, "yyyyMM"), Comprobante & vbTab & Fecha.ToShortDateString & vbTab & db1.Item(2, Fila).Value & vbTab &
                            db1.Item(3, Fila).Value & vbTab & db1.Item(4, Fila).Value & vbTab & My_Formati(Sujeto, DecTot, 0) & vbTab & Porcentaje & vbTab & My_Formati(Monto, DecTot, 0))
        ' The PDF is written only after every record is saved, so a failed write leaves the
        ' voucher in place. Listar then removes the purchase from db1.
        Dim Archivo As String = EscribirComprobante(Comprobante)
        Listar()
        If Archivo <> "" Then MsgBox("¡Comprobante " & Comprobante & " guardado en " & Archivo & "!", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Escribe el PDF de un comprobante guardado con los datos de la compra y del proveedor; devuelve
    ''' el archivo, o "" si no pudo escribirse.
    ''' </summary>
    Friend Function EscribirComprobante(ByVal ncomprobante As String) As String
        ' The voucher is found by its number. The inner join with lbcompras means a voucher whose
        ' purchase no longer exists yields no row, and the method returns "". Only the first row
        ' is used.
        Dim Tb As DataTable = DatosVentana.Tabla("select r." & Prefijo & "fecha as fecha,r." & Prefijo & "porcen as porcen,r." & Prefijo & "monto as monto" &
                                                 If(Tipo = 2, ",r.peconcepto as concepto", ",'' as concepto") & ",l.*,ifnull(p.sdireccion,'') as sdireccion from " & Tabla & " r " &
                                                 "join lbcompras l on l.lbref=r." & ColId & " left join lista_gastos g on g.gref=r." & ColId &
                                                 " left join proveedores p on p.sproid=g.gidprov where r." & ColNombre & "=@p0", ncomprobante)
        If Tb.Rows.Count = 0 Then Return ""
        Dim r As DataRow = Tb.Rows(0)
        Dim Emision As String = CDate(r("fecha")).ToShortDateString
        Dim Periodo As String = Format(CDate(r("fecha")), "yyyy-MM")
        Dim FechaDoc As String = CDate(r("lbfecha")).ToShortDateString
        Dim Porcen As Double = CDbl(r("porcen")), Monto As Double = CDbl(r("monto")), Total As Double = CDbl(r("lbtotal"))
        Dim Bases() As Double = {CDbl(r("lbbase1")), CDbl(r("lbbase2")), CDbl(r("lbbase3"))}
        Dim Ivas() As Double = {CDbl(r("lbiva1")), CDbl(r("lbiva2")), CDbl(r("lbiva3"))}
        Dim Alicuotas() As Double = {CDbl(r("lbvaliv1")), CDbl(r("lbvaliv2")), CDbl(r("lbvaliv3"))}
        ' The subject amount is the purchase total minus its three taxes.
        Dim Sujeto As Double = Total - Ivas.Sum()
        Dim Carpeta As String = RutaMain.ToString & EmpFolder & "Retenciones\"
        If Not Directory.Exists(Carpeta) Then Directory.CreateDirectory(Carpeta)
        ' The file name is the class followed by the number, for example IVA plus the voucher
        ' number and .pdf. An existing file of that name is the target again.
        Dim Archivo As String = Carpeta & Clase() & ncomprobante & ".pdf"
        Dim Pdf As New dPdf
        Dim Hecho As Boolean
        ' dbdoc is rebuilt with 16 columns on every call, so lines from an earlier voucher never
        ' carry over.
        dbdoc.Columns.Clear()
        dbdoc.Rows.Clear()
        For k As Integer = 0 To 15
            dbdoc.Columns.Add("c" & k, "")
        Next
        If Tipo = 1 Then
            ' Cabecera: 0 comprobante, 1 y 2 RIF y nombre del retenido, 13 %, 18 emisión, 19 período, 20 dirección, 21 control digital.
            Dim T(21) As String
            T(0) = ncomprobante : T(1) = r("lbrif").ToString : T(2) = r("lbnombre").ToString : T(13) = Porcen
            T(18) = Emision : T(19) = Periodo : T(20) = r("sdireccion").ToString : T(21) = ""
            ' Una línea por alícuota con base: 2 fecha, 3 transacción, 4 tipo de documento, 6 factura, 7 control,
            ' 9 total con IVA, 10 exento, 11 base, 12 alícuota, 13 impuesto, 15 retenido.
            For k As Integer = 0 To 2
                ' One line is added per rate with a non-zero base. When all three bases are 0, the
                ' k = 0 line is still added so the document has at least one line.
                If Bases(k) <> 0 Or (k = 0 And Bases.Sum() = 0) Then
                    ' The exempt amount goes only on the first line added, so it is not counted
                    ' twice in the totals with tax.
                    Dim Exento As Double = If(dbdoc.Rows.Count = 0, CDbl(r("lbexento")), 0)
                    dbdoc.Rows.Add("", "", FechaDoc, "01-Reg", "01", "", r("lbnfac").ToString, r("lbctrl").ToString, "", Bases(k) + Ivas(k) + Exento, Exento,
                                   Bases(k), Alicuotas(k), Ivas(k), "", Math.Round(Ivas(k) * Porcen / 100, DecTot, MidpointRounding.AwayFromZero))
                End If
            Next
            ' The totals are passed in this order: total, sum of bases, exempt, 0, sum of taxes,
            ' and the stored retained amount.
            Hecho = Pdf.RetencionIVA_PDF(Archivo, String.Join(vbTab, T), New Double() {Total, Bases.Sum(), CDbl(r("lbexento")), 0, Ivas.Sum(), Monto}, dbdoc)
        ElseIf Tipo = 2 Then
            ' Cabecera: 0 comprobante, 1 y 2 RIF y nombre, 16 emisión, 17 período, 18 dirección, 19 control digital.
            Dim T(19) As String
            T(0) = ncomprobante : T(1) = r("lbrif").ToString : T(2) = r("lbnombre").ToString
            T(16) = Emision : T(17) = Periodo : T(18) = r("sdireccion").ToString : T(19) = ""
            ' 3 fecha, 4 factura, 5 control, 6 y 7 concepto, 8 monto sujeto, 9 %, 10 retenido.
            dbdoc.Rows.Add("", "", "", FechaDoc, r("lbnfac").ToString, r("lbctrl").ToString, "ISLR", r("concepto").ToString,
                           My_Formati(Sujeto, DecTot, 1), Porcen, My_Formati(Monto, DecTot, 1))
            Hecho = Pdf.RetencionISLR_PDF(Archivo, String.Join(vbTab, T), New Double() {Total, Sujeto, 0, 0, 0, Monto}, dbdoc)
        Else
            ' 0 comprobante, 1 RIF, 2 nombre, 3 dirección, 4 emisión, 5 fecha, 6 número y 7 control del documento,
            ' 8 total, 9 base, 10 %, 12 retenido, 13 entrega.
            Dim T() As String = {ncomprobante, r("lbrif").ToString, r("lbnombre").ToString, r("sdireccion").ToString, Emision, FechaDoc,
                                 r("lbnfac").ToString, r("lbctrl").ToString, Total, Sujeto, Porcen, "", Monto, ""}
            ' The municipal voucher gets a pipe-joined header and no line grid. Fields 11 and 13
            ' are left empty.
            Hecho = Pdf.RetencionMCPal_PDF(Archivo, String.Join("|", T))
        End If
        If Hecho Then Return Archivo
        MsgBox("¡No se pudo escribir el comprobante en PDF!", MsgBoxStyle.Exclamation, Me.Text)
        Return ""
    End Function

    Private Sub btnpdf_Click(sender As Object, e As EventArgs) Handles btnpdf.Click
        If db2.CurrentRow Is Nothing Then Exit Sub
        Dim Comprobante As String = db2.Item(0, db2.CurrentRow.Index).Value
        ' An annulled voucher no longer keeps its number, so there is nothing to look up.
        If Comprobante = "ANULADO" Then Exit Sub
        Dim Archivo As String = EscribirComprobante(Comprobante)
        If Archivo <> "" Then MsgBox("¡Comprobante guardado en " & Archivo & "!", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Anula el comprobante: queda como 'ANULADO', sale del libro de compras y devuelve lo retenido a
    ''' la cuenta por pagar del proveedor.
    ''' </summary>
    Private Sub btnanular_Click(sender As Object, e As EventArgs) Handles btnanular.Click
        If db2.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As Integer = db2.CurrentRow.Index
        Dim Comprobante As String = db2.Item(0, Fila).Value
        If Comprobante = "ANULADO" Then Exit Sub
        If MsgBox("¿Desea anular el comprobante " & Comprobante & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim Gref As Integer = Val(db2.Item(2, Fila).Value)
        ' The amount is read back from the formatted db2 text, at the DecTot precision it was
        ' shown with.
        Dim Monto As Double = CDbl(db2.Item(5, Fila).Value)
        ' The number is overwritten, so the voucher can no longer be found by it. If this update
        ' fails, nothing is reversed.
        If Not CrearVariosParam("update " & Tabla & " set " & ColNombre & "='ANULADO' where " & ColNombre & "=@p0", "@p0", Comprobante) Then Exit Sub
        If Tipo = 1 Then CrearVariosParam("update lbcompras set lbreten=lbreten-@p0,lrete1='' where lbref=@p1", "@p0", Monto, "@p1", CStr(Gref))
        If Tipo = 2 Then CrearVariosParam("update lbcompras set lrete2='' where lbref=@p0", "@p0", CStr(Gref))
        ' db2 has no supplier column, so the supplier is read from the expense. With no expense
        ' row, the account and gpagado stay as they are.
        Dim Prov As DataTable = DatosVentana.Tabla("select gidprov from lista_gastos where gref=@p0", Gref)
        ' False makes AbonarDeudaSupplierSinNroLyo take back the payment. gpagado is lowered only
        ' when that succeeds.
        If Prov.Rows.Count > 0 AndAlso AbonarDeudaSupplierSinNroLyo(Val(Prov.Rows(0)(0)), Gref, Monto, 0, False) Then
            CrearVariosParam("update lista_gastos set gpagado=gpagado-@p0 where gref=@p1", "@p0", Monto, "@p1", Gref)
        End If
        Listar()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class

''' <summary>Retenciones de IVA emitidas (Avanzados › Retenciones › IVA Emisión).</summary>
Public Class RetencionesIVA
    Inherits RetencionEmitida

    ''' <summary>
    ''' The base constructor runs InitializeComponent first, so this title replaces the designer's.
    ''' </summary>
    Public Sub New()
        MyBase.New(1)
        Me.Text = "Retenciones de IVA - Emisión"
    End Sub
End Class

''' <summary>Retenciones de ISLR emitidas (Avanzados › Retenciones › ISLR Emisión).</summary>
Public Class RetencionesISLR
    Inherits RetencionEmitida

    ''' <summary>
    ''' The ISLR title is set after the base constructor, so it replaces the designer's.
    ''' </summary>
    Public Sub New()
        MyBase.New(2)
        Me.Text = "Retenciones de ISLR - Emisión"
    End Sub
End Class

''' <summary>Retenciones municipales emitidas (Avanzados › Retenciones › MCPAL Emisión).</summary>
Public Class RetMcpalEmite
    Inherits RetencionEmitida

    ''' <summary>
    ''' Any type other than 1 or 2 selects the retmcpal table; 3 is passed here.
    ''' </summary>
    Public Sub New()
        MyBase.New(3)
        Me.Text = "Retenciones Municipales - Emisión"
    End Sub
End Class

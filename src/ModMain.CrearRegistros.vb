' Builds MySQL INSERT statements for new customers, services, suppliers, students, guardians and
' purchase orders by joining field values into one SQL string. Text values have apostrophes
' replaced or removed, are cut with Left to a fixed length and are escaped through TextoSql;
' decimal amounts either have commas swapped for dots or go through PrepararMontosDBLparaDB. Each
' Crear* function that takes a place argument first empties the shared AquiCopiasParam builder.
' When that argument is 0 it runs the statement at once through CrearVarios; otherwise it stores
' the statement in AquiCopiasParam for the caller to run later. ReinicioEmpresa reloads the
' company session: it checks the database, loads settings, opens the local connection, restyles
' the main form, sets lock and fiscal-printer state and refreshes activation and title text.
Imports System.Text
Imports MySql.Data.MySqlClient

Imports TfhkaNet.IF
Imports TfhkaNet.IF.AR
Imports TfhkaNet.IF.BO.FiscO
Imports com.google.zxing
Imports com.google.zxing.common
Imports Microsoft.Win32
Imports System.Web
Imports System.Web.Script.Serialization


Partial Module ModMain

    'Creando cliente NUEVOo
    Friend Function CrearClienteNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String,
                                      ByVal cdireccion As String, ByVal ccity As String, ByVal cprovince As String,
                                      ByVal cddncode As String, ByVal ctelefono As String, ByVal ccorreo As String,
                                      ByVal cobservaciones As String, ByVal cestatus As Integer, ByVal caplicaiva As Integer,
                                      ByVal cotros As String, ByVal ccontacto As String, ByVal cdeuda As Double, ByVal cpagado As Double,
                                      ByVal ccompras As Double, ByVal cultimacompra As Double, ByVal cfechainicio As String, ByVal cfechaulcompra As String,
                                      ByVal cfechapago As String, ByVal cidvende As String, ByVal cvende1 As String, ByVal civendefijo As Integer,
                                      ByVal civacio1 As Integer, ByVal civacio2 As Integer, ByVal ciafavor As Double, ByVal cigrupo As Integer,
                                      ByVal ccontribuy As Integer, ByVal cidentifica As Integer, ByVal cjuridic As Integer, ByVal cinterndtas As String,
                                      ByVal ckeyafavor As String) As Boolean
        ' An empty date string is replaced by DateDefault before FechaFormatedYMD formats it, so
        ' each of the three date columns always receives a formatted date; a non-empty value is
        ' passed through unchanged.
        If cfechainicio = "" Then cfechainicio = DateDefault
        If cfechaulcompra = "" Then cfechaulcompra = DateDefault
        If cfechapago = "" Then cfechapago = DateDefault
        ' For each text field, an apostrophe becomes an acute accent "´" before Left cuts it to
        ' the column size, so "O'Neil" is stored as "O´Neil". The Double amounts are turned into
        ' text and any comma becomes a dot, so 1234,5 written with a decimal comma becomes 1234.5
        ' in the SQL. cidvende goes through Val, so text with no leading number inserts 0. cvende1
        ' and ckeyafavor are not cut to a length, and ckeyafavor has its apostrophes removed
        ' rather than replaced.
        Dim Usql As String = "INSERT INTO clientes(crif,cnombre,cdireccion,ccity,cprovince,cddncode,ctelefono," &
            "ccorreo,cobservaciones,cestado,caplicaiva,cotros,ccontacto,cdeuda,cpagado,ccompras,cultimacompra,cfechainicio," &
            "cfechaulcompra,cfechapago,cidvende,cvende1,civendefijo,civacio1,civacio2,ciafavor,cigrupo,ccontribuy,cidentifica,cjuridic" &
            ",cinterndtas,ckeyafavor) values('" & TextoSql(Microsoft.VisualBasic.Left(Replace(crif, "'", "´"), 22)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(cnombre, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(cdireccion, "'", "´"), 200)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(ccity, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(cprovince, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(cddncode, "'", "´"), 3)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(ctelefono, "'", "´"), 120)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(ccorreo, "'", "´"), 100)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(cobservaciones, "'", "´"), 200)) & "'," & cestatus & "," &
                caplicaiva & ",'" & TextoSql(Microsoft.VisualBasic.Left(Replace(cotros, "'", "´"), 100)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(ccontacto, "'", "´"), 100)) & "'," &
                Replace(cdeuda, ",", ".") & "," & Replace(cpagado, ",", ".") & "," & Replace(ccompras, ",", ".") & "," &
                Replace(cultimacompra, ",", ".") & ",'" &
                FechaFormatedYMD(cfechainicio) & "','" & FechaFormatedYMD(cfechaulcompra) & "','" &
                FechaFormatedYMD(cfechapago) & "'," &
                Val(cidvende) & ",'" & TextoSql(Replace(cvende1, "'", "´")) & "'," & civendefijo & "," &
                Replace(civacio1, ",", ".") & "," & civacio2 & "," & PrepararMontosDBLparaDB(ciafavor) & "," & cigrupo & "," &
                ccontribuy & "," & cidentifica & "," & cjuridic & ",'" &
                TextoSql(Left(Replace(cinterndtas, "'", "´"), 255)) & "','" & TextoSql(Replace(ckeyafavor, "'", "")) & "')"
        ' The builder is cleared on both paths. After a queued call it holds only this statement,
        ' so a caller that queues must read AquiCopiasParam before calling the next Crear*
        ' function.
        AquiCopiasParam.Length = 0 'Borro... para preparar la siguiente..
        ' An ilugar of 0 writes now and returns what CrearVarios reports. Any other value, such as
        ' 1, only queues the statement. This insert passes 0 as CrearVarios' second argument,
        ' while the supplier, student and guardian inserts pass 1.
        If ilugar = 0 Then
            'Directo
            If CrearVarios(Usql, 0) Then Return True Else Return False
        Else
            'Cola
            AquiCopiasParam.Append(Usql)
            ' True here only means the statement was stored in AquiCopiasParam, because nothing
            ' has reached the database yet.
            Return True
        End If
    End Function
    'Creando otros conceptos
    Friend Function CrearOtrosConceptos(ByVal ilugar As Single, ByVal scode As String, ByVal sdescribe As String, ByVal sextras As String, ByVal scosto As Double, ByVal sventa1 As Double, ByVal sporc1 As Double, ByVal siva As Integer) As Boolean
        ' The code is cut to 15 characters, and cost, sale price and percentage are formatted by
        ' PrepararMontosDBLparaDB. The last two columns, ssalidasx and stotalsalidas, are always
        ' inserted as 0 for a new row.
        Dim Usql As String = "INSERT INTO servicios(scode,sdescribe,sextras,scosto,sventa1,sporc1,siva,ssalidasx,stotalsalidas) values('" & TextoSql(Microsoft.VisualBasic.Left(Replace(scode, "'", "´"), 15)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(sdescribe, "'", "´"), 200)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(sextras, "'", "´"), 100)) & "'," &
                PrepararMontosDBLparaDB(scosto) & "," &
                PrepararMontosDBLparaDB(sventa1) & "," &
                PrepararMontosDBLparaDB(sporc1) & "," &
                siva & "," & 0 & "," & 0 & ")" '0 for salidasx 'And stotalsals 0
        AquiCopiasParam.Length = 0 'Borro... para preparar la siguiente..
        ' Follows the same direct-or-queue rule as the customer insert and passes 0 to
        ' CrearVarios.
        If ilugar = 0 Then
            'Directo
            If CrearVarios(Usql, 0) Then Return True Else Return False
        Else
            'Cola
            AquiCopiasParam.Append(Usql)
            Return True
        End If
    End Function

    Friend Function CrearProveedorNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String, ByVal cobserva As String, ByVal cdireccion As String, ByVal ctelefono As String, ByVal ccorreo As String, ByVal ccorreo1 As String, ByVal cvendedor As String, ByVal cpaginaweb As String, ByVal ctabank1 As String, ByVal ctabank2 As String, ByVal cnbank1 As String, ByVal cnbank2 As String, ByVal cotros As String, ByVal cvarios As String, ByVal cinternalcode As Integer, ByVal cmontotaxret As Double, ByVal Sdaycredit As Short, ByVal Sfrecvisit As Short, ByVal Sfrecdesp As Short, ByVal Slasdateped As String, ByVal Sfreemain As Integer) As Boolean
        ' The VALUES order puts ctelefono before cdireccion to match the column list, which
        ' differs from the parameter order. The four ssaldo columns are fixed at 0. Slasdateped
        ' goes straight to FechaFormatedYMD, with no DateDefault substitution for an empty string
        ' as in the customer insert.
        Dim Usql As String = "INSERT INTO proveedores(srif,snombre,sobserva,stelefono,sdireccion,scorreo,scorreo1,svendedor,spaginaweb,scuenta1,scuenta2,sbanco1,sbanco2,otros,svarios,ssaldo,ssaldoa,ssaldob,ssaldoc,scodeint,smontorettax,sdaycredit,sfrecvisit,sfrecdesp,slasdateped,sfreemain) values('" & TextoSql(Microsoft.VisualBasic.Left(Replace(crif, "'", "´"), 22)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cnombre, "'", "´"), 140)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cobserva, "'", "´"), 200)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(ctelefono, "'", "´"), 120)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cdireccion, "'", "´"), 200)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(ccorreo, "'", "´"), 100)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(ccorreo1, "'", "´"), 100)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cvendedor, "'", "´"), 100)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cpaginaweb, "'", "´"), 100)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(ctabank1, "'", "´"), 22)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(ctabank2, "'", "´"), 22)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cnbank1, "'", "´"), 70)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cnbank2, "'", "´"), 70)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cotros, "'", "´"), 70)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(cvarios, "'", "´"), 100)) & "',0,0,0,0," &
            cinternalcode & "," & PrepararMontosDBLparaDB(cmontotaxret) & "," &
            Sdaycredit & "," & Sfrecvisit & "," & Sfrecdesp & ",'" & FechaFormatedYMD(Slasdateped) & "'," & Sfreemain & ")"
        '+1, 'para la CrearOrder creando una nueva OC ó RC, del CreMore si no existe, del ImportarXML Compras
        AquiCopiasParam.Length = 0 'Borro... para preparar la siguiente..
        ' ilugar 0 runs the insert through CrearVarios with 1 as its second argument; any other
        ' value queues it in AquiCopiasParam.
        If ilugar = 0 Then
            'Directo
            If CrearVarios(Usql, 1) Then Return True Else Return False
        Else
            'Cola
            AquiCopiasParam.Append(Usql)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Removes line feeds, carriage returns, ChrW(2) and apostrophes completely instead of swapping
    ''' them for another character. Each removal is independent of the others, so "a'b" followed by
    ''' CR LF comes back as "ab".
    ''' </summary>
    Friend Function LimpiarCaracterStrangeSTR(ByVal Nclear As String) As String
        Nclear = Replace(Nclear, vbLf, "")
        Nclear = Replace(Nclear, vbCr, "")
        Nclear = Replace(Nclear, ChrW(2), "")
        Nclear = Replace(Nclear, "'", "")
        Return Nclear
    End Function

    ''' <summary>
    ''' If(valor, "") turns Nothing into an empty string before MySqlHelper.EscapeString escapes
    ''' characters such as backslashes and quotes for a MySQL string literal. Callers cut the text
    ''' with Left before this call, so escaping can make the literal longer than the cut. For
    ''' example, the 4-character value C:\x appears as C:\\x in the SQL but is still stored as 4
    ''' characters.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function


    'ESCOLARESSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSS
    ' COLEGIOSSSSSSSSS
    Friend Function CrearNuevoAlumno(ByVal Ilugar As Single, ByVal Anombre As String, ByVal Arif As String, ByVal Adir As String, ByVal Atel As String,
                                     ByVal Aemail As String, ByVal Aobserva As String, ByVal Avacio As Integer, ByVal Afac1 As Integer,
                                     ByVal Apr1 As Integer, ByVal Apr2 As Integer, ByVal aotro As String, ByVal aeni As Integer, ByVal Aprnombre1 As String, ByVal Aprc1 As String,
                                     ByVal aprnombre2 As String, ByVal aprc2 As String, ByVal acurso As String, ByVal atime As Integer, ByVal arrif As String,
                                     ByVal Afechanac As String, ByVal aalergic As String, ByVal Ablood As Short, ByVal Asexo As Short,
                                     ByVal Anacionalidad As String, ByVal Alugarnac As String) As Boolean
        ' The SQL literal spans several source lines, so the statement contains line breaks and
        ' indentation, which MySQL reads as whitespace. The ID has hyphens, dots and apostrophes
        ' removed before it is cut to 20 characters, so "V-12.345.678" is stored as "V12345678".
        ' acurso goes through Val, so "3A" inserts 3. Columns not fed by parameters get literal
        ' empty strings or zeros.
        Dim Usql As String = "INSERT INTO alumnos(anombre,arif,adir,atel,aemail,
        agrado,aidaula,aseccion,aprofesor,aperiodo,aoberva,adetpago,adeudainicial,
        apagado,atotald,amensual,aabono,aajuste,areserva,avacio,afac1,apr1,apr2,aotro,aeni,
        aprnombre1,aprc1,aprnombre2,aprc2,acurso,atime,arrif,afechanac,aalergic,ablood,asexo,
        anacionalidad,alugarnac,aafavor,aafavor1,aastatus) values('" & TextoSql(Microsoft.VisualBasic.Left(Replace(Anombre, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Replace(Replace(Arif, "-", ""), ".", ""), "'", ""), 20)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Adir, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Atel, "'", "´"), 120)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Aemail, "'", "´"), 100)) & "','','','','','','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Aobserva, "'", "´"), 150)) & "','',0,
        0,0,0,0,0,0," & Avacio & "," & Afac1 & "," & Apr1 & "," & Apr2 & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(aotro, "'", "´"), 15)) & "'," & aeni & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Aprnombre1, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Aprc1, "'", "´"), 22)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(aprnombre2, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(aprc2, "'", "´"), 22)) & "'," & Val(acurso) & "," & atime & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(arrif, "'", "´"), 22)) & "','" &
                FechaFormatedYMD(Afechanac) & "','" & TextoSql(Microsoft.VisualBasic.Left(Replace(aalergic, "'", "´"), 50)) & "'," &
                Ablood & "," & Asexo & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(Anacionalidad, "'", "´"), 70)) & "','" & TextoSql(Microsoft.VisualBasic.Left(Replace(Alugarnac, "'", "´"), 70)) & "',0,0,0);"
        AquiCopiasParam.Length = 0 'Borro... para preparar la siguiente..
        ' Follows the same direct-or-queue rule, passing 1 to CrearVarios when ilugar is 0.
        If Ilugar = 0 Then
            'Directo
            If CrearVarios(Usql, 1) Then Return True Else Return False
        Else
            'Cola
            AquiCopiasParam.Append(Usql)
            Return True
        End If
    End Function

    Friend Function CrearRepresentantesNew(ByVal ilugar As Single, ByVal rnombre As String, ByVal rrif As String, ByVal robserva As String, ByVal rdir As String, ByVal rtel As String, ByVal remail As String, ByVal rprc As String, ByVal afac1 As Integer, ByVal afac2 As Integer, ByVal rsexo As Short, ByVal rnacionalidad As String, ByVal rcivil As Short, ByVal rprofesion As String, ByVal rlugar As String, ByVal rworkaddres As String, ByVal rcargo As String, ByVal rreligion As String, ByVal rppal As Short, ByVal rdetailsmore As String, ByVal rdatenac As String, ByVal rotr1 As Integer) As Boolean
        ' robserva, rprc and most descriptive fields are cut to 50 characters, while names and
        ' address are cut to 150. rdatenac is formatted by FechaFormatedYMD with no substitution
        ' for an empty value.
        Dim Usql As String = "INSERT INTO representantes(rnombre,rrif,robserva,rdir,rtel,remail,rprc,afac1,afac2,rsexo,rnacionalidad,rcivil,rprofesion,rlugar,rworkaddres,rcargo,rreligion,rppal,rdetailsmore,rdatenac,rotr1) values('" & TextoSql(Microsoft.VisualBasic.Left(Replace(rnombre, "'", "´"), 150)) & "','" &
            TextoSql(Microsoft.VisualBasic.Left(Replace(rrif, "'", "´"), 22)) & "','" & TextoSql(Microsoft.VisualBasic.Left(Replace(robserva, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rdir, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rtel, "'", "´"), 120)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(remail, "'", "´"), 100)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rprc, "'", "´"), 50)) & "'," &
                afac1 & "," & afac2 & "," & rsexo & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rnacionalidad, "'", "´"), 50)) & "'," & rcivil & ",'" & TextoSql(Microsoft.VisualBasic.Left(Replace(rprofesion, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rlugar, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rworkaddres, "'", "´"), 100)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rcargo, "'", "´"), 50)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rreligion, "'", "´"), 50)) & "'," & rppal & ",'" &
                TextoSql(Microsoft.VisualBasic.Left(Replace(rdetailsmore, "'", "´"), 100)) & "','" & FechaFormatedYMD(rdatenac) & "'," & rotr1 & ");"
        AquiCopiasParam.Length = 0 'Borro... para preparar la siguiente..
        ' ilugar 0 runs the statement through CrearVarios with 1 as its second argument; any other
        ' value queues it.
        If ilugar = 0 Then
            'Directo
            If CrearVarios(Usql, 1) Then Return True Else Return False
        Else
            'Cola
            AquiCopiasParam.Append(Usql)
            Return True
        End If
    End Function

    'En uso solo para ImportarXML, AddMore, AddPaymentsOutdeCxP
    Friend Function CrearOrdenesOCandMore(ByVal itiopo As Short, ByVal lcodigo As Integer,
                                      ByVal odate As String, ByVal oidprov As Integer, ByVal orifprov As String, ByVal onombreprov As String,
                                      ByVal omoneda As Short, ByVal ostatus As Short, ByVal oidea As Integer) As Short
        ' The supplier ID and name have apostrophes removed and are not cut to any length. lcodigo
        ' is written to the oidlist column.
        Dim Usql As String = "INSERT INTO ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) VALUES(" & itiopo & "," &
            lcodigo & ",'" & FechaFormatedYMD(odate) & "'," & oidprov & ",'" & TextoSql(Replace(orifprov, "'", "")) & "','" &
            TextoSql(Replace(onombreprov, "'", "")) & "'," & omoneda & "," & ostatus & "," & oidea & ");"
        ' This function never touches AquiCopiasParam and always writes directly. It reports
        ' success as the Short value 1 and failure as 0 instead of a Boolean.
        If CrearVarios(Usql, 1) Then Return 1 Else Return 0
    End Function

    ''' <summary>
    ''' The nested checks must pass in order: database version, then setup values, then opening the
    ''' local connection. A failure in either check reaches End, which stops the whole application,
    ''' so every later step assumes settings and a local connection are available.
    ''' </summary>
    Friend Sub ReinicioEmpresa()
        'NumerICO X7D's
        If VerificarVerDB() Then
            'Cargando Parem
            If CargarSetupValues() Then
                'Open DBLocal Connection
                Call Conf_Local_OPEN()
            Else
                End
            End If
        Else
            End
        End If
        ' Once the connection is open, the main form is refreshed and its panel, menu, status
        ' strip and toolbar take the configured MyColorDordaBex colour.
        Main.UpdateHeres()
        Main.Panel1.BackColor = MyColorDordaBex
        Main.MainMenu1.BackColor = MyColorDordaBex
        Main.stup1.BackColor = MyColorDordaBex
        Main.ToolStrip1.BackColor = MyColorDordaBex
        MyFondoImagen()
        DisplayLCD(" Ver. 1.0.58", SoftName)
        MyFondoImagen()

        DisplayLCD(" Ver. 1.0.58", SoftName)
        ' If RutaMysqlS ends with the 7 characters "\MySQL\", it is extended with whatever
        ' ApropiateMysqlVersions returns beyond the current length. For a 23-character path, Mid
        ' starts at position 24, so a returned path of that folder plus "Sub\" appends "Sub\". If
        ' the returned path is not longer, Mid yields an empty string and nothing is appended.
        If Strings.Right(RutaMysqlS.ToString(), 7) = "\MySQL\" Then
            RutaMysqlS.Append(Mid(ApropiateMysqlVersions(RutaMysqlS.ToString()), RutaMysqlS.Length + 1))
        End If
        'Visualizar todos los menús TOP al 100%
        HideLMenus(False)
        ' The path and network permission check decides whether menus are unlocked.
        ' VerificarModulos runs only when the check succeeds.
        If VerificarPermisosdeRutasyRed() Then
            'Desbloqueando si estuviese algún menú,  desabled for util here
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If
        ' The fiscal printer is started only when ImpFact begins with the 16 characters "Impresora
        ' Fiscal". Pfiscal records which branch ran so later code can tell whether a fiscal
        ' printer is in use.
        If Strings.Left(ImpFact.ToString(), 16) = "Impresora Fiscal" Then
            'Inicio Impresora Fiscal
            Dim upf As New Fiscales

            ' The Fiscales instance is local, so only the effect of Set_IniciaPF on the printer
            ' setting named by ImpFact remains after this method.
            upf.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        Else
            Pfiscal = False
        End If
        ' The confirmation message appears only when WhereIam is set, and its title shows the
        ' server name from Ser_localHost.
        If WhereIam Then MsgBox("¡Conectado Satisfactoriamente con Servidor Remoto!", vbInformation, "Servidor: " & Ser_localHost)
        Call Cobremos()
        ' Per-shift operator and station names and the temporary user are reset, so no values from
        ' a previous session carry over into the reloaded company.
        OperadorDiariodeTurno = "" : EstacionDiarioTurno = ""
        UsuarioEnMemoriaTemporal = "" 'solo para guardar donde consigue
        ' The Windows user name is stored only when NroInstancias is non-zero; otherwise
        ' UsuarioWin is left empty.
        If NroInstancias Then UsuarioWin = Environment.UserName.ToString Else UsuarioWin = ""
        ' Revision Parametros Maquina
        Dim upd As New ParamOnlyDordaBex
        ' The machine parameter check runs against the company ID in RifEmpresa. The menu caption
        ' shows the about text on success and the activation prompt otherwise.
        If upd.YesIniciarParamDataD3All(RifEmpresa.ToString, True) Then
            Main.mnuactivarSofware.Text = "Acerca de.."
        Else
            Main.mnuactivarSofware.Text = "Activar Programa"
        End If
        ElprotoMilaloncito()
        SetMsgMainTitle()
        Main.IniciaFlagData()
        ' Developer mode shows a warning and sets Main.Text. Because this assignment comes after
        ' SetMsgMainTitle and the other calls in this method, none of them can overwrite it.
        If ModoDeveloper Then
            MsgBox("¡Modo Desarrollador Activado!", vbExclamation, "Programa en Modo de Pruebas")
            Main.Text = "Sistemas DordaBex - Colegios  Ver.  1.0.58  Modo Desarrollador Activado  "
        End If
    End Sub

End Module

' Holds the program's shared state as module-level constants and fields, and loads part of it at
' startup from a configuration file. LeerInicio reads that file under RutaLocal, picks one
' configuration block and hands its fields to AsiggDats, which fills the path builders, database
' name, company folder, flags and database credentials that other code reads. A_pag builds its
' file path from RutaMain and EmpFolder, so it gives the intended file only after LeerInicio has
' run. The date helpers convert date text between layouts. Working_Local and Working_StNetworks
' test whether a folder is writable by creating and deleting a probe file.
Imports System.Text
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE
Imports zxing
Imports zxing.common
Imports zxing.datamatrix
Imports zxing.qrcode
Imports System.Web.Script.Serialization
Imports System.Web
Imports System.IO.Ports

Partial Module ModMain
    ''' <summary>
    ''' ANSI entry point of the Windows volume-information API, bound through a Declare statement.
    ''' </summary>
    Declare Function GetVolumeInformation Lib "kernel32" Alias _
   "GetVolumeInformationA" (ByVal lpRootPathName As String, _
   ByVal pVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, _
   ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, _
   ByVal lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As _
   String, ByVal nFileSystemNameSize As Long) As Long
    Friend Const MyOwnCode As String = "1"
    Friend Const SoftName As String = "Sistemas DordaBex - Colegios "
    Friend Const MyDBersion As Short = 93
    Friend Const Publicity As String = " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com"
    Friend Const Lomasnuevo As String = "http://www.dordabex.com/ve/productos/colegios_/last_modified.php"
    Friend Const NUnlookey As String = "<UNLOCK_KEY>"
    Friend Const DateDefault As String = "1999-01-01"
    Friend Const Tidentifica As String = "Institución"
    Friend Const TnFold As String = "Base"
    Friend Const TnDaBas As String = "G3_CBASE"
    ''' <summary>
    ''' Relative path under the user's data folder.
    ''' </summary>
    Friend Const TnExplico As String = "\Sistemas DordaBex\DordaBex Colegios\"
    ''' <summary>
    ''' Path of the configuration file that LeerInicio reads, relative to RutaLocal, which must end
    ''' with a backslash.
    ''' </summary>
    Friend Const Tnfileinfo As String = "Center\eLoad.ini"
    Friend Const MyDBersionLastUpdate As Short = 20
    Friend WhereIam As Boolean
    Friend Const dataBback As String = "2.sql"
    Friend Code As Integer
    Friend Ltrue As Boolean
    Friend LdemoX As Byte
    Friend UsarBiometricFingerKey As Integer

    ''' <summary>
    ''' Nmayor, Nminor and Nmrev together give the version text "1.0.58", the same value as
    ''' localVert; Working_StNetworks uses it to name its probe file.
    ''' </summary>
    Friend Const Nmayor As String = "1"
    Friend Const Nminor As String = "0"
    Friend Const Nmrev As String = "58"
    Friend Const Nmdate As String = "04JN25"
    Friend Const localVert As String = "1.0.58"
    Friend Const Tasaiva1Const As Double = 16.0
    Friend Const Tasaiva2Const As Double = 8.0
    Friend Const Tasaiva3Const As Double = 31.0
    Friend Pfiscal As Boolean
    Friend PFNerror As Boolean
    Friend lAZz As String
    Friend Fis1 As Boolean
    Friend Fis2 As Boolean
    Friend Fis3 As Boolean
    Friend Fis4 As Boolean
    Friend Fis5 As Boolean
    Friend Fis8 As Boolean
    Friend SIcodigobarra As Boolean
    Friend SItipCodBar As Integer
    Friend lremotaBool As Boolean
    Friend NcopiasFacturasAlterna As Integer
    Friend ModVpos As Integer
    Friend ncopias1 As Integer
    Friend ncopias2 As Integer
    Friend ncopiasRemote As Integer
    Friend TipMone1 As Short
    Friend TipMone2 As Short
    Friend TipMone3 As Short
    Friend TipMone4 As Short
    Friend TipMone5 As Short
    Friend Vmonexa1 As Double
    Friend Vmonexa2 As Double
    Friend Vmonexa3 As Double
    Friend Vmonexa4 As Double
    Friend Vmonexa5 As Double
    Friend Vmonexb1 As Double
    Friend Vmonexb2 As Double
    Friend Vmonexb3 As Double
    Friend Vmonexb4 As Double
    Friend Vmonexb5 As Double
    Friend VMaxsaldo1 As Double
    Friend VMaxsaldo2 As Double
    Friend VcolSeguro As Double
    Friend VcolPadres As Double
    Friend VcolOtros As Double
    Friend VcurKit As Double
    Friend VcurOtros As Double
    Friend MyCodeCountry As Short ' codigo de simular el pais 418COlombia-862Venezuela
    Friend MyContribuyentE As Short
    Friend IsContribuyente As Boolean
    Friend IsAgenteRetIva As Boolean
    Friend ModoColegio As Short
    Friend PeriodoIniciaEn As Short
    Friend MonedaProcesos As Short
    Friend OperaOEquipocc As Short
    Friend SobreGiroMax As Short
    Friend CuentasEnDivisasShort As Short
    Friend Iva1 As Double
    Friend Iva2 As Double
    Friend Iva3 As Double
    Friend Unidadtributaria As Double
    Friend max_des As Double
    Friend MeRetienenIVA As Double
    Friend DevAceptada As Boolean
    Friend SinEx As Boolean
    Friend PredBs2 As Boolean
    Friend EnvMail As Boolean
    Friend EnvMail1 As Boolean
    Friend EnvMail2 As Boolean
    Friend Max_ReC As Boolean
    Friend NoBiometricHere As Boolean
    Friend OperaStar As Boolean
    Friend prohibirfact As Boolean
    Friend claveendday As Boolean
    Friend claveBeginDay As Boolean
    Friend exigecontrolN As Boolean
    Friend PagoProfxCurso As Boolean
    Friend WhitOutSafe As Boolean
    Friend PeriodosSimultaneos As Boolean
    Friend UsingDigInvoice As Boolean
    Friend PvpEnOtraMOneda As Boolean
    Friend KeepPortFPOpen As Boolean
    Friend NotAliniciar As Boolean
    Friend KeyVueltoCambio As Boolean
    Friend PermiteSMS As Boolean
    Friend ExigirRefrenciaINDocs As Boolean
    Friend SopDeclneNot As Boolean = False
    Friend SoyFacturadorPOSCaja As Byte = 1
    Friend LoclAllSystesms As Boolean = False
    Friend DecTot As Short
    Friend HRespA As Boolean
    Friend NFacturaGeneral As String
    Friend NCreditoGeneral As String
    Friend NGuiaDespacho As String
    Friend NNotadeEntrega As String
    Friend NDebitogeneral As String
    Friend NControlft As String
    Friend NreciboX As String
    Friend SerieNroUniqueA As String
    Friend SerieNroUniqueB As String

    ''' <summary>
    ''' Default database host and root credentials; AsiggDats replaces the host every time, but
    ''' replaces the credentials only when the configuration block supplies both a user and a
    ''' password.
    ''' </summary>
    Friend ModoDeveloper As Boolean = False
    Friend Ser_localHost As String = "localhost"
    Friend UserDordaBexRoot As String = "root_g3c_01"
    Friend PassDordaBexRoot As String = "<DB_PASSWORD>"
    Friend ModoRobot As Byte = 0

    ''' <summary>
    ''' Path builders are shared across the program and are reset with Length = 0 before refilling,
    ''' so existing references to the same objects see the new values.
    ''' </summary>
    Friend RutaMain As New StringBuilder
    Friend RoutInCloud As New StringBuilder
    Friend RutaLocal As New StringBuilder
    Friend RutaBackup As New StringBuilder
    Friend RutaMysqlS As New StringBuilder

    ''' <summary>
    ''' Default company folder and database name; AsiggDats rebuilds both from the chosen
    ''' configuration block.
    ''' </summary>
    Friend EmpFolder As String = "Base\"
    Friend DBGlobal As String = "G3_CBASE"
    Friend NroInstancias As Boolean = False
    Friend eDec As Boolean
    Friend YoSoy As String = ""
    Friend UsuarioWin As String = ""
    Friend UsuarioEnMemoriaTemporal As String = ""
    Friend Quien_es As String = ""

    Friend OperadorDiariodeTurno As String = ""
    Friend EstacionDiarioTurno As String = ""
    Friend Quien_esDiarioOper As String = ""

    Friend toton As Boolean = False
    Friend NombreEquipoDEfaultLocal As String = ""
    ''' <summary>
    ''' Fiscal printer driver objects are created when the module is first used, before any
    ''' configuration is read.
    ''' </summary>
    Friend Impr_thfka As New Tfhka
    Friend PuertoFiscalPrinter As SerialPort = Nothing
    Friend Dfiscal As New DFiscalCOM.DFiscalCOMClass
    Friend DTPDfiscal As New DTPDFiscalCOM.DTPDFiscalCOMClass
    Friend NdataPrintIPFollow As New StringBuilder
    Friend SerialMaquinaN As New StringBuilder
    Friend Pfdate As New StringBuilder
    Friend pftime As New StringBuilder
    Friend Hoyes As New StringBuilder
    Friend AhoraEs As New StringBuilder
    Friend Now_periodo As New StringBuilder
    Friend CodigoCountryMain As Integer = 862

    Friend PFpuerto As New StringBuilder
    Friend GavPuerto As New StringBuilder
    Friend GavTipo As New StringBuilder
    Friend DisPuerto As New StringBuilder
    Friend DisTipo As New StringBuilder
    Friend ImpFact As New StringBuilder
    Friend ImpPres As New StringBuilder
    Friend ImpNpre As New StringBuilder
    Friend ImpReci As New StringBuilder

    Friend LTipoFactuRemoto As New StringBuilder
    Friend limpreremota As New StringBuilder
    Friend ImpFactAlternative As New StringBuilder
    Friend tipoFactAlternative As New StringBuilder
    Friend PFpuertoAlterno As New StringBuilder
    Friend NdataPrintIPFollowAlterna As New StringBuilder
    Friend ParamEmailSends As New StringBuilder
    Friend NombreCajaLocal As New StringBuilder
    Friend NMerchantParam As New StringBuilder
    Friend Ndatamerchant As New StringBuilder

    Friend tipoFact As New StringBuilder
    Friend tipoRemo As New StringBuilder
    Friend tipoRecibo As New StringBuilder
    Friend TipoOrdenCompra As New StringBuilder

    Friend NombreEmpresa As New StringBuilder
    Friend RifEmpresa As New StringBuilder
    Friend DirEmpresa As New StringBuilder
    Friend TelEmpresa As New StringBuilder

    Friend mensajeOtro As New StringBuilder
    Friend MensajeEnFacturayNotas As New StringBuilder
    Friend mensajePre As New StringBuilder
    Friend MensajeInAlldocsFiscales As New StringBuilder
    Friend MensajeINAlldocs As New StringBuilder

    Friend fantasia As New StringBuilder
    Friend FisMsgDynamic As New StringBuilder
    Friend FraudeRif As New StringBuilder

    Friend NPremisE As New StringBuilder
    Friend idpais As New StringBuilder
    Friend IVApais As New StringBuilder
    Friend NombrePais As New StringBuilder
    Friend MoneSimb As New StringBuilder
    '-------------- Llaves diferentes
    Friend DocSTR As New StringBuilder
    Friend ClienteSTR As New StringBuilder
    Friend PalabraBase As New StringBuilder

    Friend Mone As New StringBuilder
    Friend Monex1 As New StringBuilder
    Friend Monex2 As New StringBuilder
    Friend Monex3 As New StringBuilder
    Friend Monex4 As New StringBuilder
    Friend Monex5 As New StringBuilder
    Friend NBackTimeComp As Byte = 17
    Friend NBackYesHere1 As Boolean = True
    Friend NBackFullYesHere1 As Boolean = True

    Friend HuellasTipo As New StringBuilder

    Friend continuar As Boolean = False
    Friend eTemporal_Data As New StringBuilder
    Friend MyColorDordaBex As Color = Color.Indigo
    Private AquiCopiasParam As New StringBuilder
    Friend DFactureAnswerSTR As New StringBuilder

    ''' <summary>
    ''' Returns False when the configuration file cannot be read; when the file is missing, Exit
    ''' Function also returns the default False. Otherwise it returns True, even if no block had
    ''' enough fields to be applied.
    ''' </summary>
    Friend Function LeerInicio() As Boolean
        Dim RutaRalInic_ As String = RutaLocal.ToString & Tnfileinfo
        If My.Computer.FileSystem.FileExists(RutaRalInic_) = True Then
        Else
            Exit Function
        End If
        Dim CamposVacios, lRA As String
        Dim arr3Z As String()
        Dim i As Integer
        Dim TextoIni As New StringBuilder
        TextoIni.Length = 0
        Try
            ' Comment lines starting with "//" and blank lines are skipped. A "[/EMP]" line closes
            ' a block. Every other line loses its first character and gets "/~/" appended as a
            ' field separator.
            FileOpen(1, RutaRalInic_, OpenMode.Input)
            Do While EOF(1) = False
                lRA = Trim$(LineInput(1))
                If Left(lRA, 2) = "//" Then
                ElseIf lRA = "" Then
                Else
                    If lRA = "[/EMP]" Then
                        TextoIni.Append(lRA)
                    Else
                        TextoIni.Append(Mid(lRA, 2) & "/~/")
                    End If
                End If
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
        Dim arr_ As String()
        ' Splitting on "[/EMP]" leaves the text after the last terminator as the final element.
        ' The loop stops one short of it, so only closed blocks can be selected.
        arr_ = Split(Trim(TextoIni.ToString), "[/EMP]")
        Dim MyActiva As Integer = 0
        For i = 0 To UBound(arr_) - 1
            If Trim(arr_(i)) = "" Then
            Else
                Dim ArrIn1 As String()
                ArrIn1 = Split(arr_(i), "/~/")
                ' A block with at least 14 field lines has UBound of 14 or more, since the
                ' trailing separator adds an empty element. Among those blocks, the last one whose
                ' field 9 reads PREF=1 wins. If none does, MyActiva stays 0 and the first block is
                ' used.
                If UBound(ArrIn1) > 13 Then
                    If Val(Replace(ArrIn1(9), "PREF=", "")) = 1.0 Then MyActiva = i
                End If
            End If
        Next
        Dim MyCheck As New Correo
        ' Padding with two empty fields lets a 14-line block pass the UBound > 15 check. In that
        ' case indices 14 to 16 come from the padding, so the PDFRE value is empty. Field 0 is
        ' never read.
        CamposVacios = "/~//~/"
        arr3Z = Split(arr_(MyActiva) & CamposVacios, "/~/")
        If UBound(arr3Z) > 15 Then
            ' Each value is taken by stripping its key prefix; the database password, root user
            ' and root password are decrypted with Correo.DesEncriptarCadena before assignment.
            AsiggDats(Replace(arr3Z(1), "NAME=", ""), Replace(arr3Z(3), "SERVER=", ""), Replace(arr3Z(4), "DBASE=", ""),
                   Replace(arr3Z(10), "PATH4=", ""), MyCheck.DesEncriptarCadena(Replace(arr3Z(5), "PASSDB=", "")),
                   Replace(arr3Z(6), "PATH1=", ""), Replace(arr3Z(11), "PATH5=", ""), Replace(arr3Z(7), "PATH2=", ""),
                   Replace(arr3Z(8), "PATH3=", ""), Replace(arr3Z(12), "PATH6=", ""), CType(Val(Replace(arr3Z(13), "TASK=", "")), Short),
                   CType(Val(Replace(arr3Z(2), "TYPE=", "")), Short),
                   MyCheck.DesEncriptarCadena(Replace(arr3Z(14), "UDBMN=", "")),
                   MyCheck.DesEncriptarCadena(Replace(arr3Z(15), "PSDBM=", "")),
                   Replace(arr3Z(16), "PDFRE=", "")
                   )
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies one configuration block into module state; it has no return value and no error path
    ''' of its own.
    ''' </summary>
    Private Sub AsiggDats(ByVal Nfantasi1 As String, ByVal Nserver1 As String, ByVal Ndb1 As String, ByVal Nnumdb1 As String,
                          ByVal Npass1 As String, ByVal NrMain As String, ByVal NrmainFolerNUm As String, ByVal Nrbackup1 As String, ByVal Nrmsyql1 As String,
                          ByVal Nrcloudd1 As String,
                          ByVal Nmtask1 As Short, ByVal Nwhereser1 As Short, Nusermain As String, NpassMain As String, Nfreenow As String)
        fantasia.Length = 0
        fantasia.Append(Nfantasi1)
        Ser_localHost = Nserver1
        ' The database name joins DBASE and PATH4. Likewise EmpFolder joins "Base" and PATH5, so
        ' PATH5 = "3" gives "Base3\".
        DBGlobal = Ndb1 & Nnumdb1
        RutaMain.Length = 0
        RutaMain.Append(NrMain)
        RutaBackup.Length = 0
        RutaBackup.Append(Nrbackup1)
        RutaMysqlS.Length = 0
        RutaMysqlS.Append(Nrmsyql1)
        RoutInCloud.Length = 0
        RoutInCloud.Append(Nrcloudd1)
        EmpFolder = TnFold & NrmainFolerNUm & "\"
        NroInstancias = False
        If Nmtask1 > 0 Then NroInstancias = True
        ' TASK above 0 sets NroInstancias. TYPE = 2 is the only value that sets WhereIam.
        If Nwhereser1 = 2 Then WhereIam = True Else WhereIam = False
        ' Other code appends file names directly to these paths, so each must end with "\". The
        ' cloud path gets one only when it is non-empty, so an empty cloud path stays empty.
        If Right(RutaMain.ToString, 1) <> "\" Then RutaMain.Append("\")
        If Right(RutaBackup.ToString, 1) <> "\" Then RutaBackup.Append("\")
        If Right(RutaMysqlS.ToString, 1) <> "\" Then RutaMysqlS.Append("\")
        If RoutInCloud.ToString <> "" And Right(RoutInCloud.ToString, 1) <> "\" Then RoutInCloud.Append("\")
        If Nusermain <> "" And NpassMain <> "" Then
            UserDordaBexRoot = Nusermain
            PassDordaBexRoot = NpassMain
        End If
        ' Whichever credentials are in force are also copied into UserD3xDRoot and PassD3xDRoot.
        UserD3xDRoot = UserDordaBexRoot : PassD3xDRoot = PassDordaBexRoot
    End Sub

    ''' <summary>
    ''' Looks up a payment line for one month in a client's per-period file named "Ip" + identifier
    ''' + period + ".asx" under the company's Clientes folder.
    ''' </summary>
    Friend Function A_pag(ByVal laIdenti As String, ByVal laperioda As String, ByVal CodigoMes As String, ByVal dedonde As Integer) As String
        Dim arrpago(5) As String
        Try
            Dim lineaq, Detallepagos As String
            Detallepagos = ""
            FileOpen(1, RutaMain.ToString & EmpFolder & "Clientes\Ip" & laIdenti & laperioda & ".asx", OpenMode.Input)
            Dim TocaCrip As New Correo
            ' Each line is decrypted separately. A line matches when its first two characters
            ' equal CodigoMes, and a later match overwrites an earlier one. For example,
            ' "03|x|150.00|A-12" with CodigoMes "03" yields "150.00", a line break, then
            ' "DOCUMENTO # A-12".
            Do While EOF(1) = False
                lineaq = LineInput(1)
                Detallepagos = TocaCrip.DesEncriptarCadena(lineaq)
                If Left(Detallepagos, 2) = CodigoMes Then
                    arrpago = Split(Detallepagos, "|")
                End If
            Loop
            FileClose(1)
            ' With no matching line the array elements stay Nothing, which VB compares as equal to
            ' "", so the result is empty. A missing file or a matched line with fewer than four
            ' fields also returns "" through the Catch.
            If arrpago(2) <> "" Then
                A_pag = arrpago(2) & vbCrLf & "DOCUMENTO # " & arrpago(3)
            Else
                A_pag = ""
            End If
        Catch
            FileClose(1)
            A_pag = ""
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Parses with CType, which follows the current culture, and returns year-month-day with month
    ''' and day padded to two digits. Text that does not parse is returned unchanged.
    ''' </summary>
    Friend Function FechaFormatedYMD(ByVal nfecha As String) As String
        Try
            Dim lafechaRe As Date = CType(nfecha, Date)
            FechaFormatedYMD = lafechaRe.Year & "-" & Format(lafechaRe.Month, "00") & "-" & Format(lafechaRe.Day, "00")
        Catch ex As Exception
            FechaFormatedYMD = nfecha
        End Try
    End Function

    ''' <summary>
    ''' The day/month order of the result depends on what EF_fechas returns for the fixed probe
    ''' date. For "2025-03-07" the result is "03/07/2025" when it returns True, otherwise
    ''' "07/03/2025". Unparseable input is returned unchanged.
    ''' </summary>
    Friend Function FechaFormatedCustomFromYMD(ByVal nfecha As String) As String
        Try
            Dim lafechaRe As Date = CType(nfecha, Date)  '2025-01-01 
            Dim elmes As String = Format(lafechaRe.Month, "00")
            Dim eldia As String = Format(lafechaRe.Day, "00")
            Dim elano As String = Format(lafechaRe.Year, "0000")
            Dim smartD As String = "/"
            If EF_fechas("28/01/2013") = True Then
                FechaFormatedCustomFromYMD = elmes & smartD & eldia & smartD & elano
            Else
                FechaFormatedCustomFromYMD = eldia & smartD & elmes & smartD & elano
            End If
        Catch ex As Exception
            FechaFormatedCustomFromYMD = nfecha
        End Try
    End Function

    ''' <summary>
    ''' Text that IsDate already accepts is returned as is. Otherwise dashes become slashes and the
    ''' parts keep their order, with the first part treated as the day.
    ''' </summary>
    Friend Function FechaFormatedFixStrToDate(ByVal nfecha As String) As String
        Dim definitiva As String = nfecha
        If IsDate(nfecha) = True Then
            Return definitiva
        End If
        Try
            ' The appended "/" gives the split at least two elements. Input such as "abc" becomes
            ' ["abc", ""], so reading the third part throws and the result falls back to the date
            ' shown in Main.LblFecaja.
            nfecha = Replace(nfecha & "/", "-", "/")
            Dim laRealDate As String() = Split(nfecha, "/")
            If UBound(laRealDate) > 0 Then
                Dim elmes As String = Format(laRealDate(1), "00")
                Dim eldia As String = Format(laRealDate(0), "00")
                Dim elano As String = Format(laRealDate(2), "0000")
                Dim smartD As String = "/"
                definitiva = eldia & smartD & elmes & smartD & elano
            End If
        Catch ex As Exception
            definitiva = Main.LblFecaja.Text
        End Try
        Return definitiva
    End Function

    ''' <summary>
    ''' True only when VlocinfNK.CheckRutaWrite passes and a probe file can be written to and
    ''' deleted from RutaLocal.
    ''' </summary>
    Friend Function Working_Local() As Boolean
        Dim VrcudNK As New InternosInst.VlocinfNK
        If VrcudNK.CheckRutaWrite = True Then
            If Working_StNetworks(RutaLocal.ToString) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' mdruta is joined directly to the file name, so it must end with a path separator. If the
    ''' probe file cannot be created or deleted, the function returns False. It also returns the
    ''' default False when the file is not found after writing.
    ''' </summary>
    Friend Function Working_StNetworks(ByVal mdruta As String) As Boolean
        Try
            Dim arch3 As String = mdruta & Nmayor & "." & Nminor & "." & Nmrev & ".txt"

            FileOpen(1, arch3, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString & " " & Today.Date & "  " & mdruta & " " & Nmayor & "." & Nminor & "." & Nmrev)
            FileClose(1)
            If My.Computer.FileSystem.FileExists(arch3) = True Then
                Try
                    My.Computer.FileSystem.DeleteFile(arch3)
                    Return True
                Catch ex As Exception
                    Return False
                End Try

            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

End Module

''' <summary>
''' Center\eLoad.ini in the layout LeerInicio (ModMain.vb) reads: "//" comment lines, then one block
''' per institution, each line a one-character marker plus KEY=value, the block ended by "[/EMP]".
''' The field index is the line index in the block. PASSDB, UDBMN and PSDBM hold
''' Correo.EncriptarCadena text.
''' </summary>
Partial Public Class ConfRut

    Friend Shared ReadOnly ClavesIni() As String = {"", "NAME=", "TYPE=", "SERVER=", "DBASE=", "PASSDB=", "PATH1=", "PATH2=", "PATH3=",
                                                     "PREF=", "PATH4=", "PATH5=", "PATH6=", "TASK=", "UDBMN=", "PSDBM=", "PDFRE="}

    Friend Shared Function RutaIni() As String
        Return RutaLocal.ToString & Tnfileinfo
    End Function

    ''' <summary>
    ''' Every block of the file, each as 17 values without their KEY= prefix (as stored). An absent
    ''' or unreadable file gives an empty list.
    ''' </summary>
    Friend Shared Function LeerBloquesIni() As List(Of String())
        Dim bloques As New List(Of String())
        If My.Computer.FileSystem.FileExists(RutaIni()) = False Then Return bloques
        Dim actual As New List(Of String)
        Dim unidad As Integer = FreeFile()
        Try
            FileOpen(unidad, RutaIni(), OpenMode.Input)
            Do While EOF(unidad) = False
                Dim lRA As String = Trim$(LineInput(unidad))
                If Strings.Left(lRA, 2) = "//" Or lRA = "" Then
                ElseIf lRA = "[/EMP]" Then
                    bloques.Add(ArmarBloque(actual))
                    actual.Clear()
                Else
                    actual.Add(Mid(lRA, 2))
                End If
            Loop
            FileClose(unidad)
        Catch ex As Exception
            FileClose(unidad)
        End Try
        Return bloques
    End Function

    Private Shared Function ArmarBloque(ByVal lineas As List(Of String)) As String()
        Dim datos(16) As String
        For k As Integer = 0 To 16
            datos(k) = ""
            If k < lineas.Count Then
                datos(k) = lineas(k)
                If k > 0 AndAlso datos(k).StartsWith(ClavesIni(k)) Then datos(k) = datos(k).Substring(ClavesIni(k).Length)
            End If
        Next
        Return datos
    End Function

    ''' <summary>
    ''' The block LeerInicio uses: the last one whose PREF is 1, else the first.
    ''' </summary>
    Friend Shared Function BloqueActivoIni(ByVal bloques As List(Of String())) As Integer
        Dim activa As Integer = 0
        For i As Integer = 0 To bloques.Count - 1
            If Val(bloques(i)(9)) = 1 Then activa = i
        Next
        Return activa
    End Function

    Friend Shared Function GuardarBloquesIni(ByVal bloques As List(Of String())) As Boolean
        Dim unidad As Integer = FreeFile()
        Try
            My.Computer.FileSystem.CreateDirectory(RutaLocal.ToString & "Center")
            FileOpen(unidad, RutaIni(), OpenMode.Output)
            PrintLine(unidad, "// Sistemas DordaBex - Colegios: Datos del Servidor")
            For Each datos As String() In bloques
                PrintLine(unidad, "Ü[EMP]")
                For k As Integer = 1 To 16
                    PrintLine(unidad, "Ü" & ClavesIni(k) & datos(k))
                Next
                PrintLine(unidad, "[/EMP]")
            Next
            FileClose(unidad)
            Return True
        Catch ex As Exception
            FileClose(unidad)
            Return False
        End Try
    End Function

End Class

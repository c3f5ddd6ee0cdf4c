Imports System.IO.Ports

Partial Module ModMain

    ''' <summary>
    ''' Shows two 20-character lines on the pole display set in setup. With a fiscal invoice printer
    ''' and the display on the printer's port ("Usar Impresora Fiscal", or none chosen) the lines go
    ''' through the printer; otherwise to the display's serial port (clear, line 1, line 2).
    ''' </summary>
    Friend Sub DisplayLCD(ByVal linea1 As String, ByVal linea2 As String)
        Dim tipo As String = DisTipo.ToString, puerto As String = DisPuerto.ToString
        If tipo = "" OrElse tipo = "0" OrElse tipo.StartsWith("No Defini") Then Exit Sub
        If Pfiscal AndAlso (puerto = "" OrElse puerto.Contains("Usar Impresora Fiscal")) Then
            Dim visor As New Fiscales
            visor.Set_Visor(ImpFact.ToString, linea1, linea2)
            Exit Sub
        End If
        Try
            Dim texto As String = Chr(12) & Strings.Left(linea1 & Space(20), 20) & Strings.Left(linea2 & Space(20), 20)
            Using sp As SerialPort = My.Computer.Ports.OpenSerialPort(puerto, 9600, Parity.None, 8, StopBits.One)
                sp.Write(texto)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cash drawer set in setup; n = 0 opens nothing (as BIO_GavetaOpenIt). Routed like
    ''' DisplayLCD: through the fiscal printer, or the pulse ESC p 0 on the drawer's serial port.
    ''' </summary>
    Friend Function GavetaOpenIt(ByVal n As Integer) As Boolean
        Dim tipo As String = GavTipo.ToString, puerto As String = GavPuerto.ToString
        If n = 0 OrElse tipo = "" OrElse tipo = "0" OrElse tipo.StartsWith("No Defini") Then Return False
        If Pfiscal AndAlso (puerto = "" OrElse puerto.Contains("Usar Impresora Fiscal")) Then
            Dim gaveta As New Fiscales
            Return gaveta.Set_AbrirGaveta(ImpFact.ToString, n)
        End If
        Try
            Using sp As SerialPort = My.Computer.Ports.OpenSerialPort(puerto, 9600, Parity.None, 8, StopBits.One)
                sp.Write(New Byte() {27, 112, 0, 25, 250}, 0, 5)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module

' Stand-in TorroBex fiscal printer: answers the frames read on stdin on stdout (see TorroBexDispositivo).
Module TorroBexDeviceMain
    Sub Main()
        Dim dispositivo As New TorroBexDispositivo
        dispositivo.Atender(Console.OpenStandardInput(), Console.OpenStandardOutput())
    End Sub
End Module

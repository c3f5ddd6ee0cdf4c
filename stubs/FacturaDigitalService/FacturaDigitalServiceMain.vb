' Stand-in e-invoice service: FacturaDigitalService [port [tokenEmpresa tokenPassword]]
' (default port 8093, on 127.0.0.1 only). Runs until the process is ended.
Module FacturaDigitalServiceMain
    Sub Main(ByVal args As String())
        Dim servicio As New FacturaDigitalServicio
        Dim prefijo As String = "http://127.0.0.1:" & If(args.Length > 0, CInt(args(0)), 8093) & "/"
        If args.Length > 2 Then servicio.TokenEmpresa = args(1) : servicio.TokenPassword = args(2)
        servicio.Iniciar(prefijo)
        Console.WriteLine("Servicio de factura digital en " & prefijo)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

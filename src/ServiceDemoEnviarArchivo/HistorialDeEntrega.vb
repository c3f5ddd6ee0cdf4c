Namespace ServiceDemoEnviarArchivo
    Public Class HistorialDeEntrega
    End Class

    Public Class ExtrasEvento
    End Class
End Namespace

Public Class CodigosBarraAll

End Class

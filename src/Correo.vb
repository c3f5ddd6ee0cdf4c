Public Class Correo

End Class

Public Class Prod_listados

End Class

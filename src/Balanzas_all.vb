Public Class Balanzas_all
End Class

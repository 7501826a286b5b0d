Public Class ReportsAll
End Class

Partial Class ventas
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblb5 As System.Windows.Forms.Label
    Friend WithEvents lbliva4 As System.Windows.Forms.Label
    Friend WithEvents lblotroimp As System.Windows.Forms.Label
End Class

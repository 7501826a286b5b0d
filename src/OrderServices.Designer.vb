<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderServices
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'OrderServices
        '
        Me.Name = "OrderServices"
        Me.Text = "Ordenes de Servicio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

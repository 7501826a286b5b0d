<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CostosFijos
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CostosFijos
        '
        Me.Name = "CostosFijos"
        Me.Text = "Costos Fijos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaChica
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CajaChica
        '
        Me.Name = "CajaChica"
        Me.Text = "Caja Chica"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class accservi
    Inherits Accmore

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'accservi
        '
        Me.Name = "accservi"
        Me.Text = "Acciones simultáneas sobre servicios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

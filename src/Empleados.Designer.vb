<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Empleados
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Empleados
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Name = "Empleados"
        Me.Text = "Empleados"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class

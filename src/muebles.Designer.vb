<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class muebles
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'muebles
        '
        Me.Name = "muebles"
        Me.Text = "Inventario de Equipos y Mobiliario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

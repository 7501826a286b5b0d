<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Clientes
        '
        Me.Name = "Clientes"
        Me.Text = "Ficha de Clientes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

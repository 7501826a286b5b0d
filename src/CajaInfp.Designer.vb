<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaInfp
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CajaInfp
        '
        Me.Name = "CajaInfp"
        Me.Text = "Estaciones y Operadores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

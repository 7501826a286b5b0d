<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetMcpal
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetMcpal
        '
        Me.Name = "RetMcpal"
        Me.Text = "Retenciones Municipales Recibidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

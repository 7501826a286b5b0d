<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetMcpalEmite
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetMcpalEmite
        '
        Me.Name = "RetMcpalEmite"
        Me.Text = "Retenciones Municipales Emitidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

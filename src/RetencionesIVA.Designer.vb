<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetencionesIVA
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetencionesIVA
        '
        Me.Name = "RetencionesIVA"
        Me.Text = "Retenciones de Impuestos Emitidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

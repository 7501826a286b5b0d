<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetenidoIVA
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetenidoIVA
        '
        Me.Name = "RetenidoIVA"
        Me.Text = "Retenciones de Impuestos Recibidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

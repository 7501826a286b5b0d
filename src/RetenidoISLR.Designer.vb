<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetenidoISLR
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetenidoISLR
        '
        Me.Name = "RetenidoISLR"
        Me.Text = "Retenciones de ISLR Recibidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

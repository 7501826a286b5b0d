<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetencionesISLR
    Inherits RetencionesLista

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RetencionesISLR
        '
        Me.Name = "RetencionesISLR"
        Me.Text = "Retenciones de ISLR Emitidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class grupos
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'grupos
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Name = "grupos"
        Me.Text = "Grupos de clientes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class

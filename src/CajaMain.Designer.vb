<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaMain
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CajaMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Name = "CajaMain"
        Me.Text = "Cajas y Estaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class

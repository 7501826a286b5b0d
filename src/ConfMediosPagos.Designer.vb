<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfMediosPagos
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ConfMediosPagos
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Name = "ConfMediosPagos"
        Me.Text = "Medios de Pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class

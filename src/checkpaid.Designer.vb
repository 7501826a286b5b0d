<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class checkpaid
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'checkpaid
        '
        Me.Name = "checkpaid"
        Me.Text = "Confirmar Monto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

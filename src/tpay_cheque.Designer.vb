<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_cheque
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'tpay_cheque
        '
        Me.Name = "tpay_cheque"
        Me.Text = "Pago con Cheque"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

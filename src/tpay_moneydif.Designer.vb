<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_moneydif
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'tpay_moneydif
        '
        Me.Name = "tpay_moneydif"
        Me.Text = "Pago en Divisas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_others
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'tpay_others
        '
        Me.Name = "tpay_others"
        Me.Text = "Otros Pagos / Transferencias"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

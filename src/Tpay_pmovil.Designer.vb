<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_pmovil
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Tpay_pmovil
        '
        Me.Name = "Tpay_pmovil"
        Me.Text = "Pago Móvil"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_Cash
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Tpay_Cash
        '
        Me.Name = "Tpay_Cash"
        Me.Text = "Pago en Efectivo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

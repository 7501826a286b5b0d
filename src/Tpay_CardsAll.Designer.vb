<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_CardsAll
    Inherits TpayComun

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Tpay_CardsAll
        '
        Me.Name = "Tpay_CardsAll"
        Me.Text = "Pago con Tarjeta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

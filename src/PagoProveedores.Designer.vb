<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoProveedores
    Inherits Cuenta

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'PagoProveedores
        '
        Me.Name = "PagoProveedores"
        Me.Text = "Pago a Proveedores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

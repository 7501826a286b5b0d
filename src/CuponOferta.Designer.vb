<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CuponOferta
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CuponOferta
        '
        Me.Name = "CuponOferta"
        Me.Text = "Cupones de Descuento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

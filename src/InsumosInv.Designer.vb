<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsumosInv
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'InsumosInv
        '
        Me.Name = "InsumosInv"
        Me.Text = "Inventario de Insumos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

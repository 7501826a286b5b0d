<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckListDF
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CheckListDF
        '
        Me.Name = "CheckListDF"
        Me.Text = "Check List de Deberes Formales"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

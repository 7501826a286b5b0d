<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaInfp
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tliniciar = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'tliniciar
        '
        Me.tliniciar.Name = "tliniciar"
        Me.tliniciar.Text = "Iniciar Turno"
        Me.ToolStrip1.Items.Insert(0, Me.tliniciar)
        '
        'CajaInfp
        '
        Me.Name = "CajaInfp"
        Me.Text = "Estaciones y Operadores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tliniciar As System.Windows.Forms.ToolStripButton
End Class

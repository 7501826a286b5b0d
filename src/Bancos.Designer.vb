<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bancos
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlmovimientos = New System.Windows.Forms.ToolStripButton()
        Me.dtmes = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'tlmovimientos
        '
        Me.tlmovimientos.Name = "tlmovimientos"
        Me.tlmovimientos.Text = "Movimientos del mes"
        Me.ToolStrip1.Items.Add(Me.tlmovimientos)
        '
        'dtmes
        '
        Me.dtmes.Name = "dtmes"
        Me.dtmes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmes.CustomFormat = "MM/yyyy"
        Me.dtmes.Size = New System.Drawing.Size(100, 22)
        Me.dtmes.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'Bancos
        '
        Me.Controls.Add(Me.dtmes)
        Me.Name = "Bancos"
        Me.Text = "Bancos, Cuentas y Conciliaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlmovimientos As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtmes As System.Windows.Forms.DateTimePicker
End Class

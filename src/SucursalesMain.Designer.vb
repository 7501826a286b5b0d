<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SucursalesMain
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblopcione
        '
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Text = "Sucursales"
        Me.lblopcione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblopcione.Size = New System.Drawing.Size(760, 26)
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblopcione.ForeColor = System.Drawing.Color.Navy
        '
        'SucursalesMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.lblopcione)
        Me.Name = "SucursalesMain"
        Me.Text = "Sucursales"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblopcione As System.Windows.Forms.Label
End Class

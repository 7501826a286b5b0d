<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpresasFilialesMain
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblcambioprocess = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblcambioprocess
        '
        Me.lblcambioprocess.Name = "lblcambioprocess"
        Me.lblcambioprocess.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblcambioprocess.Size = New System.Drawing.Size(760, 22)
        Me.lblcambioprocess.ForeColor = System.Drawing.Color.Maroon
        '
        'EmpresasFilialesMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.lblcambioprocess)
        Me.Name = "EmpresasFilialesMain"
        Me.Text = "Empresas Filiales"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblcambioprocess As System.Windows.Forms.Label
End Class

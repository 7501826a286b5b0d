<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usuariosf
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlnuevaclave = New System.Windows.Forms.ToolStripTextBox()
        Me.tlclave = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'tlnuevaclave
        '
        Me.tlnuevaclave.Name = "tlnuevaclave"
        Me.tlnuevaclave.TextBox.MinimumSize = New System.Drawing.Size(120, 0)
        Me.tlnuevaclave.TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tlnuevaclave.ToolTipText = "Nueva clave del usuario seleccionado"
        '
        'tlclave
        '
        Me.tlclave.Name = "tlclave"
        Me.tlclave.Text = "Asignar clave"
        Me.ToolStrip1.Items.Add(Me.tlnuevaclave)
        Me.ToolStrip1.Items.Add(Me.tlclave)
        '
        'usuariosf
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Name = "usuariosf"
        Me.Text = "Usuarios"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tlnuevaclave As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tlclave As System.Windows.Forms.ToolStripButton
End Class

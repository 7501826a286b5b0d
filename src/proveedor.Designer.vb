<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class proveedor
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlseleccionar = New System.Windows.Forms.ToolStripButton()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tlseleccionar
        '
        Me.tlseleccionar.Name = "tlseleccionar"
        Me.tlseleccionar.Text = "Seleccionar"
        Me.ToolStrip1.Items.Add(Me.tlseleccionar)
        '
        'lblaccion
        '
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Text = "0"
        Me.lblaccion.Visible = False
        '
        'proveedor
        '
        Me.Controls.Add(Me.lblaccion)
        Me.Name = "proveedor"
        Me.Text = "Ficha de Proveedores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlseleccionar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblaccion As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Planes
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbaplicplan = New System.Windows.Forms.ToolStripComboBox()
        Me.tlseleccionar = New System.Windows.Forms.ToolStripButton()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Categoría"
        '
        'cmbaplicplan
        '
        Me.cmbaplicplan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaplicplan.Name = "cmbaplicplan"
        Me.cmbaplicplan.Size = New System.Drawing.Size(140, 25)
        '
        'tlseleccionar
        '
        Me.tlseleccionar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tlseleccionar.Name = "tlseleccionar"
        Me.tlseleccionar.Text = "Seleccionar"
        '
        'lblllamada
        '
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Text = ""
        Me.lblllamada.Visible = False
        '
        'Planes
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cmbaplicplan, Me.tlseleccionar})
        Me.Controls.Add(Me.lblllamada)
        Me.Name = "Planes"
        Me.Text = "Planes de Precios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbaplicplan As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tlseleccionar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblllamada As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaqueteProd
    Inherits TablaMaestra

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbpaquete = New System.Windows.Forms.ToolStripComboBox()
        Me.tlagregar = New System.Windows.Forms.ToolStripButton()
        Me.LblLlamada = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Paquete"
        '
        'cmbpaquete
        '
        Me.cmbpaquete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpaquete.Name = "cmbpaquete"
        Me.cmbpaquete.Size = New System.Drawing.Size(180, 25)
        '
        'tlagregar
        '
        Me.tlagregar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tlagregar.Name = "tlagregar"
        Me.tlagregar.Text = "Agregar a la cuenta"
        '
        'LblLlamada
        '
        Me.LblLlamada.Name = "LblLlamada"
        Me.LblLlamada.Text = "0"
        Me.LblLlamada.Visible = False
        '
        'PaqueteProd
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cmbpaquete, Me.tlagregar})
        Me.Controls.Add(Me.LblLlamada)
        Me.Name = "PaqueteProd"
        Me.Text = "Paquetes y Combos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbpaquete As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tlagregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblLlamada As System.Windows.Forms.Label
End Class

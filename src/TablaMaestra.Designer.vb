<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TablaMaestra
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevo = New System.Windows.Forms.ToolStripButton()
        Me.tlguardar = New System.Windows.Forms.ToolStripButton()
        Me.tleliminar = New System.Windows.Forms.ToolStripButton()
        Me.tlrefrescar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.dbtabla = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dbtabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevo, Me.tlguardar, Me.tleliminar, Me.tlrefrescar, Me.tlsalir})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tlnuevo.Name = "tlnuevo"
        Me.tlnuevo.Text = "Nuevo"
        Me.tlguardar.Name = "tlguardar"
        Me.tlguardar.Text = "Guardar"
        Me.tleliminar.Name = "tleliminar"
        Me.tleliminar.Text = "Eliminar"
        Me.tlrefrescar.Name = "tlrefrescar"
        Me.tlrefrescar.Text = "Actualizar"
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'dbtabla
        '
        Me.dbtabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbtabla.Name = "dbtabla"
        Me.dbtabla.AllowUserToAddRows = True
        Me.dbtabla.AllowUserToDeleteRows = True
        '
        'TablaMaestra
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.dbtabla)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "TablaMaestra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dbtabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlguardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tleliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlrefrescar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dbtabla As System.Windows.Forms.DataGridView
End Class

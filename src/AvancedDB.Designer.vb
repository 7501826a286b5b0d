<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvancedDB
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlverificar = New System.Windows.Forms.ToolStripButton()
        Me.tlreparar = New System.Windows.Forms.ToolStripButton()
        Me.tloptimizar = New System.Windows.Forms.ToolStripButton()
        Me.tlanalizar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.dbresultado = New System.Windows.Forms.DataGridView()
        Me.dbtablas = New System.Windows.Forms.DataGridView()
        CType(Me.dbresultado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbtablas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlverificar, Me.tlreparar, Me.tloptimizar, Me.tlanalizar, Me.tlsalir})
        '
        'tlverificar
        '
        Me.tlverificar.Name = "tlverificar"
        Me.tlverificar.Text = "Verificar"
        '
        'tlreparar
        '
        Me.tlreparar.Name = "tlreparar"
        Me.tlreparar.Text = "Reparar"
        '
        'tloptimizar
        '
        Me.tloptimizar.Name = "tloptimizar"
        Me.tloptimizar.Text = "Optimizar"
        '
        'tlanalizar
        '
        Me.tlanalizar.Name = "tlanalizar"
        Me.tlanalizar.Text = "Analizar"
        '
        'tlsalir
        '
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'lbltitulo
        '
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo.Size = New System.Drawing.Size(700, 26)
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.ForeColor = System.Drawing.Color.Navy
        '
        'dbresultado
        '
        Me.dbresultado.Name = "dbresultado"
        Me.dbresultado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dbresultado.Size = New System.Drawing.Size(700, 150)
        Me.dbresultado.AllowUserToAddRows = False
        Me.dbresultado.AllowUserToDeleteRows = False
        Me.dbresultado.ReadOnly = True
        Me.dbresultado.RowHeadersVisible = False
        Me.dbresultado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'dbtablas
        '
        Me.dbtablas.Name = "dbtablas"
        Me.dbtablas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbtablas.AllowUserToAddRows = False
        Me.dbtablas.AllowUserToDeleteRows = False
        Me.dbtablas.ReadOnly = True
        Me.dbtablas.RowHeadersVisible = False
        Me.dbtablas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbtablas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'AvancedDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 520)
        Me.Controls.Add(Me.dbtablas)
        Me.Controls.Add(Me.dbresultado)
        Me.Controls.Add(Me.lbltitulo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "AvancedDB"
        Me.Text = "Funciones avanzadas de Base de Datos"
        CType(Me.dbresultado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbtablas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlverificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlreparar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tloptimizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlanalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents dbresultado As System.Windows.Forms.DataGridView
    Friend WithEvents dbtablas As System.Windows.Forms.DataGridView
End Class

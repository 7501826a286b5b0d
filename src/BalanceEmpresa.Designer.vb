<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BalanceEmpresa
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
        Me.tlactualizar = New System.Windows.Forms.ToolStripButton()
        Me.tlimprimir = New System.Windows.Forms.ToolStripButton()
        Me.tlvista = New System.Windows.Forms.ToolStripButton()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbla = New System.Windows.Forms.Label()
        Me.lblb = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlactualizar, Me.tlimprimir, Me.tlvista, Me.tlexportar, Me.tlsalir})
        '
        'tlactualizar
        '
        Me.tlactualizar.Name = "tlactualizar"
        Me.tlactualizar.Text = "Actualizar"
        '
        'tlimprimir
        '
        Me.tlimprimir.Name = "tlimprimir"
        Me.tlimprimir.Text = "Imprimir"
        '
        'tlvista
        '
        Me.tlvista.Name = "tlvista"
        Me.tlvista.Text = "Vista previa"
        '
        'tlexportar
        '
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Text = "Exportar"
        '
        'tlsalir
        '
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'lbltitulo
        '
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Text = "Balance Administrativo"
        Me.lbltitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo.Size = New System.Drawing.Size(700, 28)
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.ForeColor = System.Drawing.Color.Navy
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Size = New System.Drawing.Size(700, 30)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Total General"
        Me.Label1.Location = New System.Drawing.Point(10, 6)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'lbla
        '
        Me.lbla.Name = "lbla"
        Me.lbla.Location = New System.Drawing.Point(300, 6)
        Me.lbla.Size = New System.Drawing.Size(180, 20)
        Me.lbla.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb
        '
        Me.lblb.Name = "lblb"
        Me.lblb.Location = New System.Drawing.Point(490, 6)
        Me.lblb.Size = New System.Drawing.Size(180, 20)
        Me.lblb.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.Columns.Add("db10", "Descripción")
        Me.db1.Columns.Add("db11", "Monto Valor A")
        Me.db1.Columns.Add("db12", "Monto Valor B")
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'BalanceEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbltitulo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbla)
        Me.Panel1.Controls.Add(Me.lblb)
        Me.Name = "BalanceEmpresa"
        Me.Text = "Balance Administrativo"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlactualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlvista As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbla As System.Windows.Forms.Label
    Friend WithEvents lblb As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class

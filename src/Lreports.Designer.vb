<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lreports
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
        Me.tlimprimir = New System.Windows.Forms.ToolStripButton()
        Me.tlvista = New System.Windows.Forms.ToolStripButton()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.tldetalle = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.lbltitulor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmor = New System.Windows.Forms.Label()
        Me.pnltotales = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblp10 = New System.Windows.Forms.Label()
        Me.lblp11 = New System.Windows.Forms.Label()
        Me.lblp12 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.lblp15 = New System.Windows.Forms.Label()
        Me.lblp16 = New System.Windows.Forms.Label()
        Me.lblp17 = New System.Windows.Forms.Label()
        Me.lblp18 = New System.Windows.Forms.Label()
        Me.lblp19 = New System.Windows.Forms.Label()
        Me.lblp20 = New System.Windows.Forms.Label()
        Me.lblp21 = New System.Windows.Forms.Label()
        Me.lblp22 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Dbh = New System.Windows.Forms.DataGridView()
        Me.lbldetalle = New System.Windows.Forms.Label()
        Me.DbDetalle = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        Me.pnltotales.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlimprimir, Me.tlvista, Me.tlexportar, Me.tldetalle, Me.tlsalir})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tlimprimir.Name = "tlimprimir"
        Me.tlimprimir.Text = "Imprimir"
        Me.tlvista.Name = "tlvista"
        Me.tlvista.Text = "Vista previa"
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Text = "Exportar"
        Me.tldetalle.Name = "tldetalle"
        Me.tldetalle.Text = "Detalle"
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'lbltitulor
        '
        Me.lbltitulor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulor.ForeColor = System.Drawing.Color.Navy
        Me.lbltitulor.Name = "lbltitulor"
        Me.lbltitulor.Size = New System.Drawing.Size(900, 28)
        Me.lbltitulor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "0"
        Me.Label1.Visible = False
        '
        'lblmor
        '
        Me.lblmor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblmor.ForeColor = System.Drawing.Color.Maroon
        Me.lblmor.Name = "lblmor"
        Me.lblmor.Size = New System.Drawing.Size(900, 20)
        Me.lblmor.Tag = 0
        '
        'pnltotales
        '
        Me.pnltotales.AutoSize = True
        Me.pnltotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnltotales.Name = "pnltotales"
        Me.pnltotales.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblp1, Me.lblp2, Me.lblp3, Me.lblp4, Me.lblp5, Me.lblp6, Me.lblp7, Me.lblp8, Me.lblp9, Me.lblp10, Me.lblp11, Me.lblp12, Me.lblp13, Me.lblp14, Me.lblp15, Me.lblp16, Me.lblp17, Me.lblp18, Me.lblp19, Me.lblp20, Me.lblp21, Me.lblp22})
        Me.lblp1.AutoSize = True
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp1.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp1.Name = "lblp1"
        Me.lblp2.AutoSize = True
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp2.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp2.Name = "lblp2"
        Me.lblp3.AutoSize = True
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp3.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp3.Name = "lblp3"
        Me.lblp4.AutoSize = True
        Me.lblp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp4.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp4.Name = "lblp4"
        Me.lblp5.AutoSize = True
        Me.lblp5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp5.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp5.Name = "lblp5"
        Me.lblp6.AutoSize = True
        Me.lblp6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp6.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp6.Name = "lblp6"
        Me.lblp7.AutoSize = True
        Me.lblp7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp7.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp7.Name = "lblp7"
        Me.lblp8.AutoSize = True
        Me.lblp8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp8.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp8.Name = "lblp8"
        Me.lblp9.AutoSize = True
        Me.lblp9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp9.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp9.Name = "lblp9"
        Me.lblp10.AutoSize = True
        Me.lblp10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp10.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp10.Name = "lblp10"
        Me.lblp11.AutoSize = True
        Me.lblp11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp11.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp11.Name = "lblp11"
        Me.lblp12.AutoSize = True
        Me.lblp12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp12.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp12.Name = "lblp12"
        Me.lblp13.AutoSize = True
        Me.lblp13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp13.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp13.Name = "lblp13"
        Me.lblp14.AutoSize = True
        Me.lblp14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp14.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp14.Name = "lblp14"
        Me.lblp15.AutoSize = True
        Me.lblp15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp15.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp15.Name = "lblp15"
        Me.lblp16.AutoSize = True
        Me.lblp16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp16.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp16.Name = "lblp16"
        Me.lblp17.AutoSize = True
        Me.lblp17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp17.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp17.Name = "lblp17"
        Me.lblp18.AutoSize = True
        Me.lblp18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp18.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp18.Name = "lblp18"
        Me.lblp19.AutoSize = True
        Me.lblp19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp19.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp19.Name = "lblp19"
        Me.lblp20.AutoSize = True
        Me.lblp20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp20.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp20.Name = "lblp20"
        Me.lblp21.AutoSize = True
        Me.lblp21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp21.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp21.Name = "lblp21"
        Me.lblp22.AutoSize = True
        Me.lblp22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblp22.Margin = New System.Windows.Forms.Padding(6, 4, 12, 4)
        Me.lblp22.Name = "lblp22"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.Dbh)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DbDetalle)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbldetalle)
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 400)
        Me.SplitContainer1.SplitterDistance = 250
        '
        'Dbh
        '
        Me.Dbh.AllowUserToAddRows = False
        Me.Dbh.AllowUserToDeleteRows = False
        Me.Dbh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbh.Name = "Dbh"
        Me.Dbh.ReadOnly = True
        Me.Dbh.RowHeadersVisible = False
        Me.Dbh.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lbldetalle
        '
        Me.lbldetalle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbldetalle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbldetalle.Name = "lbldetalle"
        Me.lbldetalle.Size = New System.Drawing.Size(900, 20)
        '
        'DbDetalle
        '
        Me.DbDetalle.AllowUserToAddRows = False
        Me.DbDetalle.AllowUserToDeleteRows = False
        Me.DbDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbDetalle.Name = "DbDetalle"
        Me.DbDetalle.ReadOnly = True
        Me.DbDetalle.RowHeadersVisible = False
        '
        'Lreports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnltotales)
        Me.Controls.Add(Me.lblmor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbltitulor)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Lreports"
        Me.Text = "Reporte"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnltotales.ResumeLayout(False)
        Me.pnltotales.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlvista As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tldetalle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltitulor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmor As System.Windows.Forms.Label
    Friend WithEvents pnltotales As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents lblp10 As System.Windows.Forms.Label
    Friend WithEvents lblp11 As System.Windows.Forms.Label
    Friend WithEvents lblp12 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents lblp15 As System.Windows.Forms.Label
    Friend WithEvents lblp16 As System.Windows.Forms.Label
    Friend WithEvents lblp17 As System.Windows.Forms.Label
    Friend WithEvents lblp18 As System.Windows.Forms.Label
    Friend WithEvents lblp19 As System.Windows.Forms.Label
    Friend WithEvents lblp20 As System.Windows.Forms.Label
    Friend WithEvents lblp21 As System.Windows.Forms.Label
    Friend WithEvents lblp22 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Dbh As System.Windows.Forms.DataGridView
    Friend WithEvents lbldetalle As System.Windows.Forms.Label
    Friend WithEvents DbDetalle As System.Windows.Forms.DataGridView
End Class

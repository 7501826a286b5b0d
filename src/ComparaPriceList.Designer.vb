<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComparaPriceList
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnCargar = New System.Windows.Forms.Button()
        Me.BtnLimpiar = New System.Windows.Forms.Button()
        Me.LblListas = New System.Windows.Forms.Label()
        Me.DbComparar = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbComparar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCargar
        '
        Me.BtnCargar.Location = New System.Drawing.Point(12, 7)
        Me.BtnCargar.Name = "BtnCargar"
        Me.BtnCargar.Size = New System.Drawing.Size(110, 24)
        Me.BtnCargar.TabIndex = 0
        Me.BtnCargar.Text = "C&argar lista..."
        '
        'BtnLimpiar
        '
        Me.BtnLimpiar.Location = New System.Drawing.Point(128, 7)
        Me.BtnLimpiar.Name = "BtnLimpiar"
        Me.BtnLimpiar.Size = New System.Drawing.Size(80, 24)
        Me.BtnLimpiar.TabIndex = 1
        Me.BtnLimpiar.Text = "&Limpiar"
        '
        'LblListas
        '
        Me.LblListas.Location = New System.Drawing.Point(218, 12)
        Me.LblListas.Name = "LblListas"
        Me.LblListas.Size = New System.Drawing.Size(670, 18)
        Me.LblListas.Text = ""
        '
        'DbComparar
        '
        Me.DbComparar.Location = New System.Drawing.Point(12, 38)
        Me.DbComparar.Name = "DbComparar"
        Me.DbComparar.Size = New System.Drawing.Size(876, 410)
        Me.DbComparar.TabIndex = 2
        Me.DbComparar.AllowUserToAddRows = False
        Me.DbComparar.AllowUserToDeleteRows = False
        Me.DbComparar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbComparar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbComparar.MultiSelect = False
        Me.DbComparar.ReadOnly = True
        Me.DbComparar.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(200, 454)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(688, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(12, 482)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 3
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(101, 482)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Size = New System.Drawing.Size(85, 28)
        Me.BtnExportar.TabIndex = 4
        Me.BtnExportar.Text = "&Exportar"
        Me.BtnExportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(190, 482)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 5
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'ComparaPriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.BtnCargar)
        Me.Controls.Add(Me.BtnLimpiar)
        Me.Controls.Add(Me.LblListas)
        Me.Controls.Add(Me.DbComparar)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnExportar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "ComparaPriceList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comparar listas de precios"
        CType(Me.DbComparar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCargar As System.Windows.Forms.Button
    Friend WithEvents BtnLimpiar As System.Windows.Forms.Button
    Friend WithEvents LblListas As System.Windows.Forms.Label
    Friend WithEvents DbComparar As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

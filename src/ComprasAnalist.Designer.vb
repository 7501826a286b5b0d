<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComprasAnalist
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lblnameprovee = New System.Windows.Forms.Label()
        Me.LblIdProveedor = New System.Windows.Forms.Label()
        Me.LblAccion = New System.Windows.Forms.Label()
        Me.BtnProveedor = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lblfrecdesp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFrecVisit = New System.Windows.Forms.Label()
        Me.BtnFrecuencias = New System.Windows.Forms.Button()
        Me.BtnCalcular = New System.Windows.Forms.Button()
        Me.DbAnalisis = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbAnalisis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 18)
        Me.Label1.Text = "Proveedor"
        '
        'Lblnameprovee
        '
        Me.Lblnameprovee.Location = New System.Drawing.Point(80, 12)
        Me.Lblnameprovee.Name = "Lblnameprovee"
        Me.Lblnameprovee.Size = New System.Drawing.Size(330, 18)
        Me.Lblnameprovee.Text = ""
        Me.Lblnameprovee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'LblIdProveedor
        '
        Me.LblIdProveedor.Location = New System.Drawing.Point(414, 12)
        Me.LblIdProveedor.Name = "LblIdProveedor"
        Me.LblIdProveedor.Size = New System.Drawing.Size(40, 18)
        Me.LblIdProveedor.Text = "0"
        Me.LblIdProveedor.Visible = False
        '
        'LblAccion
        '
        Me.LblAccion.Location = New System.Drawing.Point(456, 12)
        Me.LblAccion.Name = "LblAccion"
        Me.LblAccion.Size = New System.Drawing.Size(30, 18)
        Me.LblAccion.Text = "0"
        Me.LblAccion.Visible = False
        '
        'BtnProveedor
        '
        Me.BtnProveedor.Location = New System.Drawing.Point(490, 7)
        Me.BtnProveedor.Name = "BtnProveedor"
        Me.BtnProveedor.Size = New System.Drawing.Size(100, 24)
        Me.BtnProveedor.TabIndex = 0
        Me.BtnProveedor.Text = "&Proveedor..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.Text = "Días de despacho"
        '
        'Lblfrecdesp
        '
        Me.Lblfrecdesp.Location = New System.Drawing.Point(114, 42)
        Me.Lblfrecdesp.Name = "Lblfrecdesp"
        Me.Lblfrecdesp.Size = New System.Drawing.Size(70, 18)
        Me.Lblfrecdesp.Text = ""
        Me.Lblfrecdesp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(190, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 18)
        Me.Label3.Text = "Días entre visitas"
        '
        'LblFrecVisit
        '
        Me.LblFrecVisit.Location = New System.Drawing.Point(292, 42)
        Me.LblFrecVisit.Name = "LblFrecVisit"
        Me.LblFrecVisit.Size = New System.Drawing.Size(70, 18)
        Me.LblFrecVisit.Text = ""
        Me.LblFrecVisit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'BtnFrecuencias
        '
        Me.BtnFrecuencias.Location = New System.Drawing.Point(370, 37)
        Me.BtnFrecuencias.Name = "BtnFrecuencias"
        Me.BtnFrecuencias.Size = New System.Drawing.Size(100, 24)
        Me.BtnFrecuencias.TabIndex = 1
        Me.BtnFrecuencias.Text = "&Frecuencias..."
        '
        'BtnCalcular
        '
        Me.BtnCalcular.Location = New System.Drawing.Point(490, 37)
        Me.BtnCalcular.Name = "BtnCalcular"
        Me.BtnCalcular.Size = New System.Drawing.Size(100, 24)
        Me.BtnCalcular.TabIndex = 2
        Me.BtnCalcular.Text = "C&alcular"
        '
        'DbAnalisis
        '
        Me.DbAnalisis.Location = New System.Drawing.Point(12, 68)
        Me.DbAnalisis.Name = "DbAnalisis"
        Me.DbAnalisis.Size = New System.Drawing.Size(876, 400)
        Me.DbAnalisis.TabIndex = 3
        Me.DbAnalisis.AllowUserToAddRows = False
        Me.DbAnalisis.AllowUserToDeleteRows = False
        Me.DbAnalisis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbAnalisis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbAnalisis.MultiSelect = False
        Me.DbAnalisis.ReadOnly = True
        Me.DbAnalisis.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(200, 474)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(688, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(12, 502)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 4
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(101, 502)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Size = New System.Drawing.Size(85, 28)
        Me.BtnExportar.TabIndex = 5
        Me.BtnExportar.Text = "&Exportar"
        Me.BtnExportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(190, 502)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 6
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'ComprasAnalist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 540)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lblnameprovee)
        Me.Controls.Add(Me.LblIdProveedor)
        Me.Controls.Add(Me.LblAccion)
        Me.Controls.Add(Me.BtnProveedor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lblfrecdesp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblFrecVisit)
        Me.Controls.Add(Me.BtnFrecuencias)
        Me.Controls.Add(Me.BtnCalcular)
        Me.Controls.Add(Me.DbAnalisis)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnExportar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "ComprasAnalist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recomendaciones en compras"
        CType(Me.DbAnalisis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lblnameprovee As System.Windows.Forms.Label
    Friend WithEvents LblIdProveedor As System.Windows.Forms.Label
    Friend WithEvents LblAccion As System.Windows.Forms.Label
    Friend WithEvents BtnProveedor As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lblfrecdesp As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFrecVisit As System.Windows.Forms.Label
    Friend WithEvents BtnFrecuencias As System.Windows.Forms.Button
    Friend WithEvents BtnCalcular As System.Windows.Forms.Button
    Friend WithEvents DbAnalisis As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportProdfromfiles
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
        Me.BtnAbrir = New System.Windows.Forms.Button()
        Me.ChkActualizar = New System.Windows.Forms.CheckBox()
        Me.LblArchivo = New System.Windows.Forms.Label()
        Me.DbImportar = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.BtnImportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbImportar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnAbrir
        '
        Me.BtnAbrir.Location = New System.Drawing.Point(12, 7)
        Me.BtnAbrir.Name = "BtnAbrir"
        Me.BtnAbrir.Size = New System.Drawing.Size(110, 24)
        Me.BtnAbrir.TabIndex = 0
        Me.BtnAbrir.Text = "&Abrir archivo..."
        '
        'ChkActualizar
        '
        Me.ChkActualizar.Location = New System.Drawing.Point(134, 9)
        Me.ChkActualizar.Name = "ChkActualizar"
        Me.ChkActualizar.Size = New System.Drawing.Size(380, 20)
        Me.ChkActualizar.TabIndex = 1
        Me.ChkActualizar.Text = "Actualizar costos y precios de los productos existentes"
        Me.ChkActualizar.Checked = True
        '
        'LblArchivo
        '
        Me.LblArchivo.Location = New System.Drawing.Point(12, 38)
        Me.LblArchivo.Name = "LblArchivo"
        Me.LblArchivo.Size = New System.Drawing.Size(876, 18)
        Me.LblArchivo.Text = "Columnas: código; descripción; departamento; costo; precio 1; precio 2; medida; impuesto; existencia"
        '
        'DbImportar
        '
        Me.DbImportar.Location = New System.Drawing.Point(12, 60)
        Me.DbImportar.Name = "DbImportar"
        Me.DbImportar.Size = New System.Drawing.Size(876, 390)
        Me.DbImportar.TabIndex = 2
        Me.DbImportar.AllowUserToAddRows = False
        Me.DbImportar.AllowUserToDeleteRows = False
        Me.DbImportar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbImportar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbImportar.MultiSelect = False
        Me.DbImportar.ReadOnly = True
        Me.DbImportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(200, 456)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(688, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnImportar
        '
        Me.BtnImportar.Location = New System.Drawing.Point(12, 482)
        Me.BtnImportar.Name = "BtnImportar"
        Me.BtnImportar.Size = New System.Drawing.Size(85, 28)
        Me.BtnImportar.TabIndex = 3
        Me.BtnImportar.Text = "&Importar"
        Me.BtnImportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(101, 482)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 4
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'ImportProdfromfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.BtnAbrir)
        Me.Controls.Add(Me.ChkActualizar)
        Me.Controls.Add(Me.LblArchivo)
        Me.Controls.Add(Me.DbImportar)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.BtnImportar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "ImportProdfromfiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar productos desde archivo"
        CType(Me.DbImportar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnAbrir As System.Windows.Forms.Button
    Friend WithEvents ChkActualizar As System.Windows.Forms.CheckBox
    Friend WithEvents LblArchivo As System.Windows.Forms.Label
    Friend WithEvents DbImportar As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents BtnImportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ajlistados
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
        Me.CmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbUbica = New System.Windows.Forms.ComboBox()
        Me.BtnListar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtResponsable = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMotivo = New System.Windows.Forms.TextBox()
        Me.DbAjuste = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.BtnAplicar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbAjuste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.Text = "Departamento"
        '
        'CmbDepartamento
        '
        Me.CmbDepartamento.Location = New System.Drawing.Point(96, 9)
        Me.CmbDepartamento.Name = "CmbDepartamento"
        Me.CmbDepartamento.Size = New System.Drawing.Size(220, 21)
        Me.CmbDepartamento.TabIndex = 0
        Me.CmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(330, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 18)
        Me.Label2.Text = "Ubicación"
        '
        'CmbUbica
        '
        Me.CmbUbica.Location = New System.Drawing.Point(394, 9)
        Me.CmbUbica.Name = "CmbUbica"
        Me.CmbUbica.Size = New System.Drawing.Size(140, 21)
        Me.CmbUbica.TabIndex = 1
        Me.CmbUbica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BtnListar
        '
        Me.BtnListar.Location = New System.Drawing.Point(546, 7)
        Me.BtnListar.Name = "BtnListar"
        Me.BtnListar.Size = New System.Drawing.Size(80, 24)
        Me.BtnListar.TabIndex = 2
        Me.BtnListar.Text = "&Listar"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 18)
        Me.Label3.Text = "Responsable"
        '
        'TxtResponsable
        '
        Me.TxtResponsable.Location = New System.Drawing.Point(96, 37)
        Me.TxtResponsable.Name = "TxtResponsable"
        Me.TxtResponsable.Size = New System.Drawing.Size(220, 20)
        Me.TxtResponsable.TabIndex = 3
        Me.TxtResponsable.MaxLength = 100
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(330, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 18)
        Me.Label4.Text = "Motivo"
        '
        'TxtMotivo
        '
        Me.TxtMotivo.Location = New System.Drawing.Point(394, 37)
        Me.TxtMotivo.Name = "TxtMotivo"
        Me.TxtMotivo.Size = New System.Drawing.Size(300, 20)
        Me.TxtMotivo.TabIndex = 4
        Me.TxtMotivo.Text = "Ajuste por conteo"
        Me.TxtMotivo.MaxLength = 100
        '
        'DbAjuste
        '
        Me.DbAjuste.Location = New System.Drawing.Point(12, 66)
        Me.DbAjuste.Name = "DbAjuste"
        Me.DbAjuste.Size = New System.Drawing.Size(876, 420)
        Me.DbAjuste.TabIndex = 5
        Me.DbAjuste.AllowUserToAddRows = False
        Me.DbAjuste.AllowUserToDeleteRows = False
        Me.DbAjuste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbAjuste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbAjuste.MultiSelect = False
        Me.DbAjuste.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(200, 492)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(688, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnAplicar
        '
        Me.BtnAplicar.Location = New System.Drawing.Point(12, 522)
        Me.BtnAplicar.Name = "BtnAplicar"
        Me.BtnAplicar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAplicar.TabIndex = 6
        Me.BtnAplicar.Text = "&Aplicar"
        Me.BtnAplicar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(101, 522)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 7
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(190, 522)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Size = New System.Drawing.Size(85, 28)
        Me.BtnExportar.TabIndex = 8
        Me.BtnExportar.Text = "&Exportar"
        Me.BtnExportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(279, 522)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 9
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Ajlistados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbDepartamento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbUbica)
        Me.Controls.Add(Me.BtnListar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtResponsable)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtMotivo)
        Me.Controls.Add(Me.DbAjuste)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.BtnAplicar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnExportar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Ajlistados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajuste a través de listados de productos"
        CType(Me.DbAjuste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbUbica As System.Windows.Forms.ComboBox
    Friend WithEvents BtnListar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtResponsable As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents DbAjuste As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents BtnAplicar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

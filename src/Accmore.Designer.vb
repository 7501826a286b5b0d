<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Accmore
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
        Me.CmbAccion = New System.Windows.Forms.ComboBox()
        Me.LblValor = New System.Windows.Forms.Label()
        Me.TxtValor = New System.Windows.Forms.TextBox()
        Me.CmbImpuesto = New System.Windows.Forms.ComboBox()
        Me.BtnListar = New System.Windows.Forms.Button()
        Me.DbAfectados = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.BtnAplicar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbAfectados, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        Me.Label2.Text = "Acción"
        '
        'CmbAccion
        '
        Me.CmbAccion.Location = New System.Drawing.Point(96, 37)
        Me.CmbAccion.Name = "CmbAccion"
        Me.CmbAccion.Size = New System.Drawing.Size(220, 21)
        Me.CmbAccion.TabIndex = 1
        Me.CmbAccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'LblValor
        '
        Me.LblValor.Location = New System.Drawing.Point(330, 40)
        Me.LblValor.Name = "LblValor"
        Me.LblValor.Size = New System.Drawing.Size(70, 18)
        Me.LblValor.Text = "Porcentaje"
        '
        'TxtValor
        '
        Me.TxtValor.Location = New System.Drawing.Point(404, 37)
        Me.TxtValor.Name = "TxtValor"
        Me.TxtValor.Size = New System.Drawing.Size(70, 20)
        Me.TxtValor.TabIndex = 2
        Me.TxtValor.Text = "0"
        Me.TxtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbImpuesto
        '
        Me.CmbImpuesto.Location = New System.Drawing.Point(404, 37)
        Me.CmbImpuesto.Name = "CmbImpuesto"
        Me.CmbImpuesto.Size = New System.Drawing.Size(140, 21)
        Me.CmbImpuesto.TabIndex = 3
        Me.CmbImpuesto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbImpuesto.Visible = False
        '
        'BtnListar
        '
        Me.BtnListar.Location = New System.Drawing.Point(560, 35)
        Me.BtnListar.Name = "BtnListar"
        Me.BtnListar.Size = New System.Drawing.Size(100, 24)
        Me.BtnListar.TabIndex = 4
        Me.BtnListar.Text = "&Ver afectados"
        '
        'DbAfectados
        '
        Me.DbAfectados.Location = New System.Drawing.Point(12, 66)
        Me.DbAfectados.Name = "DbAfectados"
        Me.DbAfectados.Size = New System.Drawing.Size(836, 400)
        Me.DbAfectados.TabIndex = 5
        Me.DbAfectados.AllowUserToAddRows = False
        Me.DbAfectados.AllowUserToDeleteRows = False
        Me.DbAfectados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbAfectados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbAfectados.MultiSelect = False
        Me.DbAfectados.ReadOnly = True
        Me.DbAfectados.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(200, 472)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(648, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnAplicar
        '
        Me.BtnAplicar.Location = New System.Drawing.Point(12, 500)
        Me.BtnAplicar.Name = "BtnAplicar"
        Me.BtnAplicar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAplicar.TabIndex = 6
        Me.BtnAplicar.Text = "&Aplicar"
        Me.BtnAplicar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(101, 500)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 7
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Accmore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 540)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbDepartamento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbAccion)
        Me.Controls.Add(Me.LblValor)
        Me.Controls.Add(Me.TxtValor)
        Me.Controls.Add(Me.CmbImpuesto)
        Me.Controls.Add(Me.BtnListar)
        Me.Controls.Add(Me.DbAfectados)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.BtnAplicar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Accmore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acciones simultáneas sobre productos"
        CType(Me.DbAfectados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbAccion As System.Windows.Forms.ComboBox
    Friend WithEvents LblValor As System.Windows.Forms.Label
    Friend WithEvents TxtValor As System.Windows.Forms.TextBox
    Friend WithEvents CmbImpuesto As System.Windows.Forms.ComboBox
    Friend WithEvents BtnListar As System.Windows.Forms.Button
    Friend WithEvents DbAfectados As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents BtnAplicar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

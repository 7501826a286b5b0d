<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Produceformula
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
        Me.BtnFinal = New System.Windows.Forms.Button()
        Me.lblcodfinal = New System.Windows.Forms.Label()
        Me.LblDescribeFinal = New System.Windows.Forms.Label()
        Me.BtnComponente = New System.Windows.Forms.Button()
        Me.lblcodprod = New System.Windows.Forms.Label()
        Me.lbldescribe = New System.Windows.Forms.Label()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.lblinterno = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCantidad = New System.Windows.Forms.TextBox()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.DbFormula = New System.Windows.Forms.DataGridView()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnFinal
        '
        Me.BtnFinal.Location = New System.Drawing.Point(12, 8)
        Me.BtnFinal.Name = "BtnFinal"
        Me.BtnFinal.Size = New System.Drawing.Size(120, 24)
        Me.BtnFinal.TabIndex = 0
        Me.BtnFinal.Text = "&Producto final..."
        '
        'lblcodfinal
        '
        Me.lblcodfinal.Location = New System.Drawing.Point(138, 12)
        Me.lblcodfinal.Name = "lblcodfinal"
        Me.lblcodfinal.Size = New System.Drawing.Size(110, 18)
        Me.lblcodfinal.Text = ""
        Me.lblcodfinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'LblDescribeFinal
        '
        Me.LblDescribeFinal.Location = New System.Drawing.Point(252, 12)
        Me.LblDescribeFinal.Name = "LblDescribeFinal"
        Me.LblDescribeFinal.Size = New System.Drawing.Size(496, 18)
        Me.LblDescribeFinal.Text = ""
        Me.LblDescribeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'BtnComponente
        '
        Me.BtnComponente.Location = New System.Drawing.Point(12, 40)
        Me.BtnComponente.Name = "BtnComponente"
        Me.BtnComponente.Size = New System.Drawing.Size(120, 24)
        Me.BtnComponente.TabIndex = 1
        Me.BtnComponente.Text = "&Componente..."
        '
        'lblcodprod
        '
        Me.lblcodprod.Location = New System.Drawing.Point(138, 44)
        Me.lblcodprod.Name = "lblcodprod"
        Me.lblcodprod.Size = New System.Drawing.Size(110, 18)
        Me.lblcodprod.Text = ""
        '
        'lbldescribe
        '
        Me.lbldescribe.Location = New System.Drawing.Point(252, 44)
        Me.lbldescribe.Name = "lbldescribe"
        Me.lbldescribe.Size = New System.Drawing.Size(250, 18)
        Me.lbldescribe.Text = ""
        '
        'lbltipounidad
        '
        Me.lbltipounidad.Location = New System.Drawing.Point(506, 44)
        Me.lbltipounidad.Name = "lbltipounidad"
        Me.lbltipounidad.Size = New System.Drawing.Size(50, 18)
        Me.lbltipounidad.Text = ""
        '
        'lblinterno
        '
        Me.lblinterno.Location = New System.Drawing.Point(558, 44)
        Me.lblinterno.Name = "lblinterno"
        Me.lblinterno.Size = New System.Drawing.Size(80, 18)
        Me.lblinterno.Text = ""
        Me.lblinterno.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(560, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 18)
        Me.Label1.Text = "Cantidad"
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Location = New System.Drawing.Point(616, 41)
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(60, 20)
        Me.TxtCantidad.TabIndex = 2
        Me.TxtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Location = New System.Drawing.Point(680, 39)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(68, 24)
        Me.BtnAgregar.TabIndex = 3
        Me.BtnAgregar.Text = "&Agregar"
        '
        'DbFormula
        '
        Me.DbFormula.Location = New System.Drawing.Point(12, 72)
        Me.DbFormula.Name = "DbFormula"
        Me.DbFormula.Size = New System.Drawing.Size(736, 350)
        Me.DbFormula.TabIndex = 4
        Me.DbFormula.AllowUserToAddRows = False
        Me.DbFormula.AllowUserToDeleteRows = False
        Me.DbFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbFormula.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbFormula.MultiSelect = False
        Me.DbFormula.ReadOnly = True
        Me.DbFormula.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(12, 440)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(85, 28)
        Me.BtnQuitar.TabIndex = 5
        Me.BtnQuitar.Text = "&Quitar"
        Me.BtnQuitar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(101, 440)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(85, 28)
        Me.BtnGuardar.TabIndex = 6
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(190, 440)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 28)
        Me.BtnEliminar.TabIndex = 7
        Me.BtnEliminar.Text = "&Eliminar fórmula"
        Me.BtnEliminar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(304, 440)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 8
        Me.BtnCerrar.Text = "C&errar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Produceformula
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.BtnFinal)
        Me.Controls.Add(Me.lblcodfinal)
        Me.Controls.Add(Me.LblDescribeFinal)
        Me.Controls.Add(Me.BtnComponente)
        Me.Controls.Add(Me.lblcodprod)
        Me.Controls.Add(Me.lbldescribe)
        Me.Controls.Add(Me.lbltipounidad)
        Me.Controls.Add(Me.lblinterno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCantidad)
        Me.Controls.Add(Me.BtnAgregar)
        Me.Controls.Add(Me.DbFormula)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Produceformula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fórmulas de Producción"
        CType(Me.DbFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnFinal As System.Windows.Forms.Button
    Friend WithEvents lblcodfinal As System.Windows.Forms.Label
    Friend WithEvents LblDescribeFinal As System.Windows.Forms.Label
    Friend WithEvents BtnComponente As System.Windows.Forms.Button
    Friend WithEvents lblcodprod As System.Windows.Forms.Label
    Friend WithEvents lbldescribe As System.Windows.Forms.Label
    Friend WithEvents lbltipounidad As System.Windows.Forms.Label
    Friend WithEvents lblinterno As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents DbFormula As System.Windows.Forms.DataGridView
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PseudoInvent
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
        Me.LblProducto = New System.Windows.Forms.Label()
        Me.DbPseudo = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAlterno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDescribe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCantidad = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbPrecio = New System.Windows.Forms.ComboBox()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbPseudo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(12, 10)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(616, 20)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'DbPseudo
        '
        Me.DbPseudo.Location = New System.Drawing.Point(12, 36)
        Me.DbPseudo.Name = "DbPseudo"
        Me.DbPseudo.Size = New System.Drawing.Size(616, 250)
        Me.DbPseudo.TabIndex = 0
        Me.DbPseudo.AllowUserToAddRows = False
        Me.DbPseudo.AllowUserToDeleteRows = False
        Me.DbPseudo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPseudo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPseudo.MultiSelect = False
        Me.DbPseudo.ReadOnly = True
        Me.DbPseudo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 18)
        Me.Label1.Text = "Código alterno"
        Me.Label1.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtAlterno
        '
        Me.TxtAlterno.Location = New System.Drawing.Point(100, 297)
        Me.TxtAlterno.Name = "TxtAlterno"
        Me.TxtAlterno.Size = New System.Drawing.Size(120, 20)
        Me.TxtAlterno.TabIndex = 1
        Me.TxtAlterno.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.TxtAlterno.MaxLength = 15
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(230, 300)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "Descripción"
        Me.Label2.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtDescribe
        '
        Me.TxtDescribe.Location = New System.Drawing.Point(302, 297)
        Me.TxtDescribe.Name = "TxtDescribe"
        Me.TxtDescribe.Size = New System.Drawing.Size(326, 20)
        Me.TxtDescribe.TabIndex = 2
        Me.TxtDescribe.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.TxtDescribe.MaxLength = 80
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 328)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 18)
        Me.Label3.Text = "Cantidad"
        Me.Label3.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Location = New System.Drawing.Point(100, 325)
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(70, 20)
        Me.TxtCantidad.TabIndex = 3
        Me.TxtCantidad.Text = "1"
        Me.TxtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCantidad.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(230, 328)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        Me.Label4.Text = "Precio"
        Me.Label4.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'CmbPrecio
        '
        Me.CmbPrecio.Location = New System.Drawing.Point(302, 325)
        Me.CmbPrecio.Name = "CmbPrecio"
        Me.CmbPrecio.Size = New System.Drawing.Size(120, 21)
        Me.CmbPrecio.TabIndex = 4
        Me.CmbPrecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrecio.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Location = New System.Drawing.Point(12, 380)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAgregar.TabIndex = 5
        Me.BtnAgregar.Text = "&Agregar"
        Me.BtnAgregar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(101, 380)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(85, 28)
        Me.BtnEliminar.TabIndex = 6
        Me.BtnEliminar.Text = "&Eliminar"
        Me.BtnEliminar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(543, 380)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 7
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'PseudoInvent
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.DbPseudo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtAlterno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDescribe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtCantidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbPrecio)
        Me.Controls.Add(Me.BtnAgregar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "PseudoInvent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Códigos alternos del producto"
        CType(Me.DbPseudo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents DbPseudo As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtAlterno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbPrecio As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

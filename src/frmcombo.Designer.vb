<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcombo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.LblComponente = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.DbCombo = New System.Windows.Forms.DataGridView()
        Me.LblCosto = New System.Windows.Forms.Label()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(12, 10)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(736, 20)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "Componente"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(86, 41)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.Size = New System.Drawing.Size(110, 20)
        Me.TxtCodigo.TabIndex = 0
        '
        'btnsearch
        '
        Me.btnsearch.Location = New System.Drawing.Point(200, 39)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(70, 24)
        Me.btnsearch.TabIndex = 1
        Me.btnsearch.Text = "&Buscar"
        '
        'LblComponente
        '
        Me.LblComponente.Location = New System.Drawing.Point(276, 44)
        Me.LblComponente.Name = "LblComponente"
        Me.LblComponente.Size = New System.Drawing.Size(270, 18)
        Me.LblComponente.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(550, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 18)
        Me.Label2.Text = "Cantidad"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(608, 41)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(60, 20)
        Me.txtcant.TabIndex = 2
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Location = New System.Drawing.Point(674, 39)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(74, 24)
        Me.BtnAgregar.TabIndex = 3
        Me.BtnAgregar.Text = "&Agregar"
        '
        'DbCombo
        '
        Me.DbCombo.Location = New System.Drawing.Point(12, 72)
        Me.DbCombo.Name = "DbCombo"
        Me.DbCombo.Size = New System.Drawing.Size(736, 310)
        Me.DbCombo.TabIndex = 4
        Me.DbCombo.AllowUserToAddRows = False
        Me.DbCombo.AllowUserToDeleteRows = False
        Me.DbCombo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbCombo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbCombo.MultiSelect = False
        Me.DbCombo.ReadOnly = True
        Me.DbCombo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblCosto
        '
        Me.LblCosto.Location = New System.Drawing.Point(400, 390)
        Me.LblCosto.Name = "LblCosto"
        Me.LblCosto.Size = New System.Drawing.Size(348, 18)
        Me.LblCosto.Text = ""
        Me.LblCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblCosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCosto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(12, 430)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(85, 28)
        Me.BtnQuitar.TabIndex = 5
        Me.BtnQuitar.Text = "&Quitar"
        Me.BtnQuitar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(101, 430)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(85, 28)
        Me.BtnGuardar.TabIndex = 6
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(190, 430)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 7
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmcombo
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCodigo)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.LblComponente)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.BtnAgregar)
        Me.Controls.Add(Me.DbCombo)
        Me.Controls.Add(Me.LblCosto)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "frmcombo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Producto Compuesto"
        CType(Me.DbCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents LblComponente As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents DbCombo As System.Windows.Forms.DataGridView
    Friend WithEvents LblCosto As System.Windows.Forms.Label
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

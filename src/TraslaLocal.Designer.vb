<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraslaLocal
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
        Me.DbExistencias = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbDesde = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbHacia = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCantidad = New System.Windows.Forms.TextBox()
        Me.LblUnidad = New System.Windows.Forms.Label()
        Me.BtnTrasladar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbExistencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(12, 10)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(436, 20)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'DbExistencias
        '
        Me.DbExistencias.Location = New System.Drawing.Point(12, 36)
        Me.DbExistencias.Name = "DbExistencias"
        Me.DbExistencias.Size = New System.Drawing.Size(436, 250)
        Me.DbExistencias.TabIndex = 0
        Me.DbExistencias.AllowUserToAddRows = False
        Me.DbExistencias.AllowUserToDeleteRows = False
        Me.DbExistencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbExistencias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbExistencias.MultiSelect = False
        Me.DbExistencias.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 18)
        Me.Label1.Text = "Desde"
        '
        'CmbDesde
        '
        Me.CmbDesde.Location = New System.Drawing.Point(60, 297)
        Me.CmbDesde.Name = "CmbDesde"
        Me.CmbDesde.Size = New System.Drawing.Size(140, 21)
        Me.CmbDesde.TabIndex = 1
        Me.CmbDesde.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(215, 300)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 18)
        Me.Label2.Text = "Hacia"
        '
        'CmbHacia
        '
        Me.CmbHacia.Location = New System.Drawing.Point(262, 297)
        Me.CmbHacia.Name = "CmbHacia"
        Me.CmbHacia.Size = New System.Drawing.Size(140, 21)
        Me.CmbHacia.TabIndex = 2
        Me.CmbHacia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 334)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 18)
        Me.Label3.Text = "Cantidad"
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Location = New System.Drawing.Point(70, 331)
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(90, 20)
        Me.TxtCantidad.TabIndex = 3
        Me.TxtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblUnidad
        '
        Me.LblUnidad.Location = New System.Drawing.Point(166, 334)
        Me.LblUnidad.Name = "LblUnidad"
        Me.LblUnidad.Size = New System.Drawing.Size(60, 18)
        Me.LblUnidad.Text = ""
        '
        'BtnTrasladar
        '
        Me.BtnTrasladar.Location = New System.Drawing.Point(262, 378)
        Me.BtnTrasladar.Name = "BtnTrasladar"
        Me.BtnTrasladar.Size = New System.Drawing.Size(90, 28)
        Me.BtnTrasladar.TabIndex = 4
        Me.BtnTrasladar.Text = "&Trasladar"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(358, 378)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCerrar.TabIndex = 5
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'TraslaLocal
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 420)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.DbExistencias)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbDesde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbHacia)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtCantidad)
        Me.Controls.Add(Me.LblUnidad)
        Me.Controls.Add(Me.BtnTrasladar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "TraslaLocal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Traslado entre depósitos"
        CType(Me.DbExistencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents DbExistencias As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbDesde As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbHacia As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents LblUnidad As System.Windows.Forms.Label
    Friend WithEvents BtnTrasladar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

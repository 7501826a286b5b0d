<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrasladosRecibidos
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
        Me.CmbVer = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbDestino = New System.Windows.Forms.ComboBox()
        Me.DbRecibidos = New System.Windows.Forms.DataGridView()
        Me.BtnActualizar = New System.Windows.Forms.Button()
        Me.BtnAplicar = New System.Windows.Forms.Button()
        Me.BtnAplicarTodo = New System.Windows.Forms.Button()
        Me.BtnRechazar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbRecibidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 18)
        Me.Label1.Text = "Mostrar"
        '
        'CmbVer
        '
        Me.CmbVer.Location = New System.Drawing.Point(66, 9)
        Me.CmbVer.Name = "CmbVer"
        Me.CmbVer.Size = New System.Drawing.Size(160, 21)
        Me.CmbVer.TabIndex = 0
        Me.CmbVer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "Ingresar en"
        '
        'CmbDestino
        '
        Me.CmbDestino.Location = New System.Drawing.Point(314, 9)
        Me.CmbDestino.Name = "CmbDestino"
        Me.CmbDestino.Size = New System.Drawing.Size(140, 21)
        Me.CmbDestino.TabIndex = 1
        Me.CmbDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'DbRecibidos
        '
        Me.DbRecibidos.Location = New System.Drawing.Point(12, 40)
        Me.DbRecibidos.Name = "DbRecibidos"
        Me.DbRecibidos.Size = New System.Drawing.Size(876, 420)
        Me.DbRecibidos.TabIndex = 2
        Me.DbRecibidos.AllowUserToAddRows = False
        Me.DbRecibidos.AllowUserToDeleteRows = False
        Me.DbRecibidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbRecibidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbRecibidos.MultiSelect = False
        Me.DbRecibidos.ReadOnly = True
        Me.DbRecibidos.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnActualizar
        '
        Me.BtnActualizar.Location = New System.Drawing.Point(12, 480)
        Me.BtnActualizar.Name = "BtnActualizar"
        Me.BtnActualizar.Size = New System.Drawing.Size(85, 28)
        Me.BtnActualizar.TabIndex = 3
        Me.BtnActualizar.Text = "Ac&tualizar"
        Me.BtnActualizar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAplicar
        '
        Me.BtnAplicar.Location = New System.Drawing.Point(101, 480)
        Me.BtnAplicar.Name = "BtnAplicar"
        Me.BtnAplicar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAplicar.TabIndex = 4
        Me.BtnAplicar.Text = "&Aplicar línea"
        Me.BtnAplicar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAplicarTodo
        '
        Me.BtnAplicarTodo.Location = New System.Drawing.Point(190, 480)
        Me.BtnAplicarTodo.Name = "BtnAplicarTodo"
        Me.BtnAplicarTodo.Size = New System.Drawing.Size(85, 28)
        Me.BtnAplicarTodo.TabIndex = 5
        Me.BtnAplicarTodo.Text = "Aplicar &todo"
        Me.BtnAplicarTodo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnRechazar
        '
        Me.BtnRechazar.Location = New System.Drawing.Point(279, 480)
        Me.BtnRechazar.Name = "BtnRechazar"
        Me.BtnRechazar.Size = New System.Drawing.Size(85, 28)
        Me.BtnRechazar.TabIndex = 6
        Me.BtnRechazar.Text = "&Rechazar"
        Me.BtnRechazar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(368, 480)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 7
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(457, 480)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 8
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TrasladosRecibidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbVer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbDestino)
        Me.Controls.Add(Me.DbRecibidos)
        Me.Controls.Add(Me.BtnActualizar)
        Me.Controls.Add(Me.BtnAplicar)
        Me.Controls.Add(Me.BtnAplicarTodo)
        Me.Controls.Add(Me.BtnRechazar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "TrasladosRecibidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recepción de Traslados"
        CType(Me.DbRecibidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbVer As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbDestino As System.Windows.Forms.ComboBox
    Friend WithEvents DbRecibidos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnActualizar As System.Windows.Forms.Button
    Friend WithEvents BtnAplicar As System.Windows.Forms.Button
    Friend WithEvents BtnAplicarTodo As System.Windows.Forms.Button
    Friend WithEvents BtnRechazar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

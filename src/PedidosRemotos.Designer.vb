<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedidosRemotos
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
        Me.dbitems = New System.Windows.Forms.DataGridView()
        Me.dbpedidos = New System.Windows.Forms.DataGridView()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnactualizar = New System.Windows.Forms.Button()
        Me.btnimprimir = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        CType(Me.dbitems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbpedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dbitems
        '
        Me.dbitems.AllowUserToAddRows = False
        Me.dbitems.AllowUserToDeleteRows = False
        Me.dbitems.ReadOnly = True
        Me.dbitems.BackgroundColor = System.Drawing.Color.White
        Me.dbitems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbitems.MultiSelect = False
        Me.dbitems.RowHeadersVisible = False
        Me.dbitems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbitems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dbitems.Name = "dbitems"
        '
        'dbpedidos
        '
        Me.dbpedidos.AllowUserToAddRows = False
        Me.dbpedidos.AllowUserToDeleteRows = False
        Me.dbpedidos.ReadOnly = True
        Me.dbpedidos.BackgroundColor = System.Drawing.Color.White
        Me.dbpedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbpedidos.MultiSelect = False
        Me.dbpedidos.RowHeadersVisible = False
        Me.dbpedidos.Dock = System.Windows.Forms.DockStyle.Top
        Me.dbpedidos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dbpedidos.Size = New System.Drawing.Size(800, 220)
        Me.dbpedidos.Name = "dbpedidos"
        '
        'lblestado
        '
        Me.lblestado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblestado.Size = New System.Drawing.Size(800, 24)
        Me.lblestado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblestado.Text = ""
        Me.lblestado.Name = "lblestado"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnactualizar)
        Me.Panel1.Controls.Add(Me.btnimprimir)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.Name = "Panel1"
        '
        'btnactualizar
        '
        Me.btnactualizar.BackColor = System.Drawing.SystemColors.Control
        Me.btnactualizar.Location = New System.Drawing.Point(8, 7)
        Me.btnactualizar.Size = New System.Drawing.Size(100, 27)
        Me.btnactualizar.Text = "&Actualizar"
        Me.btnactualizar.Name = "btnactualizar"
        '
        'btnimprimir
        '
        Me.btnimprimir.BackColor = System.Drawing.SystemColors.Control
        Me.btnimprimir.Location = New System.Drawing.Point(113, 7)
        Me.btnimprimir.Size = New System.Drawing.Size(120, 27)
        Me.btnimprimir.Text = "&Imprimir pedido"
        Me.btnimprimir.Name = "btnimprimir"
        '
        'btnsalir
        '
        Me.btnsalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnsalir.Location = New System.Drawing.Point(238, 7)
        Me.btnsalir.Size = New System.Drawing.Size(80, 27)
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.Name = "btnsalir"
        '
        'PedidosRemotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos en la Tienda Virtual"
        Me.Controls.Add(Me.dbitems)
        Me.Controls.Add(Me.dbpedidos)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PedidosRemotos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dbpedidos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbitems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dbitems As System.Windows.Forms.DataGridView
    Friend WithEvents dbpedidos As System.Windows.Forms.DataGridView
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnactualizar As System.Windows.Forms.Button
    Friend WithEvents btnimprimir As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListadoServicios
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
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.lblencontrados = New System.Windows.Forms.Label()
        Me.lblllamada = New System.Windows.Forms.Label()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.MultiSelect = False
        Me.db1.RowHeadersVisible = False
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        '
        'lblmensaje
        '
        Me.lblmensaje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblmensaje.Size = New System.Drawing.Size(700, 24)
        Me.lblmensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmensaje.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblmensaje.Text = ""
        Me.lblmensaje.Name = "lblmensaje"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.btnadd)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Controls.Add(Me.lblencontrados)
        Me.Panel1.Controls.Add(Me.lblllamada)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 40)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Buscar"
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 9)
        Me.TextBox1.Size = New System.Drawing.Size(260, 23)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Name = "TextBox1"
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.SystemColors.Control
        Me.btnadd.Location = New System.Drawing.Point(330, 7)
        Me.btnadd.Size = New System.Drawing.Size(90, 27)
        Me.btnadd.Text = "&Agregar"
        Me.btnadd.TabIndex = 1
        Me.btnadd.Name = "btnadd"
        '
        'btnsalir
        '
        Me.btnsalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnsalir.Location = New System.Drawing.Point(425, 7)
        Me.btnsalir.Size = New System.Drawing.Size(90, 27)
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.TabIndex = 2
        Me.btnsalir.Name = "btnsalir"
        '
        'lblencontrados
        '
        Me.lblencontrados.ForeColor = System.Drawing.Color.White
        Me.lblencontrados.Location = New System.Drawing.Point(525, 12)
        Me.lblencontrados.Size = New System.Drawing.Size(120, 20)
        Me.lblencontrados.Text = ""
        Me.lblencontrados.Name = "lblencontrados"
        '
        'lblllamada
        '
        Me.lblllamada.Location = New System.Drawing.Point(650, 12)
        Me.lblllamada.Size = New System.Drawing.Size(40, 20)
        Me.lblllamada.Text = ""
        Me.lblllamada.Visible = False
        Me.lblllamada.Name = "lblllamada"
        '
        'ListadoServicios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.CancelButton = Me.btnsalir
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista de Servicios"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lblmensaje)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ListadoServicios"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblmensaje As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents lblencontrados As System.Windows.Forms.Label
    Friend WithEvents lblllamada As System.Windows.Forms.Label
End Class

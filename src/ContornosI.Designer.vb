<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContornosI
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
        Me.pbimagen = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbimagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        Me.db1.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.db1.Name = "db1"
        '
        'pbimagen
        '
        Me.pbimagen.BackColor = System.Drawing.Color.Gainsboro
        Me.pbimagen.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbimagen.Size = New System.Drawing.Size(220, 300)
        Me.pbimagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbimagen.Name = "pbimagen"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnaceptar)
        Me.Panel2.Controls.Add(Me.btncancelar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(640, 44)
        Me.Panel2.Name = "Panel2"
        '
        'btnaceptar
        '
        Me.btnaceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnaceptar.Location = New System.Drawing.Point(440, 8)
        Me.btnaceptar.Size = New System.Drawing.Size(90, 29)
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.Name = "btnaceptar"
        '
        'btncancelar
        '
        Me.btncancelar.BackColor = System.Drawing.SystemColors.Control
        Me.btncancelar.Location = New System.Drawing.Point(540, 8)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.Name = "btncancelar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtbuscar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(640, 40)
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
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(60, 9)
        Me.txtbuscar.Size = New System.Drawing.Size(300, 23)
        Me.txtbuscar.TabIndex = 0
        Me.txtbuscar.Name = "txtbuscar"
        '
        'ContornosI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contornos"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.pbimagen)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ContornosI"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbimagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents pbimagen As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
End Class

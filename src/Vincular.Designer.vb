<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vincular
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblcuentas = New System.Windows.Forms.Label()
        Me.btnvincular = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lblnromesa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltcuenta = New System.Windows.Forms.Label()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.db1.Name = "db1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblcuentas)
        Me.Panel2.Controls.Add(Me.btnvincular)
        Me.Panel2.Controls.Add(Me.btncancelar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(640, 44)
        Me.Panel2.Name = "Panel2"
        '
        'lblcuentas
        '
        Me.lblcuentas.Location = New System.Drawing.Point(8, 14)
        Me.lblcuentas.Size = New System.Drawing.Size(250, 20)
        Me.lblcuentas.Text = ""
        Me.lblcuentas.Name = "lblcuentas"
        '
        'btnvincular
        '
        Me.btnvincular.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.btnvincular.Location = New System.Drawing.Point(420, 8)
        Me.btnvincular.Size = New System.Drawing.Size(110, 29)
        Me.btnvincular.Text = "&Vincular"
        Me.btnvincular.Name = "btnvincular"
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(540, 8)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.Name = "btncancelar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltipo)
        Me.Panel1.Controls.Add(Me.lblnromesa)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbltcuenta)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(640, 40)
        Me.Panel1.Name = "Panel1"
        '
        'lbltipo
        '
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.lbltipo.ForeColor = System.Drawing.Color.White
        Me.lbltipo.Location = New System.Drawing.Point(8, 10)
        Me.lbltipo.Size = New System.Drawing.Size(120, 22)
        Me.lbltipo.Text = ""
        Me.lbltipo.Name = "lbltipo"
        '
        'lblnromesa
        '
        Me.lblnromesa.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.lblnromesa.ForeColor = System.Drawing.Color.White
        Me.lblnromesa.Location = New System.Drawing.Point(130, 10)
        Me.lblnromesa.Size = New System.Drawing.Size(80, 22)
        Me.lblnromesa.Text = ""
        Me.lblnromesa.Name = "lblnromesa"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(330, 12)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Total a vincular"
        Me.Label1.Name = "Label1"
        '
        'lbltcuenta
        '
        Me.lbltcuenta.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.lbltcuenta.ForeColor = System.Drawing.Color.White
        Me.lbltcuenta.Location = New System.Drawing.Point(450, 10)
        Me.lbltcuenta.Size = New System.Drawing.Size(180, 22)
        Me.lbltcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcuenta.Text = "0"
        Me.lbltcuenta.Name = "lbltcuenta"
        '
        'Vincular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(640, 380)
        Me.CancelButton = Me.btncancelar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vincular a cuenta de Habitación"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Vincular"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblcuentas As System.Windows.Forms.Label
    Friend WithEvents btnvincular As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents lblnromesa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltcuenta As System.Windows.Forms.Label
End Class

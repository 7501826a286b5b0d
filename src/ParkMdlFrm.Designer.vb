<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParkMdlFrm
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
        Me.components = New System.ComponentModel.Container()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btncobrar = New System.Windows.Forms.Button()
        Me.btnimprimir = New System.Windows.Forms.Button()
        Me.lbltotaldia = New System.Windows.Forms.Label()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtplaca = New System.Windows.Forms.TextBox()
        Me.btnentrada = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ntarifa = New System.Windows.Forms.NumericUpDown()
        Me.lbldentro = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ntarifa, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Name = "db1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btncobrar)
        Me.Panel2.Controls.Add(Me.btnimprimir)
        Me.Panel2.Controls.Add(Me.lbltotaldia)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(640, 44)
        Me.Panel2.Name = "Panel2"
        '
        'btncobrar
        '
        Me.btncobrar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btncobrar.Location = New System.Drawing.Point(8, 8)
        Me.btncobrar.Size = New System.Drawing.Size(150, 29)
        Me.btncobrar.Text = "&Cobrar Salida"
        Me.btncobrar.Name = "btncobrar"
        '
        'btnimprimir
        '
        Me.btnimprimir.Location = New System.Drawing.Point(165, 8)
        Me.btnimprimir.Size = New System.Drawing.Size(120, 29)
        Me.btnimprimir.Text = "&Imprimir del día"
        Me.btnimprimir.Name = "btnimprimir"
        '
        'lbltotaldia
        '
        Me.lbltotaldia.Location = New System.Drawing.Point(295, 14)
        Me.lbltotaldia.Size = New System.Drawing.Size(250, 20)
        Me.lbltotaldia.Text = ""
        Me.lbltotaldia.Name = "lbltotaldia"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(550, 8)
        Me.btnsalir.Size = New System.Drawing.Size(80, 29)
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.Name = "btnsalir"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtplaca)
        Me.Panel1.Controls.Add(Me.btnentrada)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ntarifa)
        Me.Panel1.Controls.Add(Me.lbldentro)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(640, 76)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Placa"
        Me.Label1.Name = "Label1"
        '
        'txtplaca
        '
        Me.txtplaca.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtplaca.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold)
        Me.txtplaca.Location = New System.Drawing.Point(60, 7)
        Me.txtplaca.Size = New System.Drawing.Size(150, 29)
        Me.txtplaca.MaxLength = 15
        Me.txtplaca.TabIndex = 0
        Me.txtplaca.Name = "txtplaca"
        '
        'btnentrada
        '
        Me.btnentrada.BackColor = System.Drawing.SystemColors.Control
        Me.btnentrada.Location = New System.Drawing.Point(220, 7)
        Me.btnentrada.Size = New System.Drawing.Size(150, 29)
        Me.btnentrada.Text = "Registrar &Entrada"
        Me.btnentrada.TabIndex = 1
        Me.btnentrada.Name = "btnentrada"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 46)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Tarifa por hora"
        Me.Label2.Name = "Label2"
        '
        'ntarifa
        '
        Me.ntarifa.DecimalPlaces = 2
        Me.ntarifa.Location = New System.Drawing.Point(110, 43)
        Me.ntarifa.Size = New System.Drawing.Size(100, 23)
        Me.ntarifa.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ntarifa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ntarifa.Name = "ntarifa"
        '
        'lbldentro
        '
        Me.lbldentro.ForeColor = System.Drawing.Color.White
        Me.lbldentro.Location = New System.Drawing.Point(220, 46)
        Me.lbldentro.Size = New System.Drawing.Size(200, 20)
        Me.lbldentro.Text = ""
        Me.lbldentro.Name = "lbldentro"
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'ParkMdlFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.CancelButton = Me.btnsalir
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobro de Estacionamiento"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ParkMdlFrm"
        CType(Me.ntarifa, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents btncobrar As System.Windows.Forms.Button
    Friend WithEvents btnimprimir As System.Windows.Forms.Button
    Friend WithEvents lbltotaldia As System.Windows.Forms.Label
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtplaca As System.Windows.Forms.TextBox
    Friend WithEvents btnentrada As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ntarifa As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbldentro As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

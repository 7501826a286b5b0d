<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlaningHab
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
        Me.lblreservada = New System.Windows.Forms.Label()
        Me.lblocupada = New System.Windows.Forms.Label()
        Me.lblhabitacion = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ndias = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.btnver = New System.Windows.Forms.Button()
        Me.btntodas = New System.Windows.Forms.Button()
        Me.btnimprimir = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ndias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.RowHeadersVisible = False
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.ShowCellToolTips = True
        Me.db1.Name = "db1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblreservada)
        Me.Panel2.Controls.Add(Me.lblocupada)
        Me.Panel2.Controls.Add(Me.lblhabitacion)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(900, 30)
        Me.Panel2.Name = "Panel2"
        '
        'lblreservada
        '
        Me.lblreservada.Location = New System.Drawing.Point(8, 5)
        Me.lblreservada.Size = New System.Drawing.Size(110, 20)
        Me.lblreservada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblreservada.Text = "R  Reservada"
        Me.lblreservada.Name = "lblreservada"
        '
        'lblocupada
        '
        Me.lblocupada.Location = New System.Drawing.Point(125, 5)
        Me.lblocupada.Size = New System.Drawing.Size(110, 20)
        Me.lblocupada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblocupada.Text = "O  Ocupada"
        Me.lblocupada.Name = "lblocupada"
        '
        'lblhabitacion
        '
        Me.lblhabitacion.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.lblhabitacion.Location = New System.Drawing.Point(260, 5)
        Me.lblhabitacion.Size = New System.Drawing.Size(300, 20)
        Me.lblhabitacion.Text = ""
        Me.lblhabitacion.Name = "lblhabitacion"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtdesde)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ndias)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbtipo)
        Me.Panel1.Controls.Add(Me.btnver)
        Me.Panel1.Controls.Add(Me.btntodas)
        Me.Panel1.Controls.Add(Me.btnimprimir)
        Me.Panel1.Controls.Add(Me.btnsalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(900, 40)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.Text = "Desde"
        Me.Label1.Name = "Label1"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtdesde.Location = New System.Drawing.Point(55, 9)
        Me.dtdesde.Size = New System.Drawing.Size(110, 23)
        Me.dtdesde.Name = "dtdesde"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(175, 12)
        Me.Label2.Size = New System.Drawing.Size(35, 20)
        Me.Label2.Text = "Días"
        Me.Label2.Name = "Label2"
        '
        'ndias
        '
        Me.ndias.Location = New System.Drawing.Point(212, 9)
        Me.ndias.Size = New System.Drawing.Size(55, 23)
        Me.ndias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndias.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.ndias.Value = New Decimal(New Integer() {31, 0, 0, 0})
        Me.ndias.Name = "ndias"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(278, 12)
        Me.Label3.Size = New System.Drawing.Size(35, 20)
        Me.Label3.Text = "Tipo"
        Me.Label3.Name = "Label3"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Location = New System.Drawing.Point(315, 9)
        Me.cmbtipo.Size = New System.Drawing.Size(130, 23)
        Me.cmbtipo.Name = "cmbtipo"
        '
        'btnver
        '
        Me.btnver.BackColor = System.Drawing.SystemColors.Control
        Me.btnver.Location = New System.Drawing.Point(455, 7)
        Me.btnver.Size = New System.Drawing.Size(70, 27)
        Me.btnver.Text = "&Ver"
        Me.btnver.Name = "btnver"
        '
        'btntodas
        '
        Me.btntodas.BackColor = System.Drawing.SystemColors.Control
        Me.btntodas.Location = New System.Drawing.Point(530, 7)
        Me.btntodas.Size = New System.Drawing.Size(160, 27)
        Me.btntodas.Text = "&Todas las habitaciones"
        Me.btntodas.Name = "btntodas"
        '
        'btnimprimir
        '
        Me.btnimprimir.BackColor = System.Drawing.SystemColors.Control
        Me.btnimprimir.Location = New System.Drawing.Point(695, 7)
        Me.btnimprimir.Size = New System.Drawing.Size(80, 27)
        Me.btnimprimir.Text = "&Imprimir"
        Me.btnimprimir.Name = "btnimprimir"
        '
        'btnsalir
        '
        Me.btnsalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnsalir.Location = New System.Drawing.Point(780, 7)
        Me.btnsalir.Size = New System.Drawing.Size(80, 27)
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.Name = "btnsalir"
        '
        'PlaningHab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.CancelButton = Me.btnsalir
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cronograma de Habitaciones"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PlaningHab"
        CType(Me.ndias, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblreservada As System.Windows.Forms.Label
    Friend WithEvents lblocupada As System.Windows.Forms.Label
    Friend WithEvents lblhabitacion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ndias As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents btnver As System.Windows.Forms.Button
    Friend WithEvents btntodas As System.Windows.Forms.Button
    Friend WithEvents btnimprimir As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class

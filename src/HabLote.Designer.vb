<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HabLote
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblcode = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpalicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtprefijo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nhabitaciones = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblmodelo = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblinicia = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltermina = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkduplicpic = New System.Windows.Forms.CheckBox()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.lblstar = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtref
        '
        Me.txtref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtref.Enabled = False
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(343, 174)
        Me.txtref.MaxLength = 15
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(86, 25)
        Me.txtref.TabIndex = 138
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(220, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 25)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "Nro. Referencia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator7, Me.lblcode, Me.ToolStripSeparator2, Me.tlpalicar, Me.ToolStripSeparator4, Me.ToolStripSeparator6, Me.cmdexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(444, 39)
        Me.ToolStrip1.TabIndex = 141
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(71, 36)
        Me.ToolStripLabel1.Text = "Preparando "
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'lblcode
        '
        Me.lblcode.BackColor = System.Drawing.Color.Maroon
        Me.lblcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(15, 36)
        Me.lblcode.Text = "1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlpalicar
        '
        Me.tlpalicar.Enabled = False
        Me.tlpalicar.Image = My.Resources.Resources.accept
        Me.tlpalicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpalicar.Name = "tlpalicar"
        Me.tlpalicar.Size = New System.Drawing.Size(185, 36)
        Me.tlpalicar.Text = "Crear Lote de Habitaciones"
        Me.tlpalicar.ToolTipText = "Inicia creación de Lote de habitaciones"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'cmdexit
        '
        Me.cmdexit.Image = My.Resources.Resources.door_out
        Me.cmdexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(65, 36)
        Me.cmdexit.Text = "Salir"
        Me.cmdexit.ToolTipText = "Cerrar esta Ventana"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.SteelBlue
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(444, 45)
        Me.Label17.TabIndex = 142
        Me.Label17.Text = "Permite Crear un Lote habitaciones partiendo desde el numero de referencia selecc" &
    "ionada"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(7, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 47)
        Me.Label2.TabIndex = 144
        Me.Label2.Text = "Nro. Referencia de Muestra"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprefijo
        '
        Me.txtprefijo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtprefijo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprefijo.Location = New System.Drawing.Point(151, 174)
        Me.txtprefijo.MaxLength = 15
        Me.txtprefijo.Name = "txtprefijo"
        Me.txtprefijo.Size = New System.Drawing.Size(63, 25)
        Me.txtprefijo.TabIndex = 145
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 25)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "Prefijo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nhabitaciones
        '
        Me.nhabitaciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhabitaciones.Location = New System.Drawing.Point(151, 143)
        Me.nhabitaciones.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhabitaciones.Name = "nhabitaciones"
        Me.nhabitaciones.Size = New System.Drawing.Size(63, 25)
        Me.nhabitaciones.TabIndex = 298
        Me.nhabitaciones.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.LightGray
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 143)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(142, 25)
        Me.Label22.TabIndex = 297
        Me.Label22.Text = "Habitaciones a Crear"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodelo
        '
        Me.lblmodelo.BackColor = System.Drawing.Color.Silver
        Me.lblmodelo.Enabled = False
        Me.lblmodelo.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodelo.ForeColor = System.Drawing.Color.Maroon
        Me.lblmodelo.Location = New System.Drawing.Point(155, 87)
        Me.lblmodelo.Name = "lblmodelo"
        Me.lblmodelo.Size = New System.Drawing.Size(142, 47)
        Me.lblmodelo.TabIndex = 299
        Me.lblmodelo.Text = "P-001"
        Me.lblmodelo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(7, 208)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(129, 17)
        Me.Label42.TabIndex = 581
        Me.Label42.Text = "Resultado de Salida"
        '
        'lblinicia
        '
        Me.lblinicia.BackColor = System.Drawing.Color.Silver
        Me.lblinicia.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblinicia.ForeColor = System.Drawing.Color.Maroon
        Me.lblinicia.Location = New System.Drawing.Point(84, 234)
        Me.lblinicia.Name = "lblinicia"
        Me.lblinicia.Size = New System.Drawing.Size(104, 21)
        Me.lblinicia.TabIndex = 583
        Me.lblinicia.Text = "P-001"
        Me.lblinicia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 21)
        Me.Label6.TabIndex = 582
        Me.Label6.Text = "Inicia"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltermina
        '
        Me.lbltermina.BackColor = System.Drawing.Color.Silver
        Me.lbltermina.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbltermina.ForeColor = System.Drawing.Color.Maroon
        Me.lbltermina.Location = New System.Drawing.Point(327, 234)
        Me.lbltermina.Name = "lbltermina"
        Me.lbltermina.Size = New System.Drawing.Size(104, 21)
        Me.lbltermina.TabIndex = 585
        Me.lbltermina.Text = "P-001"
        Me.lbltermina.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DimGray
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(252, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 21)
        Me.Label8.TabIndex = 584
        Me.Label8.Text = "Termina"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkduplicpic
        '
        Me.chkduplicpic.AutoSize = True
        Me.chkduplicpic.Enabled = False
        Me.chkduplicpic.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkduplicpic.Location = New System.Drawing.Point(10, 268)
        Me.chkduplicpic.Name = "chkduplicpic"
        Me.chkduplicpic.Size = New System.Drawing.Size(187, 21)
        Me.chkduplicpic.TabIndex = 587
        Me.chkduplicpic.Text = "Duplicar la Imagen tambien"
        Me.chkduplicpic.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 307)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(444, 27)
        Me.pb1.TabIndex = 588
        '
        'lblstar
        '
        Me.lblstar.AutoSize = True
        Me.lblstar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblstar.ForeColor = System.Drawing.Color.Maroon
        Me.lblstar.Location = New System.Drawing.Point(252, 272)
        Me.lblstar.Name = "lblstar"
        Me.lblstar.Size = New System.Drawing.Size(104, 21)
        Me.lblstar.TabIndex = 589
        Me.lblstar.Text = "Sin Empezar"
        '
        'HabLote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 334)
        Me.Controls.Add(Me.lblstar)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.chkduplicpic)
        Me.Controls.Add(Me.lbltermina)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblinicia)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.lblmodelo)
        Me.Controls.Add(Me.nhabitaciones)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtprefijo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtref)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "HabLote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lote de Habitaciones"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtref As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tlpalicar As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblcode As ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents cmdexit As ToolStripButton
    Friend WithEvents Label17 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtprefijo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents nhabitaciones As NumericUpDown
    Friend WithEvents Label22 As Label
    Friend WithEvents lblmodelo As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents lblinicia As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lbltermina As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents chkduplicpic As CheckBox
    Friend WithEvents pb1 As ProgressBar
    Friend WithEvents lblstar As Label
End Class

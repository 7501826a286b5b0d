<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Renovar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Renovar))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidcta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpalicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pict4 = New System.Windows.Forms.PictureBox()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.lblcuantoes = New System.Windows.Forms.Label()
        Me.lblnoches = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblfingreso = New System.Windows.Forms.Label()
        Me.lblfsalida = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblhsalida = New System.Windows.Forms.Label()
        Me.lblhingreso = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblhorarenovada = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblcuantofue = New System.Windows.Forms.Label()
        Me.lbllasnoches = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblidcta, Me.ToolStripSeparator2, Me.tlpalicar, Me.ToolStripButton1, Me.cmdexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(559, 39)
        Me.ToolStrip1.TabIndex = 143
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(22, 36)
        Me.ToolStripLabel1.Text = "ID"
        '
        'lblidcta
        '
        Me.lblidcta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblidcta.Name = "lblidcta"
        Me.lblidcta.Size = New System.Drawing.Size(15, 36)
        Me.lblidcta.Text = "0"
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
        Me.tlpalicar.Size = New System.Drawing.Size(130, 36)
        Me.tlpalicar.Text = "Aplicar Cambios"
        Me.tlpalicar.ToolTipText = "Otorga el acceso de los huespedes a la habitación"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(559, 24)
        Me.MenuStrip1.TabIndex = 144
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(112, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(559, 33)
        Me.Label1.TabIndex = 334
        Me.Label1.Text = "Renovar Hospedaje"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pict4
        '
        Me.pict4.BackgroundImage = My.Resources.Resources.cross
        Me.pict4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict4.Location = New System.Drawing.Point(397, 230)
        Me.pict4.Name = "pict4"
        Me.pict4.Size = New System.Drawing.Size(38, 41)
        Me.pict4.TabIndex = 611
        Me.pict4.TabStop = False
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(152, 230)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(121, 25)
        Me.date2.TabIndex = 606
        '
        'lblcuantoes
        '
        Me.lblcuantoes.BackColor = System.Drawing.Color.PowderBlue
        Me.lblcuantoes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuantoes.Location = New System.Drawing.Point(441, 226)
        Me.lblcuantoes.Name = "lblcuantoes"
        Me.lblcuantoes.Size = New System.Drawing.Size(100, 25)
        Me.lblcuantoes.TabIndex = 610
        Me.lblcuantoes.Text = "Noches"
        Me.lblcuantoes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblnoches
        '
        Me.lblnoches.BackColor = System.Drawing.Color.DarkGray
        Me.lblnoches.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnoches.ForeColor = System.Drawing.Color.White
        Me.lblnoches.Location = New System.Drawing.Point(441, 251)
        Me.lblnoches.Name = "lblnoches"
        Me.lblnoches.Size = New System.Drawing.Size(100, 25)
        Me.lblnoches.TabIndex = 609
        Me.lblnoches.Text = "0"
        Me.lblnoches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 226)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 24)
        Me.Label13.TabIndex = 608
        Me.Label13.Text = "Fecha de Salida"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(16, 105)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(116, 17)
        Me.Label42.TabIndex = 612
        Me.Label42.Text = "Hospedaje Previo"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.TabIndex = 614
        Me.Label3.Text = "Fecha de Salida"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 19)
        Me.Label4.TabIndex = 613
        Me.Label4.Text = "Fecha de Ingreso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfingreso
        '
        Me.lblfingreso.AutoSize = True
        Me.lblfingreso.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfingreso.ForeColor = System.Drawing.Color.DimGray
        Me.lblfingreso.Location = New System.Drawing.Point(138, 123)
        Me.lblfingreso.Name = "lblfingreso"
        Me.lblfingreso.Size = New System.Drawing.Size(85, 19)
        Me.lblfingreso.TabIndex = 615
        Me.lblfingreso.Text = "04/05/1977"
        '
        'lblfsalida
        '
        Me.lblfsalida.AutoSize = True
        Me.lblfsalida.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfsalida.ForeColor = System.Drawing.Color.DimGray
        Me.lblfsalida.Location = New System.Drawing.Point(138, 144)
        Me.lblfsalida.Name = "lblfsalida"
        Me.lblfsalida.Size = New System.Drawing.Size(102, 19)
        Me.lblfsalida.TabIndex = 616
        Me.lblfsalida.Text = "0 Encontradas"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(235, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 24)
        Me.Label5.TabIndex = 618
        Me.Label5.Text = "Hora de Salida"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(235, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 24)
        Me.Label6.TabIndex = 617
        Me.Label6.Text = "Hora de Ingreso"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhsalida
        '
        Me.lblhsalida.AutoSize = True
        Me.lblhsalida.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblhsalida.ForeColor = System.Drawing.Color.DimGray
        Me.lblhsalida.Location = New System.Drawing.Point(348, 144)
        Me.lblhsalida.Name = "lblhsalida"
        Me.lblhsalida.Size = New System.Drawing.Size(65, 19)
        Me.lblhsalida.TabIndex = 620
        Me.lblhsalida.Text = "00:00:00"
        '
        'lblhingreso
        '
        Me.lblhingreso.AutoSize = True
        Me.lblhingreso.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblhingreso.ForeColor = System.Drawing.Color.DimGray
        Me.lblhingreso.Location = New System.Drawing.Point(348, 123)
        Me.lblhingreso.Name = "lblhingreso"
        Me.lblhingreso.Size = New System.Drawing.Size(65, 19)
        Me.lblhingreso.TabIndex = 619
        Me.lblhingreso.Text = "00:00:00"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Maroon
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(374, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 22)
        Me.Label7.TabIndex = 625
        Me.Label7.Text = "Estadía Larga"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Maroon
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(16, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(525, 22)
        Me.Label8.TabIndex = 626
        Me.Label8.Text = "Nueva Propuesta de Hospedaje"
        '
        'lblhorarenovada
        '
        Me.lblhorarenovada.AutoSize = True
        Me.lblhorarenovada.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblhorarenovada.ForeColor = System.Drawing.Color.DimGray
        Me.lblhorarenovada.Location = New System.Drawing.Point(148, 258)
        Me.lblhorarenovada.Name = "lblhorarenovada"
        Me.lblhorarenovada.Size = New System.Drawing.Size(65, 19)
        Me.lblhorarenovada.TabIndex = 628
        Me.lblhorarenovada.Text = "00:00:00"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(35, 254)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 24)
        Me.Label11.TabIndex = 627
        Me.Label11.Text = "Hora de Salida"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 17)
        Me.Label2.TabIndex = 629
        Me.Label2.Text = "Sin Retardo, esta a tiempo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(16, 278)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(231, 17)
        Me.Label12.TabIndex = 630
        Me.Label12.Text = "Números de Habitaciones Ocupadas"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(35, 304)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 30)
        Me.Label14.TabIndex = 631
        Me.Label14.Text = "22"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcuantofue
        '
        Me.lblcuantofue.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcuantofue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuantofue.Location = New System.Drawing.Point(441, 119)
        Me.lblcuantofue.Name = "lblcuantofue"
        Me.lblcuantofue.Size = New System.Drawing.Size(100, 25)
        Me.lblcuantofue.TabIndex = 633
        Me.lblcuantofue.Text = "Noches"
        Me.lblcuantofue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbllasnoches
        '
        Me.lbllasnoches.BackColor = System.Drawing.Color.Silver
        Me.lbllasnoches.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllasnoches.ForeColor = System.Drawing.Color.White
        Me.lbllasnoches.Location = New System.Drawing.Point(441, 144)
        Me.lbllasnoches.Name = "lbllasnoches"
        Me.lbllasnoches.Size = New System.Drawing.Size(100, 25)
        Me.lbllasnoches.TabIndex = 632
        Me.lbllasnoches.Text = "0"
        Me.lbllasnoches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Renovar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 354)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblcuantofue)
        Me.Controls.Add(Me.lbllasnoches)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblhorarenovada)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblhsalida)
        Me.Controls.Add(Me.lblhingreso)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblfsalida)
        Me.Controls.Add(Me.lblfingreso)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.pict4)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.lblcuantoes)
        Me.Controls.Add(Me.lblnoches)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Renovar"
        Me.Text = "Renovar"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblidcta As ToolStripLabel
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents cmdexit As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents pict4 As PictureBox
    Friend WithEvents date2 As DateTimePicker
    Friend WithEvents lblcuantoes As Label
    Friend WithEvents lblnoches As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblfingreso As Label
    Friend WithEvents lblfsalida As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblhsalida As Label
    Friend WithEvents lblhingreso As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblhorarenovada As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents tlpalicar As ToolStripButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lblcuantofue As Label
    Friend WithEvents lbllasnoches As Label
End Class

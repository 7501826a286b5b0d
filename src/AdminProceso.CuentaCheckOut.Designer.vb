Partial Class AdminProceso
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chkcarro.UseVisualStyleBackColor = True
        '
        'ToolStrip6
        '
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictcars, Me.ToolStripLabel14, Me.ToolStripSeparator22, Me.ToolStripLabel16, Me.LblTotalcarsAsign, Me.ToolStripSeparator23, Me.tladdcars, Me.ToolStripSeparator24, Me.tlremovecars, Me.ToolStripSeparator25})
        Me.ToolStrip6.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip6.TabIndex = 16
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'pictcars
        '
        Me.pictcars.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcars.Image = My.Resources.Resources._error
        Me.pictcars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcars.Name = "pictcars"
        Me.pictcars.Size = New System.Drawing.Size(36, 36)
        Me.pictcars.Text = "ToolStripButton2"
        '
        'ToolStripLabel14
        '
        Me.ToolStripLabel14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel14.Name = "ToolStripLabel14"
        Me.ToolStripLabel14.Size = New System.Drawing.Size(139, 36)
        Me.ToolStripLabel14.Text = "Vehiculos Vinculados"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel16
        '
        Me.ToolStripLabel16.Name = "ToolStripLabel16"
        Me.ToolStripLabel16.Size = New System.Drawing.Size(68, 36)
        Me.ToolStripLabel16.Text = "Registrados"
        '
        'LblTotalcarsAsign
        '
        Me.LblTotalcarsAsign.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalcarsAsign.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalcarsAsign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalcarsAsign.Name = "LblTotalcarsAsign"
        Me.LblTotalcarsAsign.Size = New System.Drawing.Size(15, 36)
        Me.LblTotalcarsAsign.Text = "0"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 39)
        '
        'tladdcars
        '
        Me.tladdcars.Enabled = False
        Me.tladdcars.Image = My.Resources.Resources.car_add
        Me.tladdcars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladdcars.Name = "tladdcars"
        Me.tladdcars.Size = New System.Drawing.Size(138, 36)
        Me.tladdcars.Text = "Agregar Vehiculos"
        Me.tladdcars.ToolTipText = "Agrega Vehiculos"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 39)
        '
        'tlremovecars
        '
        Me.tlremovecars.Enabled = False
        Me.tlremovecars.Image = My.Resources.Resources.car_delete
        Me.tlremovecars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremovecars.Name = "tlremovecars"
        Me.tlremovecars.Size = New System.Drawing.Size(36, 36)
        Me.tlremovecars.ToolTipText = "Remover Vehiculos"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.ToolStripSeparator4, Me.tledit, Me.tlkill, Me.ToolStripSeparator7, Me.tlcancel, Me.tlsave, Me.ToolStripSeparator6, Me.lbldondevoy, Me.ToolStripSeparator39, Me.tlaplicar})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(763, 39)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlnew
        '
        Me.tlnew.Enabled = False
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(78, 36)
        Me.tlnew.Text = "Nuevo"
        Me.tlnew.ToolTipText = "Nuevo Proceso"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(36, 36)
        Me.tledit.ToolTipText = "Modificar / Editar"
        '
        'tlkill
        '
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(36, 36)
        Me.tlkill.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(89, 36)
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar Modificaciones"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(85, 36)
        Me.tlsave.Text = "Guardar"
        Me.tlsave.ToolTipText = "Guardar Modificaciones"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'lbldondevoy
        '
        Me.lbldondevoy.ForeColor = System.Drawing.Color.Maroon
        Me.lbldondevoy.Name = "lbldondevoy"
        Me.lbldondevoy.Size = New System.Drawing.Size(137, 36)
        Me.lbldondevoy.Text = "5 Pasos para el Check-IN"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(6, 39)
        '
        'tlaplicar
        '
        Me.tlaplicar.Enabled = False
        Me.tlaplicar.Image = My.Resources.Resources.accept
        Me.tlaplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaplicar.Name = "tlaplicar"
        Me.tlaplicar.Size = New System.Drawing.Size(133, 36)
        Me.tlaplicar.Text = "Aplicar Check-IN"
        Me.tlaplicar.ToolTipText = "Otorga el acceso de los huespedes a la habitación"
        '
        'tcheckout
        '
        Me.tcheckout.Controls.Add(Me.TabControl2)
        Me.tcheckout.Controls.Add(Me.ToolStrip3)
        Me.tcheckout.Location = New System.Drawing.Point(4, 26)
        Me.tcheckout.Name = "tcheckout"
        Me.tcheckout.Padding = New System.Windows.Forms.Padding(3)
        Me.tcheckout.Size = New System.Drawing.Size(774, 386)
        Me.tcheckout.TabIndex = 1
        Me.tcheckout.Text = "Procesos y Check-Out"
        Me.tcheckout.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage13)
        Me.TabControl2.Controls.Add(Me.TabPage14)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(3, 42)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(768, 341)
        Me.TabControl2.TabIndex = 363
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label59)
        Me.TabPage13.Controls.Add(Me.ToolStrip9)
        Me.TabPage13.Controls.Add(Me.lblhb4)
        Me.TabPage13.Controls.Add(Me.Label39)
        Me.TabPage13.Controls.Add(Me.lbltb4)
        Me.TabPage13.Controls.Add(Me.Label46)
        Me.TabPage13.Controls.Add(Me.lbltexento)
        Me.TabPage13.Controls.Add(Me.lblhb3)
        Me.TabPage13.Controls.Add(Me.Label47)
        Me.TabPage13.Controls.Add(Me.lbltb3)
        Me.TabPage13.Controls.Add(Me.lblhb2)
        Me.TabPage13.Controls.Add(Me.Label43)
        Me.TabPage13.Controls.Add(Me.lbltb2)
        Me.TabPage13.Controls.Add(Me.lblhb1)
        Me.TabPage13.Controls.Add(Me.Label38)
        Me.TabPage13.Controls.Add(Me.lbltb1)
        Me.TabPage13.Controls.Add(Me.Label32)
        Me.TabPage13.Controls.Add(Me.Label34)
        Me.TabPage13.Controls.Add(Me.lblthabitaciones)
        Me.TabPage13.Location = New System.Drawing.Point(4, 26)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(755, 305)
        Me.TabPage13.TabIndex = 3
        Me.TabPage13.Text = "1.Cuenta Hotel"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Italic)
        Me.Label59.ForeColor = System.Drawing.Color.Maroon
        Me.Label59.Location = New System.Drawing.Point(3, 277)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(749, 25)
        Me.Label59.TabIndex = 629
        Me.Label59.Text = "Para culminar el Check-OUT debe cumplir con estos 4 Pasos Obligatorios" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ToolStrip9
        '
        Me.ToolStrip9.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictcta1, Me.ToolStripLabel22, Me.ToolStripLabel23, Me.ToolStripSeparator33, Me.ToolStripLabel24, Me.lblthab, Me.ToolStripSeparator34, Me.ToolStripSeparator35, Me.ToolStripSeparator36})
        Me.ToolStrip9.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip9.Name = "ToolStrip9"
        Me.ToolStrip9.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip9.TabIndex = 628
        Me.ToolStrip9.Text = "ToolStrip9"
        '
        'pictcta1
        '
        Me.pictcta1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcta1.Image = My.Resources.Resources._error
        Me.pictcta1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcta1.Name = "pictcta1"
        Me.pictcta1.Size = New System.Drawing.Size(36, 36)
        Me.pictcta1.Text = "ToolStripButton2"
        '
        'ToolStripLabel22
        '
        Me.ToolStripLabel22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel22.Name = "ToolStripLabel22"
        Me.ToolStripLabel22.Size = New System.Drawing.Size(15, 36)
        Me.ToolStripLabel22.Text = "1"
        '
        'ToolStripLabel23
        '
        Me.ToolStripLabel23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel23.Name = "ToolStripLabel23"
        Me.ToolStripLabel23.Size = New System.Drawing.Size(73, 36)
        Me.ToolStripLabel23.Text = "Hospedaje"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel24
        '
        Me.ToolStripLabel24.Name = "ToolStripLabel24"
        Me.ToolStripLabel24.Size = New System.Drawing.Size(62, 36)
        Me.ToolStripLabel24.Text = "Disfrutado"
        '
        'lblthab
        '
        Me.lblthab.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblthab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblthab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblthab.Name = "lblthab"
        Me.lblthab.Size = New System.Drawing.Size(15, 36)
        Me.lblthab.Text = "0"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 39)
        '
        'lblhb4
        '
        Me.lblhb4.BackColor = System.Drawing.Color.DarkGray
        Me.lblhb4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblhb4.ForeColor = System.Drawing.Color.White
        Me.lblhb4.Location = New System.Drawing.Point(189, 175)
        Me.lblhb4.Name = "lblhb4"
        Me.lblhb4.Size = New System.Drawing.Size(45, 25)
        Me.lblhb4.TabIndex = 627
        Me.lblhb4.Text = "0"
        Me.lblhb4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(39, 174)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(144, 24)
        Me.Label39.TabIndex = 626
        Me.Label39.Text = "Total Base Imponible"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltb4
        '
        Me.lbltb4.BackColor = System.Drawing.Color.DarkGray
        Me.lbltb4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltb4.ForeColor = System.Drawing.Color.White
        Me.lbltb4.Location = New System.Drawing.Point(238, 175)
        Me.lbltb4.Name = "lbltb4"
        Me.lbltb4.Size = New System.Drawing.Size(140, 25)
        Me.lbltb4.TabIndex = 625
        Me.lbltb4.Text = "0"
        Me.lbltb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(39, 202)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(144, 24)
        Me.Label46.TabIndex = 624
        Me.Label46.Text = "Total Exento"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltexento
        '
        Me.lbltexento.BackColor = System.Drawing.Color.DarkGray
        Me.lbltexento.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltexento.ForeColor = System.Drawing.Color.White
        Me.lbltexento.Location = New System.Drawing.Point(238, 203)
        Me.lbltexento.Name = "lbltexento"
        Me.lbltexento.Size = New System.Drawing.Size(140, 25)
        Me.lbltexento.TabIndex = 623
        Me.lbltexento.Text = "0"
        Me.lbltexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhb3
        '
        Me.lblhb3.BackColor = System.Drawing.Color.DarkGray
        Me.lblhb3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblhb3.ForeColor = System.Drawing.Color.White
        Me.lblhb3.Location = New System.Drawing.Point(189, 147)
        Me.lblhb3.Name = "lblhb3"
        Me.lblhb3.Size = New System.Drawing.Size(45, 25)
        Me.lblhb3.TabIndex = 622
        Me.lblhb3.Text = "0"
        Me.lblhb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(39, 146)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(144, 24)
        Me.Label47.TabIndex = 620
        Me.Label47.Text = "Total Base Imponible"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltb3
        '
        Me.lbltb3.BackColor = System.Drawing.Color.DarkGray
        Me.lbltb3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltb3.ForeColor = System.Drawing.Color.White
        Me.lbltb3.Location = New System.Drawing.Point(238, 147)
        Me.lbltb3.Name = "lbltb3"
        Me.lbltb3.Size = New System.Drawing.Size(140, 25)
        Me.lbltb3.TabIndex = 619
        Me.lbltb3.Text = "0"
        Me.lbltb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhb2
        '
        Me.lblhb2.BackColor = System.Drawing.Color.DarkGray
        Me.lblhb2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblhb2.ForeColor = System.Drawing.Color.White
        Me.lblhb2.Location = New System.Drawing.Point(189, 119)
        Me.lblhb2.Name = "lblhb2"
        Me.lblhb2.Size = New System.Drawing.Size(45, 25)
        Me.lblhb2.TabIndex = 618
        Me.lblhb2.Text = "0"
        Me.lblhb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(39, 118)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(144, 24)
        Me.Label43.TabIndex = 616
        Me.Label43.Text = "Total Base Imponible"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltb2
        '
        Me.lbltb2.BackColor = System.Drawing.Color.DarkGray
        Me.lbltb2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltb2.ForeColor = System.Drawing.Color.White
        Me.lbltb2.Location = New System.Drawing.Point(238, 119)
        Me.lbltb2.Name = "lbltb2"
        Me.lbltb2.Size = New System.Drawing.Size(140, 25)
        Me.lbltb2.TabIndex = 615
        Me.lbltb2.Text = "0"
        Me.lbltb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhb1
        '
        Me.lblhb1.BackColor = System.Drawing.Color.DarkGray
        Me.lblhb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblhb1.ForeColor = System.Drawing.Color.White
        Me.lblhb1.Location = New System.Drawing.Point(189, 91)
        Me.lblhb1.Name = "lblhb1"
        Me.lblhb1.Size = New System.Drawing.Size(45, 25)
        Me.lblhb1.TabIndex = 614
        Me.lblhb1.Text = "0"
        Me.lblhb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(39, 92)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(144, 24)
        Me.Label38.TabIndex = 612
        Me.Label38.Text = "Total Base Imponible"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltb1
        '
        Me.lbltb1.BackColor = System.Drawing.Color.DarkGray
        Me.lbltb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltb1.ForeColor = System.Drawing.Color.White
        Me.lbltb1.Location = New System.Drawing.Point(238, 91)
        Me.lbltb1.Name = "lbltb1"
        Me.lbltb1.Size = New System.Drawing.Size(140, 25)
        Me.lbltb1.TabIndex = 611
        Me.lbltb1.Text = "0"
        Me.lbltb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.DimGray
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(380, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 165)
        Me.Label32.TabIndex = 610
        Me.Label32.Text = "Bs.$$$"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(36, 62)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(196, 24)
        Me.Label34.TabIndex = 609
        Me.Label34.Text = "Sub - Total Por Habitaciones"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblthabitaciones
        '
        Me.lblthabitaciones.BackColor = System.Drawing.Color.DarkGray
        Me.lblthabitaciones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblthabitaciones.ForeColor = System.Drawing.Color.White
        Me.lblthabitaciones.Location = New System.Drawing.Point(238, 63)
        Me.lblthabitaciones.Name = "lblthabitaciones"
        Me.lblthabitaciones.Size = New System.Drawing.Size(140, 25)
        Me.lblthabitaciones.TabIndex = 608
        Me.lblthabitaciones.Text = "0"
        Me.lblthabitaciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage14.Controls.Add(Me.ToolStrip10)
        Me.TabPage14.Location = New System.Drawing.Point(4, 26)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(755, 305)
        Me.TabPage14.TabIndex = 4
        Me.TabPage14.Text = "2.Cuenta Restaurant"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.dbrestaurante, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(749, 260)
        Me.TableLayoutPanel5.TabIndex = 630
        '
        'dbrestaurante
        '
        Me.dbrestaurante.AllowUserToAddRows = False
        Me.dbrestaurante.AllowUserToDeleteRows = False
        Me.dbrestaurante.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbrestaurante.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbrestaurante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbrestaurante.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.dbrestaurante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbrestaurante.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dbrestaurante.Location = New System.Drawing.Point(3, 3)
        Me.dbrestaurante.Name = "dbrestaurante"
        Me.dbrestaurante.ReadOnly = True
        Me.dbrestaurante.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbrestaurante.Size = New System.Drawing.Size(743, 228)
        Me.dbrestaurante.TabIndex = 10
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Panel9, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 237)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(743, 20)
        Me.TableLayoutPanel8.TabIndex = 11
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lb5r)
        Me.Panel9.Controls.Add(Me.lbexr)
        Me.Panel9.Controls.Add(Me.lb1r)
        Me.Panel9.Controls.Add(Me.lbi4r)
        Me.Panel9.Controls.Add(Me.lb2r)
        Me.Panel9.Controls.Add(Me.lb4r)
        Me.Panel9.Controls.Add(Me.lbi2r)
        Me.Panel9.Controls.Add(Me.lb3r)
        Me.Panel9.Controls.Add(Me.lbi1r)
        Me.Panel9.Controls.Add(Me.lbi3r)
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(212, 14)
        Me.Panel9.TabIndex = 153
        Me.Panel9.Visible = False
        '
        'lb5r
        '
        Me.lb5r.BackColor = System.Drawing.Color.Gainsboro
        Me.lb5r.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5r.ForeColor = System.Drawing.Color.Navy
        Me.lb5r.Location = New System.Drawing.Point(100, -4)
        Me.lb5r.Name = "lb5r"
        Me.lb5r.Size = New System.Drawing.Size(12, 22)
        Me.lb5r.TabIndex = 154
        Me.lb5r.Text = "0"
        Me.lb5r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbexr
        '
        Me.lbexr.AutoSize = True
        Me.lbexr.Location = New System.Drawing.Point(72, 0)
        Me.lbexr.Name = "lbexr"
        Me.lbexr.Size = New System.Drawing.Size(15, 17)
        Me.lbexr.TabIndex = 153
        Me.lbexr.Text = "0"
        Me.lbexr.Visible = False
        '
        'lb1r
        '
        Me.lb1r.AutoSize = True
        Me.lb1r.Location = New System.Drawing.Point(3, 0)
        Me.lb1r.Name = "lb1r"
        Me.lb1r.Size = New System.Drawing.Size(15, 17)
        Me.lb1r.TabIndex = 150
        Me.lb1r.Text = "0"
        Me.lb1r.Visible = False
        '
        'lbi4r
        '
        Me.lbi4r.AutoSize = True
        Me.lbi4r.Location = New System.Drawing.Point(153, 3)
        Me.lbi4r.Name = "lbi4r"
        Me.lbi4r.Size = New System.Drawing.Size(15, 17)
        Me.lbi4r.TabIndex = 152
        Me.lbi4r.Text = "0"
        Me.lbi4r.Visible = False
        '
        'lb2r
        '
        Me.lb2r.AutoSize = True
        Me.lb2r.Location = New System.Drawing.Point(17, -2)
        Me.lb2r.Name = "lb2r"
        Me.lb2r.Size = New System.Drawing.Size(15, 17)
        Me.lb2r.TabIndex = 145
        Me.lb2r.Text = "0"
        Me.lb2r.Visible = False
        '
        'lb4r
        '
        Me.lb4r.BackColor = System.Drawing.Color.Gainsboro
        Me.lb4r.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4r.ForeColor = System.Drawing.Color.Navy
        Me.lb4r.Location = New System.Drawing.Point(54, -2)
        Me.lb4r.Name = "lb4r"
        Me.lb4r.Size = New System.Drawing.Size(12, 22)
        Me.lb4r.TabIndex = 151
        Me.lb4r.Text = "0"
        Me.lb4r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbi2r
        '
        Me.lbi2r.AutoSize = True
        Me.lbi2r.Location = New System.Drawing.Point(116, -1)
        Me.lbi2r.Name = "lbi2r"
        Me.lbi2r.Size = New System.Drawing.Size(15, 17)
        Me.lbi2r.TabIndex = 148
        Me.lbi2r.Text = "0"
        Me.lbi2r.Visible = False
        '
        'lb3r
        '
        Me.lb3r.AutoSize = True
        Me.lb3r.Location = New System.Drawing.Point(38, -2)
        Me.lb3r.Name = "lb3r"
        Me.lb3r.Size = New System.Drawing.Size(15, 17)
        Me.lb3r.TabIndex = 146
        Me.lb3r.Text = "0"
        Me.lb3r.Visible = False
        '
        'lbi1r
        '
        Me.lbi1r.AutoSize = True
        Me.lbi1r.Location = New System.Drawing.Point(102, 0)
        Me.lbi1r.Name = "lbi1r"
        Me.lbi1r.Size = New System.Drawing.Size(15, 17)
        Me.lbi1r.TabIndex = 147
        Me.lbi1r.Text = "0"
        Me.lbi1r.Visible = False
        '
        'lbi3r
        '
        Me.lbi3r.AutoSize = True
        Me.lbi3r.Location = New System.Drawing.Point(132, 0)
        Me.lbi3r.Name = "lbi3r"
        Me.lbi3r.Size = New System.Drawing.Size(15, 17)
        Me.lbi3r.TabIndex = 149
        Me.lbi3r.Text = "0"
        Me.lbi3r.Visible = False
        '
        'ToolStrip10
        '
        Me.ToolStrip10.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictrestaur, Me.ToolStripLabel27, Me.ToolStripSeparator37, Me.ToolStripLabel28, Me.ToolStripLabel29, Me.ToolStripSeparator38, Me.ToolStripLabel34, Me.lbltotalrest, Me.lblmonerest, Me.ToolStripSeparator50, Me.ToolStripButton8})
        Me.ToolStrip10.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip10.Name = "ToolStrip10"
        Me.ToolStrip10.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip10.TabIndex = 17
        Me.ToolStrip10.Text = "ToolStrip10"
        '
        'pictrestaur
        '
        Me.pictrestaur.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictrestaur.Image = My.Resources.Resources._error
        Me.pictrestaur.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictrestaur.Name = "pictrestaur"
        Me.pictrestaur.Size = New System.Drawing.Size(36, 36)
        Me.pictrestaur.Text = "ToolStripButton2"
        '
        'ToolStripLabel27
        '
        Me.ToolStripLabel27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel27.Name = "ToolStripLabel27"
        Me.ToolStripLabel27.Size = New System.Drawing.Size(74, 36)
        Me.ToolStripLabel27.Text = "Restaurant"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel28
        '
        Me.ToolStripLabel28.Name = "ToolStripLabel28"
        Me.ToolStripLabel28.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel28.Text = "Definidos"
        '
        'ToolStripLabel29
        '
        Me.ToolStripLabel29.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel29.Name = "ToolStripLabel29"
        Me.ToolStripLabel29.Size = New System.Drawing.Size(15, 36)
        Me.ToolStripLabel29.Text = "0"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel34
        '
        Me.ToolStripLabel34.Name = "ToolStripLabel34"
        Me.ToolStripLabel34.Size = New System.Drawing.Size(103, 36)
        Me.ToolStripLabel34.Text = "Total Restaurantes"
        '
        'lbltotalrest
        '
        Me.lbltotalrest.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotalrest.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalrest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotalrest.Name = "lbltotalrest"
        Me.lbltotalrest.Size = New System.Drawing.Size(15, 36)
        Me.lbltotalrest.Text = "0"
        '
        'lblmonerest
        '
        Me.lblmonerest.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmonerest.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonerest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmonerest.Name = "lblmonerest"
        Me.lblmonerest.Size = New System.Drawing.Size(22, 36)
        Me.lblmonerest.Text = "Bs"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.control_repeat
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Actualizar cuenta de Restaurante"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage1.Controls.Add(Me.ToolStrip11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 311)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "3.Otras Cuentas - Servicios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.dbservicios, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(754, 266)
        Me.TableLayoutPanel7.TabIndex = 631
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 229)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(748, 34)
        Me.TableLayoutPanel9.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(742, 28)
        Me.Panel7.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lb5o)
        Me.Panel10.Controls.Add(Me.lbexo)
        Me.Panel10.Controls.Add(Me.lb1o)
        Me.Panel10.Controls.Add(Me.lbi4o)
        Me.Panel10.Controls.Add(Me.lb2o)
        Me.Panel10.Controls.Add(Me.lb4o)
        Me.Panel10.Controls.Add(Me.lbi2o)
        Me.Panel10.Controls.Add(Me.lb3o)
        Me.Panel10.Controls.Add(Me.lbi1o)
        Me.Panel10.Controls.Add(Me.lbi3o)
        Me.Panel10.Location = New System.Drawing.Point(14, 4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(218, 20)
        Me.Panel10.TabIndex = 154
        Me.Panel10.Visible = False
        '
        'lb5o
        '
        Me.lb5o.BackColor = System.Drawing.Color.Gainsboro
        Me.lb5o.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5o.ForeColor = System.Drawing.Color.Navy
        Me.lb5o.Location = New System.Drawing.Point(73, -2)
        Me.lb5o.Name = "lb5o"
        Me.lb5o.Size = New System.Drawing.Size(12, 22)
        Me.lb5o.TabIndex = 154
        Me.lb5o.Text = "0"
        Me.lb5o.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbexo
        '
        Me.lbexo.AutoSize = True
        Me.lbexo.Location = New System.Drawing.Point(91, 1)
        Me.lbexo.Name = "lbexo"
        Me.lbexo.Size = New System.Drawing.Size(15, 17)
        Me.lbexo.TabIndex = 153
        Me.lbexo.Text = "0"
        Me.lbexo.Visible = False
        '
        'lb1o
        '
        Me.lb1o.AutoSize = True
        Me.lb1o.Location = New System.Drawing.Point(4, 2)
        Me.lb1o.Name = "lb1o"
        Me.lb1o.Size = New System.Drawing.Size(15, 17)
        Me.lb1o.TabIndex = 150
        Me.lb1o.Text = "0"
        Me.lb1o.Visible = False
        '
        'lbi4o
        '
        Me.lbi4o.AutoSize = True
        Me.lbi4o.Location = New System.Drawing.Point(195, 5)
        Me.lbi4o.Name = "lbi4o"
        Me.lbi4o.Size = New System.Drawing.Size(15, 17)
        Me.lbi4o.TabIndex = 152
        Me.lbi4o.Text = "0"
        Me.lbi4o.Visible = False
        '
        'lb2o
        '
        Me.lb2o.AutoSize = True
        Me.lb2o.Location = New System.Drawing.Point(18, 0)
        Me.lb2o.Name = "lb2o"
        Me.lb2o.Size = New System.Drawing.Size(15, 17)
        Me.lb2o.TabIndex = 145
        Me.lb2o.Text = "0"
        Me.lb2o.Visible = False
        '
        'lb4o
        '
        Me.lb4o.BackColor = System.Drawing.Color.Gainsboro
        Me.lb4o.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4o.ForeColor = System.Drawing.Color.Navy
        Me.lb4o.Location = New System.Drawing.Point(55, 0)
        Me.lb4o.Name = "lb4o"
        Me.lb4o.Size = New System.Drawing.Size(12, 22)
        Me.lb4o.TabIndex = 151
        Me.lb4o.Text = "0"
        Me.lb4o.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbi2o
        '
        Me.lbi2o.AutoSize = True
        Me.lbi2o.Location = New System.Drawing.Point(158, 1)
        Me.lbi2o.Name = "lbi2o"
        Me.lbi2o.Size = New System.Drawing.Size(15, 17)
        Me.lbi2o.TabIndex = 148
        Me.lbi2o.Text = "0"
        Me.lbi2o.Visible = False
        '
        'lb3o
        '
        Me.lb3o.AutoSize = True
        Me.lb3o.Location = New System.Drawing.Point(39, 0)
        Me.lb3o.Name = "lb3o"
        Me.lb3o.Size = New System.Drawing.Size(15, 17)
        Me.lb3o.TabIndex = 146
        Me.lb3o.Text = "0"
        Me.lb3o.Visible = False
        '
        'lbi1o
        '
        Me.lbi1o.AutoSize = True
        Me.lbi1o.Location = New System.Drawing.Point(144, 2)
        Me.lbi1o.Name = "lbi1o"
        Me.lbi1o.Size = New System.Drawing.Size(15, 17)
        Me.lbi1o.TabIndex = 147
        Me.lbi1o.Text = "0"
        Me.lbi1o.Visible = False
        '
        'lbi3o
        '
        Me.lbi3o.AutoSize = True
        Me.lbi3o.Location = New System.Drawing.Point(174, 2)
        Me.lbi3o.Name = "lbi3o"
        Me.lbi3o.Size = New System.Drawing.Size(15, 17)
        Me.lbi3o.TabIndex = 149
        Me.lbi3o.Text = "0"
        Me.lbi3o.Visible = False
        '
        'dbservicios
        '
        Me.dbservicios.AllowUserToAddRows = False
        Me.dbservicios.AllowUserToDeleteRows = False
        Me.dbservicios.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbservicios.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbservicios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbservicios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbservicios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbservicios.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dbservicios.Location = New System.Drawing.Point(3, 3)
        Me.dbservicios.Name = "dbservicios"
        Me.dbservicios.ReadOnly = True
        Me.dbservicios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbservicios.Size = New System.Drawing.Size(748, 220)
        Me.dbservicios.TabIndex = 10
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'ToolStrip11
        '
        Me.ToolStrip11.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictotrcta, Me.ToolStripLabel31, Me.ToolStripSeparator41, Me.ToolStripLabel32, Me.lbltotrser, Me.ToolStripSeparator42, Me.tladdservicio, Me.ToolStripSeparator43, Me.tlquitaservicio, Me.ToolStripSeparator44, Me.lblverifica, Me.tlverificar, Me.ToolStripSeparator45, Me.ToolStripLabel35, Me.lbltototrser, Me.lblmoneotre})
        Me.ToolStrip11.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip11.Name = "ToolStrip11"
        Me.ToolStrip11.Size = New System.Drawing.Size(754, 39)
        Me.ToolStrip11.TabIndex = 18
        Me.ToolStrip11.Text = "ToolStrip11"
        '
        'pictotrcta
        '
        Me.pictotrcta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictotrcta.Image = My.Resources.Resources._error
        Me.pictotrcta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictotrcta.Name = "pictotrcta"
        Me.pictotrcta.Size = New System.Drawing.Size(36, 36)
        Me.pictotrcta.Text = "ToolStripButton2"
        '
        'ToolStripLabel31
        '
        Me.ToolStripLabel31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel31.Name = "ToolStripLabel31"
        Me.ToolStripLabel31.Size = New System.Drawing.Size(101, 36)
        Me.ToolStripLabel31.Text = "Otros Servicios"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel32
        '
        Me.ToolStripLabel32.Name = "ToolStripLabel32"
        Me.ToolStripLabel32.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel32.Text = "Definidos"
        '
        'lbltotrser
        '
        Me.lbltotrser.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotrser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotrser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotrser.Name = "lbltotrser"
        Me.lbltotrser.Size = New System.Drawing.Size(15, 36)
        Me.lbltotrser.Text = "0"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(6, 39)
        '
        'tladdservicio
        '
        Me.tladdservicio.Enabled = False
        Me.tladdservicio.Image = My.Resources.Resources.add
        Me.tladdservicio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladdservicio.Name = "tladdservicio"
        Me.tladdservicio.Size = New System.Drawing.Size(76, 36)
        Me.tladdservicio.Text = "Incluir"
        Me.tladdservicio.ToolTipText = "Incluir Servicios adicionales"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(6, 39)
        '
        'tlquitaservicio
        '
        Me.tlquitaservicio.Enabled = False
        Me.tlquitaservicio.Image = My.Resources.Resources.delete1
        Me.tlquitaservicio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitaservicio.Name = "tlquitaservicio"
        Me.tlquitaservicio.Size = New System.Drawing.Size(36, 36)
        Me.tlquitaservicio.ToolTipText = "Remover servicios del listado"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 39)
        '
        'lblverifica
        '
        Me.lblverifica.Name = "lblverifica"
        Me.lblverifica.Size = New System.Drawing.Size(68, 36)
        Me.lblverifica.Text = "Sin Verificar"
        '
        'tlverificar
        '
        Me.tlverificar.Enabled = False
        Me.tlverificar.Image = My.Resources.Resources.accept
        Me.tlverificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlverificar.Name = "tlverificar"
        Me.tlverificar.Size = New System.Drawing.Size(95, 36)
        Me.tlverificar.Text = "Verificado"
        Me.tlverificar.ToolTipText = "Verificar los servicios adicionales"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel35
        '
        Me.ToolStripLabel35.Name = "ToolStripLabel35"
        Me.ToolStripLabel35.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripLabel35.Text = "Total Servicios"
        '
        'lbltototrser
        '
        Me.lbltototrser.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltototrser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltototrser.ForeColor = System.Drawing.Color.Maroon
        Me.lbltototrser.Name = "lbltototrser"
        Me.lbltototrser.Size = New System.Drawing.Size(15, 36)
        Me.lbltototrser.Text = "0"
        '
        'lblmoneotre
        '
        Me.lblmoneotre.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmoneotre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneotre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmoneotre.Name = "lblmoneotre"
        Me.lblmoneotre.Size = New System.Drawing.Size(22, 36)
        Me.lblmoneotre.Text = "Bs"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LblPedido)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.lblpvpserv1)
        Me.TabPage2.Controls.Add(Me.Lblpvpdesc1)
        Me.TabPage2.Controls.Add(Me.lbltbb5)
        Me.TabPage2.Controls.Add(Me.lblpvpsub)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.lblporser)
        Me.TabPage2.Controls.Add(Me.lblserv1)
        Me.TabPage2.Controls.Add(Me.lblprd)
        Me.TabPage2.Controls.Add(Me.lbldesc1)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.dbtodito)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.lblpvptotal)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.lblpvppagado)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.lbltotaltodo)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.lblabonado)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.lbltgotrmon)
        Me.TabPage2.Controls.Add(Me.lbltivaall)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.lbleiva4)
        Me.TabPage2.Controls.Add(Me.lbleiva3)
        Me.TabPage2.Controls.Add(Me.lbleiva2)
        Me.TabPage2.Controls.Add(Me.lbleiva1)
        Me.TabPage2.Controls.Add(Me.ToolStrip12)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.lbltbbex)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.lbltbb4)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.lbltbb3)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.lbltbb2)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.lbltbb1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(760, 311)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "4.Total General"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LblPedido
        '
        Me.LblPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblPedido.Location = New System.Drawing.Point(647, 73)
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Size = New System.Drawing.Size(86, 17)
        Me.LblPedido.TabIndex = 689
        Me.LblPedido.Text = "0"
        Me.LblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(660, 52)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(73, 17)
        Me.Label60.TabIndex = 688
        Me.Label60.Text = "Pedido"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpvpserv1
        '
        Me.lblpvpserv1.BackColor = System.Drawing.Color.Black
        Me.lblpvpserv1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblpvpserv1.ForeColor = System.Drawing.Color.Gold
        Me.lblpvpserv1.Location = New System.Drawing.Point(629, 201)
        Me.lblpvpserv1.Name = "lblpvpserv1"
        Me.lblpvpserv1.Size = New System.Drawing.Size(44, 22)
        Me.lblpvpserv1.TabIndex = 687
        Me.lblpvpserv1.Text = "0"
        Me.lblpvpserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpvpserv1.Visible = False
        '
        'Lblpvpdesc1
        '
        Me.Lblpvpdesc1.BackColor = System.Drawing.Color.Black
        Me.Lblpvpdesc1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Lblpvpdesc1.ForeColor = System.Drawing.Color.Gold
        Me.Lblpvpdesc1.Location = New System.Drawing.Point(629, 145)
        Me.Lblpvpdesc1.Name = "Lblpvpdesc1"
        Me.Lblpvpdesc1.Size = New System.Drawing.Size(44, 22)
        Me.Lblpvpdesc1.TabIndex = 686
        Me.Lblpvpdesc1.Text = "0"
        Me.Lblpvpdesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lblpvpdesc1.Visible = False
        '
        'lbltbb5
        '
        Me.lbltbb5.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbb5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbb5.ForeColor = System.Drawing.Color.White
        Me.lbltbb5.Location = New System.Drawing.Point(400, 223)
        Me.lbltbb5.Name = "lbltbb5"
        Me.lbltbb5.Size = New System.Drawing.Size(106, 12)
        Me.lbltbb5.TabIndex = 684
        Me.lbltbb5.Text = "0"
        Me.lbltbb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltbb5.Visible = False
        '
        'lblpvpsub
        '
        Me.lblpvpsub.BackColor = System.Drawing.Color.Black
        Me.lblpvpsub.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblpvpsub.ForeColor = System.Drawing.Color.Gold
        Me.lblpvpsub.Location = New System.Drawing.Point(301, 206)
        Me.lblpvpsub.Name = "lblpvpsub"
        Me.lblpvpsub.Size = New System.Drawing.Size(60, 22)
        Me.lblpvpsub.TabIndex = 683
        Me.lblpvpsub.Text = "0"
        Me.lblpvpsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpvpsub.Visible = False
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Gray
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Lime
        Me.Label58.Location = New System.Drawing.Point(629, 123)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 22)
        Me.Label58.TabIndex = 681
        Me.Label58.Text = "Descuento"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Gray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Lime
        Me.Label49.Location = New System.Drawing.Point(629, 179)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(70, 22)
        Me.Label49.TabIndex = 680
        Me.Label49.Text = "Recargo"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblporser
        '
        Me.lblporser.BackColor = System.Drawing.Color.Gray
        Me.lblporser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporser.ForeColor = System.Drawing.Color.Lime
        Me.lblporser.Location = New System.Drawing.Point(698, 179)
        Me.lblporser.Name = "lblporser"
        Me.lblporser.Size = New System.Drawing.Size(35, 22)
        Me.lblporser.TabIndex = 679
        Me.lblporser.Text = "0"
        Me.lblporser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblserv1
        '
        Me.lblserv1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblserv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserv1.ForeColor = System.Drawing.Color.Navy
        Me.lblserv1.Location = New System.Drawing.Point(629, 201)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Size = New System.Drawing.Size(104, 22)
        Me.lblserv1.TabIndex = 678
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprd
        '
        Me.lblprd.BackColor = System.Drawing.Color.Gray
        Me.lblprd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprd.ForeColor = System.Drawing.Color.Lime
        Me.lblprd.Location = New System.Drawing.Point(698, 123)
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Size = New System.Drawing.Size(35, 22)
        Me.lblprd.TabIndex = 677
        Me.lblprd.Text = "0"
        Me.lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldesc1
        '
        Me.lbldesc1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc1.ForeColor = System.Drawing.Color.Navy
        Me.lbldesc1.Location = New System.Drawing.Point(629, 145)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Size = New System.Drawing.Size(104, 22)
        Me.lbldesc1.TabIndex = 676
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lbligtf)
        Me.Panel8.Controls.Add(Me.lbli4)
        Me.Panel8.Controls.Add(Me.lblb4)
        Me.Panel8.Controls.Add(Me.lblb5)
        Me.Panel8.Controls.Add(Me.lbli3)
        Me.Panel8.Controls.Add(Me.lbli1)
        Me.Panel8.Controls.Add(Me.lbli2)
        Me.Panel8.Controls.Add(Me.lblexento)
        Me.Panel8.Controls.Add(Me.lblb3)
        Me.Panel8.Controls.Add(Me.lblb2)
        Me.Panel8.Controls.Add(Me.lblb1)
        Me.Panel8.Controls.Add(Me.Label61)
        Me.Panel8.Controls.Add(Me.lblretiroefec)
        Me.Panel8.Controls.Add(Me.lblotracambia)
        Me.Panel8.Controls.Add(Me.lblcupnro)
        Me.Panel8.Controls.Add(Me.lblambitoservicio)
        Me.Panel8.Controls.Add(Me.Lc1)
        Me.Panel8.Controls.Add(Me.lblsub)
        Me.Panel8.Controls.Add(Me.Label53)
        Me.Panel8.Controls.Add(Me.lc2)
        Me.Panel8.Controls.Add(Me.lblcosto)
        Me.Panel8.Controls.Add(Me.lbltotalarticulos)
        Me.Panel8.Controls.Add(Me.lblfindCmd)
        Me.Panel8.Controls.Add(Me.lblfindDen)
        Me.Panel8.Location = New System.Drawing.Point(9, 235)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(149, 136)
        Me.Panel8.TabIndex = 675
        Me.Panel8.Visible = False
        '
        'lbligtf
        '
        Me.lbligtf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbligtf.ForeColor = System.Drawing.Color.Navy
        Me.lbligtf.Location = New System.Drawing.Point(123, 97)
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.Size = New System.Drawing.Size(23, 21)
        Me.lbligtf.TabIndex = 685
        Me.lbligtf.Text = "0"
        Me.lbligtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli4
        '
        Me.lbli4.AutoSize = True
        Me.lbli4.BackColor = System.Drawing.Color.Yellow
        Me.lbli4.Location = New System.Drawing.Point(54, 23)
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Size = New System.Drawing.Size(15, 17)
        Me.lbli4.TabIndex = 167
        Me.lbli4.Text = "0"
        Me.lbli4.Visible = False
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.BackColor = System.Drawing.Color.Maroon
        Me.lblb4.Location = New System.Drawing.Point(54, 4)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(15, 17)
        Me.lblb4.TabIndex = 166
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        '
        'lblb5
        '
        Me.lblb5.AutoSize = True
        Me.lblb5.BackColor = System.Drawing.Color.Maroon
        Me.lblb5.Location = New System.Drawing.Point(75, 4)
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Size = New System.Drawing.Size(15, 17)
        Me.lblb5.TabIndex = 165
        Me.lblb5.Text = "0"
        Me.lblb5.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.BackColor = System.Drawing.Color.Yellow
    End Sub

End Class

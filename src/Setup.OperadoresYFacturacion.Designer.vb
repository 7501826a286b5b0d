Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TabPage19.Controls.Add(Me.Label131)
        Me.TabPage19.Controls.Add(Me.Label172)
        Me.TabPage19.Controls.Add(Me.Label174)
        Me.TabPage19.Controls.Add(Me.BtnCajas)
        Me.TabPage19.Controls.Add(Me.lblcuanto)
        Me.TabPage19.Controls.Add(Me.Label212)
        Me.TabPage19.Controls.Add(Me.Label211)
        Me.TabPage19.Controls.Add(Me.Label221)
        Me.TabPage19.Controls.Add(Me.nsobregiro1)
        Me.TabPage19.Controls.Add(Me.Label213)
        Me.TabPage19.Controls.Add(Me.Label222)
        Me.TabPage19.Controls.Add(Me.txtmax2)
        Me.TabPage19.Controls.Add(Me.Label223)
        Me.TabPage19.Controls.Add(Me.txtmax1)
        Me.TabPage19.Controls.Add(Me.Label224)
        Me.TabPage19.Controls.Add(Me.Label225)
        Me.TabPage19.Controls.Add(Me.Label230)
        Me.TabPage19.Location = New System.Drawing.Point(4, 24)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(756, 438)
        Me.TabPage19.TabIndex = 15
        Me.TabPage19.Text = "Operadores y Estaciones"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.Maroon
        Me.Label131.Location = New System.Drawing.Point(36, 59)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(307, 17)
        Me.Label131.TabIndex = 485
        Me.Label131.Text = "Se requieren operadores para el control de Cajas"
        '
        'Label172
        '
        Me.Label172.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.DimGray
        Me.Label172.Location = New System.Drawing.Point(56, 83)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(314, 37)
        Me.Label172.TabIndex = 484
        Me.Label172.Text = "Debe existir al menos un operador y estación para el control de las Cajas y sus cu" &
    "entas."
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label174.ForeColor = System.Drawing.Color.Gray
        Me.Label174.Location = New System.Drawing.Point(22, 37)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(200, 17)
        Me.Label174.TabIndex = 483
        Me.Label174.Text = "Sesiones de operadores de caja"
        '
        'BtnCajas
        '
        Me.BtnCajas.Enabled = False
        Me.BtnCajas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCajas.Location = New System.Drawing.Point(59, 133)
        Me.BtnCajas.Name = "BtnCajas"
        Me.BtnCajas.Size = New System.Drawing.Size(195, 42)
        Me.BtnCajas.TabIndex = 481
        Me.BtnCajas.Text = "Crear o Editar Estaciones"
        Me.BtnCajas.UseVisualStyleBackColor = True
        '
        'lblcuanto
        '
        Me.lblcuanto.AutoSize = True
        Me.lblcuanto.Location = New System.Drawing.Point(120, 257)
        Me.lblcuanto.Name = "lblcuanto"
        Me.lblcuanto.Size = New System.Drawing.Size(86, 15)
        Me.lblcuanto.TabIndex = 473
        Me.lblcuanto.Text = "Máximo 10.000"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label212.Location = New System.Drawing.Point(22, 214)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(138, 17)
        Me.Label212.TabIndex = 471
        Me.Label212.Text = "Sobregiro en Vueltos"
        '
        'Label211
        '
        Me.Label211.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label211.Location = New System.Drawing.Point(36, 282)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(386, 85)
        Me.Label211.TabIndex = 472
        Me.Label211.Text = resources.GetString("Label211.Text")
        '
        'Label221
        '
        Me.Label221.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label221.Location = New System.Drawing.Point(425, 141)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(267, 19)
        Me.Label221.TabIndex = 471
        Me.Label221.Text = "Función disponible solo si utiliza operadores"
        '
        'nsobregiro1
        '
        Me.nsobregiro1.Enabled = False
        Me.nsobregiro1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.nsobregiro1.Location = New System.Drawing.Point(39, 253)
        Me.nsobregiro1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nsobregiro1.Name = "nsobregiro1"
        Me.nsobregiro1.Size = New System.Drawing.Size(75, 23)
        Me.nsobregiro1.TabIndex = 469
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(36, 233)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(242, 15)
        Me.Label213.TabIndex = 470
        Me.Label213.Text = "Permitir sobre giro en Cambio / Vuelto hasta"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(534, 119)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(181, 15)
        Me.Label222.TabIndex = 470
        Me.Label222.Text = "Saldo Máximo en Otras Monedas"
        '
        'txtmax2
        '
        Me.txtmax2.Enabled = False
        Me.txtmax2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax2.Location = New System.Drawing.Point(428, 113)
        Me.txtmax2.MaxLength = 8
        Me.txtmax2.Name = "txtmax2"
        Me.txtmax2.Size = New System.Drawing.Size(100, 25)
        Me.txtmax2.TabIndex = 469
        Me.txtmax2.Text = "0"
        Me.txtmax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(534, 86)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(194, 15)
        Me.Label223.TabIndex = 468
        Me.Label223.Text = "Saldo Máximo en Moneda Principal"
        '
        'txtmax1
        '
        Me.txtmax1.Enabled = False
        Me.txtmax1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax1.Location = New System.Drawing.Point(428, 80)
        Me.txtmax1.MaxLength = 8
        Me.txtmax1.Name = "txtmax1"
        Me.txtmax1.Size = New System.Drawing.Size(100, 25)
        Me.txtmax1.TabIndex = 467
        Me.txtmax1.Text = "0"
        Me.txtmax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label224.Location = New System.Drawing.Point(410, 37)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(135, 17)
        Me.Label224.TabIndex = 466
        Me.Label224.Text = "Emitir Alerta en Caja"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(425, 59)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(296, 15)
        Me.Label225.TabIndex = 465
        Me.Label225.Text = "Llamar al superisor al superar el saldo en caja (efectivo)"
        '
        'Label230
        '
        Me.Label230.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label230.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label230.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label230.ForeColor = System.Drawing.Color.White
        Me.Label230.Location = New System.Drawing.Point(3, 3)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(750, 20)
        Me.Label230.TabIndex = 317
        Me.Label230.Text = "Opciones de Estaciones y Operadores"
        '
        'Apariencia
        '
        Me.Apariencia.Controls.Add(Me.Label64)
        Me.Apariencia.Controls.Add(Me.Label108)
        Me.Apariencia.Controls.Add(Me.Pbsello)
        Me.Apariencia.Controls.Add(Me.Label7)
        Me.Apariencia.Controls.Add(Me.pbfondo)
        Me.Apariencia.Controls.Add(Me.Label95)
        Me.Apariencia.Controls.Add(Me.Label107)
        Me.Apariencia.Controls.Add(Me.pboxlogo)
        Me.Apariencia.Controls.Add(Me.Label287)
        Me.Apariencia.Controls.Add(Me.Label288)
        Me.Apariencia.Controls.Add(Me.Label205)
        Me.Apariencia.Controls.Add(Me.lblcolorbanners)
        Me.Apariencia.Controls.Add(Me.lblespcolor)
        Me.Apariencia.Controls.Add(Me.btncolofbann)
        Me.Apariencia.Location = New System.Drawing.Point(4, 24)
        Me.Apariencia.Name = "Apariencia"
        Me.Apariencia.Padding = New System.Windows.Forms.Padding(3)
        Me.Apariencia.Size = New System.Drawing.Size(756, 438)
        Me.Apariencia.TabIndex = 16
        Me.Apariencia.Text = "Apariencia"
        Me.Apariencia.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DimGray
        Me.Label64.Location = New System.Drawing.Point(439, 197)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(205, 33)
        Me.Label64.TabIndex = 445
        Me.Label64.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label108.Location = New System.Drawing.Point(439, 38)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(185, 17)
        Me.Label108.TabIndex = 444
        Me.Label108.Text = "Sello y Firma de Retenciones"
        '
        'Pbsello
        '
        Me.Pbsello.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbsello.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pbsello.Enabled = False
        Me.Pbsello.Location = New System.Drawing.Point(442, 58)
        Me.Pbsello.Name = "Pbsello"
        Me.Pbsello.Size = New System.Drawing.Size(217, 138)
        Me.Pbsello.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pbsello.TabIndex = 443
        Me.Pbsello.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(201, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 39)
        Me.Label7.TabIndex = 442
        Me.Label7.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'pbfondo
        '
        Me.pbfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbfondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbfondo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbfondo.Enabled = False
        Me.pbfondo.Location = New System.Drawing.Point(204, 58)
        Me.pbfondo.Name = "pbfondo"
        Me.pbfondo.Size = New System.Drawing.Size(202, 138)
        Me.pbfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbfondo.TabIndex = 441
        Me.pbfondo.TabStop = False
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(201, 38)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(116, 17)
        Me.Label95.TabIndex = 440
        Me.Label95.Text = "Imagen de Fondo"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(24, 38)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(129, 17)
        Me.Label107.TabIndex = 438
        Me.Label107.Text = "Logo de la empresa"
        '
        'pboxlogo
        '
        Me.pboxlogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxlogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pboxlogo.Enabled = False
        Me.pboxlogo.Location = New System.Drawing.Point(27, 58)
        Me.pboxlogo.Name = "pboxlogo"
        Me.pboxlogo.Size = New System.Drawing.Size(126, 112)
        Me.pboxlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pboxlogo.TabIndex = 437
        Me.pboxlogo.TabStop = False
        '
        'Label287
        '
        Me.Label287.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.DimGray
        Me.Label287.Location = New System.Drawing.Point(24, 173)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(126, 38)
        Me.Label287.TabIndex = 439
        Me.Label287.Text = "Para cambiar el logo pulse sobre la imagen."
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.ForeColor = System.Drawing.Color.Gray
        Me.Label288.Location = New System.Drawing.Point(6, 3)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(147, 17)
        Me.Label288.TabIndex = 436
        Me.Label288.Text = "Imagenes corporativas"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.Location = New System.Drawing.Point(439, 262)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(118, 17)
        Me.Label205.TabIndex = 398
        Me.Label205.Text = "Color de Titulares"
        '
        'lblcolorbanners
        '
        Me.lblcolorbanners.AutoSize = True
        Me.lblcolorbanners.Location = New System.Drawing.Point(558, 262)
        Me.lblcolorbanners.Name = "lblcolorbanners"
        Me.lblcolorbanners.Size = New System.Drawing.Size(53, 15)
        Me.lblcolorbanners.TabIndex = 396
        Me.lblcolorbanners.Text = "Label203"
        Me.lblcolorbanners.Visible = False
        '
        'lblespcolor
        '
        Me.lblespcolor.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblespcolor.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblespcolor.Location = New System.Drawing.Point(504, 285)
        Me.lblespcolor.Name = "lblespcolor"
        Me.lblespcolor.Size = New System.Drawing.Size(107, 23)
        Me.lblespcolor.TabIndex = 397
        '
        'btncolofbann
        '
        Me.btncolofbann.Enabled = False
        Me.btncolofbann.Location = New System.Drawing.Point(447, 285)
        Me.btncolofbann.Name = "btncolofbann"
        Me.btncolofbann.Size = New System.Drawing.Size(51, 25)
        Me.btncolofbann.TabIndex = 399
        Me.btncolofbann.Text = "..."
        Me.btncolofbann.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.chkExigeRefPaysAll)
        Me.TabPage14.Controls.Add(Me.Label119)
        Me.TabPage14.Controls.Add(Me.Label128)
        Me.TabPage14.Controls.Add(Me.Label132)
        Me.TabPage14.Controls.Add(Me.Label133)
        Me.TabPage14.Controls.Add(Me.Label165)
        Me.TabPage14.Controls.Add(Me.Label167)
        Me.TabPage14.Controls.Add(Me.Label169)
        Me.TabPage14.Controls.Add(Me.Label170)
        Me.TabPage14.Controls.Add(Me.Label171)
        Me.TabPage14.Controls.Add(Me.Label173)
        Me.TabPage14.Controls.Add(Me.Label302)
        Me.TabPage14.Controls.Add(Me.Label303)
        Me.TabPage14.Controls.Add(Me.BtnMakeMedios)
        Me.TabPage14.Controls.Add(Me.Label301)
        Me.TabPage14.Controls.Add(Me.Label305)
        Me.TabPage14.Location = New System.Drawing.Point(4, 24)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(756, 438)
        Me.TabPage14.TabIndex = 17
        Me.TabPage14.Text = "Medios de Pago"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'chkExigeRefPaysAll
        '
        Me.chkExigeRefPaysAll.AutoSize = True
        Me.chkExigeRefPaysAll.Enabled = False
        Me.chkExigeRefPaysAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkExigeRefPaysAll.Location = New System.Drawing.Point(303, 240)
        Me.chkExigeRefPaysAll.Name = "chkExigeRefPaysAll"
        Me.chkExigeRefPaysAll.Size = New System.Drawing.Size(289, 19)
        Me.chkExigeRefPaysAll.TabIndex = 451
        Me.chkExigeRefPaysAll.Text = "Exigir Números de Referencias en Medios de Pago"
        Me.chkExigeRefPaysAll.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(32, 318)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(214, 23)
        Me.Label119.TabIndex = 450
        Me.Label119.Text = "Saldo a Favor"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label128.Location = New System.Drawing.Point(21, 274)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(336, 17)
        Me.Label128.TabIndex = 449
        Me.Label128.Text = "Categorías de Medios de Pagos - Propios del Sistema"
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label132.Location = New System.Drawing.Point(32, 240)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(214, 23)
        Me.Label132.TabIndex = 448
        Me.Label132.Text = "Apps"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(32, 291)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(214, 23)
        Me.Label133.TabIndex = 447
        Me.Label133.Text = "Crédito - Por cobrar"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label165.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label165.Location = New System.Drawing.Point(32, 215)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(214, 23)
        Me.Label165.TabIndex = 446
        Me.Label165.Text = "Pasarela de Pago Integrada"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label167.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label167.Location = New System.Drawing.Point(32, 190)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(214, 23)
        Me.Label167.TabIndex = 445
        Me.Label167.Text = "Documentos"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label169
        '
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label169.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label169.Location = New System.Drawing.Point(32, 165)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(214, 23)
        Me.Label169.TabIndex = 444
        Me.Label169.Text = "Criptomonedas"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label170.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label170.Location = New System.Drawing.Point(32, 139)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(214, 23)
        Me.Label170.TabIndex = 443
        Me.Label170.Text = "Tarjetas Crédito"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label171.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label171.Location = New System.Drawing.Point(32, 114)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(214, 23)
        Me.Label171.TabIndex = 442
        Me.Label171.Text = "Tarjetas Debito"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label173.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label173.Location = New System.Drawing.Point(32, 89)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(214, 23)
        Me.Label173.TabIndex = 441
        Me.Label173.Text = "Bancos"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label302
        '
        Me.Label302.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label302.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label302.Location = New System.Drawing.Point(300, 195)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(366, 42)
        Me.Label302.TabIndex = 440
        Me.Label302.Text = "Módulo de configuración y personalziación de medios de pagos globales con funcione" &
    "s unicas por cada tipo y sección."
        '
        'Label303
        '
        Me.Label303.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label303.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label303.Location = New System.Drawing.Point(32, 64)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(214, 23)
        Me.Label303.TabIndex = 439
        Me.Label303.Text = "Efectivo"
        Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnMakeMedios
        '
        Me.BtnMakeMedios.Enabled = False
        Me.BtnMakeMedios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMakeMedios.Location = New System.Drawing.Point(303, 64)
        Me.BtnMakeMedios.Name = "BtnMakeMedios"
        Me.BtnMakeMedios.Size = New System.Drawing.Size(273, 123)
        Me.BtnMakeMedios.TabIndex = 426
        Me.BtnMakeMedios.Text = "Crear o Editar Medios de Pagos"
        Me.BtnMakeMedios.UseVisualStyleBackColor = True
        '
        'Label301
        '
        Me.Label301.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label301.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label301.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label301.ForeColor = System.Drawing.Color.White
        Me.Label301.Location = New System.Drawing.Point(3, 3)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(750, 20)
        Me.Label301.TabIndex = 406
        Me.Label301.Text = "Medios de Cobro y Pago"
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label305.Location = New System.Drawing.Point(21, 41)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(261, 17)
        Me.Label305.TabIndex = 438
        Me.Label305.Text = "Categorías de Medios de Pagos Editables"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Gray
        Me.Label138.Location = New System.Drawing.Point(405, 49)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(269, 17)
        Me.Label138.TabIndex = 370
        Me.Label138.Text = "Descripción de Area, Ubicación del Equipo"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label51.Location = New System.Drawing.Point(415, 100)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(313, 32)
        Me.Label51.TabIndex = 346
        Me.Label51.Text = "Nombre de Area (Piscina, Centro, Terraza, Salon de convenciones, etc.)"
        '
        'chkcardaccess
        '
        Me.chkcardaccess.AutoSize = True
        Me.chkcardaccess.Enabled = False
        Me.chkcardaccess.Location = New System.Drawing.Point(30, 116)
        Me.chkcardaccess.Name = "chkcardaccess"
        Me.chkcardaccess.Size = New System.Drawing.Size(230, 17)
        Me.chkcardaccess.TabIndex = 342
        Me.chkcardaccess.Text = "No pedir Tarjeta de Acceso en este Equipo"
        Me.chkcardaccess.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.g11)
        Me.TabPage3.Controls.Add(Me.Label164)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(756, 440)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documentos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'g11
        '
        Me.g11.Controls.Add(Me.TabPage11)
        Me.g11.Controls.Add(Me.TabPage12)
        Me.g11.Controls.Add(Me.TabPage13)
        Me.g11.Controls.Add(Me.TabPage18)
        Me.g11.Enabled = False
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g11.Location = New System.Drawing.Point(-1, 25)
        Me.g11.Name = "g11"
        Me.g11.SelectedIndex = 0
        Me.g11.Size = New System.Drawing.Size(754, 409)
        Me.g11.TabIndex = 317
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberB)
        Me.TabPage11.Controls.Add(Me.Label323)
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberA)
        Me.TabPage11.Controls.Add(Me.Label289)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.Label28)
        Me.TabPage11.Controls.Add(Me.btnprinterfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.Label154)
        Me.TabPage11.Controls.Add(Me.btnconfigfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.txtimpresorafactAlterna)
        Me.TabPage11.Controls.Add(Me.cmfacturaaquiAlterna)
        Me.TabPage11.Controls.Add(Me.nucopiremote)
        Me.TabPage11.Controls.Add(Me.Label155)
        Me.TabPage11.Controls.Add(Me.Label156)
        Me.TabPage11.Controls.Add(Me.Label157)
        Me.TabPage11.Controls.Add(Me.Label196)
        Me.TabPage11.Controls.Add(Me.Label256)
        Me.TabPage11.Controls.Add(Me.btnconfigcopiafact)
        Me.TabPage11.Controls.Add(Me.Chkcbhojaser)
        Me.TabPage11.Controls.Add(Me.btnprintercopiafactura)
        Me.TabPage11.Controls.Add(Me.chkotros)
        Me.TabPage11.Controls.Add(Me.cmbremotafact)
        Me.TabPage11.Controls.Add(Me.Label309)
        Me.TabPage11.Controls.Add(Me.txtImpresoraRemota)
        Me.TabPage11.Controls.Add(Me.btnprinterfactura)
        Me.TabPage11.Controls.Add(Me.Label310)
        Me.TabPage11.Controls.Add(Me.btnconfigfactura)
        Me.TabPage11.Controls.Add(Me.txtimpresorafact)
        Me.TabPage11.Controls.Add(Me.cmfacturaaqui)
        Me.TabPage11.Controls.Add(Me.chkexigectrl)
        Me.TabPage11.Controls.Add(Me.Label68)
        Me.TabPage11.Controls.Add(Me.LinkLabel3)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(746, 381)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Facturación"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TxtSerieNumberB
        '
        Me.TxtSerieNumberB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerieNumberB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerieNumberB.Location = New System.Drawing.Point(153, 196)
        Me.TxtSerieNumberB.MaxLength = 2
        Me.TxtSerieNumberB.Name = "TxtSerieNumberB"
        Me.TxtSerieNumberB.Size = New System.Drawing.Size(73, 25)
        Me.TxtSerieNumberB.TabIndex = 446
        '
        'Label323
        '
        Me.Label323.BackColor = System.Drawing.Color.Transparent
        Me.Label323.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.Black
        Me.Label323.Location = New System.Drawing.Point(33, 196)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(119, 25)
        Me.Label323.TabIndex = 445
        Me.Label323.Text = "Numero de Serie"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerieNumberA
        '
        Me.TxtSerieNumberA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerieNumberA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerieNumberA.Location = New System.Drawing.Point(153, 86)
        Me.TxtSerieNumberA.MaxLength = 2
        Me.TxtSerieNumberA.Name = "TxtSerieNumberA"
        Me.TxtSerieNumberA.Size = New System.Drawing.Size(73, 25)
        Me.TxtSerieNumberA.TabIndex = 444
        '
        'Label289
        '
        Me.Label289.BackColor = System.Drawing.Color.Transparent
        Me.Label289.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label289.ForeColor = System.Drawing.Color.Black
        Me.Label289.Location = New System.Drawing.Point(33, 86)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(119, 25)
        Me.Label289.TabIndex = 443
        Me.Label289.Text = "Numero de Serie"
        Me.Label289.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(33, 168)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 25)
        Me.Label27.TabIndex = 440
        Me.Label27.Text = "Impresora"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(33, 141)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(119, 25)
        Me.Label28.TabIndex = 439
        Me.Label28.Text = "Modelo Actual"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprinterfacturaAlterna
        '
        Me.btnprinterfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfacturaAlterna.Location = New System.Drawing.Point(473, 167)
        Me.btnprinterfacturaAlterna.Name = "btnprinterfacturaAlterna"
        Me.btnprinterfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfacturaAlterna.TabIndex = 437
        Me.btnprinterfacturaAlterna.Text = "..."
        Me.btnprinterfacturaAlterna.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Navy
        Me.Label154.Location = New System.Drawing.Point(13, 124)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(226, 17)
        Me.Label154.TabIndex = 438
        Me.Label154.Text = "Modelos de Facturación Secundaria"
        '
        'btnconfigfacturaAlterna
        '
        Me.btnconfigfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfacturaAlterna.Location = New System.Drawing.Point(473, 140)
        Me.btnconfigfacturaAlterna.Name = "btnconfigfacturaAlterna"
        Me.btnconfigfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfacturaAlterna.TabIndex = 434
        Me.btnconfigfacturaAlterna.Text = "..."
        Me.btnconfigfacturaAlterna.UseVisualStyleBackColor = True
        '
        'txtimpresorafactAlterna
        '
        Me.txtimpresorafactAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafactAlterna.Location = New System.Drawing.Point(153, 168)
        Me.txtimpresorafactAlterna.Name = "txtimpresorafactAlterna"
        Me.txtimpresorafactAlterna.ReadOnly = True
        Me.txtimpresorafactAlterna.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafactAlterna.TabIndex = 436
        '
        'cmfacturaaquiAlterna
        '
        Me.cmfacturaaquiAlterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaquiAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaquiAlterna.FormattingEnabled = True
        Me.cmfacturaaquiAlterna.Location = New System.Drawing.Point(153, 141)
        Me.cmfacturaaquiAlterna.Name = "cmfacturaaquiAlterna"
        Me.cmfacturaaquiAlterna.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaquiAlterna.TabIndex = 435
        '
        'nucopiremote
        '
        Me.nucopiremote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiremote.Location = New System.Drawing.Point(531, 318)
        Me.nucopiremote.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiremote.Name = "nucopiremote"
        Me.nucopiremote.Size = New System.Drawing.Size(51, 25)
        Me.nucopiremote.TabIndex = 432
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Enabled = False
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label155.Location = New System.Drawing.Point(529, 303)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(89, 12)
        Me.Label155.TabIndex = 433
        Me.Label155.Text = "Copias adicionales"
        '
        'Label156
        '
        Me.Label156.BackColor = System.Drawing.Color.Transparent
        Me.Label156.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.ForeColor = System.Drawing.Color.Black
        Me.Label156.Location = New System.Drawing.Point(33, 306)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(119, 25)
        Me.Label156.TabIndex = 431
        Me.Label156.Text = "Impresora"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.Label157.BackColor = System.Drawing.Color.Transparent
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.Black
        Me.Label157.Location = New System.Drawing.Point(33, 279)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(119, 25)
        Me.Label157.TabIndex = 430
        Me.Label157.Text = "Modelo Actual"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label196
        '
        Me.Label196.BackColor = System.Drawing.Color.Transparent
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.Black
        Me.Label196.Location = New System.Drawing.Point(33, 58)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(119, 25)
        Me.Label196.TabIndex = 429
        Me.Label196.Text = "Impresora"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label256
        '
        Me.Label256.BackColor = System.Drawing.Color.Transparent
        Me.Label256.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.Black
        Me.Label256.Location = New System.Drawing.Point(33, 31)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(119, 25)
        Me.Label256.TabIndex = 428
        Me.Label256.Text = "Modelo Actual"
        Me.Label256.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnconfigcopiafact
        '
        Me.btnconfigcopiafact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigcopiafact.Location = New System.Drawing.Point(473, 279)
        Me.btnconfigcopiafact.Name = "btnconfigcopiafact"
        Me.btnconfigcopiafact.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigcopiafact.TabIndex = 427
        Me.btnconfigcopiafact.Text = "..."
        Me.btnconfigcopiafact.UseVisualStyleBackColor = True
        '
        'Chkcbhojaser
        '
        Me.Chkcbhojaser.AutoSize = True
        Me.Chkcbhojaser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Chkcbhojaser.Location = New System.Drawing.Point(28, 227)
        Me.Chkcbhojaser.Name = "Chkcbhojaser"
        Me.Chkcbhojaser.Size = New System.Drawing.Size(298, 19)
        Me.Chkcbhojaser.TabIndex = 420
        Me.Chkcbhojaser.Text = "Imprimir  Seriales al facturar (Documento No Fiscal)"
        Me.Chkcbhojaser.UseVisualStyleBackColor = True
        '
        'btnprintercopiafactura
        '
        Me.btnprintercopiafactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprintercopiafactura.Location = New System.Drawing.Point(473, 306)
        Me.btnprintercopiafactura.Name = "btnprintercopiafactura"
        Me.btnprintercopiafactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprintercopiafactura.TabIndex = 418
        Me.btnprintercopiafactura.Text = "..."
        Me.btnprintercopiafactura.UseVisualStyleBackColor = True
        '
        'chkotros
        '
        Me.chkotros.AutoSize = True
        Me.chkotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkotros.Location = New System.Drawing.Point(530, 279)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(123, 21)
        Me.chkotros.TabIndex = 423
        Me.chkotros.Text = "Activar Función"
        Me.chkotros.UseVisualStyleBackColor = True
        '
        'cmbremotafact
        '
        Me.cmbremotafact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbremotafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbremotafact.FormattingEnabled = True
        Me.cmbremotafact.Location = New System.Drawing.Point(153, 280)
        Me.cmbremotafact.Name = "cmbremotafact"
        Me.cmbremotafact.Size = New System.Drawing.Size(318, 25)
        Me.cmbremotafact.TabIndex = 424
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.Color.Gray
        Me.Label309.Location = New System.Drawing.Point(13, 260)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(162, 17)
        Me.Label309.TabIndex = 426
        Me.Label309.Text = "Copia Remota de Factura"
        '
        'txtImpresoraRemota
        '
        Me.txtImpresoraRemota.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpresoraRemota.Location = New System.Drawing.Point(153, 307)
        Me.txtImpresoraRemota.Name = "txtImpresoraRemota"
        Me.txtImpresoraRemota.ReadOnly = True
        Me.txtImpresoraRemota.Size = New System.Drawing.Size(318, 25)
        Me.txtImpresoraRemota.TabIndex = 417
        '
        'btnprinterfactura
        '
        Me.btnprinterfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfactura.Location = New System.Drawing.Point(473, 57)
        Me.btnprinterfactura.Name = "btnprinterfactura"
        Me.btnprinterfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfactura.TabIndex = 416
        Me.btnprinterfactura.Text = "..."
        Me.btnprinterfactura.UseVisualStyleBackColor = True
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.Navy
        Me.Label310.Location = New System.Drawing.Point(13, 12)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(213, 17)
        Me.Label310.TabIndex = 425
        Me.Label310.Text = "Modelos de Facturación Principal"
        '
        'btnconfigfactura
        '
        Me.btnconfigfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfactura.Location = New System.Drawing.Point(473, 30)
        Me.btnconfigfactura.Name = "btnconfigfactura"
        Me.btnconfigfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfactura.TabIndex = 413
        Me.btnconfigfactura.Text = "..."
        Me.btnconfigfactura.UseVisualStyleBackColor = True
        '
        'txtimpresorafact
        '
        Me.txtimpresorafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafact.Location = New System.Drawing.Point(153, 58)
        Me.txtimpresorafact.Name = "txtimpresorafact"
        Me.txtimpresorafact.ReadOnly = True
        Me.txtimpresorafact.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafact.TabIndex = 415
        '
        'cmfacturaaqui
        '
        Me.cmfacturaaqui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaqui.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaqui.FormattingEnabled = True
        Me.cmfacturaaqui.Location = New System.Drawing.Point(153, 31)
        Me.cmfacturaaqui.Name = "cmfacturaaqui"
        Me.cmfacturaaqui.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaqui.TabIndex = 414
        '
        'chkexigectrl
        '
        Me.chkexigectrl.AutoSize = True
        Me.chkexigectrl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigectrl.Location = New System.Drawing.Point(353, 227)
        Me.chkexigectrl.Name = "chkexigectrl"
        Me.chkexigectrl.Size = New System.Drawing.Size(288, 19)
        Me.chkexigectrl.TabIndex = 419
        Me.chkexigectrl.Text = "Exigir el Numero de Control (Facturas forma libre)"
        Me.chkexigectrl.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(241, 351)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(332, 15)
        Me.Label68.TabIndex = 303
        Me.Label68.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(25, 349)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel3.TabIndex = 294
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Restaurar valores por defecto"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label316)
        Me.TabPage12.Controls.Add(Me.CmbOrdenCompra)
        Me.TabPage12.Controls.Add(Me.BtnOrdenCompra)
        Me.TabPage12.Controls.Add(Me.Label317)
        Me.TabPage12.Controls.Add(Me.Label284)
        Me.TabPage12.Controls.Add(Me.LinkLabel4)
        Me.TabPage12.Controls.Add(Me.nutraslado)
        Me.TabPage12.Controls.Add(Me.Label279)
        Me.TabPage12.Controls.Add(Me.Label265)
        Me.TabPage12.Controls.Add(Me.cmbprefactura)
        Me.TabPage12.Controls.Add(Me.Button25)
        Me.TabPage12.Controls.Add(Me.Label19)
        Me.TabPage12.Controls.Add(Me.Label32)
        Me.TabPage12.Controls.Add(Me.btnprinttraslado)
        Me.TabPage12.Controls.Add(Me.txtimpresoratraslado)
        Me.TabPage12.Controls.Add(Me.cmbguiatraslado)
        Me.TabPage12.Controls.Add(Me.btnconfiguratraslado)
        Me.TabPage12.Controls.Add(Me.Label34)
        Me.TabPage12.Controls.Add(Me.Label110)
        Me.TabPage12.Controls.Add(Me.Button5)
        Me.TabPage12.Controls.Add(Me.Txtprefactura)
        Me.TabPage12.Controls.Add(Me.Label122)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(746, 381)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Otras Opciones"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label316
        '
        Me.Label316.BackColor = System.Drawing.Color.Gainsboro
        Me.Label316.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label316.Location = New System.Drawing.Point(24, 202)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(119, 25)
        Me.Label316.TabIndex = 435
        Me.Label316.Text = "Modelo Actual"
        Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOrdenCompra
        '
        Me.CmbOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbOrdenCompra.FormattingEnabled = True
        Me.CmbOrdenCompra.Location = New System.Drawing.Point(144, 203)
        Me.CmbOrdenCompra.Name = "CmbOrdenCompra"
        Me.CmbOrdenCompra.Size = New System.Drawing.Size(325, 25)
        Me.CmbOrdenCompra.TabIndex = 434
        '
        'BtnOrdenCompra
        '
        Me.BtnOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOrdenCompra.Location = New System.Drawing.Point(471, 201)
        Me.BtnOrdenCompra.Name = "BtnOrdenCompra"
        Me.BtnOrdenCompra.Size = New System.Drawing.Size(40, 27)
        Me.BtnOrdenCompra.TabIndex = 433
        Me.BtnOrdenCompra.Text = "..."
        Me.BtnOrdenCompra.UseVisualStyleBackColor = True
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.Gray
        Me.Label317.Location = New System.Drawing.Point(11, 185)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(130, 17)
        Me.Label317.TabIndex = 432
        Me.Label317.Text = "Ordenes de Compra"
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label284.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label284.Location = New System.Drawing.Point(245, 346)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(332, 15)
        Me.Label284.TabIndex = 430
        Me.Label284.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(29, 344)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel4.TabIndex = 429
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Restaurar valores por defecto"
        '
        'nutraslado
        '
        Me.nutraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nutraslado.Location = New System.Drawing.Point(526, 138)
        Me.nutraslado.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nutraslado.Name = "nutraslado"
        Me.nutraslado.Size = New System.Drawing.Size(51, 25)
        Me.nutraslado.TabIndex = 427
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Enabled = False
        Me.Label279.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label279.Location = New System.Drawing.Point(525, 119)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(163, 12)
        Me.Label279.TabIndex = 428
        Me.Label279.Text = "Copias adicionales del Documento"
        '
        'Label265
        '
        Me.Label265.BackColor = System.Drawing.Color.Gainsboro
        Me.Label265.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label265.Location = New System.Drawing.Point(29, 32)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(119, 25)
        Me.Label265.TabIndex = 426
        Me.Label265.Text = "Modelo Actual"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbprefactura
        '
        Me.cmbprefactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprefactura.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbprefactura.FormattingEnabled = True
        Me.cmbprefactura.Location = New System.Drawing.Point(149, 33)
        Me.cmbprefactura.Name = "cmbprefactura"
        Me.cmbprefactura.Size = New System.Drawing.Size(318, 25)
        Me.cmbprefactura.TabIndex = 425
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(469, 31)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(40, 27)
        Me.Button25.TabIndex = 424
        Me.Button25.Text = "..."
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gainsboro
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label19.Location = New System.Drawing.Point(31, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(119, 25)
        Me.Label19.TabIndex = 420
        Me.Label19.Text = "Impresora"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Gainsboro
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(31, 118)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 25)
        Me.Label32.TabIndex = 419
        Me.Label32.Text = "Modelo Actual"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprinttraslado
        '
        Me.btnprinttraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinttraslado.Location = New System.Drawing.Point(471, 144)
        Me.btnprinttraslado.Name = "btnprinttraslado"
        Me.btnprinttraslado.Size = New System.Drawing.Size(40, 27)
        Me.btnprinttraslado.TabIndex = 418
        Me.btnprinttraslado.Text = "..."
        Me.btnprinttraslado.UseVisualStyleBackColor = True
        '
        'txtimpresoratraslado
        '
        Me.txtimpresoratraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresoratraslado.Location = New System.Drawing.Point(151, 145)
        Me.txtimpresoratraslado.Name = "txtimpresoratraslado"
        Me.txtimpresoratraslado.ReadOnly = True
        Me.txtimpresoratraslado.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresoratraslado.TabIndex = 417
        '
        'cmbguiatraslado
        '
        Me.cmbguiatraslado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbguiatraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbguiatraslado.FormattingEnabled = True
        Me.cmbguiatraslado.Location = New System.Drawing.Point(151, 119)
        Me.cmbguiatraslado.Name = "cmbguiatraslado"
        Me.cmbguiatraslado.Size = New System.Drawing.Size(318, 25)
        Me.cmbguiatraslado.TabIndex = 416
        '
        'btnconfiguratraslado
        '
        Me.btnconfiguratraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfiguratraslado.Location = New System.Drawing.Point(471, 118)
        Me.btnconfiguratraslado.Name = "btnconfiguratraslado"
        Me.btnconfiguratraslado.Size = New System.Drawing.Size(40, 27)
        Me.btnconfiguratraslado.TabIndex = 415
        Me.btnconfiguratraslado.Text = "..."
        Me.btnconfiguratraslado.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Location = New System.Drawing.Point(11, 101)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(160, 17)
        Me.Label34.TabIndex = 414
        Me.Label34.Text = "Guía de Traslado Interno"
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Gainsboro
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label110.Location = New System.Drawing.Point(29, 59)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(119, 25)
        Me.Label110.TabIndex = 385
        Me.Label110.Text = "Impresora"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(469, 58)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 27)
        Me.Button5.TabIndex = 379
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Txtprefactura
        '
        Me.Txtprefactura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprefactura.Location = New System.Drawing.Point(149, 59)
    End Sub


End Class

Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.Label314.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label314.ForeColor = System.Drawing.Color.White
        Me.Label314.Location = New System.Drawing.Point(349, 130)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(112, 19)
        Me.Label314.TabIndex = 450
        Me.Label314.Text = "Unidad tributaría"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUnidadTributaria
        '
        Me.TxtUnidadTributaria.Enabled = False
        Me.TxtUnidadTributaria.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnidadTributaria.Location = New System.Drawing.Point(349, 150)
        Me.TxtUnidadTributaria.MaxLength = 8
        Me.TxtUnidadTributaria.Name = "TxtUnidadTributaria"
        Me.TxtUnidadTributaria.Size = New System.Drawing.Size(112, 25)
        Me.TxtUnidadTributaria.TabIndex = 449
        '
        'lblmonedab
        '
        Me.lblmonedab.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedab.ForeColor = System.Drawing.Color.White
        Me.lblmonedab.Location = New System.Drawing.Point(193, 274)
        Me.lblmonedab.Name = "lblmonedab"
        Me.lblmonedab.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedab.TabIndex = 448
        Me.lblmonedab.Text = "0"
        Me.lblmonedab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonedaa
        '
        Me.lblmonedaa.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedaa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedaa.ForeColor = System.Drawing.Color.White
        Me.lblmonedaa.Location = New System.Drawing.Point(193, 227)
        Me.lblmonedaa.Name = "lblmonedaa"
        Me.lblmonedaa.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedaa.TabIndex = 447
        Me.lblmonedaa.Text = "0"
        Me.lblmonedaa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.DarkGray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(193, 254)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(163, 19)
        Me.Label49.TabIndex = 446
        Me.Label49.Text = "Moneda B Pre-Definida"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnmoneychangue
        '
        Me.btnmoneychangue.Enabled = False
        Me.btnmoneychangue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmoneychangue.Location = New System.Drawing.Point(356, 206)
        Me.btnmoneychangue.Name = "btnmoneychangue"
        Me.btnmoneychangue.Size = New System.Drawing.Size(40, 91)
        Me.btnmoneychangue.TabIndex = 445
        Me.btnmoneychangue.Text = "..."
        Me.btnmoneychangue.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Maroon
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(193, 207)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(163, 19)
        Me.Label38.TabIndex = 444
        Me.Label38.Text = "Moneda A Pre-Definida"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.DarkGray
        Me.Label121.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.White
        Me.Label121.Location = New System.Drawing.Point(22, 207)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(165, 19)
        Me.Label121.TabIndex = 443
        Me.Label121.Text = "Moneda Principal del País"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label130
        '
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label130.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(19, 255)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(168, 43)
        Me.Label130.TabIndex = 442
        Me.Label130.Text = "Las Monedas A y B deben tener un valor de cambio en relación con la Moneda princi" &
    "pal."
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(13, 187)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(137, 17)
        Me.Label39.TabIndex = 441
        Me.Label39.Text = "Formatos y Monedas"
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Enabled = False
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(22, 228)
        Me.cmbmoneda.MaxLength = 5
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(165, 23)
        Me.cmbmoneda.TabIndex = 440
        '
        'chkSiPvpOtra
        '
        Me.chkSiPvpOtra.AutoSize = True
        Me.chkSiPvpOtra.Enabled = False
        Me.chkSiPvpOtra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSiPvpOtra.ForeColor = System.Drawing.Color.Black
        Me.chkSiPvpOtra.Location = New System.Drawing.Point(16, 302)
        Me.chkSiPvpOtra.Name = "chkSiPvpOtra"
        Me.chkSiPvpOtra.Size = New System.Drawing.Size(249, 21)
        Me.chkSiPvpOtra.TabIndex = 439
        Me.chkSiPvpOtra.Text = "Permitir los precios en otra moneda"
        Me.chkSiPvpOtra.UseVisualStyleBackColor = True
        '
        'chkmonedab
        '
        Me.chkmonedab.AutoSize = True
        Me.chkmonedab.Enabled = False
        Me.chkmonedab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmonedab.ForeColor = System.Drawing.Color.Maroon
        Me.chkmonedab.Location = New System.Drawing.Point(16, 338)
        Me.chkmonedab.Name = "chkmonedab"
        Me.chkmonedab.Size = New System.Drawing.Size(399, 21)
        Me.chkmonedab.TabIndex = 411
        Me.chkmonedab.Text = "Manejar los precios de Reserva y Habitaciones en Moneda A"
        Me.chkmonedab.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.DarkGray
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(492, 130)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(144, 19)
        Me.Label20.TabIndex = 410
        Me.Label20.Text = "En Renglón y Totales"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Nutotales
        '
        Me.Nutotales.Enabled = False
        Me.Nutotales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nutotales.Location = New System.Drawing.Point(492, 150)
        Me.Nutotales.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nutotales.Name = "Nutotales"
        Me.Nutotales.Size = New System.Drawing.Size(144, 25)
        Me.Nutotales.TabIndex = 408
        Me.Nutotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.DarkGray
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(349, 84)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 19)
        Me.Label50.TabIndex = 402
        Me.Label50.Text = "ID"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcontribuye
        '
        Me.lblidcontribuye.BackColor = System.Drawing.Color.DimGray
        Me.lblidcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcontribuye.ForeColor = System.Drawing.Color.White
        Me.lblidcontribuye.Location = New System.Drawing.Point(349, 103)
        Me.lblidcontribuye.Name = "lblidcontribuye"
        Me.lblidcontribuye.Size = New System.Drawing.Size(42, 22)
        Me.lblidcontribuye.TabIndex = 401
        Me.lblidcontribuye.Text = "0"
        Me.lblidcontribuye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.DarkGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(240, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 19)
        Me.Label41.TabIndex = 399
        Me.Label41.Text = "Tasa Iva 1s"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.DarkGray
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(134, 130)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 19)
        Me.Label61.TabIndex = 398
        Me.Label61.Text = "Tasa Iva 1s"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.DarkGray
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(28, 130)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 19)
        Me.Label62.TabIndex = 397
        Me.Label62.Text = "Tasa Iva 1s"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Gray
        Me.Label116.Location = New System.Drawing.Point(492, 108)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(149, 17)
        Me.Label116.TabIndex = 396
        Me.Label116.Text = "Cantidad de Decimales"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.DarkGray
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(614, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 19)
        Me.Label37.TabIndex = 393
        Me.Label37.Text = "Impuesto"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.DarkGray
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(521, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 19)
        Me.Label43.TabIndex = 392
        Me.Label43.Text = "Moneda"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.DarkGray
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(443, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(72, 19)
        Me.Label111.TabIndex = 391
        Me.Label111.Text = "ID Fiscal"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.DarkGray
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(349, 30)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(89, 19)
        Me.Label123.TabIndex = 390
        Me.Label123.Text = "Código País"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.DarkGray
        Me.Label127.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.White
        Me.Label127.Location = New System.Drawing.Point(28, 52)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(43, 25)
        Me.Label127.TabIndex = 389
        Me.Label127.Text = "País"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltaxname
        '
        Me.lbltaxname.BackColor = System.Drawing.Color.DimGray
        Me.lbltaxname.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxname.ForeColor = System.Drawing.Color.White
        Me.lbltaxname.Location = New System.Drawing.Point(614, 49)
        Me.lbltaxname.Name = "lbltaxname"
        Me.lbltaxname.Size = New System.Drawing.Size(101, 22)
        Me.lbltaxname.TabIndex = 388
        Me.lbltaxname.Text = "134439030"
        Me.lbltaxname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonesimbol1
        '
        Me.lblmonesimbol1.BackColor = System.Drawing.Color.DimGray
        Me.lblmonesimbol1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonesimbol1.ForeColor = System.Drawing.Color.White
        Me.lblmonesimbol1.Location = New System.Drawing.Point(521, 49)
        Me.lblmonesimbol1.Name = "lblmonesimbol1"
        Me.lblmonesimbol1.Size = New System.Drawing.Size(87, 22)
        Me.lblmonesimbol1.TabIndex = 387
        Me.lblmonesimbol1.Text = "134439030"
        Me.lblmonesimbol1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblelifisc
        '
        Me.lblelifisc.BackColor = System.Drawing.Color.DimGray
        Me.lblelifisc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelifisc.ForeColor = System.Drawing.Color.White
        Me.lblelifisc.Location = New System.Drawing.Point(443, 49)
        Me.lblelifisc.Name = "lblelifisc"
        Me.lblelifisc.Size = New System.Drawing.Size(72, 22)
        Me.lblelifisc.TabIndex = 386
        Me.lblelifisc.Text = "134439030"
        Me.lblelifisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcountry
        '
        Me.lblidcountry.BackColor = System.Drawing.Color.DimGray
        Me.lblidcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcountry.ForeColor = System.Drawing.Color.White
        Me.lblidcountry.Location = New System.Drawing.Point(349, 49)
        Me.lblidcountry.Name = "lblidcountry"
        Me.lblidcountry.Size = New System.Drawing.Size(89, 22)
        Me.lblidcountry.TabIndex = 385
        Me.lblidcountry.Text = "0"
        Me.lblidcountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Gray
        Me.Label182.Location = New System.Drawing.Point(19, 30)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(246, 17)
        Me.Label182.TabIndex = 384
        Me.Label182.Text = "Configuración de Región  (Rif, ID, NIT)"
        '
        'lblformatoseimp
        '
        Me.lblformatoseimp.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblformatoseimp.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblformatoseimp.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblformatoseimp.ForeColor = System.Drawing.Color.White
        Me.lblformatoseimp.Location = New System.Drawing.Point(3, 3)
        Me.lblformatoseimp.Name = "lblformatoseimp"
        Me.lblformatoseimp.Size = New System.Drawing.Size(750, 20)
        Me.lblformatoseimp.TabIndex = 383
        Me.lblformatoseimp.Text = "Contribuyentes, Impuestos, Monedas"
        '
        'Label117
        '
        Me.Label117.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label117.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label117.Location = New System.Drawing.Point(489, 284)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(231, 39)
        Me.Label117.TabIndex = 382
        Me.Label117.Text = "El formato de fecha se hereda de la configuración regional del equipo"
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Enabled = False
        Me.rbt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt2.Location = New System.Drawing.Point(609, 260)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(98, 21)
        Me.rbt2.TabIndex = 381
        Me.rbt2.Text = "mm/dd/yyyy"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(492, 240)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(118, 17)
        Me.Label120.TabIndex = 380
        Me.Label120.Text = "Formato de Fecha"
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Checked = True
        Me.rbt1.Enabled = False
        Me.rbt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt1.Location = New System.Drawing.Point(495, 260)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(98, 21)
        Me.rbt1.TabIndex = 379
        Me.rbt1.TabStop = True
        Me.rbt1.Text = "dd/mm/yyyy"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(571, 210)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 17)
        Me.Label47.TabIndex = 360
        Me.Label47.Text = " %"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(492, 187)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(118, 17)
        Me.Label63.TabIndex = 359
        Me.Label63.Text = "Retenerme en IVA"
        '
        'txtmireten
        '
        Me.txtmireten.Enabled = False
        Me.txtmireten.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmireten.Location = New System.Drawing.Point(495, 207)
        Me.txtmireten.MaxLength = 5
        Me.txtmireten.Name = "txtmireten"
        Me.txtmireten.Size = New System.Drawing.Size(70, 25)
        Me.txtmireten.TabIndex = 358
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label118.Location = New System.Drawing.Point(19, 80)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(234, 17)
        Me.Label118.TabIndex = 325
        Me.Label118.Text = "Tipo de Contribuyente de Impuestos"
        '
        'cmbcountry
        '
        Me.cmbcountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbcountry.Enabled = False
        Me.cmbcountry.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbcountry.FormattingEnabled = True
        Me.cmbcountry.Location = New System.Drawing.Point(74, 52)
        Me.cmbcountry.MaxLength = 10
        Me.cmbcountry.Name = "cmbcountry"
        Me.cmbcountry.Size = New System.Drawing.Size(269, 25)
        Me.cmbcountry.TabIndex = 305
        '
        'txtiva3
        '
        Me.txtiva3.Enabled = False
        Me.txtiva3.Location = New System.Drawing.Point(240, 152)
        Me.txtiva3.MaxLength = 8
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.Size = New System.Drawing.Size(100, 23)
        Me.txtiva3.TabIndex = 298
        '
        'txtiva2
        '
        Me.txtiva2.Enabled = False
        Me.txtiva2.Location = New System.Drawing.Point(134, 152)
        Me.txtiva2.MaxLength = 8
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.Size = New System.Drawing.Size(100, 23)
        Me.txtiva2.TabIndex = 296
        '
        'txtiva1
        '
        Me.txtiva1.Enabled = False
        Me.txtiva1.Location = New System.Drawing.Point(28, 152)
        Me.txtiva1.MaxLength = 8
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.Size = New System.Drawing.Size(100, 23)
        Me.txtiva1.TabIndex = 2
        '
        'cmbuseriva
        '
        Me.cmbuseriva.Enabled = False
        Me.cmbuseriva.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbuseriva.FormattingEnabled = True
        Me.cmbuseriva.Location = New System.Drawing.Point(31, 100)
        Me.cmbuseriva.Name = "cmbuseriva"
        Me.cmbuseriva.Size = New System.Drawing.Size(312, 25)
        Me.cmbuseriva.TabIndex = 1
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.chkimpuesto)
        Me.TabPage8.Controls.Add(Me.ChKCuentasenDivisas)
        Me.TabPage8.Controls.Add(Me.ChKFactOtraMOneda)
        Me.TabPage8.Controls.Add(Me.chktasacambioprod)
        Me.TabPage8.Controls.Add(Me.chkaplicarbloqueocompras)
        Me.TabPage8.Controls.Add(Me.Label198)
        Me.TabPage8.Controls.Add(Me.chkcupones)
        Me.TabPage8.Controls.Add(Me.Label112)
        Me.TabPage8.Controls.Add(Me.chkpreciossiniva)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(756, 438)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Opciones"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'chkimpuesto
        '
        Me.chkimpuesto.AutoSize = True
        Me.chkimpuesto.Enabled = False
        Me.chkimpuesto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkimpuesto.ForeColor = System.Drawing.Color.Blue
        Me.chkimpuesto.Location = New System.Drawing.Point(34, 210)
        Me.chkimpuesto.Name = "chkimpuesto"
        Me.chkimpuesto.Size = New System.Drawing.Size(349, 21)
        Me.chkimpuesto.TabIndex = 417
        Me.chkimpuesto.Text = "No Incluir Impuestos al facturar (Hacer ventas Exentas) "
        Me.chkimpuesto.UseVisualStyleBackColor = True
        '
        'ChKCuentasenDivisas
        '
        Me.ChKCuentasenDivisas.AutoSize = True
        Me.ChKCuentasenDivisas.Enabled = False
        Me.ChKCuentasenDivisas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChKCuentasenDivisas.Location = New System.Drawing.Point(34, 185)
        Me.ChKCuentasenDivisas.Name = "ChKCuentasenDivisas"
        Me.ChKCuentasenDivisas.Size = New System.Drawing.Size(287, 19)
        Me.ChKCuentasenDivisas.TabIndex = 416
        Me.ChKCuentasenDivisas.Text = "Manejar cuentas por cobrar y pagar en Moneda A"
        Me.ChKCuentasenDivisas.UseVisualStyleBackColor = True
        '
        'ChKFactOtraMOneda
        '
        Me.ChKFactOtraMOneda.AutoSize = True
        Me.ChKFactOtraMOneda.Enabled = False
        Me.ChKFactOtraMOneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKFactOtraMOneda.Location = New System.Drawing.Point(34, 158)
        Me.ChKFactOtraMOneda.Name = "ChKFactOtraMOneda"
        Me.ChKFactOtraMOneda.Size = New System.Drawing.Size(318, 21)
        Me.ChKFactOtraMOneda.TabIndex = 415
        Me.ChKFactOtraMOneda.Text = "Permitir Facturar en Moneda distinta a la Principal"
        Me.ChKFactOtraMOneda.UseVisualStyleBackColor = True
        '
        'chktasacambioprod
        '
        Me.chktasacambioprod.AutoSize = True
        Me.chktasacambioprod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktasacambioprod.Enabled = False
        Me.chktasacambioprod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktasacambioprod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktasacambioprod.Location = New System.Drawing.Point(34, 131)
        Me.chktasacambioprod.Name = "chktasacambioprod"
        Me.chktasacambioprod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktasacambioprod.Size = New System.Drawing.Size(249, 21)
        Me.chktasacambioprod.TabIndex = 409
        Me.chktasacambioprod.Text = "Manejar tasa de cambio del producto"
        Me.chktasacambioprod.UseVisualStyleBackColor = False
        '
        'chkaplicarbloqueocompras
        '
        Me.chkaplicarbloqueocompras.AutoSize = True
        Me.chkaplicarbloqueocompras.Enabled = False
        Me.chkaplicarbloqueocompras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkaplicarbloqueocompras.Location = New System.Drawing.Point(34, 104)
        Me.chkaplicarbloqueocompras.Name = "chkaplicarbloqueocompras"
        Me.chkaplicarbloqueocompras.Size = New System.Drawing.Size(274, 21)
        Me.chkaplicarbloqueocompras.TabIndex = 408
        Me.chkaplicarbloqueocompras.Text = "Aplicar compras luego de finalizado el día"
        Me.chkaplicarbloqueocompras.UseVisualStyleBackColor = True
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.Gray
        Me.Label198.Location = New System.Drawing.Point(19, 30)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(119, 17)
        Me.Label198.TabIndex = 376
        Me.Label198.Text = "Opciones diversas"
        '
        'chkcupones
        '
        Me.chkcupones.AutoSize = True
        Me.chkcupones.Enabled = False
        Me.chkcupones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcupones.Location = New System.Drawing.Point(34, 77)
        Me.chkcupones.Name = "chkcupones"
        Me.chkcupones.Size = New System.Drawing.Size(260, 21)
        Me.chkcupones.TabIndex = 375
        Me.chkcupones.Text = "Permitir aplicar Cupones con Descuento"
        Me.chkcupones.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(0, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(756, 18)
        Me.Label112.TabIndex = 316
        Me.Label112.Text = "Opciones generales"
        '
        'chkpreciossiniva
        '
        Me.chkpreciossiniva.AutoSize = True
        Me.chkpreciossiniva.Enabled = False
        Me.chkpreciossiniva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpreciossiniva.Location = New System.Drawing.Point(34, 50)
        Me.chkpreciossiniva.Name = "chkpreciossiniva"
        Me.chkpreciossiniva.Size = New System.Drawing.Size(226, 21)
        Me.chkpreciossiniva.TabIndex = 282
        Me.chkpreciossiniva.Text = "Precios de Venta  con  Iva incluido"
        Me.chkpreciossiniva.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Controls.Add(Me.chkenviafinal)
        Me.TabPage9.Controls.Add(Me.chkenviainicio)
        Me.TabPage9.Controls.Add(Me.Label200)
        Me.TabPage9.Controls.Add(Me.Label206)
        Me.TabPage9.Controls.Add(Me.chkenviar)
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Controls.Add(Me.lblinternet1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(756, 438)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Internet"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.txtfrom)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.txtrecip)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(312, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 318)
        Me.GroupBox1.TabIndex = 322
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuración de Correo Electronico"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.DarkGray
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(19, 62)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(323, 19)
        Me.Label76.TabIndex = 365
        Me.Label76.Text = "Dirección de Correo que recibe"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfrom
        '
        Me.txtfrom.AutoSize = True
        Me.txtfrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfrom.ForeColor = System.Drawing.Color.Green
        Me.txtfrom.Location = New System.Drawing.Point(16, 36)
        Me.txtfrom.Name = "txtfrom"
        Me.txtfrom.Size = New System.Drawing.Size(170, 17)
        Me.txtfrom.TabIndex = 9
        Me.txtfrom.Text = "programa@programa.com"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(25, 291)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 17)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Almacenar Cambios"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(181, 291)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(168, 17)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Comprobar Configuración"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Controls.Add(Me.Label74)
        Me.GroupBox2.Controls.Add(Me.chkssl)
        Me.GroupBox2.Controls.Add(Me.txtstmp)
        Me.GroupBox2.Controls.Add(Me.txthostpassword)
        Me.GroupBox2.Controls.Add(Me.txthostuser)
        Me.GroupBox2.Controls.Add(Me.txtmailport)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 157)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Avanzados"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.DarkGray
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(165, 85)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(150, 19)
        Me.Label80.TabIndex = 369
        Me.Label80.Text = "Password del HOST"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.DarkGray
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(12, 85)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(147, 19)
        Me.Label79.TabIndex = 368
        Me.Label79.Text = "Usuario de HOST"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.DarkGray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(12, 35)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(53, 19)
        Me.Label82.TabIndex = 367
        Me.Label82.Text = "Puerto"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.DarkGray
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.White
        Me.Label74.Location = New System.Drawing.Point(71, 35)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(244, 19)
        Me.Label74.TabIndex = 366
        Me.Label74.Text = "Servidor SMTP"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkssl
        '
        Me.chkssl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkssl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkssl.Location = New System.Drawing.Point(12, 135)
        Me.chkssl.Name = "chkssl"
        Me.chkssl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkssl.Size = New System.Drawing.Size(234, 22)
        Me.chkssl.TabIndex = 279
        Me.chkssl.Text = "Requiere Seguridad SSL"
        Me.chkssl.UseVisualStyleBackColor = False
        '
        'txtstmp
        '
        Me.txtstmp.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtstmp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstmp.Location = New System.Drawing.Point(71, 55)
        Me.txtstmp.MaxLength = 100
        Me.txtstmp.Name = "txtstmp"
        Me.txtstmp.Size = New System.Drawing.Size(244, 25)
        Me.txtstmp.TabIndex = 13
        Me.txtstmp.Text = "smtp.live.com"
        '
        'txthostpassword
        '
        Me.txthostpassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostpassword.Location = New System.Drawing.Point(165, 106)
        Me.txthostpassword.MaxLength = 100
        Me.txthostpassword.Name = "txthostpassword"
        Me.txthostpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txthostpassword.Size = New System.Drawing.Size(150, 25)
        Me.txthostpassword.TabIndex = 11
        Me.txthostpassword.Text = "Admin"
        '
        'txthostuser
        '
        Me.txthostuser.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txthostuser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostuser.Location = New System.Drawing.Point(12, 106)
        Me.txthostuser.MaxLength = 100
        Me.txthostuser.Name = "txthostuser"
        Me.txthostuser.Size = New System.Drawing.Size(147, 25)
        Me.txthostuser.TabIndex = 9
        Me.txthostuser.Text = "tucorreo"
        '
        'txtmailport
        '
        Me.txtmailport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmailport.Location = New System.Drawing.Point(12, 55)
        Me.txtmailport.MaxLength = 100
        Me.txtmailport.Name = "txtmailport"
        Me.txtmailport.Size = New System.Drawing.Size(53, 25)
        Me.txtmailport.TabIndex = 7
        Me.txtmailport.Text = "587"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label78.ForeColor = System.Drawing.Color.Green
        Me.Label78.Location = New System.Drawing.Point(6, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(267, 15)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "¡Especifique los datos de su servidor de correo!"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.Maroon
        Me.Label77.Location = New System.Drawing.Point(19, 110)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(257, 15)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "Si es mas de un correo separar por una coma (,)"
        '
        'txtrecip
        '
        Me.txtrecip.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecip.Location = New System.Drawing.Point(19, 82)
        Me.txtrecip.MaxLength = 100
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Size = New System.Drawing.Size(323, 25)
        Me.txtrecip.TabIndex = 3
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(16, 20)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(186, 17)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "Dirección de Correo que Envia"
        '
        'chkenviafinal
        '
        Me.chkenviafinal.AutoSize = True
        Me.chkenviafinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviafinal.Enabled = False
        Me.chkenviafinal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviafinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviafinal.Location = New System.Drawing.Point(140, 79)
        Me.chkenviafinal.Name = "chkenviafinal"
        Me.chkenviafinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviafinal.Size = New System.Drawing.Size(123, 21)
        Me.chkenviafinal.TabIndex = 317
        Me.chkenviafinal.Text = "Al finalizar el día"
        Me.chkenviafinal.UseVisualStyleBackColor = False
        '
        'chkenviainicio
        '
        Me.chkenviainicio.AutoSize = True
        Me.chkenviainicio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviainicio.Enabled = False
        Me.chkenviainicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviainicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviainicio.Location = New System.Drawing.Point(18, 79)
        Me.chkenviainicio.Name = "chkenviainicio"
        Me.chkenviainicio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviainicio.Size = New System.Drawing.Size(112, 21)
        Me.chkenviainicio.TabIndex = 318
        Me.chkenviainicio.Text = "Al Iniciar el día"
        Me.chkenviainicio.UseVisualStyleBackColor = False
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.Color.Gray
        Me.Label200.Location = New System.Drawing.Point(15, 32)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(95, 17)
        Me.Label200.TabIndex = 321
        Me.Label200.Text = "Configuración"
        '
        'Label206
        '
        Me.Label206.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label206.Location = New System.Drawing.Point(15, 277)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(261, 66)
        Me.Label206.TabIndex = 320
        Me.Label206.Text = "La Configuración de Correo depende del tipo de servidor de correo que esté utiliz" &
    "ando, para configurarlo estos datos debe conocer la Información de servidor y pr" &
    "otocolos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkenviar
        '
        Me.chkenviar.AutoSize = True
        Me.chkenviar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviar.Enabled = False
        Me.chkenviar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviar.Location = New System.Drawing.Point(18, 52)
        Me.chkenviar.Name = "chkenviar"
        Me.chkenviar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviar.Size = New System.Drawing.Size(192, 21)
        Me.chkenviar.TabIndex = 316
        Me.chkenviar.Text = "Enviar Información al correo"
        Me.chkenviar.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chksend10)
        Me.GroupBox3.Controls.Add(Me.chksend8)
        Me.GroupBox3.Controls.Add(Me.chksend9)
        Me.GroupBox3.Controls.Add(Me.lbldatosenviasend)
        Me.GroupBox3.Controls.Add(Me.chksend6)
        Me.GroupBox3.Controls.Add(Me.chksend5)
        Me.GroupBox3.Controls.Add(Me.chksend4)
        Me.GroupBox3.Controls.Add(Me.chksend2)
        Me.GroupBox3.Controls.Add(Me.chksend7)
        Me.GroupBox3.Controls.Add(Me.chksend3)
        Me.GroupBox3.Controls.Add(Me.chksend1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(18, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 167)
        Me.GroupBox3.TabIndex = 319
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Información que Requiero"
        '
        'chksend10
        '
        Me.chksend10.AutoSize = True
        Me.chksend10.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend10.Enabled = False
        Me.chksend10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend10.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend10.Location = New System.Drawing.Point(198, 120)
        Me.chksend10.Name = "chksend10"
        Me.chksend10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend10.Size = New System.Drawing.Size(90, 19)
        Me.chksend10.TabIndex = 326
        Me.chksend10.Text = "No Definido"
        Me.chksend10.UseVisualStyleBackColor = False
        Me.chksend10.Visible = False
        '
        'chksend8
        '
        Me.chksend8.AutoSize = True
        Me.chksend8.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend8.Enabled = False
        Me.chksend8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend8.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend8.Location = New System.Drawing.Point(198, 140)
        Me.chksend8.Name = "chksend8"
        Me.chksend8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend8.Size = New System.Drawing.Size(90, 19)
        Me.chksend8.TabIndex = 325
        Me.chksend8.Text = "No Definido"
        Me.chksend8.UseVisualStyleBackColor = False
        Me.chksend8.Visible = False
        '
        'chksend9
        '
        Me.chksend9.AutoSize = True
        Me.chksend9.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend9.Enabled = False
        Me.chksend9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend9.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend9.Location = New System.Drawing.Point(198, 106)
        Me.chksend9.Name = "chksend9"
        Me.chksend9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend9.Size = New System.Drawing.Size(90, 19)
        Me.chksend9.TabIndex = 324
        Me.chksend9.Text = "No Definido"
        Me.chksend9.UseVisualStyleBackColor = False
        Me.chksend9.Visible = False
        '
        'lbldatosenviasend
        '
        Me.lbldatosenviasend.AutoSize = True
        Me.lbldatosenviasend.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatosenviasend.Location = New System.Drawing.Point(183, 142)
        Me.lbldatosenviasend.Name = "lbldatosenviasend"
        Me.lbldatosenviasend.Size = New System.Drawing.Size(78, 17)
        Me.lbldatosenviasend.TabIndex = 323
        Me.lbldatosenviasend.Text = "1000000000"
        Me.lbldatosenviasend.Visible = False
        '
        'chksend6
        '
        Me.chksend6.AutoSize = True
        Me.chksend6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend6.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend6.Location = New System.Drawing.Point(20, 120)
        Me.chksend6.Name = "chksend6"
        Me.chksend6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend6.Size = New System.Drawing.Size(129, 19)
        Me.chksend6.TabIndex = 322
        Me.chksend6.Text = "Cuentas por Cobrar"
        Me.chksend6.UseVisualStyleBackColor = False
        '
        'chksend5
        '
        Me.chksend5.AutoSize = True
        Me.chksend5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend5.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend5.Location = New System.Drawing.Point(20, 100)
        Me.chksend5.Name = "chksend5"
        Me.chksend5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend5.Size = New System.Drawing.Size(173, 19)
        Me.chksend5.TabIndex = 321
        Me.chksend5.Text = "Lista de Productos Vencidos"
        Me.chksend5.UseVisualStyleBackColor = False
        '
        'chksend4
        '
        Me.chksend4.AutoSize = True
        Me.chksend4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend4.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend4.Location = New System.Drawing.Point(20, 80)
        Me.chksend4.Name = "chksend4"
        Me.chksend4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend4.Size = New System.Drawing.Size(177, 19)
        Me.chksend4.TabIndex = 320
        Me.chksend4.Text = "Lista de Productos Agotados"
        Me.chksend4.UseVisualStyleBackColor = False
        '
        'chksend2
        '
        Me.chksend2.AutoSize = True
        Me.chksend2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend2.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend2.Location = New System.Drawing.Point(20, 40)
        Me.chksend2.Name = "chksend2"
        Me.chksend2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend2.Size = New System.Drawing.Size(148, 19)
        Me.chksend2.TabIndex = 319
        Me.chksend2.Text = "Reporte Administrativo"
        Me.chksend2.UseVisualStyleBackColor = False
        '
        'chksend7
        '
        Me.chksend7.AutoSize = True
        Me.chksend7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend7.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend7.Location = New System.Drawing.Point(20, 140)
        Me.chksend7.Name = "chksend7"
        Me.chksend7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend7.Size = New System.Drawing.Size(140, 19)
        Me.chksend7.TabIndex = 318
        Me.chksend7.Text = "Informe de Seguridad"
        Me.chksend7.UseVisualStyleBackColor = False
        '
        'chksend3
        '
        Me.chksend3.AutoSize = True
        Me.chksend3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend3.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend3.Location = New System.Drawing.Point(20, 60)
        Me.chksend3.Name = "chksend3"
        Me.chksend3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend3.Size = New System.Drawing.Size(219, 19)
        Me.chksend3.TabIndex = 317
        Me.chksend3.Text = "Reporte de Ventas por departamento"
        Me.chksend3.UseVisualStyleBackColor = False
        '
        'chksend1
        '
        Me.chksend1.AutoSize = True
        Me.chksend1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend1.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend1.Location = New System.Drawing.Point(20, 20)
        Me.chksend1.Name = "chksend1"
        Me.chksend1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend1.Size = New System.Drawing.Size(169, 19)
        Me.chksend1.TabIndex = 316
        Me.chksend1.Text = "Resumen financiero del día"
        Me.chksend1.UseVisualStyleBackColor = False
        '
        'lblinternet1
        '
        Me.lblinternet1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblinternet1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblinternet1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblinternet1.ForeColor = System.Drawing.Color.White
        Me.lblinternet1.Location = New System.Drawing.Point(0, 0)
        Me.lblinternet1.Name = "lblinternet1"
        Me.lblinternet1.Size = New System.Drawing.Size(756, 20)
        Me.lblinternet1.TabIndex = 314
        Me.lblinternet1.Text = "Opciones de Informes y Correo Electrónico"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label60)
        Me.TabPage7.Controls.Add(Me.TxtApKey)
        Me.TabPage7.Controls.Add(Me.Label148)
        Me.TabPage7.Controls.Add(Me.chkCambioVuelto)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.lblnameU)
        Me.TabPage7.Controls.Add(Me.Label75)
        Me.TabPage7.Controls.Add(Me.lblmodifi)
        Me.TabPage7.Controls.Add(Me.Label70)
        Me.TabPage7.Controls.Add(Me.chklockventped)
        Me.TabPage7.Controls.Add(Me.chkkeyfctcredit)
        Me.TabPage7.Controls.Add(Me.ChkCaptahuellamesoneros)
        Me.TabPage7.Controls.Add(Me.chkpediracc)
        Me.TabPage7.Controls.Add(Me.ChkCaptahuella)
        Me.TabPage7.Controls.Add(Me.Label269)
        Me.TabPage7.Controls.Add(Me.chkclavecompras)
        Me.TabPage7.Controls.Add(Me.cmbcontrasenaitems)
        Me.TabPage7.Controls.Add(Me.Label226)
        Me.TabPage7.Controls.Add(Me.chkprecierre)
        Me.TabPage7.Controls.Add(Me.Label147)
        Me.TabPage7.Controls.Add(Me.chkservicios)
        Me.TabPage7.Controls.Add(Me.chkenddays)
        Me.TabPage7.Controls.Add(Me.Label65)
        Me.TabPage7.Controls.Add(Me.chkdescuentos)
        Me.TabPage7.Controls.Add(Me.chkexigemoverpto)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(756, 438)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Seguridad"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(32, 345)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(286, 15)
        Me.Label60.TabIndex = 398
        Me.Label60.Text = "Determina la clave de conexión de las app vinculadas"
        '
        'TxtApKey
        '
        Me.TxtApKey.Enabled = False
        Me.TxtApKey.Location = New System.Drawing.Point(35, 322)
        Me.TxtApKey.MaxLength = 100
        Me.TxtApKey.Name = "TxtApKey"
        Me.TxtApKey.Size = New System.Drawing.Size(295, 23)
        Me.TxtApKey.TabIndex = 397
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label148.Location = New System.Drawing.Point(19, 302)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(126, 17)
        Me.Label148.TabIndex = 396
        Me.Label148.Text = "Key de App remota"
        '
        'chkCambioVuelto
        '
        Me.chkCambioVuelto.AutoSize = True
        Me.chkCambioVuelto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCambioVuelto.Enabled = False
        Me.chkCambioVuelto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkCambioVuelto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCambioVuelto.Location = New System.Drawing.Point(35, 230)
        Me.chkCambioVuelto.Name = "chkCambioVuelto"
        Me.chkCambioVuelto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCambioVuelto.Size = New System.Drawing.Size(233, 19)
        Me.chkCambioVuelto.TabIndex = 395
        Me.chkCambioVuelto.Text = "Exigir Contraseña para Cambio / Vuelto"
        Me.chkCambioVuelto.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(375, 291)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(168, 17)
        Me.Label31.TabIndex = 394
        Me.Label31.Text = "Ultimo acceso de cambios"
        '
        'lblnameU
        '
        Me.lblnameU.AutoSize = True
        Me.lblnameU.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnameU.Location = New System.Drawing.Point(539, 342)
        Me.lblnameU.Name = "lblnameU"
        Me.lblnameU.Size = New System.Drawing.Size(58, 17)
        Me.lblnameU.TabIndex = 393
        Me.lblnameU.Text = "Ninguno"
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Gray
        Me.Label75.Location = New System.Drawing.Point(387, 339)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(150, 22)
        Me.Label75.TabIndex = 392
        Me.Label75.Text = "Usuario"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodifi
        '
        Me.lblmodifi.AutoSize = True
        Me.lblmodifi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodifi.Location = New System.Drawing.Point(539, 320)
        Me.lblmodifi.Name = "lblmodifi"
        Me.lblmodifi.Size = New System.Drawing.Size(31, 17)
        Me.lblmodifi.TabIndex = 391
        Me.lblmodifi.Text = "Hoy"
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(383, 317)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(150, 22)
        Me.Label70.TabIndex = 390
        Me.Label70.Text = "Ultima modificación"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chklockventped
        '
        Me.chklockventped.Enabled = False
        Me.chklockventped.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklockventped.Location = New System.Drawing.Point(35, 250)
        Me.chklockventped.Name = "chklockventped"
        Me.chklockventped.Size = New System.Drawing.Size(295, 35)
        Me.chklockventped.TabIndex = 389
        Me.chklockventped.Text = "Bloquear y Exigir clave si ocurriese un error al agregar los productos en un pedi" & _
    "do de venta"
        Me.chklockventped.UseVisualStyleBackColor = True
        '
        'chkkeyfctcredit
        '
        Me.chkkeyfctcredit.AutoSize = True
        Me.chkkeyfctcredit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkkeyfctcredit.Enabled = False
        Me.chkkeyfctcredit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkkeyfctcredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkkeyfctcredit.Location = New System.Drawing.Point(35, 207)
        Me.chkkeyfctcredit.Name = "chkkeyfctcredit"
        Me.chkkeyfctcredit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkkeyfctcredit.Size = New System.Drawing.Size(238, 19)
        Me.chkkeyfctcredit.TabIndex = 388
        Me.chkkeyfctcredit.Text = "Exigir Contraseña para facturar a Crédito"
        Me.chkkeyfctcredit.UseVisualStyleBackColor = False
        '
        'ChkCaptahuellamesoneros
        '
        Me.ChkCaptahuellamesoneros.AutoSize = True
        Me.ChkCaptahuellamesoneros.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCaptahuellamesoneros.Enabled = False
        Me.ChkCaptahuellamesoneros.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkCaptahuellamesoneros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCaptahuellamesoneros.Location = New System.Drawing.Point(391, 129)
    End Sub

End Class

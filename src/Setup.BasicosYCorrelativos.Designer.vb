Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Label3.Location = New System.Drawing.Point(11, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 18)
        Me.Label3.TabIndex = 378
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifempresa
        '
        Me.txtrifempresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtrifempresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrifempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrifempresa.Location = New System.Drawing.Point(185, 53)
        Me.txtrifempresa.MaxLength = 22
        Me.txtrifempresa.Name = "txtrifempresa"
        Me.txtrifempresa.Size = New System.Drawing.Size(170, 25)
        Me.txtrifempresa.TabIndex = 377
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 18)
        Me.Label2.TabIndex = 376
        Me.Label2.Text = "Registro Fiscal (RIF/RUT/..)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnameenpresa
        '
        Me.txtnameenpresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtnameenpresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnameenpresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnameenpresa.Location = New System.Drawing.Point(185, 27)
        Me.txtnameenpresa.MaxLength = 200
        Me.txtnameenpresa.Name = "txtnameenpresa"
        Me.txtnameenpresa.Size = New System.Drawing.Size(405, 25)
        Me.txtnameenpresa.TabIndex = 375
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(19, 30)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(160, 18)
        Me.Label109.TabIndex = 374
        Me.Label109.Text = "Nombre del Hotel"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbasever
        '
        Me.lblbasever.AutoSize = True
        Me.lblbasever.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbasever.Location = New System.Drawing.Point(429, 340)
        Me.lblbasever.Name = "lblbasever"
        Me.lblbasever.Size = New System.Drawing.Size(22, 17)
        Me.lblbasever.TabIndex = 373
        Me.lblbasever.Text = "01"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(375, 340)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 17)
        Me.Label71.TabIndex = 372
        Me.Label71.Text = "Versión:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Firebrick
        Me.Label72.Location = New System.Drawing.Point(374, 327)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(155, 13)
        Me.Label72.TabIndex = 371
        Me.Label72.Text = "Información de Base de Datos"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(236, 340)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(22, 17)
        Me.Label69.TabIndex = 370
        Me.Label69.Text = "01"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(182, 340)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(54, 17)
        Me.Label67.TabIndex = 369
        Me.Label67.Text = "Versión:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Firebrick
        Me.Label66.Location = New System.Drawing.Point(182, 327)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(135, 13)
        Me.Label66.TabIndex = 368
        Me.Label66.Text = "Información del programa"
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(7, 301)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(172, 18)
        Me.Label59.TabIndex = 366
        Me.Label59.Text = "En todos los Documentos"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMensajeINAlldocs
        '
        Me.TxtMensajeINAlldocs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensajeINAlldocs.Location = New System.Drawing.Point(185, 299)
        Me.TxtMensajeINAlldocs.MaxLength = 100
        Me.TxtMensajeINAlldocs.Name = "TxtMensajeINAlldocs"
        Me.TxtMensajeINAlldocs.ReadOnly = True
        Me.TxtMensajeINAlldocs.Size = New System.Drawing.Size(450, 25)
        Me.TxtMensajeINAlldocs.TabIndex = 365
        '
        'TxtMensajeInAlldocsFiscales
        '
        Me.TxtMensajeInAlldocsFiscales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensajeInAlldocsFiscales.Location = New System.Drawing.Point(185, 272)
        Me.TxtMensajeInAlldocsFiscales.MaxLength = 100
        Me.TxtMensajeInAlldocsFiscales.Name = "TxtMensajeInAlldocsFiscales"
        Me.TxtMensajeInAlldocsFiscales.ReadOnly = True
        Me.TxtMensajeInAlldocsFiscales.Size = New System.Drawing.Size(450, 25)
        Me.TxtMensajeInAlldocsFiscales.TabIndex = 363
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(13, 194)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(166, 18)
        Me.Label105.TabIndex = 362
        Me.Label105.Text = "En Facturas y Notas"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(6, 247)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(173, 18)
        Me.Label106.TabIndex = 361
        Me.Label106.Text = "En Presupuestos"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmensaje3
        '
        Me.txtmensaje3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmensaje3.Location = New System.Drawing.Point(185, 245)
        Me.txtmensaje3.MaxLength = 255
        Me.txtmensaje3.Name = "txtmensaje3"
        Me.txtmensaje3.ReadOnly = True
        Me.txtmensaje3.Size = New System.Drawing.Size(511, 25)
        Me.txtmensaje3.TabIndex = 360
        '
        'Label129
        '
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(10, 220)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(169, 18)
        Me.Label129.TabIndex = 359
        Me.Label129.Text = "En Corte de Cuenta"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmensaje2
        '
        Me.txtmensaje2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmensaje2.Location = New System.Drawing.Point(185, 218)
        Me.txtmensaje2.MaxLength = 255
        Me.txtmensaje2.Name = "txtmensaje2"
        Me.txtmensaje2.ReadOnly = True
        Me.txtmensaje2.Size = New System.Drawing.Size(511, 25)
        Me.txtmensaje2.TabIndex = 358
        '
        'TxtMensajeEnFacturayNotasturayNotas
        '
        Me.TxtMensajeEnFacturayNotasturayNotas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensajeEnFacturayNotasturayNotas.Location = New System.Drawing.Point(185, 191)
        Me.TxtMensajeEnFacturayNotasturayNotas.MaxLength = 255
        Me.TxtMensajeEnFacturayNotasturayNotas.Name = "TxtMensajeEnFacturayNotasturayNotas"
        Me.TxtMensajeEnFacturayNotasturayNotas.ReadOnly = True
        Me.TxtMensajeEnFacturayNotasturayNotas.Size = New System.Drawing.Size(511, 25)
        Me.TxtMensajeEnFacturayNotasturayNotas.TabIndex = 357
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(750, 18)
        Me.Label1.TabIndex = 333
        Me.Label1.Text = "Datos del Hotel"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ChkFctToInn)
        Me.TabPage2.Controls.Add(Me.Label274)
        Me.TabPage2.Controls.Add(Me.chkDoNotLookHabToreserv)
        Me.TabPage2.Controls.Add(Me.Label280)
        Me.TabPage2.Controls.Add(Me.nudescuento)
        Me.TabPage2.Controls.Add(Me.Label275)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.CmbCreditLimit)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Label266)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.chkAbonoToIn)
        Me.TabPage2.Controls.Add(Me.Label195)
        Me.TabPage2.Controls.Add(Me.lblbasic)
        Me.TabPage2.Controls.Add(Me.Label113)
        Me.TabPage2.Controls.Add(Me.Label194)
        Me.TabPage2.Controls.Add(Me.Label186)
        Me.TabPage2.Controls.Add(Me.Label145)
        Me.TabPage2.Controls.Add(Me.txtelcout)
        Me.TabPage2.Controls.Add(Me.Label144)
        Me.TabPage2.Controls.Add(Me.numem)
        Me.TabPage2.Controls.Add(Me.txtelcin)
        Me.TabPage2.Controls.Add(Me.Label114)
        Me.TabPage2.Controls.Add(Me.chkimprimealfinal)
        Me.TabPage2.Controls.Add(Me.Label192)
        Me.TabPage2.Controls.Add(Me.numec)
        Me.TabPage2.Controls.Add(Me.Label191)
        Me.TabPage2.Controls.Add(Me.Label193)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(756, 438)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Básicos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ChkFctToInn
        '
        Me.ChkFctToInn.AutoSize = True
        Me.ChkFctToInn.Enabled = False
        Me.ChkFctToInn.Location = New System.Drawing.Point(358, 253)
        Me.ChkFctToInn.Name = "ChkFctToInn"
        Me.ChkFctToInn.Size = New System.Drawing.Size(177, 19)
        Me.ChkFctToInn.TabIndex = 477
        Me.ChkFctToInn.Text = "Facturar al Realizar Check-IN"
        Me.ChkFctToInn.UseVisualStyleBackColor = True
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label274.ForeColor = System.Drawing.Color.Gray
        Me.Label274.Location = New System.Drawing.Point(347, 175)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(95, 17)
        Me.Label274.TabIndex = 476
        Me.Label274.Text = "Reservaciones"
        '
        'chkDoNotLookHabToreserv
        '
        Me.chkDoNotLookHabToreserv.AutoSize = True
        Me.chkDoNotLookHabToreserv.Enabled = False
        Me.chkDoNotLookHabToreserv.Location = New System.Drawing.Point(358, 195)
        Me.chkDoNotLookHabToreserv.Name = "chkDoNotLookHabToreserv"
        Me.chkDoNotLookHabToreserv.Size = New System.Drawing.Size(223, 19)
        Me.chkDoNotLookHabToreserv.TabIndex = 475
        Me.chkDoNotLookHabToreserv.Text = "No bloquear Habitaciones al Reservar"
        Me.chkDoNotLookHabToreserv.UseVisualStyleBackColor = True
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.ForeColor = System.Drawing.Color.Gray
        Me.Label280.Location = New System.Drawing.Point(15, 223)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(79, 17)
        Me.Label280.TabIndex = 474
        Me.Label280.Text = "Descuentos"
        '
        'nudescuento
        '
        Me.nudescuento.Enabled = False
        Me.nudescuento.Location = New System.Drawing.Point(18, 242)
        Me.nudescuento.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudescuento.Name = "nudescuento"
        Me.nudescuento.Size = New System.Drawing.Size(51, 23)
        Me.nudescuento.TabIndex = 295
        Me.nudescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label275
        '
        Me.Label275.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label275.Location = New System.Drawing.Point(439, 105)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(203, 16)
        Me.Label275.TabIndex = 473
        Me.Label275.Text = "Limites de Crédito y la moneda"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label55.Location = New System.Drawing.Point(75, 244)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 15)
        Me.Label55.TabIndex = 292
        Me.Label55.Text = "%"
        '
        'CmbCreditLimit
        '
        Me.CmbCreditLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCreditLimit.Enabled = False
        Me.CmbCreditLimit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmbCreditLimit.FormattingEnabled = True
        Me.CmbCreditLimit.Location = New System.Drawing.Point(442, 79)
        Me.CmbCreditLimit.Name = "CmbCreditLimit"
        Me.CmbCreditLimit.Size = New System.Drawing.Size(186, 23)
        Me.CmbCreditLimit.TabIndex = 472
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(98, 242)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(213, 17)
        Me.Label45.TabIndex = 288
        Me.Label45.Text = "Maximo porcentaje de descuento"
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label266.ForeColor = System.Drawing.Color.IndianRed
        Me.Label266.Location = New System.Drawing.Point(264, 62)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(99, 13)
        Me.Label266.TabIndex = 400
        Me.Label266.Text = "Formato 24 Horas"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Gray
        Me.Label73.Location = New System.Drawing.Point(347, 233)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(62, 17)
        Me.Label73.TabIndex = 385
        Me.Label73.Text = "Check-IN"
        '
        'chkAbonoToIn
        '
        Me.chkAbonoToIn.AutoSize = True
        Me.chkAbonoToIn.Enabled = False
        Me.chkAbonoToIn.Location = New System.Drawing.Point(358, 278)
        Me.chkAbonoToIn.Name = "chkAbonoToIn"
        Me.chkAbonoToIn.Size = New System.Drawing.Size(259, 19)
        Me.chkAbonoToIn.TabIndex = 384
        Me.chkAbonoToIn.Text = "Solicitar abono del monto total al registrarse"
        Me.chkAbonoToIn.UseVisualStyleBackColor = True
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label195.Location = New System.Drawing.Point(229, 84)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(69, 15)
        Me.Label195.TabIndex = 383
        Me.Label195.Text = "Check-OUT"
        '
        'lblbasic
        '
        Me.lblbasic.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblbasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblbasic.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblbasic.ForeColor = System.Drawing.Color.White
        Me.lblbasic.Location = New System.Drawing.Point(3, 3)
        Me.lblbasic.Name = "lblbasic"
        Me.lblbasic.Size = New System.Drawing.Size(750, 20)
        Me.lblbasic.TabIndex = 378
        Me.lblbasic.Text = "Funcionamiento Básico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Gray
        Me.Label113.Location = New System.Drawing.Point(15, 33)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(225, 17)
        Me.Label113.TabIndex = 372
        Me.Label113.Text = "Horarios de Registro de Huespedes"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label194.Location = New System.Drawing.Point(92, 84)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(57, 15)
        Me.Label194.TabIndex = 382
        Me.Label194.Text = "Check-IN"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label186.Location = New System.Drawing.Point(73, 140)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(208, 15)
        Me.Label186.TabIndex = 370
        Me.Label186.Text = "Cantidad de horas luego del Check-IN"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Gray
        Me.Label145.Location = New System.Drawing.Point(15, 278)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(62, 17)
        Me.Label145.TabIndex = 370
        Me.Label145.Text = "Reportes"
        '
        'txtelcout
        '
        Me.txtelcout.Enabled = False
        Me.txtelcout.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtelcout.Location = New System.Drawing.Point(155, 79)
        Me.txtelcout.MaxLength = 6
        Me.txtelcout.Name = "txtelcout"
        Me.txtelcout.Size = New System.Drawing.Size(68, 25)
        Me.txtelcout.TabIndex = 381
        Me.txtelcout.Text = "hhmmss"
        Me.txtelcout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.Gray
        Me.Label144.Location = New System.Drawing.Point(431, 59)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 17)
        Me.Label144.TabIndex = 369
        Me.Label144.Text = "Ventas a Crédito"
        '
        'numem
        '
        Me.numem.Enabled = False
        Me.numem.Location = New System.Drawing.Point(18, 138)
        Me.numem.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        Me.numem.Name = "numem"
        Me.numem.Size = New System.Drawing.Size(51, 23)
        Me.numem.TabIndex = 371
        Me.numem.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'txtelcin
        '
        Me.txtelcin.Enabled = False
        Me.txtelcin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtelcin.Location = New System.Drawing.Point(18, 79)
        Me.txtelcin.MaxLength = 6
        Me.txtelcin.Name = "txtelcin"
        Me.txtelcin.Size = New System.Drawing.Size(68, 25)
        Me.txtelcin.TabIndex = 380
        Me.txtelcin.Text = "hhmmss"
        Me.txtelcin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(15, 118)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(142, 17)
        Me.Label114.TabIndex = 369
        Me.Label114.Text = "Estadía Media (horas)"
        '
        'chkimprimealfinal
        '
        Me.chkimprimealfinal.AutoSize = True
        Me.chkimprimealfinal.Enabled = False
        Me.chkimprimealfinal.Location = New System.Drawing.Point(26, 298)
        Me.chkimprimealfinal.Name = "chkimprimealfinal"
        Me.chkimprimealfinal.Size = New System.Drawing.Size(250, 19)
        Me.chkimprimealfinal.TabIndex = 283
        Me.chkimprimealfinal.Text = "Imprimir detalle de ventas al finalizar el día"
        Me.chkimprimealfinal.UseVisualStyleBackColor = True
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label192.Location = New System.Drawing.Point(73, 197)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(208, 15)
        Me.Label192.TabIndex = 379
        Me.Label192.Text = "Cantidad de horas luego del Check-IN"
        '
        'numec
        '
        Me.numec.Enabled = False
        Me.numec.Location = New System.Drawing.Point(18, 195)
        Me.numec.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        Me.numec.Name = "numec"
        Me.numec.Size = New System.Drawing.Size(51, 23)
        Me.numec.TabIndex = 375
        Me.numec.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.Location = New System.Drawing.Point(15, 175)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(137, 17)
        Me.Label191.TabIndex = 373
        Me.Label191.Text = "Estadía Corta (horas)"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.Location = New System.Drawing.Point(15, 59)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(243, 17)
        Me.Label193.TabIndex = 376
        Me.Label193.Text = "Estadía Larga (Día Hotelero) HHmmss"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnforzed)
        Me.TabPage5.Controls.Add(Me.lblTitSec7)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia7)
        Me.TabPage5.Controls.Add(Me.lblTitSec6)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia6)
        Me.TabPage5.Controls.Add(Me.lblTitSec5)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia5)
        Me.TabPage5.Controls.Add(Me.lblTitSec4)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia4)
        Me.TabPage5.Controls.Add(Me.lblTitSec3)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia3)
        Me.TabPage5.Controls.Add(Me.lblTitSec2)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia2)
        Me.TabPage5.Controls.Add(Me.lblTitSec1)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia1)
        Me.TabPage5.Controls.Add(Me.Label56)
        Me.TabPage5.Controls.Add(Me.txttiquetepos)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.txtrecepcionmercancia)
        Me.TabPage5.Controls.Add(Me.txtempty2)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.txtempty1)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.Label175)
        Me.TabPage5.Controls.Add(Me.Label183)
        Me.TabPage5.Controls.Add(Me.Label184)
        Me.TabPage5.Controls.Add(Me.Label185)
        Me.TabPage5.Controls.Add(Me.Label187)
        Me.TabPage5.Controls.Add(Me.Label188)
        Me.TabPage5.Controls.Add(Me.Label189)
        Me.TabPage5.Controls.Add(Me.Label190)
        Me.TabPage5.Controls.Add(Me.btncancel)
        Me.TabPage5.Controls.Add(Me.butsavec)
        Me.TabPage5.Controls.Add(Me.Label115)
        Me.TabPage5.Controls.Add(Me.TextBox3)
        Me.TabPage5.Controls.Add(Me.txtventafn)
        Me.TabPage5.Controls.Add(Me.txtpedidos)
        Me.TabPage5.Controls.Add(Me.txtboletas)
        Me.TabPage5.Controls.Add(Me.txtcomandas)
        Me.TabPage5.Controls.Add(Me.txtordencompra)
        Me.TabPage5.Controls.Add(Me.txtajustafn)
        Me.TabPage5.Controls.Add(Me.txttrasfn)
        Me.TabPage5.Controls.Add(Me.txtpresIfn)
        Me.TabPage5.Controls.Add(Me.txtpresfn)
        Me.TabPage5.Controls.Add(Me.txtrecibointerno)
        Me.TabPage5.Controls.Add(Me.txtnumcompras)
        Me.TabPage5.Controls.Add(Me.TxtNotadeentrega)
        Me.TabPage5.Controls.Add(Me.txtdebfn)
        Me.TabPage5.Controls.Add(Me.txtnotafn)
        Me.TabPage5.Controls.Add(Me.txtfacn)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(756, 438)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Correlativos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnforzed
        '
        Me.btnforzed.Location = New System.Drawing.Point(492, 376)
        Me.btnforzed.Name = "btnforzed"
        Me.btnforzed.Size = New System.Drawing.Size(222, 30)
        Me.btnforzed.TabIndex = 458
        Me.btnforzed.Text = "Modificar Correlativos Por Ajuste"
        Me.btnforzed.UseVisualStyleBackColor = True
        Me.btnforzed.Visible = False
        '
        'lblTitSec7
        '
        Me.lblTitSec7.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec7.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec7.Location = New System.Drawing.Point(489, 190)
        Me.lblTitSec7.Name = "lblTitSec7"
        Me.lblTitSec7.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec7.TabIndex = 457
        Me.lblTitSec7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia7
        '
        Me.TxtSecuencia7.Enabled = False
        Me.TxtSecuencia7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia7.Location = New System.Drawing.Point(611, 190)
        Me.TxtSecuencia7.Name = "TxtSecuencia7"
        Me.TxtSecuencia7.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia7.TabIndex = 456
        Me.TxtSecuencia7.Text = "0"
        Me.TxtSecuencia7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec6
        '
        Me.lblTitSec6.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec6.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec6.Location = New System.Drawing.Point(489, 164)
        Me.lblTitSec6.Name = "lblTitSec6"
        Me.lblTitSec6.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec6.TabIndex = 455
        Me.lblTitSec6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia6
        '
        Me.TxtSecuencia6.Enabled = False
        Me.TxtSecuencia6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia6.Location = New System.Drawing.Point(611, 164)
        Me.TxtSecuencia6.Name = "TxtSecuencia6"
        Me.TxtSecuencia6.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia6.TabIndex = 454
        Me.TxtSecuencia6.Text = "0"
        Me.TxtSecuencia6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec5
        '
        Me.lblTitSec5.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec5.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec5.Location = New System.Drawing.Point(489, 138)
        Me.lblTitSec5.Name = "lblTitSec5"
        Me.lblTitSec5.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec5.TabIndex = 453
        Me.lblTitSec5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia5
        '
        Me.TxtSecuencia5.Enabled = False
        Me.TxtSecuencia5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia5.Location = New System.Drawing.Point(611, 138)
        Me.TxtSecuencia5.Name = "TxtSecuencia5"
        Me.TxtSecuencia5.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia5.TabIndex = 452
        Me.TxtSecuencia5.Text = "0"
        Me.TxtSecuencia5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec4
        '
        Me.lblTitSec4.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec4.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec4.Location = New System.Drawing.Point(489, 112)
        Me.lblTitSec4.Name = "lblTitSec4"
        Me.lblTitSec4.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec4.TabIndex = 451
        Me.lblTitSec4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia4
        '
        Me.TxtSecuencia4.Enabled = False
        Me.TxtSecuencia4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia4.Location = New System.Drawing.Point(611, 112)
        Me.TxtSecuencia4.Name = "TxtSecuencia4"
        Me.TxtSecuencia4.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia4.TabIndex = 450
        Me.TxtSecuencia4.Text = "0"
        Me.TxtSecuencia4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec3
        '
        Me.lblTitSec3.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec3.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec3.Location = New System.Drawing.Point(489, 86)
        Me.lblTitSec3.Name = "lblTitSec3"
        Me.lblTitSec3.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec3.TabIndex = 449
        Me.lblTitSec3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia3
        '
        Me.TxtSecuencia3.Enabled = False
        Me.TxtSecuencia3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia3.Location = New System.Drawing.Point(611, 86)
        Me.TxtSecuencia3.Name = "TxtSecuencia3"
        Me.TxtSecuencia3.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia3.TabIndex = 448
        Me.TxtSecuencia3.Text = "0"
        Me.TxtSecuencia3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec2
        '
        Me.lblTitSec2.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec2.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec2.Location = New System.Drawing.Point(489, 60)
        Me.lblTitSec2.Name = "lblTitSec2"
        Me.lblTitSec2.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec2.TabIndex = 447
        Me.lblTitSec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia2
        '
        Me.TxtSecuencia2.Enabled = False
        Me.TxtSecuencia2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia2.Location = New System.Drawing.Point(611, 60)
        Me.TxtSecuencia2.Name = "TxtSecuencia2"
        Me.TxtSecuencia2.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia2.TabIndex = 446
        Me.TxtSecuencia2.Text = "0"
        Me.TxtSecuencia2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec1
        '
        Me.lblTitSec1.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec1.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec1.Location = New System.Drawing.Point(489, 34)
        Me.lblTitSec1.Name = "lblTitSec1"
        Me.lblTitSec1.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec1.TabIndex = 445
        Me.lblTitSec1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia1
        '
        Me.TxtSecuencia1.Enabled = False
        Me.TxtSecuencia1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia1.Location = New System.Drawing.Point(611, 34)
        Me.TxtSecuencia1.Name = "TxtSecuencia1"
        Me.TxtSecuencia1.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia1.TabIndex = 444
        Me.TxtSecuencia1.Text = "0"
        Me.TxtSecuencia1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(243, 34)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(136, 25)
        Me.Label56.TabIndex = 443
        Me.Label56.Text = "Ticket POS Merchant"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttiquetepos
        '
        Me.txttiquetepos.Enabled = False
        Me.txttiquetepos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttiquetepos.Location = New System.Drawing.Point(385, 33)
        Me.txttiquetepos.Name = "txttiquetepos"
        Me.txttiquetepos.Size = New System.Drawing.Size(98, 25)
        Me.txttiquetepos.TabIndex = 442
        Me.txttiquetepos.Text = "0"
        Me.txttiquetepos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(17, 267)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 25)
        Me.Label18.TabIndex = 441
        Me.Label18.Text = "No Definido"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(263, 267)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(116, 25)
        Me.Label44.TabIndex = 440
        Me.Label44.Text = "No Definido"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecepcionmercancia
        '
        Me.txtrecepcionmercancia.Enabled = False
        Me.txtrecepcionmercancia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecepcionmercancia.Location = New System.Drawing.Point(385, 267)
        Me.txtrecepcionmercancia.Name = "txtrecepcionmercancia"
        Me.txtrecepcionmercancia.Size = New System.Drawing.Size(98, 25)
        Me.txtrecepcionmercancia.TabIndex = 439
        Me.txtrecepcionmercancia.Text = "0"
        Me.txtrecepcionmercancia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtempty2
        '
        Me.txtempty2.Enabled = False
        Me.txtempty2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtempty2.Location = New System.Drawing.Point(139, 267)
        Me.txtempty2.Name = "txtempty2"
        Me.txtempty2.Size = New System.Drawing.Size(98, 25)
        Me.txtempty2.TabIndex = 438
        Me.txtempty2.Text = "0"
        Me.txtempty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(263, 241)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(116, 25)
        Me.Label46.TabIndex = 437
        Me.Label46.Text = "No Definido"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtempty1
        '
        Me.txtempty1.Enabled = False
        Me.txtempty1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtempty1.Location = New System.Drawing.Point(385, 241)
        Me.txtempty1.Name = "txtempty1"
        Me.txtempty1.Size = New System.Drawing.Size(98, 25)
        Me.txtempty1.TabIndex = 436
        Me.txtempty1.Text = "0"
        Me.txtempty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(263, 215)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 25)
        Me.Label8.TabIndex = 435
        Me.Label8.Text = "Control Interno"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(263, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 25)
        Me.Label9.TabIndex = 434
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(263, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 25)
        Me.Label10.TabIndex = 433
        Me.Label10.Text = "Pre-Facturas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(263, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 25)
        Me.Label11.TabIndex = 432
        Me.Label11.Text = "Orden de Compra"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(263, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 25)
        Me.Label12.TabIndex = 431
        Me.Label12.Text = "Ajustes y Consumos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(263, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 25)
        Me.Label13.TabIndex = 430
        Me.Label13.Text = "Traslado control"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(263, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 25)
        Me.Label14.TabIndex = 429
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(17, 137)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 25)
        Me.Label16.TabIndex = 428
        Me.Label16.Text = "Comandas"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label175.ForeColor = System.Drawing.Color.Black
        Me.Label175.Location = New System.Drawing.Point(17, 241)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(116, 25)
        Me.Label175.TabIndex = 427
        Me.Label175.Text = "Pedidos"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label183
        '
        Me.Label183.BackColor = System.Drawing.Color.Transparent
        Me.Label183.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label183.ForeColor = System.Drawing.Color.Black
        Me.Label183.Location = New System.Drawing.Point(17, 215)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(116, 25)
        Me.Label183.TabIndex = 426
        Me.Label183.Text = "Presupuestos"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label184
        '
        Me.Label184.BackColor = System.Drawing.Color.Transparent
        Me.Label184.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label184.ForeColor = System.Drawing.Color.Black
        Me.Label184.Location = New System.Drawing.Point(17, 189)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(116, 25)
        Me.Label184.TabIndex = 425
        Me.Label184.Text = "Recibos"
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label185
        '
        Me.Label185.BackColor = System.Drawing.Color.Transparent
        Me.Label185.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label185.ForeColor = System.Drawing.Color.Black
        Me.Label185.Location = New System.Drawing.Point(17, 163)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(116, 25)
        Me.Label185.TabIndex = 424
        Me.Label185.Text = "Control de Compras"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label187
        '
        Me.Label187.BackColor = System.Drawing.Color.Transparent
        Me.Label187.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label187.ForeColor = System.Drawing.Color.Black
        Me.Label187.Location = New System.Drawing.Point(17, 111)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(116, 25)
        Me.Label187.TabIndex = 423
        Me.Label187.Text = "Nota de entrega"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label188
        '
        Me.Label188.BackColor = System.Drawing.Color.Transparent
        Me.Label188.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label188.ForeColor = System.Drawing.Color.Black
        Me.Label188.Location = New System.Drawing.Point(17, 85)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(116, 25)
        Me.Label188.TabIndex = 422
        Me.Label188.Text = "Nota de Debito"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label189
        '
        Me.Label189.BackColor = System.Drawing.Color.Transparent
        Me.Label189.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label189.ForeColor = System.Drawing.Color.Black
        Me.Label189.Location = New System.Drawing.Point(17, 59)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(116, 25)
        Me.Label189.TabIndex = 421
        Me.Label189.Text = "Nota de Credito"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label190
        '
        Me.Label190.BackColor = System.Drawing.Color.Transparent
        Me.Label190.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label190.ForeColor = System.Drawing.Color.Black
        Me.Label190.Location = New System.Drawing.Point(17, 33)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(116, 25)
        Me.Label190.TabIndex = 420
        Me.Label190.Text = "Factura"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.Enabled = False
        Me.btncancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancel.Location = New System.Drawing.Point(584, 271)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(117, 17)
        Me.btncancel.TabIndex = 419
        Me.btncancel.TabStop = True
        Me.btncancel.Text = "Cancelar Cambios"
        '
        'butsavec
        '
        Me.butsavec.AutoSize = True
        Me.butsavec.Enabled = False
        Me.butsavec.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsavec.Location = New System.Drawing.Point(584, 241)
        Me.butsavec.Name = "butsavec"
        Me.butsavec.Size = New System.Drawing.Size(130, 17)
        Me.butsavec.TabIndex = 418
        Me.butsavec.TabStop = True
        Me.butsavec.Text = "Almacenar Cambios"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.Gray
        Me.Label115.Location = New System.Drawing.Point(17, 320)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(470, 34)
        Me.Label115.TabIndex = 417
        Me.Label115.Text = "Para modificar estos numeros debe pulsar en el Botón: *Soporte* y luego " & Global.Microsoft.VisualBasic.ChrW(173) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "seleccione la Op" & _
    "ción: *Modificar Números Correlativos*"
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TextBox3.Location = New System.Drawing.Point(385, 189)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(98, 25)
        Me.TextBox3.TabIndex = 416
        Me.TextBox3.Text = "0"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtventafn
        '
        Me.txtventafn.Enabled = False
        Me.txtventafn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtventafn.Location = New System.Drawing.Point(385, 59)
        Me.txtventafn.Name = "txtventafn"
        Me.txtventafn.Size = New System.Drawing.Size(98, 25)
        Me.txtventafn.TabIndex = 415
        Me.txtventafn.Text = "0"
        Me.txtventafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpedidos
        '
        Me.txtpedidos.Enabled = False
        Me.txtpedidos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpedidos.Location = New System.Drawing.Point(139, 241)
        Me.txtpedidos.Name = "txtpedidos"
        Me.txtpedidos.Size = New System.Drawing.Size(98, 25)
        Me.txtpedidos.TabIndex = 414
        Me.txtpedidos.Text = "0"
        Me.txtpedidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtboletas
        '
        Me.txtboletas.Enabled = False
        Me.txtboletas.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtboletas.Location = New System.Drawing.Point(139, 189)
        Me.txtboletas.Name = "txtboletas"
        Me.txtboletas.Size = New System.Drawing.Size(98, 25)
        Me.txtboletas.TabIndex = 413
        Me.txtboletas.Text = "0"
        Me.txtboletas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtcomandas
        '
        Me.txtcomandas.Enabled = False
        Me.txtcomandas.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtcomandas.Location = New System.Drawing.Point(139, 137)
        Me.txtcomandas.Name = "txtcomandas"
        Me.txtcomandas.Size = New System.Drawing.Size(98, 25)
        Me.txtcomandas.TabIndex = 412
        Me.txtcomandas.Text = "0"
        Me.txtcomandas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtordencompra
        '
        Me.txtordencompra.Enabled = False
        Me.txtordencompra.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtordencompra.Location = New System.Drawing.Point(385, 137)
        Me.txtordencompra.Name = "txtordencompra"
        Me.txtordencompra.Size = New System.Drawing.Size(98, 25)
        Me.txtordencompra.TabIndex = 411
        Me.txtordencompra.Text = "0"
        Me.txtordencompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtajustafn
        '
        Me.txtajustafn.Enabled = False
        Me.txtajustafn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtajustafn.Location = New System.Drawing.Point(385, 111)
        Me.txtajustafn.Name = "txtajustafn"
        Me.txtajustafn.Size = New System.Drawing.Size(98, 25)
        Me.txtajustafn.TabIndex = 410
        Me.txtajustafn.Text = "0"
        Me.txtajustafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttrasfn
        '
        Me.txttrasfn.Enabled = False
        Me.txttrasfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txttrasfn.Location = New System.Drawing.Point(385, 85)
        Me.txttrasfn.Name = "txttrasfn"
        Me.txttrasfn.Size = New System.Drawing.Size(98, 25)
        Me.txttrasfn.TabIndex = 409
        Me.txttrasfn.Text = "0"
        Me.txttrasfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpresIfn
        '
        Me.txtpresIfn.Enabled = False
        Me.txtpresIfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpresIfn.Location = New System.Drawing.Point(385, 163)
        Me.txtpresIfn.Name = "txtpresIfn"
        Me.txtpresIfn.Size = New System.Drawing.Size(98, 25)
        Me.txtpresIfn.TabIndex = 408
        Me.txtpresIfn.Text = "0"
        Me.txtpresIfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpresfn
        '
        Me.txtpresfn.Enabled = False
        Me.txtpresfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpresfn.Location = New System.Drawing.Point(139, 215)
        Me.txtpresfn.Name = "txtpresfn"
        Me.txtpresfn.Size = New System.Drawing.Size(98, 25)
        Me.txtpresfn.TabIndex = 407
        Me.txtpresfn.Text = "0"
        Me.txtpresfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtrecibointerno
        '
        Me.txtrecibointerno.Enabled = False
        Me.txtrecibointerno.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtrecibointerno.Location = New System.Drawing.Point(385, 215)
        Me.txtrecibointerno.Name = "txtrecibointerno"
        Me.txtrecibointerno.Size = New System.Drawing.Size(98, 25)
        Me.txtrecibointerno.TabIndex = 406
        Me.txtrecibointerno.Text = "0"
        Me.txtrecibointerno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnumcompras
        '
        Me.txtnumcompras.Enabled = False
        Me.txtnumcompras.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtnumcompras.Location = New System.Drawing.Point(139, 163)
        Me.txtnumcompras.Name = "txtnumcompras"
        Me.txtnumcompras.Size = New System.Drawing.Size(98, 25)
        Me.txtnumcompras.TabIndex = 405
        Me.txtnumcompras.Text = "0"
        Me.txtnumcompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNotadeentrega
        '
        Me.TxtNotadeentrega.Enabled = False
        Me.TxtNotadeentrega.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtNotadeentrega.Location = New System.Drawing.Point(139, 111)
        Me.TxtNotadeentrega.Name = "TxtNotadeentrega"
        Me.TxtNotadeentrega.Size = New System.Drawing.Size(98, 25)
        Me.TxtNotadeentrega.TabIndex = 404
        Me.TxtNotadeentrega.Text = "0"
        Me.TxtNotadeentrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdebfn
        '
        Me.txtdebfn.Enabled = False
        Me.txtdebfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdebfn.Location = New System.Drawing.Point(139, 85)
        Me.txtdebfn.Name = "txtdebfn"
        Me.txtdebfn.Size = New System.Drawing.Size(98, 25)
        Me.txtdebfn.TabIndex = 403
        Me.txtdebfn.Text = "0"
        Me.txtdebfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnotafn
        '
        Me.txtnotafn.Enabled = False
        Me.txtnotafn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtnotafn.Location = New System.Drawing.Point(139, 59)
        Me.txtnotafn.Name = "txtnotafn"
        Me.txtnotafn.Size = New System.Drawing.Size(98, 25)
        Me.txtnotafn.TabIndex = 402
        Me.txtnotafn.Text = "0"
        Me.txtnotafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfacn
        '
        Me.txtfacn.Enabled = False
        Me.txtfacn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtfacn.Location = New System.Drawing.Point(139, 33)
        Me.txtfacn.Name = "txtfacn"
        Me.txtfacn.Size = New System.Drawing.Size(98, 25)
        Me.txtfacn.TabIndex = 401
        Me.txtfacn.Text = "0"
        Me.txtfacn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label85.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(3, 3)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(750, 18)
        Me.Label85.TabIndex = 350
        Me.Label85.Text = "Correlativos"
        '
        'TabPageTax
        '
        Me.TabPageTax.Controls.Add(Me.Label314)
        Me.TabPageTax.Controls.Add(Me.TxtUnidadTributaria)
        Me.TabPageTax.Controls.Add(Me.lblmonedab)
        Me.TabPageTax.Controls.Add(Me.lblmonedaa)
        Me.TabPageTax.Controls.Add(Me.Label49)
        Me.TabPageTax.Controls.Add(Me.btnmoneychangue)
        Me.TabPageTax.Controls.Add(Me.Label38)
        Me.TabPageTax.Controls.Add(Me.Label121)
        Me.TabPageTax.Controls.Add(Me.Label130)
        Me.TabPageTax.Controls.Add(Me.Label39)
        Me.TabPageTax.Controls.Add(Me.cmbmoneda)
        Me.TabPageTax.Controls.Add(Me.chkSiPvpOtra)
        Me.TabPageTax.Controls.Add(Me.chkmonedab)
        Me.TabPageTax.Controls.Add(Me.Label20)
        Me.TabPageTax.Controls.Add(Me.Nutotales)
        Me.TabPageTax.Controls.Add(Me.Label50)
        Me.TabPageTax.Controls.Add(Me.lblidcontribuye)
        Me.TabPageTax.Controls.Add(Me.Label41)
        Me.TabPageTax.Controls.Add(Me.Label61)
        Me.TabPageTax.Controls.Add(Me.Label62)
        Me.TabPageTax.Controls.Add(Me.Label116)
        Me.TabPageTax.Controls.Add(Me.Label37)
        Me.TabPageTax.Controls.Add(Me.Label43)
        Me.TabPageTax.Controls.Add(Me.Label111)
        Me.TabPageTax.Controls.Add(Me.Label123)
        Me.TabPageTax.Controls.Add(Me.Label127)
        Me.TabPageTax.Controls.Add(Me.lbltaxname)
        Me.TabPageTax.Controls.Add(Me.lblmonesimbol1)
        Me.TabPageTax.Controls.Add(Me.lblelifisc)
        Me.TabPageTax.Controls.Add(Me.lblidcountry)
        Me.TabPageTax.Controls.Add(Me.Label182)
        Me.TabPageTax.Controls.Add(Me.lblformatoseimp)
        Me.TabPageTax.Controls.Add(Me.Label117)
        Me.TabPageTax.Controls.Add(Me.rbt2)
        Me.TabPageTax.Controls.Add(Me.Label120)
        Me.TabPageTax.Controls.Add(Me.rbt1)
        Me.TabPageTax.Controls.Add(Me.Label47)
        Me.TabPageTax.Controls.Add(Me.Label63)
        Me.TabPageTax.Controls.Add(Me.txtmireten)
        Me.TabPageTax.Controls.Add(Me.Label118)
        Me.TabPageTax.Controls.Add(Me.cmbcountry)
        Me.TabPageTax.Controls.Add(Me.txtiva3)
        Me.TabPageTax.Controls.Add(Me.txtiva2)
        Me.TabPageTax.Controls.Add(Me.txtiva1)
        Me.TabPageTax.Controls.Add(Me.cmbuseriva)
        Me.TabPageTax.Location = New System.Drawing.Point(4, 24)
        Me.TabPageTax.Name = "TabPageTax"
        Me.TabPageTax.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTax.Size = New System.Drawing.Size(756, 438)
        Me.TabPageTax.TabIndex = 5
        Me.TabPageTax.Text = "Formatos"
        Me.TabPageTax.UseVisualStyleBackColor = True
        '
        'Label314
        '
        Me.Label314.BackColor = System.Drawing.Color.DarkGray
    End Sub
End Class

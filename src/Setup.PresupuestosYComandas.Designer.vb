Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Txtprefactura.Name = "Txtprefactura"
        Me.Txtprefactura.ReadOnly = True
        Me.Txtprefactura.Size = New System.Drawing.Size(318, 25)
        Me.Txtprefactura.TabIndex = 377
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Gray
        Me.Label122.Location = New System.Drawing.Point(11, 13)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(204, 17)
        Me.Label122.TabIndex = 376
        Me.Label122.Text = "Impresora para Corte de Cuenta"
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.Controls.Add(Me.Label285)
        Me.TabPage13.Controls.Add(Me.LinkLabel5)
        Me.TabPage13.Controls.Add(Me.Label276)
        Me.TabPage13.Controls.Add(Me.CmbOrdenesServicio)
        Me.TabPage13.Controls.Add(Me.TxtPrinterOrdenservicio)
        Me.TabPage13.Controls.Add(Me.BtnOrdenServicio)
        Me.TabPage13.Controls.Add(Me.BtnSelectprintordencser)
        Me.TabPage13.Controls.Add(Me.Label277)
        Me.TabPage13.Controls.Add(Me.Label278)
        Me.TabPage13.Controls.Add(Me.Label124)
        Me.TabPage13.Controls.Add(Me.CmbpresuModelo)
        Me.TabPage13.Controls.Add(Me.Label158)
        Me.TabPage13.Controls.Add(Me.imprePresupuesto)
        Me.TabPage13.Controls.Add(Me.cmbtiporecibos)
        Me.TabPage13.Controls.Add(Me.Button19)
        Me.TabPage13.Controls.Add(Me.Label159)
        Me.TabPage13.Controls.Add(Me.Button18)
        Me.TabPage13.Controls.Add(Me.Label160)
        Me.TabPage13.Controls.Add(Me.Label161)
        Me.TabPage13.Controls.Add(Me.Label162)
        Me.TabPage13.Controls.Add(Me.Label163)
        Me.TabPage13.Controls.Add(Me.Button6)
        Me.TabPage13.Controls.Add(Me.txtimpresorapedi)
        Me.TabPage13.Controls.Add(Me.cmbpedido)
        Me.TabPage13.Controls.Add(Me.Button7)
        Me.TabPage13.Controls.Add(Me.cmbrecip)
        Me.TabPage13.Controls.Add(Me.Label207)
        Me.TabPage13.Controls.Add(Me.Label208)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(746, 381)
        Me.TabPage13.TabIndex = 3
        Me.TabPage13.Text = "Presupuestos, Pedidos y Recibos"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label285.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label285.Location = New System.Drawing.Point(227, 341)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(332, 15)
        Me.Label285.TabIndex = 422
        Me.Label285.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(11, 339)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel5.TabIndex = 421
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Restaurar valores por defecto"
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.ForeColor = System.Drawing.Color.Gray
        Me.Label276.Location = New System.Drawing.Point(11, 257)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(131, 17)
        Me.Label276.TabIndex = 414
        Me.Label276.Text = "Ordenes de Servicio"
        '
        'CmbOrdenesServicio
        '
        Me.CmbOrdenesServicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenesServicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrdenesServicio.FormattingEnabled = True
        Me.CmbOrdenesServicio.Location = New System.Drawing.Point(151, 274)
        Me.CmbOrdenesServicio.Name = "CmbOrdenesServicio"
        Me.CmbOrdenesServicio.Size = New System.Drawing.Size(318, 25)
        Me.CmbOrdenesServicio.TabIndex = 416
        '
        'TxtPrinterOrdenservicio
        '
        Me.TxtPrinterOrdenservicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrinterOrdenservicio.Location = New System.Drawing.Point(151, 301)
        Me.TxtPrinterOrdenservicio.Name = "TxtPrinterOrdenservicio"
        Me.TxtPrinterOrdenservicio.ReadOnly = True
        Me.TxtPrinterOrdenservicio.Size = New System.Drawing.Size(318, 25)
        Me.TxtPrinterOrdenservicio.TabIndex = 417
        '
        'BtnOrdenServicio
        '
        Me.BtnOrdenServicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOrdenServicio.Location = New System.Drawing.Point(471, 273)
        Me.BtnOrdenServicio.Name = "BtnOrdenServicio"
        Me.BtnOrdenServicio.Size = New System.Drawing.Size(40, 27)
        Me.BtnOrdenServicio.TabIndex = 415
        Me.BtnOrdenServicio.Text = "..."
        Me.BtnOrdenServicio.UseVisualStyleBackColor = True
        '
        'BtnSelectprintordencser
        '
        Me.BtnSelectprintordencser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectprintordencser.Location = New System.Drawing.Point(471, 300)
        Me.BtnSelectprintordencser.Name = "BtnSelectprintordencser"
        Me.BtnSelectprintordencser.Size = New System.Drawing.Size(40, 27)
        Me.BtnSelectprintordencser.TabIndex = 418
        Me.BtnSelectprintordencser.Text = "..."
        Me.BtnSelectprintordencser.UseVisualStyleBackColor = True
        '
        'Label277
        '
        Me.Label277.BackColor = System.Drawing.Color.Gainsboro
        Me.Label277.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label277.Location = New System.Drawing.Point(31, 274)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(119, 25)
        Me.Label277.TabIndex = 419
        Me.Label277.Text = "Modelo Actual"
        Me.Label277.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label278
        '
        Me.Label278.BackColor = System.Drawing.Color.Gainsboro
        Me.Label278.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label278.Location = New System.Drawing.Point(31, 301)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(119, 25)
        Me.Label278.TabIndex = 420
        Me.Label278.Text = "Impresora"
        Me.Label278.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Gray
        Me.Label124.Location = New System.Drawing.Point(11, 176)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(182, 17)
        Me.Label124.TabIndex = 369
        Me.Label124.Text = "Presupuestos y Cotizaciones"
        '
        'CmbpresuModelo
        '
        Me.CmbpresuModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbpresuModelo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbpresuModelo.FormattingEnabled = True
        Me.CmbpresuModelo.Location = New System.Drawing.Point(151, 193)
        Me.CmbpresuModelo.Name = "CmbpresuModelo"
        Me.CmbpresuModelo.Size = New System.Drawing.Size(318, 25)
        Me.CmbpresuModelo.TabIndex = 371
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.Gainsboro
        Me.Label158.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label158.Location = New System.Drawing.Point(31, 110)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(119, 25)
        Me.Label158.TabIndex = 413
        Me.Label158.Text = "Modelo Actual"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'imprePresupuesto
        '
        Me.imprePresupuesto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imprePresupuesto.Location = New System.Drawing.Point(151, 220)
        Me.imprePresupuesto.Name = "imprePresupuesto"
        Me.imprePresupuesto.ReadOnly = True
        Me.imprePresupuesto.Size = New System.Drawing.Size(318, 25)
        Me.imprePresupuesto.TabIndex = 372
        '
        'cmbtiporecibos
        '
        Me.cmbtiporecibos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiporecibos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtiporecibos.FormattingEnabled = True
        Me.cmbtiporecibos.Location = New System.Drawing.Point(152, 110)
        Me.cmbtiporecibos.Name = "cmbtiporecibos"
        Me.cmbtiporecibos.Size = New System.Drawing.Size(359, 25)
        Me.cmbtiporecibos.TabIndex = 412
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(471, 192)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(40, 27)
        Me.Button19.TabIndex = 370
        Me.Button19.Text = "..."
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.Gainsboro
        Me.Label159.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.Maroon
        Me.Label159.Location = New System.Drawing.Point(31, 138)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(119, 25)
        Me.Label159.TabIndex = 411
        Me.Label159.Text = "Impresora"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(471, 219)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(40, 27)
        Me.Button18.TabIndex = 375
        Me.Button18.Text = "..."
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.Gainsboro
        Me.Label160.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.Maroon
        Me.Label160.Location = New System.Drawing.Point(31, 57)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(119, 25)
        Me.Label160.TabIndex = 410
        Me.Label160.Text = "Impresora"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.Gainsboro
        Me.Label161.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label161.Location = New System.Drawing.Point(31, 193)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(119, 25)
        Me.Label161.TabIndex = 383
        Me.Label161.Text = "Modelo Actual"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.Gainsboro
        Me.Label162.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label162.Location = New System.Drawing.Point(31, 30)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(119, 25)
        Me.Label162.TabIndex = 409
        Me.Label162.Text = "Modelo Actual"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.Gainsboro
        Me.Label163.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label163.Location = New System.Drawing.Point(31, 220)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(119, 25)
        Me.Label163.TabIndex = 384
        Me.Label163.Text = "Impresora"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(471, 56)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(40, 27)
        Me.Button6.TabIndex = 408
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtimpresorapedi
        '
        Me.txtimpresorapedi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorapedi.Location = New System.Drawing.Point(152, 57)
        Me.txtimpresorapedi.Name = "txtimpresorapedi"
        Me.txtimpresorapedi.ReadOnly = True
        Me.txtimpresorapedi.Size = New System.Drawing.Size(317, 25)
        Me.txtimpresorapedi.TabIndex = 407
        '
        'cmbpedido
        '
        Me.cmbpedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbpedido.FormattingEnabled = True
        Me.cmbpedido.Location = New System.Drawing.Point(152, 30)
        Me.cmbpedido.Name = "cmbpedido"
        Me.cmbpedido.Size = New System.Drawing.Size(317, 25)
        Me.cmbpedido.TabIndex = 406
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(471, 29)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 27)
        Me.Button7.TabIndex = 405
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cmbrecip
        '
        Me.cmbrecip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrecip.FormattingEnabled = True
        Me.cmbrecip.Items.AddRange(New Object() {"Usar Impresora Fiscal", "Selección de Impresoras Instaladas"})
        Me.cmbrecip.Location = New System.Drawing.Point(152, 138)
        Me.cmbrecip.Name = "cmbrecip"
        Me.cmbrecip.Size = New System.Drawing.Size(359, 25)
        Me.cmbrecip.TabIndex = 403
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.ForeColor = System.Drawing.Color.Gray
        Me.Label207.Location = New System.Drawing.Point(11, 93)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(97, 17)
        Me.Label207.TabIndex = 404
        Me.Label207.Text = "Recibos Varios"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.ForeColor = System.Drawing.Color.Gray
        Me.Label208.Location = New System.Drawing.Point(11, 13)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(57, 17)
        Me.Label208.TabIndex = 402
        Me.Label208.Text = "Pedidos"
        '
        'TabPage18
        '
        Me.TabPage18.AutoScroll = True
        Me.TabPage18.Controls.Add(Me.Label286)
        Me.TabPage18.Controls.Add(Me.LinkLabel6)
        Me.TabPage18.Controls.Add(Me.Label209)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB10)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB9)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB8)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB7)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB6)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB5)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB4)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB3)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB2)
        Me.TabPage18.Controls.Add(Me.ChkcmdmonB1)
        Me.TabPage18.Controls.Add(Me.Label214)
        Me.TabPage18.Controls.Add(Me.Label215)
        Me.TabPage18.Controls.Add(Me.TxtPrintmonitoreo2)
        Me.TabPage18.Controls.Add(Me.Button27)
        Me.TabPage18.Controls.Add(Me.Label258)
        Me.TabPage18.Controls.Add(Me.chkcmdmon10)
        Me.TabPage18.Controls.Add(Me.chkcmdmon9)
        Me.TabPage18.Controls.Add(Me.chkcmdmon8)
        Me.TabPage18.Controls.Add(Me.chkcmdmon7)
        Me.TabPage18.Controls.Add(Me.chkcmdmon6)
        Me.TabPage18.Controls.Add(Me.chkcmdmon5)
        Me.TabPage18.Controls.Add(Me.chkcmdmon4)
        Me.TabPage18.Controls.Add(Me.chkcmdmon3)
        Me.TabPage18.Controls.Add(Me.chkcmdmon2)
        Me.TabPage18.Controls.Add(Me.Label257)
        Me.TabPage18.Controls.Add(Me.chkcmdmon1)
        Me.TabPage18.Controls.Add(Me.Label216)
        Me.TabPage18.Controls.Add(Me.Button24)
        Me.TabPage18.Controls.Add(Me.txtimpresorJ)
        Me.TabPage18.Controls.Add(Me.Label255)
        Me.TabPage18.Controls.Add(Me.Button23)
        Me.TabPage18.Controls.Add(Me.txtimpresorI)
        Me.TabPage18.Controls.Add(Me.Label254)
        Me.TabPage18.Controls.Add(Me.Button22)
        Me.TabPage18.Controls.Add(Me.txtimpresorH)
        Me.TabPage18.Controls.Add(Me.Label253)
        Me.TabPage18.Controls.Add(Me.Button21)
        Me.TabPage18.Controls.Add(Me.txtimpresorG)
        Me.TabPage18.Controls.Add(Me.Label217)
        Me.TabPage18.Controls.Add(Me.Button17)
        Me.TabPage18.Controls.Add(Me.txtimpresorF)
        Me.TabPage18.Controls.Add(Me.Label218)
        Me.TabPage18.Controls.Add(Me.TxtPrintmonitoreo1)
        Me.TabPage18.Controls.Add(Me.Button13)
        Me.TabPage18.Controls.Add(Me.Label219)
        Me.TabPage18.Controls.Add(Me.chkcmdcomanda)
        Me.TabPage18.Controls.Add(Me.Label220)
        Me.TabPage18.Controls.Add(Me.cmbtipoubica)
        Me.TabPage18.Controls.Add(Me.lblmodprinter)
        Me.TabPage18.Controls.Add(Me.Label259)
        Me.TabPage18.Controls.Add(Me.Label260)
        Me.TabPage18.Controls.Add(Me.Label261)
        Me.TabPage18.Controls.Add(Me.Label262)
        Me.TabPage18.Controls.Add(Me.Button16)
        Me.TabPage18.Controls.Add(Me.cmbtipoCMD)
        Me.TabPage18.Controls.Add(Me.txtimpresorE)
        Me.TabPage18.Controls.Add(Me.Label263)
        Me.TabPage18.Controls.Add(Me.Label264)
        Me.TabPage18.Controls.Add(Me.Button15)
        Me.TabPage18.Controls.Add(Me.txtimpresorD)
        Me.TabPage18.Controls.Add(Me.Label281)
        Me.TabPage18.Controls.Add(Me.Label282)
        Me.TabPage18.Controls.Add(Me.txtimpresorA)
        Me.TabPage18.Controls.Add(Me.Button9)
        Me.TabPage18.Controls.Add(Me.txtimpresorB)
        Me.TabPage18.Controls.Add(Me.txtimpresorC)
        Me.TabPage18.Controls.Add(Me.Button14)
        Me.TabPage18.Controls.Add(Me.Label283)
        Me.TabPage18.Controls.Add(Me.Button10)
        Me.TabPage18.Controls.Add(Me.btntest)
        Me.TabPage18.Location = New System.Drawing.Point(4, 24)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(746, 381)
        Me.TabPage18.TabIndex = 2
        Me.TabPage18.Text = "Comandas"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label286.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label286.Location = New System.Drawing.Point(238, 442)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(332, 15)
        Me.Label286.TabIndex = 590
        Me.Label286.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(22, 440)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel6.TabIndex = 589
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Restaurar valores por defecto"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label209.ForeColor = System.Drawing.Color.Sienna
        Me.Label209.Location = New System.Drawing.Point(482, 141)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(13, 15)
        Me.Label209.TabIndex = 588
        Me.Label209.Text = "2"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkcmdmonB10
        '
        Me.ChkcmdmonB10.AutoSize = True
        Me.ChkcmdmonB10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB10.Location = New System.Drawing.Point(480, 413)
        Me.ChkcmdmonB10.Name = "ChkcmdmonB10"
        Me.ChkcmdmonB10.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB10.TabIndex = 587
        Me.ChkcmdmonB10.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB9
        '
        Me.ChkcmdmonB9.AutoSize = True
        Me.ChkcmdmonB9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB9.Location = New System.Drawing.Point(480, 385)
        Me.ChkcmdmonB9.Name = "ChkcmdmonB9"
        Me.ChkcmdmonB9.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB9.TabIndex = 586
        Me.ChkcmdmonB9.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB8
        '
        Me.ChkcmdmonB8.AutoSize = True
        Me.ChkcmdmonB8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB8.Location = New System.Drawing.Point(480, 357)
        Me.ChkcmdmonB8.Name = "ChkcmdmonB8"
        Me.ChkcmdmonB8.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB8.TabIndex = 585
        Me.ChkcmdmonB8.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB7
        '
        Me.ChkcmdmonB7.AutoSize = True
        Me.ChkcmdmonB7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB7.Location = New System.Drawing.Point(480, 330)
        Me.ChkcmdmonB7.Name = "ChkcmdmonB7"
        Me.ChkcmdmonB7.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB7.TabIndex = 584
        Me.ChkcmdmonB7.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB6
        '
        Me.ChkcmdmonB6.AutoSize = True
        Me.ChkcmdmonB6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB6.Location = New System.Drawing.Point(480, 302)
        Me.ChkcmdmonB6.Name = "ChkcmdmonB6"
        Me.ChkcmdmonB6.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB6.TabIndex = 583
        Me.ChkcmdmonB6.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB5
        '
        Me.ChkcmdmonB5.AutoSize = True
        Me.ChkcmdmonB5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB5.Location = New System.Drawing.Point(480, 274)
        Me.ChkcmdmonB5.Name = "ChkcmdmonB5"
        Me.ChkcmdmonB5.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB5.TabIndex = 582
        Me.ChkcmdmonB5.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB4
        '
        Me.ChkcmdmonB4.AutoSize = True
        Me.ChkcmdmonB4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB4.Location = New System.Drawing.Point(480, 245)
        Me.ChkcmdmonB4.Name = "ChkcmdmonB4"
        Me.ChkcmdmonB4.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB4.TabIndex = 581
        Me.ChkcmdmonB4.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB3
        '
        Me.ChkcmdmonB3.AutoSize = True
        Me.ChkcmdmonB3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB3.Location = New System.Drawing.Point(480, 218)
        Me.ChkcmdmonB3.Name = "ChkcmdmonB3"
        Me.ChkcmdmonB3.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB3.TabIndex = 580
        Me.ChkcmdmonB3.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB2
        '
        Me.ChkcmdmonB2.AutoSize = True
        Me.ChkcmdmonB2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB2.Location = New System.Drawing.Point(480, 189)
        Me.ChkcmdmonB2.Name = "ChkcmdmonB2"
        Me.ChkcmdmonB2.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB2.TabIndex = 579
        Me.ChkcmdmonB2.UseVisualStyleBackColor = True
        '
        'ChkcmdmonB1
        '
        Me.ChkcmdmonB1.AutoSize = True
        Me.ChkcmdmonB1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmdmonB1.Location = New System.Drawing.Point(480, 162)
        Me.ChkcmdmonB1.Name = "ChkcmdmonB1"
        Me.ChkcmdmonB1.Size = New System.Drawing.Size(15, 14)
        Me.ChkcmdmonB1.TabIndex = 578
        Me.ChkcmdmonB1.UseVisualStyleBackColor = True
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label214.ForeColor = System.Drawing.Color.Sienna
        Me.Label214.Location = New System.Drawing.Point(461, 141)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(13, 15)
        Me.Label214.TabIndex = 577
        Me.Label214.Text = "1"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label215
        '
        Me.Label215.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label215.ForeColor = System.Drawing.Color.Sienna
        Me.Label215.Location = New System.Drawing.Point(6, 127)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(137, 22)
        Me.Label215.TabIndex = 575
        Me.Label215.Text = "Impresora Monitoreo 2"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPrintmonitoreo2
        '
        Me.TxtPrintmonitoreo2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrintmonitoreo2.Location = New System.Drawing.Point(149, 124)
        Me.TxtPrintmonitoreo2.Name = "TxtPrintmonitoreo2"
        Me.TxtPrintmonitoreo2.ReadOnly = True
        Me.TxtPrintmonitoreo2.Size = New System.Drawing.Size(243, 25)
        Me.TxtPrintmonitoreo2.TabIndex = 574
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(395, 123)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(55, 27)
        Me.Button27.TabIndex = 576
        Me.Button27.Text = "..."
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label258
        '
        Me.Label258.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label258.Location = New System.Drawing.Point(513, 297)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(189, 74)
        Me.Label258.TabIndex = 573
        Me.Label258.Text = "La funcion de monitorear comandas permite imprimir todas las comandas emitidas po" & _
            "r la impresora de monitoreo."
        Me.Label258.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkcmdmon10
        '
        Me.chkcmdmon10.AutoSize = True
        Me.chkcmdmon10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon10.Location = New System.Drawing.Point(459, 413)
        Me.chkcmdmon10.Name = "chkcmdmon10"
        Me.chkcmdmon10.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon10.TabIndex = 572
        Me.chkcmdmon10.UseVisualStyleBackColor = True
        '
        'chkcmdmon9
        '
        Me.chkcmdmon9.AutoSize = True
        Me.chkcmdmon9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon9.Location = New System.Drawing.Point(459, 385)
        Me.chkcmdmon9.Name = "chkcmdmon9"
        Me.chkcmdmon9.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon9.TabIndex = 571
        Me.chkcmdmon9.UseVisualStyleBackColor = True
        '
        'chkcmdmon8
        '
        Me.chkcmdmon8.AutoSize = True
        Me.chkcmdmon8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon8.Location = New System.Drawing.Point(459, 357)
        Me.chkcmdmon8.Name = "chkcmdmon8"
        Me.chkcmdmon8.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon8.TabIndex = 570
        Me.chkcmdmon8.UseVisualStyleBackColor = True
        '
        'chkcmdmon7
        '
        Me.chkcmdmon7.AutoSize = True
        Me.chkcmdmon7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon7.Location = New System.Drawing.Point(459, 330)
        Me.chkcmdmon7.Name = "chkcmdmon7"
        Me.chkcmdmon7.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon7.TabIndex = 569
        Me.chkcmdmon7.UseVisualStyleBackColor = True
        '
        'chkcmdmon6
        '
        Me.chkcmdmon6.AutoSize = True
        Me.chkcmdmon6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon6.Location = New System.Drawing.Point(459, 302)
        Me.chkcmdmon6.Name = "chkcmdmon6"
        Me.chkcmdmon6.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon6.TabIndex = 568
        Me.chkcmdmon6.UseVisualStyleBackColor = True
        '
        'chkcmdmon5
        '
        Me.chkcmdmon5.AutoSize = True
        Me.chkcmdmon5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon5.Location = New System.Drawing.Point(459, 274)
        Me.chkcmdmon5.Name = "chkcmdmon5"
        Me.chkcmdmon5.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon5.TabIndex = 567
        Me.chkcmdmon5.UseVisualStyleBackColor = True
        '
        'chkcmdmon4
        '
        Me.chkcmdmon4.AutoSize = True
        Me.chkcmdmon4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon4.Location = New System.Drawing.Point(459, 245)
        Me.chkcmdmon4.Name = "chkcmdmon4"
        Me.chkcmdmon4.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon4.TabIndex = 566
        Me.chkcmdmon4.UseVisualStyleBackColor = True
        '
        'chkcmdmon3
        '
        Me.chkcmdmon3.AutoSize = True
        Me.chkcmdmon3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon3.Location = New System.Drawing.Point(459, 218)
        Me.chkcmdmon3.Name = "chkcmdmon3"
        Me.chkcmdmon3.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon3.TabIndex = 565
        Me.chkcmdmon3.UseVisualStyleBackColor = True
        '
        'chkcmdmon2
        '
        Me.chkcmdmon2.AutoSize = True
        Me.chkcmdmon2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon2.Location = New System.Drawing.Point(459, 189)
        Me.chkcmdmon2.Name = "chkcmdmon2"
        Me.chkcmdmon2.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon2.TabIndex = 564
        Me.chkcmdmon2.UseVisualStyleBackColor = True
        '
        'Label257
        '
        Me.Label257.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label257.ForeColor = System.Drawing.Color.Sienna
        Me.Label257.Location = New System.Drawing.Point(456, 88)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(61, 50)
        Me.Label257.TabIndex = 563
        Me.Label257.Text = "Monitorear Comandas"
        Me.Label257.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkcmdmon1
        '
        Me.chkcmdmon1.AutoSize = True
        Me.chkcmdmon1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmdmon1.Location = New System.Drawing.Point(459, 162)
        Me.chkcmdmon1.Name = "chkcmdmon1"
        Me.chkcmdmon1.Size = New System.Drawing.Size(15, 14)
        Me.chkcmdmon1.TabIndex = 562
        Me.chkcmdmon1.UseVisualStyleBackColor = True
        '
        'Label216
        '
        Me.Label216.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label216.Location = New System.Drawing.Point(43, 407)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(100, 22)
        Me.Label216.TabIndex = 560
        Me.Label216.Text = "Impresora J"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(406, 406)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(44, 27)
        Me.Button24.TabIndex = 561
        Me.Button24.Text = "..."
        Me.Button24.UseVisualStyleBackColor = True
        '
        'txtimpresorJ
        '
        Me.txtimpresorJ.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorJ.Location = New System.Drawing.Point(149, 408)
        Me.txtimpresorJ.Name = "txtimpresorJ"
        Me.txtimpresorJ.ReadOnly = True
        Me.txtimpresorJ.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorJ.TabIndex = 559
        '
        'Label255
        '
        Me.Label255.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label255.Location = New System.Drawing.Point(43, 380)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(100, 22)
        Me.Label255.TabIndex = 557
        Me.Label255.Text = "Impresora I"
        Me.Label255.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(406, 378)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(44, 27)
        Me.Button23.TabIndex = 558
        Me.Button23.Text = "..."
        Me.Button23.UseVisualStyleBackColor = True
        '
        'txtimpresorI
        '
        Me.txtimpresorI.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorI.Location = New System.Drawing.Point(149, 380)
        Me.txtimpresorI.Name = "txtimpresorI"
        Me.txtimpresorI.ReadOnly = True
        Me.txtimpresorI.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorI.TabIndex = 556
        '
        'Label254
        '
        Me.Label254.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label254.Location = New System.Drawing.Point(43, 352)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(100, 22)
        Me.Label254.TabIndex = 554
        Me.Label254.Text = "Impresora H"
        Me.Label254.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(406, 350)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(44, 27)
        Me.Button22.TabIndex = 555
        Me.Button22.Text = "..."
        Me.Button22.UseVisualStyleBackColor = True
        '
        'txtimpresorH
        '
        Me.txtimpresorH.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorH.Location = New System.Drawing.Point(149, 352)
        Me.txtimpresorH.Name = "txtimpresorH"
        Me.txtimpresorH.ReadOnly = True
        Me.txtimpresorH.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorH.TabIndex = 553
        '
        'Label253
        '
        Me.Label253.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label253.Location = New System.Drawing.Point(43, 324)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(100, 22)
        Me.Label253.TabIndex = 551
        Me.Label253.Text = "Impresora G"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(406, 323)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(44, 27)
        Me.Button21.TabIndex = 552
        Me.Button21.Text = "..."
        Me.Button21.UseVisualStyleBackColor = True
        '
        'txtimpresorG
        '
        Me.txtimpresorG.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorG.Location = New System.Drawing.Point(149, 324)
        Me.txtimpresorG.Name = "txtimpresorG"
        Me.txtimpresorG.ReadOnly = True
        Me.txtimpresorG.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorG.TabIndex = 550
        '
        'Label217
        '
        Me.Label217.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label217.Location = New System.Drawing.Point(43, 296)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(100, 22)
        Me.Label217.TabIndex = 548
        Me.Label217.Text = "Impresora F"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(406, 295)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(44, 27)
        Me.Button17.TabIndex = 549
        Me.Button17.Text = "..."
        Me.Button17.UseVisualStyleBackColor = True
        '
        'txtimpresorF
        '
        Me.txtimpresorF.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorF.Location = New System.Drawing.Point(149, 296)
        Me.txtimpresorF.Name = "txtimpresorF"
        Me.txtimpresorF.ReadOnly = True
        Me.txtimpresorF.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorF.TabIndex = 547
        '
        'Label218
        '
        Me.Label218.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label218.ForeColor = System.Drawing.Color.Sienna
        Me.Label218.Location = New System.Drawing.Point(6, 98)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(137, 22)
        Me.Label218.TabIndex = 545
        Me.Label218.Text = "Impresora Monitoreo 1"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPrintmonitoreo1
        '
        Me.TxtPrintmonitoreo1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrintmonitoreo1.Location = New System.Drawing.Point(149, 97)
        Me.TxtPrintmonitoreo1.Name = "TxtPrintmonitoreo1"
        Me.TxtPrintmonitoreo1.ReadOnly = True
        Me.TxtPrintmonitoreo1.Size = New System.Drawing.Size(243, 25)
        Me.TxtPrintmonitoreo1.TabIndex = 544
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(395, 96)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(55, 27)
        Me.Button13.TabIndex = 546
        Me.Button13.Text = "..."
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label219
        '
        Me.Label219.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.ForeColor = System.Drawing.Color.DarkGray
        Me.Label219.Location = New System.Drawing.Point(516, 229)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(199, 49)
        Me.Label219.TabIndex = 543
        Me.Label219.Text = "Por defecto se envian al cerrar las mesas o barras, si activa esta opción, se imp" & _
            "rimirán solo al facturar"
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkcmdcomanda
        '
        Me.chkcmdcomanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcmdcomanda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcmdcomanda.Location = New System.Drawing.Point(536, 181)
        Me.chkcmdcomanda.Name = "chkcmdcomanda"
        Me.chkcmdcomanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcmdcomanda.Size = New System.Drawing.Size(147, 45)
        Me.chkcmdcomanda.TabIndex = 542
        Me.chkcmdcomanda.Text = "Imprimir Comandas SOLO al Facturar"
        Me.chkcmdcomanda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkcmdcomanda.UseVisualStyleBackColor = False
        '
        'Label220
        '
        Me.Label220.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label220.Location = New System.Drawing.Point(46, 34)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(97, 26)
        Me.Label220.TabIndex = 541
        Me.Label220.Text = "Ubicación"
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtipoubica
        '
        Me.cmbtipoubica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipoubica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoubica.ForeColor = System.Drawing.Color.Teal
        Me.cmbtipoubica.FormattingEnabled = True
        Me.cmbtipoubica.Location = New System.Drawing.Point(149, 35)
        Me.cmbtipoubica.MaxLength = 30
        Me.cmbtipoubica.Name = "cmbtipoubica"
        Me.cmbtipoubica.Size = New System.Drawing.Size(301, 25)
        Me.cmbtipoubica.TabIndex = 540
        '
        'lblmodprinter
        '
        Me.lblmodprinter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodprinter.ForeColor = System.Drawing.Color.Black
        Me.lblmodprinter.Location = New System.Drawing.Point(533, 38)
        Me.lblmodprinter.Name = "lblmodprinter"
        Me.lblmodprinter.Size = New System.Drawing.Size(182, 20)
        Me.lblmodprinter.TabIndex = 539
        Me.lblmodprinter.Text = "No Seleccionada"
        Me.lblmodprinter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label259
        '
        Me.Label259.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.DarkGray
        Me.Label259.Location = New System.Drawing.Point(533, 18)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(182, 20)
        Me.Label259.TabIndex = 538
        Me.Label259.Text = "Impresora de Prueba"
        Me.Label259.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label260
        '
        Me.Label260.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label260.Location = New System.Drawing.Point(523, 138)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(179, 43)
        Me.Label260.TabIndex = 537
        Me.Label260.Text = "Pulse sobre el campo, cuando aparezca el nombre de la impresora pulse este botón." & _
            ""
        Me.Label260.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label261
        '
        Me.Label261.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label261.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label261.Location = New System.Drawing.Point(43, 268)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(100, 22)
        Me.Label261.TabIndex = 531
        Me.Label261.Text = "Impresora E"
        Me.Label261.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label262
        '
        Me.Label262.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label262.Location = New System.Drawing.Point(46, 66)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(97, 26)
        Me.Label262.TabIndex = 535
        Me.Label262.Text = "Modelo Actual"
        Me.Label262.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(406, 267)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(44, 27)
        Me.Button16.TabIndex = 532
        Me.Button16.Text = "..."
        Me.Button16.UseVisualStyleBackColor = True
        '
        'cmbtipoCMD
        '
        Me.cmbtipoCMD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipoCMD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoCMD.FormattingEnabled = True
        Me.cmbtipoCMD.Location = New System.Drawing.Point(149, 66)
        Me.cmbtipoCMD.MaxLength = 30
        Me.cmbtipoCMD.Name = "cmbtipoCMD"
        Me.cmbtipoCMD.Size = New System.Drawing.Size(301, 25)
        Me.cmbtipoCMD.TabIndex = 533
        '
        'txtimpresorE
        '
        Me.txtimpresorE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorE.Location = New System.Drawing.Point(149, 268)
        Me.txtimpresorE.Name = "txtimpresorE"
        Me.txtimpresorE.ReadOnly = True
        Me.txtimpresorE.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorE.TabIndex = 530
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.ForeColor = System.Drawing.Color.Gray
        Me.Label263.Location = New System.Drawing.Point(14, 9)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(246, 17)
        Me.Label263.TabIndex = 534
        Me.Label263.Text = "Comandas (Ordenes en cocina directo)"
        '
        'Label264
        '
        Me.Label264.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label264.Location = New System.Drawing.Point(43, 240)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(100, 22)
        Me.Label264.TabIndex = 528
        Me.Label264.Text = "Impresora D"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(406, 238)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(44, 27)
        Me.Button15.TabIndex = 529
        Me.Button15.Text = "..."
        Me.Button15.UseVisualStyleBackColor = True
        '
        'txtimpresorD
        '
        Me.txtimpresorD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorD.Location = New System.Drawing.Point(149, 240)
        Me.txtimpresorD.Name = "txtimpresorD"
        Me.txtimpresorD.ReadOnly = True
        Me.txtimpresorD.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorD.TabIndex = 527
        '
        'Label281
        '
        Me.Label281.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label281.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label281.Location = New System.Drawing.Point(43, 156)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(100, 22)
        Me.Label281.TabIndex = 521
        Me.Label281.Text = "Impresora A"
        Me.Label281.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label282
        '
        Me.Label282.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label282.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label282.Location = New System.Drawing.Point(43, 212)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(100, 22)
        Me.Label282.TabIndex = 525
        Me.Label282.Text = "Impresora C"
        Me.Label282.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtimpresorA
        '
        Me.txtimpresorA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorA.Location = New System.Drawing.Point(149, 156)
        Me.txtimpresorA.Name = "txtimpresorA"
        Me.txtimpresorA.ReadOnly = True
        Me.txtimpresorA.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorA.TabIndex = 519
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(406, 210)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(44, 27)
        Me.Button9.TabIndex = 526
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtimpresorB
        '
        Me.txtimpresorB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorB.Location = New System.Drawing.Point(149, 184)
        Me.txtimpresorB.Name = "txtimpresorB"
        Me.txtimpresorB.ReadOnly = True
        Me.txtimpresorB.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorB.TabIndex = 518
        '
        'txtimpresorC
        '
        Me.txtimpresorC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorC.Location = New System.Drawing.Point(149, 212)
        Me.txtimpresorC.Name = "txtimpresorC"
        Me.txtimpresorC.ReadOnly = True
        Me.txtimpresorC.Size = New System.Drawing.Size(253, 25)
        Me.txtimpresorC.TabIndex = 524
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(406, 155)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(44, 27)
        Me.Button14.TabIndex = 523
        Me.Button14.Text = "..."
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label283
        '
        Me.Label283.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label283.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label283.Location = New System.Drawing.Point(43, 183)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(100, 22)
        Me.Label283.TabIndex = 520
        Me.Label283.Text = "Impresora B"
        Me.Label283.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(406, 182)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(44, 27)
        Me.Button10.TabIndex = 522
        Me.Button10.Text = "..."
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btntest
        '
        Me.btntest.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntest.Image = My.Resources.Resources.printer_empty
        Me.btntest.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btntest.Location = New System.Drawing.Point(572, 64)
        Me.btntest.Name = "btntest"
        Me.btntest.Size = New System.Drawing.Size(87, 71)
        Me.btntest.TabIndex = 536
        Me.btntest.Text = "Imprimir Prueba"
        Me.btntest.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btntest.UseVisualStyleBackColor = True
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label164.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label164.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label164.ForeColor = System.Drawing.Color.White
        Me.Label164.Location = New System.Drawing.Point(3, 3)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(750, 19)
        Me.Label164.TabIndex = 316
        Me.Label164.Text = "Configuración de Documentos e Impresiones (Afecta solo a este equipo)"
        '
        'PRT1
        '
        Me.PRT1.UseEXDialog = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabMain, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 541)
        Me.TableLayoutPanel1.TabIndex = 50
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPage16)
        Me.TabMain.Controls.Add(Me.TabPage24)
        Me.TabMain.Controls.Add(Me.TabPage27)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(3, 40)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(778, 498)
        Me.TabMain.TabIndex = 53
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.TabGlobal)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(770, 472)
        Me.TabPage16.TabIndex = 0
        Me.TabPage16.Text = "Configuración Global - Todos los equipos"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.TabLocal)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(770, 472)
        Me.TabPage24.TabIndex = 1
        Me.TabPage24.Text = "Configuración Local - Este equipo"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'TabLocal
        '
        Me.TabLocal.Controls.Add(Me.TabPage25)
        Me.TabLocal.Controls.Add(Me.TabPage3)
        Me.TabLocal.Controls.Add(Me.TabPage30)
        Me.TabLocal.Controls.Add(Me.TabPage20)
        Me.TabLocal.Controls.Add(Me.TabPage26)
        Me.TabLocal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabLocal.Location = New System.Drawing.Point(3, 3)
        Me.TabLocal.Name = "TabLocal"
        Me.TabLocal.SelectedIndex = 0
        Me.TabLocal.Size = New System.Drawing.Size(764, 466)
        Me.TabLocal.TabIndex = 0
        '
        'TabPage25
        '
        Me.TabPage25.Controls.Add(Me.Label322)
        Me.TabPage25.Controls.Add(Me.cmbEquipoDefault)
        Me.TabPage25.Controls.Add(Me.LinkLabel7)
        Me.TabPage25.Controls.Add(Me.Label273)
        Me.TabPage25.Controls.Add(Me.ChkBiometricoNo)
        Me.TabPage25.Controls.Add(Me.ChkBiometroMesaReemplac)
        Me.TabPage25.Controls.Add(Me.Label103)
        Me.TabPage25.Controls.Add(Me.Label272)
        Me.TabPage25.Controls.Add(Me.chkpreciof7)
        Me.TabPage25.Controls.Add(Me.chkyesf2)
        Me.TabPage25.Controls.Add(Me.chkYesF4)
        Me.TabPage25.Controls.Add(Me.chkmnotifica)
        Me.TabPage25.Controls.Add(Me.Label204)
        Me.TabPage25.Controls.Add(Me.txtarea)
        Me.TabPage25.Controls.Add(Me.Label304)
        Me.TabPage25.Controls.Add(Me.Label138)
        Me.TabPage25.Controls.Add(Me.Label180)
        Me.TabPage25.Controls.Add(Me.chkfacturaraqui)
        Me.TabPage25.Controls.Add(Me.chkstartday)
        Me.TabPage25.Controls.Add(Me.chknomasclave)
        Me.TabPage25.Controls.Add(Me.Label51)
        Me.TabPage25.Controls.Add(Me.chkcardaccess)
        Me.TabPage25.Controls.Add(Me.chkvacio3)
    End Sub

End Class

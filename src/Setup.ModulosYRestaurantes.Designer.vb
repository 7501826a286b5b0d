Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.ChkCaptahuellamesoneros.Name = "ChkCaptahuellamesoneros"
        Me.ChkCaptahuellamesoneros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCaptahuellamesoneros.Size = New System.Drawing.Size(263, 19)
        Me.ChkCaptahuellamesoneros.TabIndex = 386
        Me.ChkCaptahuellamesoneros.Text = "Usar dispositivo capta huella para Mesoneros"
        Me.ChkCaptahuellamesoneros.UseVisualStyleBackColor = False
        Me.chkpediracc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpediracc.Enabled = False
        Me.chkpediracc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkpediracc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpediracc.Location = New System.Drawing.Point(35, 115)
        Me.chkpediracc.Name = "chkpediracc"
        Me.chkpediracc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpediracc.Size = New System.Drawing.Size(277, 20)
        Me.chkpediracc.TabIndex = 383
        Me.chkpediracc.Text = "Exigir Contraseña para almacenar Pedidos"
        Me.chkpediracc.UseVisualStyleBackColor = False
        Me.ChkCaptahuella.AutoSize = True
        Me.ChkCaptahuella.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCaptahuella.Enabled = False
        Me.ChkCaptahuella.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkCaptahuella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCaptahuella.Location = New System.Drawing.Point(391, 104)
        Me.ChkCaptahuella.Name = "ChkCaptahuella"
        Me.ChkCaptahuella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCaptahuella.Size = New System.Drawing.Size(296, 19)
        Me.ChkCaptahuella.TabIndex = 382
        Me.ChkCaptahuella.Text = "Usar dispositivo capta huella en reemplazo de clave"
        Me.ChkCaptahuella.UseVisualStyleBackColor = False
        Me.Label269.AutoSize = True
        Me.Label269.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label269.ForeColor = System.Drawing.Color.Gray
        Me.Label269.Location = New System.Drawing.Point(375, 84)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(74, 17)
        Me.Label269.TabIndex = 381
        Me.Label269.Text = "Biometrica"
        Me.chkclavecompras.AutoSize = True
        Me.chkclavecompras.Enabled = False
        Me.chkclavecompras.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkclavecompras.Location = New System.Drawing.Point(35, 182)
        Me.chkclavecompras.Name = "chkclavecompras"
        Me.chkclavecompras.Size = New System.Drawing.Size(232, 19)
        Me.chkclavecompras.TabIndex = 380
        Me.chkclavecompras.Text = "Exigir Contraseña para aplicar Compras"
        Me.chkclavecompras.UseVisualStyleBackColor = True
        Me.cmbcontrasenaitems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcontrasenaitems.Enabled = False
        Me.cmbcontrasenaitems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbcontrasenaitems.FormattingEnabled = True
        Me.cmbcontrasenaitems.Location = New System.Drawing.Point(391, 54)
        Me.cmbcontrasenaitems.Name = "cmbcontrasenaitems"
        Me.cmbcontrasenaitems.Size = New System.Drawing.Size(295, 23)
        Me.cmbcontrasenaitems.TabIndex = 379
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label226.ForeColor = System.Drawing.Color.Gray
        Me.Label226.Location = New System.Drawing.Point(375, 30)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(233, 17)
        Me.Label226.TabIndex = 378
        Me.Label226.Text = "Devoluciones de Items desde Ventas"
        Me.chkprecierre.AutoSize = True
        Me.chkprecierre.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkprecierre.Enabled = False
        Me.chkprecierre.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkprecierre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkprecierre.Location = New System.Drawing.Point(35, 157)
        Me.chkprecierre.Name = "chkprecierre"
        Me.chkprecierre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkprecierre.Size = New System.Drawing.Size(279, 19)
        Me.chkprecierre.TabIndex = 377
        Me.chkprecierre.Text = "Exigir Contraseña para Re-Imprimir Pre-Facturas"
        Me.chkprecierre.UseVisualStyleBackColor = False
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Gray
        Me.Label147.Location = New System.Drawing.Point(19, 30)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(156, 17)
        Me.Label147.TabIndex = 373
        Me.Label147.Text = "Operadores y Seguridad"
        Me.chkservicios.AutoSize = True
        Me.chkservicios.Enabled = False
        Me.chkservicios.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkservicios.Location = New System.Drawing.Point(35, 94)
        Me.chkservicios.Name = "chkservicios"
        Me.chkservicios.Size = New System.Drawing.Size(287, 19)
        Me.chkservicios.TabIndex = 342
        Me.chkservicios.Text = "Desactivar la Función de Producto Extra en Ventas"
        Me.chkservicios.UseVisualStyleBackColor = True
        Me.chkenddays.AutoSize = True
        Me.chkenddays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenddays.Enabled = False
        Me.chkenddays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkenddays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenddays.Location = New System.Drawing.Point(35, 72)
        Me.chkenddays.Name = "chkenddays"
        Me.chkenddays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenddays.Size = New System.Drawing.Size(220, 19)
        Me.chkenddays.TabIndex = 334
        Me.chkenddays.Text = "Exigir Contraseña para Finalizar el día"
        Me.chkenddays.UseVisualStyleBackColor = False
        Me.Label65.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label65.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(3, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(750, 18)
        Me.Label65.TabIndex = 333
        Me.Label65.Text = "Parametros de Seguridad"
        Me.chkdescuentos.AutoSize = True
        Me.chkdescuentos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdescuentos.Enabled = False
        Me.chkdescuentos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkdescuentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdescuentos.Location = New System.Drawing.Point(35, 50)
        Me.chkdescuentos.Name = "chkdescuentos"
        Me.chkdescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdescuentos.Size = New System.Drawing.Size(246, 19)
        Me.chkdescuentos.TabIndex = 323
        Me.chkdescuentos.Text = "Exigir Contraseña para realizar descuentos"
        Me.chkdescuentos.UseVisualStyleBackColor = False
        Me.chkexigemoverpto.AutoSize = True
        Me.chkexigemoverpto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkexigemoverpto.Enabled = False
        Me.chkexigemoverpto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigemoverpto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkexigemoverpto.Location = New System.Drawing.Point(35, 135)
        Me.chkexigemoverpto.Name = "chkexigemoverpto"
        Me.chkexigemoverpto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkexigemoverpto.Size = New System.Drawing.Size(333, 19)
        Me.chkexigemoverpto.TabIndex = 345
        Me.chkexigemoverpto.Text = "Exigir Contraseña para Cambiar o Fusionar  mesas o barras"
        Me.chkexigemoverpto.UseVisualStyleBackColor = False
        Me.TabPage15.Controls.Add(Me.GroupBox13)
        Me.TabPage15.Controls.Add(Me.GroupBox11)
        Me.TabPage15.Controls.Add(Me.GroupBox10)
        Me.TabPage15.Controls.Add(Me.GroupBox9)
        Me.TabPage15.Controls.Add(Me.GroupBox7)
        Me.TabPage15.Controls.Add(Me.GroupBox5)
        Me.TabPage15.Controls.Add(Me.GroupBox4)
        Me.TabPage15.Controls.Add(Me.Label168)
        Me.TabPage15.Location = New System.Drawing.Point(4, 24)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(756, 438)
        Me.TabPage15.TabIndex = 12
        Me.TabPage15.Text = "Módulos"
        Me.TabPage15.UseVisualStyleBackColor = True
        Me.GroupBox13.Controls.Add(Me.Label315)
        Me.GroupBox13.Controls.Add(Me.ChkSmsCheck)
        Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(7, 315)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox13.TabIndex = 381
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Notficaciones por SMS"
        Me.Label315.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label315.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label315.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label315.Location = New System.Drawing.Point(3, 48)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(339, 34)
        Me.Label315.TabIndex = 348
        Me.Label315.Text = "Habilita funciones para el envio masivo de SMS (Estas opciones requieren de un se" &
    "rvicio de SMS contratado)"
        Me.ChkSmsCheck.AutoSize = True
        Me.ChkSmsCheck.Enabled = False
        Me.ChkSmsCheck.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChkSmsCheck.Location = New System.Drawing.Point(8, 24)
        Me.ChkSmsCheck.Name = "ChkSmsCheck"
        Me.ChkSmsCheck.Size = New System.Drawing.Size(174, 21)
        Me.ChkSmsCheck.TabIndex = 333
        Me.ChkSmsCheck.Text = "Habilitar Servicio de SMS"
        Me.ChkSmsCheck.UseVisualStyleBackColor = True
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.chktiendavirtual)
        Me.GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(9, 224)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox11.TabIndex = 380
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Tienda Virtual Web"
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(3, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(339, 34)
        Me.Label33.TabIndex = 348
        Me.Label33.Text = "Habilita las funciones para compartir información contra un servicio de hosting"
        Me.chktiendavirtual.AutoSize = True
        Me.chktiendavirtual.Enabled = False
        Me.chktiendavirtual.Location = New System.Drawing.Point(16, 27)
        Me.chktiendavirtual.Name = "chktiendavirtual"
        Me.chktiendavirtual.Size = New System.Drawing.Size(173, 21)
        Me.chktiendavirtual.TabIndex = 339
        Me.chktiendavirtual.Text = "Habilitar Tienda Virtual"
        Me.chktiendavirtual.UseVisualStyleBackColor = True
        Me.GroupBox10.Controls.Add(Me.Label57)
        Me.GroupBox10.Controls.Add(Me.chkparkingctrl)
        Me.GroupBox10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(9, 138)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox10.TabIndex = 379
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Parking Control"
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(3, 48)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(339, 34)
        Me.Label57.TabIndex = 348
        Me.Label57.Text = "Habilita funciones para el control de estacionamiento"
        Me.chkparkingctrl.AutoSize = True
        Me.chkparkingctrl.Enabled = False
        Me.chkparkingctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkparkingctrl.Location = New System.Drawing.Point(8, 24)
        Me.chkparkingctrl.Name = "chkparkingctrl"
        Me.chkparkingctrl.Size = New System.Drawing.Size(170, 21)
        Me.chkparkingctrl.TabIndex = 333
        Me.chkparkingctrl.Text = "Habilitar Parking Control"
        Me.chkparkingctrl.UseVisualStyleBackColor = True
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.chklicores)
        Me.GroupBox9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(357, 224)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox9.TabIndex = 378
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Licores"
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(3, 48)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(339, 34)
        Me.Label58.TabIndex = 348
        Me.Label58.Text = "Habilita las caracteristicas para soporte de licores."
        Me.chklicores.AutoSize = True
        Me.chklicores.Enabled = False
        Me.chklicores.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chklicores.Location = New System.Drawing.Point(16, 24)
        Me.chklicores.Name = "chklicores"
        Me.chklicores.Size = New System.Drawing.Size(189, 21)
        Me.chklicores.TabIndex = 336
        Me.chklicores.Text = "Habilitar módulo de Licores"
        Me.chklicores.UseVisualStyleBackColor = True
        Me.GroupBox7.Controls.Add(Me.Label166)
        Me.GroupBox7.Controls.Add(Me.chkvpos)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(357, 138)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox7.TabIndex = 377
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Merchant Server"
        Me.Label166.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label166.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label166.Location = New System.Drawing.Point(3, 60)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(339, 22)
        Me.Label166.TabIndex = 348
        Me.Label166.Text = "Habilita la integración de Merchant Sever y sus funciones"
        Me.chkvpos.AutoSize = True
        Me.chkvpos.Enabled = False
        Me.chkvpos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkvpos.Location = New System.Drawing.Point(16, 27)
        Me.chkvpos.Name = "chkvpos"
        Me.chkvpos.Size = New System.Drawing.Size(321, 21)
        Me.chkvpos.TabIndex = 326
        Me.chkvpos.Text = "Permitir Integración con Servicios Merchant Server"
        Me.chkvpos.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.cmbfiliales)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(358, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(347, 108)
        Me.GroupBox5.TabIndex = 376
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Empresas Filiales"
        Me.cmbfiliales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfiliales.Enabled = False
        Me.cmbfiliales.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbfiliales.FormattingEnabled = True
        Me.cmbfiliales.Location = New System.Drawing.Point(15, 24)
        Me.cmbfiliales.Name = "cmbfiliales"
        Me.cmbfiliales.Size = New System.Drawing.Size(322, 23)
        Me.cmbfiliales.TabIndex = 361
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(3, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(341, 55)
        Me.Label40.TabIndex = 348
        Me.Label40.Text = "Activa el Modulo de Empresas filiales, permitiendo replicación para duplicar camb" &
    "ios locales en las filiales vinculadas, y la no replicación solo para consultas" &
    " sin duplicar cambios"
        Me.GroupBox4.Controls.Add(Me.CmbSucursales)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(7, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(345, 108)
        Me.GroupBox4.TabIndex = 375
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sucursales"
        Me.CmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSucursales.Enabled = False
        Me.CmbSucursales.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmbSucursales.FormattingEnabled = True
        Me.CmbSucursales.Location = New System.Drawing.Point(16, 24)
        Me.CmbSucursales.Name = "CmbSucursales"
        Me.CmbSucursales.Size = New System.Drawing.Size(315, 23)
        Me.CmbSucursales.TabIndex = 361
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(3, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(339, 55)
        Me.Label42.TabIndex = 348
        Me.Label42.Text = "Activa el Modulo de Sucursales, permitiendo replicación para duplicar cambios loc" &
    "ales en las sucursales vinculadas, y la no replicación solo para consultas sin d" &
    "uplicar cambios"
        Me.Label168.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label168.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label168.ForeColor = System.Drawing.Color.White
        Me.Label168.Location = New System.Drawing.Point(3, 3)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(750, 18)
        Me.Label168.TabIndex = 326
        Me.Label168.Text = "Módulos adicionales"
        Me.TabPage10.Controls.Add(Me.TabControl3)
        Me.TabPage10.Controls.Add(Me.Label197)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(756, 438)
        Me.TabPage10.TabIndex = 14
        Me.TabPage10.Text = "Restaurantes"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.TabControl3.Controls.Add(Me.TabPage17)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage4)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(3, 29)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(750, 406)
        Me.TabControl3.TabIndex = 51
        Me.TabPage17.Controls.Add(Me.chkfijarprecioporcaja)
        Me.TabPage17.Controls.Add(Me.Label152)
        Me.TabPage17.Controls.Add(Me.Label53)
        Me.TabPage17.Controls.Add(Me.Label104)
        Me.TabPage17.Controls.Add(Me.Label146)
        Me.TabPage17.Controls.Add(Me.chkpvp2)
        Me.TabPage17.Controls.Add(Me.Label84)
        Me.TabPage17.Controls.Add(Me.chkagrup)
        Me.TabPage17.Controls.Add(Me.chkDelivServ)
        Me.TabPage17.Controls.Add(Me.chkmenos)
        Me.TabPage17.Controls.Add(Me.chkexigevende)
        Me.TabPage17.Controls.Add(Me.Label83)
        Me.TabPage17.Controls.Add(Me.chkBarrasServ)
        Me.TabPage17.Controls.Add(Me.chkmesasSer)
        Me.TabPage17.Controls.Add(Me.chkoblibames)
        Me.TabPage17.Controls.Add(Me.nuservicios)
        Me.TabPage17.Controls.Add(Me.Label52)
        Me.TabPage17.Controls.Add(Me.Label102)
        Me.TabPage17.Controls.Add(Me.Label29)
        Me.TabPage17.Location = New System.Drawing.Point(4, 24)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(742, 378)
        Me.TabPage17.TabIndex = 11
        Me.TabPage17.Text = "Funciones Básicas"
        Me.TabPage17.UseVisualStyleBackColor = True
        Me.chkfijarprecioporcaja.AutoSize = True
        Me.chkfijarprecioporcaja.Enabled = False
        Me.chkfijarprecioporcaja.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkfijarprecioporcaja.Location = New System.Drawing.Point(373, 217)
        Me.chkfijarprecioporcaja.Name = "chkfijarprecioporcaja"
        Me.chkfijarprecioporcaja.Size = New System.Drawing.Size(252, 19)
        Me.chkfijarprecioporcaja.TabIndex = 381
        Me.chkfijarprecioporcaja.Text = "Permitir Definir un precio fijo en un Equipo"
        Me.chkfijarprecioporcaja.UseVisualStyleBackColor = True
        Me.Label152.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label152.Location = New System.Drawing.Point(366, 25)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(306, 52)
        Me.Label152.TabIndex = 380
        Me.Label152.Text = "Si está activada la opción de comandas, siempre se imprimiran, al cerrar la mesa o" &
    " al facturar."
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Gray
        Me.Label53.Location = New System.Drawing.Point(356, 3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(212, 17)
        Me.Label53.TabIndex = 379
        Me.Label53.Text = "Ordenes o Comandas en Pantalla"
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label104.ForeColor = System.Drawing.Color.Teal
        Me.Label104.Location = New System.Drawing.Point(366, 83)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(289, 55)
        Me.Label104.TabIndex = 378
        Me.Label104.Text = "Para configurar la ubicación de las comandas e impresoras ingrese en; Configuraci" &
    "ón local - Documentos - comandas."
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Gray
        Me.Label146.Location = New System.Drawing.Point(356, 150)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(129, 17)
        Me.Label146.TabIndex = 373
        Me.Label146.Text = "Opciones de Ventas"
        Me.chkpvp2.AutoSize = True
        Me.chkpvp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpvp2.Enabled = False
        Me.chkpvp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpvp2.Location = New System.Drawing.Point(373, 170)
        Me.chkpvp2.Name = "chkpvp2"
        Me.chkpvp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpvp2.Size = New System.Drawing.Size(292, 19)
        Me.chkpvp2.TabIndex = 275
        Me.chkpvp2.Text = "Definir el Precio 2  (Como Precio predeterminado) "
        Me.chkpvp2.UseVisualStyleBackColor = False
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Gray
        Me.Label84.Location = New System.Drawing.Point(3, 3)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(75, 17)
        Me.Label84.TabIndex = 368
        Me.Label84.Text = "Mesoneros"
        Me.chkagrup.AutoSize = True
        Me.chkagrup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkagrup.Enabled = False
        Me.chkagrup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkagrup.Location = New System.Drawing.Point(373, 192)
        Me.chkagrup.Name = "chkagrup"
        Me.chkagrup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkagrup.Size = New System.Drawing.Size(310, 19)
        Me.chkagrup.TabIndex = 374
        Me.chkagrup.Text = "Agrupar los productos iguales en los puestos de venta"
        Me.chkagrup.UseVisualStyleBackColor = False
        Me.chkDelivServ.AutoSize = True
        Me.chkDelivServ.Enabled = False
        Me.chkDelivServ.Location = New System.Drawing.Point(19, 125)
        Me.chkDelivServ.Name = "chkDelivServ"
        Me.chkDelivServ.Size = New System.Drawing.Size(167, 19)
        Me.chkDelivServ.TabIndex = 377
        Me.chkDelivServ.Text = "Cobrar Servicio en Delivery"
        Me.chkDelivServ.UseVisualStyleBackColor = True
        Me.chkmenos.AutoSize = True
        Me.chkmenos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkmenos.Enabled = False
        Me.chkmenos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkmenos.Location = New System.Drawing.Point(371, 270)
        Me.chkmenos.Name = "chkmenos"
        Me.chkmenos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkmenos.Size = New System.Drawing.Size(242, 19)
        Me.chkmenos.TabIndex = 271
        Me.chkmenos.Text = "Permitir vender  productos sin existencia "
        Me.chkmenos.UseVisualStyleBackColor = False
        Me.chkexigevende.AutoSize = True
        Me.chkexigevende.Enabled = False
        Me.chkexigevende.Location = New System.Drawing.Point(14, 23)
        Me.chkexigevende.Name = "chkexigevende"
        Me.chkexigevende.Size = New System.Drawing.Size(173, 19)
        Me.chkexigevende.TabIndex = 281
        Me.chkexigevende.Text = "Exigir Mesoneros al Facturar"
        Me.chkexigevende.UseVisualStyleBackColor = True
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Gray
        Me.Label83.Location = New System.Drawing.Point(356, 250)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(151, 17)
        Me.Label83.TabIndex = 372
        Me.Label83.Text = "Opciones de Inventario"
        Me.chkBarrasServ.AutoSize = True
        Me.chkBarrasServ.Enabled = False
        Me.chkBarrasServ.Location = New System.Drawing.Point(19, 105)
        Me.chkBarrasServ.Name = "chkBarrasServ"
        Me.chkBarrasServ.Size = New System.Drawing.Size(167, 19)
        Me.chkBarrasServ.TabIndex = 343
        Me.chkBarrasServ.Text = "Cobrar Servicio a las Barras"
        Me.chkBarrasServ.UseVisualStyleBackColor = True
        Me.chkmesasSer.AutoSize = True
        Me.chkmesasSer.Enabled = False
        Me.chkmesasSer.Location = New System.Drawing.Point(19, 85)
        Me.chkmesasSer.Name = "chkmesasSer"
        Me.chkmesasSer.Size = New System.Drawing.Size(168, 19)
        Me.chkmesasSer.TabIndex = 342
        Me.chkmesasSer.Text = "Cobrar Servicio a las Mesas"
        Me.chkmesasSer.UseVisualStyleBackColor = True
        Me.chkoblibames.AutoSize = True
        Me.chkoblibames.Enabled = False
        Me.chkoblibames.Location = New System.Drawing.Point(14, 43)
        Me.chkoblibames.Name = "chkoblibames"
        Me.chkoblibames.Size = New System.Drawing.Size(253, 19)
        Me.chkoblibames.TabIndex = 284
        Me.chkoblibames.Text = "Exigir Mesonero para Ingresar a Mesa/Barra"
        Me.chkoblibames.UseVisualStyleBackColor = True
        Me.nuservicios.Enabled = False
        Me.nuservicios.Location = New System.Drawing.Point(19, 150)
        Me.nuservicios.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nuservicios.Name = "nuservicios"
        Me.nuservicios.Size = New System.Drawing.Size(51, 23)
        Me.nuservicios.TabIndex = 338
        Me.nuservicios.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nuservicios.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label52.Location = New System.Drawing.Point(76, 152)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 15)
        Me.Label52.TabIndex = 337
        Me.Label52.Text = "%"
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(99, 152)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(198, 17)
        Me.Label102.TabIndex = 336
        Me.Label102.Text = "Maximo porcentaje de servicio"
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(3, 65)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(226, 17)
        Me.Label29.TabIndex = 371
        Me.Label29.Text = "Descuentos, Recargos por Servicios"
        Me.TabPage6.Controls.Add(Me.nuQuickSales)
        Me.TabPage6.Controls.Add(Me.Label298)
        Me.TabPage6.Controls.Add(Me.Label299)
        Me.TabPage6.Controls.Add(Me.Label203)
        Me.TabPage6.Controls.Add(Me.lblcolorall)
        Me.TabPage6.Controls.Add(Me.lbltarea)
        Me.TabPage6.Controls.Add(Me.Label202)
        Me.TabPage6.Controls.Add(Me.btnareas)
        Me.TabPage6.Controls.Add(Me.Label201)
        Me.TabPage6.Controls.Add(Me.Label150)
        Me.TabPage6.Controls.Add(Me.Label151)
        Me.TabPage6.Controls.Add(Me.Label149)
        Me.TabPage6.Controls.Add(Me.btncolorespace)
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.Label199)
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.TabPage6.Controls.Add(Me.nubarras)
        Me.TabPage6.Controls.Add(Me.nudelivery)
        Me.TabPage6.Controls.Add(Me.Label98)
        Me.TabPage6.Controls.Add(Me.Label101)
        Me.TabPage6.Controls.Add(Me.Label99)
        Me.TabPage6.Controls.Add(Me.Label125)
        Me.TabPage6.Controls.Add(Me.numesas)
        Me.TabPage6.Controls.Add(Me.Label100)
        Me.TabPage6.Controls.Add(Me.Label126)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(742, 378)
        Me.TabPage6.TabIndex = 10
        Me.TabPage6.Text = "Apariencia del Control de Mesas"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.nuQuickSales.Enabled = False
        Me.nuQuickSales.Location = New System.Drawing.Point(19, 190)
        Me.nuQuickSales.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.nuQuickSales.Name = "nuQuickSales"
        Me.nuQuickSales.Size = New System.Drawing.Size(51, 23)
        Me.nuQuickSales.TabIndex = 423
        Me.nuQuickSales.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label298.AutoSize = True
        Me.Label298.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label298.Location = New System.Drawing.Point(76, 192)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(99, 15)
        Me.Label298.TabIndex = 422
        Me.Label298.Text = "Q. Sales (max. 80)"
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.Location = New System.Drawing.Point(16, 168)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(113, 17)
        Me.Label299.TabIndex = 421
        Me.Label299.Text = "Total Quick Sales"
        Me.Label203.ForeColor = System.Drawing.Color.Firebrick
        Me.Label203.Location = New System.Drawing.Point(266, 271)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(428, 23)
        Me.Label203.TabIndex = 396
        Me.Label203.Text = "Para definir las areas y mesas pulse sobre el botón; ""Definir las areas"""
        Me.lblcolorall.AutoSize = True
        Me.lblcolorall.Location = New System.Drawing.Point(522, 10)
        Me.lblcolorall.Name = "lblcolorall"
        Me.lblcolorall.Size = New System.Drawing.Size(53, 15)
        Me.lblcolorall.TabIndex = 395
        Me.lblcolorall.Text = "Label203"
        Me.lblcolorall.Visible = False
        Me.lbltarea.AutoSize = True
        Me.lbltarea.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltarea.ForeColor = System.Drawing.Color.Maroon
        Me.lbltarea.Location = New System.Drawing.Point(267, 244)
        Me.lbltarea.Name = "lbltarea"
        Me.lbltarea.Size = New System.Drawing.Size(19, 21)
        Me.lbltarea.TabIndex = 394
        Me.lbltarea.Text = "0"
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.Location = New System.Drawing.Point(318, 248)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(166, 17)
        Me.Label202.TabIndex = 393
        Me.Label202.Text = "Total de areas registradas"
        Me.btnareas.Enabled = False
        Me.btnareas.Location = New System.Drawing.Point(261, 208)
        Me.btnareas.Name = "btnareas"
        Me.btnareas.Size = New System.Drawing.Size(51, 25)
        Me.btnareas.TabIndex = 392
        Me.btnareas.Text = "..."
        Me.btnareas.UseVisualStyleBackColor = True
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(318, 211)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(108, 17)
        Me.Label201.TabIndex = 391
        Me.Label201.Text = "Definir las areas"
        Me.Label150.AutoSize = True
        Me.Label150.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label150.Location = New System.Drawing.Point(268, 190)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(260, 15)
        Me.Label150.TabIndex = 390
        Me.Label150.Text = "Define los espacios donde se ubicaran las mesas"
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(258, 173)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(102, 17)
        Me.Label151.TabIndex = 389
        Me.Label151.Text = "Editor de Areas"
        Me.Label149.ForeColor = System.Drawing.Color.Firebrick
        Me.Label149.Location = New System.Drawing.Point(16, 236)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(218, 109)
        Me.Label149.TabIndex = 383
        Me.Label149.Text = resources.GetString("Label149.Text")
        Me.btncolorespace.Enabled = False
        Me.btncolorespace.Location = New System.Drawing.Point(269, 48)
        Me.btncolorespace.Name = "btncolorespace"
        Me.btncolorespace.Size = New System.Drawing.Size(51, 25)
        Me.btncolorespace.TabIndex = 382
        Me.btncolorespace.Text = "..."
        Me.btncolorespace.UseVisualStyleBackColor = True
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.btnmesaseze)
        Me.Panel1.Location = New System.Drawing.Point(525, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(182, 89)
        Me.Panel1.TabIndex = 381
        Me.Button20.BackColor = System.Drawing.Color.DimGray
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button20.Location = New System.Drawing.Point(86, 4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(77, 79)
        Me.Button20.TabIndex = 373
        Me.Button20.Text = "Mesa X"
        Me.Button20.UseVisualStyleBackColor = False
        Me.btnmesaseze.BackColor = System.Drawing.Color.DimGray
        Me.btnmesaseze.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnmesaseze.Location = New System.Drawing.Point(3, 4)
        Me.btnmesaseze.Name = "btnmesaseze"
        Me.btnmesaseze.Size = New System.Drawing.Size(77, 79)
        Me.btnmesaseze.TabIndex = 372
        Me.btnmesaseze.Text = "Mesa X"
        Me.btnmesaseze.UseVisualStyleBackColor = False
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(326, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(172, 17)
        Me.Label30.TabIndex = 380
        Me.Label30.Text = "Color de Fondo de Espacio"
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.Location = New System.Drawing.Point(258, 28)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(203, 17)
        Me.Label199.TabIndex = 375
        Me.Label199.Text = "Organización de Mesas y Barras"
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Gray
        Me.Label48.Location = New System.Drawing.Point(7, 3)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(279, 17)
        Me.Label48.TabIndex = 368
        Me.Label48.Text = "Módulo Principal (Mesas, Barras y Delivery)"
        Me.nubarras.Enabled = False
        Me.nubarras.Location = New System.Drawing.Point(19, 94)
        Me.nubarras.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        Me.nubarras.Name = "nubarras"
        Me.nubarras.Size = New System.Drawing.Size(51, 23)
        Me.nubarras.TabIndex = 335
        Me.nubarras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nubarras.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudelivery.Enabled = False
        Me.nudelivery.Location = New System.Drawing.Point(19, 142)
        Me.nudelivery.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.nudelivery.Name = "nudelivery"
        Me.nudelivery.Size = New System.Drawing.Size(51, 23)
        Me.nudelivery.TabIndex = 359
        Me.nudelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudelivery.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label98.AutoSize = True
        Me.Label98.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label98.Location = New System.Drawing.Point(76, 96)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(96, 15)
        Me.Label98.TabIndex = 334
        Me.Label98.Text = "Barras (max. 208)"
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(16, 28)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(100, 17)
        Me.Label101.TabIndex = 330
        Me.Label101.Text = "Total de Mesas"
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(16, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(100, 17)
        Me.Label99.TabIndex = 333
        Me.Label99.Text = "Total de Barras"
        Me.Label125.AutoSize = True
        Me.Label125.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label125.Location = New System.Drawing.Point(76, 144)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(101, 15)
        Me.Label125.TabIndex = 358
        Me.Label125.Text = "Cuentas (max. 80)"
        Me.numesas.Enabled = False
        Me.numesas.Location = New System.Drawing.Point(19, 48)
        Me.numesas.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        Me.numesas.Name = "numesas"
        Me.numesas.Size = New System.Drawing.Size(51, 23)
        Me.numesas.TabIndex = 332
        Me.numesas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numesas.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Label100.AutoSize = True
        Me.Label100.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label100.Location = New System.Drawing.Point(74, 50)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(97, 15)
        Me.Label100.TabIndex = 331
        Me.Label100.Text = "Mesas (max. 208)"
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(16, 120)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(148, 17)
        Me.Label126.TabIndex = 357
        Me.Label126.Text = "Total Cuentas Delivery"
        Me.TabPage4.Controls.Add(Me.Button28)
        Me.TabPage4.Controls.Add(Me.LblcolorfuenteButton)
        Me.TabPage4.Controls.Add(Me.Label297)
        Me.TabPage4.Controls.Add(Me.LblColorFuenteMuestra)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.gtablaleft)
        Me.TabPage4.Controls.Add(Me.gtablasup)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(742, 378)
        Me.TabPage4.TabIndex = 12
        Me.TabPage4.Text = "Apariencia del Módulo de Ventas"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.Button28.Enabled = False
        Me.Button28.Location = New System.Drawing.Point(374, 219)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(51, 25)
        Me.Button28.TabIndex = 411
        Me.Button28.Text = "..."
        Me.Button28.UseVisualStyleBackColor = True
        Me.LblcolorfuenteButton.AutoSize = True
        Me.LblcolorfuenteButton.Location = New System.Drawing.Point(551, 198)
        Me.LblcolorfuenteButton.Name = "LblcolorfuenteButton"
        Me.LblcolorfuenteButton.Size = New System.Drawing.Size(53, 15)
        Me.LblcolorfuenteButton.TabIndex = 408
        Me.LblcolorfuenteButton.Text = "Label203"
        Me.LblcolorfuenteButton.Visible = False
        Me.Label297.AutoSize = True
        Me.Label297.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.Location = New System.Drawing.Point(366, 196)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(179, 17)
        Me.Label297.TabIndex = 410
        Me.Label297.Text = "Color de Fuente de Botones"
        Me.LblColorFuenteMuestra.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.LblColorFuenteMuestra.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LblColorFuenteMuestra.Location = New System.Drawing.Point(431, 219)
        Me.LblColorFuenteMuestra.Name = "LblColorFuenteMuestra"
        Me.LblColorFuenteMuestra.Size = New System.Drawing.Size(107, 23)
        Me.LblColorFuenteMuestra.TabIndex = 409
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Gray
        Me.Label54.Location = New System.Drawing.Point(6, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(226, 17)
        Me.Label54.TabIndex = 369
        Me.Label54.Text = "Tabla de Botones de Acceso Rápido"
        Me.gtablaleft.Controls.Add(Me.PictureBox6)
        Me.gtablaleft.Controls.Add(Me.Label137)
        Me.gtablaleft.Controls.Add(Me.Label136)
        Me.gtablaleft.Controls.Add(Me.numaxlinetable)
        Me.gtablaleft.Controls.Add(Me.Label135)
        Me.gtablaleft.Controls.Add(Me.nulinetable)
        Me.gtablaleft.Controls.Add(Me.Label134)
        Me.gtablaleft.Controls.Add(Me.nucoltable)
        Me.gtablaleft.Enabled = False
        Me.gtablaleft.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtablaleft.Location = New System.Drawing.Point(361, 34)
        Me.gtablaleft.Name = "gtablaleft"
        Me.gtablaleft.Size = New System.Drawing.Size(343, 149)
        Me.gtablaleft.TabIndex = 360
        Me.gtablaleft.TabStop = False
        Me.gtablaleft.Text = "Tabla de Acceso Rápido en Ventas (Lado Derecho)"
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(157, 26)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(183, 113)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 370
        Me.PictureBox6.TabStop = False
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.Gray
        Me.Label137.Location = New System.Drawing.Point(5, 54)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(137, 17)
        Me.Label137.TabIndex = 366
        Me.Label137.Text = "Ancho Columnas (%)"
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(64, 114)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(66, 17)
        Me.Label136.TabIndex = 365
        Me.Label136.Text = "Alto Filas"
        Me.numaxlinetable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numaxlinetable.Location = New System.Drawing.Point(7, 112)
        Me.numaxlinetable.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numaxlinetable.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numaxlinetable.Name = "numaxlinetable"
        Me.numaxlinetable.Size = New System.Drawing.Size(51, 25)
        Me.numaxlinetable.TabIndex = 364
        Me.numaxlinetable.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(64, 26)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(69, 17)
        Me.Label135.TabIndex = 363
        Me.Label135.Text = "Columnas"
        Me.nulinetable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nulinetable.Location = New System.Drawing.Point(7, 81)
        Me.nulinetable.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nulinetable.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nulinetable.Name = "nulinetable"
        Me.nulinetable.Size = New System.Drawing.Size(51, 25)
        Me.nulinetable.TabIndex = 362
        Me.nulinetable.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(65, 83)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(36, 17)
        Me.Label134.TabIndex = 361
        Me.Label134.Text = "Filas"
        Me.nucoltable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucoltable.Location = New System.Drawing.Point(7, 24)
        Me.nucoltable.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nucoltable.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nucoltable.Name = "nucoltable"
        Me.nucoltable.Size = New System.Drawing.Size(51, 25)
        Me.nucoltable.TabIndex = 360
        Me.nucoltable.Value = New Decimal(New Integer() {6, 0, 0, 0})
        Me.gtablasup.Controls.Add(Me.PictureBox5)
        Me.gtablasup.Controls.Add(Me.nuanchoespacio)
        Me.gtablasup.Controls.Add(Me.Label143)
        Me.gtablasup.Controls.Add(Me.Label139)
        Me.gtablasup.Controls.Add(Me.Label140)
        Me.gtablasup.Controls.Add(Me.numaxlinetableb)
        Me.gtablasup.Controls.Add(Me.Label141)
        Me.gtablasup.Controls.Add(Me.nulinetableb)
        Me.gtablasup.Controls.Add(Me.Label142)
        Me.gtablasup.Controls.Add(Me.nucoltableb)
        Me.gtablasup.Enabled = False
        Me.gtablasup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtablasup.Location = New System.Drawing.Point(9, 34)
        Me.gtablasup.Name = "gtablasup"
        Me.gtablasup.Size = New System.Drawing.Size(346, 179)
        Me.gtablasup.TabIndex = 363
        Me.gtablasup.TabStop = False
        Me.gtablasup.Text = "Tabla de Acceso en Ventas (Superior Izquierdo)"
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(8, 117)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(332, 53)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 369
        Me.PictureBox5.TabStop = False
        Me.nuanchoespacio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nuanchoespacio.Location = New System.Drawing.Point(7, 86)
        Me.nuanchoespacio.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nuanchoespacio.Minimum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nuanchoespacio.Name = "nuanchoespacio"
        Me.nuanchoespacio.Size = New System.Drawing.Size(51, 25)
        Me.nuanchoespacio.TabIndex = 368
        Me.nuanchoespacio.Value = New Decimal(New Integer() {48, 0, 0, 0})
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(64, 88)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(166, 17)
        Me.Label143.TabIndex = 367
        Me.Label143.Text = "Alto de Espacio para Filas"
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.Gray
        Me.Label139.Location = New System.Drawing.Point(165, 26)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(137, 17)
        Me.Label139.TabIndex = 366
        Me.Label139.Text = "Ancho Columnas (%)"
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(225, 57)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(66, 17)
        Me.Label140.TabIndex = 365
        Me.Label140.Text = "Alto Filas"
        Me.numaxlinetableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numaxlinetableb.Location = New System.Drawing.Point(168, 55)
        Me.numaxlinetableb.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.numaxlinetableb.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numaxlinetableb.Name = "numaxlinetableb"
        Me.numaxlinetableb.Size = New System.Drawing.Size(51, 25)
        Me.numaxlinetableb.TabIndex = 364
        Me.numaxlinetableb.Value = New Decimal(New Integer() {45, 0, 0, 0})
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(64, 26)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(69, 17)
        Me.Label141.TabIndex = 363
        Me.Label141.Text = "Columnas"
        Me.nulinetableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nulinetableb.Location = New System.Drawing.Point(7, 55)
        Me.nulinetableb.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nulinetableb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nulinetableb.Name = "nulinetableb"
        Me.nulinetableb.Size = New System.Drawing.Size(51, 25)
        Me.nulinetableb.TabIndex = 362
        Me.nulinetableb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(64, 57)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(36, 17)
        Me.Label142.TabIndex = 361
        Me.Label142.Text = "Filas"
        Me.nucoltableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucoltableb.Location = New System.Drawing.Point(7, 24)
        Me.nucoltableb.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nucoltableb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nucoltableb.Name = "nucoltableb"
        Me.nucoltableb.Size = New System.Drawing.Size(51, 25)
        Me.nucoltableb.TabIndex = 360
        Me.nucoltableb.Value = New Decimal(New Integer() {6, 0, 0, 0})
        Me.Label197.BackColor = System.Drawing.Color.Black
        Me.Label197.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label197.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label197.ForeColor = System.Drawing.Color.Gold
        Me.Label197.Location = New System.Drawing.Point(3, 3)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(750, 26)
        Me.Label197.TabIndex = 381
        Me.Label197.Text = "Afectan solo al Restaurant - de Forma Global (a todos los equipos de la red)"
    End Sub
End Class

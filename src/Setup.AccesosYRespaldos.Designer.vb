Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Me.Label294.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.Location = New System.Drawing.Point(95, 101)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(47, 13)
        Me.Label294.TabIndex = 303
        Me.Label294.Text = "Inicia en"
        '
        'cdesde1
        '
        Me.cdesde1.Location = New System.Drawing.Point(38, 93)
        Me.cdesde1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.cdesde1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cdesde1.Name = "cdesde1"
        Me.cdesde1.Size = New System.Drawing.Size(51, 25)
        Me.cdesde1.TabIndex = 302
        Me.cdesde1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.ForeColor = System.Drawing.Color.Gray
        Me.Label295.Location = New System.Drawing.Point(18, 72)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(124, 17)
        Me.Label295.TabIndex = 301
        Me.Label295.Text = "Tamaño de Código"
        '
        'Label296
        '
        Me.Label296.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label296.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Location = New System.Drawing.Point(16, 159)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(374, 82)
        Me.Label296.TabIndex = 297
        Me.Label296.Text = "Válido solo para Balanzas que generan un Ticket explicito y compuesto con un Códi" & _
    "go QR y los datos de Productos y medidas."
        Me.Label296.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label332
        '
        Me.Label332.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label332.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label332.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label332.ForeColor = System.Drawing.Color.White
        Me.Label332.Location = New System.Drawing.Point(3, 3)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(750, 20)
        Me.Label332.TabIndex = 313
        Me.Label332.Text = "Dispositivos Locales (Afecta solo a este Equipo)"
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.pnloptnouse)
        Me.TabPage20.Controls.Add(Me.Label241)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(756, 440)
        Me.TabPage20.TabIndex = 14
        Me.TabPage20.Text = "Accesos"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'pnloptnouse
        '
        Me.pnloptnouse.AutoScroll = True
        Me.pnloptnouse.Controls.Add(Me.Chl63e)
        Me.pnloptnouse.Controls.Add(Me.Chl51e)
        Me.pnloptnouse.Controls.Add(Me.chl50e)
        Me.pnloptnouse.Controls.Add(Me.chl70)
        Me.pnloptnouse.Controls.Add(Me.chl69)
        Me.pnloptnouse.Controls.Add(Me.chl67)
        Me.pnloptnouse.Controls.Add(Me.chl66)
        Me.pnloptnouse.Controls.Add(Me.chl65)
        Me.pnloptnouse.Controls.Add(Me.chl68)
        Me.pnloptnouse.Controls.Add(Me.chl64)
        Me.pnloptnouse.Controls.Add(Me.Label227)
        Me.pnloptnouse.Controls.Add(Me.Label228)
        Me.pnloptnouse.Controls.Add(Me.Label229)
        Me.pnloptnouse.Controls.Add(Me.Label231)
        Me.pnloptnouse.Controls.Add(Me.Label232)
        Me.pnloptnouse.Controls.Add(Me.Label233)
        Me.pnloptnouse.Controls.Add(Me.chl63)
        Me.pnloptnouse.Controls.Add(Me.chl61)
        Me.pnloptnouse.Controls.Add(Me.chl59)
        Me.pnloptnouse.Controls.Add(Me.chl58)
        Me.pnloptnouse.Controls.Add(Me.chl60)
        Me.pnloptnouse.Controls.Add(Me.chl57)
        Me.pnloptnouse.Controls.Add(Me.chl56)
        Me.pnloptnouse.Controls.Add(Me.chl55)
        Me.pnloptnouse.Controls.Add(Me.chl53)
        Me.pnloptnouse.Controls.Add(Me.chl52)
        Me.pnloptnouse.Controls.Add(Me.chl54)
        Me.pnloptnouse.Controls.Add(Me.chl51)
        Me.pnloptnouse.Controls.Add(Me.chl46)
        Me.pnloptnouse.Controls.Add(Me.chl44)
        Me.pnloptnouse.Controls.Add(Me.chl43)
        Me.pnloptnouse.Controls.Add(Me.chl42)
        Me.pnloptnouse.Controls.Add(Me.chl41)
        Me.pnloptnouse.Controls.Add(Me.chl40)
        Me.pnloptnouse.Controls.Add(Me.chl39)
        Me.pnloptnouse.Controls.Add(Me.chl38)
        Me.pnloptnouse.Controls.Add(Me.chl37)
        Me.pnloptnouse.Controls.Add(Me.chl36)
        Me.pnloptnouse.Controls.Add(Me.chl35)
        Me.pnloptnouse.Controls.Add(Me.chl34)
        Me.pnloptnouse.Controls.Add(Me.chl33)
        Me.pnloptnouse.Controls.Add(Me.chl32)
        Me.pnloptnouse.Controls.Add(Me.chl31)
        Me.pnloptnouse.Controls.Add(Me.chl30)
        Me.pnloptnouse.Controls.Add(Me.chl29)
        Me.pnloptnouse.Controls.Add(Me.chl28)
        Me.pnloptnouse.Controls.Add(Me.chl27)
        Me.pnloptnouse.Controls.Add(Me.chl26)
        Me.pnloptnouse.Controls.Add(Me.chl25)
        Me.pnloptnouse.Controls.Add(Me.chl24)
        Me.pnloptnouse.Controls.Add(Me.chl23)
        Me.pnloptnouse.Controls.Add(Me.chl22)
        Me.pnloptnouse.Controls.Add(Me.chl21)
        Me.pnloptnouse.Controls.Add(Me.chl20)
        Me.pnloptnouse.Controls.Add(Me.chl19)
        Me.pnloptnouse.Controls.Add(Me.chl49)
        Me.pnloptnouse.Controls.Add(Me.chl48)
        Me.pnloptnouse.Controls.Add(Me.Label234)
        Me.pnloptnouse.Controls.Add(Me.chl50)
        Me.pnloptnouse.Controls.Add(Me.chl47)
        Me.pnloptnouse.Controls.Add(Me.Label235)
        Me.pnloptnouse.Controls.Add(Me.chl18)
        Me.pnloptnouse.Controls.Add(Me.chl17)
        Me.pnloptnouse.Controls.Add(Me.Label236)
        Me.pnloptnouse.Controls.Add(Me.chl16)
        Me.pnloptnouse.Controls.Add(Me.chl15)
        Me.pnloptnouse.Controls.Add(Me.Label237)
        Me.pnloptnouse.Controls.Add(Me.chl14)
        Me.pnloptnouse.Controls.Add(Me.chl13)
        Me.pnloptnouse.Controls.Add(Me.chl12)
        Me.pnloptnouse.Controls.Add(Me.Label238)
        Me.pnloptnouse.Controls.Add(Me.chl11)
        Me.pnloptnouse.Controls.Add(Me.chl7)
        Me.pnloptnouse.Controls.Add(Me.chl10)
        Me.pnloptnouse.Controls.Add(Me.chl9)
        Me.pnloptnouse.Controls.Add(Me.chl6)
        Me.pnloptnouse.Controls.Add(Me.chl8)
        Me.pnloptnouse.Controls.Add(Me.chl5)
        Me.pnloptnouse.Controls.Add(Me.Label239)
        Me.pnloptnouse.Controls.Add(Me.chl4)
        Me.pnloptnouse.Controls.Add(Me.chl3)
        Me.pnloptnouse.Controls.Add(Me.chl2)
        Me.pnloptnouse.Controls.Add(Me.chl1)
        Me.pnloptnouse.Controls.Add(Me.Label240)
        Me.pnloptnouse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnloptnouse.Enabled = False
        Me.pnloptnouse.Location = New System.Drawing.Point(3, 23)
        Me.pnloptnouse.Name = "pnloptnouse"
        Me.pnloptnouse.Size = New System.Drawing.Size(750, 414)
        Me.pnloptnouse.TabIndex = 334
        '
        'Chl63e
        '
        Me.Chl63e.AutoSize = True
        Me.Chl63e.Checked = True
        Me.Chl63e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chl63e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chl63e.Location = New System.Drawing.Point(29, 664)
        Me.Chl63e.Name = "Chl63e"
        Me.Chl63e.Size = New System.Drawing.Size(82, 19)
        Me.Chl63e.TabIndex = 406
        Me.Chl63e.Text = "Auto Pago"
        Me.Chl63e.UseVisualStyleBackColor = True
        '
        'Chl51e
        '
        Me.Chl51e.AutoSize = True
        Me.Chl51e.Checked = True
        Me.Chl51e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chl51e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chl51e.Location = New System.Drawing.Point(519, 540)
        Me.Chl51e.Name = "Chl51e"
        Me.Chl51e.Size = New System.Drawing.Size(126, 19)
        Me.Chl51e.TabIndex = 405
        Me.Chl51e.Text = "Reporte de Egresos"
        Me.Chl51e.UseVisualStyleBackColor = True
        '
        'chl50e
        '
        Me.chl50e.AutoSize = True
        Me.chl50e.Checked = True
        Me.chl50e.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl50e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl50e.Location = New System.Drawing.Point(268, 540)
        Me.chl50e.Name = "chl50e"
        Me.chl50e.Size = New System.Drawing.Size(125, 19)
        Me.chl50e.TabIndex = 404
        Me.chl50e.Text = "Reporte Financiero"
        Me.chl50e.UseVisualStyleBackColor = True
        '
        'chl70
        '
        Me.chl70.AutoSize = True
        Me.chl70.Checked = True
        Me.chl70.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl70.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl70.Location = New System.Drawing.Point(29, 397)
        Me.chl70.Name = "chl70"
        Me.chl70.Size = New System.Drawing.Size(108, 19)
        Me.chl70.TabIndex = 403
        Me.chl70.Text = "Mantenimiento"
        Me.chl70.UseVisualStyleBackColor = True
        '
        'chl69
        '
        Me.chl69.AutoSize = True
        Me.chl69.Checked = True
        Me.chl69.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl69.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl69.Location = New System.Drawing.Point(518, 377)
        Me.chl69.Name = "chl69"
        Me.chl69.Size = New System.Drawing.Size(117, 19)
        Me.chl69.TabIndex = 402
        Me.chl69.Text = "Planes de Precios"
        Me.chl69.UseVisualStyleBackColor = True
        '
        'chl67
        '
        Me.chl67.AutoSize = True
        Me.chl67.Checked = True
        Me.chl67.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl67.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl67.Location = New System.Drawing.Point(29, 377)
        Me.chl67.Name = "chl67"
        Me.chl67.Size = New System.Drawing.Size(97, 19)
        Me.chl67.TabIndex = 401
        Me.chl67.Text = "Habitaciones"
        Me.chl67.UseVisualStyleBackColor = True
        '
        'chl66
        '
        Me.chl66.AutoSize = True
        Me.chl66.Checked = True
        Me.chl66.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl66.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl66.Location = New System.Drawing.Point(518, 357)
        Me.chl66.Name = "chl66"
        Me.chl66.Size = New System.Drawing.Size(76, 19)
        Me.chl66.TabIndex = 400
        Me.chl66.Text = "Vehiculos"
        Me.chl66.UseVisualStyleBackColor = True
        '
        'chl65
        '
        Me.chl65.AutoSize = True
        Me.chl65.Checked = True
        Me.chl65.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl65.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl65.Location = New System.Drawing.Point(268, 357)
        Me.chl65.Name = "chl65"
        Me.chl65.Size = New System.Drawing.Size(84, 19)
        Me.chl65.TabIndex = 399
        Me.chl65.Text = "Huespedes"
        Me.chl65.UseVisualStyleBackColor = True
        '
        'chl68
        '
        Me.chl68.AutoSize = True
        Me.chl68.Checked = True
        Me.chl68.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl68.Location = New System.Drawing.Point(268, 377)
        Me.chl68.Name = "chl68"
        Me.chl68.Size = New System.Drawing.Size(95, 19)
        Me.chl68.TabIndex = 398
        Me.chl68.Text = "Habitaciones"
        Me.chl68.UseVisualStyleBackColor = True
        '
        'chl64
        '
        Me.chl64.AutoSize = True
        Me.chl64.Checked = True
        Me.chl64.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl64.Location = New System.Drawing.Point(29, 357)
        Me.chl64.Name = "chl64"
        Me.chl64.Size = New System.Drawing.Size(87, 19)
        Me.chl64.TabIndex = 397
        Me.chl64.Text = "Huespedes"
        Me.chl64.UseVisualStyleBackColor = True
        '
        'Label227
        '
        Me.Label227.BackColor = System.Drawing.Color.Gray
        Me.Label227.Location = New System.Drawing.Point(14, 560)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(680, 2)
        Me.Label227.TabIndex = 396
        '
        'Label228
        '
        Me.Label228.BackColor = System.Drawing.Color.Gray
        Me.Label228.Location = New System.Drawing.Point(14, 497)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(680, 2)
        Me.Label228.TabIndex = 395
        '
        'Label229
        '
        Me.Label229.BackColor = System.Drawing.Color.Gray
        Me.Label229.Location = New System.Drawing.Point(14, 233)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(680, 2)
        Me.Label229.TabIndex = 394
        '
        'Label231
        '
        Me.Label231.BackColor = System.Drawing.Color.Gray
        Me.Label231.Location = New System.Drawing.Point(14, 191)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(680, 2)
        Me.Label231.TabIndex = 393
        '
        'Label232
        '
        Me.Label232.BackColor = System.Drawing.Color.Gray
        Me.Label232.Location = New System.Drawing.Point(14, 149)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(680, 2)
        Me.Label232.TabIndex = 392
        '
        'Label233
        '
        Me.Label233.BackColor = System.Drawing.Color.Gray
        Me.Label233.Location = New System.Drawing.Point(12, 64)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(680, 2)
        Me.Label233.TabIndex = 391
        '
        'chl63
        '
        Me.chl63.AutoSize = True
        Me.chl63.Checked = True
        Me.chl63.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl63.Location = New System.Drawing.Point(518, 644)
        Me.chl63.Name = "chl63"
        Me.chl63.Size = New System.Drawing.Size(134, 19)
        Me.chl63.TabIndex = 390
        Me.chl63.Text = "Funciones Merchant"
        Me.chl63.UseVisualStyleBackColor = True
        '
        'chl61
        '
        Me.chl61.AutoSize = True
        Me.chl61.Checked = True
        Me.chl61.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl61.Location = New System.Drawing.Point(268, 644)
        Me.chl61.Name = "chl61"
        Me.chl61.Size = New System.Drawing.Size(134, 19)
        Me.chl61.TabIndex = 388
        Me.chl61.Text = "Otras integraciones"
        Me.chl61.UseVisualStyleBackColor = True
        '
        'chl59
        '
        Me.chl59.AutoSize = True
        Me.chl59.Checked = True
        Me.chl59.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl59.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl59.Location = New System.Drawing.Point(518, 624)
        Me.chl59.Name = "chl59"
        Me.chl59.Size = New System.Drawing.Size(120, 19)
        Me.chl59.TabIndex = 387
        Me.chl59.Text = "Lista de despacho"
        Me.chl59.UseVisualStyleBackColor = True
        '
        'chl58
        '
        Me.chl58.AutoSize = True
        Me.chl58.Checked = True
        Me.chl58.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl58.Location = New System.Drawing.Point(268, 624)
        Me.chl58.Name = "chl58"
        Me.chl58.Size = New System.Drawing.Size(148, 19)
        Me.chl58.TabIndex = 386
        Me.chl58.Text = "Publicidad por pantalla"
        Me.chl58.UseVisualStyleBackColor = True
        '
        'chl60
        '
        Me.chl60.AutoSize = True
        Me.chl60.Checked = True
        Me.chl60.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl60.Location = New System.Drawing.Point(29, 644)
        Me.chl60.Name = "chl60"
        Me.chl60.Size = New System.Drawing.Size(147, 19)
        Me.chl60.TabIndex = 385
        Me.chl60.Text = "Cupones de descuento"
        Me.chl60.UseVisualStyleBackColor = True
        '
        'chl57
        '
        Me.chl57.AutoSize = True
        Me.chl57.Checked = True
        Me.chl57.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl57.Location = New System.Drawing.Point(29, 624)
        Me.chl57.Name = "chl57"
        Me.chl57.Size = New System.Drawing.Size(148, 19)
        Me.chl57.TabIndex = 384
        Me.chl57.Text = "Notificaciones y alertas"
        Me.chl57.UseVisualStyleBackColor = True
        '
        'chl56
        '
        Me.chl56.AutoSize = True
        Me.chl56.Checked = True
        Me.chl56.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl56.Location = New System.Drawing.Point(518, 604)
        Me.chl56.Name = "chl56"
        Me.chl56.Size = New System.Drawing.Size(131, 19)
        Me.chl56.TabIndex = 383
        Me.chl56.Text = "Colocar recodatorio"
        Me.chl56.UseVisualStyleBackColor = True
        '
        'chl55
        '
        Me.chl55.AutoSize = True
        Me.chl55.Checked = True
        Me.chl55.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl55.Location = New System.Drawing.Point(268, 604)
        Me.chl55.Name = "chl55"
        Me.chl55.Size = New System.Drawing.Size(183, 19)
        Me.chl55.TabIndex = 382
        Me.chl55.Text = "Etiquetas de Código de barras"
        Me.chl55.UseVisualStyleBackColor = True
        '
        'chl53
        '
        Me.chl53.AutoSize = True
        Me.chl53.Checked = True
        Me.chl53.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl53.Location = New System.Drawing.Point(518, 584)
        Me.chl53.Name = "chl53"
        Me.chl53.Size = New System.Drawing.Size(142, 19)
        Me.chl53.TabIndex = 381
        Me.chl53.Text = "Consulta de precios ..."
        Me.chl53.UseVisualStyleBackColor = True
        '
        'chl52
        '
        Me.chl52.AutoSize = True
        Me.chl52.Checked = True
        Me.chl52.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl52.Location = New System.Drawing.Point(268, 584)
        Me.chl52.Name = "chl52"
        Me.chl52.Size = New System.Drawing.Size(117, 19)
        Me.chl52.TabIndex = 380
        Me.chl52.Text = "Bancos y cuentas"
        Me.chl52.UseVisualStyleBackColor = True
        '
        'chl54
        '
        Me.chl54.AutoSize = True
        Me.chl54.Checked = True
        Me.chl54.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl54.Location = New System.Drawing.Point(29, 604)
        Me.chl54.Name = "chl54"
        Me.chl54.Size = New System.Drawing.Size(95, 19)
        Me.chl54.TabIndex = 379
        Me.chl54.Text = "Enviar correo"
        Me.chl54.UseVisualStyleBackColor = True
        '
        'chl51
        '
        Me.chl51.AutoSize = True
        Me.chl51.Checked = True
        Me.chl51.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl51.Location = New System.Drawing.Point(29, 584)
        Me.chl51.Name = "chl51"
        Me.chl51.Size = New System.Drawing.Size(89, 19)
        Me.chl51.TabIndex = 378
        Me.chl51.Text = "Calculadora"
        Me.chl51.UseVisualStyleBackColor = True
        '
        'chl46
        '
        Me.chl46.AutoSize = True
        Me.chl46.Checked = True
        Me.chl46.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl46.Location = New System.Drawing.Point(518, 477)
        Me.chl46.Name = "chl46"
        Me.chl46.Size = New System.Drawing.Size(147, 19)
        Me.chl46.TabIndex = 377
        Me.chl46.Text = "Enviar datos a balanzas"
        Me.chl46.UseVisualStyleBackColor = True
        '
        'chl44
        '
        Me.chl44.AutoSize = True
        Me.chl44.Checked = True
        Me.chl44.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl44.Location = New System.Drawing.Point(268, 477)
        Me.chl44.Name = "chl44"
        Me.chl44.Size = New System.Drawing.Size(146, 19)
        Me.chl44.TabIndex = 375
        Me.chl44.Text = "Definir Tasa de cambio"
        Me.chl44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chl44.UseVisualStyleBackColor = True
        '
        'chl43
        '
        Me.chl43.AutoSize = True
        Me.chl43.Checked = True
        Me.chl43.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl43.Location = New System.Drawing.Point(29, 477)
        Me.chl43.Name = "chl43"
        Me.chl43.Size = New System.Drawing.Size(156, 19)
        Me.chl43.TabIndex = 374
        Me.chl43.Text = "Importar base de datos..."
        Me.chl43.UseVisualStyleBackColor = True
        '
        'chl42
        '
        Me.chl42.AutoSize = True
        Me.chl42.Checked = True
        Me.chl42.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl42.Location = New System.Drawing.Point(518, 457)
        Me.chl42.Name = "chl42"
        Me.chl42.Size = New System.Drawing.Size(164, 19)
        Me.chl42.TabIndex = 373
        Me.chl42.Text = "Funciones avanzadas bas.."
        Me.chl42.UseVisualStyleBackColor = True
        '
        'chl41
        '
        Me.chl41.AutoSize = True
        Me.chl41.Checked = True
        Me.chl41.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl41.Location = New System.Drawing.Point(268, 457)
        Me.chl41.Name = "chl41"
        Me.chl41.Size = New System.Drawing.Size(121, 19)
        Me.chl41.TabIndex = 372
        Me.chl41.Text = "Datos del Servidor"
        Me.chl41.UseVisualStyleBackColor = True
        '
        'chl40
        '
        Me.chl40.AutoSize = True
        Me.chl40.Checked = True
        Me.chl40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl40.Location = New System.Drawing.Point(29, 457)
        Me.chl40.Name = "chl40"
        Me.chl40.Size = New System.Drawing.Size(129, 19)
        Me.chl40.TabIndex = 371
        Me.chl40.Text = "Copia de Seguridad"
        Me.chl40.UseVisualStyleBackColor = True
        '
        'chl39
        '
        Me.chl39.AutoSize = True
        Me.chl39.Checked = True
        Me.chl39.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl39.Location = New System.Drawing.Point(518, 437)
        Me.chl39.Name = "chl39"
        Me.chl39.Size = New System.Drawing.Size(81, 19)
        Me.chl39.TabIndex = 370
        Me.chl39.Text = "Sucursales"
        Me.chl39.UseVisualStyleBackColor = True
        '
        'chl38
        '
        Me.chl38.AutoSize = True
        Me.chl38.Checked = True
        Me.chl38.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl38.Location = New System.Drawing.Point(268, 437)
        Me.chl38.Name = "chl38"
        Me.chl38.Size = New System.Drawing.Size(145, 19)
        Me.chl38.TabIndex = 369
        Me.chl38.Text = "Selección de empresas"
        Me.chl38.UseVisualStyleBackColor = True
        '
        'chl37
        '
        Me.chl37.AutoSize = True
        Me.chl37.Checked = True
        Me.chl37.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl37.Location = New System.Drawing.Point(29, 437)
        Me.chl37.Name = "chl37"
        Me.chl37.Size = New System.Drawing.Size(71, 19)
        Me.chl37.TabIndex = 368
        Me.chl37.Text = "Usuarios"
        Me.chl37.UseVisualStyleBackColor = True
        '
        'chl36
        '
        Me.chl36.AutoSize = True
        Me.chl36.Checked = True
        Me.chl36.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl36.Location = New System.Drawing.Point(518, 417)
        Me.chl36.Name = "chl36"
        Me.chl36.Size = New System.Drawing.Size(58, 19)
        Me.chl36.TabIndex = 367
        Me.chl36.Text = "Libros"
        Me.chl36.UseVisualStyleBackColor = True
        '
        'chl35
        '
        Me.chl35.AutoSize = True
        Me.chl35.Checked = True
        Me.chl35.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl35.Location = New System.Drawing.Point(268, 417)
        Me.chl35.Name = "chl35"
        Me.chl35.Size = New System.Drawing.Size(95, 19)
        Me.chl35.TabIndex = 366
        Me.chl35.Text = "Retenciones"
        Me.chl35.UseVisualStyleBackColor = True
        '
        'chl34
        '
        Me.chl34.AutoSize = True
        Me.chl34.Checked = True
        Me.chl34.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl34.Location = New System.Drawing.Point(29, 417)
        Me.chl34.Name = "chl34"
        Me.chl34.Size = New System.Drawing.Size(84, 19)
        Me.chl34.TabIndex = 365
        Me.chl34.Text = "Empleados"
        Me.chl34.UseVisualStyleBackColor = True
        '
        'chl33
        '
        Me.chl33.AutoSize = True
        Me.chl33.Checked = True
        Me.chl33.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl33.Location = New System.Drawing.Point(518, 397)
        Me.chl33.Name = "chl33"
        Me.chl33.Size = New System.Drawing.Size(87, 19)
        Me.chl33.TabIndex = 364
        Me.chl33.Text = "Vendedores"
        Me.chl33.UseVisualStyleBackColor = True
        '
        'chl32
        '
        Me.chl32.AutoSize = True
        Me.chl32.Checked = True
        Me.chl32.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl32.Location = New System.Drawing.Point(268, 397)
        Me.chl32.Name = "chl32"
        Me.chl32.Size = New System.Drawing.Size(91, 19)
        Me.chl32.TabIndex = 363
        Me.chl32.Text = "Proveedores"
        Me.chl32.UseVisualStyleBackColor = True
        '
        'chl31
        '
        Me.chl31.AutoSize = True
        Me.chl31.Checked = True
        Me.chl31.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl31.Location = New System.Drawing.Point(518, 337)
        Me.chl31.Name = "chl31"
        Me.chl31.Size = New System.Drawing.Size(129, 19)
        Me.chl31.TabIndex = 362
        Me.chl31.Text = "Equipo y mobiliario"
        Me.chl31.UseVisualStyleBackColor = True
        '
        'chl30
        '
        Me.chl30.AutoSize = True
        Me.chl30.Checked = True
        Me.chl30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl30.Location = New System.Drawing.Point(268, 337)
        Me.chl30.Name = "chl30"
        Me.chl30.Size = New System.Drawing.Size(130, 19)
        Me.chl30.TabIndex = 361
        Me.chl30.Text = "Ordenes de Servicio"
        Me.chl30.UseVisualStyleBackColor = True
        '
        'chl29
        '
        Me.chl29.AutoSize = True
        Me.chl29.Checked = True
        Me.chl29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl29.Location = New System.Drawing.Point(29, 337)
        Me.chl29.Name = "chl29"
        Me.chl29.Size = New System.Drawing.Size(181, 19)
        Me.chl29.TabIndex = 360
        Me.chl29.Text = "Compra de Gastos y Servicios"
        Me.chl29.UseVisualStyleBackColor = True
        '
        'chl28
        '
        Me.chl28.AutoSize = True
        Me.chl28.Checked = True
        Me.chl28.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl28.Location = New System.Drawing.Point(518, 317)
        Me.chl28.Name = "chl28"
        Me.chl28.Size = New System.Drawing.Size(143, 19)
        Me.chl28.TabIndex = 359
        Me.chl28.Text = "Inventario de servicios"
        Me.chl28.UseVisualStyleBackColor = True
        '
        'chl27
        '
        Me.chl27.AutoSize = True
        Me.chl27.Checked = True
        Me.chl27.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl27.Location = New System.Drawing.Point(268, 317)
        Me.chl27.Name = "chl27"
        Me.chl27.Size = New System.Drawing.Size(153, 19)
        Me.chl27.TabIndex = 358
        Me.chl27.Text = "Procesos de producción"
        Me.chl27.UseVisualStyleBackColor = True
        '
        'chl26
        '
        Me.chl26.AutoSize = True
        Me.chl26.Checked = True
        Me.chl26.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl26.Location = New System.Drawing.Point(29, 317)
        Me.chl26.Name = "chl26"
        Me.chl26.Size = New System.Drawing.Size(130, 19)
        Me.chl26.TabIndex = 357
        Me.chl26.Text = "Trasladar productos"
        Me.chl26.UseVisualStyleBackColor = True
        '
        'chl25
        '
        Me.chl25.AutoSize = True
        Me.chl25.Checked = True
        Me.chl25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl25.Location = New System.Drawing.Point(518, 297)
        Me.chl25.Name = "chl25"
        Me.chl25.Size = New System.Drawing.Size(120, 19)
        Me.chl25.TabIndex = 356
        Me.chl25.Text = "Ajustar productos"
        Me.chl25.UseVisualStyleBackColor = True
        '
        'chl24
        '
        Me.chl24.AutoSize = True
        Me.chl24.Checked = True
        Me.chl24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl24.Location = New System.Drawing.Point(268, 297)
        Me.chl24.Name = "chl24"
        Me.chl24.Size = New System.Drawing.Size(155, 19)
        Me.chl24.TabIndex = 355
        Me.chl24.Text = "Recepción de mercancia"
        Me.chl24.UseVisualStyleBackColor = True
        '
        'chl23
        '
        Me.chl23.AutoSize = True
        Me.chl23.Checked = True
        Me.chl23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl23.Location = New System.Drawing.Point(29, 297)
        Me.chl23.Name = "chl23"
        Me.chl23.Size = New System.Drawing.Size(119, 19)
        Me.chl23.TabIndex = 354
        Me.chl23.Text = "Orden de compra"
        Me.chl23.UseVisualStyleBackColor = True
        '
        'chl22
        '
        Me.chl22.AutoSize = True
        Me.chl22.Checked = True
        Me.chl22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl22.Location = New System.Drawing.Point(518, 277)
        Me.chl22.Name = "chl22"
        Me.chl22.Size = New System.Drawing.Size(74, 19)
        Me.chl22.TabIndex = 353
        Me.chl22.Text = "Compras"
        Me.chl22.UseVisualStyleBackColor = True
        '
        'chl21
        '
        Me.chl21.AutoSize = True
        Me.chl21.Checked = True
        Me.chl21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl21.Location = New System.Drawing.Point(268, 277)
        Me.chl21.Name = "chl21"
        Me.chl21.Size = New System.Drawing.Size(152, 19)
        Me.chl21.TabIndex = 352
        Me.chl21.Text = "Inventario de productos"
        Me.chl21.UseVisualStyleBackColor = True
        '
        'chl20
        '
        Me.chl20.AutoSize = True
        Me.chl20.Checked = True
        Me.chl20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl20.Location = New System.Drawing.Point(29, 277)
        Me.chl20.Name = "chl20"
        Me.chl20.Size = New System.Drawing.Size(157, 19)
        Me.chl20.TabIndex = 351
        Me.chl20.Text = "Departamentos y Marcas"
        Me.chl20.UseVisualStyleBackColor = True
        '
        'chl19
        '
        Me.chl19.AutoSize = True
        Me.chl19.Checked = True
        Me.chl19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl19.Location = New System.Drawing.Point(518, 257)
        Me.chl19.Name = "chl19"
        Me.chl19.Size = New System.Drawing.Size(144, 19)
        Me.chl19.TabIndex = 350
        Me.chl19.Text = "Productos y Servicios"
        Me.chl19.UseVisualStyleBackColor = True
        '
        'chl49
        '
        Me.chl49.AutoSize = True
        Me.chl49.Checked = True
        Me.chl49.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl49.Location = New System.Drawing.Point(518, 520)
        Me.chl49.Name = "chl49"
        Me.chl49.Size = New System.Drawing.Size(156, 19)
        Me.chl49.TabIndex = 349
        Me.chl49.Text = "Reportes administrativos"
        Me.chl49.UseVisualStyleBackColor = True
        '
        'chl48
        '
        Me.chl48.AutoSize = True
        Me.chl48.Checked = True
        Me.chl48.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl48.Location = New System.Drawing.Point(268, 520)
        Me.chl48.Name = "chl48"
        Me.chl48.Size = New System.Drawing.Size(128, 19)
        Me.chl48.TabIndex = 348
        Me.chl48.Text = "Reportes Históricos"
        Me.chl48.UseVisualStyleBackColor = True
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.ForeColor = System.Drawing.Color.Gray
        Me.Label234.Location = New System.Drawing.Point(9, 564)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(83, 17)
        Me.Label234.TabIndex = 347
        Me.Label234.Text = "Miscelaneos"
        '
        'chl50
        '
        Me.chl50.AutoSize = True
        Me.chl50.Checked = True
        Me.chl50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl50.Location = New System.Drawing.Point(29, 540)
        Me.chl50.Name = "chl50"
        Me.chl50.Size = New System.Drawing.Size(135, 19)
        Me.chl50.TabIndex = 346
        Me.chl50.Text = "Reporte consolidado"
        Me.chl50.UseVisualStyleBackColor = True
        '
        'chl47
        '
        Me.chl47.AutoSize = True
        Me.chl47.Checked = True
        Me.chl47.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl47.Location = New System.Drawing.Point(29, 520)
        Me.chl47.Name = "chl47"
        Me.chl47.Size = New System.Drawing.Size(154, 19)
        Me.chl47.TabIndex = 345
        Me.chl47.Text = "Reporte de Documentos"
        Me.chl47.UseVisualStyleBackColor = True
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.ForeColor = System.Drawing.Color.Gray
        Me.Label235.Location = New System.Drawing.Point(9, 500)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(62, 17)
        Me.Label235.TabIndex = 344
        Me.Label235.Text = "Reportes"
        '
        'chl18
        '
        Me.chl18.AutoSize = True
        Me.chl18.Checked = True
        Me.chl18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl18.Location = New System.Drawing.Point(268, 257)
        Me.chl18.Name = "chl18"
        Me.chl18.Size = New System.Drawing.Size(155, 19)
        Me.chl18.TabIndex = 343
        Me.chl18.Text = "Consola de Impresoras .."
        Me.chl18.UseVisualStyleBackColor = True
        '
        'chl17
        '
        Me.chl17.AutoSize = True
        Me.chl17.Checked = True
        Me.chl17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl17.Location = New System.Drawing.Point(29, 257)
        Me.chl17.Name = "chl17"
        Me.chl17.Size = New System.Drawing.Size(68, 19)
        Me.chl17.TabIndex = 342
        Me.chl17.Text = "Clientes"
        Me.chl17.UseVisualStyleBackColor = True
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.ForeColor = System.Drawing.Color.Gray
        Me.Label236.Location = New System.Drawing.Point(9, 237)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(74, 17)
        Me.Label236.TabIndex = 341
        Me.Label236.Text = "Avanzados"
        '
        'chl16
        '
        Me.chl16.AutoSize = True
        Me.chl16.Checked = True
        Me.chl16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl16.Location = New System.Drawing.Point(268, 213)
        Me.chl16.Name = "chl16"
        Me.chl16.Size = New System.Drawing.Size(97, 19)
        Me.chl16.TabIndex = 340
        Me.chl16.Text = "Proveedores"
        Me.chl16.UseVisualStyleBackColor = True
        '
        'chl15
        '
        Me.chl15.AutoSize = True
        Me.chl15.Checked = True
        Me.chl15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl15.Location = New System.Drawing.Point(29, 213)
        Me.chl15.Name = "chl15"
        Me.chl15.Size = New System.Drawing.Size(70, 19)
        Me.chl15.TabIndex = 339
        Me.chl15.Text = "Clientes"
        Me.chl15.UseVisualStyleBackColor = True
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.ForeColor = System.Drawing.Color.Gray
        Me.Label237.Location = New System.Drawing.Point(9, 193)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(57, 17)
        Me.Label237.TabIndex = 338
        Me.Label237.Text = "Cuentas"
        '
        'chl14
        '
        Me.chl14.AutoSize = True
        Me.chl14.Checked = True
        Me.chl14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl14.Location = New System.Drawing.Point(518, 171)
        Me.chl14.Name = "chl14"
        Me.chl14.Size = New System.Drawing.Size(68, 19)
        Me.chl14.TabIndex = 337
        Me.chl14.Text = "Clientes"
        Me.chl14.UseVisualStyleBackColor = True
        '
        'chl13
        '
        Me.chl13.AutoSize = True
        Me.chl13.Checked = True
        Me.chl13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl13.Location = New System.Drawing.Point(268, 171)
        Me.chl13.Name = "chl13"
        Me.chl13.Size = New System.Drawing.Size(72, 19)
        Me.chl13.TabIndex = 336
        Me.chl13.Text = "Servicios"
        Me.chl13.UseVisualStyleBackColor = True
        '
        'chl12
        '
        Me.chl12.AutoSize = True
        Me.chl12.Checked = True
        Me.chl12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl12.Location = New System.Drawing.Point(29, 171)
        Me.chl12.Name = "chl12"
        Me.chl12.Size = New System.Drawing.Size(80, 19)
        Me.chl12.TabIndex = 335
        Me.chl12.Text = "Productos"
        Me.chl12.UseVisualStyleBackColor = True
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.ForeColor = System.Drawing.Color.Gray
        Me.Label238.Location = New System.Drawing.Point(9, 151)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(68, 17)
        Me.Label238.TabIndex = 334
        Me.Label238.Text = "Busqueda"
        '
        'chl11
        '
        Me.chl11.AutoSize = True
        Me.chl11.Checked = True
        Me.chl11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl11.Location = New System.Drawing.Point(29, 129)
        Me.chl11.Name = "chl11"
        Me.chl11.Size = New System.Drawing.Size(97, 19)
        Me.chl11.TabIndex = 333
        Me.chl11.Text = "Devoluciones" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chl11.UseVisualStyleBackColor = True
        '
        'chl7
        '
        Me.chl7.AutoSize = True
        Me.chl7.Checked = True
        Me.chl7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl7.Location = New System.Drawing.Point(518, 89)
        Me.chl7.Name = "chl7"
        Me.chl7.Size = New System.Drawing.Size(82, 19)
        Me.chl7.TabIndex = 332
        Me.chl7.Text = "Restaurant"
        Me.chl7.UseVisualStyleBackColor = True
        '
        'chl10
        '
        Me.chl10.AutoSize = True
        Me.chl10.Checked = True
        Me.chl10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl10.Location = New System.Drawing.Point(518, 109)
        Me.chl10.Name = "chl10"
        Me.chl10.Size = New System.Drawing.Size(173, 19)
        Me.chl10.TabIndex = 331
        Me.chl10.Text = "Presupuestos y cotizaciones"
        Me.chl10.UseVisualStyleBackColor = True
        '
        'chl9
        '
        Me.chl9.AutoSize = True
        Me.chl9.Checked = True
        Me.chl9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl9.Location = New System.Drawing.Point(268, 109)
        Me.chl9.Name = "chl9"
        Me.chl9.Size = New System.Drawing.Size(159, 19)
        Me.chl9.TabIndex = 330
        Me.chl9.Text = "Documentos por facturar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chl9.UseVisualStyleBackColor = True
        '
        'chl6
        '
        Me.chl6.AutoSize = True
        Me.chl6.Checked = True
        Me.chl6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl6.Location = New System.Drawing.Point(268, 89)
        Me.chl6.Name = "chl6"
        Me.chl6.Size = New System.Drawing.Size(100, 19)
        Me.chl6.TabIndex = 329
        Me.chl6.Text = "Reservaciones"
        Me.chl6.UseVisualStyleBackColor = True
        '
        'chl8
        '
        Me.chl8.AutoSize = True
        Me.chl8.Checked = True
        Me.chl8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl8.Location = New System.Drawing.Point(29, 109)
        Me.chl8.Name = "chl8"
        Me.chl8.Size = New System.Drawing.Size(109, 19)
        Me.chl8.TabIndex = 328
        Me.chl8.Text = "Parking Control"
        Me.chl8.UseVisualStyleBackColor = True
        '
        'chl5
        '
        Me.chl5.AutoSize = True
        Me.chl5.Checked = True
        Me.chl5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl5.Location = New System.Drawing.Point(29, 89)
        Me.chl5.Name = "chl5"
        Me.chl5.Size = New System.Drawing.Size(59, 19)
        Me.chl5.TabIndex = 327
        Me.chl5.Text = "Lobby"
        Me.chl5.UseVisualStyleBackColor = True
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.ForeColor = System.Drawing.Color.Gray
        Me.Label239.Location = New System.Drawing.Point(9, 69)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(81, 17)
        Me.Label239.TabIndex = 326
        Me.Label239.Text = "Administrar"
        '
        'chl4
        '
        Me.chl4.AutoSize = True
        Me.chl4.Checked = True
        Me.chl4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl4.Location = New System.Drawing.Point(29, 44)
        Me.chl4.Name = "chl4"
        Me.chl4.Size = New System.Drawing.Size(139, 19)
        Me.chl4.TabIndex = 325
        Me.chl4.Text = "Abrir Cajon de dinero"
        Me.chl4.UseVisualStyleBackColor = True
        '
        'chl3
        '
        Me.chl3.AutoSize = True
        Me.chl3.Checked = True
        Me.chl3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl3.Location = New System.Drawing.Point(518, 24)
        Me.chl3.Name = "chl3"
        Me.chl3.Size = New System.Drawing.Size(82, 19)
        Me.chl3.TabIndex = 324
        Me.chl3.Text = "Caja Chica"
        Me.chl3.UseVisualStyleBackColor = True
        '
        'chl2
        '
        Me.chl2.AutoSize = True
        Me.chl2.Checked = True
        Me.chl2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl2.Location = New System.Drawing.Point(268, 24)
        Me.chl2.Name = "chl2"
        Me.chl2.Size = New System.Drawing.Size(154, 19)
        Me.chl2.TabIndex = 323
        Me.chl2.Text = "Estaciones y Operadores"
        Me.chl2.UseVisualStyleBackColor = True
        '
        'chl1
        '
        Me.chl1.AutoSize = True
        Me.chl1.Checked = True
        Me.chl1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chl1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chl1.Location = New System.Drawing.Point(29, 24)
        Me.chl1.Name = "chl1"
        Me.chl1.Size = New System.Drawing.Size(131, 19)
        Me.chl1.TabIndex = 322
        Me.chl1.Text = "Iniciar - Finalizar día"
        Me.chl1.UseVisualStyleBackColor = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.ForeColor = System.Drawing.Color.Gray
        Me.Label240.Location = New System.Drawing.Point(9, 4)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(29, 17)
        Me.Label240.TabIndex = 321
        Me.Label240.Text = "Día"
        '
        'Label241
        '
        Me.Label241.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label241.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label241.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label241.ForeColor = System.Drawing.Color.White
        Me.Label241.Location = New System.Drawing.Point(3, 3)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(750, 20)
        Me.Label241.TabIndex = 314
        Me.Label241.Text = "Opciones de Configuración a acceso a menu principales"
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.mtime1)
        Me.TabPage26.Controls.Add(Me.Label181)
        Me.TabPage26.Controls.Add(Me.Label210)
        Me.TabPage26.Controls.Add(Me.Label300)
        Me.TabPage26.Controls.Add(Me.Label306)
        Me.TabPage26.Controls.Add(Me.Label307)
        Me.TabPage26.Controls.Add(Me.Label308)
        Me.TabPage26.Controls.Add(Me.ChkRecomendarBackup)
        Me.TabPage26.Controls.Add(Me.chkMakeBackup)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(756, 440)
        Me.TabPage26.TabIndex = 15
        Me.TabPage26.Text = "Respaldos Automáticos"
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'mtime1
        '
        Me.mtime1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtime1.Location = New System.Drawing.Point(186, 116)
        Me.mtime1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.mtime1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.mtime1.Name = "mtime1"
        Me.mtime1.Size = New System.Drawing.Size(51, 25)
        Me.mtime1.TabIndex = 377
        Me.mtime1.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label181.ForeColor = System.Drawing.Color.Silver
        Me.Label181.Location = New System.Drawing.Point(243, 118)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(163, 17)
        Me.Label181.TabIndex = 376
        Me.Label181.Text = "formato de 24 horas 1-24"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label210.ForeColor = System.Drawing.Color.Silver
        Me.Label210.Location = New System.Drawing.Point(63, 118)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(117, 17)
        Me.Label210.TabIndex = 375
        Me.Label210.Text = "Hora de Respaldo"
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label300.ForeColor = System.Drawing.Color.Silver
        Me.Label300.Location = New System.Drawing.Point(63, 84)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(179, 17)
        Me.Label300.TabIndex = 373
        Me.Label300.Text = "Diarias en la Ruta ../SafeDB"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label306.ForeColor = System.Drawing.Color.Gray
        Me.Label306.Location = New System.Drawing.Point(19, 30)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(203, 17)
        Me.Label306.TabIndex = 372
        Me.Label306.Text = "Respaldo de Datos automaticos"
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label307.ForeColor = System.Drawing.Color.Gray
        Me.Label307.Location = New System.Drawing.Point(19, 153)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(193, 17)
        Me.Label307.TabIndex = 371
        Me.Label307.Text = "Respaldo de Datos Completos"
        '
        'Label308
        '
        Me.Label308.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label308.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label308.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label308.ForeColor = System.Drawing.Color.White
        Me.Label308.Location = New System.Drawing.Point(3, 3)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(750, 20)
        Me.Label308.TabIndex = 370
        Me.Label308.Text = "Opciones de Respaldos automáticos"
        '
        'ChkRecomendarBackup
        '
        Me.ChkRecomendarBackup.AutoSize = True
        Me.ChkRecomendarBackup.Enabled = False
        Me.ChkRecomendarBackup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRecomendarBackup.Location = New System.Drawing.Point(44, 184)
        Me.ChkRecomendarBackup.Name = "ChkRecomendarBackup"
        Me.ChkRecomendarBackup.Size = New System.Drawing.Size(295, 21)
        Me.ChkRecomendarBackup.TabIndex = 369
        Me.ChkRecomendarBackup.Text = "Recomerdar Respaldo al iniciar un nuevo mes"
        Me.ChkRecomendarBackup.UseVisualStyleBackColor = True
        '
        'chkMakeBackup
        '
        Me.chkMakeBackup.AutoSize = True
        Me.chkMakeBackup.Enabled = False
        Me.chkMakeBackup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMakeBackup.Location = New System.Drawing.Point(44, 60)
        Me.chkMakeBackup.Name = "chkMakeBackup"
        Me.chkMakeBackup.Size = New System.Drawing.Size(297, 21)
        Me.chkMakeBackup.TabIndex = 368
        Me.chkMakeBackup.Text = "Realizar respaldos automáticos todos los días"
        Me.chkMakeBackup.UseVisualStyleBackColor = True
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.PnlPartners)
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage27.Size = New System.Drawing.Size(770, 472)
        Me.TabPage27.TabIndex = 3
        Me.TabPage27.Text = "Soporte"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'PnlPartners
        '
        Me.PnlPartners.Controls.Add(Me.gpAutoSoporte)
        Me.PnlPartners.Controls.Add(Me.Gpp2)
        Me.PnlPartners.Controls.Add(Me.Gpp1)
        Me.PnlPartners.Controls.Add(Me.Label94)
        Me.PnlPartners.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlPartners.Location = New System.Drawing.Point(3, 3)
        Me.PnlPartners.Name = "PnlPartners"
        Me.PnlPartners.Size = New System.Drawing.Size(764, 466)
        Me.PnlPartners.TabIndex = 0
        '
        'gpAutoSoporte
        '
        Me.gpAutoSoporte.Controls.Add(Me.Label26)
        Me.gpAutoSoporte.Controls.Add(Me.cmdFixDate)
        Me.gpAutoSoporte.Enabled = False
        Me.gpAutoSoporte.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpAutoSoporte.Location = New System.Drawing.Point(14, 37)
        Me.gpAutoSoporte.Name = "gpAutoSoporte"
        Me.gpAutoSoporte.Size = New System.Drawing.Size(238, 371)
        Me.gpAutoSoporte.TabIndex = 324
        Me.gpAutoSoporte.TabStop = False
        Me.gpAutoSoporte.Text = "Auto Soporte"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(13, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(222, 33)
        Me.Label26.TabIndex = 319
        Me.Label26.Text = "Finalice el día por error antes de tiempo, necesito deshacer este cambio"
        '
        'cmdFixDate
        '
        Me.cmdFixDate.Location = New System.Drawing.Point(16, 57)
        Me.cmdFixDate.Name = "cmdFixDate"
        Me.cmdFixDate.Size = New System.Drawing.Size(198, 30)
    End Sub

End Class

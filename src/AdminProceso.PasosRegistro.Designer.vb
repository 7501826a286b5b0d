Partial Class AdminProceso
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.BackColor = System.Drawing.Color.PowderBlue
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(140, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 25)
        Me.Label18.TabIndex = 481
        Me.Label18.Text = "Adultos"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 24)
        Me.Label7.TabIndex = 479
        Me.Label7.Text = "Huespedes"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhuespedes.BackColor = System.Drawing.Color.DarkGray
        Me.lblhuespedes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblhuespedes.ForeColor = System.Drawing.Color.White
        Me.lblhuespedes.Location = New System.Drawing.Point(140, 127)
        Me.lblhuespedes.Name = "lblhuespedes"
        Me.lblhuespedes.Size = New System.Drawing.Size(122, 25)
        Me.lblhuespedes.TabIndex = 478
        Me.lblhuespedes.Text = "0"
        Me.lblhuespedes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 24)
        Me.Label3.TabIndex = 477
        Me.Label3.Text = "Habitaciones"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblclientereserva.BackColor = System.Drawing.Color.Transparent
        Me.lblclientereserva.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblclientereserva.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblclientereserva.Location = New System.Drawing.Point(140, 44)
        Me.lblclientereserva.Name = "lblclientereserva"
        Me.lblclientereserva.Size = New System.Drawing.Size(572, 25)
        Me.lblclientereserva.TabIndex = 476
        Me.lblclientereserva.Text = "No definido el titular"
        Me.lblclientereserva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(355, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 24)
        Me.Label13.TabIndex = 473
        Me.Label13.Text = "Fecha de Salida"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(355, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 468
        Me.Label1.Text = "Fecha de Ingreso"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'thabitacion
        '
        Me.thabitacion.Controls.Add(Me.TableLayoutPanel4)
        Me.thabitacion.Controls.Add(Me.ToolStrip4)
        Me.thabitacion.Location = New System.Drawing.Point(4, 26)
        Me.thabitacion.Name = "thabitacion"
        Me.thabitacion.Padding = New System.Windows.Forms.Padding(3)
        Me.thabitacion.Size = New System.Drawing.Size(755, 305)
        Me.thabitacion.TabIndex = 2
        Me.thabitacion.Text = "2.Habitacion"
        Me.thabitacion.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dbreser, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(749, 260)
        Me.TableLayoutPanel4.TabIndex = 445
        '
        'dbreser
        '
        Me.dbreser.AllowUserToAddRows = False
        Me.dbreser.AllowUserToDeleteRows = False
        Me.dbreser.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dbreser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbreser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbreser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbreser.Enabled = False
        Me.dbreser.Location = New System.Drawing.Point(3, 151)
        Me.dbreser.MultiSelect = False
        Me.dbreser.Name = "dbreser"
        Me.dbreser.ReadOnly = True
        Me.dbreser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbreser.Size = New System.Drawing.Size(743, 106)
        Me.dbreser.TabIndex = 28
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblindica)
        Me.Panel1.Controls.Add(Me.lblotrplan)
        Me.Panel1.Controls.Add(Me.lblubica)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.pbpicture)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblnrohab)
        Me.Panel1.Controls.Add(Me.lblhabdescribe)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.btnhabita)
        Me.Panel1.Controls.Add(Me.lblb)
        Me.Panel1.Controls.Add(Me.picthabit)
        Me.Panel1.Controls.Add(Me.lbla)
        Me.Panel1.Controls.Add(Me.lbliva)
        Me.Panel1.Controls.Add(Me.lblelsub)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.lblnochesi)
        Me.Panel1.Controls.Add(Me.lblElreserva)
        Me.Panel1.Controls.Add(Me.txtELreserva)
        Me.Panel1.Controls.Add(Me.lblmoneoriginal1)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.lblidplan)
        Me.Panel1.Controls.Add(Me.lblplanf)
        Me.Panel1.Controls.Add(Me.btnplan)
        Me.Panel1.Controls.Add(Me.cmbnrocamas)
        Me.Panel1.Controls.Add(Me.cmbtipo)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(743, 142)
        Me.Panel1.TabIndex = 29
        '
        'lblindica
        '
        Me.lblindica.AutoSize = True
        Me.lblindica.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblindica.ForeColor = System.Drawing.Color.Maroon
        Me.lblindica.Location = New System.Drawing.Point(336, 12)
        Me.lblindica.Name = "lblindica"
        Me.lblindica.Size = New System.Drawing.Size(67, 12)
        Me.lblindica.TabIndex = 610
        Me.lblindica.Text = "0 Encontradas"
        '
        'lblotrplan
        '
        Me.lblotrplan.BackColor = System.Drawing.Color.Gray
        Me.lblotrplan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotrplan.ForeColor = System.Drawing.Color.Gold
        Me.lblotrplan.Location = New System.Drawing.Point(455, 83)
        Me.lblotrplan.Name = "lblotrplan"
        Me.lblotrplan.Size = New System.Drawing.Size(144, 26)
        Me.lblotrplan.TabIndex = 609
        Me.lblotrplan.Text = "No Definido"
        Me.lblotrplan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblubica
        '
        Me.lblubica.BackColor = System.Drawing.Color.Gray
        Me.lblubica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.ForeColor = System.Drawing.Color.Gold
        Me.lblubica.Location = New System.Drawing.Point(455, 55)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(144, 26)
        Me.lblubica.TabIndex = 608
        Me.lblubica.Text = "No Definido"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(603, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 25)
        Me.Label9.TabIndex = 607
        Me.Label9.Text = "Nro."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Location = New System.Drawing.Point(605, 33)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(117, 104)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 606
        Me.pbpicture.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(433, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 25)
        Me.Label6.TabIndex = 605
        Me.Label6.Text = "="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblnrohab
        '
        Me.lblnrohab.BackColor = System.Drawing.Color.Gray
        Me.lblnrohab.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblnrohab.ForeColor = System.Drawing.Color.Gold
        Me.lblnrohab.Location = New System.Drawing.Point(646, 5)
        Me.lblnrohab.Name = "lblnrohab"
        Me.lblnrohab.Size = New System.Drawing.Size(76, 25)
        Me.lblnrohab.TabIndex = 604
        Me.lblnrohab.Text = "0"
        Me.lblnrohab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblhabdescribe
        '
        Me.lblhabdescribe.BackColor = System.Drawing.Color.Gray
        Me.lblhabdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhabdescribe.ForeColor = System.Drawing.Color.Gold
        Me.lblhabdescribe.Location = New System.Drawing.Point(180, 55)
        Me.lblhabdescribe.Name = "lblhabdescribe"
        Me.lblhabdescribe.Size = New System.Drawing.Size(272, 26)
        Me.lblhabdescribe.TabIndex = 603
        Me.lblhabdescribe.Text = "No Definido"
        Me.lblhabdescribe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 24)
        Me.Label12.TabIndex = 602
        Me.Label12.Text = "Habitación"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnhabita
        '
        Me.btnhabita.Enabled = False
        Me.btnhabita.Location = New System.Drawing.Point(133, 55)
        Me.btnhabita.Name = "btnhabita"
        Me.btnhabita.Size = New System.Drawing.Size(46, 27)
        Me.btnhabita.TabIndex = 11
        Me.btnhabita.Text = "..."
        Me.btnhabita.UseVisualStyleBackColor = True
        '
        'lblb
        '
        Me.lblb.AutoSize = True
        Me.lblb.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblb.ForeColor = System.Drawing.Color.Maroon
        Me.lblb.Location = New System.Drawing.Point(309, 32)
        Me.lblb.Name = "lblb"
        Me.lblb.Size = New System.Drawing.Size(16, 21)
        Me.lblb.TabIndex = 598
        Me.lblb.Text = "-"
        '
        'picthabit
        '
        Me.picthabit.BackgroundImage = My.Resources.Resources.cross
        Me.picthabit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picthabit.Location = New System.Drawing.Point(338, 33)
        Me.picthabit.Name = "picthabit"
        Me.picthabit.Size = New System.Drawing.Size(20, 20)
        Me.picthabit.TabIndex = 597
        Me.picthabit.TabStop = False
        '
        'lbla
        '
        Me.lbla.AutoSize = True
        Me.lbla.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla.ForeColor = System.Drawing.Color.Maroon
        Me.lbla.Location = New System.Drawing.Point(309, 5)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(16, 21)
        Me.lbla.TabIndex = 595
        Me.lbla.Text = "-"
        '
        'lbliva
        '
        Me.lbliva.BackColor = System.Drawing.Color.DarkGray
        Me.lbliva.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.ForeColor = System.Drawing.Color.White
        Me.lbliva.Location = New System.Drawing.Point(584, 6)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(13, 22)
        Me.lbliva.TabIndex = 594
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva.Visible = False
        '
        'lblelsub
        '
        Me.lblelsub.BackColor = System.Drawing.Color.DimGray
        Me.lblelsub.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblelsub.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblelsub.ForeColor = System.Drawing.Color.Gold
        Me.lblelsub.Location = New System.Drawing.Point(467, 112)
        Me.lblelsub.Name = "lblelsub"
        Me.lblelsub.Size = New System.Drawing.Size(132, 25)
        Me.lblelsub.TabIndex = 588
        Me.lblelsub.Text = "0"
        Me.lblelsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Black
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Location = New System.Drawing.Point(368, 112)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 25)
        Me.Label37.TabIndex = 587
        Me.Label37.Text = "Noches"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnochesi
        '
        Me.lblnochesi.BackColor = System.Drawing.Color.DimGray
        Me.lblnochesi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnochesi.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblnochesi.Location = New System.Drawing.Point(335, 112)
        Me.lblnochesi.Name = "lblnochesi"
        Me.lblnochesi.Size = New System.Drawing.Size(33, 25)
        Me.lblnochesi.TabIndex = 586
        Me.lblnochesi.Text = "1"
        Me.lblnochesi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblElreserva
        '
        Me.lblElreserva.BackColor = System.Drawing.Color.DimGray
        Me.lblElreserva.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblElreserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElreserva.ForeColor = System.Drawing.Color.White
        Me.lblElreserva.Location = New System.Drawing.Point(310, 112)
        Me.lblElreserva.Name = "lblElreserva"
        Me.lblElreserva.Size = New System.Drawing.Size(25, 25)
        Me.lblElreserva.TabIndex = 584
        Me.lblElreserva.Text = "Por"
        Me.lblElreserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtELreserva
        '
        Me.txtELreserva.Location = New System.Drawing.Point(133, 112)
        Me.txtELreserva.MaxLength = 15
        Me.txtELreserva.Name = "txtELreserva"
        Me.txtELreserva.ReadOnly = True
        Me.txtELreserva.Size = New System.Drawing.Size(127, 25)
        Me.txtELreserva.TabIndex = 581
        Me.txtELreserva.Tag = "."
        Me.txtELreserva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblmoneoriginal1
        '
        Me.lblmoneoriginal1.BackColor = System.Drawing.Color.Gray
        Me.lblmoneoriginal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmoneoriginal1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneoriginal1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblmoneoriginal1.Location = New System.Drawing.Point(263, 112)
        Me.lblmoneoriginal1.Name = "lblmoneoriginal1"
        Me.lblmoneoriginal1.Size = New System.Drawing.Size(45, 25)
        Me.lblmoneoriginal1.TabIndex = 582
        Me.lblmoneoriginal1.Text = "Bs.$$$"
        Me.lblmoneoriginal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(364, 35)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(94, 17)
        Me.Label42.TabIndex = 580
        Me.Label42.Text = "0 Encontradas"
        '
        'lblidplan
        '
        Me.lblidplan.BackColor = System.Drawing.Color.Gray
        Me.lblidplan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidplan.ForeColor = System.Drawing.Color.Gold
        Me.lblidplan.Location = New System.Drawing.Point(180, 83)
        Me.lblidplan.Name = "lblidplan"
        Me.lblidplan.Size = New System.Drawing.Size(54, 26)
        Me.lblidplan.TabIndex = 577
        Me.lblidplan.Text = "0"
        Me.lblidplan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblplanf
        '
        Me.lblplanf.BackColor = System.Drawing.Color.Gray
        Me.lblplanf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplanf.ForeColor = System.Drawing.Color.Gold
        Me.lblplanf.Location = New System.Drawing.Point(235, 83)
        Me.lblplanf.Name = "lblplanf"
        Me.lblplanf.Size = New System.Drawing.Size(217, 26)
        Me.lblplanf.TabIndex = 576
        Me.lblplanf.Text = "No Definido"
        Me.lblplanf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnplan
        '
        Me.btnplan.Enabled = False
        Me.btnplan.Location = New System.Drawing.Point(132, 83)
        Me.btnplan.Name = "btnplan"
        Me.btnplan.Size = New System.Drawing.Size(46, 27)
        Me.btnplan.TabIndex = 12
        Me.btnplan.Text = "..."
        Me.btnplan.UseVisualStyleBackColor = True
        '
        'cmbnrocamas
        '
        Me.cmbnrocamas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnrocamas.Enabled = False
        Me.cmbnrocamas.FormattingEnabled = True
        Me.cmbnrocamas.Location = New System.Drawing.Point(133, 29)
        Me.cmbnrocamas.MaxLength = 70
        Me.cmbnrocamas.Name = "cmbnrocamas"
        Me.cmbnrocamas.Size = New System.Drawing.Size(170, 25)
        Me.cmbnrocamas.TabIndex = 10
        Me.cmbnrocamas.Tag = "0"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Enabled = False
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Location = New System.Drawing.Point(133, 3)
        Me.cmbtipo.MaxLength = 70
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(170, 25)
        Me.cmbtipo.TabIndex = 9
        Me.cmbtipo.Tag = "0"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(7, 84)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(121, 53)
        Me.Label36.TabIndex = 575
        Me.Label36.Text = "Planes y Precios"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 24)
        Me.Label30.TabIndex = 572
        Me.Label30.Text = "Tipo de Habitación"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(57, 27)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 24)
        Me.Label31.TabIndex = 573
        Me.Label31.Text = "Categoría"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictrooms, Me.lblrequerida, Me.ToolStripLabel6, Me.ToolStripSeparator16, Me.ToolStripLabel11, Me.LblHabAsignada, Me.ToolStripSeparator13, Me.tlincluir, Me.ToolStripSeparator15, Me.tlquitar1, Me.ToolStripSeparator14, Me.ToolStripLabel8, Me.lblregistro, Me.ToolStripSeparator12, Me.tlcronogramareserva})
        Me.ToolStrip4.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip4.TabIndex = 13
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'pictrooms
        '
        Me.pictrooms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictrooms.Image = My.Resources.Resources._error
        Me.pictrooms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictrooms.Name = "pictrooms"
        Me.pictrooms.Size = New System.Drawing.Size(36, 36)
        Me.pictrooms.Text = "ToolStripButton2"
        '
        'lblrequerida
        '
        Me.lblrequerida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrequerida.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblrequerida.Name = "lblrequerida"
        Me.lblrequerida.Size = New System.Drawing.Size(15, 36)
        Me.lblrequerida.Text = "0"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(88, 36)
        Me.ToolStripLabel6.Text = "Habitaciones"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        Me.ToolStripLabel11.Size = New System.Drawing.Size(61, 36)
        Me.ToolStripLabel11.Text = "Asignadas"
        '
        'LblHabAsignada
        '
        Me.LblHabAsignada.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblHabAsignada.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHabAsignada.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblHabAsignada.Name = "LblHabAsignada"
        Me.LblHabAsignada.Size = New System.Drawing.Size(15, 36)
        Me.LblHabAsignada.Text = "0"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'tlincluir
        '
        Me.tlincluir.Enabled = False
        Me.tlincluir.Image = My.Resources.Resources.shape_square_add
        Me.tlincluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlincluir.Name = "tlincluir"
        Me.tlincluir.Size = New System.Drawing.Size(76, 36)
        Me.tlincluir.Text = "Incluir"
        Me.tlincluir.ToolTipText = "Incluye la habitación a la Cuenta"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'tlquitar1
        '
        Me.tlquitar1.Enabled = False
        Me.tlquitar1.Image = My.Resources.Resources.shape_square_delete
        Me.tlquitar1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitar1.Name = "tlquitar1"
        Me.tlquitar1.Size = New System.Drawing.Size(36, 36)
        Me.tlquitar1.ToolTipText = "Quitar habitación del listado"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(44, 36)
        Me.ToolStripLabel8.Text = "Estadía"
        '
        'lblregistro
        '
        Me.lblregistro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblregistro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblregistro.Name = "lblregistro"
        Me.lblregistro.Size = New System.Drawing.Size(83, 36)
        Me.lblregistro.Text = "No Definida"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'tlcronogramareserva
        '
        Me.tlcronogramareserva.Enabled = False
        Me.tlcronogramareserva.Image = My.Resources.Resources.date_magnify
        Me.tlcronogramareserva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcronogramareserva.Name = "tlcronogramareserva"
        Me.tlcronogramareserva.Size = New System.Drawing.Size(36, 36)
        Me.tlcronogramareserva.ToolTipText = "Ver cronograma de reservas"
        '
        'thuespedes
        '
        Me.thuespedes.Controls.Add(Me.TableLayoutPanel2)
        Me.thuespedes.Controls.Add(Me.ToolStrip5)
        Me.thuespedes.Location = New System.Drawing.Point(4, 26)
        Me.thuespedes.Name = "thuespedes"
        Me.thuespedes.Padding = New System.Windows.Forms.Padding(3)
        Me.thuespedes.Size = New System.Drawing.Size(755, 305)
        Me.thuespedes.TabIndex = 1
        Me.thuespedes.Text = "3.Huespedes"
        Me.thuespedes.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dbhuespedes, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(749, 260)
        Me.TableLayoutPanel2.TabIndex = 162
        '
        'dbhuespedes
        '
        Me.dbhuespedes.AllowUserToAddRows = False
        Me.dbhuespedes.AllowUserToDeleteRows = False
        Me.dbhuespedes.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dbhuespedes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhuespedes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.dbhuespedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhuespedes.Location = New System.Drawing.Point(3, 103)
        Me.dbhuespedes.MultiSelect = False
        Me.dbhuespedes.Name = "dbhuespedes"
        Me.dbhuespedes.ReadOnly = True
        Me.dbhuespedes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhuespedes.Size = New System.Drawing.Size(743, 154)
        Me.dbhuespedes.TabIndex = 7
        '
        'Column2
        '
        Me.Column2.HeaderText = "ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 50
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.lbladdidhuesped)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.lblcihuesp)
        Me.Panel4.Controls.Add(Me.lblidenhuesp)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.lblemailhuesp)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.lbltelhuesp)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.lblnamehuesp)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.lblidhuesp)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(743, 94)
        Me.Panel4.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Maroon
        Me.Label19.Location = New System.Drawing.Point(188, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(275, 12)
        Me.Label19.TabIndex = 600
        Me.Label19.Text = "Al añadir el primer Huesped quedara como huesped principal"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbladdidhuesped
        '
        Me.lbladdidhuesped.BackColor = System.Drawing.Color.Maroon
        Me.lbladdidhuesped.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lbladdidhuesped.ForeColor = System.Drawing.Color.White
        Me.lbladdidhuesped.Location = New System.Drawing.Point(50, 9)
        Me.lbladdidhuesped.Name = "lbladdidhuesped"
        Me.lbladdidhuesped.Size = New System.Drawing.Size(39, 22)
        Me.lbladdidhuesped.TabIndex = 599
        Me.lbladdidhuesped.Text = "0"
        Me.lbladdidhuesped.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbladdidhuesped.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(502, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 15)
        Me.Label8.TabIndex = 577
        Me.Label8.Text = "Nro. Identificación"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcihuesp
        '
        Me.lblcihuesp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcihuesp.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblcihuesp.Location = New System.Drawing.Point(604, 16)
        Me.lblcihuesp.Name = "lblcihuesp"
        Me.lblcihuesp.Size = New System.Drawing.Size(107, 15)
        Me.lblcihuesp.TabIndex = 578
        Me.lblcihuesp.Text = "0"
        Me.lblcihuesp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblidenhuesp
        '
        Me.lblidenhuesp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidenhuesp.Location = New System.Drawing.Point(677, 38)
        Me.lblidenhuesp.Name = "lblidenhuesp"
        Me.lblidenhuesp.Size = New System.Drawing.Size(14, 24)
        Me.lblidenhuesp.TabIndex = 576
        Me.lblidenhuesp.Text = "0"
        Me.lblidenhuesp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidenhuesp.Visible = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DarkGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(398, 62)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(81, 25)
        Me.Label35.TabIndex = 534
        Me.Label35.Text = "Correo"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblemailhuesp
        '
        Me.lblemailhuesp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblemailhuesp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblemailhuesp.Location = New System.Drawing.Point(480, 62)
        Me.lblemailhuesp.Name = "lblemailhuesp"
        Me.lblemailhuesp.Size = New System.Drawing.Size(231, 25)
        Me.lblemailhuesp.TabIndex = 535
        Me.lblemailhuesp.Text = "0"
        Me.lblemailhuesp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.DarkGray
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(8, 62)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 25)
        Me.Label33.TabIndex = 532
        Me.Label33.Text = "Teléfono"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltelhuesp
        '
        Me.lbltelhuesp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltelhuesp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltelhuesp.Location = New System.Drawing.Point(90, 62)
        Me.lbltelhuesp.Name = "lbltelhuesp"
        Me.lbltelhuesp.Size = New System.Drawing.Size(302, 25)
        Me.lbltelhuesp.TabIndex = 533
        Me.lbltelhuesp.Text = "0"
        Me.lbltelhuesp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.DarkGray
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(153, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 25)
        Me.Label27.TabIndex = 530
        Me.Label27.Text = "Nombre"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnamehuesp
        '
        Me.lblnamehuesp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblnamehuesp.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblnamehuesp.ForeColor = System.Drawing.Color.Maroon
        Me.lblnamehuesp.Location = New System.Drawing.Point(235, 34)
        Me.lblnamehuesp.Name = "lblnamehuesp"
        Me.lblnamehuesp.Size = New System.Drawing.Size(476, 25)
        Me.lblnamehuesp.TabIndex = 531
        Me.lblnamehuesp.Text = "0"
        Me.lblnamehuesp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.DarkGray
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(8, 34)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 25)
        Me.Label25.TabIndex = 527
        Me.Label25.Text = "ID Huesped"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidhuesp
        '
        Me.lblidhuesp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblidhuesp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblidhuesp.Location = New System.Drawing.Point(90, 34)
        Me.lblidhuesp.Name = "lblidhuesp"
        Me.lblidhuesp.Size = New System.Drawing.Size(57, 25)
        Me.lblidhuesp.TabIndex = 528
        Me.lblidhuesp.Text = "0"
        Me.lblidhuesp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(37, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(130, 25)
        Me.Label29.TabIndex = 525
        Me.Label29.Text = "Huesped Principal"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip5
        '
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.picthuesped, Me.lblhuespedrequier, Me.ToolStripLabel15, Me.ToolStripSeparator17, Me.ToolStripLabel12, Me.LblHuespedasign, Me.ToolStripSeparator18, Me.tladdhuespedes, Me.ToolStripSeparator19, Me.tlquitarhuesped, Me.ToolStripSeparator21})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip5.TabIndex = 14
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'picthuesped
        '
        Me.picthuesped.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.picthuesped.Image = My.Resources.Resources._error
        Me.picthuesped.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.picthuesped.Name = "picthuesped"
        Me.picthuesped.Size = New System.Drawing.Size(36, 36)
        Me.picthuesped.Text = "ToolStripButton2"
        '
        'lblhuespedrequier
        '
        Me.lblhuespedrequier.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhuespedrequier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblhuespedrequier.Name = "lblhuespedrequier"
        Me.lblhuespedrequier.Size = New System.Drawing.Size(15, 36)
        Me.lblhuespedrequier.Text = "0"
        '
        'ToolStripLabel15
        '
        Me.ToolStripLabel15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel15.Name = "ToolStripLabel15"
        Me.ToolStripLabel15.Size = New System.Drawing.Size(178, 36)
        Me.ToolStripLabel15.Text = "Huespedes en Habitaciones"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel12
        '
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        Me.ToolStripLabel12.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel12.Text = "Definidos"
        '
        'LblHuespedasign
        '
        Me.LblHuespedasign.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblHuespedasign.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHuespedasign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblHuespedasign.Name = "LblHuespedasign"
        Me.LblHuespedasign.Size = New System.Drawing.Size(15, 36)
        Me.LblHuespedasign.Text = "0"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
        '
        'tladdhuespedes
        '
        Me.tladdhuespedes.Enabled = False
        Me.tladdhuespedes.Image = My.Resources.Resources.group_add
        Me.tladdhuespedes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladdhuespedes.Name = "tladdhuespedes"
        Me.tladdhuespedes.Size = New System.Drawing.Size(146, 36)
        Me.tladdhuespedes.Text = "Agregar Huespedes"
        Me.tladdhuespedes.ToolTipText = "Agrega los huespedes a las habitaciones"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'tlquitarhuesped
        '
        Me.tlquitarhuesped.Enabled = False
        Me.tlquitarhuesped.Image = My.Resources.Resources.group_delete
        Me.tlquitarhuesped.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitarhuesped.Name = "tlquitarhuesped"
        Me.tlquitarhuesped.Size = New System.Drawing.Size(36, 36)
        Me.tlquitarhuesped.ToolTipText = "Remover Huesped del listado"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 39)
        '
        'tcliente
        '
        Me.tcliente.Controls.Add(Me.lbltelcliente)
        Me.tcliente.Controls.Add(Me.lblemailcliente)
        Me.tcliente.Controls.Add(Me.lbldircliente)
        Me.tcliente.Controls.Add(Me.lblidentifica)
        Me.tcliente.Controls.Add(Me.lblci)
        Me.tcliente.Controls.Add(Me.lblnombreCliente)
        Me.tcliente.Controls.Add(Me.ToolStrip8)
        Me.tcliente.Controls.Add(Me.lblaquienfactura)
        Me.tcliente.Controls.Add(Me.Label24)
        Me.tcliente.Controls.Add(Me.Label26)
        Me.tcliente.Controls.Add(Me.Label14)
        Me.tcliente.Controls.Add(Me.Label17)
        Me.tcliente.Controls.Add(Me.Label21)
        Me.tcliente.Controls.Add(Me.lblidcliente)
        Me.tcliente.Controls.Add(Me.Label23)
        Me.tcliente.Location = New System.Drawing.Point(4, 26)
        Me.tcliente.Name = "tcliente"
        Me.tcliente.Padding = New System.Windows.Forms.Padding(3)
        Me.tcliente.Size = New System.Drawing.Size(755, 305)
        Me.tcliente.TabIndex = 7
        Me.tcliente.Text = "4.Cliente"
        Me.tcliente.UseVisualStyleBackColor = True
        '
        'lbltelcliente
        '
        Me.lbltelcliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltelcliente.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbltelcliente.ForeColor = System.Drawing.Color.Maroon
        Me.lbltelcliente.Location = New System.Drawing.Point(138, 160)
        Me.lbltelcliente.Name = "lbltelcliente"
        Me.lbltelcliente.Size = New System.Drawing.Size(387, 25)
        Me.lbltelcliente.TabIndex = 607
        Me.lbltelcliente.Text = "0"
        Me.lbltelcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblemailcliente
        '
        Me.lblemailcliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblemailcliente.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblemailcliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblemailcliente.Location = New System.Drawing.Point(138, 133)
        Me.lblemailcliente.Name = "lblemailcliente"
        Me.lblemailcliente.Size = New System.Drawing.Size(445, 25)
        Me.lblemailcliente.TabIndex = 606
        Me.lblemailcliente.Text = "0"
        Me.lblemailcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldircliente
        '
        Me.lbldircliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbldircliente.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbldircliente.ForeColor = System.Drawing.Color.Maroon
        Me.lbldircliente.Location = New System.Drawing.Point(138, 106)
        Me.lbldircliente.Name = "lbldircliente"
        Me.lbldircliente.Size = New System.Drawing.Size(558, 25)
        Me.lbldircliente.TabIndex = 605
        Me.lbldircliente.Text = "0"
        Me.lbldircliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidentifica
        '
        Me.lblidentifica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblidentifica.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblidentifica.ForeColor = System.Drawing.Color.Maroon
        Me.lblidentifica.Location = New System.Drawing.Point(291, 79)
        Me.lblidentifica.Name = "lblidentifica"
        Me.lblidentifica.Size = New System.Drawing.Size(147, 25)
        Me.lblidentifica.TabIndex = 604
        Me.lblidentifica.Text = "0"
        Me.lblidentifica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblci
        '
        Me.lblci.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblci.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblci.ForeColor = System.Drawing.Color.Maroon
        Me.lblci.Location = New System.Drawing.Point(138, 79)
        Me.lblci.Name = "lblci"
        Me.lblci.Size = New System.Drawing.Size(147, 25)
        Me.lblci.TabIndex = 603
        Me.lblci.Text = "0"
        Me.lblci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnombreCliente
        '
        Me.lblnombreCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblnombreCliente.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblnombreCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblnombreCliente.Location = New System.Drawing.Point(138, 52)
        Me.lblnombreCliente.Name = "lblnombreCliente"
        Me.lblnombreCliente.Size = New System.Drawing.Size(558, 25)
        Me.lblnombreCliente.TabIndex = 602
        Me.lblnombreCliente.Text = "0"
        Me.lblnombreCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip8
        '
        Me.ToolStrip8.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictcliente, Me.ToolStripLabel18, Me.ToolStripLabel19, Me.ToolStripSeparator28, Me.ToolStripLabel21, Me.LblCustomerAsign, Me.ToolStripSeparator29, Me.lblhuespedo, Me.tlcustomer, Me.ToolStripSeparator31, Me.tlremovecustom, Me.ToolStripSeparator32})
        Me.ToolStrip8.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip8.TabIndex = 15
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'pictcliente
        '
        Me.pictcliente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcliente.Image = My.Resources.Resources._error
        Me.pictcliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcliente.Name = "pictcliente"
        Me.pictcliente.Size = New System.Drawing.Size(36, 36)
        Me.pictcliente.Text = "ToolStripButton2"
        '
        'ToolStripLabel18
        '
        Me.ToolStripLabel18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel18.Name = "ToolStripLabel18"
        Me.ToolStripLabel18.Size = New System.Drawing.Size(15, 36)
        Me.ToolStripLabel18.Text = "1"
        '
        'ToolStripLabel19
        '
        Me.ToolStripLabel19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel19.Name = "ToolStripLabel19"
        Me.ToolStripLabel19.Size = New System.Drawing.Size(85, 36)
        Me.ToolStripLabel19.Text = "Responsable"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel21
        '
        Me.ToolStripLabel21.Name = "ToolStripLabel21"
        Me.ToolStripLabel21.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel21.Text = "Definidos"
        '
        'LblCustomerAsign
        '
        Me.LblCustomerAsign.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCustomerAsign.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustomerAsign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCustomerAsign.Name = "LblCustomerAsign"
        Me.LblCustomerAsign.Size = New System.Drawing.Size(15, 36)
        Me.LblCustomerAsign.Text = "0"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(6, 39)
        '
        'lblhuespedo
        '
        Me.lblhuespedo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HuespedToolStripMenuItem, Me.ClienteToolStripMenuItem})
        Me.lblhuespedo.Enabled = False
        Me.lblhuespedo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhuespedo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhuespedo.Name = "lblhuespedo"
        Me.lblhuespedo.Size = New System.Drawing.Size(75, 36)
        Me.lblhuespedo.Text = "Huesped"
        '
        'HuespedToolStripMenuItem
        '
        Me.HuespedToolStripMenuItem.Name = "HuespedToolStripMenuItem"
        Me.HuespedToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.HuespedToolStripMenuItem.Text = "Huesped"
        '
        'ClienteToolStripMenuItem
        '
        Me.ClienteToolStripMenuItem.Name = "ClienteToolStripMenuItem"
        Me.ClienteToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ClienteToolStripMenuItem.Text = "Cliente"
        '
        'tlcustomer
        '
        Me.tlcustomer.Enabled = False
        Me.tlcustomer.Image = My.Resources.Resources.add
        Me.tlcustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcustomer.Name = "tlcustomer"
        Me.tlcustomer.Size = New System.Drawing.Size(76, 36)
        Me.tlcustomer.Text = "Incluir"
        Me.tlcustomer.ToolTipText = "Define el responsable de la habitación"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 39)
        '
        'tlremovecustom
        '
        Me.tlremovecustom.Enabled = False
        Me.tlremovecustom.Image = My.Resources.Resources.delete1
        Me.tlremovecustom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremovecustom.Name = "tlremovecustom"
        Me.tlremovecustom.Size = New System.Drawing.Size(36, 36)
        Me.tlremovecustom.ToolTipText = "Remover responsable de la habitación"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 39)
        '
        'lblaquienfactura
        '
        Me.lblaquienfactura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaquienfactura.Location = New System.Drawing.Point(6, 52)
        Me.lblaquienfactura.Name = "lblaquienfactura"
        Me.lblaquienfactura.Size = New System.Drawing.Size(22, 24)
        Me.lblaquienfactura.TabIndex = 600
        Me.lblaquienfactura.Text = "0"
        Me.lblaquienfactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblaquienfactura.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(64, 162)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(68, 20)
        Me.Label24.TabIndex = 554
        Me.Label24.Text = "Teléfono"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(65, 135)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 20)
        Me.Label26.TabIndex = 553
        Me.Label26.Text = "Correo"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 24)
        Me.Label14.TabIndex = 552
        Me.Label14.Text = "Dirección fiscal"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(34, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 25)
        Me.Label17.TabIndex = 550
        Me.Label17.Text = "Facturar a"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.DarkGray
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(444, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 25)
        Me.Label21.TabIndex = 547
        Me.Label21.Text = "ID"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblidcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblidcliente.Location = New System.Drawing.Point(526, 79)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(57, 25)
        Me.lblidcliente.TabIndex = 548
        Me.lblidcliente.Text = "0"
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(45, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 24)
        Me.Label23.TabIndex = 546
        Me.Label23.Text = "Identificación"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tvehiculos
        '
        Me.tvehiculos.Controls.Add(Me.TableLayoutPanel6)
        Me.tvehiculos.Controls.Add(Me.ToolStrip6)
        Me.tvehiculos.Location = New System.Drawing.Point(4, 26)
        Me.tvehiculos.Name = "tvehiculos"
        Me.tvehiculos.Padding = New System.Windows.Forms.Padding(3)
        Me.tvehiculos.Size = New System.Drawing.Size(755, 305)
        Me.tvehiculos.TabIndex = 5
        Me.tvehiculos.Text = "5.Vehiculos"
        Me.tvehiculos.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.dbcars, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(749, 260)
        Me.TableLayoutPanel6.TabIndex = 163
        '
        'dbcars
        '
        Me.dbcars.AllowUserToAddRows = False
        Me.dbcars.AllowUserToDeleteRows = False
        Me.dbcars.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dbcars.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcars.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dbcars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcars.Location = New System.Drawing.Point(3, 36)
        Me.dbcars.MultiSelect = False
        Me.dbcars.Name = "dbcars"
        Me.dbcars.ReadOnly = True
        Me.dbcars.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcars.Size = New System.Drawing.Size(743, 221)
        Me.dbcars.TabIndex = 7
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbladdidcars)
        Me.Panel2.Controls.Add(Me.chkcarro)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(743, 27)
        Me.Panel2.TabIndex = 10
        '
        'lbladdidcars
        '
        Me.lbladdidcars.BackColor = System.Drawing.Color.Maroon
        Me.lbladdidcars.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lbladdidcars.ForeColor = System.Drawing.Color.White
        Me.lbladdidcars.Location = New System.Drawing.Point(350, 2)
        Me.lbladdidcars.Name = "lbladdidcars"
        Me.lbladdidcars.Size = New System.Drawing.Size(39, 22)
        Me.lbladdidcars.TabIndex = 600
        Me.lbladdidcars.Text = "0"
        Me.lbladdidcars.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbladdidcars.Visible = False
        '
        'chkcarro
        '
        Me.chkcarro.AutoSize = True
        Me.chkcarro.Enabled = False
        Me.chkcarro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcarro.Location = New System.Drawing.Point(24, 3)
        Me.chkcarro.Name = "chkcarro"
        Me.chkcarro.Size = New System.Drawing.Size(155, 21)
        Me.chkcarro.TabIndex = 530
        Me.chkcarro.Text = "No poseen vehiculos"
    End Sub

End Class

Partial Class AdminProceso
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdminProceso))
        '
        'lbli3
        '
        Me.lbli3.Location = New System.Drawing.Point(39, 24)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(15, 17)
        Me.lbli3.TabIndex = 164
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.BackColor = System.Drawing.Color.Yellow
        Me.lbli1.Location = New System.Drawing.Point(5, 24)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(15, 17)
        Me.lbli1.TabIndex = 162
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.BackColor = System.Drawing.Color.Yellow
        Me.lbli2.Location = New System.Drawing.Point(23, 23)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(15, 17)
        Me.lbli2.TabIndex = 163
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblexento
        '
        Me.lblexento.AutoSize = True
        Me.lblexento.BackColor = System.Drawing.Color.Maroon
        Me.lblexento.Location = New System.Drawing.Point(94, 4)
        Me.lblexento.Name = "lblexento"
        Me.lblexento.Size = New System.Drawing.Size(15, 17)
        Me.lblexento.TabIndex = 161
        Me.lblexento.Text = "0"
        Me.lblexento.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.BackColor = System.Drawing.Color.Maroon
        Me.lblb3.Location = New System.Drawing.Point(39, 3)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(15, 17)
        Me.lblb3.TabIndex = 160
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.BackColor = System.Drawing.Color.Maroon
        Me.lblb2.Location = New System.Drawing.Point(23, 3)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(15, 17)
        Me.lblb2.TabIndex = 159
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.BackColor = System.Drawing.Color.Maroon
        Me.lblb1.Location = New System.Drawing.Point(5, 3)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(15, 17)
        Me.lblb1.TabIndex = 158
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Maroon
        Me.Label61.Location = New System.Drawing.Point(66, 76)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(44, 22)
        Me.Label61.TabIndex = 146
        Me.Label61.Text = "Retiro Efectivo"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblretiroefec
        '
        Me.lblretiroefec.BackColor = System.Drawing.Color.Gainsboro
        Me.lblretiroefec.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretiroefec.ForeColor = System.Drawing.Color.Maroon
        Me.lblretiroefec.Location = New System.Drawing.Point(75, 102)
        Me.lblretiroefec.Name = "lblretiroefec"
        Me.lblretiroefec.Size = New System.Drawing.Size(35, 22)
        Me.lblretiroefec.TabIndex = 145
        Me.lblretiroefec.Text = "0"
        Me.lblretiroefec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblotracambia
        '
        Me.lblotracambia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotracambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotracambia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblotracambia.Location = New System.Drawing.Point(75, 21)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(35, 22)
        Me.lblotracambia.TabIndex = 142
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcupnro
        '
        Me.lblcupnro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcupnro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcupnro.ForeColor = System.Drawing.Color.Gray
        Me.lblcupnro.Location = New System.Drawing.Point(1, 97)
        Me.lblcupnro.Name = "lblcupnro"
        Me.lblcupnro.Size = New System.Drawing.Size(13, 20)
        Me.lblcupnro.TabIndex = 139
        Me.lblcupnro.Visible = False
        '
        'lblambitoservicio
        '
        Me.lblambitoservicio.BackColor = System.Drawing.Color.Gray
        Me.lblambitoservicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblambitoservicio.ForeColor = System.Drawing.Color.Lime
        Me.lblambitoservicio.Location = New System.Drawing.Point(29, 92)
        Me.lblambitoservicio.Name = "lblambitoservicio"
        Me.lblambitoservicio.Size = New System.Drawing.Size(25, 25)
        Me.lblambitoservicio.TabIndex = 99
        Me.lblambitoservicio.Text = "0"
        Me.lblambitoservicio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lc1
        '
        Me.Lc1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lc1.ForeColor = System.Drawing.Color.Black
        Me.Lc1.Location = New System.Drawing.Point(2, 76)
        Me.Lc1.Name = "Lc1"
        Me.Lc1.Size = New System.Drawing.Size(12, 21)
        Me.Lc1.TabIndex = 94
        Me.Lc1.Text = "0"
        Me.Lc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lc1.Visible = False
        '
        'lblsub
        '
        Me.lblsub.AutoSize = True
        Me.lblsub.Location = New System.Drawing.Point(3, 53)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Size = New System.Drawing.Size(15, 17)
        Me.lblsub.TabIndex = 48
        Me.lblsub.Text = "0"
        Me.lblsub.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(54, 53)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(15, 17)
        Me.Label53.TabIndex = 47
        Me.Label53.Text = "0"
        Me.Label53.Visible = False
        '
        'lc2
        '
        Me.lc2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lc2.ForeColor = System.Drawing.Color.Black
        Me.lc2.Location = New System.Drawing.Point(26, 76)
        Me.lc2.Name = "lc2"
        Me.lc2.Size = New System.Drawing.Size(12, 21)
        Me.lc2.TabIndex = 57
        Me.lc2.Text = "0"
        Me.lc2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lc2.Visible = False
        '
        'lblcosto
        '
        Me.lblcosto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcosto.Location = New System.Drawing.Point(24, 53)
        Me.lblcosto.Name = "lblcosto"
        Me.lblcosto.Size = New System.Drawing.Size(18, 21)
        Me.lblcosto.TabIndex = 70
        Me.lblcosto.Text = "0"
        Me.lblcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcosto.Visible = False
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalarticulos.ForeColor = System.Drawing.Color.Black
        Me.lbltotalarticulos.Location = New System.Drawing.Point(116, 2)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(21, 21)
        Me.lbltotalarticulos.TabIndex = 71
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalarticulos.Visible = False
        '
        'lblfindCmd
        '
        Me.lblfindCmd.BackColor = System.Drawing.Color.Maroon
        Me.lblfindCmd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfindCmd.ForeColor = System.Drawing.Color.DimGray
        Me.lblfindCmd.Location = New System.Drawing.Point(75, 53)
        Me.lblfindCmd.Name = "lblfindCmd"
        Me.lblfindCmd.Size = New System.Drawing.Size(21, 25)
        Me.lblfindCmd.TabIndex = 44
        Me.lblfindCmd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblfindDen
        '
        Me.lblfindDen.BackColor = System.Drawing.Color.Maroon
        Me.lblfindDen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfindDen.ForeColor = System.Drawing.Color.DimGray
        Me.lblfindDen.Location = New System.Drawing.Point(102, 53)
        Me.lblfindDen.Name = "lblfindDen"
        Me.lblfindDen.Size = New System.Drawing.Size(21, 25)
        Me.lblfindDen.TabIndex = 46
        Me.lblfindDen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dbtodito
        '
        Me.dbtodito.AllowUserToAddRows = False
        Me.dbtodito.AllowUserToDeleteRows = False
        Me.dbtodito.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbtodito.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbtodito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbtodito.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.dbtodito.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dbtodito.Location = New System.Drawing.Point(541, 51)
        Me.dbtodito.Name = "dbtodito"
        Me.dbtodito.ReadOnly = True
        Me.dbtodito.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbtodito.Size = New System.Drawing.Size(77, 39)
        Me.dbtodito.TabIndex = 674
        Me.dbtodito.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.DimGray
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(411, 235)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(58, 62)
        Me.Label56.TabIndex = 673
        Me.Label56.Text = "Bs.$$$"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpvptotal
        '
        Me.lblpvptotal.BackColor = System.Drawing.Color.DimGray
        Me.lblpvptotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpvptotal.ForeColor = System.Drawing.Color.Gold
        Me.lblpvptotal.Location = New System.Drawing.Point(472, 235)
        Me.lblpvptotal.Name = "lblpvptotal"
        Me.lblpvptotal.Size = New System.Drawing.Size(201, 30)
        Me.lblpvptotal.TabIndex = 672
        Me.lblpvptotal.Text = "0"
        Me.lblpvptotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.DarkGray
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Yellow
        Me.Label55.Location = New System.Drawing.Point(675, 235)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(58, 62)
        Me.Label55.TabIndex = 671
        Me.Label55.Text = "Bs.$$$"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpvppagado
        '
        Me.lblpvppagado.BackColor = System.Drawing.Color.Maroon
        Me.lblpvppagado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpvppagado.ForeColor = System.Drawing.Color.Gold
        Me.lblpvppagado.Location = New System.Drawing.Point(472, 267)
        Me.lblpvppagado.Name = "lblpvppagado"
        Me.lblpvppagado.Size = New System.Drawing.Size(201, 30)
        Me.lblpvppagado.TabIndex = 670
        Me.lblpvppagado.Text = "0"
        Me.lblpvppagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(325, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(193, 25)
        Me.Label11.TabIndex = 669
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotaltodo
        '
        Me.lbltotaltodo.BackColor = System.Drawing.Color.Black
        Me.lbltotaltodo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotaltodo.ForeColor = System.Drawing.Color.Gold
        Me.lbltotaltodo.Location = New System.Drawing.Point(181, 235)
        Me.lbltotaltodo.Name = "lbltotaltodo"
        Me.lbltotaltodo.Size = New System.Drawing.Size(228, 30)
        Me.lbltotaltodo.TabIndex = 668
        Me.lbltotaltodo.Text = "0"
        Me.lbltotaltodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.Location = New System.Drawing.Point(9, 235)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(166, 28)
        Me.Label44.TabIndex = 667
        Me.Label44.Text = "pagado"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblabonado
        '
        Me.lblabonado.BackColor = System.Drawing.Color.Maroon
        Me.lblabonado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblabonado.ForeColor = System.Drawing.Color.Gold
        Me.lblabonado.Location = New System.Drawing.Point(181, 267)
        Me.lblabonado.Name = "lblabonado"
        Me.lblabonado.Size = New System.Drawing.Size(228, 30)
        Me.lblabonado.TabIndex = 666
        Me.lblabonado.Text = "0"
        Me.lblabonado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(-26, 269)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(198, 28)
        Me.Label16.TabIndex = 665
        Me.Label16.Text = "pagado"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltgotrmon
        '
        Me.lbltgotrmon.BackColor = System.Drawing.Color.DarkGray
        Me.lbltgotrmon.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbltgotrmon.ForeColor = System.Drawing.Color.White
        Me.lbltgotrmon.Location = New System.Drawing.Point(181, 193)
        Me.lbltgotrmon.Name = "lbltgotrmon"
        Me.lbltgotrmon.Size = New System.Drawing.Size(194, 30)
        Me.lbltgotrmon.TabIndex = 664
        Me.lbltgotrmon.Text = "0"
        Me.lbltgotrmon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltivaall
        '
        Me.lbltivaall.BackColor = System.Drawing.Color.DarkGray
        Me.lbltivaall.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltivaall.ForeColor = System.Drawing.Color.White
        Me.lbltivaall.Location = New System.Drawing.Point(378, 193)
        Me.lbltivaall.Name = "lbltivaall"
        Me.lbltivaall.Size = New System.Drawing.Size(189, 30)
        Me.lbltivaall.TabIndex = 663
        Me.lbltivaall.Text = "0"
        Me.lbltivaall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(6, 195)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(169, 24)
        Me.Label70.TabIndex = 661
        Me.Label70.Text = "Sub Totales"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbleiva4
        '
        Me.lbleiva4.BackColor = System.Drawing.Color.DarkGray
        Me.lbleiva4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbleiva4.ForeColor = System.Drawing.Color.White
        Me.lbleiva4.Location = New System.Drawing.Point(378, 164)
        Me.lbleiva4.Name = "lbleiva4"
        Me.lbleiva4.Size = New System.Drawing.Size(140, 25)
        Me.lbleiva4.TabIndex = 656
        Me.lbleiva4.Text = "0"
        Me.lbleiva4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbleiva3
        '
        Me.lbleiva3.BackColor = System.Drawing.Color.DarkGray
        Me.lbleiva3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbleiva3.ForeColor = System.Drawing.Color.White
        Me.lbleiva3.Location = New System.Drawing.Point(378, 136)
        Me.lbleiva3.Name = "lbleiva3"
        Me.lbleiva3.Size = New System.Drawing.Size(140, 25)
        Me.lbleiva3.TabIndex = 655
        Me.lbleiva3.Text = "0"
        Me.lbleiva3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbleiva2
        '
        Me.lbleiva2.BackColor = System.Drawing.Color.DarkGray
        Me.lbleiva2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbleiva2.ForeColor = System.Drawing.Color.White
        Me.lbleiva2.Location = New System.Drawing.Point(378, 108)
        Me.lbleiva2.Name = "lbleiva2"
        Me.lbleiva2.Size = New System.Drawing.Size(140, 25)
        Me.lbleiva2.TabIndex = 654
        Me.lbleiva2.Text = "0"
        Me.lbleiva2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbleiva1
        '
        Me.lbleiva1.BackColor = System.Drawing.Color.DarkGray
        Me.lbleiva1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbleiva1.ForeColor = System.Drawing.Color.White
        Me.lbleiva1.Location = New System.Drawing.Point(378, 80)
        Me.lbleiva1.Name = "lbleiva1"
        Me.lbleiva1.Size = New System.Drawing.Size(140, 25)
        Me.lbleiva1.TabIndex = 653
        Me.lbleiva1.Text = "0"
        Me.lbleiva1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip12
        '
        Me.ToolStrip12.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip12.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictfinal, Me.ToolStripLabel10, Me.ToolStripSeparator10, Me.ToolStripLabel26, Me.lblcopiaestadia, Me.ToolStripSeparator47, Me.ToolStripLabel33, Me.tlaumentarsaldo, Me.tldisminuyesaldo, Me.ToolStripSeparator49})
        Me.ToolStrip12.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip12.Name = "ToolStrip12"
        Me.ToolStrip12.Size = New System.Drawing.Size(754, 39)
        Me.ToolStrip12.TabIndex = 19
        Me.ToolStrip12.Text = "ToolStrip12"
        '
        'pictfinal
        '
        Me.pictfinal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictfinal.Image = My.Resources.Resources._error
        Me.pictfinal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictfinal.Name = "pictfinal"
        Me.pictfinal.Size = New System.Drawing.Size(36, 36)
        Me.pictfinal.Text = "ToolStripButton2"
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        Me.ToolStripLabel10.Size = New System.Drawing.Size(137, 36)
        Me.ToolStripLabel10.Text = "Total General Cuenta"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel26
        '
        Me.ToolStripLabel26.Name = "ToolStripLabel26"
        Me.ToolStripLabel26.Size = New System.Drawing.Size(44, 36)
        Me.ToolStripLabel26.Text = "Estadía"
        '
        'lblcopiaestadia
        '
        Me.lblcopiaestadia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopiaestadia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblcopiaestadia.Name = "lblcopiaestadia"
        Me.lblcopiaestadia.Size = New System.Drawing.Size(137, 36)
        Me.lblcopiaestadia.Text = "Total General Cuenta"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel33
        '
        Me.ToolStripLabel33.Name = "ToolStripLabel33"
        Me.ToolStripLabel33.Size = New System.Drawing.Size(48, 36)
        Me.ToolStripLabel33.Text = "Abonos"
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.Enabled = False
        Me.tlaumentarsaldo.Image = My.Resources.Resources.coins_add
        Me.tlaumentarsaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Size = New System.Drawing.Size(36, 36)
        Me.tlaumentarsaldo.ToolTipText = "Realizar un Abono"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.Enabled = False
        Me.tldisminuyesaldo.Image = My.Resources.Resources.coins_delete
        Me.tldisminuyesaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        Me.tldisminuyesaldo.Size = New System.Drawing.Size(36, 36)
        Me.tldisminuyesaldo.ToolTipText = "Devolucion de Abono"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(6, 39)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(325, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 25)
        Me.Label5.TabIndex = 644
        Me.Label5.Text = "0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 24)
        Me.Label10.TabIndex = 643
        Me.Label10.Text = "Total Base Imponible"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltbbex
        '
        Me.lbltbbex.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbbex.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbbex.ForeColor = System.Drawing.Color.White
        Me.lbltbbex.Location = New System.Drawing.Point(181, 52)
        Me.lbltbbex.Name = "lbltbbex"
        Me.lbltbbex.Size = New System.Drawing.Size(140, 25)
        Me.lbltbbex.TabIndex = 642
        Me.lbltbbex.Text = "0"
        Me.lbltbbex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(28, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 24)
        Me.Label15.TabIndex = 641
        Me.Label15.Text = "Total Exento"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.DimGray
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(325, 136)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 25)
        Me.Label28.TabIndex = 639
        Me.Label28.Text = "0"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(28, 135)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(144, 24)
        Me.Label41.TabIndex = 638
        Me.Label41.Text = "Total Base Imponible"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltbb4
        '
        Me.lbltbb4.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbb4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbb4.ForeColor = System.Drawing.Color.White
        Me.lbltbb4.Location = New System.Drawing.Point(181, 164)
        Me.lbltbb4.Name = "lbltbb4"
        Me.lbltbb4.Size = New System.Drawing.Size(140, 25)
        Me.lbltbb4.TabIndex = 637
        Me.lbltbb4.Text = "0"
        Me.lbltbb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.DimGray
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(325, 108)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 25)
        Me.Label45.TabIndex = 636
        Me.Label45.Text = "0"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(28, 107)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(144, 24)
        Me.Label48.TabIndex = 635
        Me.Label48.Text = "Total Base Imponible"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltbb3
        '
        Me.lbltbb3.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbb3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbb3.ForeColor = System.Drawing.Color.White
        Me.lbltbb3.Location = New System.Drawing.Point(181, 136)
        Me.lbltbb3.Name = "lbltbb3"
        Me.lbltbb3.Size = New System.Drawing.Size(140, 25)
        Me.lbltbb3.TabIndex = 634
        Me.lbltbb3.Text = "0"
        Me.lbltbb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.DimGray
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(325, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 25)
        Me.Label50.TabIndex = 633
        Me.Label50.Text = "0"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(28, 81)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(144, 24)
        Me.Label52.TabIndex = 632
        Me.Label52.Text = "Total Base Imponible"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltbb2
        '
        Me.lbltbb2.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbb2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbb2.ForeColor = System.Drawing.Color.White
        Me.lbltbb2.Location = New System.Drawing.Point(181, 108)
        Me.lbltbb2.Name = "lbltbb2"
        Me.lbltbb2.Size = New System.Drawing.Size(140, 25)
        Me.lbltbb2.TabIndex = 631
        Me.lbltbb2.Text = "0"
        Me.lbltbb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.DimGray
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(521, 51)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(102, 172)
        Me.Label54.TabIndex = 630
        Me.Label54.Text = "Bs.$$$"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltbb1
        '
        Me.lbltbb1.BackColor = System.Drawing.Color.DarkGray
        Me.lbltbb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltbb1.ForeColor = System.Drawing.Color.White
        Me.lbltbb1.Location = New System.Drawing.Point(181, 80)
        Me.lbltbb1.Name = "lbltbb1"
        Me.lbltbb1.Size = New System.Drawing.Size(140, 25)
        Me.lbltbb1.TabIndex = 628
        Me.lbltbb1.Text = "0"
        Me.lbltbb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel25, Me.lblfingreso, Me.lblhingreso, Me.ToolStripSeparator9, Me.ToolStripLabel9, Me.lblfsalida, Me.lblhsalida, Me.pictsaleo, Me.ToolStripSeparator48, Me.ToolStripSeparator20, Me.ToolStripSeparator51, Me.ToolStripButton3, Me.ToolStripSeparator46, Me.tlFacturar, Me.tlFinProcesarTodo})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(768, 39)
        Me.ToolStrip3.TabIndex = 145
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel25
        '
        Me.ToolStripLabel25.Name = "ToolStripLabel25"
        Me.ToolStripLabel25.Size = New System.Drawing.Size(46, 36)
        Me.ToolStripLabel25.Text = "Ingreso"
        '
        'lblfingreso
        '
        Me.lblfingreso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfingreso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblfingreso.Name = "lblfingreso"
        Me.lblfingreso.Size = New System.Drawing.Size(83, 36)
        Me.lblfingreso.Text = "No Definida"
        '
        'lblhingreso
        '
        Me.lblhingreso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhingreso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhingreso.Name = "lblhingreso"
        Me.lblhingreso.Size = New System.Drawing.Size(83, 36)
        Me.lblhingreso.Text = "No Definida"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Size = New System.Drawing.Size(38, 36)
        Me.ToolStripLabel9.Text = "Salida"
        '
        'lblfsalida
        '
        Me.lblfsalida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfsalida.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblfsalida.Name = "lblfsalida"
        Me.lblfsalida.Size = New System.Drawing.Size(83, 36)
        Me.lblfsalida.Text = "No Definida"
        '
        'lblhsalida
        '
        Me.lblhsalida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhsalida.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhsalida.Name = "lblhsalida"
        Me.lblhsalida.Size = New System.Drawing.Size(83, 36)
        Me.lblhsalida.Text = "No Definida"
        '
        'pictsaleo
        '
        Me.pictsaleo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictsaleo.Image = My.Resources.Resources.clock_error
        Me.pictsaleo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictsaleo.Name = "pictsaleo"
        Me.pictsaleo.Size = New System.Drawing.Size(36, 36)
        Me.pictsaleo.Text = "ToolStripButton2"
        Me.pictsaleo.ToolTipText = "A Tiempo"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlrenovar, Me.tlentregar, Me.AnularToolStripMenuItem, Me.mnuForzar, Me.ToolStripSeparator40, Me.tlcambiarhabita})
        Me.ToolStripButton3.Image = My.Resources.Resources.add
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(100, 36)
        Me.ToolStripButton3.Text = "Acciones"
        Me.ToolStripButton3.ToolTipText = "Otras Acciones"
        '
        'tlrenovar
        '
        Me.tlrenovar.Enabled = False
        Me.tlrenovar.Name = "tlrenovar"
        Me.tlrenovar.Size = New System.Drawing.Size(249, 22)
        Me.tlrenovar.Text = "Renovar Cuenta"
        '
        'tlentregar
        '
        Me.tlentregar.Enabled = False
        Me.tlentregar.Name = "tlentregar"
        Me.tlentregar.Size = New System.Drawing.Size(249, 22)
        Me.tlentregar.Text = "Entregar Cuenta"
        Me.tlentregar.Visible = False
        '
        'AnularToolStripMenuItem
        '
        Me.AnularToolStripMenuItem.Enabled = False
        Me.AnularToolStripMenuItem.Name = "AnularToolStripMenuItem"
        Me.AnularToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AnularToolStripMenuItem.Text = "Anular Cuenta"
        '
        'mnuForzar
        '
        Me.mnuForzar.Enabled = False
        Me.mnuForzar.Name = "mnuForzar"
        Me.mnuForzar.Size = New System.Drawing.Size(249, 22)
        Me.mnuForzar.Text = "Forzar Edición de cuenta"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(246, 6)
        '
        'tlcambiarhabita
        '
        Me.tlcambiarhabita.Enabled = False
        Me.tlcambiarhabita.Name = "tlcambiarhabita"
        Me.tlcambiarhabita.Size = New System.Drawing.Size(249, 22)
        Me.tlcambiarhabita.Text = "Cambiar Habitaciones o Espacios"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(6, 39)
        '
        'tlFacturar
        '
        Me.tlFacturar.Enabled = False
        Me.tlFacturar.Image = My.Resources.Resources.printer
        Me.tlFacturar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlFacturar.Name = "tlFacturar"
        Me.tlFacturar.Size = New System.Drawing.Size(130, 36)
        Me.tlFacturar.Text = "Facturar y Cerrar"
        Me.tlFacturar.ToolTipText = "Factura la Cuenta"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 223.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotalcuenta, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label51, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 425)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(782, 26)
        Me.TableLayoutPanel3.TabIndex = 13
        '
        'lbltotalcuenta
        '
        Me.lbltotalcuenta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotalcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalcuenta.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalcuenta.Location = New System.Drawing.Point(562, 0)
        Me.lbltotalcuenta.Name = "lbltotalcuenta"
        Me.lbltotalcuenta.Size = New System.Drawing.Size(217, 26)
        Me.lbltotalcuenta.TabIndex = 401
        Me.lbltotalcuenta.Text = "0"
        Me.lbltotalcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.DarkGray
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(553, 26)
        Me.Label51.TabIndex = 400
        Me.Label51.Text = "Total Cuenta"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Tag = "0"
        '
        'tlFinProcesarTodo
        '
        Me.tlFinProcesarTodo.Enabled = False
        Me.tlFinProcesarTodo.Image = My.Resources.Resources.accept
        Me.tlFinProcesarTodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlFinProcesarTodo.Name = "tlFinProcesarTodo"
        Me.tlFinProcesarTodo.Size = New System.Drawing.Size(68, 36)
        Me.tlFinProcesarTodo.Text = "Listo"
        Me.tlFinProcesarTodo.ToolTipText = "Cierra la estadía y Procesa el Check-Out"
        Me.tlFinProcesarTodo.Visible = False
        '
        'AdminProceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 517)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AdminProceso"
        Me.Text = "Administración de Procesos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tcheckin.ResumeLayout(False)
        Me.tcheckin.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.treserva.ResumeLayout(False)
        Me.treserva.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.thabitacion.ResumeLayout(False)
        Me.thabitacion.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picthabit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.thuespedes.ResumeLayout(False)
        Me.thuespedes.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dbhuespedes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.tcliente.ResumeLayout(False)
        Me.tcliente.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.tvehiculos.ResumeLayout(False)
        Me.tvehiculos.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.dbcars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tcheckout.ResumeLayout(False)
        Me.tcheckout.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.ToolStrip9.ResumeLayout(False)
        Me.ToolStrip9.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.dbrestaurante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ToolStrip10.ResumeLayout(False)
        Me.ToolStrip10.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.dbservicios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip11.ResumeLayout(False)
        Me.ToolStrip11.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dbtodito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip12.ResumeLayout(False)
        Me.ToolStrip12.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

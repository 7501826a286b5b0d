Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.TabPage25.Controls.Add(Me.ChkSelEmpresaStart)
        Me.TabPage25.Location = New System.Drawing.Point(4, 22)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(756, 440)
        Me.TabPage25.TabIndex = 9
        Me.TabPage25.Text = "Opciones"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.Gray
        Me.Label322.Location = New System.Drawing.Point(405, 209)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(199, 17)
        Me.Label322.TabIndex = 480
        Me.Label322.Text = "Nombre de Equipo por defecto"
        '
        'cmbEquipoDefault
        '
        Me.cmbEquipoDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEquipoDefault.Enabled = False
        Me.cmbEquipoDefault.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbEquipoDefault.FormattingEnabled = True
        Me.cmbEquipoDefault.Location = New System.Drawing.Point(420, 232)
        Me.cmbEquipoDefault.Name = "cmbEquipoDefault"
        Me.cmbEquipoDefault.Size = New System.Drawing.Size(261, 25)
        Me.cmbEquipoDefault.TabIndex = 479
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(19, 379)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel7.TabIndex = 478
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Restaurar valores por defecto"
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label273.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label273.Location = New System.Drawing.Point(214, 381)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(369, 15)
        Me.Label273.TabIndex = 477
        Me.Label273.Text = "NOTA: Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'ChkBiometricoNo
        '
        Me.ChkBiometricoNo.AutoSize = True
        Me.ChkBiometricoNo.Enabled = False
        Me.ChkBiometricoNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBiometricoNo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ChkBiometricoNo.Location = New System.Drawing.Point(30, 162)
        Me.ChkBiometricoNo.Name = "ChkBiometricoNo"
        Me.ChkBiometricoNo.Size = New System.Drawing.Size(308, 19)
        Me.ChkBiometricoNo.TabIndex = 418
        Me.ChkBiometricoNo.Text = "No solicitar Biometrico para funciones en este Equipo"
        Me.ChkBiometricoNo.UseVisualStyleBackColor = True
        '
        'ChkBiometroMesaReemplac
        '
        Me.ChkBiometroMesaReemplac.AutoSize = True
        Me.ChkBiometroMesaReemplac.Enabled = False
        Me.ChkBiometroMesaReemplac.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBiometroMesaReemplac.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ChkBiometroMesaReemplac.Location = New System.Drawing.Point(30, 187)
        Me.ChkBiometroMesaReemplac.Name = "ChkBiometroMesaReemplac"
        Me.ChkBiometroMesaReemplac.Size = New System.Drawing.Size(359, 19)
        Me.ChkBiometroMesaReemplac.TabIndex = 417
        Me.ChkBiometroMesaReemplac.Text = "No solicitar Biometrico para ingreso de Mesoneros  este Equipo"
        Me.ChkBiometroMesaReemplac.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Gray
        Me.Label103.Location = New System.Drawing.Point(17, 209)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(51, 17)
        Me.Label103.TabIndex = 416
        Me.Label103.Text = "Alertas"
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.Gray
        Me.Label272.Location = New System.Drawing.Point(17, 256)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(128, 17)
        Me.Label272.TabIndex = 415
        Me.Label272.Text = "Opciones en ventas"
        '
        'chkpreciof7
        '
        Me.chkpreciof7.AutoSize = True
        Me.chkpreciof7.Enabled = False
        Me.chkpreciof7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpreciof7.Location = New System.Drawing.Point(28, 320)
        Me.chkpreciof7.Name = "chkpreciof7"
        Me.chkpreciof7.Size = New System.Drawing.Size(251, 19)
        Me.chkpreciof7.TabIndex = 414
        Me.chkpreciof7.Text = "Permitir Cambiar Precios (F7) desde Ventas"
        Me.chkpreciof7.UseVisualStyleBackColor = True
        '
        'chkyesf2
        '
        Me.chkyesf2.AutoSize = True
        Me.chkyesf2.Checked = True
        Me.chkyesf2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkyesf2.Enabled = False
        Me.chkyesf2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkyesf2.Location = New System.Drawing.Point(28, 298)
        Me.chkyesf2.Name = "chkyesf2"
        Me.chkyesf2.Size = New System.Drawing.Size(276, 19)
        Me.chkyesf2.TabIndex = 413
        Me.chkyesf2.Text = "Permitir Seleccionar Cantidad (F2) desde Ventas"
        Me.chkyesf2.UseVisualStyleBackColor = True
        '
        'chkYesF4
        '
        Me.chkYesF4.AutoSize = True
        Me.chkYesF4.Checked = True
        Me.chkYesF4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYesF4.Enabled = False
        Me.chkYesF4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkYesF4.Location = New System.Drawing.Point(28, 276)
        Me.chkYesF4.Name = "chkYesF4"
        Me.chkYesF4.Size = New System.Drawing.Size(279, 19)
        Me.chkYesF4.TabIndex = 412
        Me.chkYesF4.Text = "Permitir Busqueda por Listado (F4) desde Ventas"
        Me.chkYesF4.UseVisualStyleBackColor = True
        '
        'chkmnotifica
        '
        Me.chkmnotifica.AutoSize = True
        Me.chkmnotifica.Enabled = False
        Me.chkmnotifica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmnotifica.Location = New System.Drawing.Point(30, 229)
        Me.chkmnotifica.Name = "chkmnotifica"
        Me.chkmnotifica.Size = New System.Drawing.Size(241, 19)
        Me.chkmnotifica.TabIndex = 398
        Me.chkmnotifica.Text = "Mostrar Notificaciones y Alertas al Iniciar"
        Me.chkmnotifica.UseVisualStyleBackColor = True
        '
        'Label204
        '
        Me.Label204.ForeColor = System.Drawing.Color.Firebrick
        Me.Label204.Location = New System.Drawing.Point(415, 135)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(333, 39)
        Me.Label204.TabIndex = 397
        Me.Label204.Text = "Para definir las areas y mesas pulse sobre el botón; ""Definir las areas"" en la pe" &
    "staña: ""Configuración Global - Restaurat - Apariencia del control de mesas"""
        '
        'txtarea
        '
        Me.txtarea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtarea.Enabled = False
        Me.txtarea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtarea.FormattingEnabled = True
        Me.txtarea.Location = New System.Drawing.Point(418, 69)
        Me.txtarea.Name = "txtarea"
        Me.txtarea.Size = New System.Drawing.Size(318, 25)
        Me.txtarea.TabIndex = 373
        '
        'Label304
        '
        Me.Label304.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label304.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label304.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label304.ForeColor = System.Drawing.Color.White
        Me.Label304.Location = New System.Drawing.Point(0, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(756, 20)
        Me.Label304.TabIndex = 371
        Me.Label304.Text = "Opciones de Configuración Local (Afecta Solo a este Equipo)"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Gray
        Me.Label180.Location = New System.Drawing.Point(19, 30)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(153, 17)
        Me.Label180.TabIndex = 351
        Me.Label180.Text = "Opciones de Protección"
        '
        'chkfacturaraqui
        '
        Me.chkfacturaraqui.AutoSize = True
        Me.chkfacturaraqui.Checked = True
        Me.chkfacturaraqui.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfacturaraqui.Enabled = False
        Me.chkfacturaraqui.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfacturaraqui.Location = New System.Drawing.Point(30, 72)
        Me.chkfacturaraqui.Name = "chkfacturaraqui"
        Me.chkfacturaraqui.Size = New System.Drawing.Size(115, 19)
        Me.chkfacturaraqui.TabIndex = 349
        Me.chkfacturaraqui.Text = "Permitir facturar "
        Me.chkfacturaraqui.UseVisualStyleBackColor = True
        '
        'chkstartday
        '
        Me.chkstartday.AutoSize = True
        Me.chkstartday.Checked = True
        Me.chkstartday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkstartday.Enabled = False
        Me.chkstartday.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkstartday.Location = New System.Drawing.Point(30, 50)
        Me.chkstartday.Name = "chkstartday"
        Me.chkstartday.Size = New System.Drawing.Size(181, 19)
        Me.chkstartday.TabIndex = 348
        Me.chkstartday.Text = "Permitir Finalizar o Iniciar día "
        Me.chkstartday.UseVisualStyleBackColor = True
        '
        'chknomasclave
        '
        Me.chknomasclave.AutoSize = True
        Me.chknomasclave.Enabled = False
        Me.chknomasclave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknomasclave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chknomasclave.Location = New System.Drawing.Point(30, 137)
        Me.chknomasclave.Name = "chknomasclave"
        Me.chknomasclave.Size = New System.Drawing.Size(303, 19)
        Me.chknomasclave.TabIndex = 324
        Me.chknomasclave.Text = "No solicitar contraseñas en este Equipo (Uso Seguro)"
        Me.chknomasclave.UseVisualStyleBackColor = True
        '
        'chkvacio3
        '
        Me.chkvacio3.AutoSize = True
        Me.chkvacio3.Enabled = False
        Me.chkvacio3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvacio3.Location = New System.Drawing.Point(250, 23)
        Me.chkvacio3.Name = "chkvacio3"
        Me.chkvacio3.Size = New System.Drawing.Size(45, 21)
        Me.chkvacio3.TabIndex = 316
        Me.chkvacio3.Text = "xxy"
        Me.chkvacio3.UseVisualStyleBackColor = True
        Me.chkvacio3.Visible = False
        '
        'ChkSelEmpresaStart
        '
        Me.ChkSelEmpresaStart.AutoSize = True
        Me.ChkSelEmpresaStart.Enabled = False
        Me.ChkSelEmpresaStart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSelEmpresaStart.Location = New System.Drawing.Point(30, 94)
        Me.ChkSelEmpresaStart.Name = "ChkSelEmpresaStart"
        Me.ChkSelEmpresaStart.Size = New System.Drawing.Size(181, 19)
        Me.ChkSelEmpresaStart.TabIndex = 297
        Me.ChkSelEmpresaStart.Text = "Seleccionar Empresa al Inicio "
        Me.ChkSelEmpresaStart.UseVisualStyleBackColor = True
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.TabControl5)
        Me.TabPage30.Controls.Add(Me.Label332)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(756, 440)
        Me.TabPage30.TabIndex = 3
        Me.TabPage30.Text = "Dispositivos"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage21)
        Me.TabControl5.Controls.Add(Me.TabPage22)
        Me.TabControl5.Controls.Add(Me.TabPage23)
        Me.TabControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl5.Enabled = False
        Me.TabControl5.Location = New System.Drawing.Point(3, 23)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(750, 414)
        Me.TabControl5.TabIndex = 321
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.GroupBox12)
        Me.TabPage21.Controls.Add(Me.Ghuella)
        Me.TabPage21.Controls.Add(Me.G4)
        Me.TabPage21.Controls.Add(Me.GrpVPPlainText)
        Me.TabPage21.Controls.Add(Me.G1)
        Me.TabPage21.Controls.Add(Me.G3)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(742, 388)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "Equipos Comunes"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.TxtfiscalIPAlterna)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.chkstarptoprinterAlterna)
        Me.GroupBox12.Controls.Add(Me.BtnFiscalPortAddAlterna)
        Me.GroupBox12.Controls.Add(Me.TxtpuertoprinterAlterna)
        Me.GroupBox12.Enabled = False
        Me.GroupBox12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 238)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(368, 116)
        Me.GroupBox12.TabIndex = 278
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Impresora Fiscal Secundaria"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(37, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 15)
        Me.Label23.TabIndex = 275
        Me.Label23.Text = "IP"
        '
        'TxtfiscalIPAlterna
        '
        Me.TxtfiscalIPAlterna.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIPAlterna.MaxLength = 100
        Me.TxtfiscalIPAlterna.Name = "TxtfiscalIPAlterna"
        Me.TxtfiscalIPAlterna.ReadOnly = True
        Me.TxtfiscalIPAlterna.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIPAlterna.TabIndex = 273
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(10, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 15)
        Me.Label25.TabIndex = 272
        Me.Label25.Text = "Puerto"
        '
        'chkstarptoprinterAlterna
        '
        Me.chkstarptoprinterAlterna.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinterAlterna.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinterAlterna.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinterAlterna.Name = "chkstarptoprinterAlterna"
        Me.chkstarptoprinterAlterna.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinterAlterna.TabIndex = 266
        Me.chkstarptoprinterAlterna.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinterAlterna.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAddAlterna
        '
        Me.BtnFiscalPortAddAlterna.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAddAlterna.Name = "BtnFiscalPortAddAlterna"
        Me.BtnFiscalPortAddAlterna.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAddAlterna.TabIndex = 265
        Me.BtnFiscalPortAddAlterna.Text = "..."
        Me.BtnFiscalPortAddAlterna.UseVisualStyleBackColor = True
        '
        'TxtpuertoprinterAlterna
        '
        Me.TxtpuertoprinterAlterna.Location = New System.Drawing.Point(61, 26)
        Me.TxtpuertoprinterAlterna.Name = "TxtpuertoprinterAlterna"
        Me.TxtpuertoprinterAlterna.ReadOnly = True
        Me.TxtpuertoprinterAlterna.Size = New System.Drawing.Size(70, 25)
        Me.TxtpuertoprinterAlterna.TabIndex = 264
        Me.TxtpuertoprinterAlterna.Text = "COM1"
        '
        'Ghuella
        '
        Me.Ghuella.Controls.Add(Me.Label270)
        Me.Ghuella.Controls.Add(Me.Label271)
        Me.Ghuella.Controls.Add(Me.CmbLectorHuellas)
        Me.Ghuella.Controls.Add(Me.Button26)
        Me.Ghuella.Controls.Add(Me.TextBox1)
        Me.Ghuella.Enabled = False
        Me.Ghuella.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ghuella.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ghuella.Location = New System.Drawing.Point(380, 6)
        Me.Ghuella.Name = "Ghuella"
        Me.Ghuella.Size = New System.Drawing.Size(169, 105)
        Me.Ghuella.TabIndex = 296
        Me.Ghuella.TabStop = False
        Me.Ghuella.Text = "Lector de Huellas"
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label270.ForeColor = System.Drawing.Color.DimGray
        Me.Label270.Location = New System.Drawing.Point(6, 21)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(49, 15)
        Me.Label270.TabIndex = 270
        Me.Label270.Text = "Modelo"
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label271.ForeColor = System.Drawing.Color.DimGray
        Me.Label271.Location = New System.Drawing.Point(6, 71)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(45, 15)
        Me.Label271.TabIndex = 269
        Me.Label271.Text = "Puerto"
        '
        'CmbLectorHuellas
        '
        Me.CmbLectorHuellas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLectorHuellas.FormattingEnabled = True
        Me.CmbLectorHuellas.Location = New System.Drawing.Point(11, 40)
        Me.CmbLectorHuellas.Name = "CmbLectorHuellas"
        Me.CmbLectorHuellas.Size = New System.Drawing.Size(153, 25)
        Me.CmbLectorHuellas.TabIndex = 266
        '
        'Button26
        '
        Me.Button26.Enabled = False
        Me.Button26.Location = New System.Drawing.Point(132, 66)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(32, 26)
        Me.Button26.TabIndex = 265
        Me.Button26.Text = "..."
        Me.Button26.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 67)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(71, 25)
        Me.TextBox1.TabIndex = 264
        Me.TextBox1.Text = "USB"
        '
        'G4
        '
        Me.G4.Controls.Add(Me.Label312)
        Me.G4.Controls.Add(Me.TxtfiscalIP)
        Me.G4.Controls.Add(Me.Label313)
        Me.G4.Controls.Add(Me.chkstarptoprinter)
        Me.G4.Controls.Add(Me.BtnFiscalPortAdd)
        Me.G4.Controls.Add(Me.Txtpuertoprinter)
        Me.G4.Enabled = False
        Me.G4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G4.Location = New System.Drawing.Point(6, 116)
        Me.G4.Name = "G4"
        Me.G4.Size = New System.Drawing.Size(368, 116)
        Me.G4.TabIndex = 277
        Me.G4.TabStop = False
        Me.G4.Text = "Impresora Fiscal Principal"
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label312.ForeColor = System.Drawing.Color.DimGray
        Me.Label312.Location = New System.Drawing.Point(37, 62)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(18, 15)
        Me.Label312.TabIndex = 275
        Me.Label312.Text = "IP"
        '
        'TxtfiscalIP
        '
        Me.TxtfiscalIP.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIP.MaxLength = 100
        Me.TxtfiscalIP.Name = "TxtfiscalIP"
        Me.TxtfiscalIP.ReadOnly = True
        Me.TxtfiscalIP.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIP.TabIndex = 273
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label313.ForeColor = System.Drawing.Color.DimGray
        Me.Label313.Location = New System.Drawing.Point(10, 31)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(45, 15)
        Me.Label313.TabIndex = 272
        Me.Label313.Text = "Puerto"
        '
        'chkstarptoprinter
        '
        Me.chkstarptoprinter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinter.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinter.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinter.Name = "chkstarptoprinter"
        Me.chkstarptoprinter.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinter.TabIndex = 266
        Me.chkstarptoprinter.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinter.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAdd
        '
        Me.BtnFiscalPortAdd.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAdd.Name = "BtnFiscalPortAdd"
        Me.BtnFiscalPortAdd.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAdd.TabIndex = 265
        Me.BtnFiscalPortAdd.Text = "..."
        Me.BtnFiscalPortAdd.UseVisualStyleBackColor = True
        '
        'Txtpuertoprinter
        '
        Me.Txtpuertoprinter.Location = New System.Drawing.Point(61, 26)
        Me.Txtpuertoprinter.Name = "Txtpuertoprinter"
        Me.Txtpuertoprinter.ReadOnly = True
        Me.Txtpuertoprinter.Size = New System.Drawing.Size(70, 25)
        Me.Txtpuertoprinter.TabIndex = 264
        Me.Txtpuertoprinter.Text = "COM1"
        '
        'GrpVPPlainText
        '
        Me.GrpVPPlainText.Controls.Add(Me.BtnTestVPplain)
        Me.GrpVPPlainText.Controls.Add(Me.Label267)
        Me.GrpVPPlainText.Controls.Add(Me.CmbPlantextVP)
        Me.GrpVPPlainText.Controls.Add(Me.Label268)
        Me.GrpVPPlainText.Enabled = False
        Me.GrpVPPlainText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpVPPlainText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrpVPPlainText.Location = New System.Drawing.Point(555, 7)
        Me.GrpVPPlainText.Name = "GrpVPPlainText"
        Me.GrpVPPlainText.Size = New System.Drawing.Size(161, 226)
        Me.GrpVPPlainText.TabIndex = 295
        Me.GrpVPPlainText.TabStop = False
        Me.GrpVPPlainText.Text = "Verificadores de Precios desde Archivos"
        '
        'BtnTestVPplain
        '
        Me.BtnTestVPplain.Location = New System.Drawing.Point(16, 114)
        Me.BtnTestVPplain.Name = "BtnTestVPplain"
        Me.BtnTestVPplain.Size = New System.Drawing.Size(128, 27)
        Me.BtnTestVPplain.TabIndex = 296
        Me.BtnTestVPplain.Text = "Probar"
        Me.BtnTestVPplain.UseVisualStyleBackColor = True
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label267.ForeColor = System.Drawing.Color.DimGray
        Me.Label267.Location = New System.Drawing.Point(13, 65)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(49, 15)
        Me.Label267.TabIndex = 295
        Me.Label267.Text = "Modelo"
        '
        'CmbPlantextVP
        '
        Me.CmbPlantextVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPlantextVP.FormattingEnabled = True
        Me.CmbPlantextVP.Location = New System.Drawing.Point(16, 83)
        Me.CmbPlantextVP.Name = "CmbPlantextVP"
        Me.CmbPlantextVP.Size = New System.Drawing.Size(128, 25)
        Me.CmbPlantextVP.TabIndex = 294
        '
        'Label268
        '
        Me.Label268.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label268.Location = New System.Drawing.Point(13, 153)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(142, 52)
        Me.Label268.TabIndex = 293
        Me.Label268.Text = "Crea un archivo txt/xml para ser leido por el verificador"
        '
        'G1
        '
        Me.G1.Controls.Add(Me.Label21)
        Me.G1.Controls.Add(Me.cmbgavetamodelo)
        Me.G1.Controls.Add(Me.Label22)
        Me.G1.Controls.Add(Me.Button1)
        Me.G1.Controls.Add(Me.txtpuertogaveta)
        Me.G1.Enabled = False
        Me.G1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G1.Location = New System.Drawing.Point(6, 6)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(179, 104)
        Me.G1.TabIndex = 266
        Me.G1.TabStop = False
        Me.G1.Text = "Gaveta de Dinero"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(9, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 15)
        Me.Label21.TabIndex = 268
        Me.Label21.Text = "Modelo"
        '
        'cmbgavetamodelo
        '
        Me.cmbgavetamodelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgavetamodelo.FormattingEnabled = True
        Me.cmbgavetamodelo.Location = New System.Drawing.Point(11, 40)
        Me.cmbgavetamodelo.Name = "cmbgavetamodelo"
        Me.cmbgavetamodelo.Size = New System.Drawing.Size(153, 25)
        Me.cmbgavetamodelo.TabIndex = 267
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(9, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 15)
        Me.Label22.TabIndex = 263
        Me.Label22.Text = "Puerto"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(132, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 27)
        Me.Button1.TabIndex = 265
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtpuertogaveta
        '
        Me.txtpuertogaveta.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertogaveta.Name = "txtpuertogaveta"
        Me.txtpuertogaveta.ReadOnly = True
        Me.txtpuertogaveta.Size = New System.Drawing.Size(71, 25)
        Me.txtpuertogaveta.TabIndex = 264
        Me.txtpuertogaveta.Text = "COM3"
        '
        'G3
        '
        Me.G3.Controls.Add(Me.Label87)
        Me.G3.Controls.Add(Me.cmbdisplay)
        Me.G3.Controls.Add(Me.Label88)
        Me.G3.Controls.Add(Me.Button2)
        Me.G3.Controls.Add(Me.txtpuertodisplay)
        Me.G3.Enabled = False
        Me.G3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G3.Location = New System.Drawing.Point(197, 6)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(179, 105)
        Me.G3.TabIndex = 267
        Me.G3.TabStop = False
        Me.G3.Text = "Display"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label87.ForeColor = System.Drawing.Color.DimGray
        Me.Label87.Location = New System.Drawing.Point(9, 21)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(49, 15)
        Me.Label87.TabIndex = 273
        Me.Label87.Text = "Modelo"
        '
        'cmbdisplay
        '
        Me.cmbdisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdisplay.FormattingEnabled = True
        Me.cmbdisplay.Location = New System.Drawing.Point(11, 39)
        Me.cmbdisplay.Name = "cmbdisplay"
        Me.cmbdisplay.Size = New System.Drawing.Size(153, 25)
        Me.cmbdisplay.TabIndex = 272
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label88.ForeColor = System.Drawing.Color.DimGray
        Me.Label88.Location = New System.Drawing.Point(9, 71)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(45, 15)
        Me.Label88.TabIndex = 269
        Me.Label88.Text = "Puerto"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(132, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 27)
        Me.Button2.TabIndex = 265
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtpuertodisplay
        '
        Me.txtpuertodisplay.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertodisplay.Name = "txtpuertodisplay"
        Me.txtpuertodisplay.ReadOnly = True
        Me.txtpuertodisplay.Size = New System.Drawing.Size(70, 25)
        Me.txtpuertodisplay.TabIndex = 264
        Me.txtpuertodisplay.Text = "COM2"
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.g10)
        Me.TabPage22.Controls.Add(Me.G2)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(742, 388)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "Balanzas"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'g10
        '
        Me.g10.Controls.Add(Me.lblRutaPlu)
        Me.g10.Controls.Add(Me.Label318)
        Me.g10.Controls.Add(Me.Label319)
        Me.g10.Controls.Add(Me.Button3)
        Me.g10.Controls.Add(Me.PictureBox1)
        Me.g10.Controls.Add(Me.Label292)
        Me.g10.Controls.Add(Me.Label89)
        Me.g10.Controls.Add(Me.Label90)
        Me.g10.Controls.Add(Me.Label91)
        Me.g10.Controls.Add(Me.NuAutoBalanzaC)
        Me.g10.Controls.Add(Me.ChkLecturaCPeso)
        Me.g10.Controls.Add(Me.Label96)
        Me.g10.Controls.Add(Me.chkpesoint)
        Me.g10.Controls.Add(Me.Label97)
        Me.g10.Controls.Add(Me.Button8)
        Me.g10.Controls.Add(Me.Label176)
        Me.g10.Controls.Add(Me.nhasta)
        Me.g10.Controls.Add(Me.Label177)
        Me.g10.Controls.Add(Me.cHasta)
        Me.g10.Controls.Add(Me.Label178)
        Me.g10.Controls.Add(Me.ndesde)
        Me.g10.Controls.Add(Me.Label179)
        Me.g10.Controls.Add(Me.Label290)
        Me.g10.Controls.Add(Me.cdesde)
        Me.g10.Controls.Add(Me.Label291)
        Me.g10.Enabled = False
        Me.g10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.g10.Location = New System.Drawing.Point(191, 6)
        Me.g10.Name = "g10"
        Me.g10.Size = New System.Drawing.Size(525, 376)
        Me.g10.TabIndex = 272
        Me.g10.TabStop = False
        Me.g10.Text = "Balanzas de Etiquetas con Codigo y Peso Integrado"
        '
        'lblRutaPlu
        '
        Me.lblRutaPlu.AutoSize = True
        Me.lblRutaPlu.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblRutaPlu.ForeColor = System.Drawing.Color.Navy
        Me.lblRutaPlu.Location = New System.Drawing.Point(27, 311)
        Me.lblRutaPlu.Name = "lblRutaPlu"
        Me.lblRutaPlu.Size = New System.Drawing.Size(221, 13)
        Me.lblRutaPlu.TabIndex = 333
        Me.lblRutaPlu.Text = "Ruta de Archivo de PLU a subir a Balanzas"
        '
        'Label318
        '
        Me.Label318.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label318.Location = New System.Drawing.Point(22, 328)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(499, 47)
        Me.Label318.TabIndex = 330
        Me.Label318.Text = "Algunos modelos de balanzas permiten determinar un acrhvo con todos los PLU en un" &
    "a Ruta determinada para subir a la balanza"
        Me.Label318.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.ForeColor = System.Drawing.Color.Gray
        Me.Label319.Location = New System.Drawing.Point(84, 282)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(267, 17)
        Me.Label319.TabIndex = 332
        Me.Label319.Text = "Ruta de Archivo de PLU a subir a Balanzas"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(23, 277)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 27)
        Me.Button3.TabIndex = 331
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(310, 143)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 119)
        Me.PictureBox1.TabIndex = 325
        Me.PictureBox1.TabStop = False
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label292.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label292.Location = New System.Drawing.Point(118, 28)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(371, 13)
        Me.Label292.TabIndex = 326
        Me.Label292.Text = "Valido solo para Ticket de Balanzas digitales Integrados (codigo - Peso)"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Maroon
        Me.Label89.ForeColor = System.Drawing.Color.Maroon
        Me.Label89.Location = New System.Drawing.Point(176, 65)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(4, 52)
        Me.Label89.TabIndex = 324
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Maroon
        Me.Label90.ForeColor = System.Drawing.Color.Maroon
        Me.Label90.Location = New System.Drawing.Point(25, 65)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(4, 52)
        Me.Label90.TabIndex = 323
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(81, 237)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(209, 39)
        Me.Label91.TabIndex = 322
        Me.Label91.Text = "Activa la función de lectura de ticket directa cuando comience con estos digitos"
        '
        'NuAutoBalanzaC
        '
        Me.NuAutoBalanzaC.Location = New System.Drawing.Point(23, 237)
        Me.NuAutoBalanzaC.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NuAutoBalanzaC.Name = "NuAutoBalanzaC"
        Me.NuAutoBalanzaC.Size = New System.Drawing.Size(51, 25)
        Me.NuAutoBalanzaC.TabIndex = 321
        Me.NuAutoBalanzaC.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChkLecturaCPeso
        '
        Me.ChkLecturaCPeso.AutoSize = True
        Me.ChkLecturaCPeso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLecturaCPeso.ForeColor = System.Drawing.Color.Black
        Me.ChkLecturaCPeso.Location = New System.Drawing.Point(23, 210)
        Me.ChkLecturaCPeso.Name = "ChkLecturaCPeso"
        Me.ChkLecturaCPeso.Size = New System.Drawing.Size(203, 21)
        Me.ChkLecturaCPeso.TabIndex = 320
        Me.ChkLecturaCPeso.Text = "Lectura por primeros digitos"
        Me.ChkLecturaCPeso.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Location = New System.Drawing.Point(20, 172)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(160, 35)
        Me.Label96.TabIndex = 294
        Me.Label96.Text = "Valido solo para Balanzas que manejan PLU Inlcuidos"
        '
        'chkpesoint
        '
        Me.chkpesoint.AutoSize = True
        Me.chkpesoint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpesoint.ForeColor = System.Drawing.Color.Black
        Me.chkpesoint.Location = New System.Drawing.Point(23, 24)
        Me.chkpesoint.Name = "chkpesoint"
        Me.chkpesoint.Size = New System.Drawing.Size(70, 21)
        Me.chkpesoint.TabIndex = 300
        Me.chkpesoint.Text = "Activar"
        Me.chkpesoint.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(20, 123)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(109, 17)
        Me.Label97.TabIndex = 267
        Me.Label97.Text = "Acceder al Panel"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(23, 142)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(133, 27)
        Me.Button8.TabIndex = 265
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(243, 98)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(65, 13)
        Me.Label176.TabIndex = 298
        Me.Label176.Text = "Max. Digitos"
        '
        'nhasta
        '
        Me.nhasta.Location = New System.Drawing.Point(186, 92)
        Me.nhasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nhasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhasta.Name = "nhasta"
        Me.nhasta.Size = New System.Drawing.Size(51, 25)
        Me.nhasta.TabIndex = 297
        Me.nhasta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(92, 99)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(65, 13)
        Me.Label177.TabIndex = 296
        Me.Label177.Text = "Max. Digitos"
        '
        'cHasta
        '
        Me.cHasta.Location = New System.Drawing.Point(35, 92)
        Me.cHasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cHasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cHasta.Name = "cHasta"
        Me.cHasta.Size = New System.Drawing.Size(51, 25)
        Me.cHasta.TabIndex = 295
        Me.cHasta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(243, 73)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(47, 13)
        Me.Label178.TabIndex = 273
        Me.Label178.Text = "Inicia en"
        '
        'ndesde
        '
        Me.ndesde.Location = New System.Drawing.Point(186, 68)
        Me.ndesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ndesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndesde.Name = "ndesde"
        Me.ndesde.Size = New System.Drawing.Size(51, 25)
        Me.ndesde.TabIndex = 272
        Me.ndesde.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.ForeColor = System.Drawing.Color.Gray
        Me.Label179.Location = New System.Drawing.Point(171, 48)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(178, 17)
        Me.Label179.TabIndex = 271
        Me.Label179.Text = "Tamaño de Peso (Cantidad)"
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label290.Location = New System.Drawing.Point(92, 73)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(47, 13)
        Me.Label290.TabIndex = 270
        Me.Label290.Text = "Inicia en"
        '
        'cdesde
        '
        Me.cdesde.Location = New System.Drawing.Point(35, 65)
        Me.cdesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cdesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cdesde.Name = "cdesde"
        Me.cdesde.Size = New System.Drawing.Size(51, 25)
        Me.cdesde.TabIndex = 268
        Me.cdesde.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.ForeColor = System.Drawing.Color.Gray
        Me.Label291.Location = New System.Drawing.Point(20, 48)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(124, 17)
        Me.Label291.TabIndex = 267
        Me.Label291.Text = "Tamaño de Código"
        '
        'G2
        '
        Me.G2.Controls.Add(Me.Label24)
        Me.G2.Controls.Add(Me.Label242)
        Me.G2.Controls.Add(Me.cmbbalanzadigital)
        Me.G2.Controls.Add(Me.Button4)
        Me.G2.Controls.Add(Me.txtpuertobalanza)
        Me.G2.Enabled = False
        Me.G2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G2.Location = New System.Drawing.Point(6, 6)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(179, 376)
        Me.G2.TabIndex = 269
        Me.G2.TabStop = False
        Me.G2.Text = "Balanza Digital"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(6, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 15)
        Me.Label24.TabIndex = 270
        Me.Label24.Text = "Modelo"
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label242.ForeColor = System.Drawing.Color.DimGray
        Me.Label242.Location = New System.Drawing.Point(6, 71)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(45, 15)
        Me.Label242.TabIndex = 269
        Me.Label242.Text = "Puerto"
        '
        'cmbbalanzadigital
        '
        Me.cmbbalanzadigital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbalanzadigital.FormattingEnabled = True
        Me.cmbbalanzadigital.Location = New System.Drawing.Point(11, 40)
        Me.cmbbalanzadigital.Name = "cmbbalanzadigital"
        Me.cmbbalanzadigital.Size = New System.Drawing.Size(153, 25)
        Me.cmbbalanzadigital.TabIndex = 266
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(132, 66)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 26)
        Me.Button4.TabIndex = 265
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtpuertobalanza
        '
        Me.txtpuertobalanza.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertobalanza.Name = "txtpuertobalanza"
        Me.txtpuertobalanza.ReadOnly = True
        Me.txtpuertobalanza.Size = New System.Drawing.Size(71, 25)
        Me.txtpuertobalanza.TabIndex = 264
        Me.txtpuertobalanza.Text = "COM4"
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.gticket)
        Me.TabPage23.Controls.Add(Me.gtiketQR)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(742, 388)
        Me.TabPage23.TabIndex = 2
        Me.TabPage23.Text = "Tickets"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'gticket
        '
        Me.gticket.Controls.Add(Me.Label246)
        Me.gticket.Controls.Add(Me.NuAutodesgloseB)
        Me.gticket.Controls.Add(Me.ChkLecturaBPesoDesglose)
        Me.gticket.Controls.Add(Me.LblTpassRut)
        Me.gticket.Controls.Add(Me.LBlTdatabase)
        Me.gticket.Controls.Add(Me.LblTserver)
        Me.gticket.Controls.Add(Me.LbldataserverTicket)
        Me.gticket.Controls.Add(Me.Label245)
        Me.gticket.Controls.Add(Me.BtnConfig)
        Me.gticket.Controls.Add(Me.Label243)
        Me.gticket.Controls.Add(Me.Label244)
        Me.gticket.Controls.Add(Me.chkdesglosa)
        Me.gticket.Enabled = False
        Me.gticket.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gticket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gticket.Location = New System.Drawing.Point(6, 8)
        Me.gticket.Name = "gticket"
        Me.gticket.Size = New System.Drawing.Size(248, 344)
        Me.gticket.TabIndex = 322
        Me.gticket.TabStop = False
        Me.gticket.Text = "Ticket Desglosado"
        '
        'Label246
        '
        Me.Label246.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label246.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label246.Location = New System.Drawing.Point(79, 248)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(169, 24)
        Me.Label246.TabIndex = 320
        Me.Label246.Text = "Activa la función de lectura de ticket cuando comience con estos digitos"
        '
        'NuAutodesgloseB
        '
        Me.NuAutodesgloseB.Location = New System.Drawing.Point(22, 247)
        Me.NuAutodesgloseB.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NuAutodesgloseB.Name = "NuAutodesgloseB"
        Me.NuAutodesgloseB.Size = New System.Drawing.Size(51, 25)
        Me.NuAutodesgloseB.TabIndex = 319
        Me.NuAutodesgloseB.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChkLecturaBPesoDesglose
        '
        Me.ChkLecturaBPesoDesglose.AutoSize = True
        Me.ChkLecturaBPesoDesglose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLecturaBPesoDesglose.ForeColor = System.Drawing.Color.Black
        Me.ChkLecturaBPesoDesglose.Location = New System.Drawing.Point(22, 220)
        Me.ChkLecturaBPesoDesglose.Name = "ChkLecturaBPesoDesglose"
        Me.ChkLecturaBPesoDesglose.Size = New System.Drawing.Size(203, 21)
        Me.ChkLecturaBPesoDesglose.TabIndex = 318
        Me.ChkLecturaBPesoDesglose.Text = "Lectura por primeros digitos"
        Me.ChkLecturaBPesoDesglose.UseVisualStyleBackColor = True
        '
        'LblTpassRut
        '
        Me.LblTpassRut.AutoSize = True
        Me.LblTpassRut.ForeColor = System.Drawing.Color.Maroon
        Me.LblTpassRut.Location = New System.Drawing.Point(168, 193)
        Me.LblTpassRut.Name = "LblTpassRut"
        Me.LblTpassRut.Size = New System.Drawing.Size(36, 17)
        Me.LblTpassRut.TabIndex = 317
        Me.LblTpassRut.Text = "1232"
        Me.LblTpassRut.Visible = False
        '
        'LBlTdatabase
        '
        Me.LBlTdatabase.AutoSize = True
        Me.LBlTdatabase.ForeColor = System.Drawing.Color.Maroon
        Me.LBlTdatabase.Location = New System.Drawing.Point(168, 176)
        Me.LBlTdatabase.Name = "LBlTdatabase"
        Me.LBlTdatabase.Size = New System.Drawing.Size(75, 17)
        Me.LBlTdatabase.TabIndex = 316
        Me.LBlTdatabase.Text = "Cas_Report"
        Me.LBlTdatabase.Visible = False
        '
        'LblTserver
        '
        Me.LblTserver.AutoSize = True
        Me.LblTserver.ForeColor = System.Drawing.Color.Maroon
        Me.LblTserver.Location = New System.Drawing.Point(168, 159)
        Me.LblTserver.Name = "LblTserver"
        Me.LblTserver.Size = New System.Drawing.Size(54, 17)
        Me.LblTserver.TabIndex = 314
        Me.LblTserver.Text = "Default"
        Me.LblTserver.Visible = False
        '
        'LbldataserverTicket
        '
        Me.LbldataserverTicket.AutoSize = True
        Me.LbldataserverTicket.ForeColor = System.Drawing.Color.Maroon
        Me.LbldataserverTicket.Location = New System.Drawing.Point(18, 65)
        Me.LbldataserverTicket.Name = "LbldataserverTicket"
        Me.LbldataserverTicket.Size = New System.Drawing.Size(89, 17)
        Me.LbldataserverTicket.TabIndex = 313
        Me.LbldataserverTicket.Text = "Sin Conexión"
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Location = New System.Drawing.Point(18, 159)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(74, 17)
        Me.Label245.TabIndex = 302
        Me.Label245.Text = "Configurar"
        '
        'BtnConfig
        '
        Me.BtnConfig.Location = New System.Drawing.Point(20, 179)
        Me.BtnConfig.Name = "BtnConfig"
        Me.BtnConfig.Size = New System.Drawing.Size(133, 27)
        Me.BtnConfig.TabIndex = 301
        Me.BtnConfig.Text = "..."
        Me.BtnConfig.UseVisualStyleBackColor = True
        '
        'Label243
        '
        Me.Label243.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label243.Location = New System.Drawing.Point(18, 93)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(146, 62)
        Me.Label243.TabIndex = 297
        Me.Label243.Text = "Valido solo para Balanzas que generan un Ticket desglosado en base de datos"
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Location = New System.Drawing.Point(17, 43)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(119, 17)
        Me.Label244.TabIndex = 267
        Me.Label244.Text = "Datos de Servidor"
        '
        'chkdesglosa
        '
        Me.chkdesglosa.AutoSize = True
        Me.chkdesglosa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdesglosa.ForeColor = System.Drawing.Color.Black
        Me.chkdesglosa.Location = New System.Drawing.Point(20, 22)
        Me.chkdesglosa.Name = "chkdesglosa"
        Me.chkdesglosa.Size = New System.Drawing.Size(70, 21)
        Me.chkdesglosa.TabIndex = 262
        Me.chkdesglosa.Text = "Activar"
        Me.chkdesglosa.UseVisualStyleBackColor = True
        '
        'gtiketQR
        '
        Me.gtiketQR.Controls.Add(Me.Label320)
        Me.gtiketQR.Controls.Add(Me.Label321)
        Me.gtiketQR.Controls.Add(Me.cmbCharacLineBal)
        Me.gtiketQR.Controls.Add(Me.Label247)
        Me.gtiketQR.Controls.Add(Me.Label248)
        Me.gtiketQR.Controls.Add(Me.Label249)
        Me.gtiketQR.Controls.Add(Me.chkactivarqr)
        Me.gtiketQR.Controls.Add(Me.Label250)
        Me.gtiketQR.Controls.Add(Me.nhasta1)
        Me.gtiketQR.Controls.Add(Me.Label251)
        Me.gtiketQR.Controls.Add(Me.chasta1)
        Me.gtiketQR.Controls.Add(Me.Label252)
        Me.gtiketQR.Controls.Add(Me.ndesde1)
        Me.gtiketQR.Controls.Add(Me.Label293)
        Me.gtiketQR.Controls.Add(Me.Label294)
        Me.gtiketQR.Controls.Add(Me.cdesde1)
        Me.gtiketQR.Controls.Add(Me.Label295)
        Me.gtiketQR.Controls.Add(Me.Label296)
        Me.gtiketQR.Enabled = False
        Me.gtiketQR.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtiketQR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gtiketQR.Location = New System.Drawing.Point(260, 8)
        Me.gtiketQR.Name = "gtiketQR"
        Me.gtiketQR.Size = New System.Drawing.Size(438, 344)
        Me.gtiketQR.TabIndex = 323
        Me.gtiketQR.TabStop = False
        Me.gtiketQR.Text = "Ticket Inteligente QR"
        '
        'Label320
        '
        Me.Label320.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label320.Location = New System.Drawing.Point(16, 269)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(396, 40)
        Me.Label320.TabIndex = 332
        Me.Label320.Text = "Para diferenciar cada linea se determina un Separador, por lo general es Enter, s" &
    "in embargo puede definirse otro caracter."
        Me.Label320.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label321
        '
        Me.Label321.AutoSize = True
        Me.Label321.ForeColor = System.Drawing.Color.Gray
        Me.Label321.Location = New System.Drawing.Point(119, 244)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(263, 17)
        Me.Label321.TabIndex = 333
        Me.Label321.Text = "Caracter de Avance de Linea en Ticket QR"
        '
        'cmbCharacLineBal
        '
        Me.cmbCharacLineBal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCharacLineBal.FormattingEnabled = True
        Me.cmbCharacLineBal.Location = New System.Drawing.Point(19, 241)
        Me.cmbCharacLineBal.Name = "cmbCharacLineBal"
        Me.cmbCharacLineBal.Size = New System.Drawing.Size(94, 25)
        Me.cmbCharacLineBal.TabIndex = 331
        '
        'Label247
        '
        Me.Label247.BackColor = System.Drawing.Color.Maroon
        Me.Label247.ForeColor = System.Drawing.Color.Maroon
        Me.Label247.Location = New System.Drawing.Point(179, 93)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(4, 52)
        Me.Label247.TabIndex = 314
        '
        'Label248
        '
        Me.Label248.BackColor = System.Drawing.Color.Maroon
        Me.Label248.ForeColor = System.Drawing.Color.Maroon
        Me.Label248.Location = New System.Drawing.Point(28, 93)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(4, 52)
        Me.Label248.TabIndex = 313
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.ForeColor = System.Drawing.Color.Maroon
        Me.Label249.Location = New System.Drawing.Point(16, 48)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(285, 17)
        Me.Label249.TabIndex = 312
        Me.Label249.Text = "Configuración por Linea (Omitiendo Totales)"
        '
        'chkactivarqr
        '
        Me.chkactivarqr.AutoSize = True
        Me.chkactivarqr.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactivarqr.ForeColor = System.Drawing.Color.Black
        Me.chkactivarqr.Location = New System.Drawing.Point(19, 24)
        Me.chkactivarqr.Name = "chkactivarqr"
        Me.chkactivarqr.Size = New System.Drawing.Size(70, 21)
        Me.chkactivarqr.TabIndex = 311
        Me.chkactivarqr.Text = "Activar"
        Me.chkactivarqr.UseVisualStyleBackColor = True
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(246, 126)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(65, 13)
        Me.Label250.TabIndex = 310
        Me.Label250.Text = "Max. Digitos"
        '
        'nhasta1
        '
        Me.nhasta1.Location = New System.Drawing.Point(189, 120)
        Me.nhasta1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nhasta1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhasta1.Name = "nhasta1"
        Me.nhasta1.Size = New System.Drawing.Size(51, 25)
        Me.nhasta1.TabIndex = 309
        Me.nhasta1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.Location = New System.Drawing.Point(95, 127)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(65, 13)
        Me.Label251.TabIndex = 308
        Me.Label251.Text = "Max. Digitos"
        '
        'chasta1
        '
        Me.chasta1.Location = New System.Drawing.Point(38, 120)
        Me.chasta1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.chasta1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.chasta1.Name = "chasta1"
        Me.chasta1.Size = New System.Drawing.Size(51, 25)
        Me.chasta1.TabIndex = 307
        Me.chasta1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.Location = New System.Drawing.Point(246, 101)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(47, 13)
        Me.Label252.TabIndex = 306
        Me.Label252.Text = "Inicia en"
        '
        'ndesde1
        '
        Me.ndesde1.Location = New System.Drawing.Point(189, 96)
        Me.ndesde1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ndesde1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndesde1.Name = "ndesde1"
        Me.ndesde1.Size = New System.Drawing.Size(51, 25)
        Me.ndesde1.TabIndex = 305
        Me.ndesde1.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.ForeColor = System.Drawing.Color.Gray
        Me.Label293.Location = New System.Drawing.Point(179, 72)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(178, 17)
        Me.Label293.TabIndex = 304
        Me.Label293.Text = "Tamaño de Peso (Cantidad)"
        '
        'Label294
        '
        Me.Label294.AutoSize = True
    End Sub

End Class

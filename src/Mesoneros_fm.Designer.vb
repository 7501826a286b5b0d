<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mesoneros
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mesoneros))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagarComisionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalizarPeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagarComisiónAcumuladaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearTarjetaDeAccesoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TxtID = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chklider = New System.Windows.Forms.CheckBox()
        Me.gpb2 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nu4 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nu3 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.gpb1 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nu2 = New System.Windows.Forms.NumericUpDown()
        Me.nu1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblcomision = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblonce = New System.Windows.Forms.Label()
        Me.lbldoce = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblfecha1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnunuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlKill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCapturarHuella = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfechahoy = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblfecha2 = New System.Windows.Forms.Label()
        Me.lblcatorce = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblcomision2 = New System.Windows.Forms.Label()
        Me.lbltrece = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.txtacces = New System.Windows.Forms.TextBox()
        Me.txtarea = New System.Windows.Forms.TextBox()
        Me.txtpr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtvendedor = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.LblTitular = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ltot5 = New System.Windows.Forms.Label()
        Me.Ltot3 = New System.Windows.Forms.Label()
        Me.Ltot2 = New System.Windows.Forms.Label()
        Me.lb5 = New System.Windows.Forms.Label()
        Me.lb3 = New System.Windows.Forms.Label()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.Ltot1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gpb2.SuspendLayout()
        CType(Me.nu4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpb1.SuspendLayout()
        CType(Me.nu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.PagarComisionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(723, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'PagarComisionesToolStripMenuItem
        '
        Me.PagarComisionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinalizarPeriodoToolStripMenuItem, Me.PagarComisiónAcumuladaToolStripMenuItem, Me.CrearTarjetaDeAccesoToolStripMenuItem})
        Me.PagarComisionesToolStripMenuItem.Name = "PagarComisionesToolStripMenuItem"
        Me.PagarComisionesToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.PagarComisionesToolStripMenuItem.Text = "A&cciones"
        '
        'FinalizarPeriodoToolStripMenuItem
        '
        Me.FinalizarPeriodoToolStripMenuItem.Name = "FinalizarPeriodoToolStripMenuItem"
        Me.FinalizarPeriodoToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.FinalizarPeriodoToolStripMenuItem.Text = "&Eliminar Total Acumulado (Mesonero Actual)"
        '
        'PagarComisiónAcumuladaToolStripMenuItem
        '
        Me.PagarComisiónAcumuladaToolStripMenuItem.Name = "PagarComisiónAcumuladaToolStripMenuItem"
        Me.PagarComisiónAcumuladaToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.PagarComisiónAcumuladaToolStripMenuItem.Text = "&Pagar Total Acumulado (Mesonero Actual)"
        '
        'CrearTarjetaDeAccesoToolStripMenuItem
        '
        Me.CrearTarjetaDeAccesoToolStripMenuItem.Name = "CrearTarjetaDeAccesoToolStripMenuItem"
        Me.CrearTarjetaDeAccesoToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.CrearTarjetaDeAccesoToolStripMenuItem.Text = "&Crear Tarjeta de acceso"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(723, 481)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(715, 451)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.db1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(709, 445)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 3)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(703, 375)
        Me.db1.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TxtID)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.chklider)
        Me.TabPage2.Controls.Add(Me.gpb2)
        Me.TabPage2.Controls.Add(Me.gpb1)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtrif)
        Me.TabPage2.Controls.Add(Me.txtacces)
        Me.TabPage2.Controls.Add(Me.txtarea)
        Me.TabPage2.Controls.Add(Me.txtpr)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtvendedor)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(715, 451)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles Especificos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TxtID
        '
        Me.TxtID.AutoSize = True
        Me.TxtID.BackColor = System.Drawing.Color.Transparent
        Me.TxtID.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtID.ForeColor = System.Drawing.Color.Gray
        Me.TxtID.Location = New System.Drawing.Point(257, 55)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Size = New System.Drawing.Size(15, 17)
        Me.TxtID.TabIndex = 118
        Me.TxtID.Text = "0"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(532, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 29)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "Sin restricciones de ingreso en Mesas o Barras"
        '
        'chklider
        '
        Me.chklider.AutoSize = True
        Me.chklider.Enabled = False
        Me.chklider.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklider.Location = New System.Drawing.Point(535, 149)
        Me.chklider.Name = "chklider"
        Me.chklider.Size = New System.Drawing.Size(140, 21)
        Me.chklider.TabIndex = 116
        Me.chklider.Text = "Privilegio de Lider"
        Me.chklider.UseVisualStyleBackColor = True
        '
        'gpb2
        '
        Me.gpb2.Controls.Add(Me.Label23)
        Me.gpb2.Controls.Add(Me.nu4)
        Me.gpb2.Controls.Add(Me.Label33)
        Me.gpb2.Controls.Add(Me.Label34)
        Me.gpb2.Controls.Add(Me.nu3)
        Me.gpb2.Controls.Add(Me.Label35)
        Me.gpb2.Location = New System.Drawing.Point(364, 204)
        Me.gpb2.Name = "gpb2"
        Me.gpb2.Size = New System.Drawing.Size(338, 84)
        Me.gpb2.TabIndex = 115
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(6, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(210, 17)
        Me.Label23.TabIndex = 111
        Me.Label23.Text = "Si esta en 0 puede entrar a todas"
        '
        'nu4
        '
        Me.nu4.Location = New System.Drawing.Point(277, 27)
        Me.nu4.Maximum = New Decimal(New Integer() {130, 0, 0, 0})
        Me.nu4.Name = "nu4"
        Me.nu4.Size = New System.Drawing.Size(51, 25)
        Me.nu4.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(6, 29)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(159, 17)
        Me.Label33.TabIndex = 113
        Me.Label33.Text = "Ingresar en Barras desde"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(230, 29)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 17)
        Me.Label34.TabIndex = 110
        Me.Label34.Text = "Hasta"
        '
        'nu3
        '
        Me.nu3.Location = New System.Drawing.Point(171, 27)
        Me.nu3.Maximum = New Decimal(New Integer() {130, 0, 0, 0})
        Me.nu3.Name = "nu3"
        Me.nu3.Size = New System.Drawing.Size(51, 25)
        Me.nu3.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(2, 7)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(200, 17)
        Me.Label35.TabIndex = 112
        Me.Label35.Text = "Accesos garantizados en Barras"
        '
        'gpb1
        '
        Me.gpb1.Controls.Add(Me.Label26)
        Me.gpb1.Controls.Add(Me.Label32)
        Me.gpb1.Controls.Add(Me.Label24)
        Me.gpb1.Controls.Add(Me.Label31)
        Me.gpb1.Controls.Add(Me.nu2)
        Me.gpb1.Controls.Add(Me.nu1)
        Me.gpb1.Location = New System.Drawing.Point(12, 206)
        Me.gpb1.Name = "gpb1"
        Me.gpb1.Size = New System.Drawing.Size(345, 83)
        Me.gpb1.TabIndex = 114
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(12, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(210, 17)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Si esta en 0 puede entrar a todas"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(12, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(159, 17)
        Me.Label32.TabIndex = 107
        Me.Label32.Text = "Ingresar en Mesas desde"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(236, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 17)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Hasta"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(8, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(200, 17)
        Me.Label31.TabIndex = 106
        Me.Label31.Text = "Accesos garantizados en Mesas"
        '
        'nu2
        '
        Me.nu2.Location = New System.Drawing.Point(283, 25)
        Me.nu2.Maximum = New Decimal(New Integer() {130, 0, 0, 0})
        Me.nu2.Name = "nu2"
        Me.nu2.Size = New System.Drawing.Size(51, 25)
        Me.nu2.TabIndex = 2
        '
        'nu1
        '
        Me.nu1.Location = New System.Drawing.Point(177, 25)
        Me.nu1.Maximum = New Decimal(New Integer() {130, 0, 0, 0})
        Me.nu1.Name = "nu1"
        Me.nu1.Size = New System.Drawing.Size(51, 25)
        Me.nu1.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.lblcomision)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.lblonce)
        Me.GroupBox5.Controls.Add(Me.lbldoce)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.lblfecha1)
        Me.GroupBox5.Location = New System.Drawing.Point(364, 299)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(335, 120)
        Me.GroupBox5.TabIndex = 105
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Comisiones Actuales"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Total Acumulado"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcomision
        '
        Me.lblcomision.BackColor = System.Drawing.Color.Transparent
        Me.lblcomision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomision.Location = New System.Drawing.Point(184, 27)
        Me.lblcomision.Name = "lblcomision"
        Me.lblcomision.Size = New System.Drawing.Size(100, 20)
        Me.lblcomision.TabIndex = 87
        Me.lblcomision.Text = "0"
        Me.lblcomision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.TabIndex = 89
        Me.Label21.Text = "Monto Total Vendido"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblonce
        '
        Me.lblonce.BackColor = System.Drawing.Color.Transparent
        Me.lblonce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblonce.Location = New System.Drawing.Point(184, 49)
        Me.lblonce.Name = "lblonce"
        Me.lblonce.Size = New System.Drawing.Size(100, 20)
        Me.lblonce.TabIndex = 90
        Me.lblonce.Text = "0"
        Me.lblonce.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldoce
        '
        Me.lbldoce.BackColor = System.Drawing.Color.Transparent
        Me.lbldoce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldoce.Location = New System.Drawing.Point(184, 70)
        Me.lbldoce.Name = "lbldoce"
        Me.lbldoce.Size = New System.Drawing.Size(100, 20)
        Me.lbldoce.TabIndex = 92
        Me.lbldoce.Text = "0"
        Me.lbldoce.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.TabIndex = 91
        Me.Label22.Text = "Monto Total Servicio"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Fecha de Ultima operación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfecha1
        '
        Me.lblfecha1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecha1.Location = New System.Drawing.Point(184, 92)
        Me.lblfecha1.Name = "lblfecha1"
        Me.lblfecha1.Size = New System.Drawing.Size(100, 20)
        Me.lblfecha1.TabIndex = 84
        Me.lblfecha1.Text = "Hoy"
        Me.lblfecha1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunuevo, Me.ToolStripSeparator4, Me.TlEdit, Me.TlKill, Me.ToolStripSeparator2, Me.TlCapturarHuella, Me.ToolStripSeparator5, Me.TlCancel, Me.TlSave, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblfechahoy})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(709, 39)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnunuevo
        '
        Me.mnunuevo.Image = My.Resources.Resources.page_white
        Me.mnunuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnunuevo.Name = "mnunuevo"
        Me.mnunuevo.Size = New System.Drawing.Size(78, 36)
        Me.mnunuevo.Text = "Nuevo"
        Me.mnunuevo.ToolTipText = "Nuevo Mesonero"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(73, 36)
        Me.TlEdit.Text = "Editar"
        Me.TlEdit.ToolTipText = "Modificar Datos"
        '
        'TlKill
        '
        Me.TlKill.Enabled = False
        Me.TlKill.Image = My.Resources.Resources.cross
        Me.TlKill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Size = New System.Drawing.Size(86, 36)
        Me.TlKill.Text = "Eliminar"
        Me.TlKill.ToolTipText = "Eliminar Mesonero"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlCapturarHuella
        '
        Me.TlCapturarHuella.Enabled = False
        Me.TlCapturarHuella.Image = My.Resources.Resources.imagerollpng48
        Me.TlCapturarHuella.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCapturarHuella.Name = "TlCapturarHuella"
        Me.TlCapturarHuella.Size = New System.Drawing.Size(36, 36)
        Me.TlCapturarHuella.ToolTipText = "Capturar huella"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 36)
        Me.TlCancel.Text = "Cancelar"
        Me.TlCancel.ToolTipText = "Cancelar Modificaciones"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
        Me.TlSave.Image = My.Resources.Resources.disk
        Me.TlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSave.Name = "TlSave"
        Me.TlSave.Size = New System.Drawing.Size(100, 36)
        Me.TlSave.Text = "Almacenar"
        Me.TlSave.ToolTipText = "Guardar Modificaciones"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripLabel1.Text = "Registrado el"
        '
        'lblfechahoy
        '
        Me.lblfechahoy.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechahoy.Name = "lblfechahoy"
        Me.lblfechahoy.Size = New System.Drawing.Size(29, 36)
        Me.lblfechahoy.Text = "Hoy"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblfecha2)
        Me.GroupBox4.Controls.Add(Me.lblcatorce)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.lblcomision2)
        Me.GroupBox4.Controls.Add(Me.lbltrece)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 299)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(346, 120)
        Me.GroupBox4.TabIndex = 104
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Historico de Comisiones"
        '
        'lblfecha2
        '
        Me.lblfecha2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecha2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblfecha2.Location = New System.Drawing.Point(181, 91)
        Me.lblfecha2.Name = "lblfecha2"
        Me.lblfecha2.Size = New System.Drawing.Size(100, 20)
        Me.lblfecha2.TabIndex = 86
        Me.lblfecha2.Text = "Hoy"
        Me.lblfecha2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcatorce
        '
        Me.lblcatorce.BackColor = System.Drawing.Color.Transparent
        Me.lblcatorce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcatorce.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblcatorce.Location = New System.Drawing.Point(181, 70)
        Me.lblcatorce.Name = "lblcatorce"
        Me.lblcatorce.Size = New System.Drawing.Size(100, 20)
        Me.lblcatorce.TabIndex = 96
        Me.lblcatorce.Text = "0"
        Me.lblcatorce.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(11, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Fecha de Ultimo Cierre"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(10, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Total Anterior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label25.Location = New System.Drawing.Point(10, 70)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.TabIndex = 95
        Me.Label25.Text = "Monto Total Servicio"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcomision2
        '
        Me.lblcomision2.BackColor = System.Drawing.Color.Transparent
        Me.lblcomision2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomision2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcomision2.Location = New System.Drawing.Point(181, 27)
        Me.lblcomision2.Name = "lblcomision2"
        Me.lblcomision2.Size = New System.Drawing.Size(100, 20)
        Me.lblcomision2.TabIndex = 88
        Me.lblcomision2.Text = "0"
        Me.lblcomision2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltrece
        '
        Me.lbltrece.BackColor = System.Drawing.Color.Transparent
        Me.lbltrece.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrece.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lbltrece.Location = New System.Drawing.Point(181, 49)
        Me.lbltrece.Name = "lbltrece"
        Me.lbltrece.Size = New System.Drawing.Size(100, 20)
        Me.lbltrece.TabIndex = 94
        Me.lbltrece.Text = "0"
        Me.lbltrece.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label27.Location = New System.Drawing.Point(11, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(150, 20)
        Me.Label27.TabIndex = 93
        Me.Label27.Text = "Monto Total Vendido"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 19)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Nombre"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 20)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Cédula Nro."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(362, 149)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 17)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Tarjeta de acceso"
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(96, 52)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Name = "txtrif"
        Me.txtrif.ReadOnly = True
        Me.txtrif.Size = New System.Drawing.Size(119, 25)
        Me.txtrif.TabIndex = 3
        '
        'txtacces
        '
        Me.txtacces.Location = New System.Drawing.Point(364, 169)
        Me.txtacces.MaxLength = 10
        Me.txtacces.Name = "txtacces"
        Me.txtacces.ReadOnly = True
        Me.txtacces.Size = New System.Drawing.Size(148, 25)
        Me.txtacces.TabIndex = 100
        '
        'txtarea
        '
        Me.txtarea.Location = New System.Drawing.Point(96, 106)
        Me.txtarea.MaxLength = 100
        Me.txtarea.Name = "txtarea"
        Me.txtarea.ReadOnly = True
        Me.txtarea.Size = New System.Drawing.Size(464, 25)
        Me.txtarea.TabIndex = 4
        '
        'txtpr
        '
        Me.txtpr.Location = New System.Drawing.Point(58, 169)
        Me.txtpr.MaxLength = 5
        Me.txtpr.Name = "txtpr"
        Me.txtpr.ReadOnly = True
        Me.txtpr.Size = New System.Drawing.Size(56, 25)
        Me.txtpr.TabIndex = 97
        Me.txtpr.Text = "0"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 25)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Otros "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(20, 149)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(294, 17)
        Me.Label19.TabIndex = 99
        Me.Label19.Text = "Porcentaje aplicado sobre el total del servicio "
        '
        'txtvendedor
        '
        Me.txtvendedor.Location = New System.Drawing.Point(96, 79)
        Me.txtvendedor.MaxLength = 70
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.ReadOnly = True
        Me.txtvendedor.Size = New System.Drawing.Size(404, 25)
        Me.txtvendedor.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(23, 172)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 20)
        Me.Label20.TabIndex = 98
        Me.Label20.Text = "%"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(221, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 25)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "ID"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblTitular, Me.ToolStripSeparator3, Me.Tlprint, Me.ToolStripButton2, Me.ToolStripButton12})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(723, 39)
        Me.ToolStrip4.TabIndex = 218
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'LblTitular
        '
        Me.LblTitular.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitular.Name = "LblTitular"
        Me.LblTitular.Size = New System.Drawing.Size(254, 36)
        Me.LblTitular.Text = "Vendedores y Cálculo de Comisiones"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'Tlprint
        '
        Me.Tlprint.Image = My.Resources.Resources.printer_empty
        Me.Tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlprint.Name = "Tlprint"
        Me.Tlprint.Size = New System.Drawing.Size(36, 36)
        Me.Tlprint.ToolTipText = "Imprimir Listado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Exportar Listado"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.door_out
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton12.Text = "Salir"
        Me.ToolStripButton12.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Ltot3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ltot2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lb3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ltot1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lb5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ltot5, 3, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 384)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(703, 58)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Ltot5
        '
        Me.Ltot5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot5.ForeColor = System.Drawing.Color.Navy
        Me.Ltot5.Location = New System.Drawing.Point(528, 29)
        Me.Ltot5.Name = "Ltot5"
        Me.Ltot5.Size = New System.Drawing.Size(172, 29)
        Me.Ltot5.TabIndex = 9
        Me.Ltot5.Text = "0"
        Me.Ltot5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot3
        '
        Me.Ltot3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot3.ForeColor = System.Drawing.Color.Navy
        Me.Ltot3.Location = New System.Drawing.Point(353, 29)
        Me.Ltot3.Name = "Ltot3"
        Me.Ltot3.Size = New System.Drawing.Size(169, 29)
        Me.Ltot3.TabIndex = 7
        Me.Ltot3.Text = "0"
        Me.Ltot3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot2
        '
        Me.Ltot2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot2.ForeColor = System.Drawing.Color.Navy
        Me.Ltot2.Location = New System.Drawing.Point(178, 29)
        Me.Ltot2.Name = "Ltot2"
        Me.Ltot2.Size = New System.Drawing.Size(169, 29)
        Me.Ltot2.TabIndex = 6
        Me.Ltot2.Text = "0"
        Me.Ltot2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb5
        '
        Me.lb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5.Location = New System.Drawing.Point(528, 0)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(172, 29)
        Me.lb5.TabIndex = 5
        Me.lb5.Text = "Cantidades"
        Me.lb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb3
        '
        Me.lb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.Location = New System.Drawing.Point(353, 0)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(169, 29)
        Me.lb3.TabIndex = 3
        Me.lb3.Text = "Vendido"
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb2
        '
        Me.lb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.Location = New System.Drawing.Point(178, 0)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(169, 29)
        Me.lb2.TabIndex = 2
        Me.lb2.Text = "Comisiones"
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb1
        '
        Me.lb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(3, 0)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(169, 29)
        Me.lb1.TabIndex = 1
        Me.lb1.Text = "Totales"
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot1
        '
        Me.Ltot1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot1.ForeColor = System.Drawing.Color.Navy
        Me.Ltot1.Location = New System.Drawing.Point(3, 29)
        Me.Ltot1.Name = "Ltot1"
        Me.Ltot1.Size = New System.Drawing.Size(169, 29)
        Me.Ltot1.TabIndex = 0
        Me.Ltot1.Text = "Totales"
        Me.Ltot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mesoneros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(723, 544)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip4)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mesoneros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mesoneros "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.gpb2.ResumeLayout(False)
        Me.gpb2.PerformLayout()
        CType(Me.nu4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpb1.ResumeLayout(False)
        Me.gpb1.PerformLayout()
        CType(Me.nu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PagarComisionesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FinalizarPeriodoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PagarComisiónAcumuladaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents db1 As DataGridView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label16 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtrif As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtarea As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtvendedor As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblcomision2 As Label
    Friend WithEvents lblcomision As Label
    Friend WithEvents lblfecha2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblfecha1 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents txtpr As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents lbldoce As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents lblonce As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lblcatorce As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents lbltrece As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtacces As TextBox
    Friend WithEvents CrearTarjetaDeAccesoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label24 As Label
    Friend WithEvents nu2 As NumericUpDown
    Friend WithEvents nu1 As NumericUpDown
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents nu4 As NumericUpDown
    Friend WithEvents nu3 As NumericUpDown
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents mnunuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TlEdit As ToolStripButton
    Friend WithEvents TlKill As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents TlCancel As ToolStripButton
    Friend WithEvents TlSave As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents Label23 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblfechahoy As ToolStripLabel
    Friend WithEvents gpb2 As Panel
    Friend WithEvents gpb1 As Panel
    Friend WithEvents chklider As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TlCapturarHuella As ToolStripButton
    Friend WithEvents TxtID As Label
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents LblTitular As ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Tlprint As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Ltot5 As Label
    Friend WithEvents Ltot3 As Label
    Friend WithEvents Ltot2 As Label
    Friend WithEvents lb5 As Label
    Friend WithEvents lb3 As Label
    Friend WithEvents lb2 As Label
    Friend WithEvents lb1 As Label
    Friend WithEvents Ltot1 As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Restaurantset
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Restaurantset))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurarValoresDeMesasYBarrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline33 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tlsaveconf = New System.Windows.Forms.ToolStrip()
        Me.lbltone = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tlwplus = New System.Windows.Forms.ToolStripButton()
        Me.tlwmenos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tlhplus = New System.Windows.Forms.ToolStripButton()
        Me.tlhminus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaplicaoll = New System.Windows.Forms.ToolStripButton()
        Me.tlalmacenafocnf = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbarea = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TlQuickSale = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tbldelivery = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlfct = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblpedido = New System.Windows.Forms.ToolStripLabel()
        Me.lblfecha = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tldevoluciones = New System.Windows.Forms.ToolStripButton()
        Me.tlbuscarprod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tloperadores = New System.Windows.Forms.ToolStripButton()
        Me.tlpropinal = New System.Windows.Forms.ToolStripButton()
        Me.tlmessage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrtime = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tlsaveconf.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(784, 24)
        Me.MainMenu1.TabIndex = 43
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem, Me.mnuline33, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(60, 20)
        Me.mnucaja.Text = "Archivo"
        '
        'ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem
        '
        Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem, Me.RestaurarValoresDeMesasYBarrasToolStripMenuItem})
        Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem.Name = "ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem"
        Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem.Text = "Configurar Ubicación de Mesas y Barras"
        '
        'DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem
        '
        Me.DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem.Name = "DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem"
        Me.DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem.Text = "Definir ubicaciones y Tamaño de Mesas y Barras"
        '
        'RestaurarValoresDeMesasYBarrasToolStripMenuItem
        '
        Me.RestaurarValoresDeMesasYBarrasToolStripMenuItem.Name = "RestaurarValoresDeMesasYBarrasToolStripMenuItem"
        Me.RestaurarValoresDeMesasYBarrasToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.RestaurarValoresDeMesasYBarrasToolStripMenuItem.Text = "Restaurar Valores predeterminados de Mesas y Barras"
        '
        'mnuline33
        '
        Me.mnuline33.Name = "mnuline33"
        Me.mnuline33.Size = New System.Drawing.Size(280, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnusalir.Size = New System.Drawing.Size(283, 22)
        Me.mnusalir.Text = "Cerrar Ventana"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 537)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(778, 458)
        Me.TabControl1.TabIndex = 213
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.DarkGray
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(770, 424)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Mapa de Area"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(764, 418)
        Me.TableLayoutPanel2.TabIndex = 216
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(758, 371)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.tlsaveconf)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.cmbarea)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(758, 35)
        Me.Panel4.TabIndex = 215
        '
        'tlsaveconf
        '
        Me.tlsaveconf.BackColor = System.Drawing.Color.Transparent
        Me.tlsaveconf.Dock = System.Windows.Forms.DockStyle.None
        Me.tlsaveconf.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlsaveconf.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tlsaveconf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltone, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.tlwplus, Me.tlwmenos, Me.ToolStripSeparator8, Me.ToolStripLabel2, Me.tlhplus, Me.tlhminus, Me.ToolStripSeparator9, Me.tlaplicaoll, Me.tlalmacenafocnf})
        Me.tlsaveconf.Location = New System.Drawing.Point(444, 0)
        Me.tlsaveconf.Name = "tlsaveconf"
        Me.tlsaveconf.Size = New System.Drawing.Size(313, 39)
        Me.tlsaveconf.TabIndex = 378
        Me.tlsaveconf.Text = "ToolStrip2"
        '
        'lbltone
        '
        Me.lbltone.Name = "lbltone"
        Me.lbltone.Size = New System.Drawing.Size(34, 36)
        Me.lbltone.Text = "Mesa"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(18, 36)
        Me.ToolStripLabel1.Text = "W"
        '
        'tlwplus
        '
        Me.tlwplus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlwplus.Image = My.Resources.Resources.bullet_toggle_plus
        Me.tlwplus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlwplus.Name = "tlwplus"
        Me.tlwplus.Size = New System.Drawing.Size(36, 36)
        Me.tlwplus.Text = "ToolStripButton10"
        Me.tlwplus.ToolTipText = "Aumentar Tamaño del Objeto"
        '
        'tlwmenos
        '
        Me.tlwmenos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlwmenos.Image = My.Resources.Resources.bullet_toggle_minus
        Me.tlwmenos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlwmenos.Name = "tlwmenos"
        Me.tlwmenos.Size = New System.Drawing.Size(36, 36)
        Me.tlwmenos.Text = "ToolStripButton10"
        Me.tlwmenos.ToolTipText = "Disminuir Tamaño del Objeto"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(15, 36)
        Me.ToolStripLabel2.Text = "H"
        '
        'tlhplus
        '
        Me.tlhplus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlhplus.Image = My.Resources.Resources.bullet_toggle_plus
        Me.tlhplus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlhplus.Name = "tlhplus"
        Me.tlhplus.Size = New System.Drawing.Size(36, 36)
        Me.tlhplus.Text = "ToolStripButton10"
        Me.tlhplus.ToolTipText = "Aumentar Tamaño del Objeto"
        '
        'tlhminus
        '
        Me.tlhminus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlhminus.Image = My.Resources.Resources.bullet_toggle_minus
        Me.tlhminus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlhminus.Name = "tlhminus"
        Me.tlhminus.Size = New System.Drawing.Size(36, 36)
        Me.tlhminus.Text = "ToolStripButton10"
        Me.tlhminus.ToolTipText = "Disminuir Tamaño del Objeto"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'tlaplicaoll
        '
        Me.tlaplicaoll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlaplicaoll.Image = My.Resources.Resources.code_price
        Me.tlaplicaoll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaplicaoll.Name = "tlaplicaoll"
        Me.tlaplicaoll.Size = New System.Drawing.Size(36, 36)
        Me.tlaplicaoll.Text = "ToolStripButton10"
        Me.tlaplicaoll.ToolTipText = "Aplicar configuración de Objeto a los Otros objetos del mismo tipo"
        '
        'tlalmacenafocnf
        '
        Me.tlalmacenafocnf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlalmacenafocnf.Image = My.Resources.Resources.disk
        Me.tlalmacenafocnf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlalmacenafocnf.Name = "tlalmacenafocnf"
        Me.tlalmacenafocnf.Size = New System.Drawing.Size(36, 36)
        Me.tlalmacenafocnf.Text = "ToolStripButton7"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 21)
        Me.Label1.TabIndex = 375
        Me.Label1.Text = "Entorno de Area"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbarea
        '
        Me.cmbarea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbarea.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.cmbarea.FormattingEnabled = True
        Me.cmbarea.Location = New System.Drawing.Point(151, 1)
        Me.cmbarea.Name = "cmbarea"
        Me.cmbarea.Size = New System.Drawing.Size(288, 33)
        Me.cmbarea.TabIndex = 374
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage4.Controls.Add(Me.TlQuickSale)
        Me.TabPage4.Location = New System.Drawing.Point(4, 30)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(770, 424)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Quick Sale"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TlQuickSale
        '
        Me.TlQuickSale.AutoScroll = True
        Me.TlQuickSale.AutoSize = True
        Me.TlQuickSale.ColumnCount = 1
        Me.TlQuickSale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 809.0!))
        Me.TlQuickSale.Dock = System.Windows.Forms.DockStyle.Top
        Me.TlQuickSale.Location = New System.Drawing.Point(3, 3)
        Me.TlQuickSale.Name = "TlQuickSale"
        Me.TlQuickSale.RowCount = 1
        Me.TlQuickSale.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TlQuickSale.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TlQuickSale.Size = New System.Drawing.Size(764, 100)
        Me.TlQuickSale.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.tbldelivery)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(770, 424)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Delivery"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tbldelivery
        '
        Me.tbldelivery.AutoScroll = True
        Me.tbldelivery.AutoSize = True
        Me.tbldelivery.ColumnCount = 1
        Me.tbldelivery.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 809.0!))
        Me.tbldelivery.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbldelivery.Location = New System.Drawing.Point(3, 3)
        Me.tbldelivery.Name = "tbldelivery"
        Me.tbldelivery.RowCount = 1
        Me.tbldelivery.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tbldelivery.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tbldelivery.Size = New System.Drawing.Size(764, 100)
        Me.tbldelivery.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 30)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(770, 424)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Pedidos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(764, 418)
        Me.TableLayoutPanel3.TabIndex = 213
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.GridColor = System.Drawing.SystemColors.ButtonShadow
        Me.db1.Location = New System.Drawing.Point(3, 72)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(758, 343)
        Me.db1.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label113)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(758, 63)
        Me.Panel3.TabIndex = 11
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(0, 39)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(758, 20)
        Me.Label113.TabIndex = 115
        Me.Label113.Text = "Pedidos Almacenados"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlrefresh, Me.ToolStripSeparator2, Me.tlfct, Me.ToolStripSeparator5, Me.ToolStripSeparator4, Me.lblpedido, Me.lblfecha, Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(758, 39)
        Me.ToolStrip2.TabIndex = 213
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlrefresh
        '
        Me.tlrefresh.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.tlrefresh.Image = My.Resources.Resources.control_repeat
        Me.tlrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlrefresh.Name = "tlrefresh"
        Me.tlrefresh.Size = New System.Drawing.Size(93, 36)
        Me.tlrefresh.Text = "Actualizar"
        Me.tlrefresh.ToolTipText = "Actualiza el listado de Pedidos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlfct
        '
        Me.tlfct.Enabled = False
        Me.tlfct.Image = My.Resources.Resources.folder_table
        Me.tlfct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfct.Name = "tlfct"
        Me.tlfct.Size = New System.Drawing.Size(109, 36)
        Me.tlfct.Text = "Abrir Pedido"
        Me.tlfct.ToolTipText = "Abre el Pedido"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'lblpedido
        '
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(13, 36)
        Me.lblpedido.Text = "0"
        Me.lblpedido.Visible = False
        '
        'lblfecha
        '
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Size = New System.Drawing.Size(13, 36)
        Me.lblfecha.Text = "0"
        Me.lblfecha.Visible = False
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(393, 36)
        Me.ToolStripLabel3.Text = "Para abrir un pedido, seleccionelo y luego pulse en el Botón Abrir Pedido."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbuscarprod, Me.tldevoluciones, Me.ToolStripSeparator3, Me.tloperadores, Me.tlpropinal, Me.tlmessage, Me.ToolStripSeparator6, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 39)
        Me.ToolStrip1.TabIndex = 212
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tldevoluciones
        '
        Me.tldevoluciones.Image = My.Resources.Resources.application_delete
        Me.tldevoluciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldevoluciones.Name = "tldevoluciones"
        Me.tldevoluciones.Size = New System.Drawing.Size(112, 36)
        Me.tldevoluciones.Text = "Devoluciones"
        Me.tldevoluciones.ToolTipText = "Devoluciones y Notas de Crédito"
        '
        'tlbuscarprod
        '
        Me.tlbuscarprod.Image = CType(resources.GetObject("tlbuscarprod.Image"), System.Drawing.Image)
        Me.tlbuscarprod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbuscarprod.Name = "tlbuscarprod"
        Me.tlbuscarprod.Size = New System.Drawing.Size(131, 36)
        Me.tlbuscarprod.Text = "Buscar Productos"
        Me.tlbuscarprod.ToolTipText = "Busqueda de Productos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tloperadores
        '
        Me.tloperadores.Image = CType(resources.GetObject("tloperadores.Image"), System.Drawing.Image)
        Me.tloperadores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tloperadores.Name = "tloperadores"
        Me.tloperadores.Size = New System.Drawing.Size(104, 36)
        Me.tloperadores.Text = "Operadores"
        Me.tloperadores.ToolTipText = "Operadores"
        '
        'tlpropinal
        '
        Me.tlpropinal.Image = My.Resources.Resources.medal_bronze_add
        Me.tlpropinal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpropinal.Name = "tlpropinal"
        Me.tlpropinal.Size = New System.Drawing.Size(36, 36)
        Me.tlpropinal.ToolTipText = "Registrar Propina"
        Me.tlpropinal.Visible = False
        '
        'tlmessage
        '
        Me.tlmessage.Image = My.Resources.Resources.comment
        Me.tlmessage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmessage.Name = "tlmessage"
        Me.tlmessage.Size = New System.Drawing.Size(36, 36)
        Me.tlmessage.ToolTipText = "Mostrar u Ocultar Detalles de lugar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(36, 36)
        Me.tlexit.ToolTipText = "Cerrar esta Ventana"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 508)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(778, 26)
        Me.Panel1.TabIndex = 41
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Image = My.Resources.Resources.button_bar_reserve
        Me.PictureBox8.Location = New System.Drawing.Point(588, 1)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 49
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(399, 0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox7.TabIndex = 48
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Location = New System.Drawing.Point(237, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox6.TabIndex = 47
        Me.PictureBox6.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(624, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 16)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Reservado"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Image = My.Resources.Resources.button_tables_reserve
        Me.PictureBox5.Location = New System.Drawing.Point(552, 1)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 45
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(7, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(435, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Por Desocuparse"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(274, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Ocupadas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(81, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Disponibles"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(200, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(363, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(44, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'tmrtime
        '
        Me.tmrtime.Interval = 3000
        '
        'Restaurantset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Restaurantset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Control de Mesas y Barras"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tlsaveconf.ResumeLayout(False)
        Me.tlsaveconf.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnucaja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuline33 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnusalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tlsaveconf As System.Windows.Forms.ToolStrip
    Friend WithEvents lbltone As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlwplus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlwmenos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlhplus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlhminus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlaplicaoll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbarea As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbldelivery As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbuscarprod As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlpropinal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlmessage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigurarUbicaciónDeMesasYBarrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrtime As System.Windows.Forms.Timer
    Friend WithEvents tlalmacenafocnf As System.Windows.Forms.ToolStripButton
    Friend WithEvents tloperadores As System.Windows.Forms.ToolStripButton
    Friend WithEvents tldevoluciones As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlfct As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblpedido As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblfecha As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurarValoresDeMesasYBarrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TlQuickSale As System.Windows.Forms.TableLayoutPanel
End Class

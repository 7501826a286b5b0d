Partial Class Facturador
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlPagaryFacturar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdCuenta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdReserva = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lblNroHabitac = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblPedido = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblTasaCambioGeneral = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbCustomerorHuesped = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblidHuspedorCustomer = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRifTitular = New System.Windows.Forms.TextBox()
        Me.BtnSEarchCustomer = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNombreTitular = New System.Windows.Forms.TextBox()
        Me.lblalerta = New System.Windows.Forms.Label()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PnlCuentas = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblTcuentasVinc = New System.Windows.Forms.Label()
        Me.dbCuentas = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dbItems = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSub = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblexento = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblbases = New System.Windows.Forms.Label()
        Me.lbldescribeiva = New System.Windows.Forms.Label()
        Me.LblTotalImpuestos = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblDesc1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblCtaRestaurant = New System.Windows.Forms.Label()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblTotalCuenta = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbltotalCuentaDiv = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblcosto = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lblfindCmd = New System.Windows.Forms.Label()
        Me.lblfindDen = New System.Windows.Forms.Label()
        Me.lblCiHuesped = New System.Windows.Forms.Label()
        Me.lblNameHuesped = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.lbltelV = New System.Windows.Forms.Label()
        Me.lblDirv = New System.Windows.Forms.Label()
        Me.lblTotalVenta = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.Lblpvpdesc1 = New System.Windows.Forms.Label()
        Me.lblMonedaFact = New System.Windows.Forms.Label()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblcupnro = New System.Windows.Forms.Label()
        Me.lblambitoservicio = New System.Windows.Forms.Label()
        Me.Lc1 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lc2 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PnlCuentas.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.dbCuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlPagaryFacturar, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.lblIdCuenta, Me.ToolStripSeparator6, Me.ToolStripLabel3, Me.lblIdReserva, Me.ToolStripSeparator7, Me.ToolStripLabel6, Me.lblNroHabitac, Me.ToolStripSeparator8, Me.ToolStripLabel2, Me.lblPedido, Me.ToolStripSeparator9, Me.ToolStripLabel4, Me.lblTasaCambioGeneral, Me.ToolStripSeparator12, Me.cmdexit})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TlPagaryFacturar
        '
        Me.TlPagaryFacturar.Enabled = False
        Me.TlPagaryFacturar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TlPagaryFacturar.Name = "TlPagaryFacturar"
        Me.TlPagaryFacturar.Text = "Pagar y Facturar"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Cuenta:"
        '
        'lblIdCuenta
        '
        Me.lblIdCuenta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblIdCuenta.Name = "lblIdCuenta"
        Me.lblIdCuenta.Text = "0"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Reserva:"
        '
        'lblIdReserva
        '
        Me.lblIdReserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblIdReserva.Name = "lblIdReserva"
        Me.lblIdReserva.Text = "0"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Text = "Habitación:"
        '
        'lblNroHabitac
        '
        Me.lblNroHabitac.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNroHabitac.Name = "lblNroHabitac"
        Me.lblNroHabitac.Text = ""
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Pedido:"
        '
        'lblPedido
        '
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Text = "0"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "Tasa de cambio:"
        '
        'lblTasaCambioGeneral
        '
        Me.lblTasaCambioGeneral.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTasaCambioGeneral.Name = "lblTasaCambioGeneral"
        Me.lblTasaCambioGeneral.Text = "0"
        '
        'cmdexit
        '
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Text = "Salir"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cmbCustomerorHuesped, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label23, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblidHuspedorCustomer, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label25, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtRifTitular, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.BtnSEarchCustomer, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtNombreTitular, 1, 2)
        Me.TableLayoutPanel9.SetColumnSpan(Me.txtNombreTitular, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.lblalerta, 4, 2)
        Me.TableLayoutPanel9.SetColumnSpan(Me.lblalerta, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Facturar a"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCustomerorHuesped
        '
        Me.cmbCustomerorHuesped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCustomerorHuesped.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerorHuesped.Enabled = False
        Me.cmbCustomerorHuesped.Name = "cmbCustomerorHuesped"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "ID"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidHuspedorCustomer
        '
        Me.lblidHuspedorCustomer.AutoSize = True
        Me.lblidHuspedorCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidHuspedorCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblidHuspedorCustomer.Name = "lblidHuspedorCustomer"
        Me.lblidHuspedorCustomer.Text = "0"
        Me.lblidHuspedorCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "RIF"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRifTitular
        '
        Me.txtRifTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRifTitular.Name = "txtRifTitular"
        Me.txtRifTitular.ReadOnly = True
        '
        'txtNombreTitular
        '
        Me.txtNombreTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombreTitular.Name = "txtNombreTitular"
        Me.txtNombreTitular.ReadOnly = True
        '
        'BtnSEarchCustomer
        '
        Me.BtnSEarchCustomer.Enabled = False
        Me.BtnSEarchCustomer.Name = "BtnSEarchCustomer"
        Me.BtnSEarchCustomer.Text = "Buscar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Nombre"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblalerta
        '
        Me.lblalerta.AutoSize = True
        Me.lblalerta.ForeColor = System.Drawing.Color.Red
        Me.lblalerta.Name = "lblalerta"
        Me.lblalerta.Text = ""
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage1)
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Name = "tab2"
        Me.tab2.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PnlCuentas)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Cuentas a Facturar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PnlCuentas
        '
        Me.PnlCuentas.ColumnCount = 1
        Me.PnlCuentas.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlCuentas.Controls.Add(Me.TableLayoutPanel19, 0, 0)
        Me.PnlCuentas.Controls.Add(Me.dbCuentas, 0, 1)
        Me.PnlCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlCuentas.Name = "PnlCuentas"
        Me.PnlCuentas.RowCount = 2
        Me.PnlCuentas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.PnlCuentas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 2
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblTcuentasVinc, 1, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Cuentas vinculadas a facturar"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTcuentasVinc
        '
        Me.lblTcuentasVinc.AutoSize = True
        Me.lblTcuentasVinc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTcuentasVinc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTcuentasVinc.Name = "lblTcuentasVinc"
        Me.lblTcuentasVinc.Text = ""
        Me.lblTcuentasVinc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbCuentas
        '
        Me.dbCuentas.AllowUserToAddRows = False
        Me.dbCuentas.AllowUserToDeleteRows = False
        Me.dbCuentas.BackgroundColor = System.Drawing.Color.White
        Me.dbCuentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbCuentas.MultiSelect = False
        Me.dbCuentas.Name = "dbCuentas"
        Me.dbCuentas.ReadOnly = True
        Me.dbCuentas.RowHeadersVisible = False
        Me.dbCuentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dbItems
        '
        Me.dbItems.AllowUserToAddRows = False
        Me.dbItems.AllowUserToDeleteRows = False
        Me.dbItems.BackgroundColor = System.Drawing.Color.White
        Me.dbItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbItems.MultiSelect = False
        Me.dbItems.Name = "dbItems"
        Me.dbItems.ReadOnly = True
        Me.dbItems.RowHeadersVisible = False
        Me.dbItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dbItems)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Detalle a Facturar"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSub, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexento, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbases, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldescribeiva, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTotalImpuestos, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDesc1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblserv1, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label26, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCtaRestaurant, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Sub-Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSub.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Text = "0"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Exento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexento
        '
        Me.lblexento.AutoSize = True
        Me.lblexento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblexento.Name = "lblexento"
        Me.lblexento.Text = "0"
        Me.lblexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "No Aplica"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbases
        '
        Me.lblbases.AutoSize = True
        Me.lblbases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblbases.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblbases.Name = "lblbases"
        Me.lblbases.Text = "0"
        Me.lblbases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldescribeiva
        '
        Me.lbldescribeiva.AutoSize = True
        Me.lbldescribeiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldescribeiva.Name = "lbldescribeiva"
        Me.lbldescribeiva.Text = "Impuesto"
        Me.lbldescribeiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotalImpuestos
        '
        Me.LblTotalImpuestos.AutoSize = True
        Me.LblTotalImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotalImpuestos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotalImpuestos.Name = "LblTotalImpuestos"
        Me.LblTotalImpuestos.Text = "0"
        Me.LblTotalImpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Descuento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDesc1
        '
        Me.LblDesc1.AutoSize = True
        Me.LblDesc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblDesc1.Name = "LblDesc1"
        Me.LblDesc1.Text = "0"
        Me.LblDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Servicio"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserv1
        '
        Me.lblserv1.AutoSize = True
        Me.lblserv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblserv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Cuenta Restaurant"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCtaRestaurant
        '
        Me.lblCtaRestaurant.AutoSize = True
        Me.lblCtaRestaurant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCtaRestaurant.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCtaRestaurant.Name = "lblCtaRestaurant"
        Me.lblCtaRestaurant.Text = "0"
        Me.lblCtaRestaurant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.AutoSize = True
        Me.TableLayoutPanel15.ColumnCount = 5
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.Label37, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label24, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lblTotalCuenta, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label39, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotalCuentaDiv, 4, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Total a Facturar"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Name = "Label24"
        Me.Label24.Text = ""
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalCuenta
        '
        Me.lblTotalCuenta.AutoSize = True
        Me.lblTotalCuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalCuenta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCuenta.Name = "lblTotalCuenta"
        Me.lblTotalCuenta.Text = "0"
        Me.lblTotalCuenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Name = "Label39"
        Me.Label39.Text = ""
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalCuentaDiv
        '
        Me.lbltotalCuentaDiv.AutoSize = True
        Me.lbltotalCuentaDiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalCuentaDiv.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltotalCuentaDiv.Name = "lbltotalCuentaDiv"
        Me.lbltotalCuentaDiv.Text = "0"
        Me.lbltotalCuentaDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalCuenta.ForeColor = System.Drawing.Color.DarkRed
        '
        'Panel8
        '
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Visible = False
        Me.Panel8.Controls.Add(Me.lblcosto)
        Me.Panel8.Controls.Add(Me.lbltotalarticulos)
        Me.Panel8.Controls.Add(Me.lblfindCmd)
        Me.Panel8.Controls.Add(Me.lblfindDen)
        Me.Panel8.Controls.Add(Me.lblCiHuesped)
        Me.Panel8.Controls.Add(Me.lblNameHuesped)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.LblEmail)
        Me.Panel8.Controls.Add(Me.lbltelV)
        Me.Panel8.Controls.Add(Me.lblDirv)
        Me.Panel8.Controls.Add(Me.lblTotalVenta)
        Me.Panel8.Controls.Add(Me.lblprd)
        Me.Panel8.Controls.Add(Me.Lblpvpdesc1)
        Me.Panel8.Controls.Add(Me.lblMonedaFact)
        Me.Panel8.Controls.Add(Me.lbligtf)
        Me.Panel8.Controls.Add(Me.lbli1)
        Me.Panel8.Controls.Add(Me.lbli2)
        Me.Panel8.Controls.Add(Me.lbli3)
        Me.Panel8.Controls.Add(Me.lbli4)
        Me.Panel8.Controls.Add(Me.lblb1)
        Me.Panel8.Controls.Add(Me.lblb2)
        Me.Panel8.Controls.Add(Me.lblb3)
        Me.Panel8.Controls.Add(Me.lblb4)
        Me.Panel8.Controls.Add(Me.lblb5)
        Me.Panel8.Controls.Add(Me.lblotracambia)
        Me.Panel8.Controls.Add(Me.lblcupnro)
        Me.Panel8.Controls.Add(Me.lblambitoservicio)
        Me.Panel8.Controls.Add(Me.Lc1)
        Me.Panel8.Controls.Add(Me.Label53)
        Me.Panel8.Controls.Add(Me.lc2)
        Me.Panel8.Controls.Add(Me.Label42)
        '
        'lblcosto
        '
        Me.lblcosto.Name = "lblcosto"
        Me.lblcosto.Text = "0"
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Text = "0"
        '
        'lblfindCmd
        '
        Me.lblfindCmd.Name = "lblfindCmd"
        Me.lblfindCmd.Text = ""
        '
        'lblfindDen
        '
        Me.lblfindDen.Name = "lblfindDen"
        Me.lblfindDen.Text = ""
        '
        'lblCiHuesped
        '
        Me.lblCiHuesped.Name = "lblCiHuesped"
        Me.lblCiHuesped.Text = ""
        '
        'lblNameHuesped
        '
        Me.lblNameHuesped.Name = "lblNameHuesped"
        Me.lblNameHuesped.Text = ""
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = ""
        '
        'LblEmail
        '
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Text = ""
        '
        'lbltelV
        '
        Me.lbltelV.Name = "lbltelV"
        Me.lbltelV.Text = ""
        '
        'lblDirv
        '
        Me.lblDirv.Name = "lblDirv"
        Me.lblDirv.Text = ""
        '
        'lblTotalVenta
        '
        Me.lblTotalVenta.Name = "lblTotalVenta"
        Me.lblTotalVenta.Text = "0"
        '
        'lblprd
        '
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Text = "0"
        '
        'Lblpvpdesc1
        '
        Me.Lblpvpdesc1.Name = "Lblpvpdesc1"
        Me.Lblpvpdesc1.Text = "0"
        '
        'lblMonedaFact
        '
        Me.lblMonedaFact.Name = "lblMonedaFact"
        Me.lblMonedaFact.Text = ""
        '
        'lbligtf
        '
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.Text = "0"
        '
        'lbli1
        '
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Text = "0"
        '
        'lbli2
        '
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Text = "0"
        '
        'lbli3
        '
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Text = "0"
        '
        'lbli4
        '
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Text = "0"
        '
        'lblb1
        '
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Text = "0"
        '
        'lblb2
        '
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Text = "0"
        '
        'lblb3
        '
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Text = "0"
        '
        'lblb4
        '
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Text = "0"
        '
        'lblb5
        '
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Text = "0"
        '
        'lblotracambia
        '
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Text = ""
        '
        'lblcupnro
        '
        Me.lblcupnro.Name = "lblcupnro"
        Me.lblcupnro.Text = ""
        '
        'lblambitoservicio
        '
        Me.lblambitoservicio.Name = "lblambitoservicio"
        Me.lblambitoservicio.Text = ""
        '
        'Lc1
        '
        Me.Lc1.Name = "Lc1"
        Me.Lc1.Text = "0"
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Text = ""
        '
        'lc2
        '
        Me.lc2.Name = "lc2"
        Me.lc2.Text = "0"
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = ""
        '
        'Facturador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel15)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Facturador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturar Cuentas de Hotel"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.dbCuentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCuentas.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.tab2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents TlPagaryFacturar As ToolStripButton
    Friend WithEvents tab2 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents PnlCuentas As TableLayoutPanel
    Friend WithEvents dbCuentas As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents PnlFormaliza As TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As TableLayoutPanel
    Friend WithEvents Label26 As Label
    Friend WithEvents PbCliente As PictureBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents Label24 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents lblTotalCuenta As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents lbltotalCuentaDiv As Label
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNombreTitular As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents txtRifTitular As TextBox
    Friend WithEvents BtnSEarchCustomer As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents lblidHuspedorCustomer As Label
    Friend WithEvents lblalerta As Label
    Friend WithEvents cmbCustomerorHuesped As ComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblIdCuenta As ToolStripLabel
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents lblIdReserva As ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents cmdexit As ToolStripButton
    Friend WithEvents lblMonedaFact As Label
    Friend WithEvents dbItems As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents lblTasaCambioGeneral As ToolStripLabel
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents lblTcuentasVinc As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents lblPedido As ToolStripLabel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents lbligtf As Label
    Friend WithEvents lbli4 As Label
    Friend WithEvents lblb4 As Label
    Friend WithEvents lblb5 As Label
    Friend WithEvents lbli3 As Label
    Friend WithEvents lbli1 As Label
    Friend WithEvents lbli2 As Label
    Friend WithEvents lblb3 As Label
    Friend WithEvents lblb2 As Label
    Friend WithEvents lblb1 As Label
    Friend WithEvents lblotracambia As Label
    Friend WithEvents lblcupnro As Label
    Friend WithEvents lblambitoservicio As Label
    Friend WithEvents Lc1 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents lc2 As Label
End Class

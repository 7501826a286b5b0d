Partial Class CheckInOutDone
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
 Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckInOutDone))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIngreso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSalida = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlProcess = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblNroCuenta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblReservaNro = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabReserva1 = New System.Windows.Forms.TabPage()
        Me.PnlReserva = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltotalsaldo1 = New System.Windows.Forms.Label()
        Me.lbltotalsaldo1DIV = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbltotcuenta1 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbltotcuenta1DIV = New System.Windows.Forms.Label()
        Me.lbltotfacturado1 = New System.Windows.Forms.Label()
        Me.lbltotfacturado1DIV = New System.Windows.Forms.Label()
        Me.lblIndica = New System.Windows.Forms.Label()
        Me.pnlRooms = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTipoHabitacion = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnplan = New System.Windows.Forms.Button()
        Me.btnHabita = New System.Windows.Forms.Button()
        Me.lblidplan = New System.Windows.Forms.Label()
        Me.lblplanf = New System.Windows.Forms.Label()
        Me.TxtPrecioNoche = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblelsub = New System.Windows.Forms.Label()
        Me.lblotrplan = New System.Windows.Forms.Label()
        Me.lblUbica = New System.Windows.Forms.Label()
        Me.lblNrocamas = New System.Windows.Forms.Label()
        Me.lblhabdescribe = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblnrohab = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblrequerida = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblWayTwo = New System.Windows.Forms.Label()
        Me.PbhabGet = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PbFechas = New System.Windows.Forms.PictureBox()
        Me.pnlEstadia = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbltnoches = New System.Windows.Forms.Label()
        Me.lblCuantoEs = New System.Windows.Forms.Label()
        Me.dateOut = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dateIn = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbestadia = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbHUespedes = New System.Windows.Forms.PictureBox()
        Me.Pnlusuarios = New System.Windows.Forms.TableLayoutPanel()
        Me.nkids = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nadultos = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblTotHuspedes = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ninfantes = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlHuesedes = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhuespedes = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbladdidhuesped = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblcihuesp = New System.Windows.Forms.Label()
        Me.lblidenhuesp = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblemailhuesp = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbltelhuesp = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblnamehuesp = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblidhuesp = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.picthuesped = New System.Windows.Forms.ToolStripButton()
        Me.lblhuespedrequier = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.LblHuespedasign = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladdhuespedes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitarhuesped = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabReserva2 = New System.Windows.Forms.TabPage()
        Me.pnlvehiculos = New System.Windows.Forms.TableLayoutPanel()
        Me.dbcars = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbladdidcars = New System.Windows.Forms.Label()
        Me.chkcarro = New System.Windows.Forms.CheckBox()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.pictcars = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel14 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel16 = New System.Windows.Forms.ToolStripLabel()
        Me.LblTotalcarsAsign = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladdcars = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlremovecars = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblTasaCambioGeneral = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblMonedaFact = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFechaReserva = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCtaRestaurant = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltitularReserva = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblidclienteorcustomer = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcustomerorHuespedTipe = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbldirecc = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbltelef = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblemail = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabReserva1.SuspendLayout()
        Me.PnlReserva.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.pnlRooms.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel24.SuspendLayout()
        CType(Me.PbhabGet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PbFechas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEstadia.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.pbHUespedes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnlusuarios.SuspendLayout()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ninfantes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.pnlHuesedes.SuspendLayout()
        CType(Me.dbhuespedes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TabReserva2.SuspendLayout()
        Me.pnlvehiculos.SuspendLayout()
        CType(Me.dbcars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(870, 24)
        Me.MenuStrip1.TabIndex = 169
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(112, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripLabel9, Me.lblIngreso, Me.ToolStripSeparator5, Me.ToolStripLabel10, Me.lblSalida, Me.ToolStripSeparator16, Me.tlProcess, Me.ToolStripSeparator12, Me.ToolStripLabel1, Me.lblNroCuenta, Me.ToolStripSeparator9, Me.ToolStripLabel3, Me.lblReservaNro, Me.ToolStripSeparator2, Me.TlEdit, Me.TlSave, Me.ToolStripSeparator13, Me.tlPrint, Me.ToolStripSeparator3, Me.cmdexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(870, 39)
        Me.ToolStrip1.TabIndex = 556
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel9.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Size = New System.Drawing.Size(62, 36)
        Me.ToolStripLabel9.Text = "Ingreso"
        '
        'lblIngreso
        '
        Me.lblIngreso.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblIngreso.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblIngreso.Name = "lblIngreso"
        Me.lblIngreso.Size = New System.Drawing.Size(27, 36)
        Me.lblIngreso.Text = "---"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel10.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        Me.ToolStripLabel10.Size = New System.Drawing.Size(50, 36)
        Me.ToolStripLabel10.Text = "Salida"
        '
        'lblSalida
        '
        Me.lblSalida.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSalida.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblSalida.Name = "lblSalida"
        Me.lblSalida.Size = New System.Drawing.Size(27, 36)
        Me.lblSalida.Text = "---"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'tlProcess
        '
        Me.tlProcess.Enabled = False
        Me.tlProcess.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tlProcess.ForeColor = System.Drawing.Color.Maroon
        Me.tlProcess.Image = My.Resources.Resources.add
        Me.tlProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlProcess.Name = "tlProcess"
        Me.tlProcess.Size = New System.Drawing.Size(184, 36)
        Me.tlProcess.Text = "Procesar Check-IN"
        Me.tlProcess.ToolTipText = "Procesa la Entrda o Salida de la Habitación"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(93, 36)
        Me.ToolStripLabel1.Text = "Cuenta Nro."
        '
        'lblNroCuenta
        '
        Me.lblNroCuenta.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNroCuenta.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblNroCuenta.Name = "lblNroCuenta"
        Me.lblNroCuenta.Size = New System.Drawing.Size(18, 36)
        Me.lblNroCuenta.Text = "0"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(100, 36)
        Me.ToolStripLabel3.Text = "Reserva Nro."
        '
        'lblReservaNro
        '
        Me.lblReservaNro.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblReservaNro.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblReservaNro.Name = "lblReservaNro"
        Me.lblReservaNro.Size = New System.Drawing.Size(18, 36)
        Me.lblReservaNro.Text = "0"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TlEdit.ForeColor = System.Drawing.Color.Maroon
        Me.TlEdit.Image = My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 36)
        Me.TlEdit.ToolTipText = "Editar Datos de la Cuenta"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
        Me.TlSave.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TlSave.ForeColor = System.Drawing.Color.Maroon
        Me.TlSave.Image = My.Resources.Resources.disk
        Me.TlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSave.Name = "TlSave"
        Me.TlSave.Size = New System.Drawing.Size(36, 36)
        Me.TlSave.ToolTipText = "Almacena los Cambios"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'tlPrint
        '
        Me.tlPrint.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tlPrint.ForeColor = System.Drawing.Color.Maroon
        Me.tlPrint.Image = My.Resources.Resources.printer_empty
        Me.tlPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlPrint.Name = "tlPrint"
        Me.tlPrint.Size = New System.Drawing.Size(36, 36)
        Me.tlPrint.ToolTipText = "Imprimir Tarjeta de registro"
        '
        'cmdexit
        '
        Me.cmdexit.Image = My.Resources.Resources.door_out
        Me.cmdexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(36, 36)
        Me.cmdexit.ToolTipText = "Cerrar esta Ventana"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabReserva1)
        Me.tab2.Controls.Add(Me.TabPage2)
        Me.tab2.Controls.Add(Me.TabReserva2)
        Me.tab2.Controls.Add(Me.TabPage1)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tab2.Location = New System.Drawing.Point(0, 63)
        Me.tab2.Name = "tab2"
        Me.tab2.SelectedIndex = 0
        Me.tab2.Size = New System.Drawing.Size(870, 498)
        Me.tab2.TabIndex = 557
        '
        'TabReserva1
        '
        Me.TabReserva1.AutoScroll = True
        Me.TabReserva1.Controls.Add(Me.PnlReserva)
        Me.TabReserva1.Location = New System.Drawing.Point(4, 30)
        Me.TabReserva1.Name = "TabReserva1"
        Me.TabReserva1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReserva1.Size = New System.Drawing.Size(862, 464)
        Me.TabReserva1.TabIndex = 6
        Me.TabReserva1.Text = "1. Estadía - Habitaciones"
        Me.TabReserva1.UseVisualStyleBackColor = True
        '
        'PnlReserva
        '
        Me.PnlReserva.AutoScroll = True
        Me.PnlReserva.ColumnCount = 1
        Me.PnlReserva.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel15, 0, 7)
        Me.PnlReserva.Controls.Add(Me.lblIndica, 0, 6)
        Me.PnlReserva.Controls.Add(Me.pnlRooms, 0, 5)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel24, 0, 4)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.PnlReserva.Controls.Add(Me.pnlEstadia, 0, 1)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.PnlReserva.Controls.Add(Me.Pnlusuarios, 0, 3)
        Me.PnlReserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlReserva.Location = New System.Drawing.Point(3, 3)
        Me.PnlReserva.Name = "PnlReserva"
        Me.PnlReserva.RowCount = 8
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlReserva.Size = New System.Drawing.Size(856, 458)
        Me.PnlReserva.TabIndex = 544
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 5
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 298.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotalsaldo1, 2, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotalsaldo1DIV, 4, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label24, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label37, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotcuenta1, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label39, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotcuenta1DIV, 4, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotfacturado1, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotfacturado1DIV, 4, 1)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 378)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 3
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(850, 77)
        Me.TableLayoutPanel15.TabIndex = 655
        '
        'lbltotalsaldo1
        '
        Me.lbltotalsaldo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalsaldo1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotalsaldo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltotalsaldo1.Location = New System.Drawing.Point(370, 51)
        Me.lbltotalsaldo1.Name = "lbltotalsaldo1"
        Me.lbltotalsaldo1.Size = New System.Drawing.Size(204, 26)
        Me.lbltotalsaldo1.TabIndex = 570
        Me.lbltotalsaldo1.Text = "0"
        Me.lbltotalsaldo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalsaldo1DIV
        '
        Me.lbltotalsaldo1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalsaldo1DIV.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotalsaldo1DIV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltotalsaldo1DIV.Location = New System.Drawing.Point(643, 51)
        Me.lbltotalsaldo1DIV.Name = "lbltotalsaldo1DIV"
        Me.lbltotalsaldo1DIV.Size = New System.Drawing.Size(204, 26)
        Me.lbltotalsaldo1DIV.TabIndex = 571
        Me.lbltotalsaldo1DIV.Text = "0"
        Me.lbltotalsaldo1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(3, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(292, 26)
        Me.Label16.TabIndex = 569
        Me.Label16.Text = "Total Diferencias"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(292, 27)
        Me.Label9.TabIndex = 564
        Me.Label9.Text = "Total Facturado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(301, 0)
        Me.Label24.Name = "Label24"
        Me.TableLayoutPanel15.SetRowSpan(Me.Label24, 3)
        Me.Label24.Size = New System.Drawing.Size(63, 77)
        Me.Label24.TabIndex = 556
        Me.Label24.Text = "Bs."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(292, 24)
        Me.Label37.TabIndex = 560
        Me.Label37.Text = "Total Cuenta Actual + Restaurant"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotcuenta1
        '
        Me.lbltotcuenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotcuenta1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcuenta1.Location = New System.Drawing.Point(370, 0)
        Me.lbltotcuenta1.Name = "lbltotcuenta1"
        Me.lbltotcuenta1.Size = New System.Drawing.Size(204, 24)
        Me.lbltotcuenta1.TabIndex = 557
        Me.lbltotcuenta1.Text = "0"
        Me.lbltotcuenta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Gray
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(580, 0)
        Me.Label39.Name = "Label39"
        Me.TableLayoutPanel15.SetRowSpan(Me.Label39, 3)
        Me.Label39.Size = New System.Drawing.Size(57, 77)
        Me.Label39.TabIndex = 563
        Me.Label39.Text = "USD"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotcuenta1DIV
        '
        Me.lbltotcuenta1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotcuenta1DIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcuenta1DIV.Location = New System.Drawing.Point(643, 0)
        Me.lbltotcuenta1DIV.Name = "lbltotcuenta1DIV"
        Me.lbltotcuenta1DIV.Size = New System.Drawing.Size(204, 24)
        Me.lbltotcuenta1DIV.TabIndex = 561
        Me.lbltotcuenta1DIV.Text = "0"
        Me.lbltotcuenta1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotfacturado1
        '
        Me.lbltotfacturado1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotfacturado1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotfacturado1.Location = New System.Drawing.Point(370, 24)
        Me.lbltotfacturado1.Name = "lbltotfacturado1"
        Me.lbltotfacturado1.Size = New System.Drawing.Size(204, 27)
        Me.lbltotfacturado1.TabIndex = 566
        Me.lbltotfacturado1.Text = "0"
        Me.lbltotfacturado1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotfacturado1DIV
        '
        Me.lbltotfacturado1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotfacturado1DIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotfacturado1DIV.Location = New System.Drawing.Point(643, 24)
        Me.lbltotfacturado1DIV.Name = "lbltotfacturado1DIV"
        Me.lbltotfacturado1DIV.Size = New System.Drawing.Size(204, 27)
        Me.lbltotfacturado1DIV.TabIndex = 568
        Me.lbltotfacturado1DIV.Text = "0"
        Me.lbltotfacturado1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIndica
        '
        Me.lblIndica.AutoSize = True
        Me.lblIndica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIndica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndica.ForeColor = System.Drawing.Color.Red
        Me.lblIndica.Location = New System.Drawing.Point(3, 352)
        Me.lblIndica.Name = "lblIndica"
        Me.lblIndica.Size = New System.Drawing.Size(850, 23)
        Me.lblIndica.TabIndex = 654
        Me.lblIndica.Text = "Precio x Noche x Cantidad Habitaciones"
        Me.lblIndica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRooms
        '
        Me.pnlRooms.ColumnCount = 7
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.pnlRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.pnlRooms.Controls.Add(Me.lblTipoHabitacion, 1, 0)
        Me.pnlRooms.Controls.Add(Me.Label21, 0, 0)
        Me.pnlRooms.Controls.Add(Me.Label62, 0, 1)
        Me.pnlRooms.Controls.Add(Me.Label34, 1, 4)
        Me.pnlRooms.Controls.Add(Me.btnplan, 1, 3)
        Me.pnlRooms.Controls.Add(Me.btnHabita, 1, 2)
        Me.pnlRooms.Controls.Add(Me.lblidplan, 4, 0)
        Me.pnlRooms.Controls.Add(Me.lblplanf, 2, 3)
        Me.pnlRooms.Controls.Add(Me.TxtPrecioNoche, 2, 4)
        Me.pnlRooms.Controls.Add(Me.Label65, 0, 3)
        Me.pnlRooms.Controls.Add(Me.lblelsub, 4, 4)
        Me.pnlRooms.Controls.Add(Me.lblotrplan, 5, 3)
        Me.pnlRooms.Controls.Add(Me.lblUbica, 5, 2)
        Me.pnlRooms.Controls.Add(Me.lblNrocamas, 1, 1)
        Me.pnlRooms.Controls.Add(Me.lblhabdescribe, 3, 2)
        Me.pnlRooms.Controls.Add(Me.Label6, 0, 2)
        Me.pnlRooms.Controls.Add(Me.lblnrohab, 2, 2)
        Me.pnlRooms.Controls.Add(Me.pbpicture, 6, 0)
        Me.pnlRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRooms.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlRooms.Location = New System.Drawing.Point(3, 197)
        Me.pnlRooms.Name = "pnlRooms"
        Me.pnlRooms.RowCount = 5
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlRooms.Size = New System.Drawing.Size(850, 152)
        Me.pnlRooms.TabIndex = 545
        '
        'lblTipoHabitacion
        '
        Me.lblTipoHabitacion.AutoSize = True
        Me.pnlRooms.SetColumnSpan(Me.lblTipoHabitacion, 3)
        Me.lblTipoHabitacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoHabitacion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoHabitacion.ForeColor = System.Drawing.Color.Maroon
        Me.lblTipoHabitacion.Location = New System.Drawing.Point(160, 0)
        Me.lblTipoHabitacion.Name = "lblTipoHabitacion"
        Me.lblTipoHabitacion.Size = New System.Drawing.Size(304, 30)
        Me.lblTipoHabitacion.TabIndex = 663
        Me.lblTipoHabitacion.Text = "Encontradas"
        Me.lblTipoHabitacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(151, 30)
        Me.Label21.TabIndex = 619
        Me.Label21.Text = "Tipo de Habitación"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(3, 30)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(151, 30)
        Me.Label62.TabIndex = 620
        Me.Label62.Text = "Categoría"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.DimGray
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.Gold
        Me.Label34.Location = New System.Drawing.Point(160, 120)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 32)
        Me.Label34.TabIndex = 652
        Me.Label34.Text = "Bs."
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnplan
        '
        Me.btnplan.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnplan.Location = New System.Drawing.Point(160, 93)
        Me.btnplan.Name = "btnplan"
        Me.btnplan.Size = New System.Drawing.Size(64, 24)
        Me.btnplan.TabIndex = 639
        Me.btnplan.Text = "..."
        Me.btnplan.UseVisualStyleBackColor = True
        '
        'btnHabita
        '
        Me.btnHabita.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnHabita.Location = New System.Drawing.Point(160, 63)
        Me.btnHabita.Name = "btnHabita"
        Me.btnHabita.Size = New System.Drawing.Size(64, 24)
        Me.btnHabita.TabIndex = 654
        Me.btnHabita.Text = "..."
        Me.btnHabita.UseVisualStyleBackColor = True
        '
        'lblidplan
        '
        Me.lblidplan.BackColor = System.Drawing.Color.Transparent
        Me.lblidplan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidplan.ForeColor = System.Drawing.Color.Maroon
        Me.lblidplan.Location = New System.Drawing.Point(470, 0)
        Me.lblidplan.Name = "lblidplan"
        Me.lblidplan.Size = New System.Drawing.Size(26, 26)
        Me.lblidplan.TabIndex = 642
        Me.lblidplan.Text = "0"
        Me.lblidplan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblidplan.Visible = False
        '
        'lblplanf
        '
        Me.lblplanf.BackColor = System.Drawing.Color.Transparent
        Me.pnlRooms.SetColumnSpan(Me.lblplanf, 3)
        Me.lblplanf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblplanf.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplanf.ForeColor = System.Drawing.Color.Maroon
        Me.lblplanf.Location = New System.Drawing.Point(230, 90)
        Me.lblplanf.Name = "lblplanf"
        Me.lblplanf.Size = New System.Drawing.Size(301, 30)
        Me.lblplanf.TabIndex = 640
        Me.lblplanf.Text = "No Definido"
        Me.lblplanf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtPrecioNoche
        '
        Me.TxtPrecioNoche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPrecioNoche.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPrecioNoche.Location = New System.Drawing.Point(230, 123)
        Me.TxtPrecioNoche.MaxLength = 15
        Me.TxtPrecioNoche.Name = "TxtPrecioNoche"
        Me.TxtPrecioNoche.ReadOnly = True
        Me.TxtPrecioNoche.Size = New System.Drawing.Size(150, 29)
        Me.TxtPrecioNoche.TabIndex = 648
        Me.TxtPrecioNoche.Tag = "."
        Me.TxtPrecioNoche.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(3, 90)
        Me.Label65.Name = "Label65"
        Me.pnlRooms.SetRowSpan(Me.Label65, 2)
        Me.Label65.Size = New System.Drawing.Size(151, 62)
        Me.Label65.TabIndex = 632
        Me.Label65.Text = "Planes de Precios"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblelsub
        '
        Me.lblelsub.BackColor = System.Drawing.Color.DimGray
        Me.pnlRooms.SetColumnSpan(Me.lblelsub, 2)
        Me.lblelsub.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblelsub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblelsub.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblelsub.ForeColor = System.Drawing.Color.Gold
        Me.lblelsub.Location = New System.Drawing.Point(470, 120)
        Me.lblelsub.Name = "lblelsub"
        Me.lblelsub.Size = New System.Drawing.Size(217, 32)
        Me.lblelsub.TabIndex = 658
        Me.lblelsub.Text = "0"
        Me.lblelsub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblotrplan
        '
        Me.lblotrplan.BackColor = System.Drawing.Color.Transparent
        Me.lblotrplan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotrplan.ForeColor = System.Drawing.Color.Maroon
        Me.lblotrplan.Location = New System.Drawing.Point(537, 90)
        Me.lblotrplan.Name = "lblotrplan"
        Me.lblotrplan.Size = New System.Drawing.Size(150, 30)
        Me.lblotrplan.TabIndex = 642
        Me.lblotrplan.Text = "No Definido"
        Me.lblotrplan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUbica
        '
        Me.lblUbica.BackColor = System.Drawing.Color.Transparent
        Me.lblUbica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUbica.ForeColor = System.Drawing.Color.Maroon
        Me.lblUbica.Location = New System.Drawing.Point(537, 60)
        Me.lblUbica.Name = "lblUbica"
        Me.lblUbica.Size = New System.Drawing.Size(150, 30)
        Me.lblUbica.TabIndex = 661
        Me.lblUbica.Text = "No Definido"
        Me.lblUbica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNrocamas
        '
        Me.lblNrocamas.AutoSize = True
        Me.pnlRooms.SetColumnSpan(Me.lblNrocamas, 3)
        Me.lblNrocamas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNrocamas.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrocamas.ForeColor = System.Drawing.Color.Maroon
        Me.lblNrocamas.Location = New System.Drawing.Point(160, 30)
        Me.lblNrocamas.Name = "lblNrocamas"
        Me.lblNrocamas.Size = New System.Drawing.Size(304, 30)
        Me.lblNrocamas.TabIndex = 664
        Me.lblNrocamas.Text = "Encontradas"
        Me.lblNrocamas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblhabdescribe
        '
        Me.lblhabdescribe.BackColor = System.Drawing.Color.Transparent
        Me.pnlRooms.SetColumnSpan(Me.lblhabdescribe, 2)
        Me.lblhabdescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblhabdescribe.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhabdescribe.ForeColor = System.Drawing.Color.Maroon
        Me.lblhabdescribe.Location = New System.Drawing.Point(386, 60)
        Me.lblhabdescribe.Name = "lblhabdescribe"
        Me.lblhabdescribe.Size = New System.Drawing.Size(145, 30)
        Me.lblhabdescribe.TabIndex = 656
        Me.lblhabdescribe.Text = "No Definido"
        Me.lblhabdescribe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(3, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 30)
        Me.Label6.TabIndex = 662
        Me.Label6.Text = "Nro. Habitación"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnrohab
        '
        Me.lblnrohab.BackColor = System.Drawing.Color.Gray
        Me.lblnrohab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblnrohab.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblnrohab.ForeColor = System.Drawing.Color.Gold
        Me.lblnrohab.Location = New System.Drawing.Point(230, 60)
        Me.lblnrohab.Name = "lblnrohab"
        Me.lblnrohab.Size = New System.Drawing.Size(150, 30)
        Me.lblnrohab.TabIndex = 660
        Me.lblnrohab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbpicture.Location = New System.Drawing.Point(693, 3)
        Me.pbpicture.Name = "pbpicture"
        Me.pnlRooms.SetRowSpan(Me.pbpicture, 5)
        Me.pbpicture.Size = New System.Drawing.Size(150, 146)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 659
        Me.pbpicture.TabStop = False
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel24.ColumnCount = 5
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 496.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 252.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.lblrequerida, 2, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.lblWayTwo, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.PbhabGet, 3, 0)
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel24.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(3, 164)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(850, 27)
        Me.TableLayoutPanel24.TabIndex = 571
        '
        'lblrequerida
        '
        Me.lblrequerida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrequerida.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrequerida.Location = New System.Drawing.Point(751, 0)
        Me.lblrequerida.Name = "lblrequerida"
        Me.lblrequerida.Size = New System.Drawing.Size(41, 27)
        Me.lblrequerida.TabIndex = 508
        Me.lblrequerida.Text = "0"
        Me.lblrequerida.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(499, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(246, 27)
        Me.Label5.TabIndex = 507
        Me.Label5.Text = "Requeridas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWayTwo
        '
        Me.lblWayTwo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWayTwo.Location = New System.Drawing.Point(3, 0)
        Me.lblWayTwo.Name = "lblWayTwo"
        Me.lblWayTwo.Size = New System.Drawing.Size(490, 27)
        Me.lblWayTwo.TabIndex = 506
        Me.lblWayTwo.Text = "Especificación de Habitaciones"
        Me.lblWayTwo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PbhabGet
        '
        Me.PbhabGet.BackgroundImage = CType(resources.GetObject("PbhabGet.BackgroundImage"), System.Drawing.Image)
        Me.PbhabGet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbhabGet.Location = New System.Drawing.Point(798, 3)
        Me.PbhabGet.Name = "PbhabGet"
        Me.PbhabGet.Size = New System.Drawing.Size(35, 21)
        Me.PbhabGet.TabIndex = 494
        Me.PbhabGet.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 560.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PbFechas, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(850, 35)
        Me.TableLayoutPanel3.TabIndex = 544
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(554, 34)
        Me.Label14.TabIndex = 506
        Me.Label14.Text = "Fechas de Ingreso y Egreso -  Estimated Check-INN / Check-OUT"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PbFechas
        '
        Me.PbFechas.BackgroundImage = CType(resources.GetObject("PbFechas.BackgroundImage"), System.Drawing.Image)
        Me.PbFechas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbFechas.Location = New System.Drawing.Point(795, 3)
        Me.PbFechas.Name = "PbFechas"
        Me.PbFechas.Size = New System.Drawing.Size(35, 29)
        Me.PbFechas.TabIndex = 494
        Me.PbFechas.TabStop = False
        '
        'pnlEstadia
        '
        Me.pnlEstadia.ColumnCount = 8
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 149.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.pnlEstadia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.pnlEstadia.Controls.Add(Me.Label35, 0, 0)
        Me.pnlEstadia.Controls.Add(Me.lbltnoches, 7, 0)
        Me.pnlEstadia.Controls.Add(Me.lblCuantoEs, 6, 0)
        Me.pnlEstadia.Controls.Add(Me.dateOut, 5, 0)
        Me.pnlEstadia.Controls.Add(Me.Label1, 4, 0)
        Me.pnlEstadia.Controls.Add(Me.dateIn, 3, 0)
        Me.pnlEstadia.Controls.Add(Me.Label2, 2, 0)
        Me.pnlEstadia.Controls.Add(Me.cmbestadia, 1, 0)
        Me.pnlEstadia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEstadia.Enabled = False
        Me.pnlEstadia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlEstadia.Location = New System.Drawing.Point(3, 44)
        Me.pnlEstadia.Name = "pnlEstadia"
        Me.pnlEstadia.RowCount = 1
        Me.pnlEstadia.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.pnlEstadia.Size = New System.Drawing.Size(850, 33)
        Me.pnlEstadia.TabIndex = 543
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(103, 33)
        Me.Label35.TabIndex = 628
        Me.Label35.Text = "Tiempo Estadía"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltnoches
        '
        Me.lbltnoches.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltnoches.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltnoches.Location = New System.Drawing.Point(794, 0)
        Me.lbltnoches.Name = "lbltnoches"
        Me.lbltnoches.Size = New System.Drawing.Size(40, 25)
        Me.lbltnoches.TabIndex = 465
        Me.lbltnoches.Text = "0"
        Me.lbltnoches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCuantoEs
        '
        Me.lblCuantoEs.BackColor = System.Drawing.Color.DarkGray
        Me.lblCuantoEs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCuantoEs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCuantoEs.ForeColor = System.Drawing.Color.White
        Me.lblCuantoEs.Location = New System.Drawing.Point(717, 0)
        Me.lblCuantoEs.Name = "lblCuantoEs"
        Me.lblCuantoEs.Size = New System.Drawing.Size(71, 33)
        Me.lblCuantoEs.TabIndex = 464
        Me.lblCuantoEs.Text = "Noches"
        Me.lblCuantoEs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateOut
        '
        Me.dateOut.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateOut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dateOut.Location = New System.Drawing.Point(608, 3)
        Me.dateOut.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.dateOut.Name = "dateOut"
        Me.dateOut.Size = New System.Drawing.Size(103, 25)
        Me.dateOut.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(489, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 33)
        Me.Label1.TabIndex = 462
        Me.Label1.Text = "Fecha de Salida"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateIn
        '
        Me.dateIn.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateIn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dateIn.Location = New System.Drawing.Point(375, 3)
        Me.dateIn.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.dateIn.Name = "dateIn"
        Me.dateIn.Size = New System.Drawing.Size(108, 25)
        Me.dateIn.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(261, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 33)
        Me.Label2.TabIndex = 626
        Me.Label2.Text = "Fecha de Ingreso"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbestadia
        '
        Me.cmbestadia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbestadia.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbestadia.FormattingEnabled = True
        Me.cmbestadia.Location = New System.Drawing.Point(112, 3)
        Me.cmbestadia.MaxLength = 70
        Me.cmbestadia.Name = "cmbestadia"
        Me.cmbestadia.Size = New System.Drawing.Size(143, 25)
        Me.cmbestadia.TabIndex = 627
        Me.cmbestadia.Tag = "0"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 560.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pbHUespedes, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 83)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(850, 35)
        Me.TableLayoutPanel6.TabIndex = 547
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(554, 34)
        Me.Label4.TabIndex = 506
        Me.Label4.Text = "Huespedes - Guests PAX"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbHUespedes
        '
        Me.pbHUespedes.BackgroundImage = CType(resources.GetObject("pbHUespedes.BackgroundImage"), System.Drawing.Image)
        Me.pbHUespedes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbHUespedes.Location = New System.Drawing.Point(797, 3)
        Me.pbHUespedes.Name = "pbHUespedes"
        Me.pbHUespedes.Size = New System.Drawing.Size(33, 29)
        Me.pbHUespedes.TabIndex = 494
        Me.pbHUespedes.TabStop = False
        '
        'Pnlusuarios
        '
        Me.Pnlusuarios.ColumnCount = 8
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.Pnlusuarios.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.Pnlusuarios.Controls.Add(Me.nkids, 3, 0)
        Me.Pnlusuarios.Controls.Add(Me.Label18, 4, 0)
        Me.Pnlusuarios.Controls.Add(Me.nadultos, 1, 0)
        Me.Pnlusuarios.Controls.Add(Me.Label29, 0, 0)
        Me.Pnlusuarios.Controls.Add(Me.Label32, 2, 0)
        Me.Pnlusuarios.Controls.Add(Me.lblTotHuspedes, 7, 0)
        Me.Pnlusuarios.Controls.Add(Me.Label28, 6, 0)
        Me.Pnlusuarios.Controls.Add(Me.ninfantes, 5, 0)
        Me.Pnlusuarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnlusuarios.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Pnlusuarios.Location = New System.Drawing.Point(3, 124)
        Me.Pnlusuarios.Name = "Pnlusuarios"
        Me.Pnlusuarios.RowCount = 1
        Me.Pnlusuarios.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.Pnlusuarios.Size = New System.Drawing.Size(850, 34)
        Me.Pnlusuarios.TabIndex = 548
        '
        'nkids
        '
        Me.nkids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nkids.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.nkids.Location = New System.Drawing.Point(332, 3)
        Me.nkids.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nkids.Name = "nkids"
        Me.nkids.Size = New System.Drawing.Size(64, 27)
        Me.nkids.TabIndex = 544
        Me.nkids.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(402, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(122, 34)
        Me.Label18.TabIndex = 549
        Me.Label18.Text = "Infantes"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nadultos
        '
        Me.nadultos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nadultos.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.nadultos.Location = New System.Drawing.Point(128, 3)
        Me.nadultos.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nadultos.Name = "nadultos"
        Me.nadultos.Size = New System.Drawing.Size(65, 27)
        Me.nadultos.TabIndex = 543
        Me.nadultos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(119, 34)
        Me.Label29.TabIndex = 469
        Me.Label29.Text = "Adultos"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(199, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(127, 34)
        Me.Label32.TabIndex = 471
        Me.Label32.Text = "Niños"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotHuspedes
        '
        Me.lblTotHuspedes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTotHuspedes.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotHuspedes.Location = New System.Drawing.Point(742, 0)
        Me.lblTotHuspedes.Name = "lblTotHuspedes"
        Me.lblTotHuspedes.Size = New System.Drawing.Size(47, 25)
        Me.lblTotHuspedes.TabIndex = 546
        Me.lblTotHuspedes.Text = "0"
        Me.lblTotHuspedes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.DarkGray
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(603, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(133, 34)
        Me.Label28.TabIndex = 545
        Me.Label28.Text = "Huespedes"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ninfantes
        '
        Me.ninfantes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ninfantes.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ninfantes.Location = New System.Drawing.Point(530, 3)
        Me.ninfantes.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.ninfantes.Name = "ninfantes"
        Me.ninfantes.Size = New System.Drawing.Size(67, 27)
        Me.ninfantes.TabIndex = 550
        Me.ninfantes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.pnlHuesedes)
        Me.TabPage2.Controls.Add(Me.ToolStrip5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(862, 464)
        Me.TabPage2.TabIndex = 9
        Me.TabPage2.Text = "2. Huespedes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlHuesedes
        '
        Me.pnlHuesedes.ColumnCount = 1
        Me.pnlHuesedes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlHuesedes.Controls.Add(Me.dbhuespedes, 0, 1)
        Me.pnlHuesedes.Controls.Add(Me.Panel4, 0, 0)
        Me.pnlHuesedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHuesedes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHuesedes.Location = New System.Drawing.Point(3, 42)
        Me.pnlHuesedes.Name = "pnlHuesedes"
        Me.pnlHuesedes.RowCount = 2
        Me.pnlHuesedes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.pnlHuesedes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlHuesedes.Size = New System.Drawing.Size(856, 419)
        Me.pnlHuesedes.TabIndex = 163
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
        Me.dbhuespedes.Size = New System.Drawing.Size(850, 313)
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
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.lblcihuesp)
        Me.Panel4.Controls.Add(Me.lblidenhuesp)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.lblemailhuesp)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.lbltelhuesp)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.lblnamehuesp)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.lblidhuesp)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(850, 94)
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
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DarkGray
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(502, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 15)
        Me.Label10.TabIndex = 577
        Me.Label10.Text = "Nro. Identificación"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DarkGray
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(398, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 25)
        Me.Label11.TabIndex = 534
        Me.Label11.Text = "Correo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DarkGray
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(8, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 25)
        Me.Label12.TabIndex = 527
        Me.Label12.Text = "ID Huesped"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(37, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 25)
        Me.Label13.TabIndex = 525
        Me.Label13.Text = "Huesped Principal"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip5
        '
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.picthuesped, Me.lblhuespedrequier, Me.ToolStripLabel15, Me.ToolStripSeparator17, Me.ToolStripLabel12, Me.LblHuespedasign, Me.ToolStripSeparator7, Me.tladdhuespedes, Me.ToolStripSeparator19, Me.tlquitarhuesped, Me.ToolStripSeparator21})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(856, 39)
        Me.ToolStrip5.TabIndex = 15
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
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
        'TabReserva2
        '
        Me.TabReserva2.Controls.Add(Me.pnlvehiculos)
        Me.TabReserva2.Controls.Add(Me.ToolStrip6)
        Me.TabReserva2.Location = New System.Drawing.Point(4, 30)
        Me.TabReserva2.Name = "TabReserva2"
        Me.TabReserva2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReserva2.Size = New System.Drawing.Size(862, 464)
        Me.TabReserva2.TabIndex = 7
        Me.TabReserva2.Text = "3. Vehiculos"
        Me.TabReserva2.UseVisualStyleBackColor = True
        '
        'pnlvehiculos
        '
        Me.pnlvehiculos.ColumnCount = 1
        Me.pnlvehiculos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlvehiculos.Controls.Add(Me.dbcars, 0, 1)
        Me.pnlvehiculos.Controls.Add(Me.Panel2, 0, 0)
        Me.pnlvehiculos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlvehiculos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlvehiculos.Location = New System.Drawing.Point(3, 42)
        Me.pnlvehiculos.Name = "pnlvehiculos"
        Me.pnlvehiculos.RowCount = 2
        Me.pnlvehiculos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.pnlvehiculos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlvehiculos.Size = New System.Drawing.Size(856, 419)
        Me.pnlvehiculos.TabIndex = 164
        '
        'dbcars
        '
        Me.dbcars.AllowUserToAddRows = False
        Me.dbcars.AllowUserToDeleteRows = False
        Me.dbcars.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dbcars.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcars.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dbcars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcars.Location = New System.Drawing.Point(3, 50)
        Me.dbcars.MultiSelect = False
        Me.dbcars.Name = "dbcars"
        Me.dbcars.ReadOnly = True
        Me.dbcars.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcars.Size = New System.Drawing.Size(850, 366)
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
        Me.Panel2.Size = New System.Drawing.Size(850, 41)
        Me.Panel2.TabIndex = 10
        '
        'lbladdidcars
        '
        Me.lbladdidcars.BackColor = System.Drawing.Color.Maroon
        Me.lbladdidcars.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lbladdidcars.ForeColor = System.Drawing.Color.White
        Me.lbladdidcars.Location = New System.Drawing.Point(352, 2)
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
        Me.chkcarro.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkcarro.Location = New System.Drawing.Point(26, 6)
        Me.chkcarro.Name = "chkcarro"
        Me.chkcarro.Size = New System.Drawing.Size(188, 25)
        Me.chkcarro.TabIndex = 530
        Me.chkcarro.Text = "No poseen vehiculos"
        Me.chkcarro.UseVisualStyleBackColor = True
        '
        'ToolStrip6
        '
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictcars, Me.ToolStripLabel14, Me.ToolStripSeparator22, Me.ToolStripLabel16, Me.LblTotalcarsAsign, Me.ToolStripSeparator23, Me.tladdcars, Me.ToolStripSeparator24, Me.tlremovecars, Me.ToolStripSeparator25})
        Me.ToolStrip6.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(856, 39)
        Me.ToolStrip6.TabIndex = 17
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'pictcars
        '
        Me.pictcars.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcars.Image = My.Resources.Resources._error
        Me.pictcars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcars.Name = "pictcars"
        Me.pictcars.Size = New System.Drawing.Size(36, 36)
        Me.pictcars.Text = "ToolStripButton2"
        '
        'ToolStripLabel14
        '
        Me.ToolStripLabel14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel14.Name = "ToolStripLabel14"
        Me.ToolStripLabel14.Size = New System.Drawing.Size(139, 36)
        Me.ToolStripLabel14.Text = "Vehiculos Vinculados"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel16
        '
        Me.ToolStripLabel16.Name = "ToolStripLabel16"
        Me.ToolStripLabel16.Size = New System.Drawing.Size(68, 36)
        Me.ToolStripLabel16.Text = "Registrados"
        '
        'LblTotalcarsAsign
        '
        Me.LblTotalcarsAsign.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalcarsAsign.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalcarsAsign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalcarsAsign.Name = "LblTotalcarsAsign"
        Me.LblTotalcarsAsign.Size = New System.Drawing.Size(15, 36)
        Me.LblTotalcarsAsign.Text = "0"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 39)
        '
        'tladdcars
        '
        Me.tladdcars.Enabled = False
        Me.tladdcars.Image = My.Resources.Resources.car_add
        Me.tladdcars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladdcars.Name = "tladdcars"
        Me.tladdcars.Size = New System.Drawing.Size(138, 36)
        Me.tladdcars.Text = "Agregar Vehiculos"
        Me.tladdcars.ToolTipText = "Agrega Vehiculos"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 39)
        '
        'tlremovecars
        '
        Me.tlremovecars.Enabled = False
        Me.tlremovecars.Image = My.Resources.Resources.car_delete
        Me.tlremovecars.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremovecars.Name = "tlremovecars"
        Me.tlremovecars.Size = New System.Drawing.Size(36, 36)
        Me.tlremovecars.ToolTipText = "Remover Vehiculos"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 39)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(862, 464)
        Me.TabPage1.TabIndex = 10
        Me.TabPage1.Text = "Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(856, 458)
        Me.TableLayoutPanel2.TabIndex = 545
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 141.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblpedido, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStatus, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTasaCambioGeneral, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label36, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMonedaFact, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFechaReserva, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCtaRestaurant, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 213)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(850, 242)
        Me.TableLayoutPanel1.TabIndex = 546
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.ForeColor = System.Drawing.Color.Maroon
        Me.lblpedido.Location = New System.Drawing.Point(160, 0)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(80, 30)
        Me.lblpedido.TabIndex = 663
        Me.lblpedido.Text = "0"
        Me.lblpedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(151, 30)
        Me.Label23.TabIndex = 619
        Me.Label23.Text = "Id de Pago"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 30)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(151, 30)
        Me.Label25.TabIndex = 620
        Me.Label25.Text = "Estatus de Cuenta"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblStatus, 2)
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblStatus.Location = New System.Drawing.Point(160, 30)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(220, 30)
        Me.lblStatus.TabIndex = 664
        Me.lblStatus.Text = "0"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTasaCambioGeneral
        '
        Me.lblTasaCambioGeneral.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTasaCambioGeneral, 2)
        Me.lblTasaCambioGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTasaCambioGeneral.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTasaCambioGeneral.ForeColor = System.Drawing.Color.Maroon
        Me.lblTasaCambioGeneral.Location = New System.Drawing.Point(386, 60)
        Me.lblTasaCambioGeneral.Name = "lblTasaCambioGeneral"
        Me.lblTasaCambioGeneral.Size = New System.Drawing.Size(160, 30)
        Me.lblTasaCambioGeneral.TabIndex = 666
        Me.lblTasaCambioGeneral.Text = "0"
        Me.lblTasaCambioGeneral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(246, 60)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(134, 30)
        Me.Label36.TabIndex = 665
        Me.Label36.Text = "Tasa de Cambio"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(3, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(151, 30)
        Me.Label40.TabIndex = 667
        Me.Label40.Text = "Moneda de Proceso"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonedaFact
        '
        Me.lblMonedaFact.AutoSize = True
        Me.lblMonedaFact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMonedaFact.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaFact.ForeColor = System.Drawing.Color.Maroon
        Me.lblMonedaFact.Location = New System.Drawing.Point(160, 60)
        Me.lblMonedaFact.Name = "lblMonedaFact"
        Me.lblMonedaFact.Size = New System.Drawing.Size(80, 30)
        Me.lblMonedaFact.TabIndex = 668
        Me.lblMonedaFact.Text = "Bs."
        Me.lblMonedaFact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 30)
        Me.Label7.TabIndex = 669
        Me.Label7.Text = "Fecha de Reserva"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFechaReserva
        '
        Me.lblFechaReserva.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblFechaReserva, 3)
        Me.lblFechaReserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFechaReserva.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaReserva.ForeColor = System.Drawing.Color.Maroon
        Me.lblFechaReserva.Location = New System.Drawing.Point(160, 90)
        Me.lblFechaReserva.Name = "lblFechaReserva"
        Me.lblFechaReserva.Size = New System.Drawing.Size(304, 30)
        Me.lblFechaReserva.TabIndex = 670
        Me.lblFechaReserva.Text = "--/--/----"
        Me.lblFechaReserva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 30)
        Me.Label8.TabIndex = 671
        Me.Label8.Text = "Total Cuenta Restaurant"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCtaRestaurant
        '
        Me.lblCtaRestaurant.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblCtaRestaurant, 2)
        Me.lblCtaRestaurant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCtaRestaurant.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCtaRestaurant.ForeColor = System.Drawing.Color.Maroon
        Me.lblCtaRestaurant.Location = New System.Drawing.Point(160, 120)
        Me.lblCtaRestaurant.Name = "lblCtaRestaurant"
        Me.lblCtaRestaurant.Size = New System.Drawing.Size(220, 30)
        Me.lblCtaRestaurant.TabIndex = 672
        Me.lblCtaRestaurant.Text = "0"
        Me.lblCtaRestaurant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 560.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label51, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel10.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(850, 35)
        Me.TableLayoutPanel10.TabIndex = 544
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(554, 34)
        Me.Label51.TabIndex = 506
        Me.Label51.Text = "Info de la Reserva"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 7
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 141.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.lbltitularReserva, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label30, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label31, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblidclienteorcustomer, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblcustomerorHuespedTipe, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lbldirecc, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.lbltelef, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label20, 4, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.lblemail, 5, 4)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 44)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 5
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(850, 163)
        Me.TableLayoutPanel8.TabIndex = 545
        '
        'lbltitularReserva
        '
        Me.lbltitularReserva.AutoSize = True
        Me.TableLayoutPanel8.SetColumnSpan(Me.lbltitularReserva, 3)
        Me.lbltitularReserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitularReserva.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitularReserva.ForeColor = System.Drawing.Color.Maroon
        Me.lbltitularReserva.Location = New System.Drawing.Point(160, 0)
        Me.lbltitularReserva.Name = "lbltitularReserva"
        Me.lbltitularReserva.Size = New System.Drawing.Size(304, 32)
        Me.lbltitularReserva.TabIndex = 663
        Me.lbltitularReserva.Text = "Encontradas"
        Me.lbltitularReserva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(151, 32)
        Me.Label30.TabIndex = 619
        Me.Label30.Text = "Titular de la Reserva"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(151, 32)
        Me.Label31.TabIndex = 620
        Me.Label31.Text = "Id Cliente"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidclienteorcustomer
        '
        Me.lblidclienteorcustomer.AutoSize = True
        Me.lblidclienteorcustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidclienteorcustomer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidclienteorcustomer.ForeColor = System.Drawing.Color.Maroon
        Me.lblidclienteorcustomer.Location = New System.Drawing.Point(160, 32)
        Me.lblidclienteorcustomer.Name = "lblidclienteorcustomer"
        Me.lblidclienteorcustomer.Size = New System.Drawing.Size(64, 32)
        Me.lblidclienteorcustomer.TabIndex = 664
        Me.lblidclienteorcustomer.Text = "0"
        Me.lblidclienteorcustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 32)
        Me.Label3.TabIndex = 665
        Me.Label3.Text = "Cliente o Husped"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcustomerorHuespedTipe
        '
        Me.lblcustomerorHuespedTipe.AutoSize = True
        Me.TableLayoutPanel8.SetColumnSpan(Me.lblcustomerorHuespedTipe, 3)
        Me.lblcustomerorHuespedTipe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcustomerorHuespedTipe.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcustomerorHuespedTipe.ForeColor = System.Drawing.Color.Maroon
        Me.lblcustomerorHuespedTipe.Location = New System.Drawing.Point(160, 64)
        Me.lblcustomerorHuespedTipe.Name = "lblcustomerorHuespedTipe"
        Me.lblcustomerorHuespedTipe.Size = New System.Drawing.Size(304, 32)
        Me.lblcustomerorHuespedTipe.TabIndex = 666
        Me.lblcustomerorHuespedTipe.Text = "Encontradas"
        Me.lblcustomerorHuespedTipe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(151, 32)
        Me.Label15.TabIndex = 667
        Me.Label15.Text = "Dirección"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldirecc
        '
        Me.lbldirecc.AutoSize = True
        Me.TableLayoutPanel8.SetColumnSpan(Me.lbldirecc, 6)
        Me.lbldirecc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldirecc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldirecc.ForeColor = System.Drawing.Color.Maroon
        Me.lbldirecc.Location = New System.Drawing.Point(160, 96)
        Me.lbldirecc.Name = "lbldirecc"
        Me.lbldirecc.Size = New System.Drawing.Size(687, 32)
        Me.lbldirecc.TabIndex = 668
        Me.lbldirecc.Text = "Encontradas"
        Me.lbldirecc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(151, 35)
        Me.Label17.TabIndex = 669
        Me.Label17.Text = "Teléfono"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltelef
        '
        Me.lbltelef.AutoSize = True
        Me.TableLayoutPanel8.SetColumnSpan(Me.lbltelef, 3)
        Me.lbltelef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltelef.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltelef.ForeColor = System.Drawing.Color.Maroon
        Me.lbltelef.Location = New System.Drawing.Point(160, 128)
        Me.lbltelef.Name = "lbltelef"
        Me.lbltelef.Size = New System.Drawing.Size(304, 35)
        Me.lbltelef.TabIndex = 670
        Me.lbltelef.Text = "Teléfono"
        Me.lbltelef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(470, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 35)
        Me.Label20.TabIndex = 671
        Me.Label20.Text = "E-mail"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblemail
        '
        Me.lblemail.AutoSize = True
        Me.TableLayoutPanel8.SetColumnSpan(Me.lblemail, 2)
        Me.lblemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblemail.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.ForeColor = System.Drawing.Color.Maroon
        Me.lblemail.Location = New System.Drawing.Point(552, 128)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(295, 35)
        Me.lblemail.TabIndex = 672
        Me.lblemail.Text = "Teléfono"
        Me.lblemail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbliva)
        Me.Panel1.Location = New System.Drawing.Point(368, 254)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(97, 36)
        Me.Panel1.TabIndex = 558
        Me.Panel1.Visible = False
        '
        'lbliva
        '
        Me.lbliva.BackColor = System.Drawing.Color.DarkGray
        Me.lbliva.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.ForeColor = System.Drawing.Color.White
        Me.lbliva.Location = New System.Drawing.Point(24, 5)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(10, 15)
        Me.lbliva.TabIndex = 646
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'CheckInOutDone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 561)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckInOutDone"
        Me.Text = "Check-IN / Check-Out"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.TabReserva1.ResumeLayout(False)
        Me.PnlReserva.ResumeLayout(False)
        Me.PnlReserva.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.pnlRooms.ResumeLayout(False)
        Me.pnlRooms.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel24.ResumeLayout(False)
        CType(Me.PbhabGet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.PbFechas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEstadia.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.pbHUespedes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnlusuarios.ResumeLayout(False)
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ninfantes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlHuesedes.ResumeLayout(False)
        CType(Me.dbhuespedes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabReserva2.ResumeLayout(False)
        Me.TabReserva2.PerformLayout()
        Me.pnlvehiculos.ResumeLayout(False)
        CType(Me.dbcars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

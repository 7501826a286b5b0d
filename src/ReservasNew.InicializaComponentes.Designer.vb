Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel14 = New System.Windows.Forms.ToolStripLabel()
        Me.lbloperador = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdReservaMain = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.lblFechaReserva = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblMonedaFact = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblTasaCambioGeneral = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TlNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlconsultar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlDescartar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlFinalizar = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel28 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbResult = New System.Windows.Forms.PictureBox()
        Me.lblWay = New System.Windows.Forms.Label()
        Me.PbReserva = New System.Windows.Forms.ProgressBar()
        Me.PbFloat = New System.Windows.Forms.PictureBox()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabReserva1 = New System.Windows.Forms.TabPage()
        Me.PnlReserva = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbFechas = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbestadia = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dateIn = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dateOut = New System.Windows.Forms.DateTimePicker()
        Me.lblCuantoEs = New System.Windows.Forms.Label()
        Me.lbltnoches = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbRooms = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nHabitaciones = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblHabitaciones = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbHUespedes = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nadultos = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nkids = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ninfantes = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblTotHuspedes = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbTitular = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblalerta = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.lbltelV = New System.Windows.Forms.Label()
        Me.lblDirv = New System.Windows.Forms.Label()
        Me.dbx = New System.Windows.Forms.DataGridView()
        Me.TabReserva2 = New System.Windows.Forms.TabPage()
        Me.PnlHabit = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbhabGet = New System.Windows.Forms.PictureBox()
        Me.lblWayTwo = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tlEditPrice = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DefinirElPrecioManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlIncluir = New System.Windows.Forms.ToolStripButton()
        Me.tlRemover = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlContinuar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIngreso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSalida = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.pbhab1 = New System.Windows.Forms.PictureBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cmbnrocamas = New System.Windows.Forms.ComboBox()
        Me.pbHab2 = New System.Windows.Forms.PictureBox()
        Me.lblIndica = New System.Windows.Forms.Label()
        Me.btnplan = New System.Windows.Forms.Button()
        Me.lblplanf = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TxtPrecioNoche = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblSub = New System.Windows.Forms.Label()
        Me.lblIndTotal = New System.Windows.Forms.Label()
        Me.dbreser = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblTotalHabInlcuidas = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblrequerida = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblTotalSuma = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblTotalSumaDIV = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PnlFormaliza = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlReservaOficial = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtprocedencia = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbambitofly = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtaerolinea = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtfynumber = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txthoravuelo = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtequipaje = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txttransportehotel = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PnlCuentas = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbVinculated = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblTcuentasVinc = New System.Windows.Forms.Label()
        Me.dbCuentas = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbltotcuenta1 = New System.Windows.Forms.Label()
        Me.lbltotcuenta1DIV = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbltotfacturado1 = New System.Windows.Forms.Label()
        Me.lbltotfacturado1DIV = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbltotalsaldo1 = New System.Windows.Forms.Label()
        Me.lbltotalsaldo1DIV = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.TlSeleccAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlOpenCount = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlFacturar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FacturarCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarAdelantoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSele = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblCtaNroSelect = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.lblidplan = New System.Windows.Forms.Label()
        Me.lblotrplan = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblPrecio1 = New System.Windows.Forms.Label()
        Me.lblprecio2 = New System.Windows.Forms.Label()
        Me.lblTCategoria = New System.Windows.Forms.Label()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel28.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabReserva1.SuspendLayout()
        Me.PnlReserva.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabReserva2.SuspendLayout()
        Me.PnlHabit.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PnlFormaliza.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PnlCuentas.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PbResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbFloat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbFechas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nHabitaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHUespedes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ninfantes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTitular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbhabGet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbhab1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHab2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbVinculated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbCuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Text = "&Salir"
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel14, Me.lbloperador, Me.ToolStripSeparator12, Me.ToolStripLabel6, Me.lblIdReservaMain, Me.ToolStripSeparator5, Me.ToolStripLabel8, Me.lblStatus, Me.ToolStripSeparator9, Me.ToolStripLabel11, Me.lblFechaReserva, Me.ToolStripSeparator23, Me.ToolStripLabel1, Me.lblMonedaFact, Me.ToolStripLabel4, Me.lblTasaCambioGeneral, Me.ToolStripSeparator13, Me.tlPrint, Me.ToolStripSeparator22, Me.cmdexit})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.TabIndex = 1
        '
        'ToolStripLabel14
        '
        Me.ToolStripLabel14.Text = "Operador:"
        Me.ToolStripLabel14.Name = "ToolStripLabel14"
        '
        'lbloperador
        '
        Me.lbloperador.Text = ""
        Me.lbloperador.Name = "lbloperador"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Text = "Reserva Nro.:"
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'lblIdReservaMain
        '
        Me.lblIdReservaMain.Text = "0"
        Me.lblIdReservaMain.Name = "lblIdReservaMain"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Text = "Status:"
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        '
        'lblStatus
        '
        Me.lblStatus.Text = ""
        Me.lblStatus.Name = "lblStatus"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Text = "Fecha de Reserva:"
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        '
        'lblFechaReserva
        '
        Me.lblFechaReserva.Text = ""
        Me.lblFechaReserva.Name = "lblFechaReserva"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Text = "Moneda:"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'lblMonedaFact
        '
        Me.lblMonedaFact.Text = ""
        Me.lblMonedaFact.Name = "lblMonedaFact"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Text = "Tasa de cambio:"
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'lblTasaCambioGeneral
        '
        Me.lblTasaCambioGeneral.Text = "1"
        Me.lblTasaCambioGeneral.Name = "lblTasaCambioGeneral"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'tlPrint
        '
        Me.tlPrint.Text = "Imprimir"
        Me.tlPrint.Name = "tlPrint"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'cmdexit
        '
        Me.cmdexit.Text = "Salir"
        Me.cmdexit.Name = "cmdexit"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNew, Me.ToolStripSeparator7, Me.Tlconsultar, Me.ToolStripSeparator11, Me.tlDescartar, Me.ToolStripSeparator2, Me.TlEdit, Me.TlSave, Me.ToolStripSeparator3, Me.TlFinalizar})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.TabIndex = 2
        '
        'TlNew
        '
        Me.TlNew.Text = "Nueva Reserva"
        Me.TlNew.Name = "TlNew"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'Tlconsultar
        '
        Me.Tlconsultar.Enabled = False
        Me.Tlconsultar.Text = "Consultar disponibilidad para Iniciar"
        Me.Tlconsultar.Name = "Tlconsultar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'tlDescartar
        '
        Me.tlDescartar.Enabled = False
        Me.tlDescartar.Text = "Descartar"
        Me.tlDescartar.Name = "tlDescartar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Text = "Editar"
        Me.TlEdit.Name = "TlEdit"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
        Me.TlSave.Text = "Guardar"
        Me.TlSave.Name = "TlSave"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'TlFinalizar
        '
        Me.TlFinalizar.Enabled = False
        Me.TlFinalizar.Text = "Finalizar Reserva"
        Me.TlFinalizar.Name = "TlFinalizar"
        '
        'TableLayoutPanel28
        '
        Me.TableLayoutPanel28.Controls.Add(Me.PbResult, 0, 0)
        Me.TableLayoutPanel28.Controls.Add(Me.lblWay, 1, 0)
        Me.TableLayoutPanel28.Controls.Add(Me.PbReserva, 2, 0)
        Me.TableLayoutPanel28.ColumnCount = 3
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel28.RowCount = 1
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel28.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel28.Size = New System.Drawing.Size(1000, 28)
        Me.TableLayoutPanel28.Name = "TableLayoutPanel28"
        Me.TableLayoutPanel28.TabIndex = 3
        '
        'PbResult
        '
        Me.PbResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PbResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbResult.TabStop = False
        Me.PbResult.Name = "PbResult"
        '
        'lblWay
        '
        Me.lblWay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWay.Text = ""
        Me.lblWay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWay.Name = "lblWay"
        '
        'PbReserva
        '
        Me.PbReserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbReserva.Name = "PbReserva"
        '
        'PbFloat
        '
        Me.PbFloat.BackColor = System.Drawing.Color.Transparent
        Me.PbFloat.Location = New System.Drawing.Point(25, 0)
        Me.PbFloat.Size = New System.Drawing.Size(16, 16)
        Me.PbFloat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbFloat.TabStop = False
        Me.PbFloat.Visible = False
        Me.PbFloat.Name = "PbFloat"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabReserva1)
        Me.tab2.Controls.Add(Me.TabReserva2)
        Me.tab2.Controls.Add(Me.TabPage2)
        Me.tab2.Controls.Add(Me.TabPage1)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Name = "tab2"
        Me.tab2.TabIndex = 4
        '
        'TabReserva1
        '
        Me.TabReserva1.Controls.Add(Me.PnlReserva)
        Me.TabReserva1.Text = "1. Reserva"
        Me.TabReserva1.UseVisualStyleBackColor = True
        Me.TabReserva1.Name = "TabReserva1"
        Me.TabReserva1.TabIndex = 0
        '
        'PnlReserva
        '
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel7, 0, 5)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.PnlReserva.Controls.Add(Me.TableLayoutPanel9, 1, 1)
        Me.PnlReserva.Controls.Add(Me.dbx, 0, 6)
        Me.PnlReserva.ColumnCount = 2
        Me.PnlReserva.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PnlReserva.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PnlReserva.RowCount = 7
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.PnlReserva.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlReserva.SetRowSpan(Me.TableLayoutPanel9, 5)
        Me.PnlReserva.SetColumnSpan(Me.dbx, 2)
        Me.PnlReserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlReserva.Enabled = False
        Me.PnlReserva.Name = "PnlReserva"
        Me.PnlReserva.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.PbFechas, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PbFechas
        '
        Me.PbFechas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PbFechas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbFechas.TabStop = False
        Me.PbFechas.Name = "PbFechas"
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Text = "Fechas de la estadía"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Name = "Label14"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbestadia, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dateIn, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dateOut, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCuantoEs, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltnoches, 1, 2)
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbestadia, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Text = "Tipo de estadía"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Name = "Label35"
        '
        'cmbestadia
        '
        Me.cmbestadia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbestadia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbestadia.FormattingEnabled = True
        Me.cmbestadia.Name = "cmbestadia"
        Me.cmbestadia.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Text = "Check-In"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        '
        'dateIn
        '
        Me.dateIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dateIn.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateIn.Name = "dateIn"
        Me.dateIn.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = "Check-Out"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        '
        'dateOut
        '
        Me.dateOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dateOut.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateOut.Name = "dateOut"
        Me.dateOut.TabIndex = 2
        '
        'lblCuantoEs
        '
        Me.lblCuantoEs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCuantoEs.Text = "Noches"
        Me.lblCuantoEs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCuantoEs.Name = "lblCuantoEs"
        '
        'lbltnoches
        '
        Me.lbltnoches.BackColor = System.Drawing.Color.White
        Me.lbltnoches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltnoches.Text = "0"
        Me.lbltnoches.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltnoches.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltnoches.Name = "lbltnoches"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Controls.Add(Me.PbRooms, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'PbRooms
        '
        Me.PbRooms.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PbRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbRooms.TabStop = False
        Me.PbRooms.Name = "PbRooms"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Text = "Habitaciones"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.nHabitaciones, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblHabitaciones, 3, 0)
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Text = "Nro. de habitaciones"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Name = "Label18"
        '
        'nHabitaciones
        '
        Me.nHabitaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nHabitaciones.Name = "nHabitaciones"
        Me.nHabitaciones.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Text = "Requeridas"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Name = "Label19"
        '
        'lblHabitaciones
        '
        Me.lblHabitaciones.BackColor = System.Drawing.Color.White
        Me.lblHabitaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHabitaciones.Text = "0"
        Me.lblHabitaciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHabitaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHabitaciones.Name = "lblHabitaciones"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Controls.Add(Me.pbHUespedes, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'pbHUespedes
        '
        Me.pbHUespedes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbHUespedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbHUespedes.TabStop = False
        Me.pbHUespedes.Name = "pbHUespedes"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Text = "Huéspedes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Controls.Add(Me.Label32, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.nadultos, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.nkids, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.ninfantes, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label28, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblTotHuspedes, 3, 1)
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Text = "Adultos"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Name = "Label32"
        '
        'nadultos
        '
        Me.nadultos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nadultos.Name = "nadultos"
        Me.nadultos.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Text = "Niños"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Name = "Label29"
        '
        'nkids
        '
        Me.nkids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nkids.Name = "nkids"
        Me.nkids.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Text = "Infantes"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Name = "Label11"
        '
        'ninfantes
        '
        Me.ninfantes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ninfantes.Name = "ninfantes"
        Me.ninfantes.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Text = "Total huéspedes"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Name = "Label28"
        '
        'lblTotHuspedes
        '
        Me.lblTotHuspedes.BackColor = System.Drawing.Color.White
        Me.lblTotHuspedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotHuspedes.Text = "0"
        Me.lblTotHuspedes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotHuspedes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotHuspedes.Name = "lblTotHuspedes"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.Controls.Add(Me.pbTitular, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.TabIndex = 6
        '
        'pbTitular
        '
        Me.pbTitular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbTitular.TabStop = False
        Me.pbTitular.Name = "pbTitular"
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Text = "Titular de la reserva"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cmbCustomerorHuesped, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblidHuspedorCustomer, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label25, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtRifTitular, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.BtnSEarchCustomer, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtNombreTitular, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel1, 0, 3)
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.SetColumnSpan(Me.txtNombreTitular, 3)
        Me.TableLayoutPanel9.SetColumnSpan(Me.Panel1, 4)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Text = "Facturar a"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        '
        'cmbCustomerorHuesped
        '
        Me.cmbCustomerorHuesped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCustomerorHuesped.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerorHuesped.FormattingEnabled = True
        Me.cmbCustomerorHuesped.Name = "cmbCustomerorHuesped"
        Me.cmbCustomerorHuesped.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Text = "ID"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Name = "Label23"
        '
        'lblidHuspedorCustomer
        '
        Me.lblidHuspedorCustomer.BackColor = System.Drawing.Color.White
        Me.lblidHuspedorCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidHuspedorCustomer.Text = "0"
        Me.lblidHuspedorCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidHuspedorCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblidHuspedorCustomer.Name = "lblidHuspedorCustomer"
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Text = "RIF"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Name = "Label25"
        '
        'txtRifTitular
        '
        Me.txtRifTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRifTitular.Name = "txtRifTitular"
        Me.txtRifTitular.TabIndex = 1
        '
        'BtnSEarchCustomer
        '
        Me.BtnSEarchCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSEarchCustomer.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnSEarchCustomer.Text = "Buscar"
        Me.BtnSEarchCustomer.UseVisualStyleBackColor = True
        Me.BtnSEarchCustomer.Name = "BtnSEarchCustomer"
        Me.BtnSEarchCustomer.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Text = "Nombre"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Name = "Label7"
        '
        'txtNombreTitular
        '
        Me.txtNombreTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombreTitular.Name = "txtNombreTitular"
        Me.txtNombreTitular.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblalerta)
        Me.Panel1.Controls.Add(Me.LblEmail)
        Me.Panel1.Controls.Add(Me.lbltelV)
        Me.Panel1.Controls.Add(Me.lblDirv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 4
        '
        'lblalerta
        '
        Me.lblalerta.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblalerta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblalerta.ForeColor = System.Drawing.Color.Red
        Me.lblalerta.Size = New System.Drawing.Size(400, 20)
        Me.lblalerta.Text = ""
        Me.lblalerta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblalerta.Name = "lblalerta"
        '
        'LblEmail
        '
        Me.LblEmail.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblEmail.Size = New System.Drawing.Size(400, 20)
        Me.LblEmail.Text = ""
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEmail.Name = "LblEmail"
        '
        'lbltelV
        '
        Me.lbltelV.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltelV.Size = New System.Drawing.Size(400, 20)
        Me.lbltelV.Text = ""
        Me.lbltelV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltelV.Name = "lbltelV"
        '
        'lblDirv
        '
        Me.lblDirv.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDirv.Size = New System.Drawing.Size(400, 20)
        Me.lblDirv.Text = ""
        Me.lblDirv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDirv.Name = "lblDirv"
        '
        'dbx
        '
        Me.dbx.AllowUserToAddRows = False
        Me.dbx.AllowUserToDeleteRows = False
        Me.dbx.AllowUserToResizeRows = False
        Me.dbx.BackgroundColor = System.Drawing.Color.White
        Me.dbx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbx.MultiSelect = False
        Me.dbx.ReadOnly = True
        Me.dbx.RowHeadersVisible = False
        Me.dbx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbx.ColumnHeadersVisible = False
        Me.dbx.Name = "dbx"
        Me.dbx.TabIndex = 8
        '
        'TabReserva2
        '
        Me.TabReserva2.Controls.Add(Me.PnlHabit)
        Me.TabReserva2.Text = "2. Habitaciones"
        Me.TabReserva2.UseVisualStyleBackColor = True
        Me.TabReserva2.Name = "TabReserva2"
        Me.TabReserva2.TabIndex = 1
        '
        'PnlHabit
        '
        Me.PnlHabit.Controls.Add(Me.TableLayoutPanel24, 0, 0)
        Me.PnlHabit.Controls.Add(Me.ToolStrip5, 0, 1)
        Me.PnlHabit.Controls.Add(Me.TableLayoutPanel14, 0, 2)
        Me.PnlHabit.Controls.Add(Me.dbreser, 0, 3)
        Me.PnlHabit.Controls.Add(Me.TableLayoutPanel16, 0, 4)
        Me.PnlHabit.ColumnCount = 1
        Me.PnlHabit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlHabit.RowCount = 5
        Me.PnlHabit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.PnlHabit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.PnlHabit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.PnlHabit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlHabit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.PnlHabit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlHabit.Enabled = False
        Me.PnlHabit.Name = "PnlHabit"
        Me.PnlHabit.TabIndex = 0
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.Controls.Add(Me.PbhabGet, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.lblWayTwo, 1, 0)
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.TabIndex = 0
        '
        'PbhabGet
        '
        Me.PbhabGet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PbhabGet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbhabGet.TabStop = False
        Me.PbhabGet.Name = "PbhabGet"
        '
        'lblWayTwo
        '
        Me.lblWayTwo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWayTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWayTwo.Text = "Seleccione tipo, categoría y plan de las habitaciones requeridas"
        Me.lblWayTwo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWayTwo.Name = "lblWayTwo"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlEditPrice, Me.ToolStripSeparator14, Me.TlIncluir, Me.tlRemover, Me.ToolStripSeparator15, Me.tlContinuar, Me.ToolStripSeparator17, Me.ToolStripLabel9, Me.lblIngreso, Me.ToolStripLabel10, Me.lblSalida})
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.TabIndex = 1
        '
        'tlEditPrice
        '
        Me.tlEditPrice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirElPrecioManualmenteToolStripMenuItem})
        Me.tlEditPrice.Enabled = False
        Me.tlEditPrice.Text = "Precio"
        Me.tlEditPrice.Name = "tlEditPrice"
        '
        'DefinirElPrecioManualmenteToolStripMenuItem
        '
        Me.DefinirElPrecioManualmenteToolStripMenuItem.Text = "Definir el precio manualmente"
        Me.DefinirElPrecioManualmenteToolStripMenuItem.Name = "DefinirElPrecioManualmenteToolStripMenuItem"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'TlIncluir
        '
        Me.TlIncluir.Enabled = False
        Me.TlIncluir.Text = "Incluir"
        Me.TlIncluir.Name = "TlIncluir"
        '
        'tlRemover
        '
        Me.tlRemover.Enabled = False
        Me.tlRemover.Text = "Remover"
        Me.tlRemover.Name = "tlRemover"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'tlContinuar
        '
        Me.tlContinuar.Enabled = False
        Me.tlContinuar.Text = "Continuar"
        Me.tlContinuar.Name = "tlContinuar"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Text = "Ingreso:"
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        '
        'lblIngreso
        '
        Me.lblIngreso.Text = "---"
        Me.lblIngreso.Name = "lblIngreso"
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Text = "Salida:"
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        '
        'lblSalida
        '
        Me.lblSalida.Text = "---"
        Me.lblSalida.Name = "lblSalida"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.cmbtipo, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.pbhab1, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label62, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.cmbnrocamas, 4, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.pbHab2, 5, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblIndica, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.btnplan, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.lblplanf, 1, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.Label65, 3, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.TxtPrecioNoche, 4, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.Label34, 5, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.Label64, 0, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.txtcant, 1, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.Label67, 3, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.lblSub, 4, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.lblIndTotal, 0, 4)
        Me.TableLayoutPanel14.ColumnCount = 6
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel14.RowCount = 5
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.SetColumnSpan(Me.lblIndica, 6)
        Me.TableLayoutPanel14.SetColumnSpan(Me.lblplanf, 2)
        Me.TableLayoutPanel14.SetColumnSpan(Me.lblIndTotal, 6)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Text = "Tipo"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Name = "Label21"
        '
        'cmbtipo
        '
        Me.cmbtipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.TabIndex = 0
        '
        'pbhab1
        '
        Me.pbhab1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbhab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbhab1.TabStop = False
        Me.pbhab1.Name = "pbhab1"
        '
        'Label62
        '
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.Text = "Categoría"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label62.Name = "Label62"
        '
        'cmbnrocamas
        '
        Me.cmbnrocamas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbnrocamas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnrocamas.FormattingEnabled = True
        Me.cmbnrocamas.Name = "cmbnrocamas"
        Me.cmbnrocamas.TabIndex = 1
        '
        'pbHab2
        '
        Me.pbHab2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbHab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbHab2.TabStop = False
        Me.pbHab2.Name = "pbHab2"
        '
        'lblIndica
        '
        Me.lblIndica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIndica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndica.Text = ""
        Me.lblIndica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIndica.Name = "lblIndica"
        '
        'btnplan
        '
        Me.btnplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnplan.Margin = New System.Windows.Forms.Padding(1)
        Me.btnplan.Text = "Plan..."
        Me.btnplan.UseVisualStyleBackColor = True
        Me.btnplan.Name = "btnplan"
        Me.btnplan.TabIndex = 2
        '
        'lblplanf
        '
        Me.lblplanf.BackColor = System.Drawing.Color.White
        Me.lblplanf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblplanf.Text = ""
        Me.lblplanf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblplanf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblplanf.Name = "lblplanf"
        '
        'Label65
        '
        Me.Label65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label65.Text = "Precio por noche"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label65.Name = "Label65"
        '
        'TxtPrecioNoche
        '
        Me.TxtPrecioNoche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPrecioNoche.ReadOnly = True
        Me.TxtPrecioNoche.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrecioNoche.Name = "TxtPrecioNoche"
        Me.TxtPrecioNoche.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Text = ""
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Name = "Label34"
        '
        'Label64
        '
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label64.Text = "Cantidad"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label64.Name = "Label64"
        '
        'txtcant
        '
        Me.txtcant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtcant.Name = "txtcant"
        Me.txtcant.TabIndex = 4
        '
        'Label67
        '
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label67.Text = "Sub-Total"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label67.Name = "Label67"
        '
        'lblSub
        '
        Me.lblSub.BackColor = System.Drawing.Color.White
        Me.lblSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSub.Text = "0"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSub.Name = "lblSub"
        '
        'lblIndTotal
        '
        Me.lblIndTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIndTotal.Text = "Precio x Noche x Cantidad Habitaciones"
        Me.lblIndTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIndTotal.Name = "lblIndTotal"
        '
        'dbreser
        '
        Me.dbreser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbreser.AllowUserToAddRows = False
        Me.dbreser.AllowUserToDeleteRows = False
        Me.dbreser.AllowUserToResizeRows = False
        Me.dbreser.BackgroundColor = System.Drawing.Color.White
        Me.dbreser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbreser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbreser.MultiSelect = False
        Me.dbreser.ReadOnly = True
        Me.dbreser.RowHeadersVisible = False
        Me.dbreser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbreser.Name = "dbreser"
        Me.dbreser.TabIndex = 3
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.Controls.Add(Me.Label33, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblTotalHabInlcuidas, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblrequerida, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label70, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.lblTotalSuma, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label69, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.lblTotalSumaDIV, 3, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label68, 4, 1)
        Me.TableLayoutPanel16.ColumnCount = 5
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Text = "Habitaciones incluidas"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Name = "Label33"
        '
        'lblTotalHabInlcuidas
        '
        Me.lblTotalHabInlcuidas.BackColor = System.Drawing.Color.White
        Me.lblTotalHabInlcuidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalHabInlcuidas.Text = "0"
        Me.lblTotalHabInlcuidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalHabInlcuidas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalHabInlcuidas.Name = "lblTotalHabInlcuidas"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Text = "Requeridas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        '
        'lblrequerida
        '
        Me.lblrequerida.BackColor = System.Drawing.Color.White
        Me.lblrequerida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrequerida.Text = "0"
        Me.lblrequerida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrequerida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblrequerida.Name = "lblrequerida"
        '
        'Label70
        '
        Me.Label70.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label70.Text = "Total"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label70.Name = "Label70"
        '
        'lblTotalSuma
        '
        Me.lblTotalSuma.BackColor = System.Drawing.Color.White
        Me.lblTotalSuma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalSuma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSuma.Text = "0"
        Me.lblTotalSuma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalSuma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalSuma.Name = "lblTotalSuma"
        '
        'Label69
        '
        Me.Label69.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label69.Text = ""
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label69.Name = "Label69"
        '
        'lblTotalSumaDIV
        '
        Me.lblTotalSumaDIV.BackColor = System.Drawing.Color.White
        Me.lblTotalSumaDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalSumaDIV.Text = ""
        Me.lblTotalSumaDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalSumaDIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalSumaDIV.Name = "lblTotalSumaDIV"
        '
        'Label68
        '
        Me.Label68.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label68.Text = ""
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label68.Name = "Label68"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PnlFormaliza)
        Me.TabPage2.Text = "3. Formalizar"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 2
        '
        'PnlFormaliza
        '
        Me.PnlFormaliza.Controls.Add(Me.ToolStrip6, 0, 0)
        Me.PnlFormaliza.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.PnlFormaliza.ColumnCount = 1
        Me.PnlFormaliza.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlFormaliza.RowCount = 2
        Me.PnlFormaliza.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.PnlFormaliza.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlFormaliza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFormaliza.Enabled = False
        Me.PnlFormaliza.Name = "PnlFormaliza"
        Me.PnlFormaliza.TabIndex = 0
        '
        'ToolStrip6
        '
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator18, Me.tlReservaOficial, Me.ToolStripSeparator20})
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.TabIndex = 0
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'tlReservaOficial
        '
        Me.tlReservaOficial.Enabled = False
        Me.tlReservaOficial.Text = "Formalizar Reserva"
        Me.tlReservaOficial.Name = "tlReservaOficial"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.Label42, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtObservaciones, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label44, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprocedencia, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label45, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbambitofly, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label47, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtaerolinea, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label46, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfynumber, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label58, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txthoravuelo, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label59, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtequipaje, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label100, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txttransportehotel, 1, 4)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtObservaciones, 3)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txttransportehotel, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Text = "Observaciones"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label42.Name = "Label42"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.ReadOnly = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Text = "Lugar de procedencia"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label44.Name = "Label44"
        '
        'txtprocedencia
        '
        Me.txtprocedencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprocedencia.ReadOnly = True
        Me.txtprocedencia.Name = "txtprocedencia"
        Me.txtprocedencia.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Text = "Ámbito de vuelo"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Name = "Label45"
        '
        'cmbambitofly
        '
        Me.cmbambitofly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbambitofly.Enabled = False
        Me.cmbambitofly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbambitofly.FormattingEnabled = True
        Me.cmbambitofly.Name = "cmbambitofly"
        Me.cmbambitofly.TabIndex = 2
        '
        'Label47
        '
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.Text = "Aerolínea"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label47.Name = "Label47"
        '
        'txtaerolinea
        '
        Me.txtaerolinea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtaerolinea.ReadOnly = True
        Me.txtaerolinea.Name = "txtaerolinea"
        Me.txtaerolinea.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Text = "Número de vuelo"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label46.Name = "Label46"
        '
        'txtfynumber
        '
        Me.txtfynumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfynumber.ReadOnly = True
        Me.txtfynumber.Name = "txtfynumber"
        Me.txtfynumber.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.Text = "Hora llegada vuelo"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label58.Name = "Label58"
        '
        'txthoravuelo
        '
        Me.txthoravuelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txthoravuelo.ReadOnly = True
        Me.txthoravuelo.Name = "txthoravuelo"
        Me.txthoravuelo.TabIndex = 5
        '
        'Label59
        '
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label59.Text = "Datos de equipaje"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label59.Name = "Label59"
        '
        'txtequipaje
        '
        Me.txtequipaje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtequipaje.ReadOnly = True
        Me.txtequipaje.Name = "txtequipaje"
        Me.txtequipaje.TabIndex = 6
        '
        'Label100
        '
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Text = "Transporte al hotel"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label100.Name = "Label100"
        '
        'txttransportehotel
        '
        Me.txttransportehotel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttransportehotel.ReadOnly = True
        Me.txttransportehotel.Name = "txttransportehotel"
        Me.txttransportehotel.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PnlCuentas)
        Me.TabPage1.Controls.Add(Me.ToolStrip4)
        Me.TabPage1.Text = "4. Cuentas"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 3
        '
        'PnlCuentas
        '
        Me.PnlCuentas.Controls.Add(Me.TableLayoutPanel19, 0, 0)
        Me.PnlCuentas.Controls.Add(Me.dbCuentas, 0, 1)
        Me.PnlCuentas.Controls.Add(Me.TableLayoutPanel15, 0, 2)
        Me.PnlCuentas.ColumnCount = 1
        Me.PnlCuentas.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlCuentas.RowCount = 3
        Me.PnlCuentas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.PnlCuentas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlCuentas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.PnlCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlCuentas.Enabled = False
        Me.PnlCuentas.Name = "PnlCuentas"
        Me.PnlCuentas.TabIndex = 0
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.Controls.Add(Me.PbVinculated, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label43, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblTcuentasVinc, 2, 0)
        Me.TableLayoutPanel19.ColumnCount = 3
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.TabIndex = 0
        '
        'PbVinculated
        '
        Me.PbVinculated.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PbVinculated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbVinculated.TabStop = False
        Me.PbVinculated.Name = "PbVinculated"
        '
        'Label43
        '
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Text = "Cuentas vinculadas"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Name = "Label43"
        '
        'lblTcuentasVinc
        '
        Me.lblTcuentasVinc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTcuentasVinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTcuentasVinc.Text = "0"
        Me.lblTcuentasVinc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTcuentasVinc.Name = "lblTcuentasVinc"
        '
        'dbCuentas
        '
        Me.dbCuentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbCuentas.AllowUserToAddRows = False
        Me.dbCuentas.AllowUserToDeleteRows = False
        Me.dbCuentas.AllowUserToResizeRows = False
        Me.dbCuentas.BackgroundColor = System.Drawing.Color.White
        Me.dbCuentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbCuentas.MultiSelect = False
        Me.dbCuentas.ReadOnly = True
        Me.dbCuentas.RowHeadersVisible = False
        Me.dbCuentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbCuentas.Name = "dbCuentas"
        Me.dbCuentas.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.Controls.Add(Me.Label24, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label39, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label37, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotcuenta1, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotcuenta1DIV, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotfacturado1, 1, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotfacturado1DIV, 2, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotalsaldo1, 1, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.lbltotalsaldo1DIV, 2, 3)
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowCount = 4
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Text = ""
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Name = "Label24"
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Text = ""
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.Name = "Label39"
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Text = "Total cuentas"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Name = "Label37"
        '
        'lbltotcuenta1
        '
        Me.lbltotcuenta1.BackColor = System.Drawing.Color.White
        Me.lbltotcuenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotcuenta1.Text = "0"
        Me.lbltotcuenta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcuenta1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotcuenta1.Name = "lbltotcuenta1"
        '
        'lbltotcuenta1DIV
        '
        Me.lbltotcuenta1DIV.BackColor = System.Drawing.Color.White
        Me.lbltotcuenta1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotcuenta1DIV.Text = "0"
        Me.lbltotcuenta1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcuenta1DIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotcuenta1DIV.Name = "lbltotcuenta1DIV"
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Text = "Total facturado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Name = "Label9"
        '
        'lbltotfacturado1
        '
        Me.lbltotfacturado1.BackColor = System.Drawing.Color.White
        Me.lbltotfacturado1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotfacturado1.Text = "0"
        Me.lbltotfacturado1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotfacturado1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotfacturado1.Name = "lbltotfacturado1"
        '
        'lbltotfacturado1DIV
        '
        Me.lbltotfacturado1DIV.BackColor = System.Drawing.Color.White
        Me.lbltotfacturado1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotfacturado1DIV.Text = "0"
        Me.lbltotfacturado1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotfacturado1DIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotfacturado1DIV.Name = "lbltotfacturado1DIV"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Text = "Saldo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Name = "Label10"
        '
        'lbltotalsaldo1
        '
        Me.lbltotalsaldo1.BackColor = System.Drawing.Color.White
        Me.lbltotalsaldo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalsaldo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalsaldo1.Text = "0"
        Me.lbltotalsaldo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalsaldo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotalsaldo1.Name = "lbltotalsaldo1"
        '
        'lbltotalsaldo1DIV
        '
        Me.lbltotalsaldo1DIV.BackColor = System.Drawing.Color.White
        Me.lbltotalsaldo1DIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalsaldo1DIV.Text = "0"
        Me.lbltotalsaldo1DIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalsaldo1DIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotalsaldo1DIV.Name = "lbltotalsaldo1DIV"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlSeleccAll, Me.ToolStripSeparator6, Me.TlOpenCount, Me.ToolStripSeparator8, Me.TlFacturar, Me.ToolStripSeparator10, Me.ToolStripLabel2, Me.lblSele, Me.ToolStripSeparator21, Me.ToolStripLabel3, Me.lblCtaNroSelect})
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.TabIndex = 1
        '
        'TlSeleccAll
        '
        Me.TlSeleccAll.Enabled = False
        Me.TlSeleccAll.Text = "Seleccionar Todas"
        Me.TlSeleccAll.Name = "TlSeleccAll"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'TlOpenCount
        '
        Me.TlOpenCount.Enabled = False
        Me.TlOpenCount.Text = "Abrir Cuenta"
        Me.TlOpenCount.Name = "TlOpenCount"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'TlFacturar
        '
        Me.TlFacturar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarCuentaToolStripMenuItem, Me.FacturarAdelantoToolStripMenuItem})
        Me.TlFacturar.Enabled = False
        Me.TlFacturar.Text = "Facturar"
        Me.TlFacturar.Name = "TlFacturar"
        '
        'FacturarCuentaToolStripMenuItem
        '
        Me.FacturarCuentaToolStripMenuItem.Text = "Facturar Cuenta(s)"
        Me.FacturarCuentaToolStripMenuItem.Name = "FacturarCuentaToolStripMenuItem"
        '
        'FacturarAdelantoToolStripMenuItem
        '
        Me.FacturarAdelantoToolStripMenuItem.Enabled = False
        Me.FacturarAdelantoToolStripMenuItem.Text = "Facturar Adelanto"
        Me.FacturarAdelantoToolStripMenuItem.Name = "FacturarAdelantoToolStripMenuItem"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Text = "Seleccionadas:"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'lblSele
        '
        Me.lblSele.Text = "0"
        Me.lblSele.Name = "lblSele"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Text = "Cuenta:"
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'lblCtaNroSelect
        '
        Me.lblCtaNroSelect.Text = ""
        Me.lblCtaNroSelect.Name = "lblCtaNroSelect"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblpedido)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.lblidplan)
        Me.Panel2.Controls.Add(Me.lblotrplan)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.lblPrecio1)
        Me.Panel2.Controls.Add(Me.lblprecio2)
        Me.Panel2.Controls.Add(Me.lblTCategoria)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Size = New System.Drawing.Size(10, 10)
        Me.Panel2.Visible = False
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 5
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Text = "0"
        Me.lblpedido.Name = "lblpedido"
        '
        'LblContribuyente
        '
        Me.LblContribuyente.AutoSize = True
        Me.LblContribuyente.Text = "0"
        Me.LblContribuyente.Name = "LblContribuyente"
        '
        'LblIdentifica
        '
        Me.LblIdentifica.AutoSize = True
        Me.LblIdentifica.Text = "0"
        Me.LblIdentifica.Name = "LblIdentifica"
        '
        'LblJuridico
        '
        Me.LblJuridico.AutoSize = True
        Me.LblJuridico.Text = "0"
        Me.LblJuridico.Name = "LblJuridico"
        '
        'lblidplan
        '
        Me.lblidplan.AutoSize = True
        Me.lblidplan.Text = "0"
        Me.lblidplan.Name = "lblidplan"
        '
        'lblotrplan
        '
        Me.lblotrplan.AutoSize = True
        Me.lblotrplan.Text = ""
        Me.lblotrplan.Name = "lblotrplan"
        '
        'lbliva
        '
        Me.lbliva.AutoSize = True
        Me.lbliva.Text = "0"
        Me.lbliva.Name = "lbliva"
        '
        'lblPrecio1
        '
        Me.lblPrecio1.AutoSize = True
        Me.lblPrecio1.Text = "0"
        Me.lblPrecio1.Name = "lblPrecio1"
        '
        'lblprecio2
        '
        Me.lblprecio2.AutoSize = True
        Me.lblprecio2.Text = "0"
        Me.lblprecio2.Name = "lblprecio2"
        '
        'lblTCategoria
        '
        Me.lblTCategoria.AutoSize = True
        Me.lblTCategoria.Text = "0"
        Me.lblTCategoria.Name = "lblTCategoria"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1500
        '
        'ReservasNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.PbFloat)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel28)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reservación"
        Me.Name = "ReservasNew"
        CType(Me.PbResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbFloat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbFechas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbRooms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nHabitaciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHUespedes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ninfantes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTitular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbhabGet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbhab1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHab2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbVinculated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbCuentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.PnlCuentas.ResumeLayout(False)
        Me.PnlCuentas.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.PnlFormaliza.ResumeLayout(False)
        Me.PnlFormaliza.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel24.PerformLayout()
        Me.PnlHabit.ResumeLayout(False)
        Me.PnlHabit.PerformLayout()
        Me.TabReserva2.ResumeLayout(False)
        Me.TabReserva2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.PnlReserva.ResumeLayout(False)
        Me.PnlReserva.PerformLayout()
        Me.TabReserva1.ResumeLayout(False)
        Me.TabReserva1.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.tab2.PerformLayout()
        Me.TableLayoutPanel28.ResumeLayout(False)
        Me.TableLayoutPanel28.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Reservaciones
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidreserva = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel14 = New System.Windows.Forms.ToolStripLabel()
        Me.lbloperador = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.LblmonedaProceso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripButton()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.tlcronogramareserva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblporcent = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lblabonado = New System.Windows.Forms.ToolStripLabel()
        Me.tabmainr = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Reservados = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel()
        Me.tlnuevaconsulta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprimeraconsulta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tloksi = New System.Windows.Forms.ToolStripButton()
        Me.date1cn = New System.Windows.Forms.DateTimePicker()
        Me.date2cn = New System.Windows.Forms.DateTimePicker()
        Me.nhabitacn = New System.Windows.Forms.NumericUpDown()
        Me.nhuespedadulto = New System.Windows.Forms.NumericUpDown()
        Me.nhuespedkids = New System.Windows.Forms.NumericUpDown()
        Me.pictcn1 = New System.Windows.Forms.PictureBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblnochescn = New System.Windows.Forms.Label()
        Me.pictcn3 = New System.Windows.Forms.PictureBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblhabitacionescn = New System.Windows.Forms.Label()
        Me.pictcn2 = New System.Windows.Forms.PictureBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblhuespedescn = New System.Windows.Forms.Label()
        Me.dbx = New System.Windows.Forms.DataGridView()
        Me.lblway = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.cmblist1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblinmuebles = New System.Windows.Forms.Label()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabReserva1 = New System.Windows.Forms.TabPage()
        Me.TabReserva2 = New System.Windows.Forms.TabPage()
        Me.TabReserva3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.txthoraingreso = New System.Windows.Forms.TextBox()
        Me.txthorasalida = New System.Windows.Forms.TextBox()
        Me.nhabitaciones = New System.Windows.Forms.NumericUpDown()
        Me.nadultos = New System.Windows.Forms.NumericUpDown()
        Me.nkids = New System.Windows.Forms.NumericUpDown()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.txtci = New System.Windows.Forms.TextBox()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.btnlugar = New System.Windows.Forms.Button()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.txttelcliente = New System.Windows.Forms.TextBox()
        Me.txtemailcliente = New System.Windows.Forms.TextBox()
        Me.rdbut1 = New System.Windows.Forms.RadioButton()
        Me.rdbut2 = New System.Windows.Forms.RadioButton()
        Me.cmbidentifichuesped = New System.Windows.Forms.ComboBox()
        Me.txtcihuesped = New System.Windows.Forms.TextBox()
        Me.txtnhuesped = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.txtprocedencia = New System.Windows.Forms.TextBox()
        Me.txtaerolinea = New System.Windows.Forms.TextBox()
        Me.txtfynumber = New System.Windows.Forms.TextBox()
        Me.cmbambitofly = New System.Windows.Forms.ComboBox()
        Me.txthoravuelo = New System.Windows.Forms.TextBox()
        Me.txttransportehotel = New System.Windows.Forms.TextBox()
        Me.txtequipaje = New System.Windows.Forms.TextBox()
        Me.pict1 = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltnoches = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblfechareserva = New System.Windows.Forms.Label()
        Me.pict2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblthuespedes = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pict3 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblidclienteA = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pict4 = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblidclienteB = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblalerta = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbreser = New System.Windows.Forms.DataGridView()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblrequerida = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.lblasignada = New System.Windows.Forms.ToolStripLabel()
        Me.pict6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcheckin1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.lblchecout1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlincluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitar1 = New System.Windows.Forms.ToolStripButton()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.cmbnrocamas = New System.Windows.Forms.ComboBox()
        Me.btnhabita = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnplan = New System.Windows.Forms.Button()
        Me.txtELreserva = New System.Windows.Forms.TextBox()
        Me.picthabit = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lbla = New System.Windows.Forms.Label()
        Me.lblindica = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblb = New System.Windows.Forms.Label()
        Me.lblnrohab = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblhabdescribe = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.lblplanf = New System.Windows.Forms.Label()
        Me.lblElreserva = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblnochesi = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblelsub = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip11 = New System.Windows.Forms.ToolStrip()
        Me.dbservicios = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.pictotrcta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel31 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel32 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotrser = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladdservicio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitaservicio = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lbltservicios = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.lbltserviciosaslcambio = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lblthabitaciones = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblalcambio = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbltreserva = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Lblaplicaparaigtf = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblmonereserv = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.lblaquienfactura = New System.Windows.Forms.Label()
        Me.lblidplan = New System.Windows.Forms.Label()
        Me.lblotrplan = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblmoneoriginal1 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lbltotalcambio = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.tabmainr.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Reservados.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabReserva1.SuspendLayout()
        Me.TabReserva2.SuspendLayout()
        Me.TabReserva3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tlp1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip11.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nhabitacn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhuespedadulto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhuespedkids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picthabit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbservicios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.lblidreserva, Me.ToolStripSeparator4, Me.ToolStripLabel6, Me.lblstatus, Me.ToolStripSeparator9, Me.ToolStripLabel14, Me.lbloperador, Me.ToolStripSeparator23, Me.ToolStripLabel5, Me.LblmonedaProceso, Me.ToolStripSeparator12, Me.cmdexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Text = "Ayuda"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Text = "Reserva Nro.:"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'lblidreserva
        '
        Me.lblidreserva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidreserva.Text = "0"
        Me.lblidreserva.Name = "lblidreserva"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Text = "Status:"
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'lblstatus
        '
        Me.lblstatus.Text = "No Definida"
        Me.lblstatus.Name = "lblstatus"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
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
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Text = "Moneda:"
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        '
        'LblmonedaProceso
        '
        Me.LblmonedaProceso.Text = ""
        Me.LblmonedaProceso.Name = "LblmonedaProceso"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'cmdexit
        '
        Me.cmdexit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdexit.Text = "Salir"
        Me.cmdexit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdexit.Name = "cmdexit"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.ToolStripSeparator5, Me.tledit, Me.tlsave, Me.tlcancel, Me.ToolStripSeparator13, Me.tlkill, Me.ToolStripSeparator14, Me.tlaumentarsaldo, Me.tldisminuyesaldo, Me.ToolStripSeparator15, Me.ToolStripButton4, Me.tlcronogramareserva, Me.ToolStripSeparator21, Me.ToolStripLabel2, Me.lblporcent, Me.ToolStripLabel4, Me.ToolStripSeparator22, Me.ToolStripLabel8, Me.lblabonado})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlnew
        '
        Me.tlnew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlnew.Text = "Nueva Reserva"
        Me.tlnew.Name = "tlnew"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tledit.Text = "Editar"
        Me.tledit.Name = "tledit"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsave.Text = "Guardar"
        Me.tlsave.Name = "tlsave"
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.Name = "tlcancel"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'tlkill
        '
        Me.tlkill.Enabled = False
        Me.tlkill.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlkill.Text = "Eliminar"
        Me.tlkill.Name = "tlkill"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.Enabled = False
        Me.tlaumentarsaldo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlaumentarsaldo.Text = "Abonar"
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.Enabled = False
        Me.tldisminuyesaldo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tldisminuyesaldo.Text = "Devolver Abono"
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Text = "Imprimir"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'tlcronogramareserva
        '
        Me.tlcronogramareserva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlcronogramareserva.Text = "Cronograma"
        Me.tlcronogramareserva.Name = "tlcronogramareserva"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Text = "Completado:"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'lblporcent
        '
        Me.lblporcent.Text = "0"
        Me.lblporcent.Name = "lblporcent"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Text = "%"
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Text = "Abonado:"
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        '
        'lblabonado
        '
        Me.lblabonado.Text = "0"
        Me.lblabonado.Name = "lblabonado"
        '
        'tabmainr
        '
        Me.tabmainr.Controls.Add(Me.TabPage4)
        Me.tabmainr.Controls.Add(Me.Reservados)
        Me.tabmainr.Controls.Add(Me.TabPage3)
        Me.tabmainr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabmainr.SelectedIndex = 1
        Me.tabmainr.Name = "tabmainr"
        '
        'TabPage4
        '
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage4.Controls.Add(Me.ToolStrip5)
        Me.TabPage4.Text = "Consulta de Disponibilidad"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Name = "TabPage4"
        '
        'Reservados
        '
        Me.Reservados.TabIndex = 1
        Me.Reservados.Controls.Add(Me.db1)
        Me.Reservados.Controls.Add(Me.Panel2)
        Me.Reservados.Controls.Add(Me.ToolStrip4)
        Me.Reservados.Text = "Reservaciones"
        Me.Reservados.UseVisualStyleBackColor = True
        Me.Reservados.Name = "Reservados"
        '
        'TabPage3
        '
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Controls.Add(Me.tab2)
        Me.TabPage3.Text = "Reservación"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.TabIndex = 0
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel13, Me.tlnuevaconsulta, Me.ToolStripSeparator7, Me.tlprimeraconsulta, Me.ToolStripSeparator20, Me.tlcheck, Me.ToolStripSeparator1, Me.tloksi})
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.TabIndex = 1
        Me.TableLayoutPanel1.Controls.Add(Me.pictcn1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label49, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label53, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.date1cn, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label52, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.date2cn, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label50, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblnochescn, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pictcn3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label54, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label48, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.nhabitacn, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblhabitacionescn, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pictcn2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label55, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label46, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.nhuespedadulto, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label43, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.nhuespedkids, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label38, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblhuespedescn, 2, 7)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label49, 4)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label54, 4)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label55, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(900, 208)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel3
        '
        Me.Panel3.TabIndex = 2
        Me.Panel3.Controls.Add(Me.dbx)
        Me.Panel3.Controls.Add(Me.lblway)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        '
        'ToolStripLabel13
        '
        Me.ToolStripLabel13.Text = "Consulta:"
        Me.ToolStripLabel13.Name = "ToolStripLabel13"
        '
        'tlnuevaconsulta
        '
        Me.tlnuevaconsulta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlnuevaconsulta.Text = "Nueva Consulta"
        Me.tlnuevaconsulta.Name = "tlnuevaconsulta"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'tlprimeraconsulta
        '
        Me.tlprimeraconsulta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlprimeraconsulta.Text = "Volver a la Consulta"
        Me.tlprimeraconsulta.Name = "tlprimeraconsulta"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'tlcheck
        '
        Me.tlcheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlcheck.Text = "Consultar Disponibilidad"
        Me.tlcheck.Name = "tlcheck"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tloksi
        '
        Me.tloksi.Enabled = False
        Me.tloksi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tloksi.Text = "Reservar"
        Me.tloksi.Name = "tloksi"
        '
        'date1cn
        '
        Me.date1cn.TabIndex = 0
        Me.date1cn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1cn.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1cn.Name = "date1cn"
        '
        'date2cn
        '
        Me.date2cn.TabIndex = 1
        Me.date2cn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date2cn.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2cn.Name = "date2cn"
        '
        'nhabitacn
        '
        Me.nhabitacn.TabIndex = 2
        Me.nhabitacn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nhabitacn.Name = "nhabitacn"
        '
        'nhuespedadulto
        '
        Me.nhuespedadulto.TabIndex = 3
        Me.nhuespedadulto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nhuespedadulto.Name = "nhuespedadulto"
        '
        'nhuespedkids
        '
        Me.nhuespedkids.TabIndex = 4
        Me.nhuespedkids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nhuespedkids.Name = "nhuespedkids"
        '
        'pictcn1
        '
        Me.pictcn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictcn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictcn1.TabStop = False
        Me.pictcn1.Name = "pictcn1"
        '
        'Label49
        '
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.BackColor = System.Drawing.Color.SteelBlue
        Me.Label49.Text = "Fechas de la estadía"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Name = "Label49"
        '
        'Label53
        '
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.Text = "Check-In"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label53.Name = "Label53"
        '
        'Label52
        '
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label52.Text = "Check-Out"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label52.Name = "Label52"
        '
        'Label50
        '
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.Text = "Noches"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label50.Name = "Label50"
        '
        'lblnochescn
        '
        Me.lblnochescn.BackColor = System.Drawing.Color.White
        Me.lblnochescn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblnochescn.Text = "0"
        Me.lblnochescn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnochescn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblnochescn.Name = "lblnochescn"
        '
        'pictcn3
        '
        Me.pictcn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictcn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictcn3.TabStop = False
        Me.pictcn3.Name = "pictcn3"
        '
        'Label54
        '
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.BackColor = System.Drawing.Color.SteelBlue
        Me.Label54.Text = "Habitaciones"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label54.Name = "Label54"
        '
        'Label48
        '
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Text = "Habitaciones"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label48.Name = "Label48"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Text = "Requeridas"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        '
        'lblhabitacionescn
        '
        Me.lblhabitacionescn.BackColor = System.Drawing.Color.White
        Me.lblhabitacionescn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblhabitacionescn.Text = "0"
        Me.lblhabitacionescn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhabitacionescn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblhabitacionescn.Name = "lblhabitacionescn"
        '
        'pictcn2
        '
        Me.pictcn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictcn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictcn2.TabStop = False
        Me.pictcn2.Name = "pictcn2"
        '
        'Label55
        '
        Me.Label55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.BackColor = System.Drawing.Color.SteelBlue
        Me.Label55.Text = "Huéspedes"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.Name = "Label55"
        '
        'Label46
        '
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Text = "Adultos"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label46.Name = "Label46"
        '
        'Label43
        '
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Text = "Niños"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label43.Name = "Label43"
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Text = "Total huéspedes"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label38.Name = "Label38"
        '
        'lblhuespedescn
        '
        Me.lblhuespedescn.BackColor = System.Drawing.Color.White
        Me.lblhuespedescn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblhuespedescn.Text = "0"
        Me.lblhuespedescn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhuespedescn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblhuespedescn.Name = "lblhuespedescn"
        '
        'dbx
        '
        Me.dbx.TabIndex = 0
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
        '
        'lblway
        '
        Me.lblway.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblway.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblway.Size = New System.Drawing.Size(900, 26)
        Me.lblway.Text = ""
        Me.lblway.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblway.Name = "lblway"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel9, Me.cmblist1, Me.ToolStripSeparator17, Me.ToolStripButton3, Me.ToolStripSeparator18, Me.ToolStripButton5, Me.ToolStripSeparator19, Me.ToolStripButton2})
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'Panel2
        '
        Me.Panel2.TabIndex = 1
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.lblinmuebles)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Size = New System.Drawing.Size(900, 26)
        Me.Panel2.Name = "Panel2"
        '
        'db1
        '
        Me.db1.TabIndex = 2
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.AllowUserToResizeRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.MultiSelect = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.Name = "db1"
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Text = "Status:"
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        '
        'cmblist1
        '
        Me.cmblist1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblist1.Size = New System.Drawing.Size(160, 25)
        Me.cmblist1.Name = "cmblist1"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Text = "Imprimir Listado"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Text = "Exportar"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Text = "Listado de reservaciones"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Name = "Label44"
        '
        'lblinmuebles
        '
        Me.lblinmuebles.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblinmuebles.Size = New System.Drawing.Size(300, 26)
        Me.lblinmuebles.Text = ""
        Me.lblinmuebles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinmuebles.Name = "lblinmuebles"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Fecha"
        Me.Column2.Name = "Column2"
        '
        'tab2
        '
        Me.tab2.TabIndex = 0
        Me.tab2.Controls.Add(Me.TabReserva1)
        Me.tab2.Controls.Add(Me.TabReserva2)
        Me.tab2.Controls.Add(Me.TabReserva3)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Name = "tab2"
        '
        'TabReserva1
        '
        Me.TabReserva1.TabIndex = 0
        Me.TabReserva1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabReserva1.Text = "1. Datos de la Reserva"
        Me.TabReserva1.UseVisualStyleBackColor = True
        Me.TabReserva1.Name = "TabReserva1"
        '
        'TabReserva2
        '
        Me.TabReserva2.TabIndex = 1
        Me.TabReserva2.Controls.Add(Me.dbreser)
        Me.TabReserva2.Controls.Add(Me.tlp1)
        Me.TabReserva2.Controls.Add(Me.ToolStrip2)
        Me.TabReserva2.Text = "2. Habitaciones"
        Me.TabReserva2.UseVisualStyleBackColor = True
        Me.TabReserva2.Name = "TabReserva2"
        '
        'TabReserva3
        '
        Me.TabReserva3.TabIndex = 2
        Me.TabReserva3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabReserva3.Text = "3. Servicios y Totales"
        Me.TabReserva3.UseVisualStyleBackColor = True
        Me.TabReserva3.Name = "TabReserva3"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.TabIndex = 0
        Me.TableLayoutPanel2.Controls.Add(Me.pict1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label47, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.date1, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.date2, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label31, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txthoraingreso, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label39, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txthorasalida, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltnoches, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblfechareserva, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.pict2, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.nhabitaciones, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblthuespedes, 5, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.nadultos, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.nkids, 5, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtextras, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.pict3, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbidentifica, 2, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.txtci, 3, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 4, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.lblidclienteA, 5, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.txtnombre, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.btnlugar, 4, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 1, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdir, 2, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.txttelcliente, 2, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 4, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.txtemailcliente, 5, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 1, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbut1, 2, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbut2, 4, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.pict4, 0, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 1, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 1, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbidentifichuesped, 2, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcihuesped, 3, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 4, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.lblidclienteB, 5, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 1, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.txtnhuesped, 2, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 4, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.lblalerta, 5, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 1, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.txttel, 2, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 4, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.txtemail, 5, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 1, 18)
        Me.TableLayoutPanel2.Controls.Add(Me.Label40, 1, 19)
        Me.TableLayoutPanel2.Controls.Add(Me.txtprocedencia, 2, 19)
        Me.TableLayoutPanel2.Controls.Add(Me.Label45, 4, 19)
        Me.TableLayoutPanel2.Controls.Add(Me.txtaerolinea, 5, 19)
        Me.TableLayoutPanel2.Controls.Add(Me.Label51, 1, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfynumber, 2, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.Label56, 4, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbambitofly, 5, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.Label57, 1, 21)
        Me.TableLayoutPanel2.Controls.Add(Me.txthoravuelo, 2, 21)
        Me.TableLayoutPanel2.Controls.Add(Me.Label58, 4, 21)
        Me.TableLayoutPanel2.Controls.Add(Me.txttransportehotel, 5, 21)
        Me.TableLayoutPanel2.Controls.Add(Me.Label100, 1, 22)
        Me.TableLayoutPanel2.Controls.Add(Me.txtequipaje, 2, 22)
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowCount = 24
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label47, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.date1, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txthoraingreso, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.lbltnoches, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label7, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.nhabitaciones, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.nadultos, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtextras, 4)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label17, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtnombre, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtdir, 4)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txttelcliente, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.rdbut1, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.rdbut2, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label27, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtnhuesped, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txttel, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label29, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtprocedencia, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtfynumber, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txthoravuelo, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtequipaje, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'date1
        '
        Me.date1.TabIndex = 0
        Me.date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Name = "date1"
        '
        'date2
        '
        Me.date2.TabIndex = 1
        Me.date2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Name = "date2"
        '
        'txthoraingreso
        '
        Me.txthoraingreso.TabIndex = 2
        Me.txthoraingreso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txthoraingreso.ReadOnly = True
        Me.txthoraingreso.Name = "txthoraingreso"
        '
        'txthorasalida
        '
        Me.txthorasalida.TabIndex = 3
        Me.txthorasalida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txthorasalida.ReadOnly = True
        Me.txthorasalida.Name = "txthorasalida"
        '
        'nhabitaciones
        '
        Me.nhabitaciones.TabIndex = 4
        Me.nhabitaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nhabitaciones.Name = "nhabitaciones"
        '
        'nadultos
        '
        Me.nadultos.TabIndex = 5
        Me.nadultos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nadultos.Name = "nadultos"
        '
        'nkids
        '
        Me.nkids.TabIndex = 6
        Me.nkids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nkids.Name = "nkids"
        '
        'txtextras
        '
        Me.txtextras.TabIndex = 7
        Me.txtextras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtextras.ReadOnly = True
        Me.txtextras.Name = "txtextras"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.TabIndex = 8
        Me.cmbidentifica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbidentifica.FormattingEnabled = True
        Me.cmbidentifica.Enabled = False
        Me.cmbidentifica.Name = "cmbidentifica"
        '
        'txtci
        '
        Me.txtci.TabIndex = 9
        Me.txtci.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtci.ReadOnly = True
        Me.txtci.Name = "txtci"
        '
        'txtnombre
        '
        Me.txtnombre.TabIndex = 10
        Me.txtnombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Name = "txtnombre"
        '
        'btnlugar
        '
        Me.btnlugar.TabIndex = 11
        Me.btnlugar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnlugar.Margin = New System.Windows.Forms.Padding(1)
        Me.btnlugar.Text = "Buscar Cliente..."
        Me.btnlugar.UseVisualStyleBackColor = True
        Me.btnlugar.Enabled = False
        Me.btnlugar.Name = "btnlugar"
        '
        'txtdir
        '
        Me.txtdir.TabIndex = 12
        Me.txtdir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdir.ReadOnly = True
        Me.txtdir.Name = "txtdir"
        '
        'txttelcliente
        '
        Me.txttelcliente.TabIndex = 13
        Me.txttelcliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttelcliente.ReadOnly = True
        Me.txttelcliente.Name = "txttelcliente"
        '
        'txtemailcliente
        '
        Me.txtemailcliente.TabIndex = 14
        Me.txtemailcliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtemailcliente.ReadOnly = True
        Me.txtemailcliente.Name = "txtemailcliente"
        '
        'rdbut1
        '
        Me.rdbut1.TabIndex = 15
        Me.rdbut1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbut1.Checked = True
        Me.rdbut1.TabStop = True
        Me.rdbut1.Enabled = False
        Me.rdbut1.Text = "El Huésped"
        Me.rdbut1.UseVisualStyleBackColor = True
        Me.rdbut1.Name = "rdbut1"
        '
        'rdbut2
        '
        Me.rdbut2.TabIndex = 16
        Me.rdbut2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbut2.Enabled = False
        Me.rdbut2.Text = "El Cliente"
        Me.rdbut2.UseVisualStyleBackColor = True
        Me.rdbut2.Name = "rdbut2"
        '
        'cmbidentifichuesped
        '
        Me.cmbidentifichuesped.TabIndex = 17
        Me.cmbidentifichuesped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbidentifichuesped.FormattingEnabled = True
        Me.cmbidentifichuesped.Enabled = False
        Me.cmbidentifichuesped.Name = "cmbidentifichuesped"
        '
        'txtcihuesped
        '
        Me.txtcihuesped.TabIndex = 18
        Me.txtcihuesped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcihuesped.ReadOnly = True
        Me.txtcihuesped.Name = "txtcihuesped"
        '
        'txtnhuesped
        '
        Me.txtnhuesped.TabIndex = 19
        Me.txtnhuesped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnhuesped.ReadOnly = True
        Me.txtnhuesped.Name = "txtnhuesped"
        '
        'Button1
        '
        Me.Button1.TabIndex = 20
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(1)
        Me.Button1.Text = "Buscar Huésped..."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Enabled = False
        Me.Button1.Name = "Button1"
        '
        'txttel
        '
        Me.txttel.TabIndex = 21
        Me.txttel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttel.ReadOnly = True
        Me.txttel.Name = "txttel"
        '
        'txtemail
        '
        Me.txtemail.TabIndex = 22
        Me.txtemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtemail.ReadOnly = True
        Me.txtemail.Name = "txtemail"
        '
        'txtprocedencia
        '
        Me.txtprocedencia.TabIndex = 23
        Me.txtprocedencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprocedencia.ReadOnly = True
        Me.txtprocedencia.Name = "txtprocedencia"
        '
        'txtaerolinea
        '
        Me.txtaerolinea.TabIndex = 24
        Me.txtaerolinea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtaerolinea.ReadOnly = True
        Me.txtaerolinea.Name = "txtaerolinea"
        '
        'txtfynumber
        '
        Me.txtfynumber.TabIndex = 25
        Me.txtfynumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfynumber.ReadOnly = True
        Me.txtfynumber.Name = "txtfynumber"
        '
        'cmbambitofly
        '
        Me.cmbambitofly.TabIndex = 26
        Me.cmbambitofly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbambitofly.FormattingEnabled = True
        Me.cmbambitofly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbambitofly.Enabled = False
        Me.cmbambitofly.Name = "cmbambitofly"
        '
        'txthoravuelo
        '
        Me.txthoravuelo.TabIndex = 27
        Me.txthoravuelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txthoravuelo.ReadOnly = True
        Me.txthoravuelo.Name = "txthoravuelo"
        '
        'txttransportehotel
        '
        Me.txttransportehotel.TabIndex = 28
        Me.txttransportehotel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttransportehotel.ReadOnly = True
        Me.txttransportehotel.Name = "txttransportehotel"
        '
        'txtequipaje
        '
        Me.txtequipaje.TabIndex = 29
        Me.txtequipaje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtequipaje.ReadOnly = True
        Me.txtequipaje.Name = "txtequipaje"
        '
        'pict1
        '
        Me.pict1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pict1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pict1.TabStop = False
        Me.pict1.Name = "pict1"
        '
        'Label47
        '
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.BackColor = System.Drawing.Color.SteelBlue
        Me.Label47.Text = "Fechas de la estadía"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label47.Name = "Label47"
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Text = "Check-In"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = "Check-Out"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        '
        'Label31
        '
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Text = "Hora de ingreso"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Name = "Label31"
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Text = "Hora de salida"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.Name = "Label39"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Text = "Noches"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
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
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Text = "Fecha de reserva"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Name = "Label18"
        '
        'lblfechareserva
        '
        Me.lblfechareserva.BackColor = System.Drawing.Color.White
        Me.lblfechareserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfechareserva.Text = ""
        Me.lblfechareserva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfechareserva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechareserva.Name = "lblfechareserva"
        '
        'pict2
        '
        Me.pict2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pict2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pict2.TabStop = False
        Me.pict2.Name = "pict2"
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.Text = "Habitaciones y huéspedes"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Text = "Habitaciones"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Text = "Total huéspedes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Name = "Label12"
        '
        'lblthuespedes
        '
        Me.lblthuespedes.BackColor = System.Drawing.Color.White
        Me.lblthuespedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblthuespedes.Text = "0"
        Me.lblthuespedes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblthuespedes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblthuespedes.Name = "lblthuespedes"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Text = "Adultos"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Text = "Niños"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Name = "Label11"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Text = "Extras"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        '
        'pict3
        '
        Me.pict3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pict3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pict3.TabStop = False
        Me.pict3.Name = "pict3"
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.BackColor = System.Drawing.Color.SteelBlue
        Me.Label17.Text = "Cliente que reserva"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Text = "Identificación"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Name = "Label19"
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Text = "ID Cliente"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Name = "Label21"
        '
        'lblidclienteA
        '
        Me.lblidclienteA.BackColor = System.Drawing.Color.White
        Me.lblidclienteA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidclienteA.Text = "0"
        Me.lblidclienteA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidclienteA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblidclienteA.Name = "lblidclienteA"
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Text = "Nombre"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Name = "Label13"
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Text = "Dirección"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Name = "Label22"
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Text = "Teléfono"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Name = "Label24"
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Text = "Correo"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Name = "Label26"
        '
        'Label28
        '
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Text = "Facturar a"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Name = "Label28"
        '
        'pict4
        '
        Me.pict4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pict4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pict4.TabStop = False
        Me.pict4.Name = "pict4"
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.BackColor = System.Drawing.Color.SteelBlue
        Me.Label27.Text = "Huésped titular de la reserva"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label27.Name = "Label27"
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Text = "Identificación"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Name = "Label20"
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Text = "ID Huesped"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Name = "Label23"
        '
        'lblidclienteB
        '
        Me.lblidclienteB.BackColor = System.Drawing.Color.White
        Me.lblidclienteB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidclienteB.Text = "0"
        Me.lblidclienteB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidclienteB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblidclienteB.Name = "lblidclienteB"
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Text = "Nombre"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Name = "Label25"
        '
        'lblalerta
        '
        Me.lblalerta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblalerta.ForeColor = System.Drawing.Color.White
        Me.lblalerta.Text = ""
        Me.lblalerta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblalerta.Name = "lblalerta"
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Text = "Teléfono"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Text = "Correo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Name = "Label16"
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.BackColor = System.Drawing.Color.SteelBlue
        Me.Label29.Text = "Llegada del huésped"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        '
        'Label40
        '
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Text = "Procedencia"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Name = "Label40"
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Text = "Aerolínea"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Name = "Label45"
        '
        'Label51
        '
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Text = "Vuelo Nro."
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Name = "Label51"
        '
        'Label56
        '
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.Text = "Ámbito del vuelo"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label56.Name = "Label56"
        '
        'Label57
        '
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.Text = "Hora del vuelo"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label57.Name = "Label57"
        '
        'Label58
        '
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.Text = "Transporte al hotel"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label58.Name = "Label58"
        '
        'Label100
        '
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Text = "Equipaje"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label100.Name = "Label100"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.lblrequerida, Me.ToolStripSeparator2, Me.ToolStripLabel11, Me.lblasignada, Me.pict6, Me.ToolStripSeparator6, Me.ToolStripLabel7, Me.lblcheckin1, Me.ToolStripSeparator8, Me.ToolStripLabel10, Me.lblchecout1, Me.ToolStripSeparator10, Me.tlincluir, Me.ToolStripSeparator11, Me.tlquitar1})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tlp1
        '
        Me.tlp1.TabIndex = 1
        Me.tlp1.Controls.Add(Me.picthabit, 0, 0)
        Me.tlp1.Controls.Add(Me.Label33, 1, 0)
        Me.tlp1.Controls.Add(Me.Label42, 4, 0)
        Me.tlp1.Controls.Add(Me.Label36, 1, 1)
        Me.tlp1.Controls.Add(Me.cmbtipo, 2, 1)
        Me.tlp1.Controls.Add(Me.lbla, 3, 1)
        Me.tlp1.Controls.Add(Me.lblindica, 4, 1)
        Me.tlp1.Controls.Add(Me.Label30, 1, 2)
        Me.tlp1.Controls.Add(Me.cmbnrocamas, 2, 2)
        Me.tlp1.Controls.Add(Me.lblb, 3, 2)
        Me.tlp1.Controls.Add(Me.btnhabita, 1, 3)
        Me.tlp1.Controls.Add(Me.lblnrohab, 2, 3)
        Me.tlp1.Controls.Add(Me.Label34, 3, 3)
        Me.tlp1.Controls.Add(Me.lblhabdescribe, 4, 3)
        Me.tlp1.Controls.Add(Me.Label6, 1, 4)
        Me.tlp1.Controls.Add(Me.lblubica, 2, 4)
        Me.tlp1.Controls.Add(Me.Panel4, 3, 4)
        Me.tlp1.Controls.Add(Me.btnplan, 1, 5)
        Me.tlp1.Controls.Add(Me.lblplanf, 2, 5)
        Me.tlp1.Controls.Add(Me.lblElreserva, 1, 6)
        Me.tlp1.Controls.Add(Me.txtELreserva, 2, 6)
        Me.tlp1.Controls.Add(Me.Label37, 1, 7)
        Me.tlp1.Controls.Add(Me.lblnochesi, 2, 7)
        Me.tlp1.Controls.Add(Me.Label14, 1, 8)
        Me.tlp1.Controls.Add(Me.lblelsub, 2, 8)
        Me.tlp1.ColumnCount = 5
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp1.RowCount = 10
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.SetColumnSpan(Me.Label33, 3)
        Me.tlp1.SetRowSpan(Me.lblindica, 2)
        Me.tlp1.SetColumnSpan(Me.Panel4, 2)
        Me.tlp1.SetRowSpan(Me.Panel4, 5)
        Me.tlp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp1.Size = New System.Drawing.Size(900, 234)
        Me.tlp1.Name = "tlp1"
        '
        'dbreser
        '
        Me.dbreser.TabIndex = 2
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
        Me.dbreser.Enabled = False
        Me.dbreser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbreser.Name = "dbreser"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Text = "Habitaciones requeridas:"
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'lblrequerida
        '
        Me.lblrequerida.Text = "0"
        Me.lblrequerida.Name = "lblrequerida"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Text = "Asignadas:"
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        '
        'lblasignada
        '
        Me.lblasignada.Text = "0"
        Me.lblasignada.Name = "lblasignada"
        '
        'pict6
        '
        Me.pict6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pict6.Text = "Habitaciones asignadas"
        Me.pict6.Name = "pict6"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Text = "Check-In:"
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        '
        'lblcheckin1
        '
        Me.lblcheckin1.Text = ""
        Me.lblcheckin1.Name = "lblcheckin1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Text = "Check-Out:"
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        '
        'lblchecout1
        '
        Me.lblchecout1.Text = ""
        Me.lblchecout1.Name = "lblchecout1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'tlincluir
        '
        Me.tlincluir.Enabled = False
        Me.tlincluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlincluir.Text = "Incluir Habitación"
        Me.tlincluir.Name = "tlincluir"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'tlquitar1
        '
        Me.tlquitar1.Enabled = False
        Me.tlquitar1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlquitar1.Text = "Quitar Habitación"
        Me.tlquitar1.Name = "tlquitar1"
        '
        'cmbtipo
        '
        Me.cmbtipo.TabIndex = 0
        Me.cmbtipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Enabled = False
        Me.cmbtipo.Name = "cmbtipo"
        '
        'cmbnrocamas
        '
        Me.cmbnrocamas.TabIndex = 1
        Me.cmbnrocamas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbnrocamas.FormattingEnabled = True
        Me.cmbnrocamas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnrocamas.Enabled = False
        Me.cmbnrocamas.Name = "cmbnrocamas"
        '
        'btnhabita
        '
        Me.btnhabita.TabIndex = 2
        Me.btnhabita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnhabita.Margin = New System.Windows.Forms.Padding(1)
        Me.btnhabita.Text = "Habitación..."
        Me.btnhabita.UseVisualStyleBackColor = True
        Me.btnhabita.Enabled = False
        Me.btnhabita.Name = "btnhabita"
        '
        'Panel4
        '
        Me.Panel4.TabIndex = 3
        Me.Panel4.Controls.Add(Me.pbpicture)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        '
        'btnplan
        '
        Me.btnplan.TabIndex = 4
        Me.btnplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnplan.Margin = New System.Windows.Forms.Padding(1)
        Me.btnplan.Text = "Plan..."
        Me.btnplan.UseVisualStyleBackColor = True
        Me.btnplan.Enabled = False
        Me.btnplan.Name = "btnplan"
        '
        'txtELreserva
        '
        Me.txtELreserva.TabIndex = 5
        Me.txtELreserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtELreserva.ReadOnly = True
        Me.txtELreserva.Text = "0"
        Me.txtELreserva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtELreserva.Name = "txtELreserva"
        '
        'picthabit
        '
        Me.picthabit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picthabit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picthabit.TabStop = False
        Me.picthabit.Name = "picthabit"
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.BackColor = System.Drawing.Color.SteelBlue
        Me.Label33.Text = "Habitación a incluir en la reserva"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Name = "Label33"
        '
        'Label42
        '
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Text = "0 Encontradas"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Name = "Label42"
        '
        'Label36
        '
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Text = "Tipo"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label36.Name = "Label36"
        '
        'lbla
        '
        Me.lbla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla.Text = "-"
        Me.lbla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbla.Name = "lbla"
        '
        'lblindica
        '
        Me.lblindica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblindica.Text = ""
        Me.lblindica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblindica.Name = "lblindica"
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Text = "Categoría"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Name = "Label30"
        '
        'lblb
        '
        Me.lblb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb.Text = "-"
        Me.lblb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblb.Name = "lblb"
        '
        'lblnrohab
        '
        Me.lblnrohab.BackColor = System.Drawing.Color.White
        Me.lblnrohab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblnrohab.Text = ""
        Me.lblnrohab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnrohab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblnrohab.Name = "lblnrohab"
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Text = "Descripción"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Name = "Label34"
        '
        'lblhabdescribe
        '
        Me.lblhabdescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblhabdescribe.Text = ""
        Me.lblhabdescribe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblhabdescribe.Name = "lblhabdescribe"
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Text = "Ubicación"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        '
        'lblubica
        '
        Me.lblubica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblubica.Text = ""
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblubica.Name = "lblubica"
        '
        'pbpicture
        '
        Me.pbpicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpicture.TabStop = False
        Me.pbpicture.Name = "pbpicture"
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
        'lblElreserva
        '
        Me.lblElreserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblElreserva.Text = "Precio por noche"
        Me.lblElreserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblElreserva.Name = "lblElreserva"
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Text = "Noches"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Name = "Label37"
        '
        'lblnochesi
        '
        Me.lblnochesi.BackColor = System.Drawing.Color.White
        Me.lblnochesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblnochesi.Text = "0"
        Me.lblnochesi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnochesi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblnochesi.Name = "lblnochesi"
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Text = "Subtotal"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Name = "Label14"
        '
        'lblelsub
        '
        Me.lblelsub.BackColor = System.Drawing.Color.White
        Me.lblelsub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblelsub.Text = "0"
        Me.lblelsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblelsub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblelsub.Name = "lblelsub"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nro. Habit"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.TabIndex = 0
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip11, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dbservicios, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 4)
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ToolStrip11
        '
        Me.ToolStrip11.TabIndex = 0
        Me.ToolStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictotrcta, Me.ToolStripLabel31, Me.ToolStripSeparator41, Me.ToolStripLabel32, Me.lbltotrser, Me.ToolStripSeparator42, Me.tladdservicio, Me.ToolStripSeparator43, Me.tlquitaservicio})
        Me.ToolStrip11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip11.Name = "ToolStrip11"
        '
        'dbservicios
        '
        Me.dbservicios.TabIndex = 1
        Me.dbservicios.AllowUserToAddRows = False
        Me.dbservicios.AllowUserToDeleteRows = False
        Me.dbservicios.AllowUserToResizeRows = False
        Me.dbservicios.BackgroundColor = System.Drawing.Color.White
        Me.dbservicios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbservicios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbservicios.MultiSelect = False
        Me.dbservicios.ReadOnly = True
        Me.dbservicios.RowHeadersVisible = False
        Me.dbservicios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbservicios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbservicios.Name = "dbservicios"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.TabIndex = 2
        Me.TableLayoutPanel6.Controls.Add(Me.Label59, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltservicios, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label62, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltserviciosaslcambio, 3, 0)
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.TabIndex = 3
        Me.TableLayoutPanel5.Controls.Add(Me.Label64, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblthabitaciones, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label32, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblalcambio, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label35, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lbltreserva, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label60, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Lblaplicaparaigtf, 3, 1)
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.TabIndex = 4
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblmonereserv, 1, 0)
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'pictotrcta
        '
        Me.pictotrcta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictotrcta.Text = "Servicios"
        Me.pictotrcta.Name = "pictotrcta"
        '
        'ToolStripLabel31
        '
        Me.ToolStripLabel31.Text = "Servicios adicionales"
        Me.ToolStripLabel31.Name = "ToolStripLabel31"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'ToolStripLabel32
        '
        Me.ToolStripLabel32.Text = "Cantidad:"
        Me.ToolStripLabel32.Name = "ToolStripLabel32"
        '
        'lbltotrser
        '
        Me.lbltotrser.Text = "0"
        Me.lbltotrser.Name = "lbltotrser"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'tladdservicio
        '
        Me.tladdservicio.Enabled = False
        Me.tladdservicio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tladdservicio.Text = "Agregar Servicio"
        Me.tladdservicio.Name = "tladdservicio"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        '
        'tlquitaservicio
        '
        Me.tlquitaservicio.Enabled = False
        Me.tlquitaservicio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlquitaservicio.Text = "Quitar Servicio"
        Me.tlquitaservicio.Name = "tlquitaservicio"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cant."
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'Label59
        '
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label59.Text = "Total Servicios"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label59.Name = "Label59"
        '
        'lbltservicios
        '
        Me.lbltservicios.BackColor = System.Drawing.Color.White
        Me.lbltservicios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltservicios.Text = "0"
        Me.lbltservicios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltservicios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltservicios.Name = "lbltservicios"
        '
        'Label62
        '
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.Text = "Servicios al cambio"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label62.Name = "Label62"
        '
        'lbltserviciosaslcambio
        '
        Me.lbltserviciosaslcambio.BackColor = System.Drawing.Color.White
        Me.lbltserviciosaslcambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltserviciosaslcambio.Text = "0"
        Me.lbltserviciosaslcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltserviciosaslcambio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltserviciosaslcambio.Name = "lbltserviciosaslcambio"
        '
        'Label64
        '
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label64.Text = "Total Habitaciones"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label64.Name = "Label64"
        '
        'lblthabitaciones
        '
        Me.lblthabitaciones.BackColor = System.Drawing.Color.White
        Me.lblthabitaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblthabitaciones.Text = "0"
        Me.lblthabitaciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblthabitaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblthabitaciones.Name = "lblthabitaciones"
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Text = "Total al Cambio"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Name = "Label32"
        '
        'lblalcambio
        '
        Me.lblalcambio.BackColor = System.Drawing.Color.White
        Me.lblalcambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblalcambio.Text = "0"
        Me.lblalcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblalcambio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblalcambio.Name = "lblalcambio"
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Text = "Total Reserva"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Name = "Label35"
        '
        'lbltreserva
        '
        Me.lbltreserva.BackColor = System.Drawing.Color.White
        Me.lbltreserva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltreserva.Text = "0"
        Me.lbltreserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltreserva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltreserva.Name = "lbltreserva"
        '
        'Label60
        '
        Me.Label60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label60.Text = "Pagado en otra moneda"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label60.Name = "Label60"
        '
        'Lblaplicaparaigtf
        '
        Me.Lblaplicaparaigtf.BackColor = System.Drawing.Color.White
        Me.Lblaplicaparaigtf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblaplicaparaigtf.Text = "0"
        Me.Lblaplicaparaigtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lblaplicaparaigtf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblaplicaparaigtf.Name = "Lblaplicaparaigtf"
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Text = "Moneda de la reserva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        '
        'lblmonereserv
        '
        Me.lblmonereserv.BackColor = System.Drawing.Color.White
        Me.lblmonereserv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmonereserv.Text = ""
        Me.lblmonereserv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmonereserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmonereserv.Name = "lblmonereserv"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblllamada)
        Me.Panel1.Controls.Add(Me.lblaquienfactura)
        Me.Panel1.Controls.Add(Me.lblidplan)
        Me.Panel1.Controls.Add(Me.lblotrplan)
        Me.Panel1.Controls.Add(Me.lbliva)
        Me.Panel1.Controls.Add(Me.lblmoneoriginal1)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.lbltotalcambio)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        '
        'lblllamada
        '
        Me.lblllamada.AutoSize = True
        Me.lblllamada.Text = ""
        Me.lblllamada.Name = "lblllamada"
        '
        'lblaquienfactura
        '
        Me.lblaquienfactura.AutoSize = True
        Me.lblaquienfactura.Text = "0"
        Me.lblaquienfactura.Name = "lblaquienfactura"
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
        Me.lbliva.Text = ""
        Me.lbliva.Name = "lbliva"
        '
        'lblmoneoriginal1
        '
        Me.lblmoneoriginal1.AutoSize = True
        Me.lblmoneoriginal1.Text = ""
        Me.lblmoneoriginal1.Name = "lblmoneoriginal1"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Text = ""
        Me.Label41.Name = "Label41"
        '
        'lbltotalcambio
        '
        Me.lbltotalcambio.AutoSize = True
        Me.lbltotalcambio.Text = "0"
        Me.lbltotalcambio.Name = "lbltotalcambio"
        '
        'Reservaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 740)
        Me.Controls.Add(Me.tabmainr)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reservaciones"
        Me.Name = "Reservaciones"
        CType(Me.nhabitacn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhuespedadulto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhuespedkids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picthabit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbservicios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip11.ResumeLayout(False)
        Me.ToolStrip11.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tlp1.ResumeLayout(False)
        Me.tlp1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabReserva3.ResumeLayout(False)
        Me.TabReserva3.PerformLayout()
        Me.TabReserva2.ResumeLayout(False)
        Me.TabReserva2.PerformLayout()
        Me.TabReserva1.ResumeLayout(False)
        Me.TabReserva1.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.tab2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Reservados.ResumeLayout(False)
        Me.Reservados.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.tabmainr.ResumeLayout(False)
        Me.tabmainr.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

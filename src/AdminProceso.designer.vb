Partial Class AdminProceso
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidcta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel30 = New System.Windows.Forms.ToolStripLabel()
        Me.lblmonedaProceso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.pictcheckin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblporcent = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.pictcheckout = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.lblporcentout = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TarjetaDeRegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tcheckin = New System.Windows.Forms.TabPage()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.treserva = New System.Windows.Forms.TabPage()
        Me.Lblaplicaparaigtf = New System.Windows.Forms.Label()
        Me.lblinforma1 = New System.Windows.Forms.Label()
        Me.lblstandarcount = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblmonereserv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.pictreserva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel17 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidreserva = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnreserva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel20 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfechareserva = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel()
        Me.lblstatusreserva = New System.Windows.Forms.ToolStripLabel()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblPreAbono = New System.Windows.Forms.Label()
        Me.pict4 = New System.Windows.Forms.PictureBox()
        Me.pict3 = New System.Windows.Forms.PictureBox()
        Me.pict2 = New System.Windows.Forms.PictureBox()
        Me.pict1 = New System.Windows.Forms.PictureBox()
        Me.cmbestadia = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nkids = New System.Windows.Forms.NumericUpDown()
        Me.nadultos = New System.Windows.Forms.NumericUpDown()
        Me.nhabitaciones = New System.Windows.Forms.NumericUpDown()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.lblextras = New System.Windows.Forms.Label()
        Me.lblcuantoes = New System.Windows.Forms.Label()
        Me.lblnoches = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblTpreReserva = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblhuespedes = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblclientereserva = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.thabitacion = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbreser = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblindica = New System.Windows.Forms.Label()
        Me.lblotrplan = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblnrohab = New System.Windows.Forms.Label()
        Me.lblhabdescribe = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnhabita = New System.Windows.Forms.Button()
        Me.lblb = New System.Windows.Forms.Label()
        Me.picthabit = New System.Windows.Forms.PictureBox()
        Me.lbla = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblelsub = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblnochesi = New System.Windows.Forms.Label()
        Me.lblElreserva = New System.Windows.Forms.Label()
        Me.txtELreserva = New System.Windows.Forms.TextBox()
        Me.lblmoneoriginal1 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblidplan = New System.Windows.Forms.Label()
        Me.lblplanf = New System.Windows.Forms.Label()
        Me.btnplan = New System.Windows.Forms.Button()
        Me.cmbnrocamas = New System.Windows.Forms.ComboBox()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.pictrooms = New System.Windows.Forms.ToolStripButton()
        Me.lblrequerida = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.LblHabAsignada = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlincluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitar1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lblregistro = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcronogramareserva = New System.Windows.Forms.ToolStripButton()
        Me.thuespedes = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhuespedes = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbladdidhuesped = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblcihuesp = New System.Windows.Forms.Label()
        Me.lblidenhuesp = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblemailhuesp = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbltelhuesp = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblnamehuesp = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblidhuesp = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.picthuesped = New System.Windows.Forms.ToolStripButton()
        Me.lblhuespedrequier = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.LblHuespedasign = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladdhuespedes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitarhuesped = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tcliente = New System.Windows.Forms.TabPage()
        Me.lbltelcliente = New System.Windows.Forms.Label()
        Me.lblemailcliente = New System.Windows.Forms.Label()
        Me.lbldircliente = New System.Windows.Forms.Label()
        Me.lblidentifica = New System.Windows.Forms.Label()
        Me.lblci = New System.Windows.Forms.Label()
        Me.lblnombreCliente = New System.Windows.Forms.Label()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.pictcliente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel18 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel19 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel21 = New System.Windows.Forms.ToolStripLabel()
        Me.LblCustomerAsign = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblhuespedo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HuespedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlcustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlremovecustom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblaquienfactura = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tvehiculos = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tlkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbldondevoy = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaplicar = New System.Windows.Forms.ToolStripButton()
        Me.tcheckout = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ToolStrip9 = New System.Windows.Forms.ToolStrip()
        Me.pictcta1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel22 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel23 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel24 = New System.Windows.Forms.ToolStripLabel()
        Me.lblthab = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblhb4 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbltb4 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lbltexento = New System.Windows.Forms.Label()
        Me.lblhb3 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lbltb3 = New System.Windows.Forms.Label()
        Me.lblhb2 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lbltb2 = New System.Windows.Forms.Label()
        Me.lblhb1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lbltb1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblthabitaciones = New System.Windows.Forms.Label()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbrestaurante = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lb5r = New System.Windows.Forms.Label()
        Me.lbexr = New System.Windows.Forms.Label()
        Me.lb1r = New System.Windows.Forms.Label()
        Me.lbi4r = New System.Windows.Forms.Label()
        Me.lb2r = New System.Windows.Forms.Label()
        Me.lb4r = New System.Windows.Forms.Label()
        Me.lbi2r = New System.Windows.Forms.Label()
        Me.lb3r = New System.Windows.Forms.Label()
        Me.lbi1r = New System.Windows.Forms.Label()
        Me.lbi3r = New System.Windows.Forms.Label()
        Me.ToolStrip10 = New System.Windows.Forms.ToolStrip()
        Me.pictrestaur = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel27 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel28 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel29 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel34 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalrest = New System.Windows.Forms.ToolStripLabel()
        Me.lblmonerest = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lb5o = New System.Windows.Forms.Label()
        Me.lbexo = New System.Windows.Forms.Label()
        Me.lb1o = New System.Windows.Forms.Label()
        Me.lbi4o = New System.Windows.Forms.Label()
        Me.lb2o = New System.Windows.Forms.Label()
        Me.lb4o = New System.Windows.Forms.Label()
        Me.lbi2o = New System.Windows.Forms.Label()
        Me.lb3o = New System.Windows.Forms.Label()
        Me.lbi1o = New System.Windows.Forms.Label()
        Me.lbi3o = New System.Windows.Forms.Label()
        Me.dbservicios = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip11 = New System.Windows.Forms.ToolStrip()
        Me.pictotrcta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel31 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel32 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotrser = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladdservicio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitaservicio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblverifica = New System.Windows.Forms.ToolStripLabel()
        Me.tlverificar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel35 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltototrser = New System.Windows.Forms.ToolStripLabel()
        Me.lblmoneotre = New System.Windows.Forms.ToolStripLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LblPedido = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblpvpserv1 = New System.Windows.Forms.Label()
        Me.Lblpvpdesc1 = New System.Windows.Forms.Label()
        Me.lbltbb5 = New System.Windows.Forms.Label()
        Me.lblpvpsub = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lblporser = New System.Windows.Forms.Label()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblexento = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lblretiroefec = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblcupnro = New System.Windows.Forms.Label()
        Me.lblambitoservicio = New System.Windows.Forms.Label()
        Me.Lc1 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lc2 = New System.Windows.Forms.Label()
        Me.lblcosto = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lblfindCmd = New System.Windows.Forms.Label()
        Me.lblfindDen = New System.Windows.Forms.Label()
        Me.dbtodito = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lblpvptotal = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblpvppagado = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltotaltodo = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblabonado = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbltgotrmon = New System.Windows.Forms.Label()
        Me.lbltivaall = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lbleiva4 = New System.Windows.Forms.Label()
        Me.lbleiva3 = New System.Windows.Forms.Label()
        Me.lbleiva2 = New System.Windows.Forms.Label()
        Me.lbleiva1 = New System.Windows.Forms.Label()
        Me.ToolStrip12 = New System.Windows.Forms.ToolStrip()
        Me.pictfinal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel26 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcopiaestadia = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel33 = New System.Windows.Forms.ToolStripLabel()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripButton()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbltbbex = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lbltbb4 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lbltbb3 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lbltbb2 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lbltbb1 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel25 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfingreso = New System.Windows.Forms.ToolStripLabel()
        Me.lblhingreso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfsalida = New System.Windows.Forms.ToolStripLabel()
        Me.lblhsalida = New System.Windows.Forms.ToolStripLabel()
        Me.pictsaleo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlrenovar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlentregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForzar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcambiarhabita = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlFacturar = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltotalcuenta = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlFinProcesarTodo = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tcheckin.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.treserva.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nkids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nadultos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhabitaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.thabitacion.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dbreser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picthabit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.thuespedes.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dbhuespedes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.tcliente.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.tvehiculos.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dbcars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tcheckout.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.ToolStrip9.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.dbrestaurante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.ToolStrip10.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dbservicios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip11.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dbtodito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip12.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(788, 24)
        Me.MenuStrip1.TabIndex = 142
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblidcta, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.lblstatus, Me.ToolStripSeparator2, Me.ToolStripLabel30, Me.lblmonedaProceso, Me.ToolStripSeparator3, Me.pictcheckin, Me.ToolStripLabel2, Me.lblporcent, Me.ToolStripLabel4, Me.ToolStripSeparator11, Me.pictcheckout, Me.ToolStripLabel5, Me.lblporcentout, Me.ToolStripLabel7, Me.ToolStripSeparator8, Me.ToolStripButton4, Me.ToolStripButton1, Me.cmdexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(788, 39)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripLabel1.Text = "ID Cuenta"
        '
        'lblidcta
        '
        Me.lblidcta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblidcta.Name = "lblidcta"
        Me.lblidcta.Size = New System.Drawing.Size(15, 36)
        Me.lblidcta.Text = "0"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(46, 36)
        Me.ToolStripLabel3.Text = "Status"
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(86, 36)
        Me.lblstatus.Text = "No existente"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel30
        '
        Me.ToolStripLabel30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel30.Name = "ToolStripLabel30"
        Me.ToolStripLabel30.Size = New System.Drawing.Size(58, 36)
        Me.ToolStripLabel30.Text = "Moneda"
        '
        'lblmonedaProceso
        '
        Me.lblmonedaProceso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedaProceso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmonedaProceso.Name = "lblmonedaProceso"
        Me.lblmonedaProceso.Size = New System.Drawing.Size(15, 36)
        Me.lblmonedaProceso.Text = "0"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'pictcheckin
        '
        Me.pictcheckin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcheckin.Image = My.Resources.Resources._error
        Me.pictcheckin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcheckin.Name = "pictcheckin"
        Me.pictcheckin.Size = New System.Drawing.Size(36, 36)
        Me.pictcheckin.Text = "ToolStripButton2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripLabel2.Text = "Check-IN al"
        '
        'lblporcent
        '
        Me.lblporcent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporcent.Name = "lblporcent"
        Me.lblporcent.Size = New System.Drawing.Size(15, 36)
        Me.lblporcent.Text = "0"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(19, 36)
        Me.ToolStripLabel4.Text = "%"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'pictcheckout
        '
        Me.pictcheckout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictcheckout.Image = My.Resources.Resources._error
        Me.pictcheckout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictcheckout.Name = "pictcheckout"
        Me.pictcheckout.Size = New System.Drawing.Size(36, 36)
        Me.pictcheckout.Text = "ToolStripButton2"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(81, 36)
        Me.ToolStripLabel5.Text = "Check-OUT al"
        '
        'lblporcentout
        '
        Me.lblporcentout.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporcentout.Name = "lblporcentout"
        Me.lblporcentout.Size = New System.Drawing.Size(15, 36)
        Me.lblporcentout.Text = "0"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(19, 36)
        Me.ToolStripLabel7.Text = "%"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TarjetaDeRegistroToolStripMenuItem})
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton4.ToolTipText = "Imprimir"
        '
        'TarjetaDeRegistroToolStripMenuItem
        '
        Me.TarjetaDeRegistroToolStripMenuItem.Name = "TarjetaDeRegistroToolStripMenuItem"
        Me.TarjetaDeRegistroToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TarjetaDeRegistroToolStripMenuItem.Text = "Tarjeta de Registro"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'cmdexit
        '
        Me.cmdexit.Image = My.Resources.Resources.door_out
        Me.cmdexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(65, 36)
        Me.cmdexit.Text = "Salir"
        Me.cmdexit.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(788, 454)
        Me.TableLayoutPanel1.TabIndex = 165
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tcheckin)
        Me.TabControl1.Controls.Add(Me.tcheckout)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(782, 416)
        Me.TabControl1.TabIndex = 444
        '
        'tcheckin
        '
        Me.tcheckin.Controls.Add(Me.tab2)
        Me.tcheckin.Controls.Add(Me.ToolStrip2)
        Me.tcheckin.Location = New System.Drawing.Point(4, 26)
        Me.tcheckin.Name = "tcheckin"
        Me.tcheckin.Padding = New System.Windows.Forms.Padding(3)
        Me.tcheckin.Size = New System.Drawing.Size(769, 380)
        Me.tcheckin.TabIndex = 2
        Me.tcheckin.Text = "Registro y Check In"
        Me.tcheckin.UseVisualStyleBackColor = True
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.treserva)
        Me.tab2.Controls.Add(Me.thabitacion)
        Me.tab2.Controls.Add(Me.thuespedes)
        Me.tab2.Controls.Add(Me.tcliente)
        Me.tab2.Controls.Add(Me.tvehiculos)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab2.Location = New System.Drawing.Point(3, 42)
        Me.tab2.Name = "tab2"
        Me.tab2.SelectedIndex = 0
        Me.tab2.Size = New System.Drawing.Size(763, 335)
        Me.tab2.TabIndex = 2
        '
        'treserva
        '
        Me.treserva.Controls.Add(Me.Lblaplicaparaigtf)
        Me.treserva.Controls.Add(Me.lblinforma1)
        Me.treserva.Controls.Add(Me.lblstandarcount)
        Me.treserva.Controls.Add(Me.Label57)
        Me.treserva.Controls.Add(Me.lblmonereserv)
        Me.treserva.Controls.Add(Me.Label2)
        Me.treserva.Controls.Add(Me.ToolStrip7)
        Me.treserva.Controls.Add(Me.lblllamada)
        Me.treserva.Controls.Add(Me.Label40)
        Me.treserva.Controls.Add(Me.lblPreAbono)
        Me.treserva.Controls.Add(Me.pict4)
        Me.treserva.Controls.Add(Me.pict3)
        Me.treserva.Controls.Add(Me.pict2)
        Me.treserva.Controls.Add(Me.pict1)
        Me.treserva.Controls.Add(Me.cmbestadia)
        Me.treserva.Controls.Add(Me.Label4)
        Me.treserva.Controls.Add(Me.nkids)
        Me.treserva.Controls.Add(Me.nadultos)
        Me.treserva.Controls.Add(Me.nhabitaciones)
        Me.treserva.Controls.Add(Me.date2)
        Me.treserva.Controls.Add(Me.date1)
        Me.treserva.Controls.Add(Me.lblextras)
        Me.treserva.Controls.Add(Me.lblcuantoes)
        Me.treserva.Controls.Add(Me.lblnoches)
        Me.treserva.Controls.Add(Me.Label22)
        Me.treserva.Controls.Add(Me.lblTpreReserva)
        Me.treserva.Controls.Add(Me.Label20)
        Me.treserva.Controls.Add(Me.Label18)
        Me.treserva.Controls.Add(Me.Label7)
        Me.treserva.Controls.Add(Me.lblhuespedes)
        Me.treserva.Controls.Add(Me.Label3)
        Me.treserva.Controls.Add(Me.lblclientereserva)
        Me.treserva.Controls.Add(Me.Label13)
        Me.treserva.Controls.Add(Me.Label1)
        Me.treserva.Location = New System.Drawing.Point(4, 26)
        Me.treserva.Name = "treserva"
        Me.treserva.Padding = New System.Windows.Forms.Padding(3)
        Me.treserva.Size = New System.Drawing.Size(755, 305)
        Me.treserva.TabIndex = 6
        Me.treserva.Text = "1.Registro"
        Me.treserva.UseVisualStyleBackColor = True
        '
        'Lblaplicaparaigtf
        '
        Me.Lblaplicaparaigtf.BackColor = System.Drawing.Color.Gray
        Me.Lblaplicaparaigtf.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lblaplicaparaigtf.ForeColor = System.Drawing.Color.White
        Me.Lblaplicaparaigtf.Location = New System.Drawing.Point(705, 155)
        Me.Lblaplicaparaigtf.Name = "Lblaplicaparaigtf"
        Me.Lblaplicaparaigtf.Size = New System.Drawing.Size(30, 25)
        Me.Lblaplicaparaigtf.TabIndex = 614
        Me.Lblaplicaparaigtf.Text = "0"
        Me.Lblaplicaparaigtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lblaplicaparaigtf.Visible = False
        '
        'lblinforma1
        '
        Me.lblinforma1.BackColor = System.Drawing.Color.Transparent
        Me.lblinforma1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblinforma1.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblinforma1.ForeColor = System.Drawing.Color.Black
        Me.lblinforma1.Location = New System.Drawing.Point(3, 274)
        Me.lblinforma1.Name = "lblinforma1"
        Me.lblinforma1.Size = New System.Drawing.Size(749, 28)
        Me.lblinforma1.TabIndex = 613
        Me.lblinforma1.Text = "Despues de definir estos datos, Guarde para definir habitaciones, Huespedes, Clie" &
    "ntes y Vehiculos"
        Me.lblinforma1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblstandarcount
        '
        Me.lblstandarcount.AutoSize = True
        Me.lblstandarcount.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstandarcount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblstandarcount.Location = New System.Drawing.Point(22, 246)
        Me.lblstandarcount.Name = "lblstandarcount"
        Me.lblstandarcount.Size = New System.Drawing.Size(79, 25)
        Me.lblstandarcount.TabIndex = 612
        Me.lblstandarcount.Text = "Normal"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(22, 227)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(107, 17)
        Me.Label57.TabIndex = 611
        Me.Label57.Text = "Registro de tipo"
        '
        'lblmonereserv
        '
        Me.lblmonereserv.BackColor = System.Drawing.Color.DimGray
        Me.lblmonereserv.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmonereserv.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonereserv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblmonereserv.Location = New System.Drawing.Point(662, 205)
        Me.lblmonereserv.Name = "lblmonereserv"
        Me.lblmonereserv.Size = New System.Drawing.Size(50, 54)
        Me.lblmonereserv.TabIndex = 610
        Me.lblmonereserv.Text = "Bs.$$$"
        Me.lblmonereserv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 24)
        Me.Label2.TabIndex = 609
        Me.Label2.Text = "Titular de Reserva"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip7
        '
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pictreserva, Me.ToolStripLabel17, Me.lblidreserva, Me.ToolStripSeparator26, Me.btnreserva, Me.ToolStripSeparator27, Me.ToolStripLabel20, Me.lblfechareserva, Me.ToolStripSeparator30, Me.ToolStripLabel13, Me.lblstatusreserva})
        Me.ToolStrip7.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Size = New System.Drawing.Size(749, 39)
        Me.ToolStrip7.TabIndex = 608
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'pictreserva
        '
        Me.pictreserva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pictreserva.Image = My.Resources.Resources._error
        Me.pictreserva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pictreserva.Name = "pictreserva"
        Me.pictreserva.Size = New System.Drawing.Size(36, 36)
        Me.pictreserva.Text = "ToolStripButton2"
        '
        'ToolStripLabel17
        '
        Me.ToolStripLabel17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripLabel17.Name = "ToolStripLabel17"
        Me.ToolStripLabel17.Size = New System.Drawing.Size(100, 36)
        Me.ToolStripLabel17.Text = "ID Reservación"
        '
        'lblidreserva
        '
        Me.lblidreserva.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblidreserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidreserva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblidreserva.Name = "lblidreserva"
        Me.lblidreserva.Size = New System.Drawing.Size(15, 36)
        Me.lblidreserva.Text = "0"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 39)
        '
        'btnreserva
        '
        Me.btnreserva.Enabled = False
        Me.btnreserva.Image = My.Resources.Resources.application_form_add
        Me.btnreserva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnreserva.Name = "btnreserva"
        Me.btnreserva.Size = New System.Drawing.Size(121, 36)
        Me.btnreserva.Text = "Buscar Reserva"
        Me.btnreserva.ToolTipText = "Incluye la habitación a la Cuenta"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel20
        '
        Me.ToolStripLabel20.Name = "ToolStripLabel20"
        Me.ToolStripLabel20.Size = New System.Drawing.Size(97, 36)
        Me.ToolStripLabel20.Text = "Fecha de Reserva"
        '
        'lblfechareserva
        '
        Me.lblfechareserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechareserva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblfechareserva.Name = "lblfechareserva"
        Me.lblfechareserva.Size = New System.Drawing.Size(33, 36)
        Me.lblfechareserva.Text = "Hoy"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel13
        '
        Me.ToolStripLabel13.Name = "ToolStripLabel13"
        Me.ToolStripLabel13.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripLabel13.Text = "Status de Reserva"
        '
        'lblstatusreserva
        '
        Me.lblstatusreserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusreserva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblstatusreserva.Name = "lblstatusreserva"
        Me.lblstatusreserva.Size = New System.Drawing.Size(33, 36)
        Me.lblstatusreserva.Text = "Hoy"
        '
        'lblllamada
        '
        Me.lblllamada.AutoSize = True
        Me.lblllamada.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblllamada.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblllamada.ForeColor = System.Drawing.Color.Yellow
        Me.lblllamada.Location = New System.Drawing.Point(618, 45)
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Size = New System.Drawing.Size(94, 20)
        Me.lblllamada.TabIndex = 607
        Me.lblllamada.Text = "No Definido"
        Me.lblllamada.Visible = False
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(318, 233)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(196, 24)
        Me.Label40.TabIndex = 606
        Me.Label40.Text = "Total Abonado"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPreAbono
        '
        Me.lblPreAbono.BackColor = System.Drawing.Color.Gray
        Me.lblPreAbono.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblPreAbono.ForeColor = System.Drawing.Color.White
        Me.lblPreAbono.Location = New System.Drawing.Point(520, 234)
        Me.lblPreAbono.Name = "lblPreAbono"
        Me.lblPreAbono.Size = New System.Drawing.Size(140, 25)
        Me.lblPreAbono.TabIndex = 605
        Me.lblPreAbono.Text = "0"
        Me.lblPreAbono.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pict4
        '
        Me.pict4.BackgroundImage = My.Resources.Resources.cross
        Me.pict4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict4.Location = New System.Drawing.Point(692, 100)
        Me.pict4.Name = "pict4"
        Me.pict4.Size = New System.Drawing.Size(20, 20)
        Me.pict4.TabIndex = 604
        Me.pict4.TabStop = False
        '
        'pict3
        '
        Me.pict3.BackgroundImage = My.Resources.Resources.cross
        Me.pict3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict3.Location = New System.Drawing.Point(13, 128)
        Me.pict3.Name = "pict3"
        Me.pict3.Size = New System.Drawing.Size(20, 20)
        Me.pict3.TabIndex = 603
        Me.pict3.TabStop = False
        '
        'pict2
        '
        Me.pict2.BackgroundImage = My.Resources.Resources.cross
        Me.pict2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict2.Location = New System.Drawing.Point(13, 101)
        Me.pict2.Name = "pict2"
        Me.pict2.Size = New System.Drawing.Size(20, 20)
        Me.pict2.TabIndex = 602
        Me.pict2.TabStop = False
        '
        'pict1
        '
        Me.pict1.BackgroundImage = My.Resources.Resources.cross
        Me.pict1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict1.Location = New System.Drawing.Point(13, 75)
        Me.pict1.Name = "pict1"
        Me.pict1.Size = New System.Drawing.Size(20, 20)
        Me.pict1.TabIndex = 601
        Me.pict1.TabStop = False
        '
        'cmbestadia
        '
        Me.cmbestadia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbestadia.Enabled = False
        Me.cmbestadia.FormattingEnabled = True
        Me.cmbestadia.Location = New System.Drawing.Point(140, 72)
        Me.cmbestadia.MaxLength = 70
        Me.cmbestadia.Name = "cmbestadia"
        Me.cmbestadia.Size = New System.Drawing.Size(170, 25)
        Me.cmbestadia.TabIndex = 3
        Me.cmbestadia.Tag = "0"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 24)
        Me.Label4.TabIndex = 600
        Me.Label4.Text = "Tiempo Estadía"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nkids
        '
        Me.nkids.Enabled = False
        Me.nkids.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.nkids.Location = New System.Drawing.Point(207, 181)
        Me.nkids.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nkids.Name = "nkids"
        Me.nkids.Size = New System.Drawing.Size(55, 25)
        Me.nkids.TabIndex = 6
        Me.nkids.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nadultos
        '
        Me.nadultos.Enabled = False
        Me.nadultos.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.nadultos.Location = New System.Drawing.Point(207, 154)
        Me.nadultos.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nadultos.Name = "nadultos"
        Me.nadultos.Size = New System.Drawing.Size(55, 25)
        Me.nadultos.TabIndex = 5
        Me.nadultos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nhabitaciones
        '
        Me.nhabitaciones.Enabled = False
        Me.nhabitaciones.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.nhabitaciones.Location = New System.Drawing.Point(140, 100)
        Me.nhabitaciones.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nhabitaciones.Name = "nhabitaciones"
        Me.nhabitaciones.Size = New System.Drawing.Size(81, 25)
        Me.nhabitaciones.TabIndex = 579
        Me.nhabitaciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nhabitaciones.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(491, 97)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(115, 25)
        Me.date2.TabIndex = 8
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(491, 70)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(115, 25)
        Me.date1.TabIndex = 7
        '
        'lblextras
        '
        Me.lblextras.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblextras.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblextras.ForeColor = System.Drawing.Color.Maroon
        Me.lblextras.Location = New System.Drawing.Point(296, 125)
        Me.lblextras.Name = "lblextras"
        Me.lblextras.Size = New System.Drawing.Size(416, 77)
        Me.lblextras.TabIndex = 490
        Me.lblextras.Text = "Extras Aqui mensaje"
        Me.lblextras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcuantoes
        '
        Me.lblcuantoes.BackColor = System.Drawing.Color.PowderBlue
        Me.lblcuantoes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuantoes.Location = New System.Drawing.Point(612, 70)
        Me.lblcuantoes.Name = "lblcuantoes"
        Me.lblcuantoes.Size = New System.Drawing.Size(100, 25)
        Me.lblcuantoes.TabIndex = 489
        Me.lblcuantoes.Text = "Noches"
        Me.lblcuantoes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblnoches
        '
        Me.lblnoches.BackColor = System.Drawing.Color.DarkGray
        Me.lblnoches.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnoches.ForeColor = System.Drawing.Color.White
        Me.lblnoches.Location = New System.Drawing.Point(612, 97)
        Me.lblnoches.Name = "lblnoches"
        Me.lblnoches.Size = New System.Drawing.Size(78, 25)
        Me.lblnoches.TabIndex = 488
        Me.lblnoches.Text = "0"
        Me.lblnoches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(318, 205)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(196, 24)
        Me.Label22.TabIndex = 485
        Me.Label22.Text = "Total de Reserva"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTpreReserva
        '
        Me.lblTpreReserva.BackColor = System.Drawing.Color.DarkGray
        Me.lblTpreReserva.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTpreReserva.ForeColor = System.Drawing.Color.White
        Me.lblTpreReserva.Location = New System.Drawing.Point(520, 205)
        Me.lblTpreReserva.Name = "lblTpreReserva"
        Me.lblTpreReserva.Size = New System.Drawing.Size(140, 25)
        Me.lblTpreReserva.TabIndex = 484
        Me.lblTpreReserva.Text = "0"
        Me.lblTpreReserva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.PowderBlue
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(140, 181)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 25)
        Me.Label20.TabIndex = 483
        Me.Label20.Text = "Niños"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class

Partial Class invent
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarYAgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.EntradaDeProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasladoEntreClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCódigoDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarImagenDeProductoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesaspciarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeCostoDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulisprodcomp = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepararInformeDeAuditoríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AfectanATodoElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescomprometerTodosLosPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pcategory = New System.Windows.Forms.PictureBox()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.lblcrearaqui = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTipoReporte = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprt1 = New System.Windows.Forms.ToolStripButton()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SoloEntradasYSalidasRealesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.datePeriodoDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.datePeriodoHasta = New System.Windows.Forms.DateTimePicker()
        Me.DbEstadistics = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblutimafecha = New System.Windows.Forms.Label()
        Me.LbltrasladosdesdeSuc = New System.Windows.Forms.Label()
        Me.lblcostocopy = New System.Windows.Forms.Label()
        Me.lblcostoponderado = New System.Windows.Forms.Label()
        Me.lblinventinicial = New System.Windows.Forms.Label()
        Me.lblpromingproduce = New System.Windows.Forms.Label()
        Me.lblcostoinicial = New System.Windows.Forms.Label()
        Me.lblpromcostcomp = New System.Windows.Forms.Label()
        Me.lblprominvinicia = New System.Windows.Forms.Label()
        Me.lblcostcomp = New System.Windows.Forms.Label()
        Me.lblentradas = New System.Windows.Forms.Label()
        Me.lblcantcomp = New System.Windows.Forms.Label()
        Me.lblcostoentradas = New System.Windows.Forms.Label()
        Me.lblcostoingproduce = New System.Windows.Forms.Label()
        Me.lblpromentradas = New System.Windows.Forms.Label()
        Me.lblcantingproduce = New System.Windows.Forms.Label()
        Me.lblsalidas = New System.Windows.Forms.Label()
        Me.lblpromproduce = New System.Windows.Forms.Label()
        Me.lblprosalida = New System.Windows.Forms.Label()
        Me.lblcostoproduce = New System.Windows.Forms.Label()
        Me.lblajustado = New System.Windows.Forms.Label()
        Me.lblcantproduce = New System.Windows.Forms.Label()
        Me.lblcostoajustado = New System.Windows.Forms.Label()
        Me.lblhoyentratotal = New System.Windows.Forms.Label()
        Me.lblproajusta = New System.Windows.Forms.Label()
        Me.lblhoyentra = New System.Windows.Forms.Label()
        Me.lblcostosalidas = New System.Windows.Forms.Label()
        Me.lblcostorealvendido = New System.Windows.Forms.Label()
        Me.LbltrasladosaSuc = New System.Windows.Forms.Label()
        Me.lblhoytotal = New System.Windows.Forms.Label()
        Me.lblhoysale = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtiddep = New System.Windows.Forms.Label()
        Me.txtdepartamento = New System.Windows.Forms.Label()
        Me.cmddepart = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbtipoA = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Txtidsublinea = New System.Windows.Forms.Label()
        Me.TxtsubDepartamento = New System.Windows.Forms.Label()
        Me.CmdSublinea = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtidprovee = New System.Windows.Forms.TextBox()
        Me.txtprovee = New System.Windows.Forms.TextBox()
        Me.cmdprovee = New System.Windows.Forms.Button()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cmbuni = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbClasificaDish = New System.Windows.Forms.ComboBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.cmbimpresion = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtagotado = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtubicaplace = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txt2mas = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txt3mas = New System.Windows.Forms.TextBox()
        Me.chkrestringe = New System.Windows.Forms.CheckBox()
        Me.txtpzmax = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtmaxdesc = New System.Windows.Forms.TextBox()
        Me.chklock = New System.Windows.Forms.CheckBox()
        Me.ChkVendeNegativo = New System.Windows.Forms.CheckBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.txtalerta = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtgrado = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtlitros = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txtespecie = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gcont = New System.Windows.Forms.GroupBox()
        Me.gcont1 = New System.Windows.Forms.GroupBox()
        Me.gcont2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbacc = New System.Windows.Forms.ComboBox()
        Me.txtacc = New System.Windows.Forms.Label()
        Me.pbc = New System.Windows.Forms.PictureBox()
        Me.txtcod = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbacc1 = New System.Windows.Forms.ComboBox()
        Me.txtacc1 = New System.Windows.Forms.Label()
        Me.pbc1 = New System.Windows.Forms.PictureBox()
        Me.txtcod1 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmbacc2 = New System.Windows.Forms.ComboBox()
        Me.txtacc2 = New System.Windows.Forms.Label()
        Me.pbc2 = New System.Windows.Forms.PictureBox()
        Me.txtcod2 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lblbcambio = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.lblvtasalocal = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtcostfact = New System.Windows.Forms.TextBox()
        Me.lblenfact = New System.Windows.Forms.Label()
        Me.lblpcosto1 = New System.Windows.Forms.Label()
        Me.lblcfor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtprcosto1 = New System.Windows.Forms.TextBox()
        Me.lblprcosto1 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtprcosto2 = New System.Windows.Forms.TextBox()
        Me.lblprcosto2 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lblCostoOtrMoney = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblcostofullMain = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblcostohistoric = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.txtprecio3 = New System.Windows.Forms.TextBox()
        Me.txtprecio4 = New System.Windows.Forms.TextBox()
        Me.txtprecio5 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.txtpr3 = New System.Windows.Forms.TextBox()
        Me.txtpr4 = New System.Windows.Forms.TextBox()
        Me.txtpr5 = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.lblpreciop3 = New System.Windows.Forms.Label()
        Me.lblpreciop4 = New System.Windows.Forms.Label()
        Me.lblpreciop5 = New System.Windows.Forms.Label()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.lnldicelo = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcomprometido = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtenproduce = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.lblmaxexisteavailable = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtdeposito4 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtdeposito5 = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtdeposito6 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtdeposito7 = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtdeposito8 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txtdeposito9 = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtdeposito10 = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtapartadoe = New System.Windows.Forms.Label()
        Me.txtsucursal = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gcont.SuspendLayout()
        Me.gcont1.SuspendLayout()
        Me.gcont2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbEstadistics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.OtrosToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.ModificarYAgregarToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CancelarToolStripMenuItem, Me.ToolStripSeparator4, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator7, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Text = "&Archivo"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorListadoToolStripMenuItem, Me.ToolStripSeparator9, Me.EntradaDeProToolStripMenuItem, Me.TrasladoEntreClientesToolStripMenuItem, Me.ToolStripMenuItem2, Me.ModificarCódigoDeProductoToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem})
        Me.EdiciónToolStripMenuItem.Text = "&Edición"
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        '
        'OtrosToolStripMenuItem
        '
        Me.OtrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertarImagenDeProductoToolStripMenuItem1, Me.VerImagenDeProductoToolStripMenuItem, Me.DesaspciarImagenDeProductoToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem})
        Me.OtrosToolStripMenuItem.Text = "&Otros"
        Me.OtrosToolStripMenuItem.Name = "OtrosToolStripMenuItem"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformeDeCostoDeInventarioToolStripMenuItem, Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem, Me.mnulisprodcomp, Me.PrepararInformeDeAuditoríaToolStripMenuItem, Me.ToolStripSeparator12, Me.AfectanATodoElInventarioToolStripMenuItem, Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Text = "A&vanzados"
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Text = "Nuevo"
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Enabled = False
        Me.ModificarYAgregarToolStripMenuItem.Text = "Modificar"
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Enabled = False
        Me.GuardarToolStripMenuItem.Text = "Guardar"
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Enabled = False
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Text = "Exportar o Imprimir Inventario"
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Text = "Salir"
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por Listado"
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'EntradaDeProToolStripMenuItem
        '
        Me.EntradaDeProToolStripMenuItem.Text = "Entrada de Productos"
        Me.EntradaDeProToolStripMenuItem.Name = "EntradaDeProToolStripMenuItem"
        '
        'TrasladoEntreClientesToolStripMenuItem
        '
        Me.TrasladoEntreClientesToolStripMenuItem.Text = "Traslado entre Depósitos"
        Me.TrasladoEntreClientesToolStripMenuItem.Name = "TrasladoEntreClientesToolStripMenuItem"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Text = "Producto Compuesto"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "Modificar Código de Producto"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar Producto"
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        '
        'DescomprometerExistenciasDeEsteCodiToolStripMenuItem
        '
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Text = "Descomprometer Existencias de este Código"
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Name = "DescomprometerExistenciasDeEsteCodiToolStripMenuItem"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        '
        'InsertarImagenDeProductoToolStripMenuItem1
        '
        Me.InsertarImagenDeProductoToolStripMenuItem1.Text = "Insertar Imagen de Producto"
        Me.InsertarImagenDeProductoToolStripMenuItem1.Name = "InsertarImagenDeProductoToolStripMenuItem1"
        '
        'VerImagenDeProductoToolStripMenuItem
        '
        Me.VerImagenDeProductoToolStripMenuItem.Text = "Ver Imagen de Producto"
        Me.VerImagenDeProductoToolStripMenuItem.Name = "VerImagenDeProductoToolStripMenuItem"
        '
        'DesaspciarImagenDeProductoToolStripMenuItem
        '
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Text = "Desasociar Imagen de Producto"
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Name = "DesaspciarImagenDeProductoToolStripMenuItem"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Datos del Producto Anterior"
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        '
        'InformeDeCostoDeInventarioToolStripMenuItem
        '
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Text = "Informe de Costo de Inventario"
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Name = "InformeDeCostoDeInventarioToolStripMenuItem"
        '
        'InformeGerencialValorizadoDeInventarioToolStripMenuItem
        '
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem.Text = "Informe Gerencial Valorizado de Inventario"
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem.Name = "InformeGerencialValorizadoDeInventarioToolStripMenuItem"
        '
        'mnulisprodcomp
        '
        Me.mnulisprodcomp.Text = "Listado de Productos Compuestos"
        Me.mnulisprodcomp.Name = "mnulisprodcomp"
        '
        'PrepararInformeDeAuditoríaToolStripMenuItem
        '
        Me.PrepararInformeDeAuditoríaToolStripMenuItem.Text = "Preparar Informe de Auditoría"
        Me.PrepararInformeDeAuditoríaToolStripMenuItem.Name = "PrepararInformeDeAuditoríaToolStripMenuItem"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem, Me.DescomprometerTodosLosPToolStripMenuItem})
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan a Todo el Inventario"
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        '
        'ActualizaciónDeProductosEnBalanzasToolStripMenuItem
        '
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Text = "Actualización de Productos en Balanzas"
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Name = "ActualizaciónDeProductosEnBalanzasToolStripMenuItem"
        '
        'AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem
        '
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Text = "Acciones Simultáneas sobre Varios Productos Clasificados"
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Name = "AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem"
        '
        'DescomprometerTodosLosPToolStripMenuItem
        '
        Me.DescomprometerTodosLosPToolStripMenuItem.Text = "Descomprometer Todos los Productos"
        Me.DescomprometerTodosLosPToolStripMenuItem.Name = "DescomprometerTodosLosPToolStripMenuItem"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.btnrevisar, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator3, Me.btninicia, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton9, Me.ToolStripButton8, Me.ToolStripButton5, Me.ToolStripButton7, Me.ToolStripButton6, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'button2
        '
        Me.button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.button2.Text = "Nuevo"
        Me.button2.Name = "button2"
        '
        'btnrevisar
        '
        Me.btnrevisar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnrevisar.Text = "Modificar"
        Me.btnrevisar.Name = "btnrevisar"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdsalvar.Text = "Guardar"
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Name = "cmdsalvar"
        '
        'cmdcancel
        '
        Me.cmdcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdcancel.Text = "Cancelar"
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Name = "cmdcancel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'btninicia
        '
        Me.btninicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btninicia.Text = "Duplicar"
        Me.btninicia.Name = "btninicia"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Text = "Compuesto"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Text = "Entrada"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Text = "Asociados"
        Me.ToolStripButton9.Name = "ToolStripButton9"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Text = "Actualizar"
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Text = "Código"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Text = "Imagen"
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Text = "Eliminar"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Text = "Ayuda"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.pcategory)
        Me.Panel2.Controls.Add(Me.pbpicture)
        Me.Panel2.Controls.Add(Me.lblcrearaqui)
        Me.Panel2.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Size = New System.Drawing.Size(1000, 66)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Text = "Buscar Código"
        Me.Label1.Name = "Label1"
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(95, 7)
        Me.txtsearch.Size = New System.Drawing.Size(170, 20)
        Me.txtsearch.TabIndex = 0
        Me.txtsearch.Name = "txtsearch"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(270, 6)
        Me.Button1.Size = New System.Drawing.Size(32, 22)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(320, 10)
        Me.Label25.Text = "Código"
        Me.Label25.Name = "Label25"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(370, 7)
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(170, 20)
        Me.txtcode.TabIndex = 2
        Me.txtcode.TabStop = False
        Me.txtcode.Name = "txtcode"
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(8, 36)
        Me.Label37.Size = New System.Drawing.Size(700, 22)
        Me.Label37.Text = ""
        Me.Label37.Name = "Label37"
        '
        'pcategory
        '
        Me.pcategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcategory.Location = New System.Drawing.Point(856, 3)
        Me.pcategory.Size = New System.Drawing.Size(60, 60)
        Me.pcategory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pcategory.TabStop = False
        Me.pcategory.Name = "pcategory"
        '
        'pbpicture
        '
        Me.pbpicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Location = New System.Drawing.Point(921, 3)
        Me.pbpicture.Size = New System.Drawing.Size(60, 60)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpicture.TabStop = False
        Me.pbpicture.Name = "pbpicture"
        '
        'lblcrearaqui
        '
        Me.lblcrearaqui.AutoSize = True
        Me.lblcrearaqui.Location = New System.Drawing.Point(560, 10)
        Me.lblcrearaqui.Text = "0"
        Me.lblcrearaqui.Visible = False
        Me.lblcrearaqui.Name = "lblcrearaqui"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabControl2.Location = New System.Drawing.Point(600, 115)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(400, 525)
        Me.TabControl2.TabIndex = 4
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(432, 499)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Histórico"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Name = "TabPage4"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DbEstadistics)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(432, 499)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Estadísticas"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Name = "TabPage5"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.dbhistoric, 0, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.TabIndex = 0
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.lblTipoReporte, Me.ToolStripSeparator8, Me.tlprt1, Me.tlexport})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.datePeriodoDesde, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.datePeriodoHasta, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.TabIndex = 1
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'dbhistoric
        '
        Me.dbhistoric.TabIndex = 2
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.AllowUserToResizeRows = False
        Me.dbhistoric.BackgroundColor = System.Drawing.Color.White
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.MultiSelect = False
        Me.dbhistoric.ReadOnly = True
        Me.dbhistoric.RowHeadersVisible = False
        Me.dbhistoric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoric.Name = "dbhistoric"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator10, Me.SoloEntradasYSalidasRealesToolStripMenuItem})
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.Text = "Tipo de Reporte"
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'lblTipoReporte
        '
        Me.lblTipoReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoReporte.Text = "Movimientos"
        Me.lblTipoReporte.Name = "lblTipoReporte"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'tlprt1
        '
        Me.tlprt1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlprt1.Enabled = False
        Me.tlprt1.Text = "Imprimir"
        Me.tlprt1.Name = "tlprt1"
        '
        'tlexport
        '
        Me.tlexport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlexport.Enabled = False
        Me.tlexport.Text = "Exportar"
        Me.tlexport.Name = "tlexport"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Text = "Movimientos"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Text = "Info Ventas"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'SoloEntradasYSalidasRealesToolStripMenuItem
        '
        Me.SoloEntradasYSalidasRealesToolStripMenuItem.Text = "Entradas y Salidas"
        Me.SoloEntradasYSalidasRealesToolStripMenuItem.Name = "SoloEntradasYSalidasRealesToolStripMenuItem"
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Text = "Desde"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Name = "Label21"
        '
        'datePeriodoDesde
        '
        Me.datePeriodoDesde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datePeriodoDesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datePeriodoDesde.TabIndex = 0
        Me.datePeriodoDesde.Name = "datePeriodoDesde"
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Text = "Hasta"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Name = "Label18"
        '
        'datePeriodoHasta
        '
        Me.datePeriodoHasta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datePeriodoHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datePeriodoHasta.TabIndex = 1
        Me.datePeriodoHasta.Name = "datePeriodoHasta"
        '
        'DbEstadistics
        '
        Me.DbEstadistics.TabIndex = 0
        Me.DbEstadistics.AllowUserToAddRows = False
        Me.DbEstadistics.AllowUserToDeleteRows = False
        Me.DbEstadistics.AllowUserToResizeRows = False
        Me.DbEstadistics.BackgroundColor = System.Drawing.Color.White
        Me.DbEstadistics.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbEstadistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbEstadistics.MultiSelect = False
        Me.DbEstadistics.ReadOnly = True
        Me.DbEstadistics.RowHeadersVisible = False
        Me.DbEstadistics.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbEstadistics.Name = "DbEstadistics"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblutimafecha)
        Me.Panel1.Controls.Add(Me.LbltrasladosdesdeSuc)
        Me.Panel1.Controls.Add(Me.lblcostocopy)
        Me.Panel1.Controls.Add(Me.lblcostoponderado)
        Me.Panel1.Controls.Add(Me.lblinventinicial)
        Me.Panel1.Controls.Add(Me.lblpromingproduce)
        Me.Panel1.Controls.Add(Me.lblcostoinicial)
        Me.Panel1.Controls.Add(Me.lblpromcostcomp)
        Me.Panel1.Controls.Add(Me.lblprominvinicia)
        Me.Panel1.Controls.Add(Me.lblcostcomp)
        Me.Panel1.Controls.Add(Me.lblentradas)
        Me.Panel1.Controls.Add(Me.lblcantcomp)
        Me.Panel1.Controls.Add(Me.lblcostoentradas)
        Me.Panel1.Controls.Add(Me.lblcostoingproduce)
        Me.Panel1.Controls.Add(Me.lblpromentradas)
        Me.Panel1.Controls.Add(Me.lblcantingproduce)
        Me.Panel1.Controls.Add(Me.lblsalidas)
        Me.Panel1.Controls.Add(Me.lblpromproduce)
        Me.Panel1.Controls.Add(Me.lblprosalida)
        Me.Panel1.Controls.Add(Me.lblcostoproduce)
        Me.Panel1.Controls.Add(Me.lblajustado)
        Me.Panel1.Controls.Add(Me.lblcantproduce)
        Me.Panel1.Controls.Add(Me.lblcostoajustado)
        Me.Panel1.Controls.Add(Me.lblhoyentratotal)
        Me.Panel1.Controls.Add(Me.lblproajusta)
        Me.Panel1.Controls.Add(Me.lblhoyentra)
        Me.Panel1.Controls.Add(Me.lblcostosalidas)
        Me.Panel1.Controls.Add(Me.lblcostorealvendido)
        Me.Panel1.Controls.Add(Me.LbltrasladosaSuc)
        Me.Panel1.Controls.Add(Me.lblhoytotal)
        Me.Panel1.Controls.Add(Me.lblhoysale)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Size = New System.Drawing.Size(100, 40)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        '
        'lblutimafecha
        '
        Me.lblutimafecha.AutoSize = True
        Me.lblutimafecha.Text = ""
        Me.lblutimafecha.Name = "lblutimafecha"
        '
        'LbltrasladosdesdeSuc
        '
        Me.LbltrasladosdesdeSuc.AutoSize = True
        Me.LbltrasladosdesdeSuc.Text = "0"
        Me.LbltrasladosdesdeSuc.Name = "LbltrasladosdesdeSuc"
        '
        'lblcostocopy
        '
        Me.lblcostocopy.AutoSize = True
        Me.lblcostocopy.Text = "0"
        Me.lblcostocopy.Name = "lblcostocopy"
        '
        'lblcostoponderado
        '
        Me.lblcostoponderado.AutoSize = True
        Me.lblcostoponderado.Text = "0"
        Me.lblcostoponderado.Name = "lblcostoponderado"
        '
        'lblinventinicial
        '
        Me.lblinventinicial.AutoSize = True
        Me.lblinventinicial.Text = "0"
        Me.lblinventinicial.Name = "lblinventinicial"
        '
        'lblpromingproduce
        '
        Me.lblpromingproduce.AutoSize = True
        Me.lblpromingproduce.Text = "0"
        Me.lblpromingproduce.Name = "lblpromingproduce"
        '
        'lblcostoinicial
        '
        Me.lblcostoinicial.AutoSize = True
        Me.lblcostoinicial.Text = "0"
        Me.lblcostoinicial.Name = "lblcostoinicial"
        '
        'lblpromcostcomp
        '
        Me.lblpromcostcomp.AutoSize = True
        Me.lblpromcostcomp.Text = "0"
        Me.lblpromcostcomp.Name = "lblpromcostcomp"
        '
        'lblprominvinicia
        '
        Me.lblprominvinicia.AutoSize = True
        Me.lblprominvinicia.Text = "0"
        Me.lblprominvinicia.Name = "lblprominvinicia"
        '
        'lblcostcomp
        '
        Me.lblcostcomp.AutoSize = True
        Me.lblcostcomp.Text = "0"
        Me.lblcostcomp.Name = "lblcostcomp"
        '
        'lblentradas
        '
        Me.lblentradas.AutoSize = True
        Me.lblentradas.Text = "0"
        Me.lblentradas.Name = "lblentradas"
        '
        'lblcantcomp
        '
        Me.lblcantcomp.AutoSize = True
        Me.lblcantcomp.Text = "0"
        Me.lblcantcomp.Name = "lblcantcomp"
        '
        'lblcostoentradas
        '
        Me.lblcostoentradas.AutoSize = True
        Me.lblcostoentradas.Text = "0"
        Me.lblcostoentradas.Name = "lblcostoentradas"
        '
        'lblcostoingproduce
        '
        Me.lblcostoingproduce.AutoSize = True
        Me.lblcostoingproduce.Text = "0"
        Me.lblcostoingproduce.Name = "lblcostoingproduce"
        '
        'lblpromentradas
        '
        Me.lblpromentradas.AutoSize = True
        Me.lblpromentradas.Text = "0"
        Me.lblpromentradas.Name = "lblpromentradas"
        '
        'lblcantingproduce
        '
        Me.lblcantingproduce.AutoSize = True
        Me.lblcantingproduce.Text = "0"
        Me.lblcantingproduce.Name = "lblcantingproduce"
        '
        'lblsalidas
        '
        Me.lblsalidas.AutoSize = True
        Me.lblsalidas.Text = "0"
        Me.lblsalidas.Name = "lblsalidas"
        '
        'lblpromproduce
        '
        Me.lblpromproduce.AutoSize = True
        Me.lblpromproduce.Text = "0"
        Me.lblpromproduce.Name = "lblpromproduce"
        '
        'lblprosalida
        '
        Me.lblprosalida.AutoSize = True
        Me.lblprosalida.Text = "0"
        Me.lblprosalida.Name = "lblprosalida"
        '
        'lblcostoproduce
        '
        Me.lblcostoproduce.AutoSize = True
        Me.lblcostoproduce.Text = "0"
        Me.lblcostoproduce.Name = "lblcostoproduce"
        '
        'lblajustado
        '
        Me.lblajustado.AutoSize = True
        Me.lblajustado.Text = "0"
        Me.lblajustado.Name = "lblajustado"
        '
        'lblcantproduce
        '
        Me.lblcantproduce.AutoSize = True
        Me.lblcantproduce.Text = "0"
        Me.lblcantproduce.Name = "lblcantproduce"
        '
        'lblcostoajustado
        '
        Me.lblcostoajustado.AutoSize = True
        Me.lblcostoajustado.Text = "0"
        Me.lblcostoajustado.Name = "lblcostoajustado"
        '
        'lblhoyentratotal
        '
        Me.lblhoyentratotal.AutoSize = True
        Me.lblhoyentratotal.Text = "0"
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        '
        'lblproajusta
        '
        Me.lblproajusta.AutoSize = True
        Me.lblproajusta.Text = "0"
        Me.lblproajusta.Name = "lblproajusta"
        '
        'lblhoyentra
        '
        Me.lblhoyentra.AutoSize = True
        Me.lblhoyentra.Text = "0"
        Me.lblhoyentra.Name = "lblhoyentra"
        '
        'lblcostosalidas
        '
        Me.lblcostosalidas.AutoSize = True
        Me.lblcostosalidas.Text = "0"
        Me.lblcostosalidas.Name = "lblcostosalidas"
        '
        'lblcostorealvendido
        '
        Me.lblcostorealvendido.AutoSize = True
        Me.lblcostorealvendido.Text = "0"
        Me.lblcostorealvendido.Name = "lblcostorealvendido"
        '
        'LbltrasladosaSuc
        '
        Me.LbltrasladosaSuc.AutoSize = True
        Me.LbltrasladosaSuc.Text = "0"
        Me.LbltrasladosaSuc.Name = "LbltrasladosaSuc"
        '
        'lblhoytotal
        '
        Me.lblhoytotal.AutoSize = True
        Me.lblhoytotal.Text = "0"
        Me.lblhoytotal.Name = "lblhoytotal"
        '
        'lblhoysale
        '
        Me.lblhoysale.AutoSize = True
        Me.lblhoysale.Text = "0"
        Me.lblhoysale.Name = "lblhoysale"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 115)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(600, 525)
        Me.TabControl1.TabIndex = 3
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(592, 499)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datos del Producto"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(552, 499)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Costos, Precios y Existencias"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowCount = 19
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdescribe, 1, 0)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtdescribe, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtiddep, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdepartamento, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmddepart, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbtipoA, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Txtidsublinea, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtsubDepartamento, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CmdSublinea, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbiva, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label49, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtidprovee, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtprovee, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdprovee, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label87, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txteiva1, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtextras, 1, 4)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtextras, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label106, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbuni, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbClasificaDish, 1, 5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbClasificaDish, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label107, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbimpresion, 5, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label108, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtagotado, 1, 6)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtagotado, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label138, 4, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtubicaplace, 5, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label110, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txt2mas, 1, 7)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txt2mas, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label109, 4, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txt3mas, 5, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.chkrestringe, 0, 8)
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkrestringe, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpzmax, 2, 8)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtpzmax, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label111, 4, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.txtmaxdesc, 5, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.chklock, 0, 9)
        Me.TableLayoutPanel2.SetColumnSpan(Me.chklock, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkVendeNegativo, 4, 9)
        Me.TableLayoutPanel2.SetColumnSpan(Me.ChkVendeNegativo, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label139, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.txtalerta, 1, 10)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtalerta, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label93, 0, 11)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label93, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label125, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.txtgrado, 1, 12)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtgrado, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label126, 4, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.txtlitros, 5, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label127, 0, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.txtespecie, 1, 13)
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtespecie, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 14)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label7, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 15)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label6, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.gcont, 0, 16)
        Me.TableLayoutPanel2.SetColumnSpan(Me.gcont, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.gcont1, 0, 17)
        Me.TableLayoutPanel2.SetColumnSpan(Me.gcont1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.gcont2, 0, 18)
        Me.TableLayoutPanel2.SetColumnSpan(Me.gcont2, 6)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.TabIndex = 0
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.RowCount = 25
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label59, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label59, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label71, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmonedappal, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label91, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbcambio, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label150, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblvtasalocal, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label33, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcostfact, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblenfact, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpcosto1, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcfor, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprcosto1, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblprcosto1, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label118, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label90, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprcosto2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblprcosto2, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label94, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCostoOtrMoney, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label57, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcostofullMain, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcostohistoric, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 7)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label13, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label51, 0, 8)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label51, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label113, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label96, 1, 9)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label96, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label61, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label112, 4, 9)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label112, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label32, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label53, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label54, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label55, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprecio1, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprecio2, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprecio3, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprecio4, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprecio5, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label73, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label75, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label76, 2, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label83, 2, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label86, 2, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpr1, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpr2, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpr3, 3, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpr4, 3, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpr5, 3, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label100, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label99, 4, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label95, 4, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label97, 4, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label98, 4, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpreciop1, 5, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpreciop2, 5, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpreciop3, 5, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpreciop4, 5, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpreciop5, 5, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpciva, 0, 15)
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblpciva, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lnldicelo, 3, 15)
        Me.TableLayoutPanel1.SetColumnSpan(Me.lnldicelo, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label35, 0, 16)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label35, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label56, 0, 17)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label56, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.txtexistencia, 1, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 2, 18)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label17, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcomprometido, 4, 18)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcomprometido, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 19)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito1, 1, 19)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 2, 19)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label10, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtenproduce, 4, 19)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtenproduce, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 0, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito2, 1, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.Label135, 2, 20)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label135, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmaxexisteavailable, 4, 20)
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblmaxexisteavailable, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 0, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito3, 1, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 2, 21)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label9, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito4, 4, 21)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdeposito4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label26, 0, 22)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito5, 1, 22)
        Me.TableLayoutPanel1.Controls.Add(Me.Label128, 2, 22)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label128, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito6, 4, 22)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdeposito6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label129, 0, 23)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito7, 1, 23)
        Me.TableLayoutPanel1.Controls.Add(Me.Label130, 2, 23)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label130, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito8, 4, 23)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdeposito8, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label131, 0, 24)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito9, 1, 24)
        Me.TableLayoutPanel1.Controls.Add(Me.Label132, 2, 24)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label132, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdeposito10, 4, 24)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdeposito10, 2)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label4
        '
        Me.Label4.Text = "Descripción"
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'txtdescribe
        '
        Me.txtdescribe.TabIndex = 0
        Me.txtdescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Name = "txtdescribe"
        '
        'Label5
        '
        Me.Label5.Text = "Departamento"
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'txtiddep
        '
        Me.txtiddep.Text = "0"
        Me.txtiddep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtiddep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtiddep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtiddep.Name = "txtiddep"
        '
        'txtdepartamento
        '
        Me.txtdepartamento.Text = ""
        Me.txtdepartamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtdepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtdepartamento.Name = "txtdepartamento"
        '
        'cmddepart
        '
        Me.cmddepart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmddepart.Enabled = False
        Me.cmddepart.TabIndex = 1
        Me.cmddepart.Text = "..."
        Me.cmddepart.UseVisualStyleBackColor = True
        Me.cmddepart.Name = "cmddepart"
        '
        'Label27
        '
        Me.Label27.Text = "Tipo de Producto"
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label27.Name = "Label27"
        '
        'cmbtipoA
        '
        Me.cmbtipoA.TabIndex = 2
        Me.cmbtipoA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipoA.Enabled = False
        Me.cmbtipoA.FormattingEnabled = True
        Me.cmbtipoA.Name = "cmbtipoA"
        '
        'Label34
        '
        Me.Label34.Text = "Sub-Departamento"
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Name = "Label34"
        '
        'Txtidsublinea
        '
        Me.Txtidsublinea.Text = "0"
        Me.Txtidsublinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txtidsublinea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txtidsublinea.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Txtidsublinea.Name = "Txtidsublinea"
        '
        'TxtsubDepartamento
        '
        Me.TxtsubDepartamento.Text = ""
        Me.TxtsubDepartamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtsubDepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtsubDepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtsubDepartamento.Name = "TxtsubDepartamento"
        '
        'CmdSublinea
        '
        Me.CmdSublinea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdSublinea.Enabled = False
        Me.CmdSublinea.TabIndex = 3
        Me.CmdSublinea.Text = "..."
        Me.CmdSublinea.UseVisualStyleBackColor = True
        Me.CmdSublinea.Name = "CmdSublinea"
        '
        'Label12
        '
        Me.Label12.Text = "Impuesto"
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Name = "Label12"
        '
        'cmbiva
        '
        Me.cmbiva.TabIndex = 4
        Me.cmbiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbiva.Enabled = False
        Me.cmbiva.FormattingEnabled = True
        Me.cmbiva.Name = "cmbiva"
        '
        'Label49
        '
        Me.Label49.Text = "Proveedor"
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Name = "Label49"
        '
        'txtidprovee
        '
        Me.txtidprovee.Tag = "0"
        Me.txtidprovee.Text = "0"
        Me.txtidprovee.TabIndex = 5
        Me.txtidprovee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtidprovee.ReadOnly = True
        Me.txtidprovee.Name = "txtidprovee"
        '
        'txtprovee
        '
        Me.txtprovee.TabIndex = 6
        Me.txtprovee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprovee.ReadOnly = True
        Me.txtprovee.Name = "txtprovee"
        '
        'cmdprovee
        '
        Me.cmdprovee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdprovee.Enabled = False
        Me.cmdprovee.TabIndex = 7
        Me.cmdprovee.Text = "..."
        Me.cmdprovee.UseVisualStyleBackColor = True
        Me.cmdprovee.Name = "cmdprovee"
        '
        'Label87
        '
        Me.Label87.Text = "% Impuesto"
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label87.Name = "Label87"
        '
        'txteiva1
        '
        Me.txteiva1.Text = "0"
        Me.txteiva1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txteiva1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txteiva1.Name = "txteiva1"
        '
        'Label29
        '
        Me.Label29.Text = "Extras"
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        '
        'txtextras
        '
        Me.txtextras.TabIndex = 8
        Me.txtextras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtextras.ReadOnly = True
        Me.txtextras.Name = "txtextras"
        '
        'Label106
        '
        Me.Label106.Text = "Unidad de Medida"
        Me.Label106.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label106.Name = "Label106"
        '
        'cmbuni
        '
        Me.cmbuni.TabIndex = 9
        Me.cmbuni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbuni.Enabled = False
        Me.cmbuni.FormattingEnabled = True
        Me.cmbuni.Name = "cmbuni"
        '
        'Label14
        '
        Me.Label14.Text = "Clasificación"
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Name = "Label14"
        '
        'cmbClasificaDish
        '
        Me.cmbClasificaDish.TabIndex = 10
        Me.cmbClasificaDish.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbClasificaDish.Enabled = False
        Me.cmbClasificaDish.FormattingEnabled = True
        Me.cmbClasificaDish.Name = "cmbClasificaDish"
        '
        'Label107
        '
        Me.Label107.Text = "Impresora Comanda"
        Me.Label107.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label107.Name = "Label107"
        '
        'cmbimpresion
        '
        Me.cmbimpresion.TabIndex = 11
        Me.cmbimpresion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbimpresion.Enabled = False
        Me.cmbimpresion.FormattingEnabled = True
        Me.cmbimpresion.Name = "cmbimpresion"
        '
        'Label108
        '
        Me.Label108.Text = "Mínimo (Agotado)"
        Me.Label108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label108.Name = "Label108"
        '
        'txtagotado
        '
        Me.txtagotado.Text = "0"
        Me.txtagotado.TabIndex = 12
        Me.txtagotado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtagotado.ReadOnly = True
        Me.txtagotado.Name = "txtagotado"
        '
        'Label138
        '
        Me.Label138.Text = "Ubicación"
        Me.Label138.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label138.Name = "Label138"
        '
        'txtubicaplace
        '
        Me.txtubicaplace.TabIndex = 13
        Me.txtubicaplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtubicaplace.Enabled = False
        Me.txtubicaplace.FormattingEnabled = True
        Me.txtubicaplace.Name = "txtubicaplace"
        '
        'Label110
        '
        Me.Label110.Text = "Precio 2 desde Cant."
        Me.Label110.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label110.Name = "Label110"
        '
        'txt2mas
        '
        Me.txt2mas.Text = "0"
        Me.txt2mas.TabIndex = 14
        Me.txt2mas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt2mas.ReadOnly = True
        Me.txt2mas.Name = "txt2mas"
        '
        'Label109
        '
        Me.Label109.Text = "Precio 3 desde Cant."
        Me.Label109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label109.Name = "Label109"
        '
        'txt3mas
        '
        Me.txt3mas.Text = "0"
        Me.txt3mas.TabIndex = 15
        Me.txt3mas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt3mas.ReadOnly = True
        Me.txt3mas.Name = "txt3mas"
        '
        'chkrestringe
        '
        Me.chkrestringe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkrestringe.Enabled = False
        Me.chkrestringe.TabIndex = 16
        Me.chkrestringe.Text = "Restringir Cant. Máxima"
        Me.chkrestringe.UseVisualStyleBackColor = True
        Me.chkrestringe.Name = "chkrestringe"
        '
        'txtpzmax
        '
        Me.txtpzmax.Text = "0"
        Me.txtpzmax.TabIndex = 17
        Me.txtpzmax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpzmax.ReadOnly = True
        Me.txtpzmax.Name = "txtpzmax"
        '
        'Label111
        '
        Me.Label111.Text = "Descuento Máx. %"
        Me.Label111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label111.Name = "Label111"
        '
        'txtmaxdesc
        '
        Me.txtmaxdesc.Text = "0"
        Me.txtmaxdesc.TabIndex = 18
        Me.txtmaxdesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmaxdesc.ReadOnly = True
        Me.txtmaxdesc.Name = "txtmaxdesc"
        '
        'chklock
        '
        Me.chklock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chklock.Enabled = False
        Me.chklock.TabIndex = 19
        Me.chklock.Text = "Bloqueado para la Venta"
        Me.chklock.UseVisualStyleBackColor = True
        Me.chklock.Name = "chklock"
        '
        'ChkVendeNegativo
        '
        Me.ChkVendeNegativo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkVendeNegativo.Enabled = False
        Me.ChkVendeNegativo.TabIndex = 20
        Me.ChkVendeNegativo.Text = "Vender sin Existencia"
        Me.ChkVendeNegativo.UseVisualStyleBackColor = True
        Me.ChkVendeNegativo.Name = "ChkVendeNegativo"
        '
        'Label139
        '
        Me.Label139.Text = "Observación"
        Me.Label139.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label139.Name = "Label139"
        '
        'txtalerta
        '
        Me.txtalerta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtalerta.TabIndex = 21
        Me.txtalerta.Name = "txtalerta"
        '
        'Label93
        '
        Me.Label93.Text = "Licores"
        Me.Label93.Visible = False
        Me.Label93.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label93.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.White
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label93.Name = "Label93"
        '
        'Label125
        '
        Me.Label125.Text = "Grados"
        Me.Label125.Visible = False
        Me.Label125.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label125.Name = "Label125"
        '
        'txtgrado
        '
        Me.txtgrado.Text = "0"
        Me.txtgrado.TabIndex = 22
        Me.txtgrado.Visible = False
        Me.txtgrado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtgrado.ReadOnly = True
        Me.txtgrado.Name = "txtgrado"
        '
        'Label126
        '
        Me.Label126.Text = "Litros"
        Me.Label126.Visible = False
        Me.Label126.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label126.Name = "Label126"
        '
        'txtlitros
        '
        Me.txtlitros.Text = "0"
        Me.txtlitros.TabIndex = 23
        Me.txtlitros.Visible = False
        Me.txtlitros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlitros.ReadOnly = True
        Me.txtlitros.Name = "txtlitros"
        '
        'Label127
        '
        Me.Label127.Text = "Especie"
        Me.Label127.Visible = False
        Me.Label127.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label127.Name = "Label127"
        '
        'txtespecie
        '
        Me.txtespecie.TabIndex = 24
        Me.txtespecie.Visible = False
        Me.txtespecie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtespecie.ReadOnly = True
        Me.txtespecie.Name = "txtespecie"
        '
        'Label7
        '
        Me.Label7.Text = "Contornos"
        Me.Label7.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        Me.Label6.Text = ""
        Me.Label6.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        '
        'gcont
        '
        Me.gcont.Controls.Add(Me.Label16)
        Me.gcont.Controls.Add(Me.cmbacc)
        Me.gcont.Controls.Add(Me.txtacc)
        Me.gcont.Controls.Add(Me.pbc)
        Me.gcont.Controls.Add(Me.txtcod)
        Me.gcont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcont.Enabled = False
        Me.gcont.TabStop = False
        Me.gcont.Text = "Contorno 1"
        Me.gcont.Name = "gcont"
        '
        'gcont1
        '
        Me.gcont1.Controls.Add(Me.Label31)
        Me.gcont1.Controls.Add(Me.cmbacc1)
        Me.gcont1.Controls.Add(Me.txtacc1)
        Me.gcont1.Controls.Add(Me.pbc1)
        Me.gcont1.Controls.Add(Me.txtcod1)
        Me.gcont1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcont1.Enabled = False
        Me.gcont1.TabStop = False
        Me.gcont1.Text = "Contorno 2"
        Me.gcont1.Name = "gcont1"
        '
        'gcont2
        '
        Me.gcont2.Controls.Add(Me.Label58)
        Me.gcont2.Controls.Add(Me.cmbacc2)
        Me.gcont2.Controls.Add(Me.txtacc2)
        Me.gcont2.Controls.Add(Me.pbc2)
        Me.gcont2.Controls.Add(Me.txtcod2)
        Me.gcont2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcont2.Enabled = False
        Me.gcont2.TabStop = False
        Me.gcont2.Text = "Contorno 3"
        Me.gcont2.Name = "gcont2"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 28)
        Me.Label16.Text = "Tipo"
        Me.Label16.Name = "Label16"
        '
        'cmbacc
        '
        Me.cmbacc.FormattingEnabled = True
        Me.cmbacc.Location = New System.Drawing.Point(45, 24)
        Me.cmbacc.Size = New System.Drawing.Size(150, 21)
        Me.cmbacc.TabIndex = 0
        Me.cmbacc.Text = "Sin Contorno"
        Me.cmbacc.Name = "cmbacc"
        '
        'txtacc
        '
        Me.txtacc.Location = New System.Drawing.Point(205, 28)
        Me.txtacc.Size = New System.Drawing.Size(90, 18)
        Me.txtacc.Text = ""
        Me.txtacc.Name = "txtacc"
        '
        'pbc
        '
        Me.pbc.BackColor = System.Drawing.Color.Gray
        Me.pbc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc.Location = New System.Drawing.Point(305, 14)
        Me.pbc.Size = New System.Drawing.Size(50, 50)
        Me.pbc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc.TabStop = False
        Me.pbc.Name = "pbc"
        '
        'txtcod
        '
        Me.txtcod.AutoSize = True
        Me.txtcod.Location = New System.Drawing.Point(365, 28)
        Me.txtcod.Text = "0"
        Me.txtcod.Visible = False
        Me.txtcod.Name = "txtcod"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 28)
        Me.Label31.Text = "Tipo"
        Me.Label31.Name = "Label31"
        '
        'cmbacc1
        '
        Me.cmbacc1.FormattingEnabled = True
        Me.cmbacc1.Location = New System.Drawing.Point(45, 24)
        Me.cmbacc1.Size = New System.Drawing.Size(150, 21)
        Me.cmbacc1.TabIndex = 0
        Me.cmbacc1.Text = "Sin Contorno"
        Me.cmbacc1.Name = "cmbacc1"
        '
        'txtacc1
        '
        Me.txtacc1.Location = New System.Drawing.Point(205, 28)
        Me.txtacc1.Size = New System.Drawing.Size(90, 18)
        Me.txtacc1.Text = ""
        Me.txtacc1.Name = "txtacc1"
        '
        'pbc1
        '
        Me.pbc1.BackColor = System.Drawing.Color.Gray
        Me.pbc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc1.Location = New System.Drawing.Point(305, 14)
        Me.pbc1.Size = New System.Drawing.Size(50, 50)
        Me.pbc1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc1.TabStop = False
        Me.pbc1.Name = "pbc1"
        '
        'txtcod1
        '
        Me.txtcod1.AutoSize = True
        Me.txtcod1.Location = New System.Drawing.Point(365, 28)
        Me.txtcod1.Text = "0"
        Me.txtcod1.Visible = False
        Me.txtcod1.Name = "txtcod1"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(8, 28)
        Me.Label58.Text = "Tipo"
        Me.Label58.Name = "Label58"
        '
        'cmbacc2
        '
        Me.cmbacc2.FormattingEnabled = True
        Me.cmbacc2.Location = New System.Drawing.Point(45, 24)
        Me.cmbacc2.Size = New System.Drawing.Size(150, 21)
        Me.cmbacc2.TabIndex = 0
        Me.cmbacc2.Text = "Sin Contorno"
        Me.cmbacc2.Name = "cmbacc2"
        '
        'txtacc2
        '
        Me.txtacc2.Location = New System.Drawing.Point(205, 28)
        Me.txtacc2.Size = New System.Drawing.Size(90, 18)
        Me.txtacc2.Text = ""
        Me.txtacc2.Name = "txtacc2"
        '
        'pbc2
        '
        Me.pbc2.BackColor = System.Drawing.Color.Gray
        Me.pbc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc2.Location = New System.Drawing.Point(305, 14)
        Me.pbc2.Size = New System.Drawing.Size(50, 50)
        Me.pbc2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc2.TabStop = False
        Me.pbc2.Name = "pbc2"
        '
        'txtcod2
        '
        Me.txtcod2.AutoSize = True
        Me.txtcod2.Location = New System.Drawing.Point(365, 28)
        Me.txtcod2.Text = "0"
        Me.txtcod2.Visible = False
        Me.txtcod2.Name = "txtcod2"
        '
        'Label59
        '
        Me.Label59.Text = "Costos"
        Me.Label59.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label59.Name = "Label59"
        '
        'Label71
        '
        Me.Label71.Text = "Moneda del Producto"
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label71.Name = "Label71"
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.TabIndex = 0
        Me.cmbmonedappal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmonedappal.Enabled = False
        Me.cmbmonedappal.FormattingEnabled = True
        Me.cmbmonedappal.Name = "cmbmonedappal"
        '
        'Label91
        '
        Me.Label91.Text = "Tasa"
        Me.Label91.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label91.Name = "Label91"
        '
        'lblbcambio
        '
        Me.lblbcambio.Text = "0"
        Me.lblbcambio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblbcambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblbcambio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblbcambio.Name = "lblbcambio"
        '
        'Label150
        '
        Me.Label150.Text = "Tasa Prod."
        Me.Label150.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label150.Name = "Label150"
        '
        'lblvtasalocal
        '
        Me.lblvtasalocal.Text = "0"
        Me.lblvtasalocal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvtasalocal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblvtasalocal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblvtasalocal.Name = "lblvtasalocal"
        '
        'Label33
        '
        Me.Label33.Text = "Costo Factura"
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Name = "Label33"
        '
        'txtcostfact
        '
        Me.txtcostfact.Text = "0"
        Me.txtcostfact.TabIndex = 1
        Me.txtcostfact.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtcostfact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcostfact.ReadOnly = True
        Me.txtcostfact.Name = "txtcostfact"
        '
        'lblenfact
        '
        Me.lblenfact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblenfact.Text = ""
        Me.lblenfact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblenfact.Name = "lblenfact"
        '
        'lblpcosto1
        '
        Me.lblpcosto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpcosto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpcosto1.Text = "0"
        Me.lblpcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpcosto1.Name = "lblpcosto1"
        '
        'lblcfor
        '
        Me.lblcfor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcfor.Text = ""
        Me.lblcfor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcfor.Name = "lblcfor"
        '
        'Label3
        '
        Me.Label3.Text = "% Costos Directos"
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        '
        'txtprcosto1
        '
        Me.txtprcosto1.Text = "0"
        Me.txtprcosto1.TabIndex = 2
        Me.txtprcosto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprcosto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprcosto1.ReadOnly = True
        Me.txtprcosto1.Name = "txtprcosto1"
        '
        'lblprcosto1
        '
        Me.lblprcosto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblprcosto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprcosto1.Text = "0"
        Me.lblprcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto1.Name = "lblprcosto1"
        '
        'Label118
        '
        Me.Label118.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label118.Text = ""
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label118.Name = "Label118"
        '
        'Label90
        '
        Me.Label90.Text = "% Otros Costos"
        Me.Label90.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label90.Name = "Label90"
        '
        'txtprcosto2
        '
        Me.txtprcosto2.Text = "0"
        Me.txtprcosto2.TabIndex = 3
        Me.txtprcosto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprcosto2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprcosto2.ReadOnly = True
        Me.txtprcosto2.Name = "txtprcosto2"
        '
        'lblprcosto2
        '
        Me.lblprcosto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblprcosto2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprcosto2.Text = "0"
        Me.lblprcosto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto2.Name = "lblprcosto2"
        '
        'Label94
        '
        Me.Label94.Text = "Costo Full"
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label94.Name = "Label94"
        '
        'lblCostoOtrMoney
        '
        Me.lblCostoOtrMoney.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCostoOtrMoney.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCostoOtrMoney.Text = "0"
        Me.lblCostoOtrMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCostoOtrMoney.Name = "lblCostoOtrMoney"
        '
        'Label57
        '
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.Text = ""
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label57.Name = "Label57"
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcostofullMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostofullMain.Text = "0"
        Me.lblcostofullMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostofullMain.Name = "lblcostofullMain"
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Text = ""
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Name = "Label2"
        '
        'Label11
        '
        Me.Label11.Text = "Costo Histórico"
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Name = "Label11"
        '
        'lblcostohistoric
        '
        Me.lblcostohistoric.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcostohistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostohistoric.Text = "0"
        Me.lblcostohistoric.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostohistoric.Name = "lblcostohistoric"
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Text = ""
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Name = "Label13"
        '
        'Label51
        '
        Me.Label51.Text = "Precios de Venta"
        Me.Label51.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.Name = "Label51"
        '
        'Label113
        '
        Me.Label113.Text = "Nivel"
        Me.Label113.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Name = "Label113"
        '
        'Label96
        '
        Me.Label96.Text = "Precio de Venta"
        Me.Label96.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label96.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label96.Name = "Label96"
        '
        'Label61
        '
        Me.Label61.Text = "% Ganancia"
        Me.Label61.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label61.Name = "Label61"
        '
        'Label112
        '
        Me.Label112.Text = ""
        Me.Label112.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label112.Name = "Label112"
        '
        'Label32
        '
        Me.Label32.Text = "Precio 1"
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Name = "Label32"
        '
        'Label28
        '
        Me.Label28.Text = "Precio 2"
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label28.Name = "Label28"
        '
        'Label53
        '
        Me.Label53.Text = "Precio 3"
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        Me.Label54.Text = "Precio 4"
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label54.Name = "Label54"
        '
        'Label55
        '
        Me.Label55.Text = "Precio 5"
        Me.Label55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.Name = "Label55"
        '
        'txtprecio1
        '
        Me.txtprecio1.Text = "0"
        Me.txtprecio1.TabIndex = 4
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprecio1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Name = "txtprecio1"
        '
        'txtprecio2
        '
        Me.txtprecio2.Text = "0"
        Me.txtprecio2.TabIndex = 6
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprecio2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Name = "txtprecio2"
        '
        'txtprecio3
        '
        Me.txtprecio3.Text = "0"
        Me.txtprecio3.TabIndex = 8
        Me.txtprecio3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprecio3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio3.ReadOnly = True
        Me.txtprecio3.Name = "txtprecio3"
        '
        'txtprecio4
        '
        Me.txtprecio4.Text = "0"
        Me.txtprecio4.TabIndex = 10
        Me.txtprecio4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprecio4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio4.ReadOnly = True
        Me.txtprecio4.Name = "txtprecio4"
        '
        'txtprecio5
        '
        Me.txtprecio5.Text = "0"
        Me.txtprecio5.TabIndex = 12
        Me.txtprecio5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtprecio5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio5.ReadOnly = True
        Me.txtprecio5.Name = "txtprecio5"
        '
        'Label73
        '
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label73.Text = ""
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label73.Name = "Label73"
        '
        'Label75
        '
        Me.Label75.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label75.Text = ""
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label75.Name = "Label75"
        '
        'Label76
        '
        Me.Label76.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label76.Text = ""
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label76.Name = "Label76"
        '
        'Label83
        '
        Me.Label83.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label83.Text = ""
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label83.Name = "Label83"
        '
        'Label86
        '
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label86.Text = ""
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label86.Name = "Label86"
        '
        'txtpr1
        '
        Me.txtpr1.Text = "0"
        Me.txtpr1.TabIndex = 5
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Name = "txtpr1"
        '
        'txtpr2
        '
        Me.txtpr2.Text = "0"
        Me.txtpr2.TabIndex = 7
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Name = "txtpr2"
        '
        'txtpr3
        '
        Me.txtpr3.Text = "0"
        Me.txtpr3.TabIndex = 9
        Me.txtpr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr3.ReadOnly = True
        Me.txtpr3.Name = "txtpr3"
        '
        'txtpr4
        '
        Me.txtpr4.Text = "0"
        Me.txtpr4.TabIndex = 11
        Me.txtpr4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr4.ReadOnly = True
        Me.txtpr4.Name = "txtpr4"
        '
        'txtpr5
        '
        Me.txtpr5.Text = "0"
        Me.txtpr5.TabIndex = 13
        Me.txtpr5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtpr5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr5.ReadOnly = True
        Me.txtpr5.Name = "txtpr5"
        '
        'Label100
        '
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Text = ""
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label100.Name = "Label100"
        '
        'Label99
        '
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label99.Text = ""
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label99.Name = "Label99"
        '
        'Label95
        '
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label95.Text = ""
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label95.Name = "Label95"
        '
        'Label97
        '
        Me.Label97.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label97.Text = ""
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label97.Name = "Label97"
        '
        'Label98
        '
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label98.Text = ""
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label98.Name = "Label98"
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpreciop1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpreciop1.Name = "lblpreciop1"
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpreciop2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpreciop2.Name = "lblpreciop2"
        '
        'lblpreciop3
        '
        Me.lblpreciop3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpreciop3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop3.Text = "0"
        Me.lblpreciop3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpreciop3.Name = "lblpreciop3"
        '
        'lblpreciop4
        '
        Me.lblpreciop4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpreciop4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop4.Text = "0"
        Me.lblpreciop4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpreciop4.Name = "lblpreciop4"
        '
        'lblpreciop5
        '
        Me.lblpreciop5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpreciop5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop5.Text = "0"
        Me.lblpreciop5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpreciop5.Name = "lblpreciop5"
        '
        'lblpciva
        '
        Me.lblpciva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpciva.Text = ""
        Me.lblpciva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpciva.Name = "lblpciva"
        '
        'lnldicelo
        '
        Me.lnldicelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lnldicelo.ForeColor = System.Drawing.Color.DarkRed
        Me.lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Porcentaje de Ganancia"
        Me.lnldicelo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnldicelo.Visible = False
        Me.lnldicelo.Name = "lnldicelo"
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Text = ""
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Name = "Label35"
        '
        'Label56
        '
        Me.Label56.Text = "Existencias"
        Me.Label56.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label56.Name = "Label56"
        '
        'Label15
        '
        Me.Label15.Text = "Existencia Local"
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        '
        'txtexistencia
        '
        Me.txtexistencia.Text = "0"
        Me.txtexistencia.TabIndex = 20
        Me.txtexistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtexistencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtexistencia.ReadOnly = True
        Me.txtexistencia.Name = "txtexistencia"
        '
        'Label17
        '
        Me.Label17.Text = "Comprometido"
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        '
        'txtcomprometido
        '
        Me.txtcomprometido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtcomprometido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcomprometido.Text = "0"
        Me.txtcomprometido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtcomprometido.Name = "txtcomprometido"
        '
        'Label20
        '
        Me.Label20.Text = "Depósito 1"
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Name = "Label20"
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Text = "0"
        Me.txtdeposito1.TabIndex = 21
        Me.txtdeposito1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito1.ReadOnly = True
        Me.txtdeposito1.Name = "txtdeposito1"
        '
        'Label10
        '
        Me.Label10.Text = "En Producción"
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Name = "Label10"
        '
        'txtenproduce
        '
        Me.txtenproduce.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtenproduce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtenproduce.Text = "0"
        Me.txtenproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtenproduce.Name = "txtenproduce"
        '
        'Label24
        '
        Me.Label24.Text = "Depósito 2"
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Name = "Label24"
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Text = "0"
        Me.txtdeposito2.TabIndex = 22
        Me.txtdeposito2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito2.ReadOnly = True
        Me.txtdeposito2.Name = "txtdeposito2"
        '
        'Label135
        '
        Me.Label135.Text = "Disponible Total"
        Me.Label135.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label135.Name = "Label135"
        '
        'lblmaxexisteavailable
        '
        Me.lblmaxexisteavailable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmaxexisteavailable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmaxexisteavailable.Text = "0"
        Me.lblmaxexisteavailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmaxexisteavailable.Name = "lblmaxexisteavailable"
        '
        'Label30
        '
        Me.Label30.Text = "Depósito 3"
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Name = "Label30"
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Text = "0"
        Me.txtdeposito3.TabIndex = 23
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito3.ReadOnly = True
        Me.txtdeposito3.Name = "txtdeposito3"
        '
        'Label9
        '
        Me.Label9.Text = "Depósito 4"
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Name = "Label9"
        '
        'txtdeposito4
        '
        Me.txtdeposito4.Text = "0"
        Me.txtdeposito4.TabIndex = 24
        Me.txtdeposito4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito4.ReadOnly = True
        Me.txtdeposito4.Name = "txtdeposito4"
        '
        'Label26
        '
        Me.Label26.Text = "Depósito 5"
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Name = "Label26"
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Text = "0"
        Me.txtdeposito5.TabIndex = 25
        Me.txtdeposito5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito5.ReadOnly = True
        Me.txtdeposito5.Name = "txtdeposito5"
        '
        'Label128
        '
        Me.Label128.Text = "Depósito 6"
        Me.Label128.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label128.Name = "Label128"
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Text = "0"
        Me.txtdeposito6.TabIndex = 26
        Me.txtdeposito6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito6.ReadOnly = True
        Me.txtdeposito6.Name = "txtdeposito6"
        '
        'Label129
        '
        Me.Label129.Text = "Depósito 7"
        Me.Label129.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label129.Name = "Label129"
        '
        'txtdeposito7
        '
        Me.txtdeposito7.Text = "0"
        Me.txtdeposito7.TabIndex = 27
        Me.txtdeposito7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito7.ReadOnly = True
        Me.txtdeposito7.Name = "txtdeposito7"
        '
        'Label130
        '
        Me.Label130.Text = "Depósito 8"
        Me.Label130.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label130.Name = "Label130"
        '
        'txtdeposito8
        '
        Me.txtdeposito8.Text = "0"
        Me.txtdeposito8.TabIndex = 28
        Me.txtdeposito8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito8.ReadOnly = True
        Me.txtdeposito8.Name = "txtdeposito8"
        '
        'Label131
        '
        Me.Label131.Text = "Depósito 9"
        Me.Label131.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label131.Name = "Label131"
        '
        'txtdeposito9
        '
        Me.txtdeposito9.Text = "0"
        Me.txtdeposito9.TabIndex = 29
        Me.txtdeposito9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito9.ReadOnly = True
        Me.txtdeposito9.Name = "txtdeposito9"
        '
        'Label132
        '
        Me.Label132.Text = "Depósito 10"
        Me.Label132.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label132.Name = "Label132"
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Text = "0"
        Me.txtdeposito10.TabIndex = 30
        Me.txtdeposito10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeposito10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito10.ReadOnly = True
        Me.txtdeposito10.Name = "txtdeposito10"
        '
        'tpl1
        '
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        '
        'Label114
        '
        Me.Label114.Name = "Label114"
        '
        'Label119
        '
        Me.Label119.Name = "Label119"
        '
        'Label117
        '
        Me.Label117.Name = "Label117"
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        '
        'Label116
        '
        Me.Label116.Name = "Label116"
        '
        'Label136
        '
        Me.Label136.Name = "Label136"
        '
        'Label133
        '
        Me.Label133.Name = "Label133"
        '
        'txtapartadoe
        '
        Me.txtapartadoe.Name = "txtapartadoe"
        '
        'txtsucursal
        '
        Me.txtsucursal.Name = "txtsucursal"
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        '
        'Label134
        '
        Me.Label134.Name = "Label134"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'Label105
        '
        Me.Label105.Name = "Label105"
        '
        'Label104
        '
        Me.Label104.Name = "Label104"
        '
        'Label103
        '
        Me.Label103.Name = "Label103"
        '
        'Label102
        '
        Me.Label102.Name = "Label102"
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        '
        'Label101
        '
        Me.Label101.Name = "Label101"
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        '
        'invent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Inventario de Productos"
        Me.Name = "invent"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gcont.ResumeLayout(False)
        Me.gcont.PerformLayout()
        Me.gcont1.ResumeLayout(False)
        Me.gcont1.PerformLayout()
        Me.gcont2.ResumeLayout(False)
        Me.gcont2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbEstadistics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

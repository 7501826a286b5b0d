Partial Class ventas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.VincularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirComoPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarProductoGenericoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarProductoGenericoGravadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepetirUltimoCódigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarPrecioManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuticketsQR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuticketdes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoBalanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.EscogerCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredefinirPagosMultiplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEscogerPrecios = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnushowmsgothers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpcionesDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerMonedaParaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConsult1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConsult2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConsult3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IniciarPruebasDeRobotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcuenta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlPaqueteCombo = New System.Windows.Forms.ToolStripButton()
        Me.TlQrctrlf6 = New System.Windows.Forms.ToolStripButton()
        Me.LblTasaMain = New System.Windows.Forms.ToolStripLabel()
        Me.LblVtasades = New System.Windows.Forms.ToolStripLabel()
        Me.ClienteExistenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteTemporalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tblppal = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbcuenta = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tblTotals = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltipe1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pict3 = New System.Windows.Forms.PictureBox()
        Me.pbimage1 = New System.Windows.Forms.PictureBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.TxtPrecio = New System.Windows.Forms.ComboBox()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.lblfindexiste = New System.Windows.Forms.Label()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.lbldepartamento = New System.Windows.Forms.Label()
        Me.LblIvaTipo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTipoPlace = New System.Windows.Forms.Label()
        Me.lblNroPlace = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblMesname = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblncliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblAreaMesas = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbltablecontrolA = New System.Windows.Forms.Label()
        Me.tl1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltablecontrolB = New System.Windows.Forms.Label()
        Me.tl2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTotalVentaClon = New System.Windows.Forms.Label()
        Me.lbltotalVenta = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblLosItems = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.LblClontCuentas = New System.Windows.Forms.Label()
        Me.LblSumaTodasCuentas = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbldescribeiva = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.LinkLabel()
        Me.lblsubTotal = New System.Windows.Forms.Label()
        Me.lblexento = New System.Windows.Forms.Label()
        Me.lblbases = New System.Windows.Forms.Label()
        Me.LblTotalImpuestos = New System.Windows.Forms.Label()
        Me.Lblprd = New System.Windows.Forms.Label()
        Me.LblDesc1 = New System.Windows.Forms.Label()
        Me.lblporser = New System.Windows.Forms.Label()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ct1 = New System.Windows.Forms.Label()
        Me.ct2 = New System.Windows.Forms.Label()
        Me.ct3 = New System.Windows.Forms.Label()
        Me.lblcontorno = New System.Windows.Forms.Label()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.lblambitoservicio = New System.Windows.Forms.Label()
        Me.lblfindCmd = New System.Windows.Forms.Label()
        Me.lblfindDen = New System.Windows.Forms.Label()
        Me.lblfindcosto = New System.Windows.Forms.Label()
        Me.lblfind8 = New System.Windows.Forms.Label()
        Me.lblfind9 = New System.Windows.Forms.Label()
        Me.lblidDisc = New System.Windows.Forms.Label()
        Me.lbldcto_prod = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lbllitros = New System.Windows.Forms.Label()
        Me.lblgrados = New System.Windows.Forms.Label()
        Me.lblespecie = New System.Windows.Forms.Label()
        Me.LblVendeSinex = New System.Windows.Forms.Label()
        Me.lbllock = New System.Windows.Forms.Label()
        Me.lblmidesc = New System.Windows.Forms.Label()
        Me.lblmiserv = New System.Windows.Forms.Label()
        Me.lblcupnro = New System.Windows.Forms.Label()
        Me.lblretiroefec = New System.Windows.Forms.Label()
        Me.lblcosto = New System.Windows.Forms.Label()
        Me.LblIdCl = New System.Windows.Forms.Label()
        Me.LblRifCL = New System.Windows.Forms.Label()
        Me.LblNombreCL = New System.Windows.Forms.Label()
        Me.LblDirCL = New System.Windows.Forms.Label()
        Me.LblTelCL = New System.Windows.Forms.Label()
        Me.LblEmailCL = New System.Windows.Forms.Label()
        Me.LblLimitarPrecio = New System.Windows.Forms.Label()
        Me.LblDespachador = New System.Windows.Forms.Label()
        Me.lblMarcadaParaCerrar = New System.Windows.Forms.Label()
        Me.LblFechaInicia = New System.Windows.Forms.Label()
        Me.LblHoraInicia = New System.Windows.Forms.Label()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lbliva4 = New System.Windows.Forms.Label()
        Me.lblotroimp = New System.Windows.Forms.Label()
        Me.LblPedido = New System.Windows.Forms.Label()
        Me.LblRenglon = New System.Windows.Forms.Label()
        Me.dbchanges = New System.Windows.Forms.DataGridView()
        Me.dbcomandasanul = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tllistcuenta = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlct1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tltransfiere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmov1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btntabla = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesarVentaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrefacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservarLugarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarTodosLosProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductoExtraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarHiperTablaDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarLugarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarMesoneroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModulosEspecialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParkingControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlPriori = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnubuscarlista = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.lc2 = New System.Windows.Forms.Label()
        Me.tlkey = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btndeparta = New System.Windows.Forms.ToolStripButton()
        Me.cmdprecio2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tlprefac = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.mnubuscardeparta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tldelivery = New System.Windows.Forms.ToolStripButton()
        Me.Lc1 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlfirst = New System.Windows.Forms.ToolStripButton()
        Me.tlnext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblactivectas = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcontorno = New System.Windows.Forms.ToolStripButton()
        Me.tlquitar1 = New System.Windows.Forms.ToolStripButton()
        Me.tlquitartodo = New System.Windows.Forms.ToolStripButton()
        Me.tlmsgkit = New System.Windows.Forms.ToolStripButton()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsavepedido = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlvincular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTasa = New System.Windows.Forms.Label()
        Me.chkservicio = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tblppal.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tblTotals.SuspendLayout()
        Me.tl1.SuspendLayout()
        Me.tl2.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.cmove.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.tlkey.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dbcuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbimage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbchanges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbcomandasanul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ToolStripMenuItem1, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarClienteToolStripMenuItem, Me.ToolStripSeparator19, Me.ProcesarVentaFacturarToolStripMenuItem, Me.PrefacturaToolStripMenuItem, Me.ReservarLugarToolStripMenuItem, Me.CambiarLugarToolStripMenuItem, Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem, Me.CambiarMesoneroToolStripMenuItem, Me.VincularToolStripMenuItem, Me.ImprimirComoPedidoToolStripMenuItem, Me.ModulosEspecialesToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubuscarlista, Me.mnubuscardeparta, Me.MostrarHiperTablaDeProductosToolStripMenuItem, Me.CambiarDeProductosToolStripMenuItem, Me.ProductoExtraToolStripMenuItem, Me.QuitarTodosLosProductosToolStripMenuItem, Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem, Me.ToolStripSeparator2, Me.AgregarProductoGenericoToolStripMenuItem, Me.AgregarProductoGenericoGravadoToolStripMenuItem, Me.RepetirUltimoCódigoToolStripMenuItem, Me.EditarPrecioManualmenteToolStripMenuItem, Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripSeparator17, Me.mnuticketsQR, Me.mnuticketdes, Me.ModoBalanzaToolStripMenuItem, Me.ToolStripSeparator18, Me.EscogerCantidadToolStripMenuItem, Me.PredefinirPagosMultiplesToolStripMenuItem, Me.MnuEscogerPrecios, Me.mnushowmsgothers, Me.ToolStripSeparator3, Me.OpcionesDePreciosToolStripMenuItem, Me.EscogerMonedaParaFacturarToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem1.Text = "&Opciones"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IniciarPruebasDeRobotToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Text = "A&yuda"
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        '
        'AgregarClienteToolStripMenuItem
        '
        Me.AgregarClienteToolStripMenuItem.Text = "Agregar Cliente"
        Me.AgregarClienteToolStripMenuItem.Name = "AgregarClienteToolStripMenuItem"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'VincularToolStripMenuItem
        '
        Me.VincularToolStripMenuItem.Text = "Vincular a Cuenta de Habitación"
        Me.VincularToolStripMenuItem.Name = "VincularToolStripMenuItem"
        '
        'ImprimirComoPedidoToolStripMenuItem
        '
        Me.ImprimirComoPedidoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnMonedaActualToolStripMenuItem, Me.EnMonedaAToolStripMenuItem, Me.EnMonedaBToolStripMenuItem, Me.ToolStripSeparator20, Me.ImprimirToolStripMenuItem})
        Me.ImprimirComoPedidoToolStripMenuItem.Text = "Imprimir como Pedido"
        Me.ImprimirComoPedidoToolStripMenuItem.Name = "ImprimirComoPedidoToolStripMenuItem"
        '
        'EnMonedaActualToolStripMenuItem
        '
        Me.EnMonedaActualToolStripMenuItem.Checked = True
        Me.EnMonedaActualToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnMonedaActualToolStripMenuItem.Text = "En Moneda Actual"
        Me.EnMonedaActualToolStripMenuItem.Name = "EnMonedaActualToolStripMenuItem"
        '
        'EnMonedaAToolStripMenuItem
        '
        Me.EnMonedaAToolStripMenuItem.Text = "En Moneda A"
        Me.EnMonedaAToolStripMenuItem.Name = "EnMonedaAToolStripMenuItem"
        '
        'EnMonedaBToolStripMenuItem
        '
        Me.EnMonedaBToolStripMenuItem.Text = "En Moneda B"
        Me.EnMonedaBToolStripMenuItem.Name = "EnMonedaBToolStripMenuItem"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        '
        'AgregarProductoGenericoToolStripMenuItem
        '
        Me.AgregarProductoGenericoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.AgregarProductoGenericoToolStripMenuItem.Text = "Agregar Producto Genérico"
        Me.AgregarProductoGenericoToolStripMenuItem.Name = "AgregarProductoGenericoToolStripMenuItem"
        '
        'AgregarProductoGenericoGravadoToolStripMenuItem
        '
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.Text = "Agregar Producto Genérico Gravado"
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.Name = "AgregarProductoGenericoGravadoToolStripMenuItem"
        '
        'RepetirUltimoCódigoToolStripMenuItem
        '
        Me.RepetirUltimoCódigoToolStripMenuItem.Text = "Repetir Último Código"
        Me.RepetirUltimoCódigoToolStripMenuItem.Name = "RepetirUltimoCódigoToolStripMenuItem"
        '
        'EditarPrecioManualmenteToolStripMenuItem
        '
        Me.EditarPrecioManualmenteToolStripMenuItem.Text = "Editar Precio Manualmente"
        Me.EditarPrecioManualmenteToolStripMenuItem.Name = "EditarPrecioManualmenteToolStripMenuItem"
        '
        'ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem
        '
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Text = "Actualizar Todos los Precios del Pedido"
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Name = "ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Text = "Paquetes y Combos"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'mnuticketsQR
        '
        Me.mnuticketsQR.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuticketsQR.Text = "Leer Ticket QR"
        Me.mnuticketsQR.Name = "mnuticketsQR"
        '
        'mnuticketdes
        '
        Me.mnuticketdes.Text = "Leer Ticket Desglosado"
        Me.mnuticketdes.Name = "mnuticketdes"
        '
        'ModoBalanzaToolStripMenuItem
        '
        Me.ModoBalanzaToolStripMenuItem.CheckOnClick = True
        Me.ModoBalanzaToolStripMenuItem.Text = "Modo Balanza"
        Me.ModoBalanzaToolStripMenuItem.Name = "ModoBalanzaToolStripMenuItem"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'EscogerCantidadToolStripMenuItem
        '
        Me.EscogerCantidadToolStripMenuItem.CheckOnClick = True
        Me.EscogerCantidadToolStripMenuItem.Text = "Escoger Cantidad"
        Me.EscogerCantidadToolStripMenuItem.Name = "EscogerCantidadToolStripMenuItem"
        '
        'PredefinirPagosMultiplesToolStripMenuItem
        '
        Me.PredefinirPagosMultiplesToolStripMenuItem.CheckOnClick = True
        Me.PredefinirPagosMultiplesToolStripMenuItem.Text = "Predefinir Pagos Múltiples"
        Me.PredefinirPagosMultiplesToolStripMenuItem.Name = "PredefinirPagosMultiplesToolStripMenuItem"
        '
        'MnuEscogerPrecios
        '
        Me.MnuEscogerPrecios.CheckOnClick = True
        Me.MnuEscogerPrecios.Text = "Precios Directos"
        Me.MnuEscogerPrecios.Name = "MnuEscogerPrecios"
        '
        'mnushowmsgothers
        '
        Me.mnushowmsgothers.Text = "Mostrar Precios en Otras Monedas"
        Me.mnushowmsgothers.Name = "mnushowmsgothers"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'OpcionesDePreciosToolStripMenuItem
        '
        Me.OpcionesDePreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosLosPreciosToolStripMenuItem, Me.SoloPrecio1ToolStripMenuItem, Me.SoloPrecio2ToolStripMenuItem})
        Me.OpcionesDePreciosToolStripMenuItem.Text = "Precios de Caja"
        Me.OpcionesDePreciosToolStripMenuItem.Name = "OpcionesDePreciosToolStripMenuItem"
        '
        'EscogerMonedaParaFacturarToolStripMenuItem
        '
        Me.EscogerMonedaParaFacturarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumoneda1, Me.mnumoneda2, Me.mnumoneda3})
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Text = "Moneda para Facturar"
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Name = "EscogerMonedaParaFacturarToolStripMenuItem"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsult1, Me.MnuConsult2, Me.MnuConsult3})
        Me.ToolStripMenuItem4.Text = "Moneda de Consulta"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'TodosLosPreciosToolStripMenuItem
        '
        Me.TodosLosPreciosToolStripMenuItem.Checked = True
        Me.TodosLosPreciosToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TodosLosPreciosToolStripMenuItem.Tag = "0"
        Me.TodosLosPreciosToolStripMenuItem.Text = "Todos los Precios"
        Me.TodosLosPreciosToolStripMenuItem.Name = "TodosLosPreciosToolStripMenuItem"
        '
        'SoloPrecio1ToolStripMenuItem
        '
        Me.SoloPrecio1ToolStripMenuItem.Text = "Solo Precio 1"
        Me.SoloPrecio1ToolStripMenuItem.Name = "SoloPrecio1ToolStripMenuItem"
        '
        'SoloPrecio2ToolStripMenuItem
        '
        Me.SoloPrecio2ToolStripMenuItem.Text = "Solo Precio 2"
        Me.SoloPrecio2ToolStripMenuItem.Name = "SoloPrecio2ToolStripMenuItem"
        '
        'mnumoneda1
        '
        Me.mnumoneda1.Checked = True
        Me.mnumoneda1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnumoneda1.Text = "Moneda Local"
        Me.mnumoneda1.Name = "mnumoneda1"
        '
        'mnumoneda2
        '
        Me.mnumoneda2.Text = "Moneda A"
        Me.mnumoneda2.Name = "mnumoneda2"
        '
        'mnumoneda3
        '
        Me.mnumoneda3.Text = "Moneda B"
        Me.mnumoneda3.Name = "mnumoneda3"
        '
        'mnuConsult1
        '
        Me.mnuConsult1.Checked = True
        Me.mnuConsult1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuConsult1.Text = "Moneda Local"
        Me.mnuConsult1.Name = "mnuConsult1"
        '
        'MnuConsult2
        '
        Me.MnuConsult2.Text = "Moneda A"
        Me.MnuConsult2.Name = "MnuConsult2"
        '
        'MnuConsult3
        '
        Me.MnuConsult3.Text = "Moneda B"
        Me.MnuConsult3.Name = "MnuConsult3"
        '
        'IniciarPruebasDeRobotToolStripMenuItem
        '
        Me.IniciarPruebasDeRobotToolStripMenuItem.Text = "Iniciar Pruebas de Robot"
        Me.IniciarPruebasDeRobotToolStripMenuItem.Name = "IniciarPruebasDeRobotToolStripMenuItem"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblcuenta, Me.ToolStripSeparator8, Me.ToolStripButton8, Me.TlPaqueteCombo, Me.TlQrctrlf6, Me.ToolStripSeparator5, Me.btndeparta, Me.btntabla, Me.ToolStripButton9, Me.ToolStripSeparator6, Me.ToolStripButton6, Me.tlsavepedido, Me.tlprefac, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton3, Me.tldelivery, Me.tlvincular, Me.ToolStripSeparator4, Me.ToolStripButton7, Me.LblTasaMain, Me.LblVtasades})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Text = "Cuenta:"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'lblcuenta
        '
        Me.lblcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuenta.Text = "1"
        Me.lblcuenta.Name = "lblcuenta"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClienteExistenteToolStripMenuItem, Me.ClienteTemporalToolStripMenuItem})
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Text = "Cliente"
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'TlPaqueteCombo
        '
        Me.TlPaqueteCombo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TlPaqueteCombo.Text = "Paquetes y Combos"
        Me.TlPaqueteCombo.Name = "TlPaqueteCombo"
        '
        'TlQrctrlf6
        '
        Me.TlQrctrlf6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TlQrctrlf6.Text = "Ticket QR (Ctrl+F6)"
        Me.TlQrctrlf6.Name = "TlQrctrlf6"
        '
        'LblTasaMain
        '
        Me.LblTasaMain.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LblTasaMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTasaMain.Text = ""
        Me.LblTasaMain.Name = "LblTasaMain"
        '
        'LblVtasades
        '
        Me.LblVtasades.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LblVtasades.Text = ""
        Me.LblVtasades.Name = "LblVtasades"
        '
        'ClienteExistenteToolStripMenuItem
        '
        Me.ClienteExistenteToolStripMenuItem.Text = "Cliente Existente"
        Me.ClienteExistenteToolStripMenuItem.Name = "ClienteExistenteToolStripMenuItem"
        '
        'ClienteTemporalToolStripMenuItem
        '
        Me.ClienteTemporalToolStripMenuItem.Text = "Cliente Temporal"
        Me.ClienteTemporalToolStripMenuItem.Name = "ClienteTemporalToolStripMenuItem"
        '
        'tblppal
        '
        Me.tblppal.ColumnCount = 2
        Me.tblppal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tblppal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tblppal.RowCount = 4
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tblppal.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.tblppal.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.tblppal.Controls.Add(Me.dbcuenta, 0, 1)
        Me.tblppal.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.tblppal.Controls.Add(Me.Label29, 0, 2)
        Me.tblppal.SetColumnSpan(Me.Label29, 2)
        Me.tblppal.Controls.Add(Me.tblTotals, 0, 3)
        Me.tblppal.SetColumnSpan(Me.tblTotals, 2)
        Me.tblppal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblppal.Location = New System.Drawing.Point(0, 49)
        Me.tblppal.Size = New System.Drawing.Size(1024, 651)
        Me.tblppal.TabIndex = 2
        Me.tblppal.Name = "tblppal"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.lbltipe1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label32, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label31, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.pict3, 4, 0)
        Me.TableLayoutPanel7.SetRowSpan(Me.pict3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.pbimage1, 5, 0)
        Me.TableLayoutPanel7.SetRowSpan(Me.pbimage1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtsearch, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txtcant, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TxtPrecio, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblfind, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label16, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label13, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label15, 4, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LblCode, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblfindexiste, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lbltipounidad, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldepartamento, 3, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.LblIvaTipo, 4, 3)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.TabIndex = 0
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel8.RowCount = 5
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTipoPlace, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblNroPlace, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblMesname, 1, 1)
        Me.TableLayoutPanel8.SetColumnSpan(Me.LblMesname, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblncliente, 1, 2)
        Me.TableLayoutPanel8.SetColumnSpan(Me.lblncliente, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.LblAreaMesas, 1, 3)
        Me.TableLayoutPanel8.SetColumnSpan(Me.LblAreaMesas, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.lblmoneda, 1, 4)
        Me.TableLayoutPanel8.SetColumnSpan(Me.lblmoneda, 2)
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.TabIndex = 1
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'dbcuenta
        '
        Me.dbcuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.dbcuenta.AllowUserToAddRows = False
        Me.dbcuenta.AllowUserToDeleteRows = False
        Me.dbcuenta.AllowUserToResizeRows = False
        Me.dbcuenta.BackgroundColor = System.Drawing.Color.White
        Me.dbcuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcuenta.MultiSelect = False
        Me.dbcuenta.ReadOnly = True
        Me.dbcuenta.RowHeadersVisible = False
        Me.dbcuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcuenta.TabIndex = 3
        Me.dbcuenta.ContextMenuStrip = Me.cmove
        Me.dbcuenta.Name = "dbcuenta"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lbltablecontrolA, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tl1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltablecontrolB, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.tl2, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.tlkey, 0, 4)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.TabIndex = 4
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DarkRed
        Me.Label29.Text = ""
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        '
        'tblTotals
        '
        Me.tblTotals.ColumnCount = 1
        Me.tblTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTotals.RowCount = 2
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblTotals.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.tblTotals.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.tblTotals.BackColor = System.Drawing.Color.DimGray
        Me.tblTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblTotals.Margin = New System.Windows.Forms.Padding(0)
        Me.tblTotals.TabIndex = 5
        Me.tblTotals.Name = "tblTotals"
        '
        'lbltipe1
        '
        Me.lbltipe1.Text = "Productos"
        Me.lbltipe1.AutoSize = True
        Me.lbltipe1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipe1.ForeColor = System.Drawing.Color.DimGray
        Me.lbltipe1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lbltipe1.Name = "lbltipe1"
        '
        'Label32
        '
        Me.Label32.Text = "Cantidad"
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label32.Name = "Label32"
        '
        'Label31
        '
        Me.Label31.Text = "Precio"
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label31.Name = "Label31"
        '
        'Label14
        '
        Me.Label14.Text = "Descripción"
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label14.Name = "Label14"
        '
        'pict3
        '
        Me.pict3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pict3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pict3.TabStop = False
        Me.pict3.Name = "pict3"
        '
        'pbimage1
        '
        Me.pbimage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbimage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbimage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbimage1.TabStop = False
        Me.pbimage1.Name = "pbimage1"
        '
        'txtsearch
        '
        Me.txtsearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.TabIndex = 0
        Me.txtsearch.Name = "txtsearch"
        '
        'txtcant
        '
        Me.txtcant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcant.Enabled = False
        Me.txtcant.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.TabIndex = 1
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtcant.Name = "txtcant"
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPrecio.Enabled = False
        Me.TxtPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrecio.FormattingEnabled = True
        Me.TxtPrecio.TabIndex = 2
        Me.TxtPrecio.Name = "TxtPrecio"
        '
        'lblfind
        '
        Me.lblfind.BackColor = System.Drawing.Color.Transparent
        Me.lblfind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfind.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind.Text = ""
        Me.lblfind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfind.Name = "lblfind"
        '
        'Label2
        '
        Me.Label2.Text = "Código"
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label2.Name = "Label2"
        '
        'Label16
        '
        Me.Label16.Text = "Existencia"
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label16.Name = "Label16"
        '
        'Label13
        '
        Me.Label13.Text = "Tipo"
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label13.Name = "Label13"
        '
        'Label1
        '
        Me.Label1.Text = "Departamento"
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label1.Name = "Label1"
        '
        'Label15
        '
        Me.Label15.Text = "Impuesto"
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label15.Name = "Label15"
        '
        'LblCode
        '
        Me.LblCode.Text = ""
        Me.LblCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCode.Name = "LblCode"
        '
        'lblfindexiste
        '
        Me.lblfindexiste.Text = ""
        Me.lblfindexiste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfindexiste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfindexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblfindexiste.Name = "lblfindexiste"
        '
        'lbltipounidad
        '
        Me.lbltipounidad.Text = ""
        Me.lbltipounidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipounidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipounidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltipounidad.Name = "lbltipounidad"
        '
        'lbldepartamento
        '
        Me.lbldepartamento.Text = ""
        Me.lbldepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldepartamento.Name = "lbldepartamento"
        '
        'LblIvaTipo
        '
        Me.LblIvaTipo.Text = ""
        Me.LblIvaTipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblIvaTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIvaTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIvaTipo.Name = "LblIvaTipo"
        '
        'Label3
        '
        Me.Label3.Text = "Puesto"
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        '
        'lblTipoPlace
        '
        Me.lblTipoPlace.Text = "Mesa"
        Me.lblTipoPlace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTipoPlace.Name = "lblTipoPlace"
        '
        'lblNroPlace
        '
        Me.lblNroPlace.Text = "0"
        Me.lblNroPlace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNroPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroPlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNroPlace.Name = "lblNroPlace"
        '
        'Label5
        '
        Me.Label5.Text = "Mesonero"
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'LblMesname
        '
        Me.LblMesname.Text = ""
        Me.LblMesname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMesname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMesname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMesname.Name = "LblMesname"
        '
        'Label17
        '
        Me.Label17.Text = "Cliente"
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        '
        'lblncliente
        '
        Me.lblncliente.Text = "Sin Definir"
        Me.lblncliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblncliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblncliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblncliente.Name = "lblncliente"
        '
        'Label4
        '
        Me.Label4.Text = "Área"
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'LblAreaMesas
        '
        Me.LblAreaMesas.Text = ""
        Me.LblAreaMesas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblAreaMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAreaMesas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAreaMesas.Name = "LblAreaMesas"
        '
        'Label8
        '
        Me.Label8.Text = "Moneda"
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Name = "Label8"
        '
        'lblmoneda
        '
        Me.lblmoneda.Text = ""
        Me.lblmoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmoneda.Name = "lblmoneda"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.ReadOnly = True
        Me.Column6.Name = "Column6"
        '
        'lbltablecontrolA
        '
        Me.lbltablecontrolA.BackColor = System.Drawing.Color.SteelBlue
        Me.lbltablecontrolA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltablecontrolA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltablecontrolA.ForeColor = System.Drawing.Color.White
        Me.lbltablecontrolA.Tag = ""
        Me.lbltablecontrolA.Text = ""
        Me.lbltablecontrolA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbltablecontrolA.Name = "lbltablecontrolA"
        '
        'tl1
        '
        Me.tl1.BackColor = System.Drawing.Color.Gainsboro
        Me.tl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl1.TabIndex = 0
        Me.tl1.Name = "tl1"
        '
        'lbltablecontrolB
        '
        Me.lbltablecontrolB.BackColor = System.Drawing.Color.SteelBlue
        Me.lbltablecontrolB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltablecontrolB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltablecontrolB.ForeColor = System.Drawing.Color.White
        Me.lbltablecontrolB.Tag = ""
        Me.lbltablecontrolB.Text = ""
        Me.lbltablecontrolB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbltablecontrolB.Name = "lbltablecontrolB"
        '
        'tl2
        '
        Me.tl2.BackColor = System.Drawing.Color.Gainsboro
        Me.tl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl2.TabIndex = 1
        Me.tl2.Name = "tl2"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.LblTotalVentaClon, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lbltotalVenta, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Button3, 3, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.TabIndex = 0
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 9
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbldescribeiva, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label7, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 6, 0)
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label20, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.label10, 8, 0)
        Me.TableLayoutPanel4.SetRowSpan(Me.label10, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblsubTotal, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblexento, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblbases, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblTotalImpuestos, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lblprd, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblDesc1, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblporser, 6, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblserv1, 7, 1)
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.TabIndex = 1
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblLosItems, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltotalarticulos, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblClontCuentas, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSumaTodasCuentas, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LblTotalVentaClon
        '
        Me.LblTotalVentaClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotalVentaClon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalVentaClon.ForeColor = System.Drawing.Color.White
        Me.LblTotalVentaClon.Text = "Total a Pagar"
        Me.LblTotalVentaClon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotalVentaClon.Name = "LblTotalVentaClon"
        '
        'lbltotalVenta
        '
        Me.lbltotalVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalVenta.ForeColor = System.Drawing.Color.Yellow
        Me.lbltotalVenta.Text = "0"
        Me.lbltotalVenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalVenta.Name = "lbltotalVenta"
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "+"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Name = "Button3"
        '
        'lblLosItems
        '
        Me.lblLosItems.Text = "Artículos"
        Me.lblLosItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLosItems.ForeColor = System.Drawing.Color.White
        Me.lblLosItems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLosItems.Name = "lblLosItems"
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalarticulos.ForeColor = System.Drawing.Color.White
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        '
        'LblClontCuentas
        '
        Me.LblClontCuentas.Text = "Todas las Cuentas"
        Me.LblClontCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblClontCuentas.ForeColor = System.Drawing.Color.White
        Me.LblClontCuentas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblClontCuentas.Name = "LblClontCuentas"
        '
        'LblSumaTodasCuentas
        '
        Me.LblSumaTodasCuentas.Text = "0"
        Me.LblSumaTodasCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSumaTodasCuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSumaTodasCuentas.ForeColor = System.Drawing.Color.White
        Me.LblSumaTodasCuentas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSumaTodasCuentas.Name = "LblSumaTodasCuentas"
        '
        'Label6
        '
        Me.Label6.Text = "Sub Total"
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Name = "Label6"
        '
        'Label9
        '
        Me.Label9.Text = "Exento"
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        Me.Label12.Text = "Base Imponible"
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label12.Name = "Label12"
        '
        'lbldescribeiva
        '
        Me.lbldescribeiva.Tag = "0"
        Me.lbldescribeiva.Text = "Impuestos"
        Me.lbldescribeiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldescribeiva.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbldescribeiva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldescribeiva.Name = "lbldescribeiva"
        '
        'Label7
        '
        Me.Label7.Text = "Descuento % / Monto"
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Name = "Label7"
        '
        'Label20
        '
        Me.Label20.Text = "Servicio % / Monto"
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label20.Name = "Label20"
        '
        'label10
        '
        Me.label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label10.LinkColor = System.Drawing.Color.White
        Me.label10.TabIndex = 0
        Me.label10.TabStop = True
        Me.label10.Text = "Detalle"
        Me.label10.Name = "label10"
        '
        'lblsubTotal
        '
        Me.lblsubTotal.Text = "0"
        Me.lblsubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsubTotal.ForeColor = System.Drawing.Color.White
        Me.lblsubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsubTotal.Name = "lblsubTotal"
        '
        'lblexento
        '
        Me.lblexento.Text = "0"
        Me.lblexento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexento.ForeColor = System.Drawing.Color.White
        Me.lblexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblexento.Name = "lblexento"
        '
        'lblbases
        '
        Me.lblbases.Text = "0"
        Me.lblbases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblbases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbases.ForeColor = System.Drawing.Color.White
        Me.lblbases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblbases.Name = "lblbases"
        '
        'LblTotalImpuestos
        '
        Me.LblTotalImpuestos.Text = "0"
        Me.LblTotalImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotalImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalImpuestos.ForeColor = System.Drawing.Color.White
        Me.LblTotalImpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotalImpuestos.Name = "LblTotalImpuestos"
        '
        'Lblprd
        '
        Me.Lblprd.Text = "0"
        Me.Lblprd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblprd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblprd.ForeColor = System.Drawing.Color.White
        Me.Lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lblprd.Name = "Lblprd"
        '
        'LblDesc1
        '
        Me.LblDesc1.Text = "0"
        Me.LblDesc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDesc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDesc1.ForeColor = System.Drawing.Color.White
        Me.LblDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDesc1.Name = "LblDesc1"
        '
        'lblporser
        '
        Me.lblporser.Text = "0"
        Me.lblporser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblporser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporser.ForeColor = System.Drawing.Color.White
        Me.lblporser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblporser.Name = "lblporser"
        '
        'lblserv1
        '
        Me.lblserv1.Text = "0"
        Me.lblserv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblserv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserv1.ForeColor = System.Drawing.Color.White
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblserv1.Name = "lblserv1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ct1)
        Me.Panel2.Controls.Add(Me.ct2)
        Me.Panel2.Controls.Add(Me.ct3)
        Me.Panel2.Controls.Add(Me.lblcontorno)
        Me.Panel2.Controls.Add(Me.lbladd)
        Me.Panel2.Controls.Add(Me.lblambitoservicio)
        Me.Panel2.Controls.Add(Me.lblfindCmd)
        Me.Panel2.Controls.Add(Me.lblfindDen)
        Me.Panel2.Controls.Add(Me.lblfindcosto)
        Me.Panel2.Controls.Add(Me.lblfind8)
        Me.Panel2.Controls.Add(Me.lblfind9)
        Me.Panel2.Controls.Add(Me.lblidDisc)
        Me.Panel2.Controls.Add(Me.lbldcto_prod)
        Me.Panel2.Controls.Add(Me.lblotracambia)
        Me.Panel2.Controls.Add(Me.lbllitros)
        Me.Panel2.Controls.Add(Me.lblgrados)
        Me.Panel2.Controls.Add(Me.lblespecie)
        Me.Panel2.Controls.Add(Me.LblVendeSinex)
        Me.Panel2.Controls.Add(Me.lbllock)
        Me.Panel2.Controls.Add(Me.lblmidesc)
        Me.Panel2.Controls.Add(Me.lblmiserv)
        Me.Panel2.Controls.Add(Me.lblcupnro)
        Me.Panel2.Controls.Add(Me.lblretiroefec)
        Me.Panel2.Controls.Add(Me.lblcosto)
        Me.Panel2.Controls.Add(Me.LblIdCl)
        Me.Panel2.Controls.Add(Me.LblRifCL)
        Me.Panel2.Controls.Add(Me.LblNombreCL)
        Me.Panel2.Controls.Add(Me.LblDirCL)
        Me.Panel2.Controls.Add(Me.LblTelCL)
        Me.Panel2.Controls.Add(Me.LblEmailCL)
        Me.Panel2.Controls.Add(Me.LblLimitarPrecio)
        Me.Panel2.Controls.Add(Me.LblDespachador)
        Me.Panel2.Controls.Add(Me.lblMarcadaParaCerrar)
        Me.Panel2.Controls.Add(Me.LblFechaInicia)
        Me.Panel2.Controls.Add(Me.LblHoraInicia)
        Me.Panel2.Controls.Add(Me.lbligtf)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lbli3)
        Me.Panel2.Controls.Add(Me.lblb5)
        Me.Panel2.Controls.Add(Me.lbliva4)
        Me.Panel2.Controls.Add(Me.lblotroimp)
        Me.Panel2.Controls.Add(Me.LblPedido)
        Me.Panel2.Controls.Add(Me.LblRenglon)
        Me.Panel2.Controls.Add(Me.dbchanges)
        Me.Panel2.Controls.Add(Me.dbcomandasanul)
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Size = New System.Drawing.Size(200, 100)
        Me.Panel2.TabIndex = 3
        Me.Panel2.Visible = False
        Me.Panel2.Name = "Panel2"
        '
        'ct1
        '
        Me.ct1.AutoSize = True
        Me.ct1.Text = ""
        Me.ct1.Tag = "0"
        Me.ct1.Name = "ct1"
        '
        'ct2
        '
        Me.ct2.AutoSize = True
        Me.ct2.Text = ""
        Me.ct2.Tag = "0"
        Me.ct2.Name = "ct2"
        '
        'ct3
        '
        Me.ct3.AutoSize = True
        Me.ct3.Text = ""
        Me.ct3.Tag = "0"
        Me.ct3.Name = "ct3"
        '
        'lblcontorno
        '
        Me.lblcontorno.AutoSize = True
        Me.lblcontorno.Text = ""
        Me.lblcontorno.Name = "lblcontorno"
        '
        'lbladd
        '
        Me.lbladd.AutoSize = True
        Me.lbladd.Text = ""
        Me.lbladd.Tag = ""
        Me.lbladd.Name = "lbladd"
        '
        'lblambitoservicio
        '
        Me.lblambitoservicio.AutoSize = True
        Me.lblambitoservicio.Text = ""
        Me.lblambitoservicio.Name = "lblambitoservicio"
        '
        'lblfindCmd
        '
        Me.lblfindCmd.AutoSize = True
        Me.lblfindCmd.Text = ""
        Me.lblfindCmd.Name = "lblfindCmd"
        '
        'lblfindDen
        '
        Me.lblfindDen.AutoSize = True
        Me.lblfindDen.Text = ""
        Me.lblfindDen.Name = "lblfindDen"
        '
        'lblfindcosto
        '
        Me.lblfindcosto.AutoSize = True
        Me.lblfindcosto.Text = "0"
        Me.lblfindcosto.Name = "lblfindcosto"
        '
        'lblfind8
        '
        Me.lblfind8.AutoSize = True
        Me.lblfind8.Text = "0"
        Me.lblfind8.Name = "lblfind8"
        '
        'lblfind9
        '
        Me.lblfind9.AutoSize = True
        Me.lblfind9.Text = "0"
        Me.lblfind9.Name = "lblfind9"
        '
        'lblidDisc
        '
        Me.lblidDisc.AutoSize = True
        Me.lblidDisc.Text = "0"
        Me.lblidDisc.Name = "lblidDisc"
        '
        'lbldcto_prod
        '
        Me.lbldcto_prod.AutoSize = True
        Me.lbldcto_prod.Text = "0"
        Me.lbldcto_prod.Name = "lbldcto_prod"
        '
        'lblotracambia
        '
        Me.lblotracambia.AutoSize = True
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.Name = "lblotracambia"
        '
        'lbllitros
        '
        Me.lbllitros.AutoSize = True
        Me.lbllitros.Text = "0"
        Me.lbllitros.Name = "lbllitros"
        '
        'lblgrados
        '
        Me.lblgrados.AutoSize = True
        Me.lblgrados.Text = "0"
        Me.lblgrados.Name = "lblgrados"
        '
        'lblespecie
        '
        Me.lblespecie.AutoSize = True
        Me.lblespecie.Text = ""
        Me.lblespecie.Name = "lblespecie"
        '
        'LblVendeSinex
        '
        Me.LblVendeSinex.AutoSize = True
        Me.LblVendeSinex.Text = "0"
        Me.LblVendeSinex.Name = "LblVendeSinex"
        '
        'lbllock
        '
        Me.lbllock.AutoSize = True
        Me.lbllock.Text = "0"
        Me.lbllock.Name = "lbllock"
        '
        'lblmidesc
        '
        Me.lblmidesc.AutoSize = True
        Me.lblmidesc.Text = "0"
        Me.lblmidesc.Name = "lblmidesc"
        '
        'lblmiserv
        '
        Me.lblmiserv.AutoSize = True
        Me.lblmiserv.Text = "0"
        Me.lblmiserv.Name = "lblmiserv"
        '
        'lblcupnro
        '
        Me.lblcupnro.AutoSize = True
        Me.lblcupnro.Text = ""
        Me.lblcupnro.Name = "lblcupnro"
        '
        'lblretiroefec
        '
        Me.lblretiroefec.AutoSize = True
        Me.lblretiroefec.Text = "0"
        Me.lblretiroefec.Name = "lblretiroefec"
        '
        'lblcosto
        '
        Me.lblcosto.AutoSize = True
        Me.lblcosto.Text = "0"
        Me.lblcosto.Name = "lblcosto"
        '
        'LblIdCl
        '
        Me.LblIdCl.AutoSize = True
        Me.LblIdCl.Text = "0"
        Me.LblIdCl.Name = "LblIdCl"
        '
        'LblRifCL
        '
        Me.LblRifCL.AutoSize = True
        Me.LblRifCL.Text = ""
        Me.LblRifCL.Name = "LblRifCL"
        '
        'LblNombreCL
        '
        Me.LblNombreCL.AutoSize = True
        Me.LblNombreCL.Text = ""
        Me.LblNombreCL.Name = "LblNombreCL"
        '
        'LblDirCL
        '
        Me.LblDirCL.AutoSize = True
        Me.LblDirCL.Text = ""
        Me.LblDirCL.Name = "LblDirCL"
        '
        'LblTelCL
        '
        Me.LblTelCL.AutoSize = True
        Me.LblTelCL.Text = ""
        Me.LblTelCL.Name = "LblTelCL"
        '
        'LblEmailCL
        '
        Me.LblEmailCL.AutoSize = True
        Me.LblEmailCL.Text = ""
        Me.LblEmailCL.Name = "LblEmailCL"
        '
        'LblLimitarPrecio
        '
        Me.LblLimitarPrecio.AutoSize = True
        Me.LblLimitarPrecio.Text = "0"
        Me.LblLimitarPrecio.Name = "LblLimitarPrecio"
        '
        'LblDespachador
        '
        Me.LblDespachador.AutoSize = True
        Me.LblDespachador.Text = ""
        Me.LblDespachador.Name = "LblDespachador"
        '
        'lblMarcadaParaCerrar
        '
        Me.lblMarcadaParaCerrar.AutoSize = True
        Me.lblMarcadaParaCerrar.Text = "0"
        Me.lblMarcadaParaCerrar.Name = "lblMarcadaParaCerrar"
        '
        'LblFechaInicia
        '
        Me.LblFechaInicia.AutoSize = True
        Me.LblFechaInicia.Text = ""
        Me.LblFechaInicia.Name = "LblFechaInicia"
        '
        'LblHoraInicia
        '
        Me.LblHoraInicia.AutoSize = True
        Me.LblHoraInicia.Text = ""
        Me.LblHoraInicia.Name = "LblHoraInicia"
        '
        'lbligtf
        '
        Me.lbligtf.AutoSize = True
        Me.lbligtf.Text = "0"
        Me.lbligtf.Name = "lbligtf"
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.Text = "0"
        Me.lblb1.Name = "lblb1"
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.Text = "0"
        Me.lblb2.Name = "lblb2"
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.Text = "0"
        Me.lblb3.Name = "lblb3"
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.Text = "0"
        Me.lblb4.Name = "lblb4"
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.Text = "0"
        Me.lbli1.Name = "lbli1"
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.Text = "0"
        Me.lbli2.Name = "lbli2"
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.Text = "0"
        Me.lbli3.Name = "lbli3"
        '
        'lblb5
        '
        Me.lblb5.AutoSize = True
        Me.lblb5.Text = "0"
        Me.lblb5.Name = "lblb5"
        '
        'lbliva4
        '
        Me.lbliva4.AutoSize = True
        Me.lbliva4.Text = "0"
        Me.lbliva4.Name = "lbliva4"
        '
        'lblotroimp
        '
        Me.lblotroimp.AutoSize = True
        Me.lblotroimp.Text = "0"
        Me.lblotroimp.Name = "lblotroimp"
        '
        'LblPedido
        '
        Me.LblPedido.AutoSize = True
        Me.LblPedido.Text = "0"
        Me.LblPedido.Name = "LblPedido"
        '
        'LblRenglon
        '
        Me.LblRenglon.AutoSize = True
        Me.LblRenglon.Text = ""
        Me.LblRenglon.Name = "LblRenglon"
        '
        'dbchanges
        '
        Me.dbchanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15})
        Me.dbchanges.AllowUserToAddRows = False
        Me.dbchanges.AllowUserToDeleteRows = False
        Me.dbchanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbchanges.ReadOnly = True
        Me.dbchanges.Size = New System.Drawing.Size(100, 40)
        Me.dbchanges.Name = "dbchanges"
        '
        'dbcomandasanul
        '
        Me.dbcomandasanul.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16})
        Me.dbcomandasanul.AllowUserToAddRows = False
        Me.dbcomandasanul.AllowUserToDeleteRows = False
        Me.dbcomandasanul.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcomandasanul.ReadOnly = True
        Me.dbcomandasanul.Size = New System.Drawing.Size(100, 40)
        Me.dbcomandasanul.Name = "dbcomandasanul"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 1500
        '
        'tpl1
        '
        '
        'cmove
        '
        Me.cmove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.QuitarToolStripMenuItem})
        Me.cmove.Size = New System.Drawing.Size(120, 48)
        Me.cmove.Name = "cmove"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Text = "Mensaje a Cocina"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'QuitarToolStripMenuItem
        '
        Me.QuitarToolStripMenuItem.Text = "Quitar"
        Me.QuitarToolStripMenuItem.Name = "QuitarToolStripMenuItem"
        '
        'tllistcuenta
        '
        Me.tllistcuenta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlct1, Me.tlct2, Me.tlct3, Me.tlct4, Me.tlct5, Me.tlct6, Me.tlct7, Me.tlct8, Me.tlct9, Me.tlct10})
        Me.tllistcuenta.Text = "Cuentas"
        Me.tllistcuenta.Name = "tllistcuenta"
        '
        'tlct1
        '
        Me.tlct1.Text = "Cuenta 1"
        Me.tlct1.Name = "tlct1"
        '
        'tlct2
        '
        Me.tlct2.Text = "Cuenta 2"
        Me.tlct2.Name = "tlct2"
        '
        'tlct3
        '
        Me.tlct3.Text = "Cuenta 3"
        Me.tlct3.Name = "tlct3"
        '
        'tlct4
        '
        Me.tlct4.Text = "Cuenta 4"
        Me.tlct4.Name = "tlct4"
        '
        'tlct5
        '
        Me.tlct5.Text = "Cuenta 5"
        Me.tlct5.Name = "tlct5"
        '
        'tlct6
        '
        Me.tlct6.Text = "Cuenta 6"
        Me.tlct6.Name = "tlct6"
        '
        'tlct7
        '
        Me.tlct7.Text = "Cuenta 7"
        Me.tlct7.Name = "tlct7"
        '
        'tlct8
        '
        Me.tlct8.Text = "Cuenta 8"
        Me.tlct8.Name = "tlct8"
        '
        'tlct9
        '
        Me.tlct9.Text = "Cuenta 9"
        Me.tlct9.Name = "tlct9"
        '
        'tlct10
        '
        Me.tlct10.Text = "Cuenta 10"
        Me.tlct10.Name = "tlct10"
        '
        'tltransfiere
        '
        Me.tltransfiere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmov1, Me.tlmov2, Me.tlmov3, Me.tlmov4, Me.tlmov5, Me.tlmov6, Me.tlmov7, Me.tlmov8, Me.tlmov9, Me.tlmov10})
        Me.tltransfiere.Text = "Transferir a"
        Me.tltransfiere.Name = "tltransfiere"
        '
        'tlmov1
        '
        Me.tlmov1.Text = "Cuenta 1"
        Me.tlmov1.Name = "tlmov1"
        '
        'tlmov2
        '
        Me.tlmov2.Text = "Cuenta 2"
        Me.tlmov2.Name = "tlmov2"
        '
        'tlmov3
        '
        Me.tlmov3.Text = "Cuenta 3"
        Me.tlmov3.Name = "tlmov3"
        '
        'tlmov4
        '
        Me.tlmov4.Text = "Cuenta 4"
        Me.tlmov4.Name = "tlmov4"
        '
        'tlmov5
        '
        Me.tlmov5.Text = "Cuenta 5"
        Me.tlmov5.Name = "tlmov5"
        '
        'tlmov6
        '
        Me.tlmov6.Text = "Cuenta 6"
        Me.tlmov6.Name = "tlmov6"
        '
        'tlmov7
        '
        Me.tlmov7.Text = "Cuenta 7"
        Me.tlmov7.Name = "tlmov7"
        '
        'tlmov8
        '
        Me.tlmov8.Text = "Cuenta 8"
        Me.tlmov8.Name = "tlmov8"
        '
        'tlmov9
        '
        Me.tlmov9.Text = "Cuenta 9"
        Me.tlmov9.Name = "tlmov9"
        '
        'tlmov10
        '
        Me.tlmov10.Text = "Cuenta 10"
        Me.tlmov10.Name = "tlmov10"
        '
        'DataGridView1
        '
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.DataGridView1.Name = "DataGridView1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'btntabla
        '
        Me.btntabla.Text = "HTable"
        Me.btntabla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btntabla.Name = "btntabla"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Text = "Salir"
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        '
        'ProcesarVentaFacturarToolStripMenuItem
        '
        Me.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar Venta Facturar"
        Me.ProcesarVentaFacturarToolStripMenuItem.Name = "ProcesarVentaFacturarToolStripMenuItem"
        '
        'PrefacturaToolStripMenuItem
        '
        Me.PrefacturaToolStripMenuItem.Text = "Prefactura"
        Me.PrefacturaToolStripMenuItem.Name = "PrefacturaToolStripMenuItem"
        '
        'ReservarLugarToolStripMenuItem
        '
        Me.ReservarLugarToolStripMenuItem.Text = "Reservar Lugar"
        Me.ReservarLugarToolStripMenuItem.Name = "ReservarLugarToolStripMenuItem"
        '
        'QuitarTodosLosProductosToolStripMenuItem
        '
        Me.QuitarTodosLosProductosToolStripMenuItem.Text = "Quitar Todos Los Productos"
        Me.QuitarTodosLosProductosToolStripMenuItem.Name = "QuitarTodosLosProductosToolStripMenuItem"
        '
        'ProductoExtraToolStripMenuItem
        '
        Me.ProductoExtraToolStripMenuItem.Text = "Producto Extra"
        Me.ProductoExtraToolStripMenuItem.Name = "ProductoExtraToolStripMenuItem"
        '
        'ConfigurarTablaDeAccesoRapidoToolStripMenuItem
        '
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Text = "Configurar Tabla De Acceso Rapido"
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Name = "ConfigurarTablaDeAccesoRapidoToolStripMenuItem"
        '
        'MostrarHiperTablaDeProductosToolStripMenuItem
        '
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.Text = "Mostrar Hiper Tabla De Productos"
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.Name = "MostrarHiperTablaDeProductosToolStripMenuItem"
        '
        'CambiarLugarToolStripMenuItem
        '
        Me.CambiarLugarToolStripMenuItem.Text = "Cambiar Lugar"
        Me.CambiarLugarToolStripMenuItem.Name = "CambiarLugarToolStripMenuItem"
        '
        'UnirOFusionarAOtraMesaBarraToolStripMenuItem
        '
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem.Text = "Unir O Fusionar A Otra Mesa Barra"
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem.Name = "UnirOFusionarAOtraMesaBarraToolStripMenuItem"
        '
        'CambiarMesoneroToolStripMenuItem
        '
        Me.CambiarMesoneroToolStripMenuItem.Text = "Cambiar Mesonero"
        Me.CambiarMesoneroToolStripMenuItem.Name = "CambiarMesoneroToolStripMenuItem"
        '
        'ModulosEspecialesToolStripMenuItem
        '
        Me.ModulosEspecialesToolStripMenuItem.Text = "Modulos Especiales"
        Me.ModulosEspecialesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParkingControlToolStripMenuItem})
        Me.ModulosEspecialesToolStripMenuItem.Name = "ModulosEspecialesToolStripMenuItem"
        '
        'ParkingControlToolStripMenuItem
        '
        Me.ParkingControlToolStripMenuItem.Text = "Parking Control"
        Me.ParkingControlToolStripMenuItem.Name = "ParkingControlToolStripMenuItem"
        '
        'CambiarDeProductosToolStripMenuItem
        '
        Me.CambiarDeProductosToolStripMenuItem.Text = "Cambiar De Productos"
        Me.CambiarDeProductosToolStripMenuItem.Name = "CambiarDeProductosToolStripMenuItem"
        '
        'TlPriori
        '
        Me.TlPriori.Name = "TlPriori"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnubuscarlista
        '
        Me.mnubuscarlista.Text = "Buscar en Listado de Productos"
        Me.mnubuscarlista.Name = "mnubuscarlista"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        '
        'Button15
        '
        Me.Button15.Name = "Button15"
        '
        'Button16
        '
        Me.Button16.Name = "Button16"
        '
        'Button17
        '
        Me.Button17.Name = "Button17"
        '
        'Button18
        '
        Me.Button18.Name = "Button18"
        '
        'Button19
        '
        Me.Button19.Name = "Button19"
        '
        'Button20
        '
        Me.Button20.Name = "Button20"
        '
        'Button22
        '
        Me.Button22.Name = "Button22"
        '
        'lc2
        '
        Me.lc2.Name = "lc2"
        '
        'tlkey
        '
        Me.tlkey.ColumnCount = 1
        Me.tlkey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlkey.RowCount = 1
        Me.tlkey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlkey.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.tlkey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlkey.Margin = New System.Windows.Forms.Padding(0)
        Me.tlkey.TabIndex = 5
        Me.tlkey.Name = "tlkey"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel13.RowCount = 5
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button8, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button9, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button23, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button24, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button25, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button26, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button29, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button33, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button34, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Button35, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Button36, 2, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Button37, 0, 4)
        Me.TableLayoutPanel13.SetColumnSpan(Me.Button37, 3)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel13.TabIndex = 0
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'Button35
        '
        Me.Button35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Margin = New System.Windows.Forms.Padding(1)
        Me.Button35.TabStop = False
        Me.Button35.Text = "."
        Me.Button35.UseVisualStyleBackColor = True
        Me.Button35.Name = "Button35"
        '
        'Button34
        '
        Me.Button34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Margin = New System.Windows.Forms.Padding(1)
        Me.Button34.TabStop = False
        Me.Button34.Text = "0"
        Me.Button34.UseVisualStyleBackColor = True
        Me.Button34.Name = "Button34"
        '
        'Button33
        '
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Margin = New System.Windows.Forms.Padding(1)
        Me.Button33.TabStop = False
        Me.Button33.Text = "3"
        Me.Button33.UseVisualStyleBackColor = True
        Me.Button33.Name = "Button33"
        '
        'Button29
        '
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Margin = New System.Windows.Forms.Padding(1)
        Me.Button29.TabStop = False
        Me.Button29.Text = "2"
        Me.Button29.UseVisualStyleBackColor = True
        Me.Button29.Name = "Button29"
        '
        'Button26
        '
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Margin = New System.Windows.Forms.Padding(1)
        Me.Button26.TabStop = False
        Me.Button26.Text = "1"
        Me.Button26.UseVisualStyleBackColor = True
        Me.Button26.Name = "Button26"
        '
        'Button25
        '
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Margin = New System.Windows.Forms.Padding(1)
        Me.Button25.TabStop = False
        Me.Button25.Text = "6"
        Me.Button25.UseVisualStyleBackColor = True
        Me.Button25.Name = "Button25"
        '
        'Button24
        '
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Margin = New System.Windows.Forms.Padding(1)
        Me.Button24.TabStop = False
        Me.Button24.Text = "5"
        Me.Button24.UseVisualStyleBackColor = True
        Me.Button24.Name = "Button24"
        '
        'Button23
        '
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Margin = New System.Windows.Forms.Padding(1)
        Me.Button23.TabStop = False
        Me.Button23.Text = "4"
        Me.Button23.UseVisualStyleBackColor = True
        Me.Button23.Name = "Button23"
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Margin = New System.Windows.Forms.Padding(1)
        Me.Button8.TabStop = False
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Name = "Button8"
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Margin = New System.Windows.Forms.Padding(1)
        Me.Button1.TabStop = False
        Me.Button1.Text = "7"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'btndeparta
        '
        Me.btndeparta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btndeparta.Text = "Departamentos"
        Me.btndeparta.Name = "btndeparta"
        '
        'cmdprecio2
        '
        Me.cmdprecio2.Name = "cmdprecio2"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Text = "Facturar"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Text = "Buscar"
        Me.ToolStripButton9.Name = "ToolStripButton9"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Text = "Reservar"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'tlprefac
        '
        Me.tlprefac.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlprefac.Text = "Pre-Factura"
        Me.tlprefac.Name = "tlprefac"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Text = "Cambiar Lugar"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Text = "Unir"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Text = "Salir"
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'Panel8
        '
        Me.Panel8.Name = "Panel8"
        '
        'mnubuscardeparta
        '
        Me.mnubuscardeparta.Text = "Buscar por Departamentos"
        Me.mnubuscardeparta.Name = "mnubuscardeparta"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Text = "Mesonero"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tldelivery
        '
        Me.tldelivery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tldelivery.Text = "Delivery"
        Me.tldelivery.Name = "tldelivery"
        '
        'Lc1
        '
        Me.Lc1.Name = "Lc1"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlfirst, Me.tlnext, Me.ToolStripSeparator9, Me.tllistcuenta, Me.tltransfiere, Me.ToolStripSeparator10, Me.lblactivectas, Me.ToolStripSeparator11, Me.tlcontorno, Me.tlmsgkit, Me.tlquitar1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip3.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip3.TabIndex = 4
        Me.ToolStrip3.Text = "ToolStrip3"
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlfirst
        '
        Me.tlfirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlfirst.Text = "Primera Cuenta"
        Me.tlfirst.Name = "tlfirst"
        '
        'tlnext
        '
        Me.tlnext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlnext.Text = "Siguiente Cuenta"
        Me.tlnext.Name = "tlnext"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'lblactivectas
        '
        Me.lblactivectas.Text = "Cuentas activas: 0"
        Me.lblactivectas.Name = "lblactivectas"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'Panel5
        '
        Me.Panel5.Name = "Panel5"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'tlcontorno
        '
        Me.tlcontorno.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlcontorno.Text = "Contornos"
        Me.tlcontorno.Name = "tlcontorno"
        '
        'tlquitar1
        '
        Me.tlquitar1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlquitar1.Text = "Quitar"
        Me.tlquitar1.Name = "tlquitar1"
        '
        'tlquitartodo
        '
        Me.tlquitartodo.Name = "tlquitartodo"
        '
        'tlmsgkit
        '
        Me.tlmsgkit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlmsgkit.Text = "Mensaje a Cocina"
        Me.tlmsgkit.Name = "tlmsgkit"
        '
        'Button36
        '
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Margin = New System.Windows.Forms.Padding(1)
        Me.Button36.TabStop = False
        Me.Button36.Text = "<"
        Me.Button36.UseVisualStyleBackColor = True
        Me.Button36.Name = "Button36"
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Margin = New System.Windows.Forms.Padding(1)
        Me.Button9.TabStop = False
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Name = "Button9"
        '
        'Button37
        '
        Me.Button37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Margin = New System.Windows.Forms.Padding(1)
        Me.Button37.TabStop = False
        Me.Button37.Text = "Enter"
        Me.Button37.UseVisualStyleBackColor = True
        Me.Button37.Name = "Button37"
        '
        'Panel6
        '
        Me.Panel6.Name = "Panel6"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'tlsavepedido
        '
        Me.tlsavepedido.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsavepedido.Text = "Guardar Pedido"
        Me.tlsavepedido.Name = "tlsavepedido"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'tlvincular
        '
        Me.tlvincular.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlvincular.Text = "Vincular"
        Me.tlvincular.Name = "tlvincular"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'lblTasa
        '
        Me.lblTasa.Name = "lblTasa"
        '
        'chkservicio
        '
        Me.chkservicio.Name = "chkservicio"
        '
        'ventas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tblppal)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ventas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Name = "ventas"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tblppal.ResumeLayout(False)
        Me.tblppal.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tblTotals.ResumeLayout(False)
        Me.tblTotals.PerformLayout()
        Me.tl1.ResumeLayout(False)
        Me.tl1.PerformLayout()
        Me.tl2.ResumeLayout(False)
        Me.tl2.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.cmove.ResumeLayout(False)
        Me.cmove.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.tlkey.ResumeLayout(False)
        Me.tlkey.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dbcuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbimage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbchanges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbcomandasanul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblb5 As System.Windows.Forms.Label
    Friend WithEvents lbliva4 As System.Windows.Forms.Label
    Friend WithEvents lblotroimp As System.Windows.Forms.Label
End Class

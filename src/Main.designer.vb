Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Form.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuinfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CajaChicaValoresAcumuladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuopenbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline33 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuventas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvender = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsquemaGráficoDeReservacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuModext1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnupedidovirtulstore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucotiza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudevolverventa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarproductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarservicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarclientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuctas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuclientesctas = New System.Windows.Forms.ToolStripMenuItem()
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuctasproveedores = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorPagarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuavanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.FichaDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FichaDeClientesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesPorGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnufiscal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartamentosYMarcasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucompranalizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalisisDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompararListasDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesDeCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecepciónDeMercancíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuajustarinv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutrasladar = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasladarProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecepciónDeTrasladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesosDeProducciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaquetesYCombosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.InventariosDeServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesDeServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquiposYMobiliarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioDeEquiposYMobiliarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInsumos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCososFijos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprovee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagoAProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuhuespedmain = New System.Windows.Forms.ToolStripMenuItem()
        Me.HuespedesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehiculosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HabitacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HabitacionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CronogramaDeHabitacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanesDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MantenimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnucomisiones = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpleadosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline = New System.Windows.Forms.ToolStripSeparator()
        Me.LibroResumenDeIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckListDeDeberesFormalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetenMnuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetIvaEmite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetIvaRecibe = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesISLRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetISLREmite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetISLRRecibe = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesMunicipalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmisiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuparametros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelecciónDeEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SucursalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListarSucursalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilialMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListarFilial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuutilidades = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuditoriaSeniatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusavedcopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatosDelServidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiendaVirtualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuenviarabalanzas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteFinancieroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeHoteleríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudetalles = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceAdministrativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepEmpresas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRepEgresos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumisce = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucalculadora = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheqdep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupriceconsulter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusendcorreo = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarSMSMasivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuetiquetas22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BandejaDeComandaOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotificacionesYAlertasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublicidadAleatoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PromocionesYOfertasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstacionDeAutopagoClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormularioDeProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuotrasintegrad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvpos = New System.Windows.Forms.ToolStripMenuItem()
        Me.DespachosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidadorDePedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.DespachosDirectosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuconteoManualVendidoDiario = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuayuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuscarHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuauxilio = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoNuevoDelProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuactivarSofware = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrtime = New System.Windows.Forms.Timer(Me.components)
        Me.vPORT = New System.IO.Ports.SerialPort(Me.components)
        Me.PrTBalanza = New System.IO.Ports.SerialPort(Me.components)
        Me.TMRENVOCA = New System.Windows.Forms.Timer(Me.components)
        Me.PrGaveta = New System.IO.Ports.SerialPort(Me.components)
        Me.PrtDisplay = New System.IO.Ports.SerialPort(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblcaptions = New System.Windows.Forms.ToolStripLabel()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.lblfecaja = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.LblFecat = New System.Windows.Forms.ToolStripLabel()
        Me.LblHora = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.mncolor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TlRepHot = New System.Windows.Forms.ToolStripButton()
        Me.Lblsuc = New System.Windows.Forms.ToolStripLabel()
        Me.LblVtasades = New System.Windows.Forms.ToolStripLabel()
        Me.LblTasaMain = New System.Windows.Forms.ToolStripLabel()
        Me.BtnFinSucursal = New System.Windows.Forms.ToolStripButton()
        Me.lblconfiguration = New System.Windows.Forms.Label()
        Me.pblogomain = New System.Windows.Forms.PictureBox()
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pblogomain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.Color.SteelBlue
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja, Me.mnuventas, Me.mnubuscarT, Me.mnuctas, Me.mnuavanced, Me.mnureportes, Me.mnumisce, Me.mnuayuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(792, 24)
        Me.MainMenu1.TabIndex = 36
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuabrir, Me.mnucerrar, Me.mnuline21, Me.mnuinfo, Me.CajaChicaValoresAcumuladosToolStripMenuItem, Me.mnuline31, Me.mnuopenbox, Me.mnuline33, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(36, 20)
        Me.mnucaja.Text = "&Dia"
        '
        'mnuabrir
        '
        Me.mnuabrir.Name = "mnuabrir"
        Me.mnuabrir.Size = New System.Drawing.Size(202, 22)
        Me.mnuabrir.Text = "Iniciar &Dia  "
        '
        'mnucerrar
        '
        Me.mnucerrar.Name = "mnucerrar"
        Me.mnucerrar.Size = New System.Drawing.Size(202, 22)
        Me.mnucerrar.Text = "&Finalizar Día"
        '
        'mnuline21
        '
        Me.mnuline21.Name = "mnuline21"
        Me.mnuline21.Size = New System.Drawing.Size(199, 6)
        '
        'mnuinfo
        '
        Me.mnuinfo.Name = "mnuinfo"
        Me.mnuinfo.Size = New System.Drawing.Size(202, 22)
        Me.mnuinfo.Text = "Estaciones y Operadores"
        '
        'CajaChicaValoresAcumuladosToolStripMenuItem
        '
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Name = "CajaChicaValoresAcumuladosToolStripMenuItem"
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CajaChicaValoresAcumuladosToolStripMenuItem.Text = "Caja Chica"
        '
        'mnuline31
        '
        Me.mnuline31.Name = "mnuline31"
        Me.mnuline31.Size = New System.Drawing.Size(199, 6)
        '
        'mnuopenbox
        '
        Me.mnuopenbox.Name = "mnuopenbox"
        Me.mnuopenbox.Size = New System.Drawing.Size(202, 22)
        Me.mnuopenbox.Text = "Abrir Cajón de Dinero"
        '
        'mnuline33
        '
        Me.mnuline33.Name = "mnuline33"
        Me.mnuline33.Size = New System.Drawing.Size(199, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(202, 22)
        Me.mnusalir.Text = "&Cerrar Programa"
        '
        'mnuventas
        '
        Me.mnuventas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuvender, Me.RestaurantToolStripMenuItem, Me.EsquemaGráficoDeReservacionesToolStripMenuItem, Me.MnuModext1, Me.ToolStripSeparator4, Me.Mnupedidovirtulstore, Me.mnucotiza, Me.mnuline6, Me.mnudevolverventa})
        Me.mnuventas.Name = "mnuventas"
        Me.mnuventas.Size = New System.Drawing.Size(81, 20)
        Me.mnuventas.Text = "&Administrar"
        '
        'mnuvender
        '
        Me.mnuvender.Name = "mnuvender"
        Me.mnuvender.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuvender.Size = New System.Drawing.Size(255, 22)
        Me.mnuvender.Text = "Lobby"
        '
        'RestaurantToolStripMenuItem
        '
        Me.RestaurantToolStripMenuItem.Name = "RestaurantToolStripMenuItem"
        Me.RestaurantToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.RestaurantToolStripMenuItem.Text = "Restaurant"
        '
        'EsquemaGráficoDeReservacionesToolStripMenuItem
        '
        Me.EsquemaGráficoDeReservacionesToolStripMenuItem.Name = "EsquemaGráficoDeReservacionesToolStripMenuItem"
        Me.EsquemaGráficoDeReservacionesToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.EsquemaGráficoDeReservacionesToolStripMenuItem.Text = "Esquema gráfico de Reservaciones"
        '
        'MnuModext1
        '
        Me.MnuModext1.Name = "MnuModext1"
        Me.MnuModext1.Size = New System.Drawing.Size(255, 22)
        Me.MnuModext1.Text = "Parking Control"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(252, 6)
        '
        'Mnupedidovirtulstore
        '
        Me.Mnupedidovirtulstore.Name = "Mnupedidovirtulstore"
        Me.Mnupedidovirtulstore.Size = New System.Drawing.Size(255, 22)
        Me.Mnupedidovirtulstore.Text = "Pedidos en la Tienda Virtual"
        '
        'mnucotiza
        '
        Me.mnucotiza.Name = "mnucotiza"
        Me.mnucotiza.Size = New System.Drawing.Size(255, 22)
        Me.mnucotiza.Text = "Presupuestos / Cotizaciones"
        '
        'mnuline6
        '
        Me.mnuline6.Name = "mnuline6"
        Me.mnuline6.Size = New System.Drawing.Size(252, 6)
        '
        'mnudevolverventa
        '
        Me.mnudevolverventa.Name = "mnudevolverventa"
        Me.mnudevolverventa.Size = New System.Drawing.Size(255, 22)
        Me.mnudevolverventa.Text = "Devoluciones  - Notas de Credito"
        '
        'mnubuscarT
        '
        Me.mnubuscarT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubuscarproductos, Me.mnubuscarservicios, Me.mnubuscarclientes})
        Me.mnubuscarT.Name = "mnubuscarT"
        Me.mnubuscarT.Size = New System.Drawing.Size(71, 20)
        Me.mnubuscarT.Text = "&Busqueda"
        '
        'mnubuscarproductos
        '
        Me.mnubuscarproductos.Name = "mnubuscarproductos"
        Me.mnubuscarproductos.Size = New System.Drawing.Size(166, 22)
        Me.mnubuscarproductos.Text = "&Buscar Productos"
        '
        'mnubuscarservicios
        '
        Me.mnubuscarservicios.Name = "mnubuscarservicios"
        Me.mnubuscarservicios.Size = New System.Drawing.Size(166, 22)
        Me.mnubuscarservicios.Text = "Buscar Servicios"
        '
        'mnubuscarclientes
        '
        Me.mnubuscarclientes.Name = "mnubuscarclientes"
        Me.mnubuscarclientes.Size = New System.Drawing.Size(166, 22)
        Me.mnubuscarclientes.Text = "Buscar Clientes"
        '
        'mnuctas
        '
        Me.mnuctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclientesctas, Me.mnuctasproveedores})
        Me.mnuctas.Name = "mnuctas"
        Me.mnuctas.Size = New System.Drawing.Size(62, 20)
        Me.mnuctas.Text = "Cuen&tas"
        '
        'mnuclientesctas
        '
        Me.mnuclientesctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CToolStripMenuItem, Me.PorPagarToolStripMenuItem})
        Me.mnuclientesctas.Name = "mnuclientesctas"
        Me.mnuclientesctas.Size = New System.Drawing.Size(139, 22)
        Me.mnuclientesctas.Text = " Clientes"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CToolStripMenuItem.Text = "Por Cobrar"
        '
        'PorPagarToolStripMenuItem
        '
        Me.PorPagarToolStripMenuItem.Name = "PorPagarToolStripMenuItem"
        Me.PorPagarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.PorPagarToolStripMenuItem.Text = "Por Pagar"
        '
        'mnuctasproveedores
        '
        Me.mnuctasproveedores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorPagarToolStripMenuItem1})
        Me.mnuctasproveedores.Name = "mnuctasproveedores"
        Me.mnuctasproveedores.Size = New System.Drawing.Size(139, 22)
        Me.mnuctasproveedores.Text = "Proveedores"
        '
        'PorPagarToolStripMenuItem1
        '
        Me.PorPagarToolStripMenuItem1.Name = "PorPagarToolStripMenuItem1"
        Me.PorPagarToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.PorPagarToolStripMenuItem1.Text = "Por Pagar"
        '
        'mnuavanced
        '
        Me.mnuavanced.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichaDeClientesToolStripMenuItem, Me.mnufiscal, Me.ToolStripSeparator8, Me.ProductosToolStripMenuItem, Me.EquiposYMobiliarioToolStripMenuItem, Me.mnuprovee, Me.ToolStripSeparator11, Me.mnuhuespedmain, Me.HabitacionesToolStripMenuItem, Me.ToolStripSeparator1, Me.mnucomisiones, Me.EmpleadosToolStripMenuItem1, Me.mnuline, Me.LibroResumenDeIvaToolStripMenuItem, Me.RetenMnuItem, Me.ToolStripSeparator3, Me.UsuariosToolStripMenuItem, Me.mnuparametros, Me.mnuline4, Me.SelecciónDeEmpresaToolStripMenuItem, Me.SucursalesToolStripMenuItem, Me.mnuFilialMain, Me.ToolStripSeparator5, Me.mnuutilidades})
        Me.mnuavanced.Name = "mnuavanced"
        Me.mnuavanced.Size = New System.Drawing.Size(76, 20)
        Me.mnuavanced.Text = "&Avanzados"
        '
        'FichaDeClientesToolStripMenuItem
        '
        Me.FichaDeClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichaDeClientesToolStripMenuItem1, Me.ClientesPorGruposToolStripMenuItem})
        Me.FichaDeClientesToolStripMenuItem.Name = "FichaDeClientesToolStripMenuItem"
        Me.FichaDeClientesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.FichaDeClientesToolStripMenuItem.Text = "Clientes"
        '
        'FichaDeClientesToolStripMenuItem1
        '
        Me.FichaDeClientesToolStripMenuItem1.Name = "FichaDeClientesToolStripMenuItem1"
        Me.FichaDeClientesToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.FichaDeClientesToolStripMenuItem1.Text = "Ficha de Clientes"
        '
        'ClientesPorGruposToolStripMenuItem
        '
        Me.ClientesPorGruposToolStripMenuItem.Name = "ClientesPorGruposToolStripMenuItem"
        Me.ClientesPorGruposToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ClientesPorGruposToolStripMenuItem.Text = "Grupo o Zona de Clientes"
        '
        'mnufiscal
        '
        Me.mnufiscal.Name = "mnufiscal"
        Me.mnufiscal.Size = New System.Drawing.Size(296, 22)
        Me.mnufiscal.Text = "Consola de Control de Impresoras Fiscales"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(293, 6)
        '
        'ProductosToolStripMenuItem
        '
        Me.ProductosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DepartamentosYMarcasToolStripMenuItem, Me.InventariosToolStripMenuItem, Me.ComprasToolStripMenuItem, Me.mnucompranalizar, Me.OrdenesDeCompraToolStripMenuItem, Me.RecepciónDeMercancíaToolStripMenuItem, Me.mnuajustarinv, Me.mnutrasladar, Me.ProcesosDeProducciónToolStripMenuItem, Me.PaquetesYCombosToolStripMenuItem, Me.ToolStripSeparator13, Me.InventariosDeServiciosToolStripMenuItem, Me.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem, Me.OrdenesDeServicioToolStripMenuItem})
        Me.ProductosToolStripMenuItem.Name = "ProductosToolStripMenuItem"
        Me.ProductosToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.ProductosToolStripMenuItem.Text = "Productos y Servicios"
        '
        'DepartamentosYMarcasToolStripMenuItem
        '
        Me.DepartamentosYMarcasToolStripMenuItem.Name = "DepartamentosYMarcasToolStripMenuItem"
        Me.DepartamentosYMarcasToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DepartamentosYMarcasToolStripMenuItem.Text = "Departamentos y Marcas"
        '
        'InventariosToolStripMenuItem
        '
        Me.InventariosToolStripMenuItem.Name = "InventariosToolStripMenuItem"
        Me.InventariosToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.InventariosToolStripMenuItem.Text = "Inventario de Productos"
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        Me.ComprasToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ComprasToolStripMenuItem.Text = "Compras de Productos"
        '
        'mnucompranalizar
        '
        Me.mnucompranalizar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnalisisDeComprasToolStripMenuItem, Me.CompararListasDePreciosToolStripMenuItem})
        Me.mnucompranalizar.Name = "mnucompranalizar"
        Me.mnucompranalizar.Size = New System.Drawing.Size(234, 22)
        Me.mnucompranalizar.Text = "Analisis de Compras"
        '
        'AnalisisDeComprasToolStripMenuItem
        '
        Me.AnalisisDeComprasToolStripMenuItem.Name = "AnalisisDeComprasToolStripMenuItem"
        Me.AnalisisDeComprasToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.AnalisisDeComprasToolStripMenuItem.Text = "Recomendaciones en compras"
        '
        'CompararListasDePreciosToolStripMenuItem
        '
        Me.CompararListasDePreciosToolStripMenuItem.Name = "CompararListasDePreciosToolStripMenuItem"
        Me.CompararListasDePreciosToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.CompararListasDePreciosToolStripMenuItem.Text = "Comparar listas de precios"
        '
        'OrdenesDeCompraToolStripMenuItem
        '
        Me.OrdenesDeCompraToolStripMenuItem.Name = "OrdenesDeCompraToolStripMenuItem"
        Me.OrdenesDeCompraToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.OrdenesDeCompraToolStripMenuItem.Text = "Ordenes de compra"
        '
        'RecepciónDeMercancíaToolStripMenuItem
        '
        Me.RecepciónDeMercancíaToolStripMenuItem.Name = "RecepciónDeMercancíaToolStripMenuItem"
        Me.RecepciónDeMercancíaToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.RecepciónDeMercancíaToolStripMenuItem.Text = "Recepción de Mercancía"
        '
        'mnuajustarinv
        '
        Me.mnuajustarinv.Name = "mnuajustarinv"
        Me.mnuajustarinv.Size = New System.Drawing.Size(234, 22)
        Me.mnuajustarinv.Text = "Ajustar Productos"
        '
        'mnutrasladar
        '
        Me.mnutrasladar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrasladarProductosToolStripMenuItem, Me.RecepciónDeTrasladosToolStripMenuItem})
        Me.mnutrasladar.Name = "mnutrasladar"
        Me.mnutrasladar.Size = New System.Drawing.Size(234, 22)
        Me.mnutrasladar.Text = "Trasladar Productos"
        '
        'TrasladarProductosToolStripMenuItem
        '
        Me.TrasladarProductosToolStripMenuItem.Name = "TrasladarProductosToolStripMenuItem"
        Me.TrasladarProductosToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.TrasladarProductosToolStripMenuItem.Text = "Traslado de Productos"
        '
        'RecepciónDeTrasladosToolStripMenuItem
        '
        Me.RecepciónDeTrasladosToolStripMenuItem.Name = "RecepciónDeTrasladosToolStripMenuItem"
        Me.RecepciónDeTrasladosToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.RecepciónDeTrasladosToolStripMenuItem.Text = "Recepción de Traslados"
        '
        'ProcesosDeProducciónToolStripMenuItem
        '
        Me.ProcesosDeProducciónToolStripMenuItem.Name = "ProcesosDeProducciónToolStripMenuItem"
        Me.ProcesosDeProducciónToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ProcesosDeProducciónToolStripMenuItem.Text = "Procesos de Producción"
        '
        'PaquetesYCombosToolStripMenuItem
        '
        Me.PaquetesYCombosToolStripMenuItem.Name = "PaquetesYCombosToolStripMenuItem"
        Me.PaquetesYCombosToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.PaquetesYCombosToolStripMenuItem.Text = "Paquetes y combos"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(231, 6)
        '
        'InventariosDeServiciosToolStripMenuItem
        '
        Me.InventariosDeServiciosToolStripMenuItem.Name = "InventariosDeServiciosToolStripMenuItem"
        Me.InventariosDeServiciosToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.InventariosDeServiciosToolStripMenuItem.Text = "Inventario de Servicios"
        '
        'ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem
        '
        Me.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Name = "ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem"
        Me.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Text = "Compras de Gastos y Servicios"
        '
        'OrdenesDeServicioToolStripMenuItem
        '
        Me.OrdenesDeServicioToolStripMenuItem.Name = "OrdenesDeServicioToolStripMenuItem"
        Me.OrdenesDeServicioToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.OrdenesDeServicioToolStripMenuItem.Text = "Ordenes de Servicio"
        '
        'EquiposYMobiliarioToolStripMenuItem
        '
        Me.EquiposYMobiliarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventarioDeEquiposYMobiliarioToolStripMenuItem, Me.MnuInsumos, Me.ToolStripSeparator14, Me.mnuCososFijos})
        Me.EquiposYMobiliarioToolStripMenuItem.Name = "EquiposYMobiliarioToolStripMenuItem"
        Me.EquiposYMobiliarioToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.EquiposYMobiliarioToolStripMenuItem.Text = "Costos, Equipos, Mobiliario e Insumos"
        '
        'InventarioDeEquiposYMobiliarioToolStripMenuItem
        '
        Me.InventarioDeEquiposYMobiliarioToolStripMenuItem.Name = "InventarioDeEquiposYMobiliarioToolStripMenuItem"
        Me.InventarioDeEquiposYMobiliarioToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.InventarioDeEquiposYMobiliarioToolStripMenuItem.Text = "Inventario de Equipos y Mobiliario"
        '
        'MnuInsumos
        '
        Me.MnuInsumos.Name = "MnuInsumos"
        Me.MnuInsumos.Size = New System.Drawing.Size(254, 22)
        Me.MnuInsumos.Text = "Inventario de Insumos"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(251, 6)
        '
        'mnuCososFijos
        '
        Me.mnuCososFijos.Name = "mnuCososFijos"
        Me.mnuCososFijos.Size = New System.Drawing.Size(254, 22)
        Me.mnuCososFijos.Text = "Costos Fijos"
        '
        'mnuprovee
        '
        Me.mnuprovee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProveedoresToolStripMenuItem, Me.PagoAProveedoresToolStripMenuItem})
        Me.mnuprovee.Name = "mnuprovee"
        Me.mnuprovee.Size = New System.Drawing.Size(296, 22)
        Me.mnuprovee.Text = "&Proveedores"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'PagoAProveedoresToolStripMenuItem
        '
        Me.PagoAProveedoresToolStripMenuItem.Name = "PagoAProveedoresToolStripMenuItem"
        Me.PagoAProveedoresToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PagoAProveedoresToolStripMenuItem.Text = "Pago a Proveedores"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(293, 6)
        '
        'mnuhuespedmain
        '
        Me.mnuhuespedmain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HuespedesToolStripMenuItem, Me.VehiculosToolStripMenuItem1})
        Me.mnuhuespedmain.Name = "mnuhuespedmain"
        Me.mnuhuespedmain.Size = New System.Drawing.Size(296, 22)
        Me.mnuhuespedmain.Text = "Huespedes"
        '
        'HuespedesToolStripMenuItem
        '
        Me.HuespedesToolStripMenuItem.Name = "HuespedesToolStripMenuItem"
        Me.HuespedesToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.HuespedesToolStripMenuItem.Text = "Huespedes"
        '
        'VehiculosToolStripMenuItem1
        '
        Me.VehiculosToolStripMenuItem1.Name = "VehiculosToolStripMenuItem1"
        Me.VehiculosToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.VehiculosToolStripMenuItem1.Text = "Vehiculos"
        '
        'HabitacionesToolStripMenuItem
        '
        Me.HabitacionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HabitacionesToolStripMenuItem1, Me.CronogramaDeHabitacionesToolStripMenuItem, Me.PlanesDePreciosToolStripMenuItem, Me.ToolStripSeparator2, Me.MantenimientoToolStripMenuItem})
        Me.HabitacionesToolStripMenuItem.Name = "HabitacionesToolStripMenuItem"
        Me.HabitacionesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.HabitacionesToolStripMenuItem.Text = "Habitaciones y Planes"
        '
        'HabitacionesToolStripMenuItem1
        '
        Me.HabitacionesToolStripMenuItem1.Name = "HabitacionesToolStripMenuItem1"
        Me.HabitacionesToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.HabitacionesToolStripMenuItem1.Text = "Habitaciones"
        '
        'CronogramaDeHabitacionesToolStripMenuItem
        '
        Me.CronogramaDeHabitacionesToolStripMenuItem.Name = "CronogramaDeHabitacionesToolStripMenuItem"
        Me.CronogramaDeHabitacionesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CronogramaDeHabitacionesToolStripMenuItem.Text = "Cronograma de habitaciones"
        '
        'PlanesDePreciosToolStripMenuItem
        '
        Me.PlanesDePreciosToolStripMenuItem.Name = "PlanesDePreciosToolStripMenuItem"
        Me.PlanesDePreciosToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PlanesDePreciosToolStripMenuItem.Text = "Planes de Precios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(224, 6)
        '
        'MantenimientoToolStripMenuItem
        '
        Me.MantenimientoToolStripMenuItem.Name = "MantenimientoToolStripMenuItem"
        Me.MantenimientoToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.MantenimientoToolStripMenuItem.Text = "Mantenimiento"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(293, 6)
        '
        'mnucomisiones
        '
        Me.mnucomisiones.Name = "mnucomisiones"
        Me.mnucomisiones.Size = New System.Drawing.Size(296, 22)
        Me.mnucomisiones.Text = "&Mesoneros"
        '
        'EmpleadosToolStripMenuItem1
        '
        Me.EmpleadosToolStripMenuItem1.Name = "EmpleadosToolStripMenuItem1"
        Me.EmpleadosToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.EmpleadosToolStripMenuItem1.Text = "Empleados (Nomina)"
        '
        'mnuline
        '
        Me.mnuline.Name = "mnuline"
        Me.mnuline.Size = New System.Drawing.Size(293, 6)
        '
        'LibroResumenDeIvaToolStripMenuItem
        '
        Me.LibroResumenDeIvaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LibrosDeVentaCompraYResumenToolStripMenuItem, Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem, Me.CheckListDeDeberesFormalesToolStripMenuItem})
        Me.LibroResumenDeIvaToolStripMenuItem.Name = "LibroResumenDeIvaToolStripMenuItem"
        Me.LibroResumenDeIvaToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.LibroResumenDeIvaToolStripMenuItem.Text = "Debers formales"
        '
        'LibrosDeVentaCompraYResumenToolStripMenuItem
        '
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Name = "LibrosDeVentaCompraYResumenToolStripMenuItem"
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.LibrosDeVentaCompraYResumenToolStripMenuItem.Text = "Libro de Venta, Compra y Resumen"
        '
        'LibroDeEntradasSalidasYAjustesToolStripMenuItem
        '
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Name = "LibroDeEntradasSalidasYAjustesToolStripMenuItem"
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.LibroDeEntradasSalidasYAjustesToolStripMenuItem.Text = "Libro de Entradas, Salidas y Ajustes"
        '
        'CheckListDeDeberesFormalesToolStripMenuItem
        '
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Name = "CheckListDeDeberesFormalesToolStripMenuItem"
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CheckListDeDeberesFormalesToolStripMenuItem.Text = "Check List de Deberes Formales"
        '
        'RetenMnuItem
        '
        Me.RetenMnuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RetencionesIVAToolStripMenuItem, Me.RetencionesISLRToolStripMenuItem, Me.RetencionesMunicipalesToolStripMenuItem})
        Me.RetenMnuItem.Name = "RetenMnuItem"
        Me.RetenMnuItem.Size = New System.Drawing.Size(296, 22)
        Me.RetenMnuItem.Text = "Retenciones"
        '
        'RetencionesIVAToolStripMenuItem
        '
        Me.RetencionesIVAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRetIvaEmite, Me.mnuRetIvaRecibe, Me.RetencionesPorRecibirDelClienteToolStripMenuItem})
        Me.RetencionesIVAToolStripMenuItem.Name = "RetencionesIVAToolStripMenuItem"
        Me.RetencionesIVAToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesIVAToolStripMenuItem.Text = "Retenciones IVA"
        '
        'mnuRetIvaEmite
        '
        Me.mnuRetIvaEmite.Name = "mnuRetIvaEmite"
        Me.mnuRetIvaEmite.Size = New System.Drawing.Size(254, 22)
        Me.mnuRetIvaEmite.Text = "IVA Emisión"
        '
        'mnuRetIvaRecibe
        '
        Me.mnuRetIvaRecibe.Name = "mnuRetIvaRecibe"
        Me.mnuRetIvaRecibe.Size = New System.Drawing.Size(254, 22)
        Me.mnuRetIvaRecibe.Text = "IVA Recepción"
        '
        'RetencionesPorRecibirDelClienteToolStripMenuItem
        '
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Name = "RetencionesPorRecibirDelClienteToolStripMenuItem"
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RetencionesPorRecibirDelClienteToolStripMenuItem.Text = "Retenciones por recibir del Cliente"
        '
        'RetencionesISLRToolStripMenuItem
        '
        Me.RetencionesISLRToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRetISLREmite, Me.mnuRetISLRRecibe})
        Me.RetencionesISLRToolStripMenuItem.Name = "RetencionesISLRToolStripMenuItem"
        Me.RetencionesISLRToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesISLRToolStripMenuItem.Text = "Retenciones ISLR"
        '
        'mnuRetISLREmite
        '
        Me.mnuRetISLREmite.Name = "mnuRetISLREmite"
        Me.mnuRetISLREmite.Size = New System.Drawing.Size(154, 22)
        Me.mnuRetISLREmite.Text = "ISLR Emisión"
        '
        'mnuRetISLRRecibe
        '
        Me.mnuRetISLRRecibe.Name = "mnuRetISLRRecibe"
        Me.mnuRetISLRRecibe.Size = New System.Drawing.Size(154, 22)
        Me.mnuRetISLRRecibe.Text = "ISLR Recepción"
        '
        'RetencionesMunicipalesToolStripMenuItem
        '
        Me.RetencionesMunicipalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmisiónToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.RetencionesMunicipalesToolStripMenuItem.Name = "RetencionesMunicipalesToolStripMenuItem"
        Me.RetencionesMunicipalesToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesMunicipalesToolStripMenuItem.Text = "Retenciones Municipales"
        '
        'EmisiónToolStripMenuItem
        '
        Me.EmisiónToolStripMenuItem.Name = "EmisiónToolStripMenuItem"
        Me.EmisiónToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EmisiónToolStripMenuItem.Text = "MCPAL Emisión"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem1.Text = "MCPAL Recepción"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(293, 6)
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.UsuariosToolStripMenuItem.Text = "&Usuarios"
        '
        'mnuparametros
        '
        Me.mnuparametros.Name = "mnuparametros"
        Me.mnuparametros.Size = New System.Drawing.Size(296, 22)
        Me.mnuparametros.Text = "&Configuración"
        '
        'mnuline4
        '
        Me.mnuline4.Name = "mnuline4"
        Me.mnuline4.Size = New System.Drawing.Size(293, 6)
        '
        'SelecciónDeEmpresaToolStripMenuItem
        '
        Me.SelecciónDeEmpresaToolStripMenuItem.Name = "SelecciónDeEmpresaToolStripMenuItem"
        Me.SelecciónDeEmpresaToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.SelecciónDeEmpresaToolStripMenuItem.Text = "Selección de Emp&resa"
        '
        'SucursalesToolStripMenuItem
        '
        Me.SucursalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListarSucursalesToolStripMenuItem})
        Me.SucursalesToolStripMenuItem.Name = "SucursalesToolStripMenuItem"
        Me.SucursalesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.SucursalesToolStripMenuItem.Text = "&Sucursales"
        '
        'ListarSucursalesToolStripMenuItem
        '
        Me.ListarSucursalesToolStripMenuItem.Name = "ListarSucursalesToolStripMenuItem"
        Me.ListarSucursalesToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ListarSucursalesToolStripMenuItem.Text = "Listar Sucursales"
        '
        'mnuFilialMain
        '
        Me.mnuFilialMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuListarFilial})
        Me.mnuFilialMain.Name = "mnuFilialMain"
        Me.mnuFilialMain.Size = New System.Drawing.Size(296, 22)
        Me.mnuFilialMain.Text = "Empresas Filiales"
        Me.mnuFilialMain.Visible = False
        '
        'mnuListarFilial
        '
        Me.mnuListarFilial.Name = "mnuListarFilial"
        Me.mnuListarFilial.Size = New System.Drawing.Size(193, 22)
        Me.mnuListarFilial.Text = "Listar Empresas Filiales"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(293, 6)
        '
        'mnuutilidades
        '
        Me.mnuutilidades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuditoriaSeniatToolStripMenuItem, Me.mnusavedcopy, Me.DatosDelServidorToolStripMenuItem, Me.mnudatabase, Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem, Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem, Me.TiendaVirtualToolStripMenuItem, Me.tlsep1, Me.mnuenviarabalanzas})
        Me.mnuutilidades.Name = "mnuutilidades"
        Me.mnuutilidades.Size = New System.Drawing.Size(296, 22)
        Me.mnuutilidades.Text = "Utilidades"
        '
        'AuditoriaSeniatToolStripMenuItem
        '
        Me.AuditoriaSeniatToolStripMenuItem.Name = "AuditoriaSeniatToolStripMenuItem"
        Me.AuditoriaSeniatToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.AuditoriaSeniatToolStripMenuItem.Text = "Auditoría por Deberes Formales"
        '
        'mnusavedcopy
        '
        Me.mnusavedcopy.Name = "mnusavedcopy"
        Me.mnusavedcopy.Size = New System.Drawing.Size(302, 22)
        Me.mnusavedcopy.Text = "Copia de seguridad"
        '
        'DatosDelServidorToolStripMenuItem
        '
        Me.DatosDelServidorToolStripMenuItem.Name = "DatosDelServidorToolStripMenuItem"
        Me.DatosDelServidorToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DatosDelServidorToolStripMenuItem.Text = "&Datos del Servidor"
        '
        'mnudatabase
        '
        Me.mnudatabase.Name = "mnudatabase"
        Me.mnudatabase.Size = New System.Drawing.Size(302, 22)
        Me.mnudatabase.Text = "Funciones Avanzadas de Base de Datos"
        '
        'ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem
        '
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Name = "ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem"
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Text = "Importar Base de Datos a partir de archivos "
        '
        'DefinirTasaDeCambioDeMonedasToolStripMenuItem
        '
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Name = "DefinirTasaDeCambioDeMonedasToolStripMenuItem"
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Text = "Definir Tasa de Cambio de Monedas"
        '
        'TiendaVirtualToolStripMenuItem
        '
        Me.TiendaVirtualToolStripMenuItem.Name = "TiendaVirtualToolStripMenuItem"
        Me.TiendaVirtualToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.TiendaVirtualToolStripMenuItem.Text = "Tienda Virtual"
        '
        'tlsep1
        '
        Me.tlsep1.Name = "tlsep1"
        Me.tlsep1.Size = New System.Drawing.Size(299, 6)
        '
        'mnuenviarabalanzas
        '
        Me.mnuenviarabalanzas.Name = "mnuenviarabalanzas"
        Me.mnuenviarabalanzas.Size = New System.Drawing.Size(302, 22)
        Me.mnuenviarabalanzas.Text = "Enviar Productos en Balanzas Digitales"
        Me.mnuenviarabalanzas.Visible = False
        '
        'mnureportes
        '
        Me.mnureportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteDeDocumentosToolStripMenuItem, Me.ReporteFinancieroToolStripMenuItem, Me.ReporteDeHoteleríaToolStripMenuItem, Me.mnudetalles, Me.BalanceAdministrativoToolStripMenuItem, Me.mnuRepEmpresas, Me.MnuRepEgresos})
        Me.mnureportes.Name = "mnureportes"
        Me.mnureportes.Size = New System.Drawing.Size(65, 20)
        Me.mnureportes.Text = "&Reportes"
        '
        'ReporteDeDocumentosToolStripMenuItem
        '
        Me.ReporteDeDocumentosToolStripMenuItem.Name = "ReporteDeDocumentosToolStripMenuItem"
        Me.ReporteDeDocumentosToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ReporteDeDocumentosToolStripMenuItem.Text = "Reporte de Documentos"
        '
        'ReporteFinancieroToolStripMenuItem
        '
        Me.ReporteFinancieroToolStripMenuItem.Name = "ReporteFinancieroToolStripMenuItem"
        Me.ReporteFinancieroToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ReporteFinancieroToolStripMenuItem.Text = "Reporte Financiero"
        '
        'ReporteDeHoteleríaToolStripMenuItem
        '
        Me.ReporteDeHoteleríaToolStripMenuItem.Name = "ReporteDeHoteleríaToolStripMenuItem"
        Me.ReporteDeHoteleríaToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ReporteDeHoteleríaToolStripMenuItem.Text = "Reporte Hotelería"
        '
        'mnudetalles
        '
        Me.mnudetalles.Name = "mnudetalles"
        Me.mnudetalles.Size = New System.Drawing.Size(251, 22)
        Me.mnudetalles.Text = "Reportes Historicos"
        '
        'BalanceAdministrativoToolStripMenuItem
        '
        Me.BalanceAdministrativoToolStripMenuItem.Name = "BalanceAdministrativoToolStripMenuItem"
        Me.BalanceAdministrativoToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.BalanceAdministrativoToolStripMenuItem.Text = "Reporte Administrativo"
        '
        'mnuRepEmpresas
        '
        Me.mnuRepEmpresas.Name = "mnuRepEmpresas"
        Me.mnuRepEmpresas.Size = New System.Drawing.Size(251, 22)
        Me.mnuRepEmpresas.Text = "Reportes Consolidado (Empresas)"
        '
        'MnuRepEgresos
        '
        Me.MnuRepEgresos.Name = "MnuRepEgresos"
        Me.MnuRepEgresos.Size = New System.Drawing.Size(251, 22)
        Me.MnuRepEgresos.Text = "Reporte de Egresos"
        '
        'mnumisce
        '
        Me.mnumisce.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucalculadora, Me.mnucheqdep, Me.mnupriceconsulter, Me.mnusendcorreo, Me.EnviarSMSMasivoToolStripMenuItem, Me.mnuetiquetas22, Me.BandejaDeComandaOnlineToolStripMenuItem, Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem, Me.NotificacionesYAlertasToolStripMenuItem, Me.PublicidadAleatoriaToolStripMenuItem, Me.PromocionesYOfertasToolStripMenuItem, Me.EstacionDeAutopagoClienteToolStripMenuItem, Me.FormularioDeProveedorToolStripMenuItem, Me.mnuotrasintegrad, Me.DespachosToolStripMenuItem, Me.mnuconteoManualVendidoDiario})
        Me.mnumisce.Name = "mnumisce"
        Me.mnumisce.Size = New System.Drawing.Size(84, 20)
        Me.mnumisce.Text = "&Misceláneos"
        '
        'mnucalculadora
        '
        Me.mnucalculadora.Name = "mnucalculadora"
        Me.mnucalculadora.Size = New System.Drawing.Size(326, 22)
        Me.mnucalculadora.Text = "&Calculadora"
        '
        'mnucheqdep
        '
        Me.mnucheqdep.Name = "mnucheqdep"
        Me.mnucheqdep.Size = New System.Drawing.Size(326, 22)
        Me.mnucheqdep.Text = "Bancos, Cuentas y Conciliaciones"
        '
        'mnupriceconsulter
        '
        Me.mnupriceconsulter.Name = "mnupriceconsulter"
        Me.mnupriceconsulter.Size = New System.Drawing.Size(326, 22)
        Me.mnupriceconsulter.Text = "Consulta de Precios por Pantalla"
        '
        'mnusendcorreo
        '
        Me.mnusendcorreo.Name = "mnusendcorreo"
        Me.mnusendcorreo.Size = New System.Drawing.Size(326, 22)
        Me.mnusendcorreo.Text = "E&nviar Correo Electronico"
        '
        'EnviarSMSMasivoToolStripMenuItem
        '
        Me.EnviarSMSMasivoToolStripMenuItem.Name = "EnviarSMSMasivoToolStripMenuItem"
        Me.EnviarSMSMasivoToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.EnviarSMSMasivoToolStripMenuItem.Text = "Enviar SMS Masivo"
        Me.EnviarSMSMasivoToolStripMenuItem.Visible = False
        '
        'mnuetiquetas22
        '
        Me.mnuetiquetas22.Name = "mnuetiquetas22"
        Me.mnuetiquetas22.Size = New System.Drawing.Size(326, 22)
        Me.mnuetiquetas22.Text = "&Etiquetas de Código de Barra"
        '
        'BandejaDeComandaOnlineToolStripMenuItem
        '
        Me.BandejaDeComandaOnlineToolStripMenuItem.Name = "BandejaDeComandaOnlineToolStripMenuItem"
        Me.BandejaDeComandaOnlineToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.BandejaDeComandaOnlineToolStripMenuItem.Text = "Comandas por pantalla"
        '
        'ColocarUnMensajeDeRecordatorioToolStripMenuItem
        '
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Name = "ColocarUnMensajeDeRecordatorioToolStripMenuItem"
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Text = "&Colocar un Recordatorio Corto"
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Visible = False
        '
        'NotificacionesYAlertasToolStripMenuItem
        '
        Me.NotificacionesYAlertasToolStripMenuItem.Name = "NotificacionesYAlertasToolStripMenuItem"
        Me.NotificacionesYAlertasToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.NotificacionesYAlertasToolStripMenuItem.Text = "Notificaciones y Alertas"
        '
        'PublicidadAleatoriaToolStripMenuItem
        '
        Me.PublicidadAleatoriaToolStripMenuItem.Name = "PublicidadAleatoriaToolStripMenuItem"
        Me.PublicidadAleatoriaToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.PublicidadAleatoriaToolStripMenuItem.Text = "Publicidad por Pantalla"
        '
        'PromocionesYOfertasToolStripMenuItem
        '
        Me.PromocionesYOfertasToolStripMenuItem.Name = "PromocionesYOfertasToolStripMenuItem"
        Me.PromocionesYOfertasToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.PromocionesYOfertasToolStripMenuItem.Text = "Cupones de Descuento"
        '
        'EstacionDeAutopagoClienteToolStripMenuItem
        '
        Me.EstacionDeAutopagoClienteToolStripMenuItem.Enabled = False
        Me.EstacionDeAutopagoClienteToolStripMenuItem.Name = "EstacionDeAutopagoClienteToolStripMenuItem"
        Me.EstacionDeAutopagoClienteToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.EstacionDeAutopagoClienteToolStripMenuItem.Text = "Estacion de AutoPago Cliente"
        '
        'FormularioDeProveedorToolStripMenuItem
        '
        Me.FormularioDeProveedorToolStripMenuItem.Name = "FormularioDeProveedorToolStripMenuItem"
        Me.FormularioDeProveedorToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.FormularioDeProveedorToolStripMenuItem.Text = "Formulario de proveedor"
        '
        'mnuotrasintegrad
        '
        Me.mnuotrasintegrad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuvpos})
        Me.mnuotrasintegrad.Name = "mnuotrasintegrad"
        Me.mnuotrasintegrad.Size = New System.Drawing.Size(326, 22)
        Me.mnuotrasintegrad.Text = "Otras integraciones"
        '
        'mnuvpos
        '
        Me.mnuvpos.Name = "mnuvpos"
        Me.mnuvpos.Size = New System.Drawing.Size(182, 22)
        Me.mnuvpos.Text = "Funciones Merchant"
        '
        'DespachosToolStripMenuItem
        '
        Me.DespachosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValidadorDePedidosToolStripMenuItem, Me.ToolStripSeparator12, Me.DespachosDirectosToolStripMenuItem})
        Me.DespachosToolStripMenuItem.Name = "DespachosToolStripMenuItem"
        Me.DespachosToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.DespachosToolStripMenuItem.Text = "Despacho y Entrega de mercancía"
        '
        'ValidadorDePedidosToolStripMenuItem
        '
        Me.ValidadorDePedidosToolStripMenuItem.Name = "ValidadorDePedidosToolStripMenuItem"
        Me.ValidadorDePedidosToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ValidadorDePedidosToolStripMenuItem.Text = "Validador de Documentos y Pedidos"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(261, 6)
        '
        'DespachosDirectosToolStripMenuItem
        '
        Me.DespachosDirectosToolStripMenuItem.Name = "DespachosDirectosToolStripMenuItem"
        Me.DespachosDirectosToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.DespachosDirectosToolStripMenuItem.Text = "Despacho y entrega directa"
        '
        'mnuconteoManualVendidoDiario
        '
        Me.mnuconteoManualVendidoDiario.Name = "mnuconteoManualVendidoDiario"
        Me.mnuconteoManualVendidoDiario.Size = New System.Drawing.Size(326, 22)
        Me.mnuconteoManualVendidoDiario.Text = "Conteo Manual de existencias por ventas diarias"
        '
        'mnuayuda
        '
        Me.mnuayuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBuscarHelp, Me.mnuauxilio, Me.LoNuevoDelProductoToolStripMenuItem, Me.ToolStripSeparator6, Me.mnuactivarSofware})
        Me.mnuayuda.Name = "mnuayuda"
        Me.mnuayuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuayuda.Text = "Ay&uda"
        '
        'mnuBuscarHelp
        '
        Me.mnuBuscarHelp.Name = "mnuBuscarHelp"
        Me.mnuBuscarHelp.Size = New System.Drawing.Size(218, 22)
        Me.mnuBuscarHelp.Text = "&Ayuda en Linea"
        '
        'mnuauxilio
        '
        Me.mnuauxilio.Name = "mnuauxilio"
        Me.mnuauxilio.Size = New System.Drawing.Size(218, 22)
        Me.mnuauxilio.Text = "Auxilio,tengo un Problema!"
        '
        'LoNuevoDelProductoToolStripMenuItem
        '
        Me.LoNuevoDelProductoToolStripMenuItem.Name = "LoNuevoDelProductoToolStripMenuItem"
        Me.LoNuevoDelProductoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.LoNuevoDelProductoToolStripMenuItem.Text = "Lo nuevo del Producto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(215, 6)
        '
        'mnuactivarSofware
        '
        Me.mnuactivarSofware.Name = "mnuactivarSofware"
        Me.mnuactivarSofware.Size = New System.Drawing.Size(218, 22)
        Me.mnuactivarSofware.Text = "Activar Programa"
        '
        'tmrtime
        '
        Me.tmrtime.Enabled = True
        Me.tmrtime.Interval = 10000
        '
        'TMRENVOCA
        '
        Me.TMRENVOCA.Tag = "0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Olive
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblcaptions, Me.lblestado, Me.lblfecaja, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.LblFecat, Me.LblHora, Me.ToolStripSeparator9, Me.btninicia, Me.ToolStripButton4, Me.ToolStripSeparator10, Me.ToolStripButton5, Me.mncolor, Me.ToolStripButton1, Me.TlRepHot, Me.Lblsuc, Me.LblVtasades, Me.LblTasaMain, Me.BtnFinSucursal})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 39)
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblcaptions
        '
        Me.lblcaptions.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcaptions.ForeColor = System.Drawing.Color.White
        Me.lblcaptions.Name = "lblcaptions"
        Me.lblcaptions.Size = New System.Drawing.Size(56, 36)
        Me.lblcaptions.Text = "Programa"
        '
        'lblestado
        '
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.Gold
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(68, 36)
        Me.lblestado.Text = "Programa"
        '
        'lblfecaja
        '
        Me.lblfecaja.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecaja.ForeColor = System.Drawing.Color.Gold
        Me.lblfecaja.Name = "lblfecaja"
        Me.lblfecaja.Size = New System.Drawing.Size(68, 36)
        Me.lblfecaja.Text = "Programa"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(41, 36)
        Me.ToolStripLabel3.Text = "Hoy es"
        '
        'LblFecat
        '
        Me.LblFecat.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblFecat.ForeColor = System.Drawing.Color.LightGray
        Me.LblFecat.Name = "LblFecat"
        Me.LblFecat.Size = New System.Drawing.Size(58, 36)
        Me.LblFecat.Text = "Programa"
        '
        'LblHora
        '
        Me.LblHora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblHora.ForeColor = System.Drawing.Color.LightGray
        Me.LblHora.Name = "LblHora"
        Me.LblHora.Size = New System.Drawing.Size(61, 36)
        Me.LblHora.Text = "Programa"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'btninicia
        '
        Me.btninicia.Image = My.Resources.Resources.bell
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(36, 36)
        Me.btninicia.ToolTipText = "Lobby Principal"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Restaurant"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.dad
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Huespedes"
        '
        'mncolor
        '
        Me.mncolor.Image = My.Resources.Resources.house
        Me.mncolor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mncolor.Name = "mncolor"
        Me.mncolor.Size = New System.Drawing.Size(36, 36)
        Me.mncolor.ToolTipText = "Habitaciones"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.bin
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Mantenimiento de Habitaciones"
        '
        'TlRepHot
        '
        Me.TlRepHot.Image = My.Resources.Resources.application_view_list
        Me.TlRepHot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlRepHot.Name = "TlRepHot"
        Me.TlRepHot.Size = New System.Drawing.Size(36, 36)
        Me.TlRepHot.ToolTipText = "Reporte de Hotelería"
        '
        'Lblsuc
        '
        Me.Lblsuc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblsuc.ForeColor = System.Drawing.Color.Cyan
        Me.Lblsuc.Name = "Lblsuc"
        Me.Lblsuc.Size = New System.Drawing.Size(62, 36)
        Me.Lblsuc.Text = "Principal"
        Me.Lblsuc.Visible = False
        '
        'LblVtasades
        '
        Me.LblVtasades.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVtasades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblVtasades.Name = "LblVtasades"
        Me.LblVtasades.Size = New System.Drawing.Size(104, 36)
        Me.LblVtasades.Text = "Tasa de Cambio"
        '
        'LblTasaMain
        '
        Me.LblTasaMain.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTasaMain.ForeColor = System.Drawing.Color.White
        Me.LblTasaMain.LinkColor = System.Drawing.Color.White
        Me.LblTasaMain.Name = "LblTasaMain"
        Me.LblTasaMain.Size = New System.Drawing.Size(19, 36)
        Me.LblTasaMain.Text = "0"
        '
        'BtnFinSucursal
        '
        Me.BtnFinSucursal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFinSucursal.Image = My.Resources.Resources.cross
        Me.BtnFinSucursal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnFinSucursal.Name = "BtnFinSucursal"
        Me.BtnFinSucursal.Size = New System.Drawing.Size(36, 36)
        Me.BtnFinSucursal.ToolTipText = "Finalizar conexión con sucursal"
        Me.BtnFinSucursal.Visible = False
        '
        'lblconfiguration
        '
        Me.lblconfiguration.AutoSize = True
        Me.lblconfiguration.BackColor = System.Drawing.Color.Transparent
        Me.lblconfiguration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblconfiguration.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconfiguration.ForeColor = System.Drawing.Color.Gold
        Me.lblconfiguration.Location = New System.Drawing.Point(12, 65)
        Me.lblconfiguration.Name = "lblconfiguration"
        Me.lblconfiguration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblconfiguration.Size = New System.Drawing.Size(172, 21)
        Me.lblconfiguration.TabIndex = 40
        Me.lblconfiguration.Text = "Configuración Actual"
        Me.lblconfiguration.Visible = False
        '
        'pblogomain
        '
        Me.pblogomain.Image = CType(resources.GetObject("pblogomain.Image"), System.Drawing.Image)
        Me.pblogomain.Location = New System.Drawing.Point(752, 66)
        Me.pblogomain.Name = "pblogomain"
        Me.pblogomain.Size = New System.Drawing.Size(28, 25)
        Me.pblogomain.TabIndex = 213
        Me.pblogomain.TabStop = False
        Me.pblogomain.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(792, 561)
        Me.Controls.Add(Me.pblogomain)
        Me.Controls.Add(Me.lblconfiguration)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading Software (Sistemas Northwind) ........"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pblogomain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
